Partial Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

    Friend WithEvents rbtn_Add As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_Edit As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_Delete As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rGrp_Shares As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rbtn_PrintShares As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_JointShares As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents bw_SetGrids As System.ComponentModel.BackgroundWorker
    Friend WithEvents UiTabDistGroups As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents tb_Website As System.Windows.Forms.TextBox
    Friend WithEvents LinkWebSite As System.Windows.Forms.LinkLabel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents tb_Info As System.Windows.Forms.TextBox
    Friend WithEvents cb_VisibleToClientManager As System.Windows.Forms.CheckBox
    Friend WithEvents UiDocuments As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents rGrp_Extra As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rbtn_AllAddresses As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents mccAssignedTo As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents rgrp_R64_8 As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents ddc_R64_8 As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_64_8SA As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_SA_Authorise As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_SA_ReAuthorise As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_SA_Activate As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_SA_DeActivate As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_SA_Status As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_ViewAllSubmissions As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_64_8PAYE As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_PAYEAuthorise As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_PAYEReAuthorise As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_PAYEActivate As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_PAYEDeActivate As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_PAYEStatus As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_64_8CIS As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_CISAuthorise As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_CISReAuthorise As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_CISActivate As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_CISDeActivate As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_CISStatus As Janus.Windows.Ribbon.DropDownCommand
End Class
