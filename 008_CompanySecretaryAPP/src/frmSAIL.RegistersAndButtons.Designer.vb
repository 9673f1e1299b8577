Partial Class frmSAIL
    Inherits CompanySecretary_APP.frm_Master_Basic

    Friend WithEvents cb_RegOfSecs_AD04 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_RegOfSecs_AD03 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_RegOfSecs As System.Windows.Forms.CheckBox
    Friend WithEvents cb_DirsIndemnities_AD04 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_DirServContracts_AD03 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_DirsIndemnities As System.Windows.Forms.CheckBox
    Friend WithEvents cb_DirServContracts_AD04 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_DirsIndemnities_AD03 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_DirServContracts As System.Windows.Forms.CheckBox
    Friend WithEvents cb_RegOfDirectors_AD04 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_RegOfDirectors_AD03 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_RegOfDirectors As System.Windows.Forms.CheckBox
    Friend WithEvents lb_AD04 As System.Windows.Forms.Label
    Friend WithEvents lb_AD03 As System.Windows.Forms.Label
    Friend WithEvents cb_RegOfMembers_AD04 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_RegOfMembers_AD03 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_RegOfMembers As System.Windows.Forms.CheckBox
    Friend WithEvents bt_Save As System.Windows.Forms.Button
    Friend WithEvents bt_Close As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents bt_CopyPresentersAddress As System.Windows.Forms.Button
    Friend WithEvents bt_CopyBillingAddress As System.Windows.Forms.Button
    Friend WithEvents bt_CopyBusinessAddress As System.Windows.Forms.Button
    Friend WithEvents MCountryCombo As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents cb_FileAD02 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cb_RegOfPSCs_AD04 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_RegOfPSCs_AD03 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_RegOfPSCs As System.Windows.Forms.CheckBox
    Friend WithEvents cb_RegOfHistoricMembers_AD04 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_RegOfHistoricMembers_AD03 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_RegOfHistoricMembers As System.Windows.Forms.CheckBox
    Friend WithEvents cb_RegOfHistoricPSCs_AD04 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_RegOfHistoricPSCs_AD03 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_RegOfHistoricPSCs As System.Windows.Forms.CheckBox
    Friend WithEvents pnl_1 As System.Windows.Forms.Panel
    Friend WithEvents pnl_5 As System.Windows.Forms.Panel
    Friend WithEvents pnl_2 As System.Windows.Forms.Panel
    Friend WithEvents pnl_6 As System.Windows.Forms.Panel
    Friend WithEvents tp_RecordsAtCH As System.Windows.Forms.TabPage
    Friend WithEvents cb_RegOfPSCs_CH_EW As System.Windows.Forms.CheckBox
End Class
