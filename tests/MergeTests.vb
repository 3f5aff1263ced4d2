''' <summary>Merging the layers, moving a layer on the output picture, writing the result.</summary>
Public Class MergeTests
    Private Shared Function _Solid(ByVal _W As Integer, ByVal _H As Integer, ByVal _Col As Color) As Bitmap
        Dim _Bmp As New Bitmap(_W, _H)
        Using _g As Graphics = Graphics.FromImage(_Bmp)
            _g.Clear(_Col)
        End Using
        Return _Bmp
    End Function

    ''' <summary>Image 1 red 40x30, image 2 blue 20x50, no text, white back, then combine type _Typ.</summary>
    Private Shared Sub _Set(ByVal _Typ As Integer)
        _UI(Sub()
                _FileAtr1._FileName = "red" : _FileAtr1._ClipImg = _Solid(40, 30, Color.Red)
                _FileAtr2._FileName = "blue" : _FileAtr2._ClipImg = _Solid(20, 50, Color.Blue)
                _FileAtr1._Zoom = 100 : _FileAtr1._Opa = 100 : _FileAtr1._MrgLoc = Point.Empty
                _FileAtr2._Zoom = 100 : _FileAtr2._Opa = 100 : _FileAtr2._MrgLoc = Point.Empty
                _FileAtr1._OrgSize = New Size(40, 30) : _FileAtr2._OrgSize = New Size(20, 50)
                _RqStr = ""
                _RqOutBackCol = Color.White
                _FormMain._CbBx_CmbiType.SelectedIndex = -1
                _FormMain._CbBx_CmbiType.SelectedIndex = _Typ
            End Sub)
    End Sub

    Private Shared Function _Px(ByVal _X As Integer, ByVal _Y As Integer) As Integer
        Return _UI(Function() _OutBMP.GetPixel(_X, _Y).ToArgb)
    End Function

    <Fact>
    Public Sub EachCombineTypePlacesBothImagesAndShowsTheSize()
        ' type, width, height, a point of image 1, a point of image 2, a point of bare back
        Dim _Cases(,) As Integer = {{0, 60, 50, 5, 5, 45, 5, 5, 40},
                                    {1, 40, 80, 5, 5, 5, 40, 30, 40},
                                    {2, 40, 50, 30, 5, 5, 5, 30, 40},
                                    {3, 60, 50, 25, 5, 5, 5, 25, 40},
                                    {4, 40, 80, 5, 55, 5, 5, 30, 5},
                                    {5, 40, 50, 5, 5, 5, 40, 30, 40}}
        For i As Integer = 0 To 5
            _Set(_Cases(i, 0))
            Dim _Msg As String = "type " & _Cases(i, 0)
            Assert.True(New Size(_Cases(i, 1), _Cases(i, 2)) = _UI(Function() _OutBMP.Size), _Msg)
            Assert.Equal(_Cases(i, 1), _UI(Function() CInt(_FormMain._UD_OutW.Value)))
            Assert.Equal(_Cases(i, 2), _UI(Function() CInt(_FormMain._UD_OutH.Value)))
            Assert.True(_UI(Function() _FormMain._PB4.OzSrcBitmap) IsNot Nothing, _Msg)
            Assert.True(Color.Red.ToArgb = _Px(_Cases(i, 3), _Cases(i, 4)), _Msg & " image 1")
            Assert.True(Color.Blue.ToArgb = _Px(_Cases(i, 5), _Cases(i, 6)), _Msg & " image 2")
            Assert.True(Color.White.ToArgb = _Px(_Cases(i, 7), _Cases(i, 8)), _Msg & " back")
        Next
    End Sub

    <Fact>
    Public Sub ZoomOpacityAndPlaceOfALayerChangeTheOutput()
        _Set(0)
        _UI(Sub()
                _FileAtr2._Zoom = 50 : _FileAtr2._Opa = 50 : _FileAtr2._MrgLoc = New Point(5, 7)
                _MrgBMP()
            End Sub)
        ' image 2 is 10x25 at 40+5, 0+7, half see-through over the white back
        Assert.Equal(New Size(55, 32), _UI(Function() _OutBMP.Size))
        Dim _C As Color = Color.FromArgb(_Px(50, 20))
        Assert.InRange(CInt(_C.R), 120, 135)
        Assert.Equal(255, CInt(_C.B))
        Assert.Equal(Color.White.ToArgb, _Px(42, 20))
        ' a move up and left widens the canvas, and with one image only the output is that image
        _UI(Sub()
                _FileAtr2._FileName = ""
                _FileAtr1._MrgLoc = New Point(-10, -10)
                _MrgBMP()
            End Sub)
        Assert.Equal(New Size(40, 30), _UI(Function() _OutBMP.Size))
        ' settings not yet read: zoom and opacity 0 stand for 100
        _Set(2)
        _UI(Sub()
                _FileAtr1._Zoom = 0 : _FileAtr1._Opa = 0
                _MrgBMP()
            End Sub)
        Assert.Equal(New Size(40, 50), _UI(Function() _OutBMP.Size))
        Assert.Equal(Color.Red.ToArgb, _Px(30, 5))
    End Sub

    ''' <summary>Presses, moves or releases the left button on the output picture at picture point _At, as the control gets it.</summary>
    Private Shared Sub _Mouse(ByVal _Ev As String, ByVal _At As Point)
        _UI(Sub()
                Dim _PB As OzPB = _FormMain._PB4
                Dim _Scr As New Point(_PB.OzSpaceLeft + CInt(_At.X * _PB.OzCurrentScale), _PB.OzSpaceTop + CInt(_At.Y * _PB.OzCurrentScale))
                GetType(Control).GetMethod("OnMouse" & _Ev, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                    Invoke(_PB, {New MouseEventArgs(MouseButtons.Left, 1, _Scr.X, _Scr.Y, 0)})
            End Sub)
    End Sub

    <Fact>
    Public Sub ABoxDrawnOnTheOutputPictureMovesAndZoomsTheLayer()
        _Set(0)
        _UI(Sub()
                _FileAtr2._OrgSize = New Size(50, 20)           ' image 2 turned right: 50x20 before
                _FormMain._TC.SelectedIndex = 3
                _FormMain._ChkB_Move2.Checked = True
            End Sub)
        ' a slow drag (over the 1 s of _Tim_Pnt) from 10,5 to 20,30 over image 1
        _Mouse("Down", New Point(10, 5))
        Threading.Thread.Sleep(1300)
        _Mouse("Move", New Point(20, 30))
        _Mouse("Up", New Point(20, 30))
        ' zoom 10/20 = 50 %: image 2 stands in the box, X 10 - 40 from its place right of image 1
        Assert.Equal(50, _UI(Function() CInt(_FormMain._UD_Zoom2.Value)))
        Assert.Equal(-30, _UI(Function() CInt(_FormMain._UD_LocX2.Value)))
        Assert.False(_UI(Function() _FormMain._ChkB_Move2.Checked))
        Assert.Equal(New Size(40, 30), _UI(Function() _OutBMP.Size))
        Assert.Equal(Color.Blue.ToArgb, _Px(10, 5))
        Assert.Equal(Color.Blue.ToArgb, _Px(19, 29))
        Assert.Equal(Color.Red.ToArgb, _Px(20, 29))
        Assert.Equal(Color.Red.ToArgb, _Px(9, 5))
        ' a box of 1 pixel: 5 %, below the zoom box's 10, so the layer and the box take 10
        _UI(Sub() _FormMain._ChkB_Move2.Checked = True)
        _Mouse("Down", New Point(10, 5))
        Threading.Thread.Sleep(1300)
        _Mouse("Move", New Point(11, 6))
        _Mouse("Up", New Point(11, 6))
        Assert.Equal(10, _UI(Function() _FileAtr2._Zoom))
        Assert.Equal(10, _UI(Function() CInt(_FormMain._UD_Zoom2.Value)))
    End Sub

    <Fact>
    Public Sub AClickOnTheOutputPicturePlacesTheLayerThere()
        _Set(0)
        ' image 2 at 50 %, moved by 3, 4 from its place right of image 1
        _UI(Sub()
                _FileAtr2._Zoom = 50 : _FileAtr2._MrgLoc = New Point(3, 4)
                _MrgBMP()
                _FormMain._TC.SelectedIndex = 3
                _FormMain._ChkB_Move2.Checked = True
            End Sub)
        _Mouse("Down", New Point(5, 3))
        _Mouse("Up", New Point(5, 3))
        ' _Tim_Pnt ticks after 1 s
        Threading.Thread.Sleep(1600)
        Assert.False(_UI(Function() _FormMain._ChkB_Move2.Checked))
        Assert.Equal(-35, _UI(Function() CInt(_FormMain._UD_LocX2.Value)))
        Assert.Equal(3, _UI(Function() CInt(_FormMain._UD_LocY2.Value)))
        Assert.Equal(New Size(40, 30), _UI(Function() _OutBMP.Size))
        Assert.Equal(Color.Blue.ToArgb, _Px(5, 3))
        Assert.Equal(Color.Blue.ToArgb, _Px(14, 27))
        Assert.Equal(Color.Red.ToArgb, _Px(4, 3))
        Assert.Equal(Color.Red.ToArgb, _Px(15, 27))
    End Sub

    <Fact>
    Public Sub WritesEachFormatTheClipboardAndFix()
        _Set(0)
        _UI(Sub() _FormMain._TC.SelectedIndex = 3)
        Dim _OutDir As String = Path.Combine(_Dir, "MergeOut")
        Directory.CreateDirectory(_OutDir)
        Dim _Fmts() As String = {".jpg", ".bmp", ".gif", ".png"}
        For i As Integer = 0 To 3
            Dim _Fmt As Integer = i
            Dim _Fn As String = Path.Combine(_OutDir, "out" & _Fmts(i))
            File.Delete(_Fn)
            _UI(Sub()
                    _FormMain._CbBx_OutFmt.SelectedIndex = _Fmt
                    _FormMain._TB_File4.Text = _Fn
                    _FormMain._B_Wrt.PerformClick()
                End Sub)
            Using _Back As New Bitmap(_Fn)
                Assert.Equal(New Size(60, 50), _Back.Size)
            End Using
            Assert.Equal(_Fn & "に出力しました", _UI(Function() _FormMain._StsMsg.Text))
        Next
        ' JPEG follows the quality box
        Dim _Len(1) As Long
        For i As Integer = 0 To 1
            Dim _Q As Integer = If(i = 0, 10, 100)
            Dim _Fn As String = Path.Combine(_OutDir, "q" & _Q & ".jpg")
            _UI(Sub()
                    Dim _Rnd As New Random(1)
                    For x As Integer = 0 To 1199
                        _FileAtr1._ClipImg.SetPixel(x Mod 40, x \ 40, Color.FromArgb(_Rnd.Next(&H1000000) Or &HFF000000))
                    Next
                    _MrgBMP()
                    _FormMain._CbBx_OutFmt.SelectedIndex = 0
                    _FormMain._UD_WrtQty.Value = _Q
                    _FormMain._TB_File4.Text = _Fn
                    _FormMain._B_Wrt.PerformClick()
                End Sub)
            _Len(i) = New FileInfo(_Fn).Length
        Next
        Assert.True(_Len(0) < _Len(1), "quality 10 gives a smaller file than 100")
        ' clipboard: the output comes back as image 2 through its source クリップボード
        _UI(Sub()
                _FormMain._CbBx_OutFmt.SelectedIndex = 4
                _FormMain._B_Wrt.PerformClick()
            End Sub)
        Assert.Equal("クリップボードに出力しました", _UI(Function() _FormMain._StsMsg.Text))
        _Reset()
        _UI(Sub()
                _FormMain._TC.SelectedIndex = 1
                _FormMain._CbBx_Src2.SelectedIndex = 1
            End Sub)
        Assert.Equal("W：60×H：50", _UI(Function() _FormMain._TB_OrgSize2.Text))
        ' back to red and blue, on the output tab, for 確定
        _Set(0)
        _UI(Sub() _FormMain._TC.SelectedIndex = 3)
        ' 確定: the output goes to Temp and becomes image 1, merged at zoom 100, opacity 100, 0,0
        _UI(Sub()
                _FileAtr1._Opa = 40
                _MrgBMP()
                _FormMain._B_Fix.PerformClick()
            End Sub)
        Dim _Tmp As String = _UI(Function() _FormMain._TB_File1.Text)
        Assert.Equal(Path.Combine(_Dir, "Temp"), Path.GetDirectoryName(_Tmp))
        Using _Back As New Bitmap(_Tmp)
            Assert.Equal(New Size(60, 50), _Back.Size)
            Assert.Equal(_Back.GetPixel(5, 5).ToArgb, _Px(5, 5))
        End Using
        Assert.Equal(_Tmp, _UI(Function() _FileAtr1._FileName))
        Assert.Equal(New Size(60, 50), _UI(Function() _FileAtr1._ClipImg.Size))
        ' the folder list follows image 1 to Temp; the output name stays
        Assert.Equal(Path.Combine(_OutDir, "q100.jpg"), _UI(Function() _FormMain._TB_File4.Text))
    End Sub
End Class
