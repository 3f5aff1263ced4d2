' Part of the main form that turns what is typed or picked for the two input pictures and the
' output file into stored settings, and restores every control from saved settings at start-up. A
' new name in the first or second input box resets that picture's record in _FileAtr1 or _FileAtr2
' and its controls, rebuilds its shape, proposes an output name and reloads the picture. _SetCtrl
' must store the saved name in _PrvFile1 or _PrvFile2 before it calls _TB_File_Work, so the
' restored settings are not reset. The remaining helpers let other code set box texts, status
' text, the shown tab, the merge-size display and control values, using the Invoke pattern where a
' caller may be on another thread.
Option Strict On

Imports System.Runtime.InteropServices
Imports OzPB
Imports System.Drawing.Imaging


Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "*** テキストボックス"
    ''' -------------------------------------------------------------------------------------
    ''' <summary>テキストボックス イベント処理</summary>
    ''' <param name="_TB">テキストボックス</param>
    ''' -------------------------------------------------------------------------------------
    Private Sub _TB_File_Work(ByVal _TB As TextBox)
        ' The box is matched by reference to choose target 1, 2 or 4; any other box leaves _Tgt at
        ' 0 and the method exits below. Targets 1 and 2 pick that tab's matching set of controls
        ' into the locals, so the reset code further down serves both tabs.
        Try
            Dim _StcWk As _StrcFileAtr = Nothing
            Dim _PrvFile As String = ""
            Dim _B_ModCol As Button = Nothing
            Dim _CbBx_ClipType As ComboBox = Nothing
            Dim _CbBx_ColType As ComboBox = Nothing
            Dim _CbBx_Rot As ComboBox = Nothing
            Dim _CbBx_Src As ComboBox = Nothing
            Dim _ChkB_KeepAsp As CheckBox = Nothing
            Dim _ChkB_UseColMod As CheckBox = Nothing
            Dim _UD_RotDeg As OzUD.OzUD = Nothing
            Dim _UD_X As OzUD.OzUD = Nothing
            Dim _UD_Y As OzUD.OzUD = Nothing
            Dim _UD_W As OzUD.OzUD = Nothing
            Dim _UD_H As OzUD.OzUD = Nothing
            Dim _UD_InDia As OzUD.OzUD = Nothing
            Dim _UD_RotClip As OzUD.OzUD = Nothing
            Dim _UD_LocX As OzUD.OzUD = Nothing
            Dim _UD_LocY As OzUD.OzUD = Nothing
            Dim _UD_Zoom As OzUD.OzUD = Nothing
            Dim _UD_Opa As OzUD.OzUD = Nothing
            Dim _Tgt As Integer
            If _TB Is _TB_File1 Then
                _Tgt = 1
            ElseIf _TB Is _TB_File2 Then
                _Tgt = 2
            ElseIf _TB Is _TB_File4 Then
                _Tgt = 4
            End If
            If _Tgt = 1 Then
                ' The move option of the tab is usable only while its file box holds text.
                If _TB_File1.Text = "" Then
                    _ChkB_Move1.Enabled = False
                Else
                    _ChkB_Move1.Enabled = True
                End If
                _StcWk = _FileAtr1
                _PrvFile = _PrvFile1
                _B_ModCol = _B_ModCol1
                _CbBx_ColType = _CbBx_ColType1
                _CbBx_Rot = _CbBx_Rot1
                _CbBx_ClipType = _CbBx_ClipType1
                _CbBx_Src = _CbBx_Src1
                _ChkB_UseColMod = _ChkB_UseColMod1
                _ChkB_KeepAsp = _ChkB_KeepAsp1
                _UD_RotDeg = _UD_RotDeg1
                _UD_X = _UD_X1
                _UD_Y = _UD_Y1
                _UD_W = _UD_W1
                _UD_H = _UD_H1
                _UD_InDia = _UD_InDia1
                _UD_RotClip = _UD_RotClip1
                _UD_LocX = _UD_LocX1
                _UD_LocY = _UD_LocY1
                _UD_Zoom = _UD_Zoom1
                _UD_Opa = _UD_Opa1
            ElseIf _Tgt = 2 Then
                If _TB_File2.Text = "" Then
                    _ChkB_Move2.Enabled = False
                Else
                    _ChkB_Move2.Enabled = True
                End If
                _StcWk = _FileAtr2
                _PrvFile = _PrvFile2
                _B_ModCol = _B_ModCol2
                _CbBx_ColType = _CbBx_ColType2
                _CbBx_Rot = _CbBx_Rot2
                _CbBx_ClipType = _CbBx_ClipType2
                _CbBx_Src = _CbBx_Src2
                _ChkB_UseColMod = _ChkB_UseColMod2
                _ChkB_KeepAsp = _ChkB_KeepAsp2
                _UD_RotDeg = _UD_RotDeg2
                _UD_X = _UD_X2
                _UD_Y = _UD_Y2
                _UD_W = _UD_W2
                _UD_H = _UD_H2
                _UD_InDia = _UD_InDia2
                _UD_RotClip = _UD_RotClip2
                _UD_LocX = _UD_LocX2
                _UD_LocY = _UD_LocY2
                _UD_Zoom = _UD_Zoom2
                _UD_Opa = _UD_Opa2
            ElseIf _Tgt = 4 Then
                ' The output box only updates _File4; none of the per-picture reset below applies
                ' to it.
                _File4 = _TB_File4.Text
                Exit Sub
            Else
                Exit Sub
            End If

            ' Only an existing file on disk moves the folder tree to that file's folder; blanks
            ' and the placeholders "*", "#" and "%" skip this. _LVMaked is set before the tree's
            ' selected directory changes.
            If _TB.Text = "" OrElse
            _TB.Text = "*" OrElse
            _TB.Text = "#" OrElse
            _TB.Text = "%" OrElse
            Not System.IO.File.Exists(_TB.Text) = True Then
            Else
                _SelFile = _TB.Text
                Dim _Fld As String = System.IO.Path.GetDirectoryName(_SelFile)
                _LVMaked = True
                _DirTV.OzSelectedDirectory = _Fld
            End If

            ' The same name as the one last loaded keeps every current setting. This is what lets
            ' _SetCtrl restore saved values: it puts the saved name into _PrvFile1 or _PrvFile2
            ' first, so this check ends the call.
            If _TB.Text = "" OrElse
            _TB.Text = _PrvFile Then
                Exit Sub
            End If

            ' Stored back to _PrvFile1 or _PrvFile2 further down, so a second event with the same
            ' text stops at the check above.
            _PrvFile = _TB.Text
            ' Source index 1 with "*" takes the clipboard and index 2 with "#" takes the screen,
            ' each shown at once through _SetImg. The final _SetImg call below runs for these
            ' placeholders too.
            If _CbBx_Src.SelectedIndex = 1 Then
                If _TB.Text = "*" Then
                    _GetClipBd(_Tgt)
                    _SetImg(_Tgt, "*")
                End If
            ElseIf _CbBx_Src.SelectedIndex = 2 Then
                If _TB.Text = "#" Then
                    _GetScrn(_Tgt)
                    _SetImg(_Tgt, "#")
                End If
            End If
            _StcWk._FileName = _TB.Text
            ' The new picture takes the values the boxes are reset to below: no clip rectangle,
            ' no free or clip angle, inner ratio 50 (the stars are rebuilt), zoom 100, opacity 100,
            ' at 0,0.
            _StcWk._ClipRect = Rectangle.Empty
            _StcWk._RotDeg = 0
            _StcWk._RotClipDeg = 0
            _StcWk._InDia = 50
            _StcWk._Zoom = 100
            _StcWk._Opa = 100
            _StcWk._MrgLoc = Point.Empty
            ' The edited record and remembered name are assigned back to the tab's fields, which
            ' the reset and _MakePoly below then work from.
            If _Tgt = 1 Then
                _FileAtr1 = _StcWk
                _PrvFile1 = _PrvFile
            ElseIf _Tgt = 2 Then
                _FileAtr2 = _StcWk
                _PrvFile2 = _PrvFile
            End If

            ' The box resets run while _NoWkFile is set; it is cleared before the shape, output
            ' name and image are rebuilt.
            _NoWkFile = True
            _B_ModCol.BackColor = Color.Black
            _CbBx_ColType.SelectedIndex = 0
            _CbBx_Rot.SelectedIndex = 0
            ' The clip type goes back to the original, unclipped picture, matching the empty clip
            ' rectangle set above.
            _CbBx_ClipType.SelectedIndex = _KndTrim.Original
            _ChkB_UseColMod.Checked = False
            _ChkB_KeepAsp.Checked = False
            _UD_RotDeg.Value = 0
            _UD_RotDeg.Enabled = False
            _UD_X.Value = 0
            _UD_Y.Value = 0
            _UD_W.Value = 0
            _UD_H.Value = 0
            _UD_InDia.Value = 50
            _UD_InDia.Enabled = False
            _UD_RotClip.Value = 0
            _UD_LocX.Value = 0
            _UD_LocY.Value = 0
            _UD_Zoom.Value = 100
            _UD_Opa.Value = 100
            ' The Leave handlers compare with Tag, so the Tags take the reset values too.
            For Each _UD As OzUD.OzUD In {_UD_RotDeg, _UD_X, _UD_Y, _UD_W, _UD_H, _UD_InDia, _UD_RotClip, _UD_LocX, _UD_LocY, _UD_Zoom, _UD_Opa}
                _UD.Tag = _UD.Value
            Next
            _NoWkFile = False
            ' Order: the shape first, then the output name, whose build needs both input boxes
            ' filled, and then the picture itself.
            _MakePoly(_Tgt)
            _MakTB4()
            _InCodeSet = False
            _SetImg(_Tgt, _TB.Text)

        Catch ex As Exception
            ' Any failure is logged and the rest of the reset is skipped; controls already reset
            ' keep their new values.
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "*** 出力ファイル名作成"
    ''' <summary>
    ''' Proposes an output path next to the first input, joining both base names. The guard above
    ''' the build leaves the output box alone once it holds any text, and with output format index
    ''' 4.
    ''' </summary>
    Private Sub _MakTB4()
        Try
            ' Nothing is built unless both inputs are real file names, not blank, "#", "*" or "%".
            ' An output name must not already exist, and format index 4 is skipped.
            If _TB_File1.Text = "" OrElse
            _TB_File1.Text = "#" OrElse
            _TB_File1.Text = "*" OrElse
            _TB_File1.Text = "%" OrElse
            _TB_File2.Text = "" OrElse
            _TB_File2.Text = "#" OrElse
            _TB_File2.Text = "*" OrElse
            _TB_File2.Text = "%" OrElse
            _TB_File4.Text <> "" OrElse
            _CbBx_OutFmt.SelectedIndex = 4 Then
                Exit Sub
            End If
            ' Example: inputs C:\a\x.png and C:\b\y.jpg with format index 3 give C:\a\x_y.png. A
            ' format index outside 0 to 3 adds no extension.
            If _TB_File4.Text = "" Then
                _File4 = System.IO.Path.GetDirectoryName(_TB_File1.Text) &
                    System.IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileNameWithoutExtension(_TB_File1.Text) &
                    "_" & System.IO.Path.GetFileNameWithoutExtension(_TB_File2.Text)
                Select Case _CbBx_OutFmt.SelectedIndex
                    Case 0
                        _File4 += ".jpg"
                    Case 1
                        _File4 += ".bmp"
                    Case 2
                        _File4 += ".gif"
                    Case 3
                        _File4 += ".png"
                End Select
                _TB_File4.Text = _File4
            Else
                _File4 = _TB_File4.Text
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "*** テキストボックス 寸法指定"
    ''' -------------------------------------------------------------------------------------
    ''' <summary>テキストボックス 寸法指定</summary>
    ''' <param name="_Tgt">テキストボックス番号</param>
    ''' <param name="_Txt">寸法テキスト</param>
    ''' -------------------------------------------------------------------------------------
    Private Sub _TB_DspSizeTxt(ByVal _Tgt As Integer, _
                                ByVal _Txt As String)
        ' Targets other than 1 and 2 change nothing.
        Try
            If _Tgt = 1 Then
                _TB_DspSize1.Text = _Txt
            ElseIf _Tgt = 2 Then
                _TB_DspSize2.Text = _Txt
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "*** テキストボックス サイズ変更"
    ''' -------------------------------------------------------------------------------------
    ''' <summary>テキストボックス サイズ変更</summary>
    ''' <param name="_Tgt">テキストボックス番号</param>
    ''' -------------------------------------------------------------------------------------
    Private Sub _TB_DspMrgTxt(ByVal _Tgt As Integer)
        ' Shows the size the picture takes in the merge: the original size when unclipped,
        ' otherwise the clip rectangle, scaled by the zoom percentage. Example: 800×600 at zoom
        ' 150 shows W：1200×H：900. CInt rounds halves to even, so 801 at zoom 50 gives 400.5 and
        ' shows 400.
        Try
            If _Tgt = 1 Then
                If _FileAtr1._TrimType = _KndTrim.Original Then
                    _TB_DspMrg1.Text = "W：" & _
                    CInt(_FileAtr1._OrgSize.Width * _FileAtr1._Zoom / 100).ToString & "×H：" & _
                    CInt(_FileAtr1._OrgSize.Height * _FileAtr1._Zoom / 100).ToString
                Else
                    _TB_DspMrg1.Text = "W：" & _
                        CInt(_FileAtr1._ClipRect.Width * _FileAtr1._Zoom / 100).ToString & "×H：" & _
                        CInt(_FileAtr1._ClipRect.Height * _FileAtr1._Zoom / 100).ToString
                End If
            ElseIf _Tgt = 2 Then
                If _FileAtr2._TrimType = _KndTrim.Original Then
                    _TB_DspMrg2.Text = "W：" & _
                    CInt(_FileAtr2._OrgSize.Width * _FileAtr2._Zoom / 100).ToString & "×H：" & _
                    CInt(_FileAtr2._OrgSize.Height * _FileAtr2._Zoom / 100).ToString
                Else
                    _TB_DspMrg2.Text = "W：" & _
                    CInt(_FileAtr2._ClipRect.Width * _FileAtr2._Zoom / 100).ToString & "×H：" & _
                    CInt(_FileAtr2._ClipRect.Height * _FileAtr2._Zoom / 100).ToString
                End If
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "*** ピクチャボックス"
    ''' -------------------------------------------------------------------------------------
    ''' <summary>ピクチャボックス キャプチャ</summary>
    ''' <param name="_num">ナンバー</param>
    ''' -------------------------------------------------------------------------------------
    Private Sub _PBCapt(ByVal _num As Integer)
        ' Writes what the second picture box shows, and its source bitmap if any, as BMP files
        ' named after _num. The paths are relative, so the files land in the current working
        ' directory.
        Try
            ' The Using block disposes the snapshot bitmap even when saving fails.
            Using _Img As New Bitmap(_PB2.Width, _PB2.Height)
                _PB2.DrawToBitmap(_Img, New Rectangle(0, 0, _PB2.Width, _PB2.Height))
                _Img.Save("PB2Img" + _num.ToString + ".bmp", Imaging.ImageFormat.Bmp)
            End Using
            ' A box with no source bitmap writes only the snapshot.
            If _PB2.OzSrcBitmap IsNot Nothing Then
                _PB2.OzSrcBitmap.Save("PB2Src" + _num.ToString + "BMP.bmp", Imaging.ImageFormat.Bmp)
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "*** コントロール初期化"
    ''' -------------------------------------------------------------------------------------
    ''' <summary>コントロール初期化</summary>
    ''' -------------------------------------------------------------------------------------
    Friend Sub _SetCtrl()
        Try
            ' _NoWkSet stays set until every control has its saved value and is cleared again only
            ' at the end of a run without errors.
            _NoWkSet = True
            '------------------------------------------------ タブ①
            ' The saved name counts as the one already loaded, so _TB_File_Work does not reset
            ' the restored settings as it does for a newly picked file.
            _PrvFile1 = _File1
            ' The source's placeholder ("*", "#", "%") is not taken as a new file: the saved name
            ' follows.
            _NoWkTB = True : _CbBx_Src1.SelectedIndex = _SrcIdx1 : _NoWkTB = False
            ' Only source index 3 has a saved blank colour to restore here.
            Select Case _SrcIdx1
                Case 3
                    ' The blank colour restored here for source 3 stays: the colour-type block
                    ' below is skipped for it, as the use box would write into the blank's flag.
                    _ChkB_UseColMod1.Checked = _FileAtr1._UseBlnkCol
                    _B_ModCol1.BackColor = _FileAtr1._BlnkCol
                Case Else
            End Select
            ' _FileTgt names the tab being restored before its file box is filled.
            _FileTgt = 1
            ' Tag also takes the saved name, as well as Text.
            _TB_File1.Tag = _File1
            _TB_File1.Text = _File1
            _TB_File_Work(_TB_File1)
            _CbBx_ColType1.SelectedIndex = _ColIdx1
            ' Source 3 maps to case 3, which matches none of the cases, so the blank colour set
            ' above is kept. Otherwise the colour type's own use flag and colour are shown: 0
            ' transparent, 1 greyscale, 2 mono.
            Select Case If(_SrcIdx1 = 3, 3, _ColIdx1)
                Case 0
                    _ChkB_UseColMod1.Checked = _FileAtr1._UseTransCol
                    _B_ModCol1.BackColor = _FileAtr1._TrnsCol
                Case 1
                    _ChkB_UseColMod1.Checked = _FileAtr1._UseGrySclCol
                    _B_ModCol1.BackColor = _FileAtr1._GrySclCol
                Case 2
                    _ChkB_UseColMod1.Checked = _FileAtr1._UseMonoCol
                    _B_ModCol1.BackColor = _FileAtr1._MonoCol
            End Select

            ' A mask removed from the Mask folder since the save leaves its index past the list:
            ' the picture is then not clipped.
            _CbBx_ClipType1.SelectedIndex = If(_ClpIdx1 < _CbBx_ClipType1.Items.Count, _ClpIdx1, _KndTrim.Original)
            ' Each value is followed by _UD_Work so the restored number is applied just as if it
            ' had been entered in the box.
            _UD_X1.Value = _TrimBnd1.X
            _UD_Work(_UD_X1)
            _UD_Y1.Value = _TrimBnd1.Y
            _UD_Work(_UD_Y1)
            _UD_W1.Value = _TrimBnd1.Width
            _UD_Work(_UD_W1)
            _UD_H1.Value = _TrimBnd1.Height
            _UD_Work(_UD_H1)
            _UD_InDia1.Value = _Dia1
            _UD_Work(_UD_InDia1)

            ' The rotation choice is set before its free angle and clip angle are restored.
            _CbBx_Rot1.SelectedIndex = _RotIdx1
            _UD_RotDeg1.Value = _RotDeg1
            _UD_Work(_UD_RotDeg1)
            _UD_RotClip1.Value = _RotClp1
            _UD_Work(_UD_RotClip1)
            _ChkB_KeepAsp1.Checked = _RqAsp1
            _PB1.OzAspectRatio = 0

            '------------------------------------------------ タブ②
            _PrvFile2 = _File2
            ' The second tab is restored in the same order as the first, for the same reasons.
            _NoWkTB = True : _CbBx_Src2.SelectedIndex = _SrcIdx2 : _NoWkTB = False
            Select Case _SrcIdx2
                Case 3
                    ' As in the first tab: the colour-type block below leaves this blank
                    ' colour.
                    _ChkB_UseColMod2.Checked = _FileAtr2._UseBlnkCol
                    _B_ModCol2.BackColor = _FileAtr2._BlnkCol
                Case Else
            End Select
            _FileTgt = 2
            _TB_File2.Tag = _File2
            _TB_File2.Text = _File2
            _TB_File_Work(_TB_File2)
            _CbBx_ColType2.SelectedIndex = _ColIdx2
            Select Case If(_SrcIdx2 = 3, 3, _ColIdx2)
                Case 0
                    _ChkB_UseColMod2.Checked = _FileAtr2._UseTransCol
                    _B_ModCol2.BackColor = _FileAtr2._TrnsCol
                Case 1
                    _ChkB_UseColMod2.Checked = _FileAtr2._UseGrySclCol
                    _B_ModCol2.BackColor = _FileAtr2._GrySclCol
                Case 2
                    _ChkB_UseColMod2.Checked = _FileAtr2._UseMonoCol
                    _B_ModCol2.BackColor = _FileAtr2._MonoCol
            End Select
            ' Same out-of-range guard as the first tab's clip type.
            _CbBx_ClipType2.SelectedIndex = If(_ClpIdx2 < _CbBx_ClipType2.Items.Count, _ClpIdx2, _KndTrim.Original)
            _UD_X2.Value = _TrimBnd2.X
            _UD_Work(_UD_X2)
            _UD_Y2.Value = _TrimBnd2.Y
            _UD_Work(_UD_Y2)
            _UD_W2.Value = _TrimBnd2.Width
            _UD_Work(_UD_W2)
            _UD_H2.Value = _TrimBnd2.Height
            _UD_Work(_UD_H2)
            _UD_InDia2.Value = _Dia2
            _UD_Work(_UD_InDia2)

            _CbBx_Rot2.SelectedIndex = _RotIdx2
            _UD_RotDeg2.Value = _RotDeg2
            _UD_Work(_UD_RotDeg2)
            _UD_RotClip2.Value = _RotClp2
            _UD_Work(_UD_RotClip2)
            _ChkB_KeepAsp2.Checked = _RqAsp2

            '------------------------------------------------ タブ③
            _TB_RqStr.Text = _RqStr
            _B_BackCol4.BackColor = _RqOutBackCol
            _B_BoxCol.BackColor = _RqBoxCol
            _B_FntCol1.BackColor = _RqFntCol1
            _B_FntCol2.BackColor = _RqFntCol2
            _B_EdgCol.BackColor = _RqEdgCol
            _B_BackCol3.BackColor = _RqStrBakCol
            _UD_EdgWid.Value = _RqEdgW
            _UD_Txt_Work(_UD_EdgWid)
            _UD_FontSize.Value = _RqFntSiz
            _UD_Txt_Work(_UD_FontSize)
            _UD_RotDeg3.Value = _RotDegT
            _UD_Txt_Work(_UD_RotDeg3)
            ' A font no longer installed can leave the index past the list: no font is chosen then.
            _CbBx_Font.SelectedIndex = If(_RqFontIdx < _CbBx_Font.Items.Count, _RqFontIdx, -1)
            _ChkB_TxtBold.Checked = _RqBold
            _ChkB_TxtShadow.Checked = _RqShadow
            _ChkB_TxtVirt.Checked = _RqVirt
            _ChkB_TxtIta.Checked = _RqIta
            _ChkB_TxtBox.Checked = _RqBox
            _ChkB_TxtBack.Checked = _RqBack
            _CbBx_Grad.SelectedIndex = _RqGrad
            _CbBx_Align.SelectedIndex = _RqAli

            ' A text that is empty or only a line break builds no font or text image. A leading
            ' line break is cut once: "\r\nHello" becomes "Hello", with Tag and Text both updated.
            If _RqStr <> ControlChars.CrLf AndAlso _
            _RqStr <> "" Then
                If _RqStr.StartsWith(ControlChars.CrLf) = True Then
                    _RqStr = _RqStr.Substring(2)
                    _TB_RqStr.Tag = _RqStr
                    _TB_RqStr.Text = _RqStr
                End If
                _ChkB_Mov3_Enb()
                _MakFnt()
                _MakeTxt()
            End If

            '------------------------------------------------ タブ④
            If _File4 <> "" Then
                _FileTgt = 4
                _TB_File4.Text = _File4
                _TB_File_Work(_TB_File4)
            End If
            ' These choices follow the file boxes, whose handlers run the merges that fill _RqOutW
            ' and _RqOutH.
            _CbBx_DrawType.SelectedIndex = _RqDrawType
            _CbBx_OutFmt.SelectedIndex = _RqOutFmt
            _CbBx_CmbiType.SelectedIndex = _RqCmbiType

            ' The merges the handlers above run put the real output size into _RqOutW and _RqOutH,
            ' which can lie outside the boxes' range, so the boxes take the nearest value they hold.
            _UD_OutW.Value = Math.Min(Math.Max(_RqOutW, _UD_OutW.Minimum), _UD_OutW.Maximum)
            _UD_OutH.Value = Math.Min(Math.Max(_RqOutH, _UD_OutH.Minimum), _UD_OutH.Maximum)
            _UD_WrtQty.Value = _RqWrtQty

            ' Merge position, opacity and zoom come last for both pictures; tab 3 text uses
            ' _UD_Txt_Work.
            _UD_LocX1.Value = _MrgLoc1.X
            _UD_Work(_UD_LocX1)
            _UD_LocY1.Value = _MrgLoc1.Y
            _UD_Work(_UD_LocY1)
            _UD_Opa1.Value = _Opa1
            _UD_Work(_UD_Opa1)
            _UD_Zoom1.Value = _Zm1
            _UD_Work(_UD_Zoom1)

            _UD_LocX2.Value = _MrgLoc2.X
            _UD_Work(_UD_LocX2)
            _UD_LocY2.Value = _MrgLoc2.Y
            _UD_Work(_UD_LocY2)
            _UD_Opa2.Value = _Opa2
            _UD_Work(_UD_Opa2)
            _UD_Zoom2.Value = _Zm2
            _UD_Work(_UD_Zoom2)

            _UD_LocX3.Value = _MrgLoc3.X
            _UD_Txt_Work(_UD_LocX3)
            _UD_LocY3.Value = _MrgLoc3.Y
            _UD_Txt_Work(_UD_LocY3)
            _UD_Opa3.Value = _Opa3
            _UD_Txt_Work(_UD_Opa3)
            _UD_Zoom3.Value = _Zm3
            _UD_Txt_Work(_UD_Zoom3)
            ' Window position and size are restored from the saved bounds.
            Bounds = _FormBnd

            ' Both pictures are reloaded from their records' file names and merged once all
            ' settings are in place.
            _SetImg(1, _FileAtr1._FileName)
            _SetImg(2, _FileAtr2._FileName)
            _MrgBMP()

            ' The tab shown first is the first one with content, checked in the order output,
            ' first picture, second picture, text. Example: with only text saved, _DspSel(3)
            ' selects tab index 2. With nothing saved, the first tab is shown.
            If _TB_File4.Text <> "" Then
                _DspSel(4)
            ElseIf _TB_File1.Text <> "" Then
                _DspSel(1)
            ElseIf _TB_File2.Text <> "" Then
                _DspSel(2)
            ElseIf _TB_RqStr.Text <> "" Then
                _DspSel(3)
            Else
                _DspSel(1)
            End If
            _DspMrgSize()
            ' Layout of the tab pages, the tab control and the form resumes only after all values
            ' are in place.
            _TP1.ResumeLayout()
            _TP2.ResumeLayout()
            _TP3.ResumeLayout()
            _TP4.ResumeLayout()
            _TC.ResumeLayout()
            ResumeLayout()
            _NoWkSet = False
            ' The status bar shows that start-up set-up has finished.
            _StsMsgTxt("初期化終了")
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "*** コントローラー接続テキスト"
    ''' -------------------------------------------------------------------------------------
    ''' <summary>コントローラーにテキスト設定</summary>
    ''' <param name="_Ctrl">コントローラー</param>
    ''' <param name="_Value">設定するテキスト</param>
    ''' -------------------------------------------------------------------------------------
    Friend Sub _CtrlValue(ByVal _Ctrl As System.Windows.Forms.Control, _
                            ByVal _Value As String)
        Try
            ' The control's type picks how the string is applied. Number boxes parse it with CInt;
            ' a non-numeric string throws and is only logged.
            If TypeOf _Ctrl Is OzUD.OzUD Then
                Dim _UD As OzUD.OzUD = DirectCast(_Ctrl, OzUD.OzUD)
                _UD.Value = CInt(_Value)
                ' Boxes named with a trailing "3", plus edge width and font size, belong to the
                ' text tab and go through _UD_Txt_Work. Every other number box goes through
                ' _UD_Work.
                If _UD.Name.EndsWith("3") OrElse _UD.Name = "_UD_EdgWid" OrElse _UD.Name = "_UD_FontSize" Then
                    _UD_Txt_Work(_UD)
                Else
                    _UD_Work(_UD)
                End If
            ElseIf TypeOf _Ctrl Is TextBox Then
                Dim _TB As TextBox = DirectCast(_Ctrl, TextBox)
                _TB.Text = _Value
            ElseIf TypeOf _Ctrl Is CheckBox Then
                Dim _ChkB As CheckBox = DirectCast(_Ctrl, CheckBox)
                ' CBool accepts "True" or "False" as well as numeric text.
                _ChkB.Checked = CBool(_Value)
            ElseIf TypeOf _Ctrl Is System.Windows.Forms.ProgressBar Then
                ' The status strip is refreshed so the bar repaints at once, not on the next idle
                ' paint.
                _Prg.Value = CInt(_Value)
                _Sts.Refresh()
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "*** ピクチャーボックス ソース描画"
    ''' -------------------------------------------------------------------------------------
    ''' <summary>ピクチャーボックス ソース描画</summary>
    ''' <param name="_PB">ピクチャーボックス</param>
    ''' <param name="_Src">ビットマップ</param>
    ''' -------------------------------------------------------------------------------------
    Friend Sub _PBSrc(ByVal _PB As OzPB, _
                        ByVal _Src As Bitmap)
        Try
            ' The box is always cleared first, so a Nothing bitmap leaves it empty.
            _PB.Clear()
            If _Src Is Nothing = False Then
                _PB.OzSrcBitmap = _Src
                _PB.Invalidate()
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "*** タブコントロール 指定"
    ''' -------------------------------------------------------------------------------------
    ''' <summary>タブコントロール 指定</summary>
    ''' <param name="_Val">インデックス + 1</param>
    ''' -------------------------------------------------------------------------------------
    Friend Sub _DspSel(ByVal _Val As Integer)
        Try
            ' _Val counts from 1: _DspSel(4) selects tab index 3. A value outside the tab range
            ' throws and is logged.
            _TC.SelectedIndex = _Val - 1
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "*** ステータスメッセージ出力"
    ''' -------------------------------------------------------------------------------------
    ''' <summary>ステータスメッセージ出力</summary>
    ''' <param name="_Txt">設定するテキスト</param>
    ''' -------------------------------------------------------------------------------------
    Friend Sub _StsMsgTxt(ByVal _Txt As String)
        Try
            ' Refresh makes the status text visible right away, even during long work on the UI
            ' thread.
            _StsMsg.Text = _Txt
            _Sts.Refresh()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "*** オリジナルサイズテキスト設定"
    ''' -------------------------------------------------------------------------------------
    ''' <summary>オリジナルサイズテキスト設定</summary>
    ''' <param name="_Tgt">テキストボックス番号</param>
    ''' <param name="_Txt">寸法テキスト</param>
    ''' -------------------------------------------------------------------------------------
    Friend Sub _TB_OrgSizeTxt(ByVal _Tgt As Integer, _
                                ByVal _Txt As String)
        Try
            ' As with the display-size helper, only targets 1 and 2 are handled.
            If _Tgt = 1 Then
                _TB_OrgSize1.Text = _Txt
            ElseIf _Tgt = 2 Then
                _TB_OrgSize2.Text = _Txt
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "*** チェックボックス 推移コントロール有効"
    ''' -------------------------------------------------------------------------------------
    ''' <summary>チェックボックス 推移コントロール有効</summary>
    ''' -------------------------------------------------------------------------------------
    Friend Sub _ChkB_Mov3_Enb()
        Try
            _ChkB_Move3.Enabled = True
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "*** 結合寸法表示"
    ''' -------------------------------------------------------------------------------------
    ''' <summary>結合寸法表示</summary>
    ''' -------------------------------------------------------------------------------------
    Friend Sub _DspMrgSize()
        Try
            ' From another thread, each update is marshalled to the UI thread through the _DlgInt
            ' delegate. Invoke waits, so target 1 is shown before target 2 is started.
            If InvokeRequired Then
                Invoke(New _DlgInt(AddressOf _TB_DspMrgTxt), 1)
                Invoke(New _DlgInt(AddressOf _TB_DspMrgTxt), 2)
            Else
                _TB_DspMrgTxt(1)
                _TB_DspMrgTxt(2)
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "*** コンボボックスアイテム追加"
    ''' -------------------------------------------------------------------------------------
    ''' <summary>コンボボックスアイテム追加</summary>
    ''' <param name="_Str">文字列</param>
    ''' -------------------------------------------------------------------------------------
    Friend Sub _CbBxItemAdd(ByVal _Str As String)
        Try
            ' One item goes to both clip lists in the same call, so if the lists start alike an
            ' item has the same index in each. _SetCtrl checks the saved indexes against these
            ' lists.
            _CbBx_ClipType1.Items.Add(_Str)
            _CbBx_ClipType2.Items.Add(_Str)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "*** ＤＣ解放"
    ''' -------------------------------------------------------------------------------------
    ''' <summary>ＤＣ解放</summary>
    ''' <param name="_hDC">ハンドル</param>
    ''' -------------------------------------------------------------------------------------
    Friend Sub _FormRelDC(ByVal _hDC As Integer)
        Try
            ' The handle arrives as an Integer and is widened to IntPtr. It is released against
            ' the main form's window handle, so it has to be a device context obtained for that
            ' same window.
            ReleaseDC(_FormMain.Handle, CType(_hDC, System.IntPtr))
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

End Class
