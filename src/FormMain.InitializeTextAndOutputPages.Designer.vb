Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        '
        '_TB_OrgSize2
        '
        _TB_OrgSize2.Name = "_TB_OrgSize2"
        _TB_OrgSize2.ReadOnly = True
        _TB_OrgSize2.Size = New System.Drawing.Size(100, 19)
        _TB_OrgSize2.TabIndex = 11
        _TB_OrgSize2.TabStop = False
        _TB_OrgSize2.Text = "W：0×H：0"
        _TB_OrgSize2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        _TT.SetToolTip(_TB_OrgSize2, "元のサイズ2")
        '
        '_TP3
        '
        _TP3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        _TP3.Controls.Add(Me._B_Aply)
        _TP3.Controls.Add(Me._B_BoxCol)
        _TP3.Controls.Add(Me._B_EdgCol)
        _TP3.Controls.Add(Me._B_End3)
        _TP3.Controls.Add(Me._B_FntCol1)
        _TP3.Controls.Add(Me._B_FntCol2)
        _TP3.Controls.Add(Me._B_BackCol3)
        _TP3.Controls.Add(Me._CbBx_Align)
        _TP3.Controls.Add(Me._CbBx_DrawType)
        _TP3.Controls.Add(Me._CbBx_Font)
        _TP3.Controls.Add(Me._CbBx_Grad)
        _TP3.Controls.Add(Me._TB_RqStr)
        _TP3.Controls.Add(Me._UD_EdgWid)
        _TP3.Controls.Add(Me._UD_Opa3)
        _TP3.Controls.Add(Me._UD_FontSize)
        _TP3.Controls.Add(Me._UD_RotDeg3)
        _TP3.Controls.Add(Me._GB_Style)
        _TP3.Controls.Add(Me._L50)
        _TP3.Controls.Add(Me._L51)
        _TP3.Controls.Add(Me._L52)
        _TP3.Controls.Add(Me._L53)
        _TP3.Controls.Add(Me._L54)
        _TP3.Location = New System.Drawing.Point(4, 22)
        _TP3.Name = "_TP3"
        _TP3.Size = New System.Drawing.Size(780, 87)
        _TP3.TabIndex = 3
        _TP3.Tag = "0"
        _TP3.Text = "文字"
        _TP3.UseVisualStyleBackColor = True
        '
        '_B_Aply
        '
        Me._B_Aply.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Aply.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._B_Aply.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Aply.ForeColor = System.Drawing.Color.Black
        Me._B_Aply.Location = New System.Drawing.Point(266, 9)
        Me._B_Aply.Name = "_B_Aply"
        Me._B_Aply.Size = New System.Drawing.Size(27, 77)
        Me._B_Aply.TabIndex = 1
        Me._B_Aply.Text = "文字を表示"
        Me._B_Aply.UseVisualStyleBackColor = False
        '
        '_TB_RqStr
        '
        Me._TB_RqStr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._TB_RqStr.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._TB_RqStr.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TB_RqStr.HideSelection = False
        Me._TB_RqStr.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me._TB_RqStr.Location = New System.Drawing.Point(3, 5)
        Me._TB_RqStr.Multiline = True
        Me._TB_RqStr.Name = "_TB_RqStr"
        Me._TB_RqStr.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me._TB_RqStr.Size = New System.Drawing.Size(260, 81)
        Me._TB_RqStr.TabIndex = 0
        '
        '_UD_EdgWid
        '
        Me._UD_EdgWid.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_EdgWid.AllowKeyInput = True
        Me._UD_EdgWid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._UD_EdgWid.AutoIncrement = True
        Me._UD_EdgWid.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_EdgWid.BackColor = System.Drawing.SystemColors.Window
        Me._UD_EdgWid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_EdgWid.ContextMenuStrip = Me._CMS
        Me._UD_EdgWid.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.None
        Me._UD_EdgWid.DecimalPlaces = 0
        Me._UD_EdgWid.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_EdgWid.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_EdgWid.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_EdgWid.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_EdgWid.InputType = OzUD.OzUD.EnumInputType.RoR
        Me._UD_EdgWid.InsertMode = True
        Me._UD_EdgWid.IntDate = 0
        Me._UD_EdgWid.IntTime = 0
        Me._UD_EdgWid.Location = New System.Drawing.Point(608, 22)
        Me._UD_EdgWid.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_EdgWid.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me._UD_EdgWid.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_EdgWid.Name = "_UD_EdgWid"
        Me._UD_EdgWid.PaddingZeroLength = 0
        Me._UD_EdgWid.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_EdgWid.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_EdgWid.Size = New System.Drawing.Size(54, 20)
        Me._UD_EdgWid.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_EdgWid.TabIndex = 11
        Me._UD_EdgWid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_EdgWid.ThousandsSeparator = False
        Me._UD_EdgWid.Value = New Decimal(New Integer() {3, 0, 0, 0})
        Me._UD_EdgWid.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.None
        '
        '_UD_Opa3
        '
        Me._UD_Opa3.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Opa3.AllowKeyInput = True
        Me._UD_Opa3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._UD_Opa3.AutoIncrement = True
        Me._UD_Opa3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_Opa3.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Opa3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_Opa3.ContextMenuStrip = Me._CMS
        Me._UD_Opa3.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.None
        Me._UD_Opa3.DecimalPlaces = 0
        Me._UD_Opa3.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_Opa3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_Opa3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Opa3.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Opa3.InputType = OzUD.OzUD.EnumInputType.RoR
        Me._UD_Opa3.InsertMode = True
        Me._UD_Opa3.IntDate = 0
        Me._UD_Opa3.IntTime = 0
        Me._UD_Opa3.Location = New System.Drawing.Point(609, 63)
        Me._UD_Opa3.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_Opa3.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me._UD_Opa3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Opa3.Name = "_UD_Opa3"
        Me._UD_Opa3.PaddingZeroLength = 0
        Me._UD_Opa3.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Opa3.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_Opa3.Size = New System.Drawing.Size(54, 20)
        Me._UD_Opa3.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Opa3.TabIndex = 13
        Me._UD_Opa3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_Opa3.ThousandsSeparator = False
        Me._UD_Opa3.Value = New Decimal(New Integer() {100, 0, 0, 0})
        Me._UD_Opa3.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.None
        '
        '_UD_FontSize
        '
        Me._UD_FontSize.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_FontSize.AllowKeyInput = True
        Me._UD_FontSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._UD_FontSize.AutoIncrement = True
        Me._UD_FontSize.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_FontSize.BackColor = System.Drawing.SystemColors.Window
        Me._UD_FontSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_FontSize.ContextMenuStrip = Me._CMS
        Me._UD_FontSize.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.None
        Me._UD_FontSize.DecimalPlaces = 0
        Me._UD_FontSize.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_FontSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_FontSize.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_FontSize.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_FontSize.InputType = OzUD.OzUD.EnumInputType.RoR
        Me._UD_FontSize.InsertMode = True
        Me._UD_FontSize.IntDate = 0
        Me._UD_FontSize.IntTime = 0
        Me._UD_FontSize.Location = New System.Drawing.Point(607, 2)
        Me._UD_FontSize.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_FontSize.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me._UD_FontSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_FontSize.Name = "_UD_FontSize"
        Me._UD_FontSize.PaddingZeroLength = 0
        Me._UD_FontSize.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_FontSize.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_FontSize.Size = New System.Drawing.Size(54, 20)
        Me._UD_FontSize.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_FontSize.TabIndex = 10
        Me._UD_FontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_FontSize.ThousandsSeparator = False
        Me._UD_FontSize.Value = New Decimal(New Integer() {40, 0, 0, 0})
        Me._UD_FontSize.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.None
        '
        '_UD_RotDeg3
        '
        Me._UD_RotDeg3.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_RotDeg3.AllowKeyInput = True
        Me._UD_RotDeg3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._UD_RotDeg3.AutoIncrement = True
        Me._UD_RotDeg3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_RotDeg3.BackColor = System.Drawing.SystemColors.Window
        Me._UD_RotDeg3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_RotDeg3.ContextMenuStrip = Me._CMS
        Me._UD_RotDeg3.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.None
        Me._UD_RotDeg3.DecimalPlaces = 0
        Me._UD_RotDeg3.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_RotDeg3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_RotDeg3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_RotDeg3.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_RotDeg3.InputType = OzUD.OzUD.EnumInputType.RoR
        Me._UD_RotDeg3.InsertMode = True
        Me._UD_RotDeg3.IntDate = 0
        Me._UD_RotDeg3.IntTime = 0
        Me._UD_RotDeg3.Location = New System.Drawing.Point(608, 43)
        Me._UD_RotDeg3.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_RotDeg3.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me._UD_RotDeg3.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_RotDeg3.Name = "_UD_RotDeg3"
        Me._UD_RotDeg3.PaddingZeroLength = 0
        Me._UD_RotDeg3.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_RotDeg3.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_RotDeg3.Size = New System.Drawing.Size(54, 20)
        Me._UD_RotDeg3.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_RotDeg3.TabIndex = 12
        Me._UD_RotDeg3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_RotDeg3.ThousandsSeparator = False
        Me._UD_RotDeg3.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_RotDeg3.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.None
        '
        '_TP4
        '
        Me._TP4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TP4.Controls.Add(Me._B_BackCol4)
        Me._TP4.Controls.Add(Me._B_End4)
        Me._TP4.Controls.Add(Me._B_Fix)
        Me._TP4.Controls.Add(Me._B_Wrt)
        Me._TP4.Controls.Add(Me._CbBx_CmbiType)
        Me._TP4.Controls.Add(Me._CbBx_OutFmt)
        Me._TP4.Controls.Add(Me._TB_File4)
        Me._TP4.Controls.Add(Me._UD_OutH)
        Me._TP4.Controls.Add(Me._UD_OutW)
        Me._TP4.Controls.Add(Me._UD_WrtQty)
        Me._TP4.Controls.Add(Me._GB1)
        Me._TP4.Controls.Add(Me._GB2)
        Me._TP4.Controls.Add(Me._GB3)
        Me._TP4.Controls.Add(Me._L21)
        Me._TP4.Controls.Add(Me._L22)
        Me._TP4.Controls.Add(Me._L23)
        Me._TP4.Controls.Add(Me._L24)
        Me._TP4.Location = New System.Drawing.Point(4, 22)
        Me._TP4.Name = "_TP4"
        Me._TP4.Size = New System.Drawing.Size(780, 87)
        Me._TP4.TabIndex = 2
        Me._TP4.Text = "出力画像"
        Me._TP4.UseVisualStyleBackColor = True
        '
        '_TB_File4
        '
        Me._TB_File4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._TB_File4.BackColor = System.Drawing.SystemColors.Window
        Me._TB_File4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TB_File4.Location = New System.Drawing.Point(4, 6)
        Me._TB_File4.Multiline = True
        Me._TB_File4.Name = "_TB_File4"
        Me._TB_File4.Size = New System.Drawing.Size(405, 19)
        Me._TB_File4.TabIndex = 1
        Me._TB_File4.Tag = ""
        '
        '_UD_OutH
        '
        Me._UD_OutH.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_OutH.AllowKeyInput = True
        Me._UD_OutH.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._UD_OutH.AutoIncrement = True
        Me._UD_OutH.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_OutH.BackColor = System.Drawing.SystemColors.Window
        Me._UD_OutH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_OutH.ContextMenuStrip = Me._CMS
        Me._UD_OutH.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.None
        Me._UD_OutH.DecimalPlaces = 0
        Me._UD_OutH.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_OutH.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_OutH.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_OutH.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_OutH.InputType = OzUD.OzUD.EnumInputType.RoR
        Me._UD_OutH.InsertMode = True
        Me._UD_OutH.IntDate = 0
        Me._UD_OutH.IntTime = 0
        Me._UD_OutH.Location = New System.Drawing.Point(638, 6)
        Me._UD_OutH.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_OutH.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me._UD_OutH.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me._UD_OutH.Name = "_UD_OutH"
        Me._UD_OutH.PaddingZeroLength = 0
        Me._UD_OutH.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_OutH.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_OutH.Size = New System.Drawing.Size(58, 19)
        Me._UD_OutH.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_OutH.TabIndex = 4
        Me._UD_OutH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_OutH.ThousandsSeparator = False
        Me._TT.SetToolTip(Me._UD_OutH, "出力高さ")
        Me._UD_OutH.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        Me._UD_OutH.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.None
        '
        '_UD_OutW
        '
        Me._UD_OutW.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_OutW.AllowKeyInput = True
        Me._UD_OutW.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._UD_OutW.AutoIncrement = True
        Me._UD_OutW.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_OutW.BackColor = System.Drawing.SystemColors.Window
        Me._UD_OutW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_OutW.ContextMenuStrip = Me._CMS
        Me._UD_OutW.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.None
        Me._UD_OutW.DecimalPlaces = 0
        Me._UD_OutW.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_OutW.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_OutW.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_OutW.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_OutW.InputType = OzUD.OzUD.EnumInputType.RoR
        Me._UD_OutW.InsertMode = True
        Me._UD_OutW.IntDate = 0
        Me._UD_OutW.IntTime = 0
        Me._UD_OutW.Location = New System.Drawing.Point(567, 6)
        Me._UD_OutW.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_OutW.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me._UD_OutW.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me._UD_OutW.Name = "_UD_OutW"
        Me._UD_OutW.PaddingZeroLength = 0
        Me._UD_OutW.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_OutW.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_OutW.Size = New System.Drawing.Size(58, 19)
        Me._UD_OutW.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_OutW.TabIndex = 3
        Me._UD_OutW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_OutW.ThousandsSeparator = False
        Me._TT.SetToolTip(Me._UD_OutW, "出力幅")
        Me._UD_OutW.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        Me._UD_OutW.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.None
        '
        '_UD_WrtQty
        '
        Me._UD_WrtQty.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_WrtQty.AllowKeyInput = True
        Me._UD_WrtQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._UD_WrtQty.AutoIncrement = True
        Me._UD_WrtQty.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_WrtQty.BackColor = System.Drawing.SystemColors.Window
        Me._UD_WrtQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_WrtQty.ContextMenuStrip = Me._CMS
        Me._UD_WrtQty.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.None
        Me._UD_WrtQty.DecimalPlaces = 0
        Me._UD_WrtQty.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_WrtQty.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_WrtQty.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_WrtQty.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_WrtQty.InputType = OzUD.OzUD.EnumInputType.RoR
        Me._UD_WrtQty.InsertMode = True
        Me._UD_WrtQty.IntDate = 0
        Me._UD_WrtQty.IntTime = 0
        Me._UD_WrtQty.Location = New System.Drawing.Point(728, 6)
        Me._UD_WrtQty.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_WrtQty.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me._UD_WrtQty.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me._UD_WrtQty.Name = "_UD_WrtQty"
        Me._UD_WrtQty.PaddingZeroLength = 0
        Me._UD_WrtQty.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_WrtQty.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_WrtQty.Size = New System.Drawing.Size(50, 19)
        Me._UD_WrtQty.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_WrtQty.TabIndex = 5
        Me._UD_WrtQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_WrtQty.ThousandsSeparator = False
        Me._TT.SetToolTip(Me._UD_WrtQty, "JPEGの画質")
        Me._UD_WrtQty.Value = New Decimal(New Integer() {85, 0, 0, 0})
        Me._UD_WrtQty.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.None
        '
        '_Sts
        '
        Me._Sts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StsMsg, Me._Prg})
        Me._Sts.Location = New System.Drawing.Point(0, 547)
        Me._Sts.Name = "_Sts"
        Me._Sts.Size = New System.Drawing.Size(788, 22)
        Me._Sts.TabIndex = 41
        '
        '_StsMsg
        '
        Me._StsMsg.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._StsMsg.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me._StsMsg.Name = "_StsMsg"
        Me._StsMsg.Size = New System.Drawing.Size(671, 17)
        Me._StsMsg.Spring = True
        Me._StsMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_TimPB
        '
        Me._TimPB.Interval = 10
        '
        '_Tim_Pnt
        '
        Me._Tim_Pnt.Interval = 1000
        '
        'FormMain
        '
        Me.AllowDrop = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(788, 569)
        Me.Controls.Add(Me._SC1)
        Me.Controls.Add(Me._Sts)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WelmeLio"
        Me._CMS.ResumeLayout(False)
        Me._GB1.ResumeLayout(False)
        Me._GB1.PerformLayout()
        Me._GB2.ResumeLayout(False)
        Me._GB2.PerformLayout()
        Me._GB3.ResumeLayout(False)
        Me._GB3.PerformLayout()
        Me._GB_RotImg1.ResumeLayout(False)
        Me._GB_RotImg1.PerformLayout()
        Me._GB_RotImg2.ResumeLayout(False)
        Me._GB_RotImg2.PerformLayout()
        Me._GB_Style.ResumeLayout(False)
        Me._GB_Style.PerformLayout()
        Me._GB_Clip1.ResumeLayout(False)
        Me._GB_Clip1.PerformLayout()
        Me._GB_Clip2.ResumeLayout(False)
        Me._GB_Clip2.PerformLayout()
        CType(Me._PB1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PB2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PB3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PB4, System.ComponentModel.ISupportInitialize).EndInit()
        Me._P_Base.ResumeLayout(False)
        Me._SC1.Panel1.ResumeLayout(False)
        Me._SC1.Panel2.ResumeLayout(False)
        Me._SC1.ResumeLayout(False)
        Me._SC2.Panel1.ResumeLayout(False)
        Me._SC2.Panel2.ResumeLayout(False)
        Me._SC2.ResumeLayout(False)
        Me._SC3.Panel1.ResumeLayout(False)
        Me._SC3.Panel2.ResumeLayout(False)
        Me._SC3.ResumeLayout(False)
        Me._TC.ResumeLayout(False)
        Me._TP1.ResumeLayout(False)
        Me._TP1.PerformLayout()
        Me._TP2.ResumeLayout(False)
        Me._TP2.PerformLayout()
        Me._TP3.ResumeLayout(False)
        Me._TP3.PerformLayout()
        Me._TP4.ResumeLayout(False)
        Me._TP4.PerformLayout()
        Me._Sts.ResumeLayout(False)
        Me._Sts.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
