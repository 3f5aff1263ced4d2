' Event handlers of the main form for its combo boxes, directory tree, file list view, file text
' boxes, picture boxes and a point timer. Each handler copies a selection into a request field
' (_RqOutFmt, _RqCmbiType, _RqDrawType, _RqGrad, _RqAli, _RqFontIdx) or into a file attribute,
' then redraws through _SetImg, _MrgBMP, _MakeTxt or _TB_File_Work. The flags _NoWkCB, _NoWkTB and
' _NoWkLV are raised around work that changes other controls. _TB_File_Changed and
' _CbBx_Align_Changed return early while any of these flags is set, which stops one change from
' re-entering another handler. A directory change resets the list view, and its completion event
' records the files and reselects _SelFile through _SelFileLV. A click on the output picture while
' a move box is ticked starts _Tim_Pnt, and its tick writes the point into the location controls.
Option Explicit On

Imports System.IO
Imports System.Drawing.Drawing2D
Imports OzDirTV
Imports OzTNLV
Imports OzPB
Imports OzUD
Imports System.Security

Partial Public Class FormMain
  Inherits System.Windows.Forms.Form

  '選択
  '配置
  '結合タイプ
  '描画タイプ
  'フォント
  'グラデーション
  '出力フォーマット
  '座標変更許可チェックボックス

