Partial Class FormMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents _B_ModCol1 As Button
    Friend WithEvents _B_ModCol2 As Button
    Friend WithEvents _B_BackCol3 As Button
    Friend WithEvents _B_Wrt As Button
    Friend WithEvents _CbBx_Align As ComboBox
    Friend WithEvents _CbBx_CmbiType As ComboBox
    Friend WithEvents _CbBx_ColType1 As ComboBox
    Friend WithEvents _CbBx_ColType2 As ComboBox
    Friend WithEvents _CbBx_DrawType As ComboBox
    Friend WithEvents _CbBx_Font As ComboBox
    Friend WithEvents _CbBx_Grad As ComboBox
    Friend WithEvents _CbBx_OutFmt As ComboBox
    Friend WithEvents _CbBx_Rot1 As ComboBox
    Friend WithEvents _CbBx_Rot2 As ComboBox
    Friend WithEvents _CbBx_Src1 As ComboBox
    Friend WithEvents _CbBx_Src2 As ComboBox
    Friend WithEvents _CbBx_ClipType1 As ComboBox
    Friend WithEvents _CbBx_ClipType2 As ComboBox
    Friend WithEvents _ChkB_TxtBack As CheckBox
    Friend WithEvents _ChkB_TxtBold As CheckBox
    Friend WithEvents _ChkB_TxtBox As CheckBox
    Friend WithEvents _ChkB_TxtIta As CheckBox
    Friend WithEvents _ChkB_KeepAsp1 As CheckBox
    Friend WithEvents _ChkB_KeepAsp2 As CheckBox
    Friend WithEvents _ChkB_Move1 As CheckBox
    Friend WithEvents _ChkB_Move2 As CheckBox
    Friend WithEvents _ChkB_Move3 As CheckBox
    Friend WithEvents _ChkB_TxtShadow As CheckBox
    Friend WithEvents _ChkB_UseColMod1 As CheckBox
    Friend WithEvents _ChkB_UseColMod2 As CheckBox
    Friend WithEvents _ChkB_TxtVirt As CheckBox
    Friend WithEvents _CMS As ContextMenuStrip
    Friend WithEvents _ColDlg As ColorDialog
    Friend WithEvents _DirTV As OzDirTV.OzDirTreeView
    Friend WithEvents _FileLV As OzTNLV.OzTNLV
    Friend WithEvents _GB1 As GroupBox
    Friend WithEvents _GB2 As GroupBox
    Friend WithEvents _GB3 As GroupBox
    Friend WithEvents _GB_RotImg1 As GroupBox
    Friend WithEvents _GB_RotImg2 As GroupBox
    Friend WithEvents _GB_Style As GroupBox
    Friend WithEvents _GB_Clip1 As GroupBox
    Friend WithEvents _GB_Clip2 As GroupBox
    Friend WithEvents _L01 As Label
    Friend WithEvents _L02 As Label
    Friend WithEvents _L03 As Label
    Friend WithEvents _L04 As Label
    Friend WithEvents _L05 As Label

End Class
