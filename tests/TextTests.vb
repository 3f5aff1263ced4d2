''' <summary>The text layer (_MakeTxt, BitmapEx._GetStrBMPSub, _UD_Txt_Work).</summary>
Public Class TextTests
    ' Text tab open, IPAGothic 40, edge 3, no angle, every style off, red to blue.
    Private Sub _Reset()
        With _FormMain
            ._TC.SelectedIndex = 2
            ' Each layer gets a colour of its own so the tests can count it by exact ARGB. Fill
            ' runs red to blue, the edge is lime, the box is magenta and the back is yellow.
            _RqFntCol1 = Color.Red : _RqFntCol2 = Color.Blue : _RqEdgCol = Color.Lime
            _RqBoxCol = Color.Magenta : _RqStrBakCol = Color.Yellow
            For Each _C As CheckBox In { ._ChkB_TxtBold, ._ChkB_TxtIta, ._ChkB_TxtShadow, ._ChkB_TxtVirt, ._ChkB_TxtBox, ._ChkB_TxtBack}
                _C.Checked = False
            Next
            ._CbBx_DrawType.SelectedIndex = 0 : ._CbBx_Grad.SelectedIndex = 0 : ._CbBx_Align.SelectedIndex = 0
            ' If IPAGothic is not in the list, IndexOf gives -1 and no font is selected.
            ._CbBx_Font.SelectedIndex = ._CbBx_Font.Items.IndexOf("IPAGothic")
            ._CtrlValue(._UD_FontSize, "40") : ._CtrlValue(._UD_EdgWid, "3") : ._CtrlValue(._UD_RotDeg3, "0")
        End With
    End Sub

    ''' <summary>
    ''' Every test applies text this way and ends with _Apply(""). As the first test shows, empty
    ''' text clears the text bitmaps.
    ''' </summary>
    Private Sub _Apply(ByVal _Txt As String)
        _FormMain._TB_RqStr.Text = _Txt
        _FormMain._B_Aply.PerformClick()
    End Sub

    ''' <summary>
    ''' Reads every pixel with GetPixel and counts those for which the predicate holds. The
    ''' predicate also gets x and y, so a caller can restrict the count by position.
    ''' </summary>
    Private Function _Count(ByVal _BMP As Bitmap, ByVal _Fn As Func(Of Integer, Integer, Color, Boolean)) As Integer
        Dim _N As Integer = 0
        For _Y As Integer = 0 To _BMP.Height - 1
            For _X As Integer = 0 To _BMP.Width - 1
                If _Fn(_X, _Y, _BMP.GetPixel(_X, _Y)) Then _N += 1
            Next
        Next
        Return _N
    End Function

    Private Function _Is(ByVal _Col As Color) As Func(Of Integer, Integer, Color, Boolean)
        ' Comparing ToArgb values ignores a Color's named/unnamed state, which Color equality
        ' would not. Alpha must still match, so a half-transparent red pixel does not count.
        Return Function(x, y, c) c.ToArgb = _Col.ToArgb
    End Function

    Private Function _At(ByVal _FX As Double, ByVal _FY As Double) As Color
        ' Maps fractions to pixels on the last index. For a width of 100, 0.5 gives CInt(49.5),
        ' which rounds to even, so 50.
        Return _TxtBMP.GetPixel(CInt((_TxtBMP.Width - 1) * _FX), CInt((_TxtBMP.Height - 1) * _FY))
    End Function

    <Fact>
    Public Sub AppliedTextReachesTheOutputMovesWithTheBoxAndEmptyTextClearsIt()
        _UI(Sub()
                _Reset()
                With _FormMain
                    ' A white image 1 alone; the red text at 0,0, full size.
                    _RqFntCol2 = Color.Red
                    _FileAtr1._FileName = "white" : _FileAtr1._ClipImg = New Bitmap(400, 300)
                    Graphics.FromImage(_FileAtr1._ClipImg).Clear(Color.White)
                    _FileAtr1._Zoom = 100 : _FileAtr1._Opa = 100 : _FileAtr1._MrgLoc = Point.Empty
                    ' With no second image, only the white image sits under the text.
                    _FileAtr2._FileName = ""
                    ._CtrlValue(._UD_LocX3, "0") : ._CtrlValue(._UD_LocY3, "0")
                    ._CtrlValue(._UD_Zoom3, "100") : ._CtrlValue(._UD_Opa3, "100")
                    _Apply("AB" & vbCrLf & "あい")
                    Assert.Equal(_RotTxtBMP.Size, ._PB3.OzSrcBitmap.Size)
                    Dim _W As Integer = _RotTxtBMP.Width, _H As Integer = _RotTxtBMP.Height
                    Dim _In As Rectangle = New Rectangle(0, 0, _W, _H)
                    ' The test uses a loose threshold rather than exact red, so blended pixels at
                    ' the glyph borders still count.
                    Dim _Red As Func(Of Integer, Integer, Color, Boolean) = Function(x, y, c) c.R > 200 AndAlso c.G < 60 AndAlso c.B < 60
                    Assert.True(_Count(_OutBMP, _Red) > 100)
                    ' No red may fall outside the text's own rectangle at the origin.
                    Assert.Equal(0, _Count(_OutBMP, Function(x, y, c) _Red(x, y, c) AndAlso Not _In.Contains(x, y)))
                    ' A box drawn on the output picture places the text there at half size.
                    ._TC.SelectedIndex = 3
                    ._ChkB_Move3.Checked = True
                    ' A half-size selection at (150, 100) is expected to set the text's location
                    ' to that point and its zoom to 50.
                    ._PB4.OzSelectedRectangle = New Rectangle(150, 100, _W \ 2, _H \ 2)
                    Assert.Equal(New Point(150, 100), _MrgLoc3)
                    Assert.Equal(50, _Zm3)
                    ' The two extra pixels allow for rounding when the text is scaled to half
                    ' size.
                    _In = New Rectangle(150, 100, _W \ 2 + 2, _H \ 2 + 2)
                    Assert.True(_Count(_OutBMP, _Red) > 25)
                    Assert.Equal(0, _Count(_OutBMP, Function(x, y, c) _Red(x, y, c) AndAlso Not _In.Contains(x, y)))
                    ' Location and zoom are put back so later steps and tests start from the
                    ' origin at full size.
                    ._CtrlValue(._UD_LocX3, "0") : ._CtrlValue(._UD_LocY3, "0") : ._CtrlValue(._UD_Zoom3, "100")
                    ._TC.SelectedIndex = 2
                    _Apply("")
                    Assert.Null(_RotTxtBMP)
                    Assert.Null(._PB3.OzSrcBitmap)
                    ' A first line that draws nothing leaves the second one drawn.
                    _Apply(vbCrLf & "AB")
                    Assert.True(_Count(_OutBMP, _Red) > 100)
                    _Apply("")
                    ' Clears image 1 so other tests do not draw over it.
                    _FileAtr1._FileName = "" : _FileAtr1._ClipImg = Nothing
                End With
            End Sub)
    End Sub

    <Fact>
    Public Sub DrawTypesAndDecorationsPaintWhatTheyName()
        _UI(Sub()
                _Reset()
                _RqFntCol2 = Color.Red
                _Apply("■")
                With _FormMain
                    ' 通常, 縁付, 縁のみ: fill red, edge lime; ウォーターマーク: half see-through
                    Dim _Exp(,) As Boolean = {{True, False}, {True, True}, {False, True}}
                    For _T As Integer = 0 To 2
                        ._CbBx_DrawType.SelectedIndex = _T
                        Assert.Equal(_Exp(_T, 0), _Count(_TxtBMP, _Is(Color.Red)) > 0)
                        Assert.Equal(_Exp(_T, 1), _Count(_TxtBMP, _Is(Color.Lime)) > 0)
                    Next
                    ._CbBx_DrawType.SelectedIndex = 3
                    ' The watermark's centre alpha must lie between 1 and 128.
                    Assert.InRange(_At(0.5, 0.5).A, 1, 128)
                    ._CbBx_DrawType.SelectedIndex = 0
                    ._ChkB_TxtShadow.Checked = True
                    Assert.True(_Count(_TxtBMP, _Is(Color.Gray)) > 0, "影付き")
                    ._ChkB_TxtShadow.Checked = False
                    ._ChkB_TxtBox.Checked = True
                    Assert.True(_Count(_TxtBMP, _Is(Color.Magenta)) > 0, "枠囲み")
                    ._ChkB_TxtBack.Checked = True
                    ' With both box and back on, the pixel six rows down at mid-width must be
                    ' exactly yellow.
                    Assert.Equal(Color.Yellow.ToArgb, _TxtBMP.GetPixel(_TxtBMP.Width \ 2, 6).ToArgb)
                End With
                _Apply("")
            End Sub)
    End Sub

    <Fact>
    Public Sub GradationVerticalAlignmentSizeAndAngleShapeTheText()
        _UI(Sub()
                _Reset()
                _Apply("■")
                ' | ― ／ ＼ : 文字色1 (red) at the first side or corner, 文字色2 (blue) at the other.
                Dim _Ends(,) As Double = {{0.1, 0.5, 0.9, 0.5}, {0.5, 0.1, 0.5, 0.9}, {0.1, 0.1, 0.9, 0.9}, {0.9, 0.1, 0.1, 0.9}}
                For _G As Integer = 1 To 4
                    _FormMain._CbBx_Grad.SelectedIndex = _G
                    Dim _C1 As Color = _At(_Ends(_G - 1, 0), _Ends(_G - 1, 1))
                    Dim _C2 As Color = _At(_Ends(_G - 1, 2), _Ends(_G - 1, 3))
                    ' The test compares red against blue rather than exact colours, because the
                    ' samples lie inside the blend.
                    Assert.True(_C1.R > _C1.B AndAlso _C2.B > _C2.R, "gradation " & _G)
                Next
                _FormMain._CbBx_Grad.SelectedIndex = 0
                ' Three squares over one, sampled at the centres of their cells: 右揃え leaves the
                ' lower left empty; 縦書き puts the first line on the right, and 下揃え leaves the
                ' upper left empty.
                _Apply("■■■" & vbCrLf & "■")
                _FormMain._CbBx_Align.SelectedIndex = 2
                ' With three squares over one, the columns are thirds, so 1/6 and 5/6 are the
                ' centres of the first and third cells. A y of 0.75 is the middle of the second
                ' line.
                Assert.True(_At(1 / 6, 0.75).A = 0 AndAlso _At(5 / 6, 0.75).A > 0, "右揃え")
                _FormMain._ChkB_TxtVirt.Checked = True
                Assert.True(_TxtBMP.Height > _TxtBMP.Width, "縦書き")
                ' Written vertically, the two lines become two columns, with centres at x 0.25 and
                ' 0.75, and three rows, with centres at 1/6 and 5/6.
                Assert.True(_At(0.25, 1 / 6).A = 0 AndAlso _At(0.25, 5 / 6).A > 0 AndAlso _At(0.75, 1 / 6).A > 0, "下揃え")
                ' A vertical line that begins with a space draws the characters after it.
                _Apply(" ■")
                Assert.True(_Count(_TxtBMP, Function(x, y, c) c.A > 0) > 100)
                _FormMain._ChkB_TxtVirt.Checked = False
                ' A new size rebuilds the chosen font.
                Dim _H As Integer = _TxtBMP.Height
                _FormMain._CtrlValue(_FormMain._UD_FontSize, "80")
                ' Doubling the size from 40 to 80 must nearly double the height. The 1.8 factor
                ' leaves room for parts that do not scale.
                Assert.True(_TxtBMP.Height > _H * 1.8, "サイズ")
                ' Black text turned 90 degrees keeps its size, crosswise, trimmed to what is drawn.
                _RqFntCol1 = Color.Black
                _FormMain._CtrlValue(_FormMain._UD_RotDeg3, "90")
                ' Turning by 90 degrees swaps width and height, within two pixels either way.
                Assert.InRange(_RotTxtBMP.Width, _TxtBMP.Height - 2, _TxtBMP.Height + 2)
                Assert.InRange(_RotTxtBMP.Height, _TxtBMP.Width - 2, _TxtBMP.Width + 2)
                Assert.Equal(New Rectangle(0, 0, _RotTxtBMP.Width - 1, _RotTxtBMP.Height - 1), _BMPEx._MesureStr(_RotTxtBMP, 0))
                _Apply("")
            End Sub)
    End Sub

    <Fact>
    Public Sub MeasuredRectangleHoldsTheWholeDrawnText()
        _UI(Sub()
                _Reset()
                _FormMain._ChkB_TxtIta.Checked = True
                _FormMain._ChkB_TxtShadow.Checked = True
                _FormMain._CbBx_DrawType.SelectedIndex = 1
                Dim _Rct As New Rectangle(0, 0, 1, 1)
                Dim _Roomy As Bitmap = _BMPEx._GetStrBMPSub("fj" & vbCrLf & "あg", _Rct, 0, True)
                Dim _Str As Bitmap = _BMPEx._GetStrBMP("fj" & vbCrLf & "あg", 0)
                Assert.Equal(New Size(_Rct.Width + 1, _Rct.Height + 1), _Str.Size)
                ' Trimming to the measured size must keep every non-transparent pixel of the roomy
                ' bitmap.
                Assert.Equal(_Count(_Roomy, Function(x, y, c) c.A > 0), _Count(_Str, Function(x, y, c) c.A > 0))
                ' After that measure, a bitmap that cannot be locked gives no data, not the measured one's.
                Using _Busy As New Bitmap(4, 4)
                    ' Holding the lock keeps _BeginAccess from locking the bitmap itself.
                    Dim _BD As Imaging.BitmapData = _Busy.LockBits(New Rectangle(0, 0, 4, 4), Imaging.ImageLockMode.ReadOnly, _Busy.PixelFormat)
                    Assert.Null(_BMPEx._BeginAccess(_Busy))
                    ' The bitmap is unlocked before Using disposes it.
                    _Busy.UnlockBits(_BD)
                End Using
            End Sub)
    End Sub
End Class
