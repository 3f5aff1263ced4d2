' Keeps the image layers, their controls and the merged output in step as the user edits them. A
' clip drawn on _PB1 or _PB2 is stored in _FileAtr1 or _FileAtr2, copied into the X/Y/W/H up-down
' boxes and the size text box, and its layer number is queued in _Q_PB. _BGW_PB_DoWork drains that
' queue, draws the layer's clip-line image onto _RotBMP and hands a copy back to the picture box.
' A box dragged on _PB4 sets the location and zoom of the layer in move mode, then re-merges
' through _MrgBMP. The flags _InCodePB, _InCodeBGW, _InCodeUD, _InCodeSet and _NoWkTC stop changes
' made by code from re-entering these handlers.
Imports System.IO
Partial Public Class FormMain
        Inherits System.Windows.Forms.Form

#Region "画像処理関連"
#Region "画像の位置サイズ等が変更時"
        ''' <param name="sender">イベントの発生源　OzPBオブジェクト</param>
        ''' <param name="e">イベントの内容　OzSelectedRectangleChangedEventArgs</param>
        Private Sub _PB_Clip_Changed(sender As Object, e As OzSelectedRectangleChangedEventArgs) Handles _PB1.OzSelectedRectangleChanged, _PB2.OzSelectedRectangleChanged
            Try
                ' The handler is attached only to _PB1 and _PB2, so the sender is always an OzPB.
                Dim PB As OzPB = CType(sender, OzPB)
                ' Returns before setup is done, and while this handler, the up-down code or the
                ' background worker is already changing values, so a change made by code does not
                ' loop back here.
                If _IniDone = False OrElse _InCodePB = True OrElse _InCodeUD = True OrElse _InCodeBGW = True Then Exit Sub
                _InCodePB = True

                'どの画像構造体を使えば良いか？ UD用コントロールも判別。
                Dim StrcFA As _StrcFileAtr ' 画像構造体を使う
                Dim UD_X As OzUD.OzUD ' UD用コントロールX座標
                Dim UD_Y As OzUD.OzUD ' UD用コントロールY座標
                Dim UD_W As OzUD.OzUD ' UD用コントロール幅
                Dim UD_H As OzUD.OzUD ' UD用コントロール高さ
                Dim T_DspSize As TextBox ' TextBoxコントロール
                ' Only a name ending in "1" selects layer 1; any other sender is taken as layer 2.
                If PB.Name.EndsWith("1") = True Then
                    ' PB1
                    _Tgt = 1
                    ' While _InCodeSet is True the stored rectangle and image are left as they
                    ' are, and only the controls are refreshed from them.
                    If _InCodeSet = False Then
                        _FileAtr1._ClipRect = e.SelectedRectangle
                        _FileAtr1._ClipImg = PB.OzSelectedImage
                    End If
                    ' The structure is read after its fields are written, so StrcFA holds the
                    ' rectangle from this event.
                    StrcFA = _FileAtr1 ' 画像構造体を使う
                    UD_X = _UD_X1
                    UD_Y = _UD_Y1
                    UD_W = _UD_W1
                    UD_H = _UD_H1
                    T_DspSize = _TB_DspSize1
                Else
                    ' PB2
                    _Tgt = 2
                    If _InCodeSet = False Then
                        _FileAtr2._ClipRect = e.SelectedRectangle
                        _FileAtr2._ClipImg = PB.OzSelectedImage
                    End If
                    StrcFA = _FileAtr2 ' 画像構造体を使う
                    UD_X = _UD_X2
                    UD_Y = _UD_Y2
                    UD_W = _UD_W2
                    UD_H = _UD_H2
                    T_DspSize = _TB_DspSize2
                End If
                ' _CtrlValue takes a control and a text value; off the UI thread each call is
                ' marshalled through Invoke.
                If Me.InvokeRequired Then
                    ' 別スレッドから呼ばれた
                    Me.Invoke(New _DlgCtrl(AddressOf _CtrlValue), New Object() {UD_X, StrcFA._ClipRect.X.ToString})
                    Me.Invoke(New _DlgCtrl(AddressOf _CtrlValue), New Object() {UD_Y, StrcFA._ClipRect.Y.ToString})
                    Me.Invoke(New _DlgCtrl(AddressOf _CtrlValue), New Object() {UD_W, StrcFA._ClipRect.Width.ToString})
                    Me.Invoke(New _DlgCtrl(AddressOf _CtrlValue), New Object() {UD_H, StrcFA._ClipRect.Height.ToString})
                Else
                    ' 同じスレッドから呼ばれた
                    _CtrlValue(UD_X, StrcFA._ClipRect.X.ToString)
                    _CtrlValue(UD_Y, StrcFA._ClipRect.Y.ToString)
                    _CtrlValue(UD_W, StrcFA._ClipRect.Width.ToString)
                    _CtrlValue(UD_H, StrcFA._ClipRect.Height.ToString)
                End If
                ' 切り抜いた画像の情報を更新
                If _InCodeSet = False Then _SetImg(_Tgt, StrcFA._FileName)

                ' A zero width or height means no clip, so the original size is shown; a 200×0
                ' rectangle on a 640×480 picture shows "W：640×H：480".
                If StrcFA._ClipRect.Width = 0 OrElse StrcFA._ClipRect.Height = 0 Then
                    ' CLIP領域指定なし
                    If Me.InvokeRequired Then
                        ' 別スレッドから呼ばれた
                        Me.Invoke(New _DlgCtrl(AddressOf _CtrlValue), New Object() {T_DspSize, "W：" & StrcFA._OrgSize.Width.ToString & "×H：" & StrcFA._OrgSize.Height.ToString})
                    Else
                        ' 同じスレッドから呼ばれた
                        _CtrlValue(T_DspSize, "W：" & StrcFA._OrgSize.Width.ToString & "×H：" & StrcFA._OrgSize.Height.ToString)
                    End If
                Else ' CLIP領域指定あり
                    If Me.InvokeRequired Then
                        ' 別スレッドから呼ばれた
                        Me.Invoke(New _DlgCtrl(AddressOf _CtrlValue), New Object() {T_DspSize, "W：" & StrcFA._ClipRect.Width.ToString & "×H：" & StrcFA._ClipRect.Height.ToString})
                    Else
                        ' 同じスレッドから呼ばれた
                        _CtrlValue(T_DspSize, "W：" & StrcFA._ClipRect.Width.ToString & "×H：" & StrcFA._ClipRect.Height.ToString)
                    End If
                End If
                ' 処理キュー
                If _InCodeSet = False Then _Q_PB.Enqueue(_Tgt)
                ' Clearing the guard lets the next user change through; the layer number queued
                ' just above is picked up by _BGW_PB_DoWork.
                _InCodePB = False
            Catch ex As Exception
                _LogOut(ex)
            End Try
        End Sub

        ''' <summary>移動中の処理</summary>
        Private Sub _PB_Move_Changed(sender As Object, e As OzSelectedRectangleChangedEventArgs) Handles _PB4.OzSelectedRectangleChanged
            Try
                ' _Tim_Pnt is stopped on every drag, even when no layer is in move mode and the
                ' method returns at the next line.
                _Tim_Pnt.Stop()
                ' With no move flag set, the rectangle drawn on _PB4 changes nothing.
                If _Move1 = False AndAlso _Move2 = False AndAlso _Move3 = False Then Exit Sub
                Dim Pr As Integer
                Dim StrcFile As New _StrcFileAtr
                ' If several move flags are set, layer 1 wins over 2 and 2 over 3.
                If _Move1 = True Then
                    Pr = 1
                    StrcFile = _FileAtr1
                ElseIf _Move2 = True Then
                    Pr = 2
                    StrcFile = _FileAtr2
                ElseIf _Move3 = True Then
                    ' Layer 3 leaves StrcFile as a new, empty structure; its zoom is taken from
                    ' _RotTxtBMP instead.
                    Pr = 3
                End If
                '拡大率算出
                Dim Zm As Integer
                If _Move3 = False Then
                    ' An Original trim measures zoom against the clipped image; other trim types
                    ' measure it against the clip rectangle, so a 200-pixel drag over a 400-wide
                    ' clip gives 50.
                    If StrcFile._TrimType = _KndTrim.Original Then
                        If StrcFile._ClipImg.Width <> 0 Then
                            ' Zoom is the drawn width as a percentage of the width of the picture
                            ' as merged, turned. A 300-pixel drag over a 600-pixel image gives 50,
                            ' and 333 over 1000 gives 33 after CInt rounding.
                            Zm = CInt(e.SelectedRectangle.Width / StrcFile._ClipImg.Width * 100)
                        Else
                            ' A zero width would divide by zero; 1 is used instead and is then
                            ' raised to the zoom box minimum by the clamp below.
                            Zm = 1
                        End If
                    Else
                        If StrcFile._ClipRect.Width <> 0 Then
                            Zm = CInt(e.SelectedRectangle.Width / StrcFile._ClipRect.Width * 100)
                        Else
                            Zm = 1
                        End If
                    End If
                Else
                    If _RotTxtBMP IsNot Nothing Then
                        If _RotTxtBMP.Width <> 0 Then
                            ' For the text layer, a 500-pixel drag over a 250-wide text bitmap
                            ' gives 200.
                            Zm = CInt(e.SelectedRectangle.Width / _RotTxtBMP.Width * 100)
                        Else
                            Zm = 1
                        End If
                    Else
                        Zm = 1
                    End If
                End If
                ' The zoom boxes of all three layers hold 10 to 1000; a zoom outside that takes the
                ' nearest end, as the box would show it.
                Zm = CInt(Math.Min(Math.Max(Zm, _UD_Zoom1.Minimum), _UD_Zoom1.Maximum))
                ' X and Y are the box's place less the point where the layer's 0, 0 lies on the output.
                Dim x As Integer = e.SelectedRectangle.X - _MrgOrg(Pr - 1).X
                Dim y As Integer = e.SelectedRectangle.Y - _MrgOrg(Pr - 1).Y
                ' Each branch stores the zoom (in the file structure or _Zm3), writes location and
                ' zoom to that layer's boxes and clears its move check box.
                If Pr = 1 Then
                    _FileAtr1._Zoom = Zm
                    If Me.InvokeRequired Then
                        ' 別スレッドから呼ばれた
                        Me.Invoke(New _DlgCtrl(AddressOf _CtrlValue), New Object() {_UD_LocX1, x.ToString})
                        Me.Invoke(New _DlgCtrl(AddressOf _CtrlValue), New Object() {_UD_LocY1, y.ToString})
                        Me.Invoke(New _DlgCtrl(AddressOf _CtrlValue), New Object() {_UD_Zoom1, Zm.ToString})
                        Me.Invoke(New _DlgCtrl(AddressOf _CtrlValue), New Object() {_ChkB_Move1, "False"})
                    Else
                        ' 同じスレッドから呼ばれた
                        _CtrlValue(_UD_LocX1, x.ToString)
                        _CtrlValue(_UD_LocY1, y.ToString)
                        _CtrlValue(_UD_Zoom1, Zm.ToString)
                        _CtrlValue(_ChkB_Move1, "False")
                    End If
                ElseIf Pr = 2 Then
                    _FileAtr2._Zoom = Zm
                    If Me.InvokeRequired Then
                        ' 別スレッドから呼ばれた
                        Me.Invoke(New _DlgCtrl(AddressOf _CtrlValue), New Object() {_UD_LocX2, x.ToString})
                        Me.Invoke(New _DlgCtrl(AddressOf _CtrlValue), New Object() {_UD_LocY2, y.ToString})
                        Me.Invoke(New _DlgCtrl(AddressOf _CtrlValue), New Object() {_UD_Zoom2, Zm.ToString})
                        Me.Invoke(New _DlgCtrl(AddressOf _CtrlValue), New Object() {_ChkB_Move2, "False"})
                    Else
                        ' 同じスレッドから呼ばれた
                        _CtrlValue(_UD_LocX2, x.ToString)
                        _CtrlValue(_UD_LocY2, y.ToString)
                        _CtrlValue(_UD_Zoom2, Zm.ToString)
                        _CtrlValue(_ChkB_Move2, "False")
                    End If
                ElseIf _Move3 = True Then
                    _Zm3 = Zm
                    If Me.InvokeRequired Then
                        ' 別スレッドから呼ばれた
                        Me.Invoke(New _DlgCtrl(AddressOf _CtrlValue), New Object() {_UD_LocX3, x.ToString})
                        Me.Invoke(New _DlgCtrl(AddressOf _CtrlValue), New Object() {_UD_LocY3, y.ToString})
                        Me.Invoke(New _DlgCtrl(AddressOf _CtrlValue), New Object() {_UD_Zoom3, Zm.ToString})
                        Me.Invoke(New _DlgCtrl(AddressOf _CtrlValue), New Object() {_ChkB_Move3, "False"})
                    Else
                        ' 同じスレッドから呼ばれた
                        _CtrlValue(_UD_LocX3, x.ToString)
                        _CtrlValue(_UD_LocY3, y.ToString)
                        _CtrlValue(_UD_Zoom3, Zm.ToString)
                        _CtrlValue(_ChkB_Move3, "False")
                    End If
                End If
                ' Selection on the output picture is switched off before _MrgBMP rebuilds the
                ' merged image from the new values.
                _PB4.OzAllowSelect = False
                _MrgBMP()
            Catch ex As Exception
                _LogOut(ex)
            End Try
        End Sub

        Private Sub _PB_File_Changed(sender As Object, e As OzImageFileChangedEventArgs) Handles _PB1.OzImageFileChanged, _PB2.OzImageFileChanged, _PB3.OzImageFileChanged
            Try
            Catch ex As Exception
                _LogOut(ex)
            End Try
        End Sub

#End Region

#End Region
#Region "処理対象のタブが変更されたとき"
        Private Sub _TC_Changed(sender As Object, e As EventArgs) Handles _TC.SelectedIndexChanged
            Try
                ' _NoWkTC keeps this handler from re-entering while it changes the controls.
                If _NoWkTC = True Then Exit Sub
                _NoWkTC = True
                ' 選択中のタブ番号を得る
                _Tgt = _TC.SelectedIndex + 1

                ' Work is done only when the tab differs from the one handled last (_PrvTgt).
                If _Tgt <> _PrvTgt Then
                    ' タブが変わっていればボタン・テキストボックスを変更
                    Dim T_File As TextBox = Nothing
                    _PrvTgt = _Tgt
                    ' Tab indices 0 to 3 become targets 1 to 4. Each shows only its own picture
                    ' box; target 3 has no file text box, so T_File stays Nothing and file syncing
                    ' is skipped.
                    If _Tgt = 1 Then
                        T_File = _TB_File1
                        _PB1.Visible = True
                        _PB2.Visible = False
                        _PB3.Visible = False
                        _PB4.Visible = False
                    ElseIf _Tgt = 2 Then
                        T_File = _TB_File2
                        _PB1.Visible = False
                        _PB2.Visible = True
                        _PB3.Visible = False
                        _PB4.Visible = False
                    ElseIf _Tgt = 3 Then
                        _PB1.Visible = False
                        _PB2.Visible = False
                        _PB3.Visible = True
                        _PB4.Visible = False
                    ElseIf _Tgt = 4 Then
                        T_File = _TB_File4
                        _PB1.Visible = False
                        _PB2.Visible = False
                        _PB3.Visible = False
                        _PB4.Visible = True
                    End If

                    ' The directory tree and file list are synced only when the tab's text box
                    ' names a file that exists.
                    If T_File IsNot Nothing AndAlso File.Exists(T_File.Text) Then
                        _SelFile = T_File.Text
                        _CurDir = Path.GetDirectoryName(_SelFile)
                        ' For "D:\pics\a.png", a new directory selects drive "D" and directory
                        ' "D:\pics" in the tree. In the same directory, the file is selected in
                        ' the list instead, if it is in _Files.
                        If _CurDir <> _PrvDir Then
                            _DirTV.OzSelectedDrive = _CurDir.Substring(0, 1)
                            _DirTV.OzSelectedDirectory = _CurDir
                            _PrvDir = _CurDir
                        ElseIf _SelFile <> "" AndAlso Array.IndexOf(_Files, _SelFile) > -1 Then
                            ' The index found in _Files is passed to _SelFileLV as the row to
                            ' select.
                            Dim Ind As Integer = Array.IndexOf(_Files, _SelFile)
                            If Me.InvokeRequired Then
                                ' 別スレッドから呼ばれた
                                Me.Invoke(New _DlgInt(AddressOf _SelFileLV), New Object() {Ind})
                            Else
                                ' 同じスレッドから呼ばれた
                                _SelFileLV(Ind)
                            End If
                        End If
                    End If
                End If
                ' This is reached on every normal exit, including when the tab did not change.
                _NoWkTC = False
            Catch ex As Exception
                _LogOut(ex)
            End Try
        End Sub

#End Region
#Region "タブコントロールのタブの背景をタブごとの色で描く処理"
        ''' <summary>タブコントロールのタブの表示状態を変更（WM_PAINT）</summary>
        Private Sub _TC_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
                    Handles _TC.DrawItem
            Try
                ' 各タブの背景色
                Dim bc As Color
                ' Tabs 0 to 3 each get their own colour; any other index leaves bc at its default
                ' value.
                Select Case e.Index
                    Case 0
                        ' タブの背景色
                        bc = Color.FromArgb(192, 255, 192)
                    Case 1
                        ' タブの背景色
                        bc = Color.FromArgb(192, 255, 255)
                    Case 2
                        ' タブの背景色
                        bc = Color.FromArgb(192, 192, 255)
                    Case 3
                        ' タブの背景色
                        bc = Color.FromArgb(255, 255, 192)
                End Select
                ' 背景を塗りつぶす
                Using _BcBr As New SolidBrush(bc)
                    ' The whole tab rectangle is filled first, so the name is drawn on top of the
                    ' colour.
                    e.Graphics.FillRectangle(_BcBr, e.Bounds)
                End Using

                ' タブ名を表示する
                Dim tabName As String = _TC.TabPages(e.Index).Text
                ' 描画する文字の色
                ' 描画する文字列の行間情報などを指定するオブジェクト
                Using brushB As Brush = New SolidBrush(Color.Black), sf As New StringFormat()
                    ' 描画する範囲をつくる
                    Dim sr As New Rectangle(e.Bounds.X + 3, e.Bounds.Y + 4, e.Bounds.Width, e.Bounds.Height)
                    ' 文字列の描画
                    e.Graphics.DrawString(tabName, e.Font, brushB, sr, sf)
                End Using
            Catch ex As Exception
                ' Drawing errors are logged, leaving that tab as far as it was drawn.
                _LogOut(ex)
            End Try
        End Sub