#Region " コントロールのイベント処理 "

  ' 回転指定 1/2
  '
  Private Sub _CbBx_Rot_Changed(ByVal sender As Object, ByVal e As EventArgs) _
      Handles _CbBx_Rot1.SelectedIndexChanged, _CbBx_Rot2.SelectedIndexChanged
    Dim _CbBx As ComboBox
    Dim _Atr As _StrcFileAtr
    Try
      _CbBx = DirectCast(sender, ComboBox)
      ' The side is chosen by the combo box name ending in 1. Any other sender is treated as side
      ' 2.
      If _CbBx.Name.EndsWith("1") Then
        _Tgt = 1
        _Atr = _FileAtr1
        _FileAtr1._RotType = _CbBx.SelectedIndex
        ' Only index 6 enables the degree up-down. Every other rotation choice disables it.
        If _CbBx.SelectedIndex = 6 Then
          _UD_RotDeg1.Enabled = True
        Else
          _UD_RotDeg1.Enabled = False
        End If
      Else
        _Atr = _FileAtr2
        _Tgt = 2
        _FileAtr2._RotType = _CbBx.SelectedIndex
        If _CbBx.SelectedIndex = 6 Then
          _UD_RotDeg2.Enabled = True
        Else
          _UD_RotDeg2.Enabled = False
        End If
      End If
      ' The chosen side is redrawn from its file name, using the rotation type just stored in its
      ' attributes.
      _SetImg(_Tgt, _Atr._FileName)
    Catch _e As Exception
      _LogOut(_e)
    End Try
  End Sub
  ' 出力フォーマット
  '
  Private Sub _CbBx_OutFmt_Changed(ByVal sender As Object, ByVal e As EventArgs) _
      Handles _CbBx_OutFmt.SelectedIndexChanged
    Try
      _RqOutFmt = _CbBx_OutFmt.SelectedIndex
      ' _NoWkCB stays raised while the extension is rewritten, so the resulting TextChanged does
      ' not run _TB_File_Work. It is cleared on both the normal path and the error path.
      _NoWkCB = True
      ' Only format 0, which is given .jpg below, enables _UD_WrtQty.
      If _RqOutFmt = 0 Then
        _UD_WrtQty.Enabled = True
      Else
        _UD_WrtQty.Enabled = False
      End If
      ' ファイル名の拡張子を修正
      '
      If _RqOutFmt < 4 AndAlso _
         _TB_File4.Text <> "" Then
        ' Only formats 0 to 3 map to an extension, and other indices leave the name as it is. For
        ' example, C:\a\out.bmp with format 3 becomes C:\a\out.png.
        _TB_File4.Text = Path.GetDirectoryName(_TB_File4.Text) & Path.DirectorySeparatorChar & _
                         Path.GetFileNameWithoutExtension(_TB_File4.Text)
        Select Case _RqOutFmt
          Case 0 : _TB_File4.Text &= ".jpg"
          Case 1 : _TB_File4.Text &= ".bmp"
          Case 2 : _TB_File4.Text &= ".gif"
          Case 3 : _TB_File4.Text &= ".png"
        End Select
      End If
      _NoWkCB = False
    Catch _e As Exception
      _NoWkCB = False
      _LogOut(_e)
    End Try
  End Sub
  ' 結合タイプ
  '
  Private Sub _CbBx_CmbType_Changed(ByVal sender As Object, ByVal e As EventArgs) _
      Handles _CbBx_CmbiType.SelectedIndexChanged
    Try
      _RqCmbiType = _CbBx_CmbiType.SelectedIndex
      ' _NoWkCB is held during the merge so that control changes made by _MrgBMP are not handled
      ' as user edits.
      _NoWkCB = True
      _MrgBMP()
      _NoWkCB = False
    Catch _e As Exception
      _LogOut(_e)
    End Try
  End Sub
  ' 描画タイプ
  '
  Private Sub _CbBx_DrawType_Changed(ByVal sender As Object, ByVal e As EventArgs) _
      Handles _CbBx_DrawType.SelectedIndexChanged
    Try
      _RqDrawType = _CbBx_DrawType.SelectedIndex
      _NoWkCB = True
      _MakeTxt()
      _NoWkCB = False
    Catch _e As Exception
      _LogOut(_e)
    End Try
  End Sub
  ' グラデーションマスク
  '
  Private Sub _CbBx_Grad_Changed(ByVal sender As Object, ByVal e As EventArgs) _
      Handles _CbBx_Grad.SelectedIndexChanged
    Try
      _RqGrad = _CbBx_Grad.SelectedIndex
      _MakeTxt()
    Catch _e As Exception
      _LogOut(_e)
    End Try
  End Sub
  ' テキスト配置
  '
  Private Sub _CbBx_Align_Changed(ByVal sender As Object, ByVal e As EventArgs) _
      Handles _CbBx_Align.SelectedIndexChanged
    Try
      ' The alignment is stored even when a guard flag makes the handler return, so the next
      ' _MakeTxt picks it up. Only the immediate redraw is skipped.
      _RqAli = _CbBx_Align.SelectedIndex
      If _NoWkSet OrElse _
         _NoWkTB OrElse _
         _NoWkCB OrElse _
         _NoWkLV OrElse _
         _NoWkTC OrElse _
         _NoWkUD Then Return
      _NoWkCB = True
      _MakeTxt()
      _NoWkCB = False
    Catch _e As Exception
      _LogOut(_e)
    End Try
  End Sub
  ' フォント
  '
  Private Sub _CbBx_Font_Changed(ByVal sender As Object, ByVal e As EventArgs) _
      Handles _CbBx_Font.SelectedIndexChanged
    Try
      _RqFontIdx = _CbBx_Font.SelectedIndex
      _NoWkCB = True
      ' The font is rebuilt before _MakeTxt so the text is drawn with the newly chosen face.
      _MakFnt()
      _MakeTxt()
      _NoWkCB = False
    Catch _e As Exception
      _LogOut(_e)
    End Try
  End Sub
  ' フォント一覧 ドロー
  '
  Private Sub _CbBx_Font_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
      Handles _CbBx_Font.DrawItem
    Dim _TgtCB As ComboBox
    Dim _Str As String
    Dim _Ftx As Single
    Try
      ' The font list is owner-drawn, and each entry is shown in its own face at the combo box's
      ' font size.
      e.DrawBackground()
      _TgtCB = DirectCast(sender, ComboBox)  ' で sender をキャストしちゃう
      ' Index -1 is the edit portion, which shows the current Text instead of an item.
      If e.Index > -1 Then
        _Str = _TgtCB.Items(e.Index).ToString
      Else
        _Str = _TgtCB.Text
      End If
      Using _Fo As New Font(_Str, _TgtCB.Font.Size), _
            _Br As New SolidBrush(e.ForeColor)
        ' The text is centred vertically in the item box. A 20-pixel box and a measured height of
        ' 14 give an offset of 3.
        _Ftx = (e.Bounds.Height - e.Graphics.MeasureString(_Str, _Fo).Height) / 2
        e.Graphics.DrawString(_Str, _Fo, _Br, e.Bounds.X, e.Bounds.Y + _Ftx)
      End Using
      e.DrawFocusRectangle()
    Catch _e As Exception
      _LogOut(_e)
    End Try
  End Sub
