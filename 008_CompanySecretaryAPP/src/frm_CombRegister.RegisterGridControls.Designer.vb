Partial Class frm_CombRegister
    Inherits System.Windows.Forms.Form

    Friend WithEvents ddc_SAAuthorise As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_SAReAuthorise As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_SAActivate As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_SADeActivate As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_SAStatus As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_PrintForm As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents lblCharityRegNo As System.Windows.Forms.Label
    Friend WithEvents tb_CharityRegno As System.Windows.Forms.TextBox
    Friend WithEvents lblCountryOfLegislation As System.Windows.Forms.Label
    Friend WithEvents cboCountryOfLegislation As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents cb_ConsentGiven As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents lbl_OSUsername As System.Windows.Forms.Label
    Friend WithEvents lbl_OS As System.Windows.Forms.Label
    Friend WithEvents tb_OSUsername As System.Windows.Forms.TextBox
    Friend WithEvents rgrp_Openspace As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rbtn_Openspace As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents lblSection60 As System.Windows.Forms.Label
    Friend WithEvents cbo_Section60 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents btn_SelectOpenSpaceClient As System.Windows.Forms.Button
    Friend WithEvents lblDocumentsWarn As System.Windows.Forms.Label
    Friend WithEvents lblServicesWarn As System.Windows.Forms.Label
    Friend WithEvents grd_JobsAndServices As Janus.Windows.GridEX.GridEX
    Friend WithEvents GrdDocuments As Janus.Windows.GridEX.GridEX
    Friend WithEvents GrdDividends As Janus.Windows.GridEX.GridEX
    Friend WithEvents lblDividendsWarn As System.Windows.Forms.Label
    Friend WithEvents GrdShareHolders As Janus.Windows.GridEX.GridEX
    Friend WithEvents lblShareHoldersWarn As System.Windows.Forms.Label
    Friend WithEvents GrdShareType As Janus.Windows.GridEX.GridEX
    Friend WithEvents lblShareTypesWarn As System.Windows.Forms.Label
    Friend WithEvents grd_Links As Janus.Windows.GridEX.GridEX
    Friend WithEvents lblLinksWarn As System.Windows.Forms.Label
    Friend WithEvents grdShareCertificates As Janus.Windows.GridEX.GridEX
    Friend WithEvents lblShareCertificatesWarn As System.Windows.Forms.Label
    Friend WithEvents grd_Comms As Janus.Windows.GridEX.GridEX
    Friend WithEvents lblCommunicationsWarn As System.Windows.Forms.Label
    Friend WithEvents grd_Minutes As Janus.Windows.GridEX.GridEX
    Friend WithEvents lblMinutesWarn As System.Windows.Forms.Label
    Friend WithEvents GrdOfficers As Janus.Windows.GridEX.GridEX
    Friend WithEvents lblOfficersWarn As System.Windows.Forms.Label
    Friend WithEvents rGrp_Reports As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rbtn_ClientReports As Janus.Windows.Ribbon.ButtonCommand
End Class
