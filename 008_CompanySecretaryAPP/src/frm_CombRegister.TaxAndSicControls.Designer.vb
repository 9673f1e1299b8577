Partial Class frm_CombRegister
    Inherits System.Windows.Forms.Form

    Friend WithEvents tb_AccountsOfficeRef As System.Windows.Forms.TextBox
    Friend WithEvents tb_TaxDistrict As System.Windows.Forms.TextBox
    Friend WithEvents lblTaxDistrict As System.Windows.Forms.Label
    Friend WithEvents tb_UTR As System.Windows.Forms.TextBox
    Friend WithEvents lbl_UTR As System.Windows.Forms.Label
    Friend WithEvents cb_Proof As System.Windows.Forms.CheckBox
    Friend WithEvents UiTabPage3 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents UitabSIC As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents tb_SIC4_DESC As System.Windows.Forms.TextBox
    Friend WithEvents tb_SIC3_DESC As System.Windows.Forms.TextBox
    Friend WithEvents tb_SIC2_DESC As System.Windows.Forms.TextBox
    Friend WithEvents tb_SIC1_DESC As System.Windows.Forms.TextBox
    Friend WithEvents ln_SIC4 As System.Windows.Forms.LinkLabel
    Friend WithEvents ln_SIC3 As System.Windows.Forms.LinkLabel
    Friend WithEvents ln_SIC2 As System.Windows.Forms.LinkLabel
    Friend WithEvents ln_SIC1 As System.Windows.Forms.LinkLabel
    Friend WithEvents tb_SIC2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tb_SIC4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tb_SIC3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tb_SIC1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lb_SIC4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lb_SIC3 As System.Windows.Forms.Label
    Friend WithEvents lb_SIC1 As System.Windows.Forms.Label
    Friend WithEvents lb_PlaceOfReg As System.Windows.Forms.Label
    Friend WithEvents MPlaceOfReg As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents linkWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents rib_CombReg As Janus.Windows.Ribbon.Ribbon
    Friend WithEvents rtab_Main As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents rGrp_Secretary As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents bt_Check As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents UiAnnualReturn As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents bt_Sail As Janus.Windows.Ribbon.ButtonCommand

End Class
