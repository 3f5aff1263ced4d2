Partial Public Class FormMain
    Inherits Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me._BGW_PB = New System.ComponentModel.BackgroundWorker
        Me._B_BackCol4 = New System.Windows.Forms.Button
        Me._B_BoxCol = New System.Windows.Forms.Button
        Me._B_EdgCol = New System.Windows.Forms.Button
        Me._B_End1 = New System.Windows.Forms.Button
        Me._B_End2 = New System.Windows.Forms.Button
        Me._B_End3 = New System.Windows.Forms.Button
        Me._B_End4 = New System.Windows.Forms.Button
        Me._B_Fix = New System.Windows.Forms.Button
        Me._B_FntCol1 = New System.Windows.Forms.Button
        Me._B_FntCol2 = New System.Windows.Forms.Button
        Me._B_ModCol1 = New System.Windows.Forms.Button
        Me._B_ModCol2 = New System.Windows.Forms.Button
        Me._B_BackCol3 = New System.Windows.Forms.Button
        Me._B_Wrt = New System.Windows.Forms.Button
        Me._CbBx_Align = New System.Windows.Forms.ComboBox
        Me._CbBx_CmbiType = New System.Windows.Forms.ComboBox
        Me._CbBx_ColType1 = New System.Windows.Forms.ComboBox
        Me._CbBx_ColType2 = New System.Windows.Forms.ComboBox
        Me._CbBx_DrawType = New System.Windows.Forms.ComboBox
        Me._CbBx_Font = New System.Windows.Forms.ComboBox
        Me._CbBx_Grad = New System.Windows.Forms.ComboBox
        Me._CbBx_OutFmt = New System.Windows.Forms.ComboBox
        Me._CbBx_Rot1 = New System.Windows.Forms.ComboBox
        Me._CbBx_Rot2 = New System.Windows.Forms.ComboBox
        Me._CbBx_Src1 = New System.Windows.Forms.ComboBox
        Me._CbBx_Src2 = New System.Windows.Forms.ComboBox
        Me._CbBx_ClipType1 = New System.Windows.Forms.ComboBox
        Me._CbBx_ClipType2 = New System.Windows.Forms.ComboBox
        Me._ChkB_TxtBack = New System.Windows.Forms.CheckBox
        Me._ChkB_TxtBold = New System.Windows.Forms.CheckBox
        Me._ChkB_TxtBox = New System.Windows.Forms.CheckBox
        Me._ChkB_TxtIta = New System.Windows.Forms.CheckBox
        Me._ChkB_KeepAsp1 = New System.Windows.Forms.CheckBox
        Me._ChkB_KeepAsp2 = New System.Windows.Forms.CheckBox
        Me._ChkB_Move1 = New System.Windows.Forms.CheckBox
        Me._ChkB_Move2 = New System.Windows.Forms.CheckBox
        Me._ChkB_Move3 = New System.Windows.Forms.CheckBox
        Me._ChkB_TxtShadow = New System.Windows.Forms.CheckBox
        Me._ChkB_UseColMod1 = New System.Windows.Forms.CheckBox
        Me._ChkB_UseColMod2 = New System.Windows.Forms.CheckBox
        Me._ChkB_TxtVirt = New System.Windows.Forms.CheckBox
        Me._CMS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me._MI_Max = New System.Windows.Forms.ToolStripMenuItem
        Me._MI_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._MI_Min = New System.Windows.Forms.ToolStripMenuItem
        Me._ColDlg = New System.Windows.Forms.ColorDialog
        Me._DirTV = New OzDirTV.OzDirTreeView
        Me._FileLV = New OzTNLV.OzTNLV
        Me._GB1 = New System.Windows.Forms.GroupBox
        Me._TB_DspMrg1 = New System.Windows.Forms.TextBox
        Me._UD_LocX1 = New OzUD.OzUD
        Me._UD_LocY1 = New OzUD.OzUD
        Me._UD_Opa1 = New OzUD.OzUD
        Me._UD_Zoom1 = New OzUD.OzUD
        Me._L30 = New System.Windows.Forms.Label
        Me._L31 = New System.Windows.Forms.Label
        Me._L32 = New System.Windows.Forms.Label
        Me._L33 = New System.Windows.Forms.Label
        Me._GB2 = New System.Windows.Forms.GroupBox
        Me._TB_DspMrg2 = New System.Windows.Forms.TextBox
        Me._UD_LocX2 = New OzUD.OzUD
        Me._UD_LocY2 = New OzUD.OzUD
        Me._UD_Opa2 = New OzUD.OzUD
        Me._UD_Zoom2 = New OzUD.OzUD
        Me._L40 = New System.Windows.Forms.Label
        Me._L41 = New System.Windows.Forms.Label
        Me._L42 = New System.Windows.Forms.Label
        Me._L43 = New System.Windows.Forms.Label
        Me._GB3 = New System.Windows.Forms.GroupBox
        Me._UD_LocX3 = New OzUD.OzUD
        Me._UD_LocY3 = New OzUD.OzUD
        Me._UD_Zoom3 = New OzUD.OzUD
        Me._L44 = New System.Windows.Forms.Label
        Me._L45 = New System.Windows.Forms.Label
        Me._L46 = New System.Windows.Forms.Label
        Me._GB_RotImg1 = New System.Windows.Forms.GroupBox
        Me._UD_RotDeg1 = New OzUD.OzUD
        Me._L01 = New System.Windows.Forms.Label
        Me._GB_RotImg2 = New System.Windows.Forms.GroupBox
        Me._UD_RotDeg2 = New OzUD.OzUD
        Me._L11 = New System.Windows.Forms.Label
        Me._GB_Style = New System.Windows.Forms.GroupBox
        Me._GB_Clip1 = New System.Windows.Forms.GroupBox
        Me._UD_H1 = New OzUD.OzUD
        Me._UD_InDia1 = New OzUD.OzUD
        Me._UD_RotClip1 = New OzUD.OzUD
        Me._UD_W1 = New OzUD.OzUD
        Me._UD_X1 = New OzUD.OzUD
        Me._UD_Y1 = New OzUD.OzUD
        Me._L04 = New System.Windows.Forms.Label
        Me._L05 = New System.Windows.Forms.Label
        Me._L06 = New System.Windows.Forms.Label
        Me._L07 = New System.Windows.Forms.Label
        Me._L08 = New System.Windows.Forms.Label
        Me._L09 = New System.Windows.Forms.Label
        Me._GB_Clip2 = New System.Windows.Forms.GroupBox
        Me._UD_H2 = New OzUD.OzUD
        Me._UD_InDia2 = New OzUD.OzUD
        Me._UD_RotClip2 = New OzUD.OzUD
        Me._UD_W2 = New OzUD.OzUD
        Me._UD_X2 = New OzUD.OzUD
        Me._UD_Y2 = New OzUD.OzUD
        Me._L14 = New System.Windows.Forms.Label
        Me._L15 = New System.Windows.Forms.Label
        Me._L16 = New System.Windows.Forms.Label
        Me._L17 = New System.Windows.Forms.Label
        Me._L18 = New System.Windows.Forms.Label
        Me._L19 = New System.Windows.Forms.Label
        Me._L02 = New System.Windows.Forms.Label
        Me._L03 = New System.Windows.Forms.Label
        Me._L12 = New System.Windows.Forms.Label
        Me._L13 = New System.Windows.Forms.Label
        Me._L21 = New System.Windows.Forms.Label
        Me._L22 = New System.Windows.Forms.Label
        Me._L23 = New System.Windows.Forms.Label
        Me._L24 = New System.Windows.Forms.Label
        Me._L50 = New System.Windows.Forms.Label
        Me._L51 = New System.Windows.Forms.Label
        Me._L52 = New System.Windows.Forms.Label
        Me._L53 = New System.Windows.Forms.Label
        Me._L54 = New System.Windows.Forms.Label
        Me._PB1 = New OzPB
        Me._PB2 = New OzPB
        Me._PB3 = New OzPB
        Me._PB4 = New OzPB
        Me._Prg = New System.Windows.Forms.ToolStripProgressBar
        Me._P_Base = New System.Windows.Forms.Panel
        Me._SC1 = New System.Windows.Forms.SplitContainer
        Me._SC2 = New System.Windows.Forms.SplitContainer
        Me._SC3 = New System.Windows.Forms.SplitContainer
        Me._TC = New System.Windows.Forms.TabControl
        Me._TP1 = New System.Windows.Forms.TabPage
        Me._TB_DspSize1 = New System.Windows.Forms.TextBox
        Me._TB_File1 = New System.Windows.Forms.TextBox
        Me._TB_OrgSize1 = New System.Windows.Forms.TextBox
        Me._TP2 = New System.Windows.Forms.TabPage
        Me._TB_DspSize2 = New System.Windows.Forms.TextBox
        Me._TB_File2 = New System.Windows.Forms.TextBox
        Me._TB_OrgSize2 = New System.Windows.Forms.TextBox
        Me._TP3 = New System.Windows.Forms.TabPage
        Me._B_Aply = New System.Windows.Forms.Button
        Me._TB_RqStr = New System.Windows.Forms.TextBox
        Me._UD_EdgWid = New OzUD.OzUD
        Me._UD_Opa3 = New OzUD.OzUD
        Me._UD_FontSize = New OzUD.OzUD
        Me._UD_RotDeg3 = New OzUD.OzUD
        Me._TP4 = New System.Windows.Forms.TabPage
        Me._TB_File4 = New System.Windows.Forms.TextBox
        Me._UD_OutH = New OzUD.OzUD
        Me._UD_OutW = New OzUD.OzUD
        Me._UD_WrtQty = New OzUD.OzUD
        Me._Sts = New System.Windows.Forms.StatusStrip
        Me._StsMsg = New System.Windows.Forms.ToolStripStatusLabel
        Me._TimPB = New System.Windows.Forms.Timer(Me.components)
        Me._TT = New System.Windows.Forms.ToolTip(Me.components)
        Me._Tim_Pnt = New System.Windows.Forms.Timer(Me.components)
        Me._CMS.SuspendLayout()
        Me._GB1.SuspendLayout()
        Me._GB2.SuspendLayout()
        Me._GB3.SuspendLayout()
        Me._GB_RotImg1.SuspendLayout()
        Me._GB_RotImg2.SuspendLayout()
        Me._GB_Style.SuspendLayout()
        Me._GB_Clip1.SuspendLayout()
        Me._GB_Clip2.SuspendLayout()
        CType(Me._PB1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PB2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PB3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PB4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._P_Base.SuspendLayout()
        Me._SC1.Panel1.SuspendLayout()
        Me._SC1.Panel2.SuspendLayout()
        Me._SC1.SuspendLayout()
        Me._SC2.Panel1.SuspendLayout()
        Me._SC2.Panel2.SuspendLayout()
        Me._SC2.SuspendLayout()
        Me._SC3.Panel1.SuspendLayout()
        Me._SC3.Panel2.SuspendLayout()
        Me._SC3.SuspendLayout()
        Me._TC.SuspendLayout()
        Me._TP1.SuspendLayout()
        Me._TP2.SuspendLayout()
        Me._TP3.SuspendLayout()
        Me._TP4.SuspendLayout()
        Me._Sts.SuspendLayout()
        Me.SuspendLayout()
        '
        '_BGW_PB
        '
        Me._BGW_PB.WorkerReportsProgress = True
        Me._BGW_PB.WorkerSupportsCancellation = True
        '
        '_B_BackCol4
        '
        Me._B_BackCol4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_BackCol4.BackColor = System.Drawing.Color.White
        Me._B_BackCol4.ForeColor = System.Drawing.Color.Black
        Me._B_BackCol4.Location = New System.Drawing.Point(725, 29)
        Me._B_BackCol4.Name = "_B_BackCol4"
        Me._B_BackCol4.Size = New System.Drawing.Size(51, 21)
        Me._B_BackCol4.TabIndex = 7
        Me._B_BackCol4.Text = "背景色"
        Me._TT.SetToolTip(Me._B_BackCol4, "出力ファイルの背景色")
        Me._B_BackCol4.UseVisualStyleBackColor = False
        '
        '_B_BoxCol
        '
        Me._B_BoxCol.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_BoxCol.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._B_BoxCol.ForeColor = System.Drawing.Color.White
        Me._B_BoxCol.Location = New System.Drawing.Point(667, 60)
        Me._B_BoxCol.Name = "_B_BoxCol"
        Me._B_BoxCol.Size = New System.Drawing.Size(52, 23)
        Me._B_BoxCol.TabIndex = 24
        Me._B_BoxCol.Text = "枠色"
        Me._TT.SetToolTip(Me._B_BoxCol, "文字枠の色")
        Me._B_BoxCol.UseVisualStyleBackColor = False
        '
        '_B_EdgCol
        '
        Me._B_EdgCol.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_EdgCol.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._B_EdgCol.ForeColor = System.Drawing.Color.White
        Me._B_EdgCol.Location = New System.Drawing.Point(667, 33)
        Me._B_EdgCol.Name = "_B_EdgCol"
        Me._B_EdgCol.Size = New System.Drawing.Size(52, 23)
        Me._B_EdgCol.TabIndex = 22
        Me._B_EdgCol.Text = "縁色"
        Me._TT.SetToolTip(Me._B_EdgCol, "文字の縁の色")
        Me._B_EdgCol.UseVisualStyleBackColor = False
        '
        '_B_End1
        '
        Me._B_End1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_End1.BackColor = System.Drawing.SystemColors.Control
        Me._B_End1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._B_End1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_End1.Location = New System.Drawing.Point(728, 53)
        Me._B_End1.Name = "_B_End1"
        Me._B_End1.Size = New System.Drawing.Size(48, 30)
        Me._B_End1.TabIndex = 20
        Me._B_End1.TabStop = False
        Me._B_End1.Text = "終了"
        Me._TT.SetToolTip(Me._B_End1, "プログラムを終了します")
        Me._B_End1.UseVisualStyleBackColor = False
        '
        '_B_End2
        '
        Me._B_End2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_End2.BackColor = System.Drawing.SystemColors.Control
        Me._B_End2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._B_End2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_End2.Location = New System.Drawing.Point(728, 53)
        Me._B_End2.Name = "_B_End2"
        Me._B_End2.Size = New System.Drawing.Size(48, 30)
        Me._B_End2.TabIndex = 20
        Me._B_End2.TabStop = False
        Me._B_End2.Text = "終了"
        Me._TT.SetToolTip(Me._B_End2, "プログラムを終了します")
        Me._B_End2.UseVisualStyleBackColor = False
        '
        '_B_End3
        '
        Me._B_End3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_End3.BackColor = System.Drawing.SystemColors.Control
        Me._B_End3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_End3.ForeColor = System.Drawing.Color.Black
        Me._B_End3.Location = New System.Drawing.Point(722, 60)
        Me._B_End3.Name = "_B_End3"
        Me._B_End3.Size = New System.Drawing.Size(52, 23)
        Me._B_End3.TabIndex = 30
        Me._B_End3.Text = "終了"
        Me._TT.SetToolTip(Me._B_End3, "プログラムを終了します")
        Me._B_End3.UseVisualStyleBackColor = False
        '
        '_B_End4
        '
        Me._B_End4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_End4.BackColor = System.Drawing.SystemColors.Control
        Me._B_End4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._B_End4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_End4.Location = New System.Drawing.Point(728, 59)
        Me._B_End4.Name = "_B_End4"
        Me._B_End4.Size = New System.Drawing.Size(48, 28)
        Me._B_End4.TabIndex = 32
        Me._B_End4.TabStop = False
        Me._B_End4.Text = "終了"
        Me._TT.SetToolTip(Me._B_End4, "プログラムを終了します")
        Me._B_End4.UseVisualStyleBackColor = False
        '
        '_B_Fix
        '
        Me._B_Fix.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Fix.BackColor = System.Drawing.SystemColors.Control
        Me._B_Fix.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Fix.Location = New System.Drawing.Point(632, 59)
        Me._B_Fix.Name = "_B_Fix"
        Me._B_Fix.Size = New System.Drawing.Size(48, 28)
        Me._B_Fix.TabIndex = 30
        Me._B_Fix.Text = "確定"
        Me._TT.SetToolTip(Me._B_Fix, "出力を確定して画像1に")
        Me._B_Fix.UseVisualStyleBackColor = False
        '
        '_B_FntCol1
        '
        Me._B_FntCol1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_FntCol1.BackColor = System.Drawing.Color.Black
        Me._B_FntCol1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_FntCol1.ForeColor = System.Drawing.Color.White
        Me._B_FntCol1.Location = New System.Drawing.Point(666, 7)
        Me._B_FntCol1.Name = "_B_FntCol1"
        Me._B_FntCol1.Size = New System.Drawing.Size(52, 23)
        Me._B_FntCol1.TabIndex = 20
        Me._B_FntCol1.Text = "文字色1"
        Me._TT.SetToolTip(Me._B_FntCol1, "グラデーション色1")
        Me._B_FntCol1.UseVisualStyleBackColor = False
        '
        '_B_FntCol2
        '
        Me._B_FntCol2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_FntCol2.BackColor = System.Drawing.Color.Black
        Me._B_FntCol2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_FntCol2.ForeColor = System.Drawing.Color.White
        Me._B_FntCol2.Location = New System.Drawing.Point(722, 7)
        Me._B_FntCol2.Name = "_B_FntCol2"
        Me._B_FntCol2.Size = New System.Drawing.Size(52, 23)
        Me._B_FntCol2.TabIndex = 21
        Me._B_FntCol2.Text = "文字色2"
        Me._TT.SetToolTip(Me._B_FntCol2, "グラデーション色2")
        Me._B_FntCol2.UseVisualStyleBackColor = False
        '
        '_B_ModCol1
        '
        Me._B_ModCol1.AccessibleDescription = ""
        Me._B_ModCol1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_ModCol1.BackColor = System.Drawing.Color.Black
        Me._B_ModCol1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_ModCol1.ForeColor = System.Drawing.Color.White
        Me._B_ModCol1.Location = New System.Drawing.Point(676, 3)
        Me._B_ModCol1.Name = "_B_ModCol1"
        Me._B_ModCol1.Size = New System.Drawing.Size(100, 20)
        Me._B_ModCol1.TabIndex = 6
        Me._B_ModCol1.Text = "透過色"
        Me._B_ModCol1.UseVisualStyleBackColor = False
        '
        '_B_ModCol2
        '
        Me._B_ModCol2.AccessibleDescription = ""
        Me._B_ModCol2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_ModCol2.BackColor = System.Drawing.Color.Black
        Me._B_ModCol2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_ModCol2.ForeColor = System.Drawing.Color.White
        Me._B_ModCol2.Location = New System.Drawing.Point(676, 3)
        Me._B_ModCol2.Name = "_B_ModCol2"
        Me._B_ModCol2.Size = New System.Drawing.Size(100, 20)
        Me._B_ModCol2.TabIndex = 6
        Me._B_ModCol2.Text = "透過色"
        Me._B_ModCol2.UseVisualStyleBackColor = False
        '
        '_B_BackCol3
        '
        Me._B_BackCol3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_BackCol3.BackColor = System.Drawing.Color.White
        Me._B_BackCol3.ForeColor = System.Drawing.Color.Black
        Me._B_BackCol3.Location = New System.Drawing.Point(722, 33)
        Me._B_BackCol3.Name = "_B_BackCol3"
        Me._B_BackCol3.Size = New System.Drawing.Size(52, 23)
        Me._B_BackCol3.TabIndex = 23
        Me._B_BackCol3.Text = "背景色"
        Me._B_BackCol3.UseVisualStyleBackColor = False
        '
        '_B_Wrt
        '
        Me._B_Wrt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Wrt.BackColor = System.Drawing.SystemColors.Control
        Me._B_Wrt.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Wrt.ForeColor = System.Drawing.Color.Red
        Me._B_Wrt.Location = New System.Drawing.Point(680, 59)
        Me._B_Wrt.Name = "_B_Wrt"
        Me._B_Wrt.Size = New System.Drawing.Size(48, 28)
        Me._B_Wrt.TabIndex = 31
        Me._B_Wrt.Text = "書出"
        Me._TT.SetToolTip(Me._B_Wrt, "出力ファイルを書き出します")
        Me._B_Wrt.UseVisualStyleBackColor = False
        '
        '_CbBx_Align
        '
        Me._CbBx_Align.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._CbBx_Align.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CbBx_Align.Items.AddRange(New Object() {"左揃え", "中央揃え", "右揃え"})
        Me._CbBx_Align.Location = New System.Drawing.Point(497, 32)
        Me._CbBx_Align.Name = "_CbBx_Align"
        Me._CbBx_Align.Size = New System.Drawing.Size(62, 20)
        Me._CbBx_Align.TabIndex = 5
        Me._TT.SetToolTip(Me._CbBx_Align, "文字の並び")
        '
        '_CbBx_CmbiType
        '
        Me._CbBx_CmbiType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._CbBx_CmbiType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CbBx_CmbiType.Items.AddRange(New Object() {"2を右に結合", "2を下に結合", "2を重ねる", "2を左に結合", "2を上に結合", "1を重ねる"})
        Me._CbBx_CmbiType.Location = New System.Drawing.Point(632, 29)
        Me._CbBx_CmbiType.MaxDropDownItems = 10
        Me._CbBx_CmbiType.Name = "_CbBx_CmbiType"
        Me._CbBx_CmbiType.Size = New System.Drawing.Size(87, 20)
        Me._CbBx_CmbiType.TabIndex = 6
        Me._TT.SetToolTip(Me._CbBx_CmbiType, "結合方法")
        '
        '_CbBx_ColType1
        '
        Me._CbBx_ColType1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._CbBx_ColType1.DropDownHeight = 200
        Me._CbBx_ColType1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CbBx_ColType1.DropDownWidth = 100
        Me._CbBx_ColType1.IntegralHeight = False
        Me._CbBx_ColType1.Items.AddRange(New Object() {"カラー", "グレースケール", "モノカラー"})
        Me._CbBx_ColType1.Location = New System.Drawing.Point(579, 4)
        Me._CbBx_ColType1.MaxDropDownItems = 20
        Me._CbBx_ColType1.Name = "_CbBx_ColType1"
        Me._CbBx_ColType1.Size = New System.Drawing.Size(82, 20)
        Me._CbBx_ColType1.TabIndex = 4
        Me._TT.SetToolTip(Me._CbBx_ColType1, "色変換")
        '
        '_CbBx_ColType2
        '
        Me._CbBx_ColType2.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me._CbBx_ColType2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._CbBx_ColType2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CbBx_ColType2.Items.AddRange(New Object() {"カラー", "グレースケール", "モノカラー"})
        Me._CbBx_ColType2.Location = New System.Drawing.Point(579, 4)
        Me._CbBx_ColType2.MaxDropDownItems = 10
        Me._CbBx_ColType2.Name = "_CbBx_ColType2"
        Me._CbBx_ColType2.Size = New System.Drawing.Size(82, 20)
        Me._CbBx_ColType2.TabIndex = 4
        Me._TT.SetToolTip(Me._CbBx_ColType2, "色変換")
        '
        '_CbBx_DrawType
        '
        Me._CbBx_DrawType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._CbBx_DrawType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CbBx_DrawType.Items.AddRange(New Object() {"通常", "縁付", "縁のみ", "ウォーターマーク"})
        Me._CbBx_DrawType.Location = New System.Drawing.Point(295, 6)
        Me._CbBx_DrawType.Name = "_CbBx_DrawType"
        Me._CbBx_DrawType.Size = New System.Drawing.Size(96, 20)
        Me._CbBx_DrawType.TabIndex = 2
        Me._TT.SetToolTip(Me._CbBx_DrawType, "描画スタイル")
        '
        '_CbBx_Font
        '
        Me._CbBx_Font.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._CbBx_Font.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me._CbBx_Font.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CbBx_Font.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CbBx_Font.Location = New System.Drawing.Point(397, 4)
        Me._CbBx_Font.MaxDropDownItems = 20
        Me._CbBx_Font.Name = "_CbBx_Font"
        Me._CbBx_Font.Size = New System.Drawing.Size(159, 24)
        Me._CbBx_Font.TabIndex = 3
        Me._TT.SetToolTip(Me._CbBx_Font, "フォント")
        '
        '_CbBx_Grad
        '
        Me._CbBx_Grad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._CbBx_Grad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CbBx_Grad.Items.AddRange(New Object() {"無し", "|", "―", "／", "＼"})
        Me._CbBx_Grad.Location = New System.Drawing.Point(504, 66)
        Me._CbBx_Grad.Name = "_CbBx_Grad"
        Me._CbBx_Grad.Size = New System.Drawing.Size(48, 20)
        Me._CbBx_Grad.TabIndex = 6
        Me._TT.SetToolTip(Me._CbBx_Grad, "グラデーション")
        '
        '_CbBx_OutFmt
        '
        Me._CbBx_OutFmt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._CbBx_OutFmt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CbBx_OutFmt.Items.AddRange(New Object() {"JPEG", "BMP", "GIF", "PNG", "クリップボード", "壁紙"})
        Me._CbBx_OutFmt.Location = New System.Drawing.Point(438, 5)
        Me._CbBx_OutFmt.MaxDropDownItems = 10
        Me._CbBx_OutFmt.Name = "_CbBx_OutFmt"
        Me._CbBx_OutFmt.Size = New System.Drawing.Size(84, 20)
        Me._CbBx_OutFmt.TabIndex = 2
        Me._TT.SetToolTip(Me._CbBx_OutFmt, "出力形式")
        '
        '_CbBx_Rot1
        '
        Me._CbBx_Rot1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CbBx_Rot1.Items.AddRange(New Object() {"回転無し", "右回転", "左回転", "180ﾟ回転", "左右反転", "上下反転", "任意角度"})
        Me._CbBx_Rot1.Location = New System.Drawing.Point(6, 14)
        Me._CbBx_Rot1.MaxDropDownItems = 10
        Me._CbBx_Rot1.Name = "_CbBx_Rot1"
        Me._CbBx_Rot1.Size = New System.Drawing.Size(89, 20)
        Me._CbBx_Rot1.TabIndex = 1
        Me._TT.SetToolTip(Me._CbBx_Rot1, "回転方法")
        '
        '_CbBx_Rot2
        '
        Me._CbBx_Rot2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CbBx_Rot2.Items.AddRange(New Object() {"回転無し", "右回転", "左回転", "180ﾟ回転", "左右反転", "上下反転", "任意角度"})
        Me._CbBx_Rot2.Location = New System.Drawing.Point(6, 14)
        Me._CbBx_Rot2.MaxDropDownItems = 10
        Me._CbBx_Rot2.Name = "_CbBx_Rot2"
        Me._CbBx_Rot2.Size = New System.Drawing.Size(89, 20)
        Me._CbBx_Rot2.TabIndex = 1
        Me._TT.SetToolTip(Me._CbBx_Rot2, "回転方法")
        '
        '_CbBx_Src1
        '
        Me._CbBx_Src1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CbBx_Src1.Items.AddRange(New Object() {"ファイル", "クリップボード", "スクリーン", "ブランク"})
        Me._CbBx_Src1.Location = New System.Drawing.Point(4, 4)
        Me._CbBx_Src1.MaxDropDownItems = 10
        Me._CbBx_Src1.Name = "_CbBx_Src1"
        Me._CbBx_Src1.Size = New System.Drawing.Size(77, 20)
        Me._CbBx_Src1.TabIndex = 1
        Me._TT.SetToolTip(Me._CbBx_Src1, "画像ソース")
        '
        '_CbBx_Src2
        '
        Me._CbBx_Src2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CbBx_Src2.Items.AddRange(New Object() {"ファイル", "クリップボード", "スクリーン", "ブランク"})
        Me._CbBx_Src2.Location = New System.Drawing.Point(4, 4)
        Me._CbBx_Src2.MaxDropDownItems = 10
        Me._CbBx_Src2.Name = "_CbBx_Src2"
        Me._CbBx_Src2.Size = New System.Drawing.Size(77, 20)
        Me._CbBx_Src2.TabIndex = 1
        Me._TT.SetToolTip(Me._CbBx_Src2, "画像ソース")
        '
        '_CbBx_ClipType1
        '
        Me._CbBx_ClipType1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CbBx_ClipType1.Items.AddRange(New Object() {"無し", "矩形", "楕円", "三角形", "菱形", "五角形", "三芒星", "四芒星", "五芒星", "六芒星"})
        Me._CbBx_ClipType1.Location = New System.Drawing.Point(21, 35)
        Me._CbBx_ClipType1.MaxDropDownItems = 20
        Me._CbBx_ClipType1.Name = "_CbBx_ClipType1"
        Me._CbBx_ClipType1.Size = New System.Drawing.Size(60, 20)
        Me._CbBx_ClipType1.TabIndex = 10
        Me._TT.SetToolTip(Me._CbBx_ClipType1, "クリッピングタイプ")
        '
        '_CbBx_ClipType2
        '
        Me._CbBx_ClipType2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CbBx_ClipType2.Items.AddRange(New Object() {"無し", "矩形", "楕円", "三角形", "菱形", "五角形", "三芒星", "四芒星", "五芒星", "六芒星"})
        Me._CbBx_ClipType2.Location = New System.Drawing.Point(21, 35)
        Me._CbBx_ClipType2.MaxDropDownItems = 20
        Me._CbBx_ClipType2.Name = "_CbBx_ClipType2"
        Me._CbBx_ClipType2.Size = New System.Drawing.Size(60, 20)
        Me._CbBx_ClipType2.TabIndex = 10
        Me._TT.SetToolTip(Me._CbBx_ClipType2, "クリッピングタイプ")
        '
        '_ChkB_TxtBack
        '
        Me._ChkB_TxtBack.AutoSize = True
        Me._ChkB_TxtBack.Location = New System.Drawing.Point(123, 32)
        Me._ChkB_TxtBack.Name = "_ChkB_TxtBack"
        Me._ChkB_TxtBack.Size = New System.Drawing.Size(60, 16)
        Me._ChkB_TxtBack.TabIndex = 6
        Me._ChkB_TxtBack.Text = "背景色"
        Me._ChkB_TxtBack.UseVisualStyleBackColor = True
        '
        '_ChkB_TxtBold
        '
        Me._ChkB_TxtBold.AutoSize = True
        Me._ChkB_TxtBold.Location = New System.Drawing.Point(6, 12)
        Me._ChkB_TxtBold.Name = "_ChkB_TxtBold"
        Me._ChkB_TxtBold.Size = New System.Drawing.Size(48, 16)
        Me._ChkB_TxtBold.TabIndex = 1
        Me._ChkB_TxtBold.Text = "太字"
        Me._ChkB_TxtBold.UseVisualStyleBackColor = True
        '
        '_ChkB_TxtBox
        '
        Me._ChkB_TxtBox.AutoSize = True
        Me._ChkB_TxtBox.Location = New System.Drawing.Point(60, 32)
        Me._ChkB_TxtBox.Name = "_ChkB_TxtBox"
        Me._ChkB_TxtBox.Size = New System.Drawing.Size(59, 16)
        Me._ChkB_TxtBox.TabIndex = 4
        Me._ChkB_TxtBox.Text = "枠囲み"
        Me._ChkB_TxtBox.UseVisualStyleBackColor = True
        '
        '_ChkB_TxtIta
        '
        Me._ChkB_TxtIta.AutoSize = True
        Me._ChkB_TxtIta.Location = New System.Drawing.Point(6, 32)
        Me._ChkB_TxtIta.Name = "_ChkB_TxtIta"
        Me._ChkB_TxtIta.Size = New System.Drawing.Size(48, 16)
        Me._ChkB_TxtIta.TabIndex = 2
        Me._ChkB_TxtIta.Text = "斜体"
        Me._ChkB_TxtIta.UseVisualStyleBackColor = True
        '
        '_ChkB_KeepAsp1
        '
        Me._ChkB_KeepAsp1.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me._ChkB_KeepAsp1.Checked = False
        Me._ChkB_KeepAsp1.Location = New System.Drawing.Point(275, 12)
        Me._ChkB_KeepAsp1.Name = "_ChkB_KeepAsp1"
        Me._ChkB_KeepAsp1.Size = New System.Drawing.Size(58, 45)
        Me._ChkB_KeepAsp1.TabIndex = 5
        Me._ChkB_KeepAsp1.Text = "縦横比を保つ"
        Me._ChkB_KeepAsp1.UseVisualStyleBackColor = True
        '
        '_ChkB_KeepAsp2
        '
        Me._ChkB_KeepAsp2.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me._ChkB_KeepAsp2.Checked = False
        Me._ChkB_KeepAsp2.Location = New System.Drawing.Point(275, 12)
        Me._ChkB_KeepAsp2.Name = "_ChkB_KeepAsp2"
        Me._ChkB_KeepAsp2.Size = New System.Drawing.Size(58, 45)
        Me._ChkB_KeepAsp2.TabIndex = 5
        Me._ChkB_KeepAsp2.Text = "縦横比を保つ"
        Me._ChkB_KeepAsp2.UseVisualStyleBackColor = True
        '
        '_ChkB_Move1
        '
        Me._ChkB_Move1.Appearance = System.Windows.Forms.Appearance.Button
        Me._ChkB_Move1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkB_Move1.Enabled = False
        Me._ChkB_Move1.Location = New System.Drawing.Point(2, 34)
        Me._ChkB_Move1.Name = "_ChkB_Move1"
        Me._ChkB_Move1.Size = New System.Drawing.Size(15, 18)
        Me._ChkB_Move1.TabIndex = 50
        Me._TT.SetToolTip(Me._ChkB_Move1, "レイアウト枠1")
        Me._ChkB_Move1.UseVisualStyleBackColor = False
        '
        '_ChkB_Move2
        '
        Me._ChkB_Move2.Appearance = System.Windows.Forms.Appearance.Button
        Me._ChkB_Move2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkB_Move2.Enabled = False
        Me._ChkB_Move2.Location = New System.Drawing.Point(2, 34)
        Me._ChkB_Move2.Name = "_ChkB_Move2"
        Me._ChkB_Move2.Size = New System.Drawing.Size(15, 18)
        Me._ChkB_Move2.TabIndex = 54
        Me._TT.SetToolTip(Me._ChkB_Move2, "レイアウト枠2")
        Me._ChkB_Move2.UseVisualStyleBackColor = False
        '
        '_ChkB_Move3
        '
        Me._ChkB_Move3.Appearance = System.Windows.Forms.Appearance.Button
        Me._ChkB_Move3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkB_Move3.Enabled = False
        Me._ChkB_Move3.Location = New System.Drawing.Point(121, 10)
        Me._ChkB_Move3.Name = "_ChkB_Move3"
        Me._ChkB_Move3.Size = New System.Drawing.Size(15, 18)
        Me._ChkB_Move3.TabIndex = 59
        Me._TT.SetToolTip(Me._ChkB_Move3, "レイアウト枠  文字")
        Me._ChkB_Move3.UseVisualStyleBackColor = False
        '
        '_ChkB_TxtShadow
        '
        Me._ChkB_TxtShadow.AutoSize = True
        Me._ChkB_TxtShadow.Location = New System.Drawing.Point(60, 12)
        Me._ChkB_TxtShadow.Name = "_ChkB_TxtShadow"
        Me._ChkB_TxtShadow.Size = New System.Drawing.Size(57, 16)
        Me._ChkB_TxtShadow.TabIndex = 3
        Me._ChkB_TxtShadow.Text = "影付き"
        Me._ChkB_TxtShadow.UseVisualStyleBackColor = True
        '
        '_ChkB_UseColMod1
        '
        Me._ChkB_UseColMod1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ChkB_UseColMod1.AutoSize = True
        Me._ChkB_UseColMod1.Location = New System.Drawing.Point(661, 6)
        Me._ChkB_UseColMod1.Name = "_ChkB_UseColMod1"
        Me._ChkB_UseColMod1.Size = New System.Drawing.Size(15, 14)
        Me._ChkB_UseColMod1.TabIndex = 5
        Me._TT.SetToolTip(Me._ChkB_UseColMod1, "色調整有効")
        Me._ChkB_UseColMod1.UseVisualStyleBackColor = True
        '
        '_ChkB_UseColMod2
        '
        Me._ChkB_UseColMod2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ChkB_UseColMod2.AutoSize = True
        Me._ChkB_UseColMod2.Location = New System.Drawing.Point(661, 6)
        Me._ChkB_UseColMod2.Name = "_ChkB_UseColMod2"
        Me._ChkB_UseColMod2.Size = New System.Drawing.Size(15, 14)
        Me._ChkB_UseColMod2.TabIndex = 5
        Me._TT.SetToolTip(Me._ChkB_UseColMod2, "色調整有効")
        Me._ChkB_UseColMod2.UseVisualStyleBackColor = True
        '
        '_ChkB_TxtVirt
        '
        Me._ChkB_TxtVirt.AutoSize = True
        Me._ChkB_TxtVirt.Location = New System.Drawing.Point(123, 12)
        Me._ChkB_TxtVirt.Name = "_ChkB_TxtVirt"
        Me._ChkB_TxtVirt.Size = New System.Drawing.Size(57, 16)
        Me._ChkB_TxtVirt.TabIndex = 5
        Me._ChkB_TxtVirt.Text = "縦書き"
        Me._ChkB_TxtVirt.UseVisualStyleBackColor = True
        '
        '_CMS
        '
        Me._CMS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._MI_Max, Me._MI_0, Me._MI_Min})
        Me._CMS.Name = "_CMS"
        Me._CMS.Size = New System.Drawing.Size(92, 70)
        '
        '_MI_Max
        '
        Me._MI_Max.Name = "_MI_Max"
        Me._MI_Max.Size = New System.Drawing.Size(91, 22)
        Me._MI_Max.Text = "Max"
        '
        '_MI_0
        '
        Me._MI_0.Name = "_MI_0"
        Me._MI_0.Size = New System.Drawing.Size(91, 22)
        Me._MI_0.Text = "0"
        '
        '_MI_Min
        '
        Me._MI_Min.Name = "_MI_Min"
        Me._MI_Min.Size = New System.Drawing.Size(91, 22)
        Me._MI_Min.Text = "Min"
        '
        '_DirTV
        '
        Me._DirTV.AllowDrop = True
        Me._DirTV.CheckBoxes = False
        Me._DirTV.Dock = System.Windows.Forms.DockStyle.Fill
        Me._DirTV.FullRowSelect = False
        Me._DirTV.HideSelection = False
        Me._DirTV.ImageIndex = 0
        Me._DirTV.ImageKey = ""
        Me._DirTV.Indent = 19
        Me._DirTV.ItemHeight = 16
        Me._DirTV.LabelEdit = False
        Me._DirTV.LineColor = System.Drawing.Color.Black
        Me._DirTV.Location = New System.Drawing.Point(0, 0)
        Me._DirTV.Name = "_DirTV"
        Me._DirTV.OzEnableHover = False
        Me._DirTV.OzEnableThumb = False
        Me._DirTV.OzEnableZip = False
        Me._DirTV.OzSelectedDirectory = Nothing
        Me._DirTV.OzSelectedDrive = "C"
        Me._DirTV.PathSeparator = "\"
        Me._DirTV.Scrollable = True
        Me._DirTV.SelectedImageIndex = 0
        Me._DirTV.SelectedImageKey = ""
        Me._DirTV.SelectedNode = Nothing
        Me._DirTV.ShowLines = True
        Me._DirTV.ShowNodeToolTips = True
        Me._DirTV.ShowPlusMinus = True
        Me._DirTV.ShowRootLines = True
        Me._DirTV.Size = New System.Drawing.Size(158, 207)
        Me._DirTV.StateImageList = Nothing
        Me._DirTV.TabIndex = 0
        Me._DirTV.TreeViewNodeSorter = Nothing
        '
        '_FileLV
        '
        Me._FileLV.AllowDrop = True
        Me._FileLV.BackColor = System.Drawing.Color.WhiteSmoke
        Me._FileLV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._FileLV.Dock = System.Windows.Forms.DockStyle.Fill
        Me._FileLV.HideSelection = False
        Me._FileLV.Location = New System.Drawing.Point(0, 0)
        Me._FileLV.Margin = New System.Windows.Forms.Padding(0)
        Me._FileLV.MultiSelect = False
        Me._FileLV.Name = "_FileLV"
        Me._FileLV.OwnerDraw = True
        Me._FileLV.OzAutoSaveThumbnail = False
        Me._FileLV.OzBackColor = System.Drawing.Color.WhiteSmoke
        Me._FileLV.OzCheckBox = False
        Me._FileLV.OzColorDeapth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me._FileLV.OzDirectory = Nothing
        Me._FileLV.OzEnableZip = True
        Me._FileLV.OzMultiSelect = False
        Me._FileLV.OzSelectedColor = System.Drawing.Color.Red
        Me._FileLV.OzSelectedFile = Nothing
        Me._FileLV.OzThumbnailSize = New System.Drawing.Size(64, 64)
        Me._FileLV.ShowItemToolTips = True
        Me._FileLV.Size = New System.Drawing.Size(158, 222)
        Me._FileLV.TabIndex = 0
        Me._FileLV.UseCompatibleStateImageBehavior = False
        '
        '_GB1
        '
        Me._GB1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._GB1.Controls.Add(Me._ChkB_Move1)
        Me._GB1.Controls.Add(Me._TB_DspMrg1)
        Me._GB1.Controls.Add(Me._UD_LocX1)
        Me._GB1.Controls.Add(Me._UD_LocY1)
        Me._GB1.Controls.Add(Me._UD_Opa1)
        Me._GB1.Controls.Add(Me._UD_Zoom1)
        Me._GB1.Controls.Add(Me._L30)
        Me._GB1.Controls.Add(Me._L31)
        Me._GB1.Controls.Add(Me._L32)
        Me._GB1.Controls.Add(Me._L33)
        Me._GB1.Location = New System.Drawing.Point(6, 29)
        Me._GB1.Name = "_GB1"
        Me._GB1.Size = New System.Drawing.Size(238, 56)
        Me._GB1.TabIndex = 10
        Me._GB1.TabStop = False
        Me._GB1.Text = "画像1"
        '
        '_TB_DspMrg1
        '
        Me._TB_DspMrg1.BackColor = System.Drawing.Color.White
        Me._TB_DspMrg1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._TB_DspMrg1.Location = New System.Drawing.Point(18, 33)
        Me._TB_DspMrg1.Name = "_TB_DspMrg1"
        Me._TB_DspMrg1.ReadOnly = True
        Me._TB_DspMrg1.Size = New System.Drawing.Size(100, 19)
        Me._TB_DspMrg1.TabIndex = 4
        Me._TB_DspMrg1.TabStop = False
        Me._TB_DspMrg1.Text = "W：0×H：0"
        Me._TB_DspMrg1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_UD_LocX1
        '
        Me._UD_LocX1.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_LocX1.AllowKeyInput = True
        Me._UD_LocX1.AutoIncrement = True
        Me._UD_LocX1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_LocX1.BackColor = System.Drawing.SystemColors.Window
        Me._UD_LocX1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_LocX1.ContextMenuStrip = Me._CMS
        Me._UD_LocX1.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.NoSelection
        Me._UD_LocX1.DecimalPlaces = 0
        Me._UD_LocX1.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_LocX1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_LocX1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_LocX1.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_LocX1.InputType = OzUD.OzUD.EnumInputType.[Integer]
        Me._UD_LocX1.InsertMode = True
        Me._UD_LocX1.IntDate = 0
        Me._UD_LocX1.IntTime = 0
        Me._UD_LocX1.Location = New System.Drawing.Point(17, 12)
        Me._UD_LocX1.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_LocX1.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me._UD_LocX1.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me._UD_LocX1.Name = "_UD_LocX1"
        Me._UD_LocX1.PaddingZeroLength = 0
        Me._UD_LocX1.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_LocX1.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_LocX1.Size = New System.Drawing.Size(48, 19)
        Me._UD_LocX1.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_LocX1.TabIndex = 1
        Me._UD_LocX1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_LocX1.ThousandsSeparator = False
        Me._UD_LocX1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_LocX1.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.Text
        '
        '_UD_LocY1
        '
        Me._UD_LocY1.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_LocY1.AllowKeyInput = True
        Me._UD_LocY1.AutoIncrement = True
        Me._UD_LocY1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_LocY1.BackColor = System.Drawing.SystemColors.Window
        Me._UD_LocY1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_LocY1.ContextMenuStrip = Me._CMS
        Me._UD_LocY1.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.NoSelection
        Me._UD_LocY1.DecimalPlaces = 0
        Me._UD_LocY1.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_LocY1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_LocY1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_LocY1.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_LocY1.InputType = OzUD.OzUD.EnumInputType.[Integer]
        Me._UD_LocY1.InsertMode = True
        Me._UD_LocY1.IntDate = 0
        Me._UD_LocY1.IntTime = 0
        Me._UD_LocY1.Location = New System.Drawing.Point(77, 12)
        Me._UD_LocY1.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_LocY1.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me._UD_LocY1.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me._UD_LocY1.Name = "_UD_LocY1"
        Me._UD_LocY1.PaddingZeroLength = 0
        Me._UD_LocY1.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_LocY1.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_LocY1.Size = New System.Drawing.Size(48, 19)
        Me._UD_LocY1.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_LocY1.TabIndex = 2
        Me._UD_LocY1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_LocY1.ThousandsSeparator = False
        Me._UD_LocY1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_LocY1.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.Text
        '
        '_UD_Opa1
        '
        Me._UD_Opa1.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Opa1.AllowKeyInput = True
        Me._UD_Opa1.AutoIncrement = True
        Me._UD_Opa1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_Opa1.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Opa1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_Opa1.ContextMenuStrip = Me._CMS
        Me._UD_Opa1.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.NoSelection
        Me._UD_Opa1.DecimalPlaces = 0
        Me._UD_Opa1.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_Opa1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_Opa1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Opa1.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Opa1.InputType = OzUD.OzUD.EnumInputType.[Integer]
        Me._UD_Opa1.InsertMode = True
        Me._UD_Opa1.IntDate = 0
        Me._UD_Opa1.IntTime = 0
        Me._UD_Opa1.Location = New System.Drawing.Point(173, 33)
        Me._UD_Opa1.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_Opa1.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me._UD_Opa1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Opa1.Name = "_UD_Opa1"
        Me._UD_Opa1.PaddingZeroLength = 0
        Me._UD_Opa1.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Opa1.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_Opa1.Size = New System.Drawing.Size(60, 19)
        Me._UD_Opa1.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Opa1.TabIndex = 5
        Me._UD_Opa1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_Opa1.ThousandsSeparator = False
        Me._TT.SetToolTip(Me._UD_Opa1, "100=不透明")
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
