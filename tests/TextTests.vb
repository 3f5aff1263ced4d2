''' <summary>Issue 5: the text layer (_MakeTxt, BitmapEx._GetStrBMPSub, _UD_Txt_Work).</summary>
Public Class TextTests
    ''' <summary>Text tab open, IPAGothic 40, edge 3, no angle, every style off, red to blue.</summary>
    Private Sub _Reset()
        With _FormMain
            ._TC.SelectedIndex = 2
            _RqFntCol1 = Color.Red : _RqFntCol2 = Color.Blue : _RqEdgCol = Color.Lime
            _RqBoxCol = Color.Magenta : _RqStrBakCol = Color.Yellow
            For Each _C As CheckBox In { ._ChkB_TxtBold, ._ChkB_TxtIta, ._ChkB_TxtShadow, ._ChkB_TxtVirt, ._ChkB_TxtBox, ._ChkB_TxtBack}
                _C.Checked = False
            Next
            ._CbBx_DrawType.SelectedIndex = 0 : ._CbBx_Grad.SelectedIndex = 0 : ._CbBx_Align.SelectedIndex = 0
            ._CbBx_Font.SelectedIndex = ._CbBx_Font.Items.IndexOf("IPAGothic")
            ._CtrlValue(._UD_FontSize, "40") : ._CtrlValue(._UD_EdgWid, "3") : ._CtrlValue(._UD_RotDeg3, "0")
        End With
    End Sub

    Private Sub _Apply(ByVal _Txt As String)
        _FormMain._TB_RqStr.Text = _Txt
        _FormMain._B_Aply.PerformClick()
    End Sub

    Private Function _Count(ByVal _BMP As Bitmap, ByVal _Fn As Func(Of Color, Boolean)) As Integer
        Dim _N As Integer = 0
        For _Y As Integer = 0 To _BMP.Height - 1
            For _X As Integer = 0 To _BMP.Width - 1
                If _Fn(_BMP.GetPixel(_X, _Y)) Then _N += 1
            Next
        Next
        Return _N
    End Function

    ''' <summary>Colour at a fraction of the text bitmap's width and height.</summary>
    Private Function _At(ByVal _FX As Double, ByVal _FY As Double) As Color
        Return _TxtBMP.GetPixel(CInt((_TxtBMP.Width - 1) * _FX), CInt((_TxtBMP.Height - 1) * _FY))
    End Function

    <Fact>
    Public Sub AppliedTextShowsInTextTabAndEmptyTextClearsIt()
        _UI(Sub()
                _Reset()
                _Apply("AB")
                Dim _H1 As Integer = _TxtBMP.Height
                _Apply("AB" & vbCrLf & "あい")
                Assert.True(_TxtBMP.Height > _H1 * 1.5, "two lines are taller than one")
                Assert.Equal(_RotTxtBMP.Size, _FormMain._PB3.OzSrcBitmap.Size)
                Assert.True(_FormMain._ChkB_Move3.Enabled)
                _Apply("")
                Assert.Null(_RotTxtBMP)
                Assert.Null(_FormMain._PB3.OzSrcBitmap)
            End Sub)
    End Sub

    <Fact>
    Public Sub DrawTypesAndDecorationsPaintWhatTheyName()
        Dim _Red As Func(Of Color, Boolean) = Function(c) c.ToArgb = Color.Red.ToArgb
        Dim _Lime As Func(Of Color, Boolean) = Function(c) c.ToArgb = Color.Lime.ToArgb
        _UI(Sub()
                _Reset()
                _RqFntCol2 = Color.Red
                _Apply("■")
                Assert.True(_Count(_TxtBMP, _Red) > 0 AndAlso _Count(_TxtBMP, _Lime) = 0, "通常")
                _FormMain._CbBx_DrawType.SelectedIndex = 1
                Assert.True(_Count(_TxtBMP, _Red) > 0 AndAlso _Count(_TxtBMP, _Lime) > 0, "縁付")
                _FormMain._CbBx_DrawType.SelectedIndex = 2
                Assert.True(_Count(_TxtBMP, _Red) = 0 AndAlso _Count(_TxtBMP, _Lime) > 0, "縁のみ")
                _FormMain._CbBx_DrawType.SelectedIndex = 3
                Assert.InRange(_At(0.5, 0.5).A, 1, 128)
                _FormMain._CbBx_DrawType.SelectedIndex = 0
                _FormMain._ChkB_TxtShadow.Checked = True
                Assert.True(_Count(_TxtBMP, Function(c) c.ToArgb = Color.Gray.ToArgb) > 0, "影付き")
                _FormMain._ChkB_TxtShadow.Checked = False
                _FormMain._ChkB_TxtBox.Checked = True
                Assert.True(_Count(_TxtBMP, Function(c) c.ToArgb = Color.Magenta.ToArgb) > 0, "枠囲み")
                _FormMain._ChkB_TxtBack.Checked = True
                Assert.Equal(Color.Yellow.ToArgb, _TxtBMP.GetPixel(_TxtBMP.Width \ 2, 6).ToArgb)
                _Apply("")
            End Sub)
    End Sub

    <Fact>
    Public Sub GradationVerticalAlignmentSizeAndAngleShapeTheText()
        _UI(Sub()
                _Reset()
                _Apply("■")
                ' | ― ／ ＼ : 文字色1 (red) at the first side or corner, 文字色2 (blue) at the other.
                Dim _Ends()() As Double = {New Double() {0.1, 0.5, 0.9, 0.5}, New Double() {0.5, 0.1, 0.5, 0.9},
                                           New Double() {0.1, 0.1, 0.9, 0.9}, New Double() {0.9, 0.1, 0.1, 0.9}}
                For _G As Integer = 1 To 4
                    _FormMain._CbBx_Grad.SelectedIndex = _G
                    Dim _C1 As Color = _At(_Ends(_G - 1)(0), _Ends(_G - 1)(1))
                    Dim _C2 As Color = _At(_Ends(_G - 1)(2), _Ends(_G - 1)(3))
                    Assert.True(_C1.R > _C1.B AndAlso _C2.B > _C2.R, "gradation " & _G)
                Next
                _FormMain._CbBx_Grad.SelectedIndex = 0
                ' Three squares over one, sampled at the centres of their cells: 右揃え leaves the
                ' lower left empty; 縦書き puts the first line on the right, and 下揃え leaves the
                ' upper left empty.
                _Apply("■■■" & vbCrLf & "■")
                _FormMain._CbBx_Align.SelectedIndex = 2
                Assert.True(_At(1 / 6, 0.75).A = 0 AndAlso _At(5 / 6, 0.75).A > 0, "右揃え")
                _FormMain._ChkB_TxtVirt.Checked = True
                Assert.True(_TxtBMP.Height > _TxtBMP.Width, "縦書き")
                Assert.True(_At(0.25, 1 / 6).A = 0 AndAlso _At(0.25, 5 / 6).A > 0 AndAlso _At(0.75, 1 / 6).A > 0, "下揃え")
                _FormMain._ChkB_TxtVirt.Checked = False
                ' A new size rebuilds the chosen font.
                Dim _H As Integer = _TxtBMP.Height
                _FormMain._CtrlValue(_FormMain._UD_FontSize, "80")
                Assert.True(_TxtBMP.Height > _H * 1.8, "サイズ")
                ' Black text turned 90 degrees keeps its size, crosswise, trimmed to what is drawn.
                _RqFntCol1 = Color.Black
                _FormMain._CtrlValue(_FormMain._UD_RotDeg3, "90")
                Assert.InRange(_RotTxtBMP.Width, _TxtBMP.Height - 2, _TxtBMP.Height + 2)
                Assert.InRange(_RotTxtBMP.Height, _TxtBMP.Width - 2, _TxtBMP.Width + 2)
                Assert.Equal(New Rectangle(0, 0, _RotTxtBMP.Width - 1, _RotTxtBMP.Height - 1), _BMPEx._MesureStr(_RotTxtBMP, 0))
                _Reset()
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
                Assert.Equal(_Count(_Roomy, Function(c) c.A > 0), _Count(_Str, Function(c) c.A > 0))
                _Reset()
            End Sub)
    End Sub
End Class
