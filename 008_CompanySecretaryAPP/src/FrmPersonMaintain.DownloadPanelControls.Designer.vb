Partial Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Friend WithEvents tb_RegOffice_DateFiledPSC As System.Windows.Forms.TextBox
    Friend WithEvents tb_RegNo_DateFiledPSC As System.Windows.Forms.TextBox
    Friend WithEvents tb_CorpName_DateFiledPSC As System.Windows.Forms.TextBox
    Friend WithEvents cb_GovLaw_DataChangedPSC As System.Windows.Forms.CheckBox
    Friend WithEvents cb_LegalForm_DataChangedPSC As System.Windows.Forms.CheckBox
    Friend WithEvents cb_PlaceOfReg_DataChangedPSC As System.Windows.Forms.CheckBox
    Friend WithEvents cb_RegOffice_DataChangedPSC As System.Windows.Forms.CheckBox
    Friend WithEvents cb_RegNo_DataChangedPSC As System.Windows.Forms.CheckBox
    Friend WithEvents cb_CorpName_DataChangedPSC As System.Windows.Forms.CheckBox
    Friend WithEvents cb_CorpName_FiledPSC As System.Windows.Forms.CheckBox
    Friend WithEvents cb_PlaceOfReg_FiledPSC As System.Windows.Forms.CheckBox
    Friend WithEvents cb_RegNo_FiledPSC As System.Windows.Forms.CheckBox
    Friend WithEvents cb_RegOffice_FiledPSC As System.Windows.Forms.CheckBox
    Friend WithEvents cb_GovLaw_FiledPSC As System.Windows.Forms.CheckBox
    Friend WithEvents cb_LegalForm_FiledPSC As System.Windows.Forms.CheckBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents pnlPSCChanges As System.Windows.Forms.Panel
    Friend WithEvents tb_Resigned_DateFiledPSC As System.Windows.Forms.TextBox
    Friend WithEvents tb_Appointed_DateFiledPSC As System.Windows.Forms.TextBox
    Friend WithEvents tb_Nature_DateFiled As System.Windows.Forms.TextBox
    Friend WithEvents tb_ServiceAddress_DateFiledPSC As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents cb_Nature_DataChanged As System.Windows.Forms.CheckBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents cb_ServiceAddress_DataChangedPSC As System.Windows.Forms.CheckBox
    Friend WithEvents cb_ServiceAddress_FiledPSC As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Nature_Filed As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Appointed_DataChangedPSC As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Resigned_DataChangedPSC As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Resigned_FiledPSC As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Appointed_FiledPSC As System.Windows.Forms.CheckBox
    Friend WithEvents gb_Restrictions As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents cbo_WithdrawalReason As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents pnlDownload As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents pnlDownloadContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents ep_Warn As System.Windows.Forms.ErrorProvider
    Friend WithEvents grdOfficerDownloadDiffs As Janus.Windows.GridEX.GridEX
    Friend WithEvents btn_Update As Janus.Windows.EditControls.UIButton
    Friend WithEvents ilRibbon As System.Windows.Forms.ImageList
    Friend WithEvents rtab_MainComms As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents rgrp_CMove As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rbtn_CBack As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_CNext As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rgrp_CEdit As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rbtn_CAdd As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_CEdit As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_CDelete As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rgrp_CControl As Janus.Windows.Ribbon.RibbonGroup
#End Region
End Class
