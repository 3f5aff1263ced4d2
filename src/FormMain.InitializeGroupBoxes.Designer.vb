Partial Public Class FormMain
	Inherits Form

    '*********************************************************************************
    '　メソッド
    '	Sub	InitializeComponentPart2
    '　機能
    '	フォーム本体を作成する
    '*********************************************************************************
	<DebuggerStepThrough()>
	Private Sub InitializeComponentPart2()
		
		' _UD_Opa1
		' 
		Me._UD_Opa1.Value = New Decimal(New Integer() {100, 0, 0, 0})
		Me._UD_Opa1.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.Color
		' 
		' _UD_Zoom1
		' 
		Me._UD_Zoom1.AddButtonColor = Color.Gainsboro
		Me._UD_Zoom1.AllowKeyInput = True
		Me._UD_Zoom1.AutoIncrement = True
		Me._UD_Zoom1.AutoSizeMode = AutoSizeMode.GrowAndShrink
		Me._UD_Zoom1.BackColor = SystemColors.Window
		Me._UD_Zoom1.BorderStyle = BorderStyle.FixedSingle
		Me._UD_Zoom1.ContextMenuStrip = Me._CMS
		Me._UD_Zoom1.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.ColumnZero
		Me._UD_Zoom1.DecimalPlaces = 0
		Me._UD_Zoom1.Font = New System.Drawing.Font("MS UI Gothic", 10!)
		Me._UD_Zoom1.ForeColor = SystemColors.WindowText
		Me._UD_Zoom1.ImeMode = ImeMode.Off
		Me._UD_Zoom1.Increment = New Decimal(New Integer() {1, 0, 0, 0})
		Me._UD_Zoom1.InputType = OzUD.OzUD.EnumInputType.JustNumber
		Me._UD_Zoom1.InsertMode = True
		Me._UD_Zoom1.IntDate = CType(0, UShort)
		Me._UD_Zoom1.IntTime = CType(0, UShort)
		Me._UD_Zoom1.Location = New Point(173, 12)
		Me._UD_Zoom1.Margin = New Padding(0)
		Me._UD_Zoom1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
		Me._UD_Zoom1.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
		Me._UD_Zoom1.Name = "_UD_Zoom1"
		Me._UD_Zoom1.PaddingZeroLength = 0
		Me._UD_Zoom1.Preset = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_Zoom1.SelectionColor = Color.RoyalBlue
		Me._UD_Zoom1.Size = New Size(60, 19)
		Me._UD_Zoom1.SubButtonColor = Color.Gray
		Me._UD_Zoom1.TabIndex = 3
		Me._UD_Zoom1.TextAlign = HorizontalAlignment.Right
		Me._UD_Zoom1.ThousandsSeparator = False
		Me._UD_Zoom1.Value = New Decimal(New Integer() {100, 0, 0, 0})
		Me._UD_Zoom1.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.Color
		' 
		' _L30
		' 
		Me._L30.AutoSize = True
		Me._L30.Location = New Point(5, 15)
		Me._L30.Name = "_L30"
		Me._L30.Size = New Size(12, 12)
		Me._L30.TabIndex = 49
		Me._L30.Text = "X"
		' 
		' _L31
		' 
		Me._L31.AutoSize = True
		Me._L31.Location = New Point(65, 15)
		Me._L31.Name = "_L31"
		Me._L31.Size = New Size(12, 12)
		Me._L31.TabIndex = 48
		Me._L31.Text = "Y"
		' 
		' _L32
		' 
		Me._L32.AutoSize = True
		Me._L32.Location = New Point(131, 15)
		Me._L32.Name = "_L32"
		Me._L32.Size = New Size(41, 12)
		Me._L32.TabIndex = 43
		Me._L32.Text = "拡大率"
		' 
		' _L33
		' 
		Me._L33.AutoSize = True
		Me._L33.Location = New Point(121, 36)
		Me._L33.Name = "_L33"
		Me._L33.Size = New Size(53, 12)
		Me._L33.TabIndex = 45
		Me._L33.Text = "不透明度"
		' 
		' _GB2
		' 
		Me._GB2.BackColor = Color.FromArgb(192, 255, 255)
		Me._GB2.Controls.Add(Me._ChkB_Move2)
		Me._GB2.Controls.Add(Me._TB_DspMrg2)
		Me._GB2.Controls.Add(Me._UD_LocX2)
		Me._GB2.Controls.Add(Me._UD_LocY2)
		Me._GB2.Controls.Add(Me._UD_Opa2)
		Me._GB2.Controls.Add(Me._UD_Zoom2)
		Me._GB2.Controls.Add(Me._L40)
		Me._GB2.Controls.Add(Me._L41)
		Me._GB2.Controls.Add(Me._L42)
		Me._GB2.Controls.Add(Me._L43)
		Me._GB2.Location = New Point(246, 29)
		Me._GB2.Name = "_GB2"
		Me._GB2.Size = New Size(238, 56)
		Me._GB2.TabIndex = 11
		Me._GB2.TabStop = False
		Me._GB2.Text = "画像2"
		' 
		' _TB_DspMrg2
		' 
		Me._TB_DspMrg2.BackColor = Color.White
		Me._TB_DspMrg2.BorderStyle = BorderStyle.FixedSingle
		Me._TB_DspMrg2.Location = New Point(18, 33)
		Me._TB_DspMrg2.Name = "_TB_DspMrg2"
		Me._TB_DspMrg2.ReadOnly = True
		Me._TB_DspMrg2.Size = New Size(100, 19)
		Me._TB_DspMrg2.TabIndex = 4
		Me._TB_DspMrg2.TabStop = False
		Me._TB_DspMrg2.Text = "W：0×H：0"
		Me._TB_DspMrg2.TextAlign = HorizontalAlignment.Center
		' 
		' _UD_LocX2
		' 
		Me._UD_LocX2.AddButtonColor = Color.Gainsboro
		Me._UD_LocX2.AllowKeyInput = True
		Me._UD_LocX2.AutoIncrement = True
		Me._UD_LocX2.AutoSizeMode = AutoSizeMode.GrowAndShrink
		Me._UD_LocX2.BackColor = SystemColors.Window
		Me._UD_LocX2.BorderStyle = BorderStyle.FixedSingle
		Me._UD_LocX2.ContextMenuStrip = Me._CMS
		Me._UD_LocX2.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.ColumnZero
		Me._UD_LocX2.DecimalPlaces = 0
		Me._UD_LocX2.Font = New System.Drawing.Font("MS UI Gothic", 10!)
		Me._UD_LocX2.ForeColor = SystemColors.WindowText
		Me._UD_LocX2.ImeMode = ImeMode.Off
		Me._UD_LocX2.Increment = New Decimal(New Integer() {1, 0, 0, 0})
		Me._UD_LocX2.InputType = OzUD.OzUD.EnumInputType.JustNumber
		Me._UD_LocX2.InsertMode = True
		Me._UD_LocX2.IntDate = CType(0, UShort)
		Me._UD_LocX2.IntTime = CType(0, UShort)
		Me._UD_LocX2.Location = New Point(18, 13)
		Me._UD_LocX2.Margin = New Padding(0)
		Me._UD_LocX2.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
		Me._UD_LocX2.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
		Me._UD_LocX2.Name = "_UD_LocX2"
		Me._UD_LocX2.PaddingZeroLength = 0
		Me._UD_LocX2.Preset = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_LocX2.SelectionColor = Color.RoyalBlue
		Me._UD_LocX2.Size = New Size(48, 19)
		Me._UD_LocX2.SubButtonColor = Color.Gray
		Me._UD_LocX2.TabIndex = 1
		Me._UD_LocX2.TextAlign = HorizontalAlignment.Right
		Me._UD_LocX2.ThousandsSeparator = False
		Me._UD_LocX2.Value = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_LocX2.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.Color
		' 
		' _UD_LocY2
		' 
		Me._UD_LocY2.AddButtonColor = Color.Gainsboro
		Me._UD_LocY2.AllowKeyInput = True
		Me._UD_LocY2.AutoIncrement = True
		Me._UD_LocY2.AutoSizeMode = AutoSizeMode.GrowAndShrink
		Me._UD_LocY2.BackColor = SystemColors.Window
		Me._UD_LocY2.BorderStyle = BorderStyle.FixedSingle
		Me._UD_LocY2.ContextMenuStrip = Me._CMS
		Me._UD_LocY2.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.ColumnZero
		Me._UD_LocY2.DecimalPlaces = 0
		Me._UD_LocY2.Font = New System.Drawing.Font("MS UI Gothic", 10!)
		Me._UD_LocY2.ForeColor = SystemColors.WindowText
		Me._UD_LocY2.ImeMode = ImeMode.Off
		Me._UD_LocY2.Increment = New Decimal(New Integer() {1, 0, 0, 0})
		Me._UD_LocY2.InputType = OzUD.OzUD.EnumInputType.JustNumber
		Me._UD_LocY2.InsertMode = True
		Me._UD_LocY2.IntDate = CType(0, UShort)
		Me._UD_LocY2.IntTime = CType(0, UShort)
		Me._UD_LocY2.Location = New Point(78, 13)
		Me._UD_LocY2.Margin = New Padding(0)
		Me._UD_LocY2.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
		Me._UD_LocY2.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
		Me._UD_LocY2.Name = "_UD_LocY2"
		Me._UD_LocY2.PaddingZeroLength = 0
		Me._UD_LocY2.Preset = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_LocY2.SelectionColor = Color.RoyalBlue
		Me._UD_LocY2.Size = New Size(48, 19)
		Me._UD_LocY2.SubButtonColor = Color.Gray
		Me._UD_LocY2.TabIndex = 2
		Me._UD_LocY2.TextAlign = HorizontalAlignment.Right
		Me._UD_LocY2.ThousandsSeparator = False
		Me._UD_LocY2.Value = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_LocY2.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.Color
		' 
		' _UD_Opa2
		' 
		Me._UD_Opa2.AddButtonColor = Color.Gainsboro
		Me._UD_Opa2.AllowKeyInput = True
		Me._UD_Opa2.AutoIncrement = True
		Me._UD_Opa2.AutoSizeMode = AutoSizeMode.GrowAndShrink
		Me._UD_Opa2.BackColor = SystemColors.Window
		Me._UD_Opa2.BorderStyle = BorderStyle.FixedSingle
		Me._UD_Opa2.ContextMenuStrip = Me._CMS
		Me._UD_Opa2.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.ColumnZero
		Me._UD_Opa2.DecimalPlaces = 0
		Me._UD_Opa2.Font = New System.Drawing.Font("MS UI Gothic", 10!)
		Me._UD_Opa2.ForeColor = SystemColors.WindowText
		Me._UD_Opa2.ImeMode = ImeMode.Off
		Me._UD_Opa2.Increment = New Decimal(New Integer() {1, 0, 0, 0})
		Me._UD_Opa2.InputType = OzUD.OzUD.EnumInputType.JustNumber
		Me._UD_Opa2.InsertMode = True
		Me._UD_Opa2.IntDate = CType(0, UShort)
		Me._UD_Opa2.IntTime = CType(0, UShort)
		Me._UD_Opa2.Location = New Point(172, 33)
		Me._UD_Opa2.Margin = New Padding(0)
		Me._UD_Opa2.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
		Me._UD_Opa2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me._UD_Opa2.Name = "_UD_Opa2"
		Me._UD_Opa2.PaddingZeroLength = 0
		Me._UD_Opa2.Preset = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_Opa2.SelectionColor = Color.RoyalBlue
		Me._UD_Opa2.Size = New Size(60, 19)
		Me._UD_Opa2.SubButtonColor = Color.Gray
		Me._UD_Opa2.TabIndex = 5
		Me._UD_Opa2.TextAlign = HorizontalAlignment.Right
		Me._UD_Opa2.ThousandsSeparator = False
		Me._TT.SetToolTip(Me._UD_Opa2, "100=不透明")
		Me._UD_Opa2.Value = New Decimal(New Integer() {100, 0, 0, 0})
		Me._UD_Opa2.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.Color
		' 
		' _UD_Zoom2
		' 
		Me._UD_Zoom2.AddButtonColor = Color.Gainsboro
		Me._UD_Zoom2.AllowKeyInput = True
		Me._UD_Zoom2.AutoIncrement = True
		Me._UD_Zoom2.AutoSizeMode = AutoSizeMode.GrowAndShrink
		Me._UD_Zoom2.BackColor = SystemColors.Window
		Me._UD_Zoom2.BorderStyle = BorderStyle.FixedSingle
		Me._UD_Zoom2.ContextMenuStrip = Me._CMS
		Me._UD_Zoom2.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.ColumnZero
		Me._UD_Zoom2.DecimalPlaces = 0
		Me._UD_Zoom2.Font = New System.Drawing.Font("MS UI Gothic", 10!)
		Me._UD_Zoom2.ForeColor = SystemColors.WindowText
		Me._UD_Zoom2.ImeMode = ImeMode.Off
		Me._UD_Zoom2.Increment = New Decimal(New Integer() {1, 0, 0, 0})
		Me._UD_Zoom2.InputType = OzUD.OzUD.EnumInputType.JustNumber
		Me._UD_Zoom2.InsertMode = True
		Me._UD_Zoom2.IntDate = CType(0, UShort)
		Me._UD_Zoom2.IntTime = CType(0, UShort)
		Me._UD_Zoom2.Location = New Point(172, 12)
		Me._UD_Zoom2.Margin = New Padding(0)
		Me._UD_Zoom2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
		Me._UD_Zoom2.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
		Me._UD_Zoom2.Name = "_UD_Zoom2"
		Me._UD_Zoom2.PaddingZeroLength = 0
		Me._UD_Zoom2.Preset = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_Zoom2.SelectionColor = Color.RoyalBlue
		Me._UD_Zoom2.Size = New Size(60, 19)
		Me._UD_Zoom2.SubButtonColor = Color.Gray
		Me._UD_Zoom2.TabIndex = 3
		Me._UD_Zoom2.TextAlign = HorizontalAlignment.Right
		Me._UD_Zoom2.ThousandsSeparator = False
		Me._UD_Zoom2.Value = New Decimal(New Integer() {100, 0, 0, 0})
		Me._UD_Zoom2.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.Color
		' 
		' _L40
		' 
		Me._L40.AutoSize = True
		Me._L40.Location = New Point(6, 16)
		Me._L40.Name = "_L40"
		Me._L40.Size = New Size(12, 12)
		Me._L40.TabIndex = 53
		Me._L40.Text = "X"
		' 
		' _L41
		' 
		Me._L41.AutoSize = True
		Me._L41.Location = New Point(66, 16)
		Me._L41.Name = "_L41"
		Me._L41.Size = New Size(12, 12)
		Me._L41.TabIndex = 52
		Me._L41.Text = "Y"
		' 
		' _L42
		' 
		Me._L42.AutoSize = True
		Me._L42.Location = New Point(131, 16)
		Me._L42.Name = "_L42"
		Me._L42.Size = New Size(41, 12)
		Me._L42.TabIndex = 47
		Me._L42.Text = "拡大率"
		' 
		' _L43
		' 
		Me._L43.AutoSize = True
		Me._L43.Location = New Point(121, 37)
		Me._L43.Name = "_L43"
		Me._L43.Size = New Size(53, 12)
		Me._L43.TabIndex = 49
		Me._L43.Text = "不透明度"
		' 
		' _GB3
		' 
		Me._GB3.BackColor = Color.FromArgb(192, 192, 255)
		Me._GB3.Controls.Add(Me._ChkB_Move3)
		Me._GB3.Controls.Add(Me._UD_LocX3)
		Me._GB3.Controls.Add(Me._UD_LocY3)
		Me._GB3.Controls.Add(Me._UD_Zoom3)
		Me._GB3.Controls.Add(Me._L44)
		Me._GB3.Controls.Add(Me._L45)
		Me._GB3.Controls.Add(Me._L46)
		Me._GB3.Location = New Point(486, 29)
		Me._GB3.Name = "_GB3"
		Me._GB3.Size = New Size(140, 56)
		Me._GB3.TabIndex = 12
		Me._GB3.TabStop = False
		Me._GB3.Text = "文字"
		' 
		' _UD_LocX3
		' 
		Me._UD_LocX3.AddButtonColor = Color.Gainsboro
		Me._UD_LocX3.AllowKeyInput = True
		Me._UD_LocX3.AutoIncrement = True
		Me._UD_LocX3.AutoSizeMode = AutoSizeMode.GrowAndShrink
		Me._UD_LocX3.BackColor = SystemColors.Window
		Me._UD_LocX3.BorderStyle = BorderStyle.FixedSingle
		Me._UD_LocX3.ContextMenuStrip = Me._CMS
		Me._UD_LocX3.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.ColumnZero
		Me._UD_LocX3.DecimalPlaces = 0
		Me._UD_LocX3.Font = New System.Drawing.Font("MS UI Gothic", 10!)
		Me._UD_LocX3.ForeColor = SystemColors.WindowText
		Me._UD_LocX3.ImeMode = ImeMode.Off
		Me._UD_LocX3.Increment = New Decimal(New Integer() {1, 0, 0, 0})
		Me._UD_LocX3.InputType = OzUD.OzUD.EnumInputType.JustNumber
		Me._UD_LocX3.InsertMode = True
		Me._UD_LocX3.IntDate = CType(0, UShort)
		Me._UD_LocX3.IntTime = CType(0, UShort)
		Me._UD_LocX3.Location = New Point(19, 11)
		Me._UD_LocX3.Margin = New Padding(0)
		Me._UD_LocX3.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
		Me._UD_LocX3.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
		Me._UD_LocX3.Name = "_UD_LocX3"
		Me._UD_LocX3.PaddingZeroLength = 0
		Me._UD_LocX3.Preset = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_LocX3.SelectionColor = Color.RoyalBlue
		Me._UD_LocX3.Size = New Size(48, 19)
		Me._UD_LocX3.SubButtonColor = Color.Gray
		Me._UD_LocX3.TabIndex = 1
		Me._UD_LocX3.TextAlign = HorizontalAlignment.Right
		Me._UD_LocX3.ThousandsSeparator = False
		Me._UD_LocX3.Value = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_LocX3.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.Color
		' 
		' _UD_LocY3
		' 
		Me._UD_LocY3.AddButtonColor = Color.Gainsboro
		Me._UD_LocY3.AllowKeyInput = True
		Me._UD_LocY3.AutoIncrement = True
		Me._UD_LocY3.AutoSizeMode = AutoSizeMode.GrowAndShrink
		Me._UD_LocY3.BackColor = SystemColors.Window
		Me._UD_LocY3.BorderStyle = BorderStyle.FixedSingle
		Me._UD_LocY3.ContextMenuStrip = Me._CMS
		Me._UD_LocY3.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.ColumnZero
		Me._UD_LocY3.DecimalPlaces = 0
		Me._UD_LocY3.Font = New System.Drawing.Font("MS UI Gothic", 10!)
		Me._UD_LocY3.ForeColor = SystemColors.WindowText
		Me._UD_LocY3.ImeMode = ImeMode.Off
		Me._UD_LocY3.Increment = New Decimal(New Integer() {1, 0, 0, 0})
		Me._UD_LocY3.InputType = OzUD.OzUD.EnumInputType.JustNumber
		Me._UD_LocY3.InsertMode = True
		Me._UD_LocY3.IntDate = CType(0, UShort)
		Me._UD_LocY3.IntTime = CType(0, UShort)
		Me._UD_LocY3.Location = New Point(19, 31)
		Me._UD_LocY3.Margin = New Padding(0)
		Me._UD_LocY3.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
		Me._UD_LocY3.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
		Me._UD_LocY3.Name = "_UD_LocY3"
		Me._UD_LocY3.PaddingZeroLength = 0
		Me._UD_LocY3.Preset = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_LocY3.SelectionColor = Color.RoyalBlue
		Me._UD_LocY3.Size = New Size(48, 19)
		Me._UD_LocY3.SubButtonColor = Color.Gray
		Me._UD_LocY3.TabIndex = 2
		Me._UD_LocY3.TextAlign = HorizontalAlignment.Right
		Me._UD_LocY3.ThousandsSeparator = False
		Me._UD_LocY3.Value = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_LocY3.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.Color
		' 
		' _UD_Zoom3
		' 
		Me._UD_Zoom3.AddButtonColor = Color.Gainsboro
		Me._UD_Zoom3.AllowKeyInput = True
		Me._UD_Zoom3.AutoIncrement = True
		Me._UD_Zoom3.AutoSizeMode = AutoSizeMode.GrowAndShrink
		Me._UD_Zoom3.BackColor = SystemColors.Window
		Me._UD_Zoom3.BorderStyle = BorderStyle.FixedSingle
		Me._UD_Zoom3.ContextMenuStrip = Me._CMS
		Me._UD_Zoom3.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.ColumnZero
		Me._UD_Zoom3.DecimalPlaces = 0
		Me._UD_Zoom3.Font = New System.Drawing.Font("MS UI Gothic", 10!)
		Me._UD_Zoom3.ForeColor = SystemColors.WindowText
		Me._UD_Zoom3.ImeMode = ImeMode.Off
		Me._UD_Zoom3.Increment = New Decimal(New Integer() {1, 0, 0, 0})
		Me._UD_Zoom3.InputType = OzUD.OzUD.EnumInputType.JustNumber
		Me._UD_Zoom3.InsertMode = True
		Me._UD_Zoom3.IntDate = CType(0, UShort)
		Me._UD_Zoom3.IntTime = CType(0, UShort)
		Me._UD_Zoom3.Location = New Point(75, 30)
		Me._UD_Zoom3.Margin = New Padding(0)
		Me._UD_Zoom3.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
		Me._UD_Zoom3.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
		Me._UD_Zoom3.Name = "_UD_Zoom3"
		Me._UD_Zoom3.PaddingZeroLength = 0
		Me._UD_Zoom3.Preset = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_Zoom3.SelectionColor = Color.RoyalBlue
		Me._UD_Zoom3.Size = New Size(60, 19)
		Me._UD_Zoom3.SubButtonColor = Color.Gray
		Me._UD_Zoom3.TabIndex = 3
		Me._UD_Zoom3.TextAlign = HorizontalAlignment.Right
		Me._UD_Zoom3.ThousandsSeparator = False
		Me._UD_Zoom3.Value = New Decimal(New Integer() {100, 0, 0, 0})
		Me._UD_Zoom3.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.Color
		' 
		' _L44
		' 
		Me._L44.AutoSize = True
		Me._L44.Location = New Point(5, 14)
		Me._L44.Name = "_L44"
		Me._L44.Size = New Size(12, 12)
		Me._L44.TabIndex = 55
		Me._L44.Text = "X"
		' 
		' _L45
		' 
		Me._L45.AutoSize = True
		Me._L45.Location = New Point(5, 34)
		Me._L45.Name = "_L45"
		Me._L45.Size = New Size(12, 12)
		Me._L45.TabIndex = 57
		Me._L45.Text = "Y"
		' 
		' _L46
		' 
		Me._L46.AutoSize = True
		Me._L46.Location = New Point(74, 17)
		Me._L46.Name = "_L46"
		Me._L46.Size = New Size(41, 12)
		Me._L46.TabIndex = 58
		Me._L46.Text = "拡大率"
		' 
		' _GB_RotImg1
		' 
		Me._GB_RotImg1.BackColor = Color.FromArgb(128, 255, 128)
		Me._GB_RotImg1.Controls.Add(Me._CbBx_Rot1)
		Me._GB_RotImg1.Controls.Add(Me._UD_RotDeg1)
		Me._GB_RotImg1.Controls.Add(Me._L01)
		Me._GB_RotImg1.Location = New Point(3, 26)
		Me._GB_RotImg1.Name = "_GB_RotImg1"
		Me._GB_RotImg1.Size = New Size(181, 40)
		Me._GB_RotImg1.TabIndex = 10
		Me._GB_RotImg1.TabStop = False
		Me._GB_RotImg1.Text = "画像回転"
		' 
		' _UD_RotDeg1
		' 
		Me._UD_RotDeg1.AddButtonColor = Color.Gainsboro
		Me._UD_RotDeg1.AllowKeyInput = True
		Me._UD_RotDeg1.AutoIncrement = True
		Me._UD_RotDeg1.AutoSizeMode = AutoSizeMode.GrowAndShrink
		Me._UD_RotDeg1.BackColor = SystemColors.Window
		Me._UD_RotDeg1.BorderStyle = BorderStyle.FixedSingle
		Me._UD_RotDeg1.ContextMenuStrip = Me._CMS
		Me._UD_RotDeg1.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.ColumnZero
		Me._UD_RotDeg1.DecimalPlaces = 0
		Me._UD_RotDeg1.Font = New System.Drawing.Font("MS UI Gothic", 10!)
		Me._UD_RotDeg1.ForeColor = SystemColors.WindowText
		Me._UD_RotDeg1.ImeMode = ImeMode.Off
		Me._UD_RotDeg1.Increment = New Decimal(New Integer() {1, 0, 0, 0})
		Me._UD_RotDeg1.InputType = OzUD.OzUD.EnumInputType.JustNumber
		Me._UD_RotDeg1.InsertMode = True
		Me._UD_RotDeg1.IntDate = CType(0, UShort)
		Me._UD_RotDeg1.IntTime = CType(0, UShort)
		Me._UD_RotDeg1.Location = New Point(124, 15)
		Me._UD_RotDeg1.Margin = New Padding(0)
		Me._UD_RotDeg1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
		Me._UD_RotDeg1.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_RotDeg1.Name = "_UD_RotDeg1"
		Me._UD_RotDeg1.PaddingZeroLength = 0
		Me._UD_RotDeg1.Preset = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_RotDeg1.SelectionColor = Color.RoyalBlue
		Me._UD_RotDeg1.Size = New Size(50, 19)
		Me._UD_RotDeg1.SubButtonColor = Color.Gray
		Me._UD_RotDeg1.TabIndex = 2
		Me._UD_RotDeg1.TextAlign = HorizontalAlignment.Right
		Me._UD_RotDeg1.ThousandsSeparator = False
		Me._TT.SetToolTip(Me._UD_RotDeg1, "任意回転角度")
		Me._UD_RotDeg1.Value = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_RotDeg1.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.Color
		' 
		' _L01
		' 
		Me._L01.AutoSize = True
		Me._L01.Location = New Point(95, 18)
		Me._L01.Name = "_L01"
		Me._L01.Size = New Size(29, 12)
		Me._L01.TabIndex = 67
		Me._L01.Text = "角度"
		' 
		' _GB_RotImg2
		' 
		Me._GB_RotImg2.BackColor = Color.FromArgb(128, 255, 255)
		Me._GB_RotImg2.Controls.Add(Me._CbBx_Rot2)
		Me._GB_RotImg2.Controls.Add(Me._UD_RotDeg2)
		Me._GB_RotImg2.Controls.Add(Me._L11)
		Me._GB_RotImg2.Location = New Point(3, 26)
		Me._GB_RotImg2.Name = "_GB_RotImg2"
		Me._GB_RotImg2.Size = New Size(181, 40)
		Me._GB_RotImg2.TabIndex = 10
		Me._GB_RotImg2.TabStop = False
		Me._GB_RotImg2.Text = "画像回転"
		' 
		' _UD_RotDeg2
		' 
		Me._UD_RotDeg2.AddButtonColor = Color.Gainsboro
		Me._UD_RotDeg2.AllowKeyInput = True
		Me._UD_RotDeg2.AutoIncrement = True
		Me._UD_RotDeg2.AutoSizeMode = AutoSizeMode.GrowAndShrink
		Me._UD_RotDeg2.BackColor = SystemColors.Window
		Me._UD_RotDeg2.BorderStyle = BorderStyle.FixedSingle
		Me._UD_RotDeg2.ContextMenuStrip = Me._CMS
		Me._UD_RotDeg2.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.ColumnZero
		Me._UD_RotDeg2.DecimalPlaces = 0
		Me._UD_RotDeg2.Font = New System.Drawing.Font("MS UI Gothic", 10!)
		Me._UD_RotDeg2.ForeColor = SystemColors.WindowText
		Me._UD_RotDeg2.ImeMode = ImeMode.Off
		Me._UD_RotDeg2.Increment = New Decimal(New Integer() {1, 0, 0, 0})
		Me._UD_RotDeg2.InputType = OzUD.OzUD.EnumInputType.JustNumber
		Me._UD_RotDeg2.InsertMode = True
		Me._UD_RotDeg2.IntDate = CType(0, UShort)
		Me._UD_RotDeg2.IntTime = CType(0, UShort)
		Me._UD_RotDeg2.Location = New Point(124, 15)
		Me._UD_RotDeg2.Margin = New Padding(0)
		Me._UD_RotDeg2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
		Me._UD_RotDeg2.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_RotDeg2.Name = "_UD_RotDeg2"
		Me._UD_RotDeg2.PaddingZeroLength = 0
		Me._UD_RotDeg2.Preset = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_RotDeg2.SelectionColor = Color.RoyalBlue
		Me._UD_RotDeg2.Size = New Size(50, 19)
		Me._UD_RotDeg2.SubButtonColor = Color.Gray
		Me._UD_RotDeg2.TabIndex = 2
		Me._UD_RotDeg2.TextAlign = HorizontalAlignment.Right
		Me._UD_RotDeg2.ThousandsSeparator = False
		Me._TT.SetToolTip(Me._UD_RotDeg2, "任意回転角度")
		Me._UD_RotDeg2.Value = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_RotDeg2.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.Color
		' 
		' _L11
		' 
		Me._L11.AutoSize = True
		Me._L11.Location = New Point(95, 18)
		Me._L11.Name = "_L11"
		Me._L11.Size = New Size(29, 12)
		Me._L11.TabIndex = 66
		Me._L11.Text = "角度"
		' 
		' _GB_Style
		' 
		Me._GB_Style.Anchor = AnchorStyles.Top Or AnchorStyles.Right
		Me._GB_Style.BackColor = Color.FromArgb(128, 128, 255)
		Me._GB_Style.Controls.Add(Me._ChkB_TxtBack)
		Me._GB_Style.Controls.Add(Me._ChkB_TxtBold)
		Me._GB_Style.Controls.Add(Me._ChkB_TxtBox)
		Me._GB_Style.Controls.Add(Me._ChkB_TxtIta)
		Me._GB_Style.Controls.Add(Me._ChkB_TxtShadow)
		Me._GB_Style.Controls.Add(Me._ChkB_TxtVirt)
		Me._GB_Style.Location = New Point(295, 29)
		Me._GB_Style.Name = "_GB_Style"
		Me._GB_Style.Size = New Size(198, 57)
		Me._GB_Style.TabIndex = 4
		Me._GB_Style.TabStop = False
		Me._GB_Style.Tag = ""
		' 
		' _GB_Clip1
		' 
		Me._GB_Clip1.BackColor = Color.FromArgb(128, 255, 128)
		Me._GB_Clip1.Controls.Add(Me._CbBx_ClipType1)
		Me._GB_Clip1.Controls.Add(Me._ChkB_KeepAsp1)
		Me._GB_Clip1.Controls.Add(Me._UD_H1)
		Me._GB_Clip1.Controls.Add(Me._UD_InDia1)
		Me._GB_Clip1.Controls.Add(Me._UD_RotClip1)
		Me._GB_Clip1.Controls.Add(Me._UD_W1)
		Me._GB_Clip1.Controls.Add(Me._UD_X1)
		Me._GB_Clip1.Controls.Add(Me._UD_Y1)
		Me._GB_Clip1.Controls.Add(Me._L04)
		Me._GB_Clip1.Controls.Add(Me._L05)
		Me._GB_Clip1.Controls.Add(Me._L06)
		Me._GB_Clip1.Controls.Add(Me._L07)
		Me._GB_Clip1.Controls.Add(Me._L08)
		Me._GB_Clip1.Controls.Add(Me._L09)
		Me._GB_Clip1.Location = New Point(345, 25)
		Me._GB_Clip1.Name = "_GB_Clip1"
		Me._GB_Clip1.Size = New Size(331, 60)
		Me._GB_Clip1.TabIndex = 13
		Me._GB_Clip1.TabStop = False
		Me._GB_Clip1.Text = "クリッピング"
		' 
		' _UD_H1
		' 
		Me._UD_H1.AddButtonColor = Color.Gainsboro
		Me._UD_H1.AllowKeyInput = True
		Me._UD_H1.AutoIncrement = True
		Me._UD_H1.AutoSizeMode = AutoSizeMode.GrowAndShrink
		Me._UD_H1.BackColor = SystemColors.Window
		Me._UD_H1.BorderStyle = BorderStyle.FixedSingle
		Me._UD_H1.ContextMenuStrip = Me._CMS
		Me._UD_H1.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.ColumnZero
		Me._UD_H1.DecimalPlaces = 0
		Me._UD_H1.Font = New System.Drawing.Font("MS UI Gothic", 10!)
		Me._UD_H1.ForeColor = SystemColors.WindowText
		Me._UD_H1.ImeMode = ImeMode.Off
		Me._UD_H1.Increment = New Decimal(New Integer() {1, 0, 0, 0})
		Me._UD_H1.InputType = OzUD.OzUD.EnumInputType.JustNumber
		Me._UD_H1.InsertMode = True
		Me._UD_H1.IntDate = CType(0, UShort)
		Me._UD_H1.IntTime = CType(0, UShort)
		Me._UD_H1.Location = New Point(209, 13)
		Me._UD_H1.Margin = New Padding(0)
		Me._UD_H1.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
		Me._UD_H1.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
		Me._UD_H1.Name = "_UD_H1"
		Me._UD_H1.PaddingZeroLength = 0
		Me._UD_H1.Preset = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_H1.SelectionColor = Color.RoyalBlue
		Me._UD_H1.Size = New Size(50, 19)
		Me._UD_H1.SubButtonColor = Color.Gray
		Me._UD_H1.TabIndex = 4
		Me._UD_H1.TextAlign = HorizontalAlignment.Right
		Me._UD_H1.ThousandsSeparator = False
		Me._UD_H1.Value = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_H1.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.Color
		' 
		' _UD_InDia1
		' 
		Me._UD_InDia1.AddButtonColor = Color.Gainsboro
		Me._UD_InDia1.AllowKeyInput = True
		Me._UD_InDia1.AutoIncrement = True
		Me._UD_InDia1.AutoSizeMode = AutoSizeMode.GrowAndShrink
		Me._UD_InDia1.BackColor = SystemColors.Window
		Me._UD_InDia1.BorderStyle = BorderStyle.FixedSingle
		Me._UD_InDia1.ContextMenuStrip = Me._CMS
		Me._UD_InDia1.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.ColumnZero
		Me._UD_InDia1.DecimalPlaces = 0
		Me._UD_InDia1.Enabled = False
		Me._UD_InDia1.Font = New System.Drawing.Font("MS UI Gothic", 10!)
		Me._UD_InDia1.ForeColor = SystemColors.WindowText
		Me._UD_InDia1.ImeMode = ImeMode.Off
		Me._UD_InDia1.Increment = New Decimal(New Integer() {1, 0, 0, 0})
		Me._UD_InDia1.InputType = OzUD.OzUD.EnumInputType.JustNumber
		Me._UD_InDia1.InsertMode = True
		Me._UD_InDia1.IntDate = CType(0, UShort)
		Me._UD_InDia1.IntTime = CType(0, UShort)
		Me._UD_InDia1.Location = New Point(225, 36)
		Me._UD_InDia1.Margin = New Padding(0)
		Me._UD_InDia1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
		Me._UD_InDia1.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
		Me._UD_InDia1.Name = "_UD_InDia1"
		Me._UD_InDia1.PaddingZeroLength = 0
		Me._UD_InDia1.Preset = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_InDia1.SelectionColor = Color.RoyalBlue
		Me._UD_InDia1.Size = New Size(50, 19)
		Me._UD_InDia1.SubButtonColor = Color.Gray
		Me._UD_InDia1.TabIndex = 12
		Me._UD_InDia1.TextAlign = HorizontalAlignment.Right
		Me._UD_InDia1.ThousandsSeparator = False
		Me._UD_InDia1.Value = New Decimal(New Integer() {36, 0, 0, 0})
		Me._UD_InDia1.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.Color
		' 
		' _UD_RotClip1
		' 
		Me._UD_RotClip1.AddButtonColor = Color.Gainsboro
		Me._UD_RotClip1.AllowKeyInput = True
		Me._UD_RotClip1.AutoIncrement = True
		Me._UD_RotClip1.AutoSizeMode = AutoSizeMode.GrowAndShrink
		Me._UD_RotClip1.BackColor = SystemColors.Window
		Me._UD_RotClip1.BorderStyle = BorderStyle.FixedSingle
		Me._UD_RotClip1.ContextMenuStrip = Me._CMS
		Me._UD_RotClip1.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.ColumnZero
		Me._UD_RotClip1.DecimalPlaces = 0
		Me._UD_RotClip1.Font = New System.Drawing.Font("MS UI Gothic", 10!)
		Me._UD_RotClip1.ForeColor = SystemColors.WindowText
		Me._UD_RotClip1.ImeMode = ImeMode.Off
		Me._UD_RotClip1.Increment = New Decimal(New Integer() {1, 0, 0, 0})
		Me._UD_RotClip1.InputType = OzUD.OzUD.EnumInputType.JustNumber
		Me._UD_RotClip1.InsertMode = True
		Me._UD_RotClip1.IntDate = CType(0, UShort)
		Me._UD_RotClip1.IntTime = CType(0, UShort)
		Me._UD_RotClip1.Location = New Point(134, 36)
		Me._UD_RotClip1.Margin = New Padding(0)
		Me._UD_RotClip1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
		Me._UD_RotClip1.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_RotClip1.Name = "_UD_RotClip1"
		Me._UD_RotClip1.PaddingZeroLength = 0
		Me._UD_RotClip1.Preset = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_RotClip1.SelectionColor = Color.RoyalBlue
		Me._UD_RotClip1.Size = New Size(50, 19)
		Me._UD_RotClip1.SubButtonColor = Color.Gray
		Me._UD_RotClip1.TabIndex = 11
		Me._UD_RotClip1.TextAlign = HorizontalAlignment.Right
		Me._UD_RotClip1.ThousandsSeparator = False
		Me._TT.SetToolTip(Me._UD_RotClip1, "回転角度")
		Me._UD_RotClip1.Value = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_RotClip1.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.Color
		' 
		' _UD_W1
		' 
		Me._UD_W1.AddButtonColor = Color.Gainsboro
		Me._UD_W1.AllowKeyInput = True
		Me._UD_W1.AutoIncrement = True
		Me._UD_W1.AutoSizeMode = AutoSizeMode.GrowAndShrink
		Me._UD_W1.BackColor = SystemColors.Window
		Me._UD_W1.BorderStyle = BorderStyle.FixedSingle
		Me._UD_W1.ContextMenuStrip = Me._CMS
		Me._UD_W1.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.ColumnZero
		Me._UD_W1.DecimalPlaces = 0
		Me._UD_W1.Font = New System.Drawing.Font("MS UI Gothic", 10!)
		Me._UD_W1.ForeColor = SystemColors.WindowText
		Me._UD_W1.ImeMode = ImeMode.Off
		Me._UD_W1.Increment = New Decimal(New Integer() {1, 0, 0, 0})
		Me._UD_W1.InputType = OzUD.OzUD.EnumInputType.JustNumber
		Me._UD_W1.InsertMode = True
		Me._UD_W1.IntDate = CType(0, UShort)
		Me._UD_W1.IntTime = CType(0, UShort)
		Me._UD_W1.Location = New Point(146, 13)
		Me._UD_W1.Margin = New Padding(0)
		Me._UD_W1.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
		Me._UD_W1.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
		Me._UD_W1.Name = "_UD_W1"
		Me._UD_W1.PaddingZeroLength = 0
		Me._UD_W1.Preset = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_W1.SelectionColor = Color.RoyalBlue
		Me._UD_W1.Size = New Size(50, 19)
		Me._UD_W1.SubButtonColor = Color.Gray
		Me._UD_W1.TabIndex = 3
		Me._UD_W1.TextAlign = HorizontalAlignment.Right
		Me._UD_W1.ThousandsSeparator = False
		Me._UD_W1.Value = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_W1.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.Color
		' 
		' _UD_X1
		' 
		Me._UD_X1.AddButtonColor = Color.Gainsboro
		Me._UD_X1.AllowKeyInput = True
		Me._UD_X1.AutoIncrement = True
		Me._UD_X1.AutoSizeMode = AutoSizeMode.GrowAndShrink
		Me._UD_X1.BackColor = SystemColors.Window
		Me._UD_X1.BorderStyle = BorderStyle.FixedSingle
		Me._UD_X1.ContextMenuStrip = Me._CMS
		Me._UD_X1.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.ColumnZero
		Me._UD_X1.DecimalPlaces = 0
		Me._UD_X1.Font = New System.Drawing.Font("MS UI Gothic", 10!)
		Me._UD_X1.ForeColor = SystemColors.WindowText
		Me._UD_X1.ImeMode = ImeMode.Off
		Me._UD_X1.Increment = New Decimal(New Integer() {1, 0, 0, 0})
		Me._UD_X1.InputType = OzUD.OzUD.EnumInputType.JustNumber
		Me._UD_X1.InsertMode = True
		Me._UD_X1.IntDate = CType(0, UShort)
		Me._UD_X1.IntTime = CType(0, UShort)
		Me._UD_X1.Location = New Point(20, 13)
		Me._UD_X1.Margin = New Padding(0)
		Me._UD_X1.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
		Me._UD_X1.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
		Me._UD_X1.Name = "_UD_X1"
		Me._UD_X1.PaddingZeroLength = 0
		Me._UD_X1.Preset = New Decimal(New Integer() {0, 0, 0, 0})
	End Sub
	
End Class