#End Region
#Region " ツリーの変更 "

  Private Sub _DirTV_Changed(ByVal sender As Object, ByVal e As OzDirectoryChangedEventArgs) _
      Handles _DirTV.OzDirectoryChanged
    Dim _Fn As String
    Try
      ' Before initialisation has finished, changes are taken only when _FileTgt is 1. After that,
      ' every change is taken.
      If Not _IniDone AndAlso _
         _FileTgt <> 1 Then Return
      _CurDir = _DirTV.OzSelectedDirectory
      ' A completed list is now stale, so _LVMaked is cleared and _Files is cut to one slot until
      ' _FileLV_Completed supplies the new list. On every tab except the output tab (3), the
      ' handler stops here.
      If _LVMaked Then
        _LVMaked = False
        ReDim _Files(0)
        _FileLV.OzDirectory = _CurDir
        If _TC.SelectedIndex <> 3 Then Return
      End If
      Select Case _TC.SelectedIndex
        Case 0
          ' On tabs 0 and 1 the file name is cleared only when the directory differs from the last
          ' one seen on that tab, and that record is then updated.
          If _CurDir <> _PrvDir1 Then
            _TB_File1.Text = ""
          End If
          _PrvDir1 = _CurDir
        Case 1
          If _CurDir <> _PrvDir2 Then
            _TB_File2.Text = ""
          End If
          _PrvDir2 = _CurDir
        Case 2
          ' 何もしない
          '
        Case 3
          ' An output name is proposed only when none is set and both inputs are real names, not
          ' empty and not one of the entries *, # or %. With inputs a.jpg and b.png, directory D
          ' and format 3, the name becomes D\a_b.png. A format above 3 adds no extension.
          If _TB_File4.Text = "" AndAlso _
             _TB_File1.Text <> "" AndAlso _
             _TB_File1.Text <> "*" AndAlso _
             _TB_File1.Text <> "#" AndAlso _
             _TB_File1.Text <> "%" AndAlso _
             _TB_File2.Text <> "" AndAlso _
             _TB_File2.Text <> "*" AndAlso _
             _TB_File2.Text <> "#" AndAlso _
             _TB_File2.Text <> "%" Then
            _Fn = _CurDir & Path.DirectorySeparatorChar & _
                  Path.GetFileNameWithoutExtension(_TB_File1.Text) & _
                  "_" & _
                  Path.GetFileNameWithoutExtension(_TB_File2.Text)
            If _CbBx_OutFmt.SelectedIndex = 0 Then
              _Fn &= ".jpg"
            ElseIf _CbBx_OutFmt.SelectedIndex = 1 Then
              _Fn &= ".bmp"
            ElseIf _CbBx_OutFmt.SelectedIndex = 2 Then
              _Fn &= ".gif"
            ElseIf _CbBx_OutFmt.SelectedIndex = 3 Then
              _Fn &= ".png"
            End If
            _TB_File4.Text = _Fn
            _StsMsg.Text = _TB_File4.Text & "を出力ファイルにセットしました"
          End If
      End Select
    Catch _e As Exception
      _LogOut(_e)
    End Try
  End Sub