#End Region
#Region "UD変更後、テキストボックスからフォーカスが離れた時"
        ''' <summary>
        ''' Image-layer boxes run _UD_Work only when the value differs from the number held in Tag.
        ''' A Tag of Nothing reads as 0 through CDec, and a non-numeric Tag throws and is logged.
        ''' </summary>
        Private Sub _UD_Image_Leave(sender As Object, e As EventArgs) Handles _UD_H1.Leave, _UD_H2.Leave, _UD_InDia1.Leave, _UD_InDia2.Leave, _UD_LocX1.Leave, _UD_LocX2.Leave, _UD_LocY1.Leave, _UD_LocY2.Leave, _UD_RotClip1.Leave, _UD_RotClip2.Leave, _UD_RotDeg1.Leave, _UD_RotDeg2.Leave, _UD_Opa1.Leave, _UD_Opa2.Leave, _UD_W1.Leave, _UD_W2.Leave, _UD_X1.Leave, _UD_X2.Leave, _UD_Y1.Leave, _UD_Y2.Leave, _UD_Zoom1.Leave, _UD_Zoom2.Leave
            Try
                Dim ud As OzUD.OzUD = CType(sender, OzUD.OzUD)
                If CDec(ud.Tag) <> ud.Value Then
                    _UD_Work(ud)
                End If
            Catch ex As Exception
                _LogOut(ex)
            End Try
        End Sub
        ''' <summary>
        ''' Text-layer boxes run _UD_Txt_Work on every leave, with no Tag comparison.
        ''' </summary>
        Private Sub _UD_Txt_Leave(sender As Object, e As EventArgs) Handles _UD_EdgWid.Leave, _UD_FontSize.Leave, _UD_LocX3.Leave, _UD_LocY3.Leave, _UD_Opa3.Leave, _UD_RotDeg3.Leave, _UD_Zoom3.Leave
            Try
                _UD_Txt_Work(CType(sender, OzUD.OzUD))
            Catch ex As Exception
                _LogOut(ex)
            End Try
        End Sub
#End Region
#Region "UDの値を0或いはMaxの逆に変更するContextMenuStrip"

        Private Sub _CMS_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles _CMS.Opening
            Try
                ' 呼び出し元のコントロールを取得する
                Dim cms As ContextMenuStrip = DirectCast(sender, ContextMenuStrip)
                ' The menu expects a NumericUpDown as its source; any other control fails the
                ' cast, and the error is logged.
                Dim num As NumericUpDown = DirectCast(cms.SourceControl, NumericUpDown)
                ' The box is kept in _CallUD so that _MI_Click knows which box to set.
                _CallUD = num
                _MI_Max.Text = "Max (" & num.Maximum.ToString & ")"
                _MI_Min.Text = "Min (" & num.Minimum.ToString & ")"
                ' "0" is offered only when zero lies in the box's range: shown for -180 to 180,
                ' hidden for 10 to 1000.
                If num.Maximum >= 0 AndAlso num.Minimum <= 0 Then
                    _MI_0.Visible = True
                Else
                    _MI_0.Visible = False
                End If
            Catch ex As Exception
                _LogOut(ex)
            End Try
        End Sub

        Private Sub _MI_Click(sender As Object, e As EventArgs) Handles _MI_0.Click, _MI_Max.Click, _MI_Min.Click
            Try
                Dim MI As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
                ' The item is matched by its Name. Setting Value raises the box's ValueChanged
                ' like a user edit.
                If MI.Name = "_MI_0" Then
                    _CallUD.Value = 0
                    Exit Sub
                End If
                If MI.Name = "_MI_Max" Then
                    _CallUD.Value = _CallUD.Maximum
                    Exit Sub
                End If
                If MI.Name = "_MI_Min" Then
                    _CallUD.Value = _CallUD.Minimum
                    Exit Sub
                End If
            Catch ex As Exception
                _LogOut(ex)
            End Try
        End Sub
#End Region
#Region "非同期で呼ばれる処理"
        ''' <summary>
        ''' Runs until cancelled. Each pass checks CancellationPending, then empties _Q_PB; when
        ''' cancelled it sets e.Cancel and returns.
        ''' </summary>
        Private Sub _BGW_PB_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles _BGW_PB.DoWork
            Try
                Dim cp As Boolean
                Dim StrcFA As _StrcFileAtr
                Dim OPB As OzPB
                Do
                    If _BGW_PB.CancellationPending Then
                        ' キャンセルされた場合は、CancelイベントをTrueにする
                        e.Cancel = True
                        cp = True
                        Exit Sub
                    End If
                    While _Q_PB.Count > 0
                        Dim Pr As Integer = _Q_PB.Dequeue
                        ' _InCodeBGW makes _PB_Clip_Changed return early while the worker sets the
                        ' picture box.
                        _InCodeBGW = True
                        If Pr = 1 Then
                            StrcFA = _FileAtr1
                            OPB = _PB1
                        ElseIf Pr = 2 Then
                            StrcFA = _FileAtr2
                            OPB = _PB2
                        Else
                            ' Only layers 1 and 2 have picture boxes to redraw; any other number
                            ' is dropped.
                            Continue While
                        End If
                        ' With no clip-line image there is nothing to draw, and the picture box is
                        ' left unchanged.
                        If StrcFA._ClipLineImg IsNot Nothing Then
                            ' The clip-line image is drawn straight onto the shared _RotBMP, at
                            ' the top-left of _RotClipRect, so the change stays in _RotBMP.
                            Using G As Graphics = Graphics.FromImage(_RotBMP)
                                G.DrawImage(StrcFA._ClipLineImg, New Point(StrcFA._RotClipRect.X, StrcFA._RotClipRect.Y))
                            End Using
                            ' The picture box gets a same-sized copy of _RotBMP, not _RotBMP
                            ' itself.
                            Using bmp As New Bitmap(_RotBMP.Width, _RotBMP.Height)
                                Using G As Graphics = Graphics.FromImage(bmp)
                                    G.DrawImage(_RotBMP, New Point(0, 0))
                                    OPB.OzSrcBitmap = bmp
                                    G.Dispose()
                                    bmp.Dispose()
                                End Using
                            End Using
                            ' The stored clip rectangle is set again after the source image is
                            ' replaced, so the selection matches _ClipRect.
                            OPB.OzSelectedRectangle = StrcFA._ClipRect
                        End If
                        _InCodeBGW = False
                    End While
                Loop While cp = False
            Catch ex As Exception
                _LogOut(ex)
            End Try
        End Sub
#End Region
#Region "フォント一覧の作成＆選択されたフォントの作成"
        ''' <summary>
        ''' Each family is added to _ListFont and its name to the combo box in the same order, so a
        ''' combo index is also a _ListFont index. _MakFnt relies on this.
        ''' </summary>
        Private Sub _MakeFntList()
            Try
                ' フォントの一覧を取得する
                Dim fcoll As New System.Drawing.Text.InstalledFontCollection
                Dim fontFamilies As FontFamily() = fcoll.Families
                Dim fontFamily As FontFamily
                For Each fontFamily In fontFamilies
                    ' 標準のフォントがあるか調べる
                    ' （スタイルがRegularとして取得できない場合、標準のフォントとして
                    '   存在しないFONT・・・）
                    If fontFamily.IsStyleAvailable(FontStyle.Regular) Then
                        ' フォント名を追加
                        _ListFont.Add(fontFamily)
                        _CbBx_Font.Items.Add(fontFamily.Name)
                    End If
                Next
                _CbBx_Font.SelectedText = "ＭＳ Ｐゴシック"
            Catch ex As Exception
                _LogOut(ex)
            End Try
        End Sub

        Friend Sub _MakFnt()
            Try
                ' Returns when no fonts are listed, when part of the combo text is highlighted,
                ' when nothing is selected, or when the index is past the end of _ListFont.
                If _ListFont Is Nothing OrElse _ListFont.Count < 1 OrElse _
                        _CbBx_Font.SelectedText <> "" OrElse _
                        _CbBx_Font.SelectedIndex = -1 OrElse _
                        _CbBx_Font.SelectedIndex >= _ListFont.Count Then Exit Sub
                ' The font is built from the combo text at _RqFntSiz points. Bold and italic are
                ' then OR'ed onto the style, so setting both flags gives Bold Or Italic.
                _RqFont = New Font(_CbBx_Font.Text, _RqFntSiz, FontStyle.Regular)
                If _RqBold = True Then _RqFont = New Font(_RqFont, _RqFont.Style Or FontStyle.Bold)
                If _RqIta = True Then _RqFont = New Font(_RqFont, _RqFont.Style Or FontStyle.Italic)
            Catch ex As Exception
                ' When creating the font fails, the error is logged and _RqFont keeps whatever was
                ' last assigned to it.
                _LogOut(ex)
            End Try
        End Sub

#End Region
   End Class
