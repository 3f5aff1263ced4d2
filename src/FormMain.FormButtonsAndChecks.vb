' Turns button clicks, check boxes and combo boxes on the main form into stored settings and
' rebuilds the matching preview. Form events start background work on load, read settings on a
' thread once the form is shown, keep the window bounds current and write settings on close. The
' colour buttons share one pattern: open _ColDlg on the current colour, store the choice in a
' field, tint the button and pick a readable text colour, then rebuild the text (_MakeTxt), the
' merged output (_MrgBMP) or a source image (_SetImg). Handlers shared by paired controls tell
' them apart by the trailing "1" or "2" of the control name, set _Tgt, and work on _FileAtr1 or
' _FileAtr2.
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Partial Public Class FormMain
    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Me.SuspendLayout()
            _TC.SuspendLayout()
            _TP1.SuspendLayout()
            _TP2.SuspendLayout()
            _TP3.SuspendLayout()
            _TP4.SuspendLayout()
            ' Only the two source boxes accept dropped files; the third box gets no drops.
            _PB1.AllowDrop = True
            _PB2.AllowDrop = True
            _PB3.AllowDrop = False
            ' The first image starts as the target, and the directory tree opens on the user's
            ' Pictures folder.
            _Tgt = 1
            _LVMaked = True
            _DirTV.OzSelectedDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
            _TC.SelectedIndex = 0
            _SC1.SplitterDistance = 430
            Me.Left = 100
            Me.Top = 100
            ' The background worker and the font list start before the form is shown; the settings
            ' file is read later, in Me_Shown.
            _BGW_PB.RunWorkerAsync()
            _MakeFntList()
            _PolyIni()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub Me_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Try
            ' The settings file is read on a separate thread after the form is first shown, so
            ' this handler returns without waiting for it.
            Dim th As New Thread(AddressOf _ReadIni)
            th.Start()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Me_LocationChanged(sender As Object, e As System.EventArgs) Handles Me.LocationChanged
        Try
            ' _FormBnd is refreshed on every move and resize, so it always holds the latest
            ' position and size of the window.
            _FormBnd = Me.Bounds
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub Me_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Try
            _FormBnd = Me.Bounds
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub Me_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Settings are written as the form closes, before any of its controls go away.
            _WrtIni()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _B_Wrt_Click(sender As System.Object, e As System.EventArgs) Handles _B_Wrt.Click
        Try
            _Wrt()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _B_Fix_Click(sender As System.Object, e As System.EventArgs) Handles _B_Fix.Click
        Try
            _Fix()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Each tab has its own close button, and all four close the form the same way.
    ''' </summary>
    Private Sub _B_End_Click(sender As System.Object, e As System.EventArgs) Handles _B_End1.Click, _B_End2.Click, _B_End3.Click, _B_End4.Click
        Try
            Me.Close()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _B_BackCol4_Click(sender As System.Object, e As System.EventArgs) Handles _B_BackCol4.Click
        Try
            _ColDlg.Color = _RqOutBackCol
            ' Cancel keeps the old colour, but the output is still re-merged below in either case.
            If _ColDlg.ShowDialog() <> DialogResult.Cancel Then
                _RqOutBackCol = _ColDlg.Color
                _B_BackCol4.BackColor = _RqOutBackCol
                If _RqOutBackCol <> Color.Empty Then
                    ' The colour's R, G and B are averaged to judge its brightness. R is converted
                    ' to Integer first so the sum is Integer, because three Byte values added as
                    ' Bytes would overflow past 255. For example, (30 + 40 + 50) / 3 = 40, which
                    ' is below 50, so the button gets white text; an average of 50 or more gives
                    ' black text. An Empty colour leaves the text colour as it was.
                    If CInt((CInt(_RqOutBackCol.R) + _RqOutBackCol.G + _RqOutBackCol.B) / 3) < 50 Then
                        _B_BackCol4.ForeColor = Color.White
                    Else
                        _B_BackCol4.ForeColor = Color.Black
                    End If
                End If
            End If
            _MrgBMP()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _B_ModCol_Click(sender As Object, e As System.EventArgs) Handles _B_ModCol1.Click, _B_ModCol2.Click
        Try
            ' One handler serves both colour buttons; the name's last character picks image 1 or
            ' image 2, with its source box, colour-type box and attributes.
            Dim B As Button = DirectCast(sender, Button)
            Dim cbSrc As ComboBox, cbCol As ComboBox, F As _StrcFileAtr
            If B.Name.EndsWith("1") Then
                _Tgt = 1
                F = _FileAtr1
                cbSrc = _CbBx_Src1
                cbCol = _CbBx_ColType1
            Else
                _Tgt = 2
                F = _FileAtr2
                cbSrc = _CbBx_Src2
                cbCol = _CbBx_ColType2
            End If
            Dim iCol As Color
            ' Source index 3 edits the blank (background) colour. Any other source edits the
            ' colour of the selected colour type.
            If cbSrc.SelectedIndex = 3 Then
                iCol = F._BlnkCol
            Else
                Select Case cbCol.SelectedIndex
                    ' Type 0 (transparent) takes no dialog. It sets _InColPick and leaves, so the
                    ' colour is taken from the next click on the image.
                    Case 0
                        _StsMsg.Text = "画像の透明化したい色の部分をクリックして下さい"
                        _InColPick = True
                        Exit Sub
                    Case 1
                        iCol = F._GrySclCol
                    Case 2
                        iCol = F._MonoCol
                End Select
            End If
            _ColDlg.Color = iCol
            ' On Cancel nothing is stored and the image is not rebuilt.
            If _ColDlg.ShowDialog() = DialogResult.Cancel Then Exit Sub
            iCol = _ColDlg.Color
            B.BackColor = iCol
            If iCol <> Color.Empty Then
                If CInt((CInt(iCol.R) + iCol.G + iCol.B) / 3) < 50 Then
                    B.ForeColor = Color.White
                Else
                    B.ForeColor = Color.Black
                End If
            End If
            If cbSrc.SelectedIndex = 3 Then
                F._BlnkCol = iCol
            Else
                ' Shifting the index by one maps type 1 (gray scale) to 0 and type 2 (mono) to 1.
                ' Type 0 cannot get here, because it returned earlier.
                Select Case cbCol.SelectedIndex - 1
                    Case 0
                        F._GrySclCol = iCol
                    Case 1
                        F._MonoCol = iCol
                End Select
            End If
            ' F is written back to the field it came from, so the new colour is kept in that
            ' image's attributes before the image is rebuilt from its file.
            If _Tgt = 1 Then
                _FileAtr1 = F
            Else
                _FileAtr2 = F
            End If
            _SetImg(_Tgt, F._FileName)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _B_BoxCol_Click(sender As System.Object, e As System.EventArgs) Handles _B_BoxCol.Click
        Try
            ' The box, edge and string-background buttons all follow the same steps: pick the
            ' colour, store it, tint the button, then redraw the text.
            Dim B As Button = DirectCast(sender, Button), Cl As Color
            Cl = _RqBoxCol
            _ColDlg.Color = Cl
            If _ColDlg.ShowDialog() <> DialogResult.Cancel Then
                Cl = _ColDlg.Color
                B.BackColor = Cl
                _RqBoxCol = Cl
                If Cl <> Color.Empty Then
                    If CInt((CInt(Cl.R) + Cl.G + Cl.B) / 3) < 50 Then
                        B.ForeColor = Color.White
                    Else
                        B.ForeColor = Color.Black
                    End If
                End If
            End If
            _MakeTxt()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _B_EdgCol_Click(sender As System.Object, e As System.EventArgs) Handles _B_EdgCol.Click
        Try
            Dim B As Button = DirectCast(sender, Button), Cl As Color
            Cl = _RqEdgCol
            _ColDlg.Color = Cl
            If _ColDlg.ShowDialog() <> DialogResult.Cancel Then
                Cl = _ColDlg.Color
                B.BackColor = Cl
                _RqEdgCol = Cl
                If Cl <> Color.Empty Then
                    If CInt((CInt(Cl.R) + Cl.G + Cl.B) / 3) < 50 Then
                        B.ForeColor = Color.White
                    Else
                        B.ForeColor = Color.Black
                    End If
                End If
            End If
            _MakeTxt()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _B_FntCol_Click(sender As System.Object, e As System.EventArgs) Handles _B_FntCol1.Click, _B_FntCol2.Click
        Try
            Dim B As Button = DirectCast(sender, Button), Cl As Color
            If B.Name.EndsWith("1") Then
                Cl = _RqFntCol1
            Else
                Cl = _RqFntCol2
            End If
            _ColDlg.Color = Cl
            If _ColDlg.ShowDialog() <> DialogResult.Cancel Then
                Cl = _ColDlg.Color
                B.BackColor = Cl
                ' Picking colour 1 also copies it to colour 2 and to colour 2's button. Picking
                ' colour 2 changes only colour 2.
                If B.Name.EndsWith("1") Then
                    _RqFntCol1 = Cl
                    _RqFntCol2 = Cl
                    _B_FntCol2.BackColor = Cl
                Else
                    _RqFntCol2 = Cl
                End If
                If Cl <> Color.Empty Then
                    If CInt((CInt(Cl.R) + Cl.G + Cl.B) / 3) < 50 Then
                        B.ForeColor = Color.White
                    Else
                        B.ForeColor = Color.Black
                    End If
                End If
            End If
            _MakeTxt()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _B_StrBakCol_Click(sender As System.Object, e As System.EventArgs) Handles _B_BackCol3.Click
        Try
            Dim B As Button = DirectCast(sender, Button), Cl As Color
            Cl = _RqStrBakCol
            _ColDlg.Color = Cl
            If _ColDlg.ShowDialog() <> DialogResult.Cancel Then
                Cl = _ColDlg.Color
                B.BackColor = Cl
                _RqStrBakCol = Cl
                If Cl <> Color.Empty Then
                    If CInt((CInt(Cl.R) + Cl.G + Cl.B) / 3) < 50 Then
                        B.ForeColor = Color.White
                    Else
                        B.ForeColor = Color.Black
                    End If
                End If
            End If
            _MakeTxt()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _B_Aply_Click(sender As System.Object, e As System.EventArgs) Handles _B_Aply.Click
        Try
            ' The text is taken only when Apply is pressed, not while typing. With no text, the
            ' box for moving the text is disabled.
            _RqStr = _TB_RqStr.Text
            If _TB_RqStr.Text = "" Then
                _ChkB_Move3.Enabled = False
            Else
                _ChkB_Move3.Enabled = True
            End If
            _MakeTxt()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _ChkB_UseColMod_Changed(sender As System.Object, e As System.EventArgs) Handles _ChkB_UseColMod1.CheckedChanged, _ChkB_UseColMod2.CheckedChanged
        Try
            Dim C As CheckBox = DirectCast(sender, CheckBox), F As _StrcFileAtr = Nothing
            ' Only the flag for the currently selected colour type follows the checkbox; with the
            ' blank source (3) it is the blank colour's flag, which the checkbox then shows.
            If C.Name.EndsWith("1") Then
                _Tgt = 1
                F = _FileAtr1
                ' With the blank source (3), the box drives _UseBlnkCol. Otherwise colour type 0,
                ' 1 or 2 picks the transparent, gray-scale or mono flag.
                Select Case If(_CbBx_Src1.SelectedIndex = 3, 3, _CbBx_ColType1.SelectedIndex)
                    Case 3
                        _FileAtr1._UseBlnkCol = C.Checked
                    Case 0
                        _FileAtr1._UseTransCol = C.Checked
                    Case 1
                        _FileAtr1._UseGrySclCol = C.Checked
                    Case 2
                        _FileAtr1._UseMonoCol = C.Checked
                End Select
            Else
                _Tgt = 2
                F = _FileAtr2
                Select Case If(_CbBx_Src2.SelectedIndex = 3, 3, _CbBx_ColType2.SelectedIndex)
                    Case 3
                        _FileAtr2._UseBlnkCol = C.Checked
                    Case 0
                        _FileAtr2._UseTransCol = C.Checked
                    Case 1
                        _FileAtr2._UseGrySclCol = C.Checked
                    Case 2
                        _FileAtr2._UseMonoCol = C.Checked
                End Select
            End If
            ' F holds the attributes read before the flag was set, and only its file name is used,
            ' to rebuild the target image.
            _SetImg(_Tgt, F._FileName)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _ChkB_KeepAsp_Changed(sender As System.Object, e As System.EventArgs) Handles _ChkB_KeepAsp1.CheckedChanged, _ChkB_KeepAsp2.CheckedChanged
        Try
            Dim C As CheckBox = DirectCast(sender, CheckBox), Pb As OzPB, Asp As Single = 0, sel As Integer, Tgt As Integer
            Dim Chk As Boolean = C.Checked, cb As ComboBox
            If C.Name.EndsWith("1") Then
                ' The aspect flag is kept in both the request field and that image's attributes.
                Pb = _PB1 : Tgt = 1 : cb = _CbBx_ClipType1
                _RqAsp1 = Chk
                _FileAtr1._KeepAsp = Chk
            Else
                Pb = _PB2 : Tgt = 2 : cb = _CbBx_ClipType2
                _RqAsp2 = Chk
                _FileAtr2._KeepAsp = Chk
            End If
            If C.Checked Then
                sel = cb.SelectedIndex
                ' Clip types 0 to 2 keep a ratio of 0. Types 3 to 9 take height over width from
                ' the polygon size list at index sel - 3, and types 10 and up from the region size
                ' list at sel - 10. For example, type 5 with a polygon size of 100 by 50 uses
                ' _ListPolySize(2) and gives 50 / 100 = 0.5. A zero width leaves the ratio at 0.
                Select Case sel
                    Case 0, 1, 2
                    Case 3 To 9
                        If Tgt = 1 Then
                            If Not _ListPolySize1(sel - 3).Width = 0 Then _
                                Asp = _ListPolySize1(sel - 3).Height / _ListPolySize1(sel - 3).Width
                        Else
                            If Not _ListPolySize2(sel - 3).Width = 0 Then _
                                Asp = _ListPolySize2(sel - 3).Height / _ListPolySize2(sel - 3).Width
                        End If
                    Case Else
                        If Tgt = 1 Then
                            If Not _ListRgnSize1(sel - 10).Width = 0 Then _
                                Asp = _ListRgnSize1(sel - 10).Height / _ListRgnSize1(sel - 10).Width
                        Else
                            If Not _ListRgnSize2(sel - 10).Width = 0 Then _
                                Asp = _ListRgnSize2(sel - 10).Height / _ListRgnSize2(sel - 10).Width
                        End If
                End Select
            End If
            ' Checked boxes apply the computed ratio to the picture box; unchecking assigns
            ' Nothing to its aspect ratio.
            If Chk Then
                Pb.OzAspectRatio = Asp
            Else
                Pb.OzAspectRatio = Nothing
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _ChkB_Back_Changed(sender As System.Object, e As System.EventArgs) Handles _ChkB_TxtBack.CheckedChanged
        Try
            _RqBack = _ChkB_TxtBack.Checked
            _MakeTxt()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _ChkB_Bold_Changed(sender As System.Object, e As System.EventArgs) Handles _ChkB_TxtBold.CheckedChanged
        Try
            _RqBold = _ChkB_TxtBold.Checked
            ' Bold and italic change the font itself, so it is rebuilt before the text is redrawn.
            _MakFnt()
            _MakeTxt()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _ChkB_Box_Changed(sender As System.Object, e As System.EventArgs) Handles _ChkB_TxtBox.CheckedChanged
        Try
            _RqBox = _ChkB_TxtBox.Checked
            _MakeTxt()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _ChkB_Ita_Changed(sender As System.Object, e As System.EventArgs) Handles _ChkB_TxtIta.CheckedChanged
        Try
            _RqIta = _ChkB_TxtIta.Checked
            _MakFnt()
            _MakeTxt()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _ChkB_Shadow_Changed(sender As System.Object, e As System.EventArgs) Handles _ChkB_TxtShadow.CheckedChanged
        Try
            _RqShadow = _ChkB_TxtShadow.Checked
            _MakeTxt()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _ChkB_Virt_Changed(sender As System.Object, e As System.EventArgs) Handles _ChkB_TxtVirt.CheckedChanged
        Try
            _RqVirt = _ChkB_TxtVirt.Checked
            Dim sel As Integer = -1
            ' An empty Text means nothing is selected, so no index is kept. Clearing the items
            ' drops the selection, so the saved index is put back afterwards.
            If _CbBx_Align.Text <> "" Then sel = _CbBx_Align.SelectedIndex
            _CbBx_Align.Items.Clear()
            ' Vertical text gets top, middle and bottom alignment in place of left, centre and
            ' right, at the same indexes, so index 2 (right) becomes bottom.
            If _RqVirt Then
                _CbBx_Align.Items.AddRange(New Object() {"上揃え", "中央揃え", "下揃え"})
            Else
                _CbBx_Align.Items.AddRange(New Object() {"左揃え", "中央揃え", "右揃え"})
            End If
            If sel > -1 Then _CbBx_Align.SelectedIndex = sel
            _MakeTxt()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _ChkB_Move_Changed(sender As System.Object, e As System.EventArgs) Handles _ChkB_Move1.CheckedChanged, _ChkB_Move2.CheckedChanged, _ChkB_Move3.CheckedChanged
        Try
            ' The handler does nothing while any _NoWk flag is raised, so changes made by code do
            ' not start a placement.
            If _NoWkSet OrElse _NoWkTB OrElse _NoWkCB OrElse _NoWkLV OrElse _NoWkTC OrElse _NoWkUD OrElse _NoWkFile Then Exit Sub
            Dim C As CheckBox = DirectCast(sender, CheckBox)
            ' The three move boxes exclude each other. Unchecking the other two fires this handler
            ' again for each of them, and those calls skip this block because their box is
            ' unchecked. A box clears itself again when its source has no file, no clipped image
            ' or no text.
            If C.Checked Then
                Select Case C.Name
                    Case "_ChkB_Move1"
                        _ChkB_Move2.Checked = False : _ChkB_Move3.Checked = False
                        If _FileAtr1._FileName = "" OrElse _FileAtr1._ClipImg Is Nothing Then C.Checked = False
                    Case "_ChkB_Move2"
                        _ChkB_Move1.Checked = False : _ChkB_Move3.Checked = False
                        If _FileAtr2._FileName = "" OrElse _FileAtr2._ClipImg Is Nothing Then C.Checked = False
                    Case "_ChkB_Move3"
                        _ChkB_Move1.Checked = False : _ChkB_Move2.Checked = False
                        If _RqStr = "" Then C.Checked = False
                End Select
            End If
            _Move1 = _ChkB_Move1.Checked : _Move2 = _ChkB_Move2.Checked : _Move3 = _ChkB_Move3.Checked
            _PB3.OzAllowWheel = False
            Dim Asp As Single
            _StsMsg.Text = ""
            ' At most one box stays checked, so only one branch sets the ratio and the status
            ' prompt. The active box turns red and the others orange.
            If _Move1 AndAlso Not _FileAtr1._ClipImg Is Nothing Then
                _ChkB_Move1.BackColor = Color.Red
                _StsMsg.Text = "画像1の範囲を指定して下さい"
                ' The placement ratio is height over width of the clip or rotated text. For
                ' example, a 200 by 100 clip gives 0.5, and a zero width gives 0.
                If Not _FileAtr1._ClipImg.Width = 0 Then
                    Asp = _FileAtr1._ClipImg.Height / _FileAtr1._ClipImg.Width
                Else
                    Asp = 0
                End If
            Else
                _ChkB_Move1.BackColor = Color.Orange
            End If
            If _Move2 AndAlso Not _FileAtr2._ClipImg Is Nothing Then
                _ChkB_Move2.BackColor = Color.Red
                _StsMsg.Text = "画像2の範囲を指定して下さい"
                If Not _FileAtr2._ClipImg.Width = 0 Then
                    Asp = _FileAtr2._ClipImg.Height / _FileAtr2._ClipImg.Width
                Else
                    Asp = 0
                End If
            Else
                _ChkB_Move2.BackColor = Color.Orange
            End If
            If _Move3 AndAlso Not _RotTxtBMP Is Nothing Then
                _ChkB_Move3.BackColor = Color.Red
                _StsMsg.Text = "文字の範囲を指定して下さい"
                If Not _RotTxtBMP.Width = 0 Then
                    Asp = _RotTxtBMP.Height / _RotTxtBMP.Width
                Else
                    Asp = 0
                End If
            Else
                _ChkB_Move3.BackColor = Color.Orange
            End If
            ' The output picture box limits the selection to the requested output size, locks it
            ' to the ratio, and allows a selection to be made.
            _PB4.OzMaximumWidth = _RqOutW
            _PB4.OzMaximumHeight = _RqOutH
            _PB4.OzAspectRatio = Asp
            _PB4.OzAllowSelect = True
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _CbBx_Src_Changed(sender As System.Object, e As System.EventArgs) Handles _CbBx_Src1.SelectedIndexChanged, _CbBx_Src2.SelectedIndexChanged
        Try
            Dim C As ComboBox = DirectCast(sender, ComboBox), FleTxt As TextBox
            If C.Name.EndsWith("1") Then
                ' Rotation and colour type are enabled again first. Only source 3 disables them
                ' below.
                _Tgt = 1 : _FileAtr1._SrcType = C.SelectedIndex : FleTxt = _TB_File1
                _CbBx_Rot1.Enabled = True : _CbBx_ColType1.Enabled = True : _B_ModCol1.Text = "透過色"
            Else
                _Tgt = 2 : _FileAtr2._SrcType = C.SelectedIndex : FleTxt = _TB_File2
                _CbBx_Rot2.Enabled = True : _CbBx_ColType2.Enabled = True : _B_ModCol2.Text = "透過色"
            End If
            ' Source 0 leaves the file box as it is. Sources 1 to 3 write a marker character into
            ' it in place of a file name.
            If C.SelectedIndex = 0 Then
            ElseIf C.SelectedIndex = 1 Then
                FleTxt.Text = "*"
            ElseIf C.SelectedIndex = 2 Then
                FleTxt.Text = "#"
            ElseIf C.SelectedIndex = 3 Then
                FleTxt.Text = "%"
                If _Tgt = 1 Then
                    _CbBx_Rot1.Enabled = False : _CbBx_ColType1.Enabled = False
                    ' For the blank source, the box and button show the blank colour's state and
                    ' the button is relabelled.
                    _ChkB_UseColMod1.Checked = _FileAtr1._UseBlnkCol
                    _B_ModCol1.BackColor = _FileAtr1._BlnkCol : _B_ModCol1.Text = "背景色"
                ElseIf _Tgt = 2 Then
                    _CbBx_Rot2.Enabled = False : _CbBx_ColType2.Enabled = False
                    _ChkB_UseColMod2.Checked = _FileAtr2._UseBlnkCol
                    _B_ModCol2.BackColor = _FileAtr2._BlnkCol : _B_ModCol2.Text = "背景色"
                End If
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _CbBx_Col_Changed(sender As System.Object, e As System.EventArgs) Handles _CbBx_ColType1.SelectedIndexChanged, _CbBx_ColType2.SelectedIndexChanged
        Try
            ' _NoWkCB is raised while the box and button are refreshed, so handlers that test it
            ' return early. Setting Ck.Checked still fires the use-colour handler, which copies
            ' the box back into the flag for the selected type; because the box was just loaded
            ' from that same flag, nothing changes.
            _NoWkCB = True
            Dim B As Button, C As ComboBox = DirectCast(sender, ComboBox), F As _StrcFileAtr, Ck As CheckBox, S As ComboBox
            If C.Name.EndsWith("1") Then
                _Tgt = 1 : _FileAtr1._ColType = C.SelectedIndex
                F = _FileAtr1 : Ck = _ChkB_UseColMod1 : B = _B_ModCol1 : S = _CbBx_Src1
            Else
                _Tgt = 2 : _FileAtr2._ColType = C.SelectedIndex
                F = _FileAtr2 : Ck = _ChkB_UseColMod2 : B = _B_ModCol2 : S = _CbBx_Src2
            End If
            ' With the blank source (3) the box and button show the blank colour's state, which a
            ' colour type's flag would overwrite through the box, so they are left as they are.
            Select Case If(S.SelectedIndex = 3, 3, C.SelectedIndex)
                Case 0
                    Ck.Checked = F._UseTransCol
                    B.BackColor = F._TrnsCol : B.Text = "透過色"
                Case 1
                    Ck.Checked = F._UseGrySclCol
                    B.BackColor = F._GrySclCol : B.Text = "カラースケール色"
                Case 2
                    Ck.Checked = F._UseMonoCol
                    B.BackColor = F._MonoCol : B.Text = "モノカラー色"
            End Select
            ' The flag is lowered before the image is rebuilt with the new colour type.
            _NoWkCB = False
            _SetImg(_Tgt, F._FileName)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _CbBx_ClipType_Changed(sender As System.Object, e As System.EventArgs) Handles _CbBx_ClipType1.SelectedIndexChanged, _CbBx_ClipType2.SelectedIndexChanged
        Try
            Dim C As ComboBox = DirectCast(sender, ComboBox), F As _StrcFileAtr
            ' Only the four stars, clip types 6 to 9, use the inner ratio.
            Dim Star As Boolean = C.SelectedIndex >= 6 AndAlso C.SelectedIndex <= 9
            If C.Name.EndsWith("1") Then
                _Tgt = 1 : _FileAtr1._TrimType = C.SelectedIndex
                F = _FileAtr1 : _UD_InDia1.Enabled = Star
                ' When the aspect box is checked, the aspect handler runs again so the ratio
                ' follows the new clip shape's size list.
                If _ChkB_KeepAsp1.Checked Then _ChkB_KeepAsp_Changed(_ChkB_KeepAsp1, e)
            Else
                _Tgt = 2 : _FileAtr2._TrimType = C.SelectedIndex
                F = _FileAtr2 : _UD_InDia2.Enabled = Star
                If _ChkB_KeepAsp2.Checked Then _ChkB_KeepAsp_Changed(_ChkB_KeepAsp2, e)
            End If
            ' The image is rebuilt with the newly selected clip shape.
            _SetImg(_Tgt, F._FileName)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

End Class