#End Region
#Region " リストビューの処理 "

  ' リストビュー作成終了
  '
  Private Sub _FileLV_Completed(ByVal sender As Object, ByVal e As OzMakeListViewCompletedEventArgs) _
      Handles _FileLV.OzMakeListViewCompleted
    Dim _Idx As Integer
    Try
      ' e.AllFiles replaces the placeholder set by _DirTV_Changed, and _LVMaked now lets
      ' _FileLV_Changed act.
      _Files = e.AllFiles            ' OzTNLV に登録されているファイル一覧を取得
      _LVMaked = True                ' LV作成完了
      ' If _SelFile is in the new list it is reselected by its index. The call goes through Invoke
      ' when the event arrives off the UI thread.
      If _Files IsNot Nothing AndAlso _
         _SelFile <> "" AndAlso _
         Array.IndexOf(_Files, _SelFile) > -1 Then
        _Idx = Array.IndexOf(_Files, _SelFile)
        If InvokeRequired Then
          Invoke(New _DlgInt(AddressOf _SelFileLV), _Idx)     ' デリゲート
        Else
          _SelFileLV(_Idx)
        End If
      End If
    Catch _e As Exception
      _LogOut(_e)
    End Try
  End Sub
  ' リストビューのファイルが選択された
  '
  Private Sub _FileLV_Changed(ByVal sender As Object, ByVal e As OzSelectedIndexChangedEventArgs) _
      Handles _FileLV.OzSelectedIndexChanged
    Dim _Fn As String
    Try
      ' Picks are ignored while _NoWkLV is raised, before a list is complete, and when nothing is
      ' selected.
      If _NoWkLV OrElse _
         Not _LVMaked OrElse _
         _Files.Length = 0 OrElse _
         _FileLV Is Nothing OrElse _
         _FileLV.SelectedIndices.Count = 0 Then Return
      ' _NoWkLV keeps the Text assignments below from running _TB_File_Changed, so _TB_File_Work
      ' runs exactly once, directly.
      _NoWkLV = True
      ' Only the first selected file is used. On tab 2 nothing is set.
      _Fn = _FileLV.OzSelectedFile(0)
      If _TC.SelectedIndex = 0 Then
        ' ファイル1
        '
        _StsMsg.Text = _Fn & "を第一ファイルにセットしました"
        _TB_File1.Tag = _Fn
        _TB_File1.Text = _Fn
        _TB_File_Work(_TB_File1)
      ElseIf _TC.SelectedIndex = 1 Then
        ' ファイル2
        '
        _StsMsg.Text = _Fn & "を第二ファイルにセットしました"
        _TB_File2.Tag = _Fn
        _TB_File2.Text = _Fn
        _TB_File_Work(_TB_File2)
      ElseIf _TC.SelectedIndex = 3 Then
        _StsMsg.Text = _Fn & "を出力ファイルにセットしました"
        _TB_File4.Tag = _Fn
        _TB_File4.Text = _Fn
        _TB_File_Work(_TB_File4)
      End If
      _NoWkLV = False
    Catch _e As Exception
      _LogOut(_e)
    End Try
  End Sub
  ' リストビューのファイルを選択
  '
  Public Sub _SelFileLV(ByVal _Idx As Integer)
    Dim _Prv As Boolean
    Try
      ' Selecting by code only marks the file. With _NoWkLV set, _FileLV_Changed does not take it
      ' as a pick, which on the output tab would put an input file into the output name.
      _Prv = _NoWkLV
      ' The earlier flag value is restored rather than cleared, so a caller that already holds
      ' _NoWkLV keeps it.
      _NoWkLV = True
      _FileLV.Items(_Idx).Selected = True
      _NoWkLV = _Prv
    Catch _e As Exception
      _LogOut(_e)
    End Try
  End Sub
#End Region
#Region " テキストボックス処理 "

  ' テキストボックス処理 ファイル1/2
  '
  Private Sub _TB_File_Changed(ByVal sender As Object, ByVal e As EventArgs) _
      Handles _TB_File1.TextChanged, _
              _TB_File2.TextChanged, _
              _TB_File4.TextChanged
    Dim _TB As TextBox
    Try
      _TB = DirectCast(sender, TextBox)
      ' Work runs only when no guard flag is set and the text is empty, one of *, # or %, or an
      ' existing file. A path typed by hand is therefore ignored until it names a file.
      If _NoWkTB OrElse _
         _NoWkCB OrElse _
         _NoWkLV OrElse _
         _NoWkTC OrElse _
         _NoWkUD OrElse _
         Not ((_TB.Text = "#" OrElse _TB.Text = "*" OrElse _TB.Text = "%" OrElse _TB.Text = "") OrElse File.Exists(_TB.Text)) Then Return
      _NoWkTB = True
      _TB_File_Work(_TB)
      _NoWkTB = False
    Catch _e As Exception
      _LogOut(_e)
    End Try
  End Sub
  ' ドラッグ中
  '
  Private Sub _TB_File_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) _
      Handles _TB_File1.DragEnter, _
              _TB_File2.DragEnter
    Try
      ' Only file drops are accepted, and they are accepted as a copy.
      If e.Data.GetDataPresent(DataFormats.FileDrop) Then
        e.Effect = DragDropEffects.Copy
      Else
        e.Effect = DragDropEffects.None
      End If
    Catch _e As Exception
      _LogOut(_e)
    End Try
  End Sub
  ' ドロップ
  '
  Private Sub _TB_File_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) _
      Handles _TB_File1.DragDrop, _
              _TB_File2.DragDrop
    Dim _Fn() As String
    Try
      ' Only the first dropped file is taken. Setting Text raises _TB_File_Changed, which loads
      ' the file if no guard flag is set. Text is set before Tag, so the Tag still holds the
      ' earlier name while that handler runs.
      _Fn = DirectCast(e.Data.GetData(DataFormats.FileDrop, False), String())
      If DirectCast(sender, TextBox).Name.EndsWith("1") Then
        _TB_File1.Text = _Fn(0)
        _TB_File1.Tag = _Fn(0)
      Else
        _TB_File2.Text = _Fn(0)
        _TB_File2.Tag = _Fn(0)
      End If
    Catch _e As Exception
      _LogOut(_e)
    End Try
  End Sub
