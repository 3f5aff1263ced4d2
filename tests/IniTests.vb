''' <summary>_ReadIni restores what _WrtIni saved; without WelmeLio.txt the designer's values.</summary>
Public Class IniTests
    ''' <summary>
    ''' Writes a blank 40x30 PNG straight into _Dir. Only its path is needed, for the file boxes.
    ''' </summary>
    Private Shared Function _Pic(ByVal _Name As String) As String
        Dim _Fn As String = Path.Combine(_Dir, _Name)
        Using _B As New Bitmap(40, 30)
            _B.Save(_Fn, Imaging.ImageFormat.Png)
        End Using
        Return _Fn
    End Function

    <Fact>
    Public Sub SettingsWrittenAndReadBackRestoreTheControls()
        ' _F1 and _F2 are saved; _F3 replaces them before the read, so a restored name can only
        ' come from the file.
        Dim _F1 As String = _Pic("ini1.png"), _F2 As String = _Pic("ini2.png"), _F3 As String = _Pic("ini3.png")
        Dim _Out As String = Path.Combine(_Dir, "ini-out.png")
        ' These bounds differ from the 800x600 set later, so restoring them is visible.
        Dim _Bnd As New Rectangle(60, 70, 1000, 700)
        ' ファイル sources, so that the use boxes set the colour flags and not the blank's; image 1's
        ' file typed while スクリーン is chosen.
        _Reset()
        _UI(Sub()
                With _FormMain
                    ' Index 2 is スクリーン. Typing the file after it shows that the saved name is the
                    ' typed one.
                    ._CbBx_Src1.SelectedIndex = 2
                    ._TB_File1.Text = _F1
                    ._CbBx_ColType1.SelectedIndex = 0
                    ._ChkB_UseColMod1.Checked = True
                    ' The colour is set on the attributes directly, as a pick on the picture
                    ' would, and the button colour is checked after the read.
                    _FileAtr1._TrnsCol = Color.Red                  ' as picked on the picture
                    ._CbBx_Rot1.SelectedIndex = 1
                    ._ChkB_KeepAsp1.Checked = True
                    ' _UD_Work is called after the value is set, so the opacity reaches the layer
                    ' as it would on leaving the box.
                    ._UD_Opa1.Value = 70 : _UD_Work(._UD_Opa1)      ' as on leaving the box
                    ._TB_File2.Text = _F2
                    ._CbBx_ColType2.SelectedIndex = 2
                    ._ChkB_UseColMod2.Checked = True
                    ._TC.SelectedIndex = 2
                    ' A two-line text with Japanese characters checks that line breaks and
                    ' non-ASCII text survive the file.
                    ._TB_RqStr.Text = "あい" & vbCrLf & "B"
                    ._B_Aply.PerformClick()
                    ._ChkB_TxtBold.Checked = True
                    ._CbBx_Grad.SelectedIndex = 2
                    ' The font colour lives in a module variable, and after the read it must show
                    ' on _B_FntCol1.
                    _RqFntCol1 = Color.Green                        ' as chosen in the colour dialog
                    ._TB_File4.Text = _Out
                    ._CbBx_OutFmt.SelectedIndex = 3
                    ._CbBx_CmbiType.SelectedIndex = 2
                    ._UD_WrtQty.Value = 60
                    .Bounds = _Bnd
                    _WrtIni()
                    ' As at a new start: other pictures in other states, no output name.
                    ._TB_File1.Text = _F3 : ._CbBx_ColType1.SelectedIndex = 1 : ._CbBx_Src1.SelectedIndex = 0
                    ._TB_File2.Text = _F3
                    ._TB_File4.Text = ""
                    ._ChkB_TxtBold.Checked = False
                    ._UD_WrtQty.Value = 85
                    .Bounds = New Rectangle(100, 100, 800, 600)
                    ' The status is cleared so the 初期化終了 checked after the read can only come from
                    ' _ReadIni.
                    ._StsMsg.Text = ""
                End With
            End Sub)
        _ReadIni()
        _UI(Sub()
                With _FormMain
                    Assert.Equal("初期化終了", ._StsMsg.Text)
                    Assert.Equal(_F1, ._TB_File1.Text)
                    Assert.Equal(_F1, _FileAtr1._FileName)
                    ' Colour type 0 with its box ticked must set the transparent-colour flag.
                    Assert.True(._ChkB_UseColMod1.Checked AndAlso _FileAtr1._UseTransCol, "transparent colour in use")
                    Assert.Equal(Color.Red.ToArgb, ._B_ModCol1.BackColor.ToArgb)
                    Assert.Equal(1, ._CbBx_Rot1.SelectedIndex)
                    Assert.True(._ChkB_KeepAsp1.Checked, "keep aspect")
                    Assert.Equal(70D, ._UD_Opa1.Value)
                    Assert.Equal(_F2, ._TB_File2.Text)
                    Assert.Equal(2, ._CbBx_ColType2.SelectedIndex)
                    ' Colour type 2 maps to the mono colour flag.
                    Assert.True(._ChkB_UseColMod2.Checked AndAlso _FileAtr2._UseMonoCol, "mono colour in use")
                    Assert.Equal("あい" & vbCrLf & "B", ._TB_RqStr.Text)
                    Assert.True(._ChkB_TxtBold.Checked, "bold")
                    Assert.Equal(2, ._CbBx_Grad.SelectedIndex)
                    Assert.Equal(Color.Green.ToArgb, ._B_FntCol1.BackColor.ToArgb)
                    Assert.Equal(_Out, ._TB_File4.Text)
                    Assert.Equal(3, ._CbBx_OutFmt.SelectedIndex)
                    Assert.Equal(2, ._CbBx_CmbiType.SelectedIndex)
                    Assert.Equal(60D, ._UD_WrtQty.Value)
                    Assert.Equal(_Bnd, .Bounds)
                    ' A blank source for image 2, its colour in use, as a user sets it.
                    ._CbBx_Src2.SelectedIndex = 3
                    ._ChkB_UseColMod2.Checked = True
                    _FileAtr2._BlnkCol = Color.Blue                 ' as chosen in the colour dialog
                    _WrtIni()
                    ' With no colour type chosen, the read cannot derive image 2's flag from the
                    ' type.
                    ._CbBx_ColType2.SelectedIndex = -1              ' as at a new start
                End With
            End Sub)
        _ReadIni()
        ' The blank keeps its own use box and colour; the colour type's flag does not replace them.
        _UI(Sub()
                Assert.True(_FormMain._ChkB_UseColMod2.Checked AndAlso _FileAtr2._UseBlnkCol, "blank colour in use")
                Assert.Equal(Color.Blue.ToArgb, _FormMain._B_ModCol2.BackColor.ToArgb)
            End Sub)
    End Sub

    <Fact>
    Public Sub SavedValuesPastTheControlsStillRestore()
        _UI(Sub()
                ' Two 6000-wide layers with names, so the merge counts both and its size passes
                ' what the boxes allow.
                _FileAtr1._FileName = Path.Combine(_Dir, "big1.png") : _FileAtr1._ClipImg = New Bitmap(6000, 10)
                _FileAtr2._FileName = Path.Combine(_Dir, "big2.png") : _FileAtr2._ClipImg = New Bitmap(6000, 10)
                ' Both layers at the zoom and opacity a user can set, whatever the test before left.
                For Each _UD As OzUD.OzUD In {_FormMain._UD_Zoom1, _FormMain._UD_Opa1, _FormMain._UD_Zoom2, _FormMain._UD_Opa2}
                    ' _CtrlValue puts both layers at 100 %, so the merged width is exactly 6000 +
                    ' 6000.
                    _FormMain._CtrlValue(_UD, "100")
                Next
                ' Going through −1 makes choosing 0 a real change even if 0 was already chosen, so
                ' the merge runs.
                _FormMain._CbBx_CmbiType.SelectedIndex = -1
                _FormMain._CbBx_CmbiType.SelectedIndex = 0      ' 2を右に結合: 12000 wide, the box holds 9999
                _WrtIni()
                _FormMain._StsMsg.Text = ""
            End Sub)
        ' A mask and a font gone since the save: their indexes lie past the lists.
        Dim _Ini As String = Path.Combine(_Dir, "WelmeLio.txt"), _Enc As Text.Encoding = Text.Encoding.GetEncoding(932)
        ' The (?m) option lets ^ and $ match each line, so only the TrimType2 and Font lines are
        ' replaced.
        Dim _Txt As String = Text.RegularExpressions.Regex.Replace(File.ReadAllText(_Ini, _Enc), "(?m)^TrimType2=.*$", "TrimType2=99")
        File.WriteAllText(_Ini, Text.RegularExpressions.Regex.Replace(_Txt, "(?m)^Font=.*$", "Font=99999"), _Enc)
        _ReadIni()
        ' The status only shows 初期化終了 if the read reached the end despite both indexes lying past
        ' their lists.
        Assert.Equal("初期化終了", _UI(Function() _FormMain._StsMsg.Text))
    End Sub

    <Fact>
    Public Sub WithoutTheFileTheControlsTakeTheDesignersValues()
        _UI(Sub()
                With _FormMain
                    ' Every value here differs from the designer's, so each assert below shows a
                    ' reset and not a leftover.
                    ._UD_InDia1.Value = 500 : ._UD_Zoom2.Value = 300 : ._UD_FontSize.Value = 12 : ._UD_WrtQty.Value = 50
                    ._CbBx_Rot2.SelectedIndex = 3 : ._CbBx_Font.SelectedIndex = 1 : ._ChkB_TxtIta.Checked = True : ._B_BoxCol.BackColor = Color.Red
                    ._StsMsg.Text = ""
                End With
            End Sub)
        File.Delete(Path.Combine(_Dir, "WelmeLio.txt"))
        ' Bounds are taken before the read; with no file they must stay as they are.
        Dim _Bnd As Rectangle = _UI(Function() _FormMain.Bounds)
        _ReadIni()
        _UI(Sub()
                With _FormMain
                    Assert.Equal("初期化終了", ._StsMsg.Text)
                    Assert.Equal(_Bnd, .Bounds)
                    Assert.Equal("", ._TB_File1.Text & ._TB_File2.Text & ._TB_RqStr.Text)
                    ' Every up-down _SetCtrl sets, at the value the designer gives it.
                    Dim _UDs As New Dictionary(Of OzUD.OzUD, Decimal) From {
                        {._UD_X1, 0}, {._UD_Y1, 0}, {._UD_W1, 0}, {._UD_H1, 0}, {._UD_InDia1, 36}, {._UD_RotDeg1, 0}, {._UD_RotClip1, 0},
                        {._UD_X2, 0}, {._UD_Y2, 0}, {._UD_W2, 0}, {._UD_H2, 0}, {._UD_InDia2, 36}, {._UD_RotDeg2, 0}, {._UD_RotClip2, 0},
                        {._UD_EdgWid, 3}, {._UD_FontSize, 40}, {._UD_RotDeg3, 0}, {._UD_OutW, 1000}, {._UD_OutH, 1000}, {._UD_WrtQty, 85},
                        {._UD_LocX1, 0}, {._UD_LocY1, 0}, {._UD_Opa1, 100}, {._UD_Zoom1, 100},
                        {._UD_LocX2, 0}, {._UD_LocY2, 0}, {._UD_Opa2, 100}, {._UD_Zoom2, 100},
                        {._UD_LocX3, 0}, {._UD_LocY3, 0}, {._UD_Opa3, 100}, {._UD_Zoom3, 100}}
                    ' Assert.True with a message names the failing box and its value.
                    For Each _P As KeyValuePair(Of OzUD.OzUD, Decimal) In _UDs
                        Assert.True(_P.Value = _P.Key.Value, _P.Key.Name & " = " & _P.Key.Value.ToString)
                    Next
                    ' Colour buttons as the designer paints them.
                    Dim _Cols As New Dictionary(Of Button, Color) From {
                        {._B_ModCol1, Color.Black}, {._B_ModCol2, Color.Black}, {._B_BoxCol, Color.FromArgb(0, 64, 0)},
                        {._B_EdgCol, Color.FromArgb(0, 0, 192)}, {._B_FntCol1, Color.Black}, {._B_FntCol2, Color.Black},
                        {._B_BackCol3, Color.White}, {._B_BackCol4, Color.White}}
                    For Each _P As KeyValuePair(Of Button, Color) In _Cols
                        ' ToArgb is compared because Color equality also compares names, so
                        ' Color.Black would not equal an unnamed black.
                        Assert.True(_P.Value.ToArgb = _P.Key.BackColor.ToArgb, _P.Key.Name)
                    Next
                    ' Combo boxes at their first item, no font chosen, check boxes clear.
                    For Each _C As ComboBox In {._CbBx_Src1, ._CbBx_ColType1, ._CbBx_ClipType1, ._CbBx_Rot1, ._CbBx_Src2, ._CbBx_ColType2, ._CbBx_ClipType2, ._CbBx_Rot2,
                                                ._CbBx_Grad, ._CbBx_Align, ._CbBx_DrawType, ._CbBx_OutFmt, ._CbBx_CmbiType}
                        Assert.True(_C.SelectedIndex = 0, _C.Name)
                    Next
                    ' No font is chosen, index −1, unlike the other combo boxes, which start at
                    ' item 0.
                    Assert.Equal(-1, ._CbBx_Font.SelectedIndex)
                    For Each _C As CheckBox In {._ChkB_UseColMod1, ._ChkB_KeepAsp1, ._ChkB_UseColMod2, ._ChkB_KeepAsp2, ._ChkB_TxtBold, ._ChkB_TxtShadow,
                                                ._ChkB_TxtVirt, ._ChkB_TxtIta, ._ChkB_TxtBox, ._ChkB_TxtBack}
                        Assert.False(_C.Checked, _C.Name)
                    Next
                End With
            End Sub)
    End Sub
End Class
