Partial Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

    Friend WithEvents tb_OfficerOccupation As System.Windows.Forms.TextBox
    Friend WithEvents tb_ServicePostcode As System.Windows.Forms.TextBox
    Friend WithEvents cb_DesignatedMember As System.Windows.Forms.CheckBox
    Friend WithEvents lb_OfficerOccupation As System.Windows.Forms.Label
    Friend WithEvents tb_ServiceCounty As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lb_CH_MemberRefNo As System.Windows.Forms.Label
    Friend WithEvents tb_CH_MemberRefNo As System.Windows.Forms.TextBox
    Friend WithEvents gp_Auth As System.Windows.Forms.GroupBox
    Friend WithEvents tb_OfficerAuth3 As System.Windows.Forms.TextBox
    Friend WithEvents dd_OfficerAuth3 As System.Windows.Forms.ComboBox
    Friend WithEvents tb_OfficerAuth2 As System.Windows.Forms.TextBox
    Friend WithEvents dd_OfficerAuth2 As System.Windows.Forms.ComboBox
    Friend WithEvents tb_OfficerAuth1 As System.Windows.Forms.TextBox
    Friend WithEvents lb_OfficerAuth3 As System.Windows.Forms.Label
    Friend WithEvents dd_OfficerAuth1 As System.Windows.Forms.ComboBox
    Friend WithEvents lb_OfficerAuth2 As System.Windows.Forms.Label
    Friend WithEvents lb_OfficerAuth1 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lb_DateLeft As System.Windows.Forms.Label
    Friend WithEvents lb_DateAppointed As System.Windows.Forms.Label
    Friend WithEvents tb_ServiceAdd2 As System.Windows.Forms.TextBox
    Friend WithEvents lb_OfficerServiceAddress As System.Windows.Forms.Label
    Friend WithEvents cb_UseDefaultAuth As System.Windows.Forms.CheckBox
    Friend WithEvents gp_ServiceAddress As System.Windows.Forms.GroupBox
    Friend WithEvents rb_OtherAddress As System.Windows.Forms.RadioButton
    Friend WithEvents rb_RegisteredOfficeAddress As System.Windows.Forms.RadioButton
    Friend WithEvents rb_ResidentailAddress As System.Windows.Forms.RadioButton
    Friend WithEvents tb_ServiceTown As System.Windows.Forms.TextBox
    Friend WithEvents gp_OfficerType As System.Windows.Forms.GroupBox
    Friend WithEvents rb_Is_Secretary As System.Windows.Forms.RadioButton
    Friend WithEvents rb_Is_Director As System.Windows.Forms.RadioButton
    Friend WithEvents tb_ServiceAdd1 As System.Windows.Forms.TextBox
    Friend WithEvents MServiceCountry As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cdateLeft As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cDateAppointed As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents PnlOfficerChanges As System.Windows.Forms.Panel
    Friend WithEvents tb_Resigned_DateFiled As System.Windows.Forms.TextBox
    Friend WithEvents tb_Appointed_DateFiled As System.Windows.Forms.TextBox
    Friend WithEvents tb_Occupation_DateFiled As System.Windows.Forms.TextBox
    Friend WithEvents tb_ServiceAddress_DateFiled As System.Windows.Forms.TextBox

End Class