#End Region
#Region " PictureBox の処理 "

  ' ピクチャドラッグ中
  '
  Private Sub _PB_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) _
      Handles _PB1.DragEnter, _PB2.DragEnter
    Try
      If e.Data.GetDataPresent(DataFormats.FileDrop) Then
        e.Effect = DragDropEffects.Copy
      Else
        e.Effect = DragDropEffects.None
      End If
    Catch _e As Exception
      _LogOut(_e)
    End Try
  End Sub
  ' ピクチャドロップ
  '
  Private Sub _PB_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) _
      Handles _PB1.DragDrop, _
              _PB2.DragDrop
    Dim _Fn() As String
    Try
      _Fn = DirectCast(e.Data.GetData(DataFormats.FileDrop, False), String())
      ' A drop on picture 1 or picture 2 fills text box 1 or text box 2, chosen by the picture
      ' name. The load then goes through the same TextChanged path as a drop on the text box.
      If DirectCast(sender, OzPB).Name.EndsWith("1") Then
        _TB_File1.Text = _Fn(0)
        _TB_File1.Tag = _Fn(0)
      Else
        _TB_File2.Text = _Fn(0)
        _TB_File2.Tag = _Fn(0)
      End If
    Catch _e As Exception
      _LogOut(_e)
    End Try
  End Sub
  ' 透過色取得モード
  '
  Private Sub _PB_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) _
      Handles _PB1.MouseDown, _
              _PB2.MouseDown
    Dim _ForeCol, _TrnsCol As Color
    Dim _TgtPB As OzPB
    Dim _Atr As _StrcFileAtr
    Try
      _TgtPB = DirectCast(sender, OzPB)
      _Atr = Nothing
      ' Clicks do nothing unless colour pick mode is on. A single pick turns the mode off again.
      If Not _InColPick Then Return
      If _TgtPB.Name.EndsWith("1") Then
        _Tgt = 1
      Else
        _Tgt = 2
      End If
      _TrnsCol = _GetColor()                 ' 透過色取得
      ' The button text gets the opposite brightness. A colour with brightness 0.3 gets white
      ' text, and one at 0.5 or above gets black.
      If _TrnsCol.GetBrightness < 0.5 Then   ' 反対色
        _ForeCol = Color.White
      Else
        _ForeCol = Color.Black
      End If
      If _Tgt = 1 Then
        ' 1
        '
        _Atr = _FileAtr1
        _FileAtr1._TrnsCol = _TrnsCol
        _FileAtr1._UseTransCol = True
        ' The use box shows the flag, as after a change of colour type, so that clearing the box
        ' or a new picture clears the flag.
        _ChkB_UseColMod1.Checked = True
        _B_ModCol1.BackColor = _TrnsCol
        _B_ModCol1.ForeColor = _ForeCol
      ElseIf _Tgt = 2 Then
        ' 2
        '
        _Atr = _FileAtr2
        _FileAtr2._TrnsCol = _TrnsCol
        _FileAtr2._UseTransCol = True
        _ChkB_UseColMod2.Checked = True
        _B_ModCol2.BackColor = _TrnsCol
        _B_ModCol2.ForeColor = _ForeCol
      End If
      _InColPick = False       ' END: 透過色取得
      _StsMsg.Text = "透過色を取得しました"
      ' The side is redrawn so that the new transparent colour takes effect at once.
      _SetImg(_Tgt, _Atr._FileName)          ' 画像再表示
    Catch _e As Exception
      _LogOut(_e)
    End Try
  End Sub
