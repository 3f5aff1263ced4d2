Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。 
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        '_UD_X1
        '
        Me._UD_X1.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_X1.Size = New System.Drawing.Size(50, 19)
        Me._UD_X1.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_X1.TabIndex = 1
        Me._UD_X1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_X1.ThousandsSeparator = False
        Me._UD_X1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_X1.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.NoUse
        '
        '_UD_Y1
        '
        Me._UD_Y1.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Y1.AllowKeyInput = True
        Me._UD_Y1.AutoIncrement = True
        Me._UD_Y1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_Y1.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Y1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_Y1.ContextMenuStrip = Me._CMS
        Me._UD_Y1.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.AllSelect
        Me._UD_Y1.DecimalPlaces = 0
        Me._UD_Y1.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_Y1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_Y1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Y1.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Y1.InputType = OzUD.OzUD.EnumInputType.Number
        Me._UD_Y1.InsertMode = True
        Me._UD_Y1.IntDate = CType(0, UInteger)
        Me._UD_Y1.IntTime = CType(0, UInteger)
        Me._UD_Y1.Location = New System.Drawing.Point(82, 13)
        Me._UD_Y1.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_Y1.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me._UD_Y1.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me._UD_Y1.Name = "_UD_Y1"
        Me._UD_Y1.PaddingZeroLength = 0
        Me._UD_Y1.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Y1.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_Y1.Size = New System.Drawing.Size(50, 19)
        Me._UD_Y1.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Y1.TabIndex = 2
        Me._UD_Y1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_Y1.ThousandsSeparator = False
        Me._UD_Y1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Y1.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.NoUse
        '
        '_L04
        '
        Me._L04.AutoSize = True
        Me._L04.Location = New System.Drawing.Point(8, 16)
        Me._L04.Name = "_L04"
        Me._L04.Size = New System.Drawing.Size(12, 12)
        Me._L04.TabIndex = 39
        Me._L04.Text = "X"
        '
        '_L05
        '
        Me._L05.AutoSize = True
        Me._L05.Location = New System.Drawing.Point(70, 16)
        Me._L05.Name = "_L05"
        Me._L05.Size = New System.Drawing.Size(12, 12)
        Me._L05.TabIndex = 20
        Me._L05.Text = "Y"
        '
        '_L06
        '
        Me._L06.AutoSize = True
        Me._L06.Location = New System.Drawing.Point(132, 16)
        Me._L06.Name = "_L06"
        Me._L06.Size = New System.Drawing.Size(14, 12)
        Me._L06.TabIndex = 49
        Me._L06.Text = "W"
        '
        '_L07
        '
        Me._L07.AutoSize = True
        Me._L07.Location = New System.Drawing.Point(196, 16)
        Me._L07.Name = "_L07"
        Me._L07.Size = New System.Drawing.Size(13, 12)
        Me._L07.TabIndex = 51
        Me._L07.Text = "H"
        '
        '_L08
        '
        Me._L08.AutoSize = True
        Me._L08.Location = New System.Drawing.Point(184, 39)
        Me._L08.Name = "_L08"
        Me._L08.Size = New System.Drawing.Size(41, 12)
        Me._L08.TabIndex = 66
        Me._L08.Text = "内径比"
        '
        '_L09
        '
        Me._L09.AutoSize = True
        Me._L09.Location = New System.Drawing.Point(81, 39)
        Me._L09.Name = "_L09"
        Me._L09.Size = New System.Drawing.Size(53, 12)
        Me._L09.TabIndex = 67
        Me._L09.Text = "回転角度"
        '
        '_GB_Clip2
        '
        Me._GB_Clip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GB_Clip2.Controls.Add(Me._CbBx_ClipType2)
        Me._GB_Clip2.Controls.Add(Me._ChkB_KeepAsp2)
        Me._GB_Clip2.Controls.Add(Me._UD_H2)
        Me._GB_Clip2.Controls.Add(Me._UD_InDia2)
        Me._GB_Clip2.Controls.Add(Me._UD_RotClip2)
        Me._GB_Clip2.Controls.Add(Me._UD_W2)
        Me._GB_Clip2.Controls.Add(Me._UD_X2)
        Me._GB_Clip2.Controls.Add(Me._UD_Y2)
        Me._GB_Clip2.Controls.Add(Me._L14)
        Me._GB_Clip2.Controls.Add(Me._L15)
        Me._GB_Clip2.Controls.Add(Me._L16)
        Me._GB_Clip2.Controls.Add(Me._L17)
        Me._GB_Clip2.Controls.Add(Me._L18)
        Me._GB_Clip2.Controls.Add(Me._L19)
        Me._GB_Clip2.Location = New System.Drawing.Point(345, 25)
        Me._GB_Clip2.Name = "_GB_Clip2"
        Me._GB_Clip2.Size = New System.Drawing.Size(331, 60)
        Me._GB_Clip2.TabIndex = 13
        Me._GB_Clip2.TabStop = False
        Me._GB_Clip2.Text = "クリッピング"
        '
        '_UD_H2
        '
        Me._UD_H2.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_H2.AllowKeyInput = True
        Me._UD_H2.AutoIncrement = True
        Me._UD_H2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_H2.BackColor = System.Drawing.SystemColors.Window
        Me._UD_H2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_H2.ContextMenuStrip = Me._CMS
        Me._UD_H2.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.AllSelect
        Me._UD_H2.DecimalPlaces = 0
        Me._UD_H2.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_H2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_H2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_H2.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_H2.InputType = OzUD.OzUD.EnumInputType.Number
        Me._UD_H2.InsertMode = True
        Me._UD_H2.IntDate = CType(0, UInteger)
        Me._UD_H2.IntTime = CType(0, UInteger)
        Me._UD_H2.Location = New System.Drawing.Point(209, 13)
        Me._UD_H2.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_H2.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me._UD_H2.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me._UD_H2.Name = "_UD_H2"
        Me._UD_H2.PaddingZeroLength = 0
        Me._UD_H2.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_H2.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_H2.Size = New System.Drawing.Size(50, 19)
        Me._UD_H2.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_H2.TabIndex = 4
        Me._UD_H2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_H2.ThousandsSeparator = False
        Me._UD_H2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_H2.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.NoUse
        '
        '_UD_InDia2
        '
        Me._UD_InDia2.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_InDia2.AllowKeyInput = True
        Me._UD_InDia2.AutoIncrement = True
        Me._UD_InDia2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_InDia2.BackColor = System.Drawing.SystemColors.Window
        Me._UD_InDia2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_InDia2.ContextMenuStrip = Me._CMS
        Me._UD_InDia2.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.AllSelect
        Me._UD_InDia2.DecimalPlaces = 0
        Me._UD_InDia2.Enabled = False
        Me._UD_InDia2.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_InDia2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_InDia2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_InDia2.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_InDia2.InputType = OzUD.OzUD.EnumInputType.Number
        Me._UD_InDia2.InsertMode = True
        Me._UD_InDia2.IntDate = CType(0, UInteger)
        Me._UD_InDia2.IntTime = CType(0, UInteger)
        Me._UD_InDia2.Location = New System.Drawing.Point(225, 36)
        Me._UD_InDia2.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_InDia2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me._UD_InDia2.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me._UD_InDia2.Name = "_UD_InDia2"
        Me._UD_InDia2.PaddingZeroLength = 0
        Me._UD_InDia2.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_InDia2.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_InDia2.Size = New System.Drawing.Size(50, 19)
        Me._UD_InDia2.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_InDia2.TabIndex = 12
        Me._UD_InDia2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_InDia2.ThousandsSeparator = False
        Me._UD_InDia2.Value = New Decimal(New Integer() {36, 0, 0, 0})
        Me._UD_InDia2.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.NoUse
        '
        '_UD_RotClip2
        '
        Me._UD_RotClip2.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_RotClip2.AllowKeyInput = True
        Me._UD_RotClip2.AutoIncrement = True
        Me._UD_RotClip2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_RotClip2.BackColor = System.Drawing.SystemColors.Window
        Me._UD_RotClip2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_RotClip2.ContextMenuStrip = Me._CMS
        Me._UD_RotClip2.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.AllSelect
        Me._UD_RotClip2.DecimalPlaces = 0
        Me._UD_RotClip2.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_RotClip2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_RotClip2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_RotClip2.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_RotClip2.InputType = OzUD.OzUD.EnumInputType.Number
        Me._UD_RotClip2.InsertMode = True
        Me._UD_RotClip2.IntDate = CType(0, UInteger)
        Me._UD_RotClip2.IntTime = CType(0, UInteger)
        Me._UD_RotClip2.Location = New System.Drawing.Point(134, 36)
        Me._UD_RotClip2.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_RotClip2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me._UD_RotClip2.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_RotClip2.Name = "_UD_RotClip2"
        Me._UD_RotClip2.PaddingZeroLength = 0
        Me._UD_RotClip2.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_RotClip2.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_RotClip2.Size = New System.Drawing.Size(50, 19)
        Me._UD_RotClip2.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_RotClip2.TabIndex = 11
        Me._UD_RotClip2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_RotClip2.ThousandsSeparator = False
        Me._TT.SetToolTip(Me._UD_RotClip2, "回転角度")
        Me._UD_RotClip2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_RotClip2.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.NoUse
        '
        '_UD_W2
        '
        Me._UD_W2.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_W2.AllowKeyInput = True
        Me._UD_W2.AutoIncrement = True
        Me._UD_W2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_W2.BackColor = System.Drawing.SystemColors.Window
        Me._UD_W2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_W2.ContextMenuStrip = Me._CMS
        Me._UD_W2.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.AllSelect
        Me._UD_W2.DecimalPlaces = 0
        Me._UD_W2.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_W2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_W2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_W2.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_W2.InputType = OzUD.OzUD.EnumInputType.Number
        Me._UD_W2.InsertMode = True
        Me._UD_W2.IntDate = CType(0, UInteger)
        Me._UD_W2.IntTime = CType(0, UInteger)
        Me._UD_W2.Location = New System.Drawing.Point(146, 13)
        Me._UD_W2.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_W2.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me._UD_W2.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me._UD_W2.Name = "_UD_W2"
        Me._UD_W2.PaddingZeroLength = 0
        Me._UD_W2.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_W2.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_W2.Size = New System.Drawing.Size(50, 19)
        Me._UD_W2.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_W2.TabIndex = 3
        Me._UD_W2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_W2.ThousandsSeparator = False
        Me._UD_W2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_W2.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.NoUse
        '
        '_UD_X2
        '
        Me._UD_X2.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_X2.AllowKeyInput = True
        Me._UD_X2.AutoIncrement = True
        Me._UD_X2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_X2.BackColor = System.Drawing.SystemColors.Window
        Me._UD_X2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_X2.ContextMenuStrip = Me._CMS
        Me._UD_X2.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.AllSelect
        Me._UD_X2.DecimalPlaces = 0
        Me._UD_X2.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_X2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_X2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_X2.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_X2.InputType = OzUD.OzUD.EnumInputType.Number
        Me._UD_X2.InsertMode = True
        Me._UD_X2.IntDate = CType(0, UInteger)
        Me._UD_X2.IntTime = CType(0, UInteger)
        Me._UD_X2.Location = New System.Drawing.Point(20, 13)
        Me._UD_X2.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_X2.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me._UD_X2.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me._UD_X2.Name = "_UD_X2"
        Me._UD_X2.PaddingZeroLength = 0
        Me._UD_X2.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_X2.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_X2.Size = New System.Drawing.Size(50, 19)
        Me._UD_X2.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_X2.TabIndex = 1
        Me._UD_X2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_X2.ThousandsSeparator = False
        Me._UD_X2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_X2.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.NoUse
        '
        '_UD_Y2
        '
        Me._UD_Y2.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Y2.AllowKeyInput = True
        Me._UD_Y2.AutoIncrement = True
        Me._UD_Y2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_Y2.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Y2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_Y2.ContextMenuStrip = Me._CMS
        Me._UD_Y2.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.AllSelect
        Me._UD_Y2.DecimalPlaces = 0
        Me._UD_Y2.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_Y2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_Y2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Y2.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Y2.InputType = OzUD.OzUD.EnumInputType.Number
        Me._UD_Y2.InsertMode = True
        Me._UD_Y2.IntDate = CType(0, UInteger)
        Me._UD_Y2.IntTime = CType(0, UInteger)
        Me._UD_Y2.Location = New System.Drawing.Point(82, 13)
        Me._UD_Y2.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_Y2.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me._UD_Y2.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me._UD_Y2.Name = "_UD_Y2"
        Me._UD_Y2.PaddingZeroLength = 0
        Me._UD_Y2.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Y2.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_Y2.Size = New System.Drawing.Size(50, 19)
        Me._UD_Y2.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Y2.TabIndex = 2
        Me._UD_Y2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_Y2.ThousandsSeparator = False
        Me._UD_Y2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Y2.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.NoUse
        '
        '_L14
        '
        Me._L14.AutoSize = True
        Me._L14.Location = New System.Drawing.Point(8, 16)
        Me._L14.Name = "_L14"
        Me._L14.Size = New System.Drawing.Size(12, 12)
        Me._L14.TabIndex = 57
        Me._L14.Text = "X"
        '
        '_L15
        '
        Me._L15.AutoSize = True
        Me._L15.Location = New System.Drawing.Point(70, 16)
        Me._L15.Name = "_L15"
        Me._L15.Size = New System.Drawing.Size(12, 12)
        Me._L15.TabIndex = 56
        Me._L15.Text = "Y"
        '
        '_L16
        '
        Me._L16.AutoSize = True
        Me._L16.Location = New System.Drawing.Point(132, 16)
        Me._L16.Name = "_L16"
        Me._L16.Size = New System.Drawing.Size(14, 12)
        Me._L16.TabIndex = 58
        Me._L16.Text = "W"
        '
        '_L17
        '
        Me._L17.AutoSize = True
        Me._L17.Location = New System.Drawing.Point(196, 16)
        Me._L17.Name = "_L17"
        Me._L17.Size = New System.Drawing.Size(13, 12)
        Me._L17.TabIndex = 59
        Me._L17.Text = "H"
        '
        '_L18
        '
        Me._L18.AutoSize = True
        Me._L18.Location = New System.Drawing.Point(184, 39)
        Me._L18.Name = "_L18"
        Me._L18.Size = New System.Drawing.Size(41, 12)
        Me._L18.TabIndex = 62
        Me._L18.Text = "内径比"
        '
        '_L19
        '
        Me._L19.AutoSize = True
        Me._L19.Location = New System.Drawing.Point(81, 39)
        Me._L19.Name = "_L19"
        Me._L19.Size = New System.Drawing.Size(53, 12)
        Me._L19.TabIndex = 63
        Me._L19.Text = "回転角度"
        '
        '_L02
        '
        Me._L02.AutoSize = True
        Me._L02.Location = New System.Drawing.Point(188, 31)
        Me._L02.Name = "_L02"
        Me._L02.Size = New System.Drawing.Size(51, 12)
        Me._L02.TabIndex = 40
        Me._L02.Text = "オリジナル"
        '
        '_L03
        '
        Me._L03.AutoSize = True
        Me._L03.Location = New System.Drawing.Point(210, 53)
        Me._L03.Name = "_L03"
        Me._L03.Size = New System.Drawing.Size(29, 12)
        Me._L03.TabIndex = 41
        Me._L03.Text = "表示"
        '
        '_L12
        '
        Me._L12.AutoSize = True
        Me._L12.Location = New System.Drawing.Point(188, 31)
        Me._L12.Name = "_L12"
        Me._L12.Size = New System.Drawing.Size(51, 12)
        Me._L12.TabIndex = 26
        Me._L12.Text = "オリジナル"
        '
        '_L13
        '
        Me._L13.AutoSize = True
        Me._L13.Location = New System.Drawing.Point(210, 53)
        Me._L13.Name = "_L13"
        Me._L13.Size = New System.Drawing.Size(29, 12)
        Me._L13.TabIndex = 42
        Me._L13.Text = "表示"
        '
        '_L21
        '
        Me._L21.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._L21.AutoSize = True
        Me._L21.Location = New System.Drawing.Point(409, 9)
        Me._L21.Name = "_L21"
        Me._L21.Size = New System.Drawing.Size(29, 12)
        Me._L21.TabIndex = 43
        Me._L21.Text = "形式"
        '
        '_L22
        '
        Me._L22.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._L22.AutoSize = True
        Me._L22.Location = New System.Drawing.Point(525, 9)
        Me._L22.Name = "_L22"
        Me._L22.Size = New System.Drawing.Size(42, 12)
        Me._L22.TabIndex = 55
        Me._L22.Text = "出力 W"
        '
        '_L23
        '
        Me._L23.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._L23.AutoSize = True
        Me._L23.Location = New System.Drawing.Point(625, 9)
        Me._L23.Name = "_L23"
        Me._L23.Size = New System.Drawing.Size(13, 12)
        Me._L23.TabIndex = 27
        Me._L23.Text = "H"
        '
        '_L24
        '
        Me._L24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._L24.AutoSize = True
        Me._L24.Location = New System.Drawing.Point(699, 9)
        Me._L24.Name = "_L24"
        Me._L24.Size = New System.Drawing.Size(29, 12)
        Me._L24.TabIndex = 42
        Me._L24.Text = "品質"
        '
        '_L50
        '
        Me._L50.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._L50.AutoSize = True
        Me._L50.Location = New System.Drawing.Point(571, 6)
        Me._L50.Name = "_L50"
        Me._L50.Size = New System.Drawing.Size(34, 12)
        Me._L50.TabIndex = 6
        Me._L50.Text = "サイズ"
        '
        '_L51
        '
        Me._L51.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._L51.AutoSize = True
        Me._L51.Location = New System.Drawing.Point(559, 27)
        Me._L51.Name = "_L51"
        Me._L51.Size = New System.Drawing.Size(47, 12)
        Me._L51.TabIndex = 10
        Me._L51.Text = "縁の太さ"
        '
        '_L52
        '
        Me._L52.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._L52.AutoSize = True
        Me._L52.Location = New System.Drawing.Point(554, 67)
        Me._L52.Name = "_L52"
        Me._L52.Size = New System.Drawing.Size(53, 12)
        Me._L52.TabIndex = 8
        Me._L52.Text = "不透明度"
        '
        '_L53
        '
        Me._L53.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._L53.AutoSize = True
        Me._L53.Location = New System.Drawing.Point(578, 47)
        Me._L53.Name = "_L53"
        Me._L53.Size = New System.Drawing.Size(29, 12)
        Me._L53.TabIndex = 12
        Me._L53.Text = "角度"
        '
        '_L54
        '
        Me._L54.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._L54.AutoSize = True
        Me._L54.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L54.Location = New System.Drawing.Point(497, 55)
        Me._L54.Name = "_L54"
        Me._L54.Size = New System.Drawing.Size(62, 11)
        Me._L54.TabIndex = 17
        Me._L54.Text = "グラデーション"
        '
        '_PB1
        '
        Me._PB1.AllowDrop = True
        Me._PB1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._PB1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._PB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PB1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._PB1.Location = New System.Drawing.Point(0, 0)
        Me._PB1.Name = "_PB1"
        Me._PB1.OzAlignBottom = False
        Me._PB1.OzAlignHightCenter = True
        Me._PB1.OzAlignLeft = False
        Me._PB1.OzAlignRight = False
        Me._PB1.OzAlignTop = False
        Me._PB1.OzAlignWidthCenter = True
        Me._PB1.OzAllowClear = False
        Me._PB1.OzAllowCopyClipBoard = False
        Me._PB1.OzAllowKeyMove = False
        Me._PB1.OzAllowMenu = False
        Me._PB1.OzAllowOuterDrag = False
        Me._PB1.OzAllowPaste = False
        Me._PB1.OzAllowReset = False
        Me._PB1.OzAllowSelect = True
        Me._PB1.OzAllowWheel = False
        Me._PB1.OzAllowZip = True
        Me._PB1.OzAlpha = 1.0!
        Me._PB1.OzAspectRatio = 0.0!
        Me._PB1.OzCommentColor = System.Drawing.Color.Black
        Me._PB1.OzCommentFont = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me._PB1.OzCommentText = ""
        Me._PB1.OzCurrentScale = 1.0!
        Me._PB1.OzDisplayRectangle = New System.Drawing.Rectangle(0, 0, 100, 50)
        Me._PB1.OzDotLine = True
        Me._PB1.OzDragOuter = False
        Me._PB1.OzEnableComment = False
        Me._PB1.OzEnableTooltip = False
        Me._PB1.OzFlipHorizontal = False
        Me._PB1.OzFlipVertical = False
        Me._PB1.OzGripHandleColor = System.Drawing.Color.Red
        Me._PB1.OzImageFile = ""
        Me._PB1.OzInnerFit = False
        Me._PB1.OzMaximumHeight = 0
        Me._PB1.OzMaximumWidth = 0
        Me._PB1.OzMinimumHeight = 0
        Me._PB1.OzMinimumWidth = 0
        Me._PB1.OzNormalDrop = True
        Me._PB1.OzOuterFit = True
        Me._PB1.OzRotateLeft = False
        Me._PB1.OzRotateRight = False
        Me._PB1.OzSelectedRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me._PB1.OzSelectedRectangleColor = System.Drawing.Color.Yellow
        Me._PB1.OzSelectedRectangleWidth = 1
        Me._PB1.OzSrcBitmap = Nothing
        Me._PB1.Size = New System.Drawing.Size(629, 433)
        Me._PB1.TabIndex = 35
        Me._PB1.TabStop = False
        '
        '_PB2
        '
        Me._PB2.AllowDrop = True
        Me._PB2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PB2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._PB2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PB2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._PB2.Location = New System.Drawing.Point(0, 0)
        Me._PB2.Name = "_PB2"
        Me._PB2.OzAlignBottom = False
        Me._PB2.OzAlignHightCenter = True
        Me._PB2.OzAlignLeft = False
        Me._PB2.OzAlignRight = False
        Me._PB2.OzAlignTop = False
        Me._PB2.OzAlignWidthCenter = True
        Me._PB2.OzAllowClear = False
        Me._PB2.OzAllowCopyClipBoard = False
        Me._PB2.OzAllowKeyMove = False
        Me._PB2.OzAllowMenu = False
        Me._PB2.OzAllowOuterDrag = False
        Me._PB2.OzAllowPaste = False
        Me._PB2.OzAllowReset = False
        Me._PB2.OzAllowSelect = True
        Me._PB2.OzAllowWheel = False
        Me._PB2.OzAllowZip = True
        Me._PB2.OzAlpha = 1.0!
        Me._PB2.OzAspectRatio = 0.0!
        Me._PB2.OzCommentColor = System.Drawing.Color.Black
        Me._PB2.OzCommentFont = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me._PB2.OzCommentText = ""
        Me._PB2.OzCurrentScale = 1.0!
        Me._PB2.OzDisplayRectangle = New System.Drawing.Rectangle(0, 0, 100, 50)
        Me._PB2.OzDotLine = True
        Me._PB2.OzDragOuter = False
        Me._PB2.OzEnableComment = False
        Me._PB2.OzEnableTooltip = False
        Me._PB2.OzFlipHorizontal = False
        Me._PB2.OzFlipVertical = False
        Me._PB2.OzGripHandleColor = System.Drawing.Color.Red
        Me._PB2.OzImageFile = ""
        Me._PB2.OzInnerFit = False
        Me._PB2.OzMaximumHeight = 0
        Me._PB2.OzMaximumWidth = 0
        Me._PB2.OzMinimumHeight = 0
        Me._PB2.OzMinimumWidth = 0
        Me._PB2.OzNormalDrop = True
        Me._PB2.OzOuterFit = True
        Me._PB2.OzRotateLeft = False
        Me._PB2.OzRotateRight = False
        Me._PB2.OzSelectedRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me._PB2.OzSelectedRectangleColor = System.Drawing.Color.Yellow
        Me._PB2.OzSelectedRectangleWidth = 1
        Me._PB2.OzSrcBitmap = Nothing
        Me._PB2.Size = New System.Drawing.Size(629, 433)
        Me._PB2.TabIndex = 36
        Me._PB2.TabStop = False
        Me._PB2.Visible = False
        '
        '_PB3
        '
        Me._PB3.AllowDrop = True
        Me._PB3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PB3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._PB3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PB3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._PB3.Location = New System.Drawing.Point(0, 0)
        Me._PB3.Name = "_PB3"
        Me._PB3.OzAlignBottom = False
        Me._PB3.OzAlignHightCenter = True
        Me._PB3.OzAlignLeft = False
        Me._PB3.OzAlignRight = False
        Me._PB3.OzAlignTop = False
        Me._PB3.OzAlignWidthCenter = True
        Me._PB3.OzAllowClear = False
        Me._PB3.OzAllowCopyClipBoard = False
        Me._PB3.OzAllowKeyMove = False
        Me._PB3.OzAllowMenu = False
        Me._PB3.OzAllowOuterDrag = False
        Me._PB3.OzAllowPaste = False
        Me._PB3.OzAllowReset = False
        Me._PB3.OzAllowSelect = True
        Me._PB3.OzAllowWheel = False
        Me._PB3.OzAllowZip = False
        Me._PB3.OzAlpha = 1.0!
        Me._PB3.OzAspectRatio = 0.0!
        Me._PB3.OzCommentColor = System.Drawing.Color.Black
        Me._PB3.OzCommentFont = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me._PB3.OzCommentText = ""
        Me._PB3.OzCurrentScale = 1.0!
        Me._PB3.OzDisplayRectangle = New System.Drawing.Rectangle(0, 0, 100, 50)
        Me._PB3.OzDotLine = True
        Me._PB3.OzDragOuter = False
        Me._PB3.OzEnableComment = False
        Me._PB3.OzEnableTooltip = False
        Me._PB3.OzFlipHorizontal = False
        Me._PB3.OzFlipVertical = False
        Me._PB3.OzGripHandleColor = System.Drawing.Color.Red
        Me._PB3.OzImageFile = ""
        Me._PB3.OzInnerFit = False
        Me._PB3.OzMaximumHeight = 0
        Me._PB3.OzMaximumWidth = 0
        Me._PB3.OzMinimumHeight = 0
        Me._PB3.OzMinimumWidth = 0
        Me._PB3.OzNormalDrop = True
        Me._PB3.OzOuterFit = True
        Me._PB3.OzRotateLeft = False
        Me._PB3.OzRotateRight = False
        Me._PB3.OzSelectedRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me._PB3.OzSelectedRectangleColor = System.Drawing.Color.Yellow
        Me._PB3.OzSelectedRectangleWidth = 1
        Me._PB3.OzSrcBitmap = Nothing
        Me._PB3.Size = New System.Drawing.Size(629, 433)
        Me._PB3.TabIndex = 36
        Me._PB3.TabStop = False
        Me._PB3.Visible = False
        '
        '_PB4
        '
        Me._PB4.AllowDrop = True
        Me._PB4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._PB4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._PB4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PB4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._PB4.Location = New System.Drawing.Point(0, 0)
        Me._PB4.Name = "_PB4"
        Me._PB4.OzAlignBottom = False
        Me._PB4.OzAlignHightCenter = True
        Me._PB4.OzAlignLeft = False
        Me._PB4.OzAlignRight = False
        Me._PB4.OzAlignTop = False
        Me._PB4.OzAlignWidthCenter = True
        Me._PB4.OzAllowClear = False
        Me._PB4.OzAllowCopyClipBoard = False
        Me._PB4.OzAllowKeyMove = False
        Me._PB4.OzAllowMenu = False
        Me._PB4.OzAllowOuterDrag = False
        Me._PB4.OzAllowPaste = False
        Me._PB4.OzAllowReset = False
        Me._PB4.OzAllowSelect = False
        Me._PB4.OzAllowWheel = False
        Me._PB4.OzAllowZip = False
        Me._PB4.OzAlpha = 1.0!
        Me._PB4.OzAspectRatio = 0.0!
        Me._PB4.OzCommentColor = System.Drawing.Color.Black
        Me._PB4.OzCommentFont = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me._PB4.OzCommentText = ""
        Me._PB4.OzCurrentScale = 1.0!
        Me._PB4.OzDisplayRectangle = New System.Drawing.Rectangle(0, 0, 100, 50)
        Me._PB4.OzDotLine = True
        Me._PB4.OzDragOuter = False
        Me._PB4.OzEnableComment = False
        Me._PB4.OzEnableTooltip = False
        Me._PB4.OzFlipHorizontal = False
        Me._PB4.OzFlipVertical = False
        Me._PB4.OzGripHandleColor = System.Drawing.Color.Red
        Me._PB4.OzImageFile = ""
        Me._PB4.OzInnerFit = False
        Me._PB4.OzMaximumHeight = 0
        Me._PB4.OzMaximumWidth = 0
        Me._PB4.OzMinimumHeight = 0
        Me._PB4.OzMinimumWidth = 0
        Me._PB4.OzNormalDrop = True
        Me._PB4.OzOuterFit = True
        Me._PB4.OzRotateLeft = False
        Me._PB4.OzRotateRight = False
        Me._PB4.OzSelectedRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me._PB4.OzSelectedRectangleColor = System.Drawing.Color.Yellow
        Me._PB4.OzSelectedRectangleWidth = 1
        Me._PB4.OzSrcBitmap = Nothing
        Me._PB4.Size = New System.Drawing.Size(629, 433)
        Me._PB4.TabIndex = 37
        Me._PB4.TabStop = False
        Me._PB4.Visible = False
        '
        '_Prg
        '
        Me._Prg.ForeColor = System.Drawing.Color.Green
        Me._Prg.Name = "_Prg"
        Me._Prg.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me._Prg.Size = New System.Drawing.Size(100, 16)
        Me._Prg.Step = 1
        Me._Prg.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        '_P_Base
        '
        Me._P_Base.AutoScroll = True
        Me._P_Base.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._P_Base.Controls.Add(Me._PB1)
        Me._P_Base.Controls.Add(Me._PB2)
        Me._P_Base.Controls.Add(Me._PB3)
        Me._P_Base.Controls.Add(Me._PB4)
        Me._P_Base.Dock = System.Windows.Forms.DockStyle.Fill
        Me._P_Base.Location = New System.Drawing.Point(0, 0)
        Me._P_Base.Name = "_P_Base"
        Me._P_Base.Size = New System.Drawing.Size(629, 433)
        Me._P_Base.TabIndex = 38
        '
        '_SC1
        '
        Me._SC1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SC1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me._SC1.IsSplitterFixed = True
        Me._SC1.Location = New System.Drawing.Point(0, 0)
        Me._SC1.Name = "_SC1"
        Me._SC1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        '_SC1.Panel1
        '
        Me._SC1.Panel1.Controls.Add(Me._SC2)
        Me._SC1.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        '_SC1.Panel2
        '
        Me._SC1.Panel2.Controls.Add(Me._TC)
        Me._SC1.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SC1.Size = New System.Drawing.Size(788, 547)
        Me._SC1.SplitterDistance = 433
        Me._SC1.SplitterWidth = 1
        Me._SC1.TabIndex = 42
        '
        '_SC2
        '
        Me._SC2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SC2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me._SC2.IsSplitterFixed = True
        Me._SC2.Location = New System.Drawing.Point(0, 0)
        Me._SC2.Name = "_SC2"
        '
        '_SC2.Panel1
        '
        Me._SC2.Panel1.Controls.Add(Me._SC3)
        Me._SC2.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        '_SC2.Panel2
        '
        Me._SC2.Panel2.Controls.Add(Me._P_Base)
        Me._SC2.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SC2.Size = New System.Drawing.Size(788, 433)
        Me._SC2.SplitterDistance = 158
        Me._SC2.SplitterWidth = 1
        Me._SC2.TabIndex = 0
        '
        '_SC3
        '
        Me._SC3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SC3.Location = New System.Drawing.Point(0, 0)
        Me._SC3.Name = "_SC3"
        Me._SC3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        '_SC3.Panel1
        '
        Me._SC3.Panel1.Controls.Add(Me._DirTV)
        Me._SC3.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        '_SC3.Panel2
        '
        Me._SC3.Panel2.Controls.Add(Me._FileLV)
        Me._SC3.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SC3.Size = New System.Drawing.Size(158, 433)
        Me._SC3.SplitterDistance = 207
        Me._SC3.TabIndex = 0
        '
        '_TC
        '
        Me._TC.Controls.Add(Me._TP1)
        Me._TC.Controls.Add(Me._TP2)
        Me._TC.Controls.Add(Me._TP3)
        Me._TC.Controls.Add(Me._TP4)
        Me._TC.Dock = System.Windows.Forms.DockStyle.Fill
        Me._TC.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me._TC.Location = New System.Drawing.Point(0, 0)
        Me._TC.Name = "_TC"
        Me._TC.SelectedIndex = 0
        Me._TC.Size = New System.Drawing.Size(788, 113)
        Me._TC.TabIndex = 0
        Me._TT.SetToolTip(Me._TC, "画像の移動")
        '
        '_TP1
        '
        Me._TP1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TP1.Controls.Add(Me._B_End1)
        Me._TP1.Controls.Add(Me._B_ModCol1)
        Me._TP1.Controls.Add(Me._CbBx_ColType1)
        Me._TP1.Controls.Add(Me._CbBx_Src1)
        Me._TP1.Controls.Add(Me._ChkB_UseColMod1)
        Me._TP1.Controls.Add(Me._TB_DspSize1)
        Me._TP1.Controls.Add(Me._TB_File1)
        Me._TP1.Controls.Add(Me._TB_OrgSize1)
        Me._TP1.Controls.Add(Me._GB_RotImg1)
        Me._TP1.Controls.Add(Me._GB_Clip1)
        Me._TP1.Controls.Add(Me._L02)
        Me._TP1.Controls.Add(Me._L03)
        Me._TP1.Location = New System.Drawing.Point(4, 22)
        Me._TP1.Name = "_TP1"
        Me._TP1.Padding = New System.Windows.Forms.Padding(3)
        Me._TP1.Size = New System.Drawing.Size(780, 87)
        Me._TP1.TabIndex = 0
        Me._TP1.Text = "画像1"
        Me._TP1.UseVisualStyleBackColor = True
        '
        '_TB_DspSize1
        '
        Me._TB_DspSize1.BackColor = System.Drawing.Color.White
        Me._TB_DspSize1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._TB_DspSize1.Location = New System.Drawing.Point(239, 50)
        Me._TB_DspSize1.Name = "_TB_DspSize1"
        Me._TB_DspSize1.ReadOnly = True
        Me._TB_DspSize1.Size = New System.Drawing.Size(100, 19)
        Me._TB_DspSize1.TabIndex = 12
        Me._TB_DspSize1.TabStop = False
        Me._TB_DspSize1.Text = "W：0×H：0"
        Me._TB_DspSize1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._TT.SetToolTip(Me._TB_DspSize1, "表示するサイズ1")
        '
        '_TB_File1
        '
        Me._TB_File1.AllowDrop = True
        Me._TB_File1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._TB_File1.BackColor = System.Drawing.Color.White
        Me._TB_File1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TB_File1.Location = New System.Drawing.Point(81, 4)
        Me._TB_File1.Name = "_TB_File1"
        Me._TB_File1.Size = New System.Drawing.Size(492, 19)
        Me._TB_File1.TabIndex = 2
        Me._TB_File1.Tag = ""
        '
        '_TB_OrgSize1
        '
        Me._TB_OrgSize1.BackColor = System.Drawing.Color.White
        Me._TB_OrgSize1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._TB_OrgSize1.Location = New System.Drawing.Point(239, 28)
        Me._TB_OrgSize1.Name = "_TB_OrgSize1"
        Me._TB_OrgSize1.ReadOnly = True
        Me._TB_OrgSize1.Size = New System.Drawing.Size(100, 19)
        Me._TB_OrgSize1.TabIndex = 11
        Me._TB_OrgSize1.TabStop = False
        Me._TB_OrgSize1.Text = "W：0×H：0"
        Me._TB_OrgSize1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._TT.SetToolTip(Me._TB_OrgSize1, "元のサイズ1")
        '
        '_TP2
        '
        Me._TP2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._TP2.Controls.Add(Me._B_End2)
        Me._TP2.Controls.Add(Me._B_ModCol2)
        Me._TP2.Controls.Add(Me._CbBx_ColType2)
        Me._TP2.Controls.Add(Me._CbBx_Src2)
        Me._TP2.Controls.Add(Me._ChkB_UseColMod2)
        Me._TP2.Controls.Add(Me._TB_DspSize2)
        Me._TP2.Controls.Add(Me._TB_File2)
        Me._TP2.Controls.Add(Me._TB_OrgSize2)
        Me._TP2.Controls.Add(Me._GB_RotImg2)
        Me._TP2.Controls.Add(Me._GB_Clip2)
        Me._TP2.Controls.Add(Me._L12)
        Me._TP2.Controls.Add(Me._L13)
        Me._TP2.Location = New System.Drawing.Point(4, 22)
        Me._TP2.Name = "_TP2"
        Me._TP2.Padding = New System.Windows.Forms.Padding(3)
        Me._TP2.Size = New System.Drawing.Size(780, 87)
        Me._TP2.TabIndex = 1
        Me._TP2.Text = "画像2"
        Me._TP2.UseVisualStyleBackColor = True
        '
        '_TB_DspSize2
        '
        Me._TB_DspSize2.BackColor = System.Drawing.Color.White
        Me._TB_DspSize2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._TB_DspSize2.Location = New System.Drawing.Point(239, 50)
        Me._TB_DspSize2.Name = "_TB_DspSize2"
        Me._TB_DspSize2.ReadOnly = True
        Me._TB_DspSize2.Size = New System.Drawing.Size(100, 19)
        Me._TB_DspSize2.TabIndex = 12
        Me._TB_DspSize2.TabStop = False
        Me._TB_DspSize2.Text = "W：0×H：0"
        Me._TB_DspSize2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._TT.SetToolTip(Me._TB_DspSize2, "表示するサイズ2")
        '
        '_TB_File2
        '
        Me._TB_File2.AllowDrop = True
        Me._TB_File2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._TB_File2.BackColor = System.Drawing.Color.White
        Me._TB_File2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TB_File2.Location = New System.Drawing.Point(81, 4)
        Me._TB_File2.Name = "_TB_File2"
        Me._TB_File2.Size = New System.Drawing.Size(492, 19)
        Me._TB_File2.TabIndex = 2
        Me._TB_File2.Tag = ""
        '
        '_TB_OrgSize2
        '
        Me._TB_OrgSize2.BackColor = System.Drawing.Color.White
        Me._TB_OrgSize2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._TB_OrgSize2.Location = New System.Drawing.Point(239, 28)
    End Sub
End Class
