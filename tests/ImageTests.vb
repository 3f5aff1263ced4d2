''' <summary>Images 1 and 2 load, change source, colour, rotation and clip.</summary>
Public Class ImageTests
    ''' <summary>Writes a 120x80 picture: green left half, white right half, blue 10x10 at the top-left.</summary>
    Private Function _Pic(ByVal _Name As String) As String
        ' The file goes under ImgTest in _Dir, and CreateDirectory adds the folder when a test
        ' before deleted it. Each call overwrites the same name, so a test's picture is always
        ' fresh.
        Dim _Fn As String = Path.Combine(_Dir, "ImgTest", _Name & ".png")
        Directory.CreateDirectory(Path.GetDirectoryName(_Fn))
        Using _B As New Bitmap(120, 80), _g As Graphics = Graphics.FromImage(_B)
            _g.Clear(Color.White)
            ' The green half covers columns 0 to 59 and the blue square is drawn last over it. The
            ' tests read (30,40) as green, (90,40) as white and (5,5) as blue.
            _g.FillRectangle(New SolidBrush(Color.FromArgb(0, 160, 0)), 0, 0, 60, 80)
            _g.FillRectangle(Brushes.Blue, 0, 0, 10, 10)
            _B.Save(_Fn, Imaging.ImageFormat.Png)
        End Using
        Return _Fn
    End Function

    ''' <summary>
    ''' The picture is written before the form is reset, and typing its path into image 1's box is
    ''' what loads it.
    ''' </summary>
    Private Sub _Load(ByVal _Name As String)
        Dim _Fn As String = _Pic(_Name)
        _Reset()
        _UI(Sub() _FormMain._TB_File1.Text = _Fn)
    End Sub

    ''' <summary>
    ''' Reads image 1's picture box bitmap, the picture as shown after colour, turn and clip
    ''' outline, not the file on disk.
    ''' </summary>
    Private Function _Px(ByVal x As Integer, ByVal y As Integer) As Color
        Return _UI(Function() _FormMain._PB1.OzSrcBitmap.GetPixel(x, y))
    End Function

    <Fact>
    Public Sub FileTypedIntoEitherBoxShowsWithItsSize()
        ' The pictures come from the folder the tree already shows, as the Pictures folder at start.
        Dim _Fld As String = Path.Combine(_Dir, "ImgTest")
        ' Emptying the folder leaves only the two pictures this test writes, so the thumbnail list
        ' can be counted exactly.
        If Directory.Exists(_Fld) Then Directory.Delete(_Fld, True)
        Directory.CreateDirectory(_Fld)
        _UI(Sub() _FormMain._DirTV.OzSelectedDirectory = _Fld)
        _Load("typed")
        Assert.Equal(New Size(120, 80), _UI(Function() _FormMain._PB1.OzSrcBitmap.Size))
        ' The size text uses a full-width colon and a multiplication sign, so it must match
        ' character for character.
        Assert.Equal("W：120×H：80", _UI(Function() _FormMain._TB_OrgSize1.Text))
        ' With no clip the whole picture is the layer the merge uses.
        Assert.Equal(New Size(120, 80), _UI(Function() _FileAtr1._ClipImg.Size))
        ' Same content under another name, loaded into image 2 from tab 1.
        Dim _Fn As String = _Pic("typed2")
        _UI(Sub()
                _FormMain._TC.SelectedIndex = 1
                _FormMain._TB_File2.Text = _Fn
            End Sub)
        Assert.Equal(New Size(120, 80), _UI(Function() _FormMain._PB2.OzSrcBitmap.Size))
        Assert.Equal("W：120×H：80", _UI(Function() _FormMain._TB_OrgSize2.Text))
        ' Tab changes show each tab's own picture, and the thumbnail list holds that folder's files.
        _UI(Sub() _FormMain._TC.SelectedIndex = 0)
        Assert.True(_UI(Function() _FormMain._PB1.Visible AndAlso Not _FormMain._PB2.Visible))
        _UI(Sub() _FormMain._TC.SelectedIndex = 1)
        Assert.True(_UI(Function() _FormMain._PB2.Visible AndAlso Not _FormMain._PB1.Visible))
        Assert.Equal(2, _UI(Function() _FormMain._FileLV.Items.Count))
        ' Checks both names and their order, with typed.png first.
        Assert.Equal("typed.png typed2.png", _UI(Function() _FormMain._FileLV.Items(0).Text & " " & _FormMain._FileLV.Items(1).Text))
        ' A new picture resets the boxes: the value the old one had, typed again and left, is taken.
        _UI(Sub()
                ' OnLeave is protected on Control, so it is called by reflection to stand for the
                ' focus leaving the box. The second 50 is typed after the new picture has reset
                ' the box, and the assertion below shows it still reaches _FileAtr1._Zoom.
                Dim _Leave As Reflection.MethodInfo = GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                _FormMain._UD_Zoom1.Value = 50 : _Leave.Invoke(_FormMain._UD_Zoom1, {EventArgs.Empty})
                _FormMain._TB_File1.Text = _Fn
                _FormMain._UD_Zoom1.Value = 50 : _Leave.Invoke(_FormMain._UD_Zoom1, {EventArgs.Empty})
            End Sub)
        Assert.Equal(50, _UI(Function() _FileAtr1._Zoom))
    End Sub

    <Fact>
    Public Sub ClipboardAndBlankSources()
        ' Image 1 starts from a file so that each switch below is a real change of source.
        _Load("sources")
        ' A 30x20 picture another program puts on the clipboard as image/png.
        Dim _Fn As String = Path.Combine(_Dir, "ImgTest", "clip.png")
        ' A new Bitmap has all pixels transparent black. Only its 30x20 size is checked after the
        ' paste.
        Using _B As New Bitmap(30, 20)
            _B.Save(_Fn, Imaging.ImageFormat.Png)
        End Using
        ' xclip is run as an outside program so the picture reaches the X clipboard as image/png.
        ' WaitForExit makes the clipboard hold it before source 1 is chosen.
        Process.Start("xclip", "-selection clipboard -t image/png -i " & _Fn).WaitForExit()
        _UI(Sub() _FormMain._CbBx_Src1.SelectedIndex = 1)
        Assert.Equal(New Size(30, 20), _UI(Function() _FormMain._PB1.OzSrcBitmap.Size))
        Assert.Equal("W：30×H：20", _UI(Function() _FormMain._TB_OrgSize1.Text))
        _UI(Sub()
                ' The blank colour and its use flag are set before source 3 is chosen, so the
                ' blank picture is made in blue.
                _FileAtr1._UseBlnkCol = True
                _FileAtr1._BlnkCol = Color.Blue
                _FormMain._CbBx_Src1.SelectedIndex = 3
            End Sub)
        ' A blank picture takes the picture box's size, not a file's.
        Assert.Equal(_UI(Function() _FormMain._PB1.Size), _UI(Function() _FormMain._PB1.OzSrcBitmap.Size))
        Assert.Equal(Color.Blue.ToArgb, _Px(3, 3).ToArgb)
        ' With a blank first picture no output name is made from the second.
        _UI(Sub()
                ' The output name is emptied first, so any name made from image 2 would show in
                ' the box.
                _FormMain._TB_File4.Text = ""
                _FormMain._TB_File2.Text = _Fn
            End Sub)
        Assert.Equal("", _UI(Function() _FormMain._TB_File4.Text))
    End Sub

    <Fact>
    Public Sub EachColourType()
        _Load("colour")
        ' Colour type 1 turns the green (0,160,0) into a grey with equal channels, which the check
        ' expects between 86 and 99.
        _UI(Sub() _FormMain._CbBx_ColType1.SelectedIndex = 1)
        Dim _Grey As Color = _Px(30, 40)
        Assert.True(_Grey.R = _Grey.G AndAlso _Grey.G = _Grey.B AndAlso _Grey.R > 85 AndAlso _Grey.R < 100, _Grey.ToString)
        ' With the grey scale colour, white turns into that colour.
        _UI(Sub()
                ' The colour is set before the box is ticked, so ticking it applies that colour.
                _FileAtr1._GrySclCol = Color.FromArgb(255, 128, 0)
                _FormMain._ChkB_UseColMod1.Checked = True
            End Sub)
        Assert.Equal(Color.FromArgb(255, 128, 0).ToArgb, _Px(90, 40).ToArgb)
        ' Type 2 gives pure black for the green half and pure white for the white half.
        _UI(Sub() _FormMain._CbBx_ColType1.SelectedIndex = 2)
        Assert.Equal(Color.Black.ToArgb, _Px(30, 40).ToArgb)
        Assert.Equal(Color.White.ToArgb, _Px(90, 40).ToArgb)
        _UI(Sub()
                _FileAtr1._MonoCol = Color.Yellow
                _FormMain._ChkB_UseColMod1.Checked = True
            End Sub)
        Assert.Equal(Color.Yellow.ToArgb, _Px(90, 40).ToArgb)
        _UI(Sub() _FormMain._CbBx_ColType1.SelectedIndex = 0)
        Assert.Equal(Color.FromArgb(0, 160, 0).ToArgb, _Px(30, 40).ToArgb)
        _UI(Sub()
                ' With green as the transparent colour, only the green half drops to alpha 0; the
                ' white half stays opaque.
                _FileAtr1._TrnsCol = Color.FromArgb(0, 160, 0)
                _FormMain._ChkB_UseColMod1.Checked = True
            End Sub)
        Assert.Equal(0, _Px(30, 40).A)
        Assert.Equal(255, _Px(90, 40).A)
    End Sub

    <Fact>
    Public Sub RightTurnAndFreeAngle()
        _Load("rotation")
        ' Index 1 turns right: 120x80 becomes 80x120 and the blue top-left square moves to the
        ' top-right, near (75,5).
        _UI(Sub() _FormMain._CbBx_Rot1.SelectedIndex = 1)
        Assert.Equal(New Size(80, 120), _UI(Function() _FormMain._PB1.OzSrcBitmap.Size))
        Assert.Equal(Color.Blue.ToArgb, _Px(75, 5).ToArgb)
        _UI(Sub()
                ' Index 6 takes a free angle from the degrees box. 120·cos30 + 80·sin30 ≈ 103.9 +
                ' 40 = 143.9 wide; 120·sin30 + 80·cos30 ≈ 60 + 69.3 = 129.3 high.
                _FormMain._CbBx_Rot1.SelectedIndex = 6
                _FormMain._CtrlValue(_FormMain._UD_RotDeg1, "30")
            End Sub)
        ' 120x80 turned by 30 degrees needs about 144x130.
        Dim _Sz As Size = _UI(Function() _FormMain._PB1.OzSrcBitmap.Size)
        Assert.InRange(_Sz.Width, 140, 145)
        Assert.InRange(_Sz.Height, 126, 131)
    End Sub

    <Fact>
    Public Sub FlipsMirrorThePictureAndItsLayer()
        _Load("flip")
        ' 左右反転 puts the blue corner top-right, 上下反転 bottom-left.
        Dim _Exp() As Point = {New Point(115, 5), New Point(5, 75)}
        For i As Integer = 0 To 1
            ' Index 4 and 5 are the two flips. _Typ and _P are copied each pass so each lambda
            ' uses its own values.
            Dim _Typ As Integer = 4 + i, _P As Point = _Exp(i)
            _UI(Sub() _FormMain._CbBx_Rot1.SelectedIndex = _Typ)
            Assert.Equal(Color.Blue.ToArgb, _Px(_P.X, _P.Y).ToArgb)
            ' With no clip the layer is the whole picture, so it must be mirrored at the same
            ' point.
            Assert.Equal(Color.Blue.ToArgb, _UI(Function() _FileAtr1._ClipImg.GetPixel(_P.X, _P.Y).ToArgb))
        Next
    End Sub

    <Fact>
    Public Sub ClipShapeFollowsItsRectangle()
        _Load("clip")
        ' A drag on the picture fills X, Y, W and H.
        _UI(Sub()
                _FormMain._CbBx_ClipType1.SelectedIndex = 1
                ' Setting the selected rectangle stands for a drag on image 1's picture.
                _FormMain._PB1.OzSelectedRectangle = New Rectangle(5, 6, 30, 20)
            End Sub)
        Assert.Equal("5,6,30,20", _UI(Function() String.Join(",", _FormMain._UD_X1.Value, _FormMain._UD_Y1.Value, _FormMain._UD_W1.Value, _FormMain._UD_H1.Value)))
        Assert.Equal(New Rectangle(5, 6, 30, 20), _UI(Function() _FileAtr1._RotClipRect))
        _UI(Sub()
                _FormMain._CtrlValue(_FormMain._UD_X1, "10")
                _FormMain._CtrlValue(_FormMain._UD_Y1, "20")
                _FormMain._CtrlValue(_FormMain._UD_W1, "40")
                _FormMain._CtrlValue(_FormMain._UD_H1, "30")
            End Sub)
        Assert.Equal(New Rectangle(10, 20, 40, 30), _UI(Function() _FileAtr1._RotClipRect))
        Assert.Equal(New Size(40, 30), _UI(Function() _FileAtr1._ClipImg.Size))
        ' (11,35) lies on the left side of the outline of 10,20,40,30, which is drawn into the
        ' shown picture.
        Assert.Equal(Color.Red.ToArgb, _Px(11, 35).ToArgb)
        ' Typing X moves the red outline.
        _UI(Sub() _FormMain._CtrlValue(_FormMain._UD_X1, "50"))
        ' With X at 50 the left side moves to column 50, so 51 turns red and 11 no longer is.
        Assert.Equal(Color.Red.ToArgb, _Px(51, 35).ToArgb)
        Assert.NotEqual(Color.Red.ToArgb, _Px(11, 35).ToArgb)
        ' An ellipse leaves the corners out; a turn of 90 degrees swaps the bounds about the centre.
        _UI(Sub() _FormMain._CbBx_ClipType1.SelectedIndex = 2)
        ' The ellipse leaves corner (1,1) transparent and keeps the middle (20,15) opaque.
        Assert.Equal(0, _UI(Function() _FileAtr1._ClipImg.GetPixel(1, 1).A))
        Assert.Equal(255, _UI(Function() _FileAtr1._ClipImg.GetPixel(20, 15).A))
        ' The box 50,20,40,30 has its centre at (70,35). Turned 90 degrees it is 30 wide and 40
        ' high, so X = 70 − 15 = 55 and Y = 35 − 20 = 15.
        _UI(Sub() _FormMain._CtrlValue(_FormMain._UD_RotClip1, "90"))
        Dim _R As Rectangle = _UI(Function() _FileAtr1._RotClipRect)
        Assert.InRange(_R.X, 54, 56)
        Assert.InRange(_R.Width, 29, 31)
        Assert.InRange(_R.Height, 39, 41)
        ' The turn is set back to 0 so the later checks use the plain box.
        _UI(Sub() _FormMain._CtrlValue(_FormMain._UD_RotClip1, "0"))
        ' The inner-ratio box is for the four stars alone.
        For _Type As Integer = 0 To 10
            Dim _T As Integer = _Type
            ' Only types 6 to 9 enable the inner-ratio box; every type from 0 to 10 is checked.
            Assert.Equal(_T >= 6 AndAlso _T <= 9, _UI(Function()
                                                         _FormMain._CbBx_ClipType1.SelectedIndex = _T
                                                         Return _FormMain._UD_InDia1.Enabled
                                                     End Function))
        Next
        ' 縦横比を保つ gives a drag the ratio of the clip shape chosen after it was ticked.
        _UI(Sub()
                ' The order matters: the box is ticked under type 1, then type 6 is chosen, and
                ' the ratio must follow type 6.
                _FormMain._CbBx_ClipType1.SelectedIndex = 1
                _FormMain._ChkB_KeepAsp1.Checked = True
                _FormMain._CbBx_ClipType1.SelectedIndex = 6
            End Sub)
        ' The expected ratio is height over width of _ListPolySize1(3), the entry these asserts
        ' pair with clip type 6.
        Assert.Equal(_UI(Function() CSng(_ListPolySize1(3).Height / _ListPolySize1(3).Width)), _UI(Function() _FormMain._PB1.OzAspectRatio))
        Assert.Equal(0.0F, _UI(Function()
                                   ' Type 2 gives a ratio of 0 even with the box ticked.
                                   _FormMain._CbBx_ClipType1.SelectedIndex = 2
                                   Return _FormMain._PB1.OzAspectRatio
                               End Function))
        ' The keep-aspect box is left clear for the tests that follow.
        _UI(Sub() _FormMain._ChkB_KeepAsp1.Checked = False)
    End Sub

    <Fact>
    Public Sub MaskFromTheMaskFolderClipsToItsDarkOpaquePixels()
        _Load("mask")
        ' Item 10 of image 2's list is the mask file's name, so index 10 of image 1's list picks
        ' the same mask.
        Assert.Equal("TestMask", _UI(Function() _FormMain._CbBx_ClipType2.Items(10).ToString))
        _UI(Sub()
                _FormMain._CbBx_ClipType1.SelectedIndex = 10
                _FormMain._CtrlValue(_FormMain._UD_RotClip1, "0")
                _FormMain._CtrlValue(_FormMain._UD_X1, "0")
                _FormMain._CtrlValue(_FormMain._UD_Y1, "0")
                _FormMain._CtrlValue(_FormMain._UD_W1, "40")
                _FormMain._CtrlValue(_FormMain._UD_H1, "40")
            End Sub)
        ' The clip picture is 40x40 from the values above. It is read through _UI like every other
        ' form state.
        Dim _Img As Bitmap = _UI(Function() _FileAtr1._ClipImg)
        Assert.Equal(New Size(40, 40), _Img.Size)
        ' The asserts expect opaque pixels in the top-left and bottom-right quarters and
        ' transparent ones in the other two.
        Assert.Equal(255, _UI(Function() _Img.GetPixel(10, 10).A))
        Assert.Equal(0, _UI(Function() _Img.GetPixel(30, 10).A))
        Assert.Equal(0, _UI(Function() _Img.GetPixel(10, 30).A))
        Assert.Equal(255, _UI(Function() _Img.GetPixel(30, 30).A))
    End Sub
End Class