#End Region
#Region " タイマー処理 "

  ' 出力画像クリック
  '
  Private Sub _PB4_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) _
      Handles _PB4.MouseUp
    Try
      ' The released point is kept and the timer armed while a move box is still ticked. A drag's
      ' box is taken before this by OzSelectedRectangleChanged, which clears the move boxes, so
      ' only a click reaches _Tim_Pnt_Tick, however long the drag.
      _LocPnt = e.Location
      If _Move1 OrElse _Move2 OrElse _Move3 Then _Tim_Pnt.Start()
    Catch _e As Exception
      _LogOut(_e)
    End Try
  End Sub

  ' ドロップ座標取得
  '
  Private Sub _Tim_Pnt_Tick(ByVal sender As Object, ByVal e As EventArgs) _
      Handles _Tim_Pnt.Tick
    Dim _X, _Y As Integer
    Try
      ' The timer is stopped first, so each click is handled by one tick only.
      _Tim_Pnt.Stop()
      If Not _Move1 AndAlso _
         Not _Move2 AndAlso _
         Not _Move3 Then Return
      ' This converts a pointer position to image coordinates by removing the margin and undoing
      ' the zoom, less the point where the layer's 0, 0 lies on the output. X 250, left space 50,
      ' scale 0.5 and a layer at 0, 0 give 400. The quotient is rounded to an integer on assignment.
      Dim _I As Integer = If(_Move1, 0, If(_Move2, 1, 2))
      _X = (_LocPnt.X - _PB4.OzSpaceLeft) / _PB4.OzCurrentScale - _MrgOrg(_I).X
      _Y = (_LocPnt.Y - _PB4.OzSpaceTop) / _PB4.OzCurrentScale - _MrgOrg(_I).Y
      ' The layer is chosen by priority: the first of _Move1, _Move2 and _Move3 that is set. Its X
      ' and Y controls receive the point, and its move box is unticked so later clicks do not move
      ' it again.
      If _Move1 Then
        If InvokeRequired Then
          Invoke(New _DlgCtrl(AddressOf _CtrlValue), _UD_LocX1, _X.ToString)
          Invoke(New _DlgCtrl(AddressOf _CtrlValue), _UD_LocY1, _Y.ToString)
          Invoke(New _DlgCtrl(AddressOf _CtrlValue), _ChkB_Move1, "False")
        Else
          _CtrlValue(_UD_LocX1, _X.ToString)
          _CtrlValue(_UD_LocY1, _Y.ToString)
          _CtrlValue(_ChkB_Move1, "False")
        End If
      ElseIf _Move2 Then
        If InvokeRequired Then
          Invoke(New _DlgCtrl(AddressOf _CtrlValue), _UD_LocX2, _X.ToString)
          Invoke(New _DlgCtrl(AddressOf _CtrlValue), _UD_LocY2, _Y.ToString)
          Invoke(New _DlgCtrl(AddressOf _CtrlValue), _ChkB_Move2, "False")
        Else
          _CtrlValue(_UD_LocX2, _X.ToString)
          _CtrlValue(_UD_LocY2, _Y.ToString)
          _CtrlValue(_ChkB_Move2, "False")
        End If
      ElseIf _Move3 Then
        If InvokeRequired Then
          Invoke(New _DlgCtrl(AddressOf _CtrlValue), _UD_LocX3, _X.ToString)
          Invoke(New _DlgCtrl(AddressOf _CtrlValue), _UD_LocY3, _Y.ToString)
          Invoke(New _DlgCtrl(AddressOf _CtrlValue), _ChkB_Move3, "False")
        Else
          _CtrlValue(_UD_LocX3, _X.ToString)
          _CtrlValue(_UD_LocY3, _Y.ToString)
          _CtrlValue(_ChkB_Move3, "False")
        End If
      End If
      ' Selection on the output picture is switched off, and the output is merged again with the
      ' new position.
      _PB4.OzAllowSelect = False
      _MrgBMP()
    Catch _e As Exception
      _LogOut(_e)
    End Try
  End Sub
#End Region

End Class
