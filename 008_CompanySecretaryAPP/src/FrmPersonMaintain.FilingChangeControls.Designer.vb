Partial Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cb_Occupation_DataChanged As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cb_ServiceAddress_DataChanged As System.Windows.Forms.CheckBox
    Friend WithEvents cb_ServiceAddress_Filed As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Occupation_Filed As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Appointed_DataChanged As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Resigned_DataChanged As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Resigned_Filed As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Appointed_Filed As System.Windows.Forms.CheckBox
    Friend WithEvents PnlCorpChanges As System.Windows.Forms.Panel
    Friend WithEvents tb_GovLaw_DateFiled As System.Windows.Forms.TextBox
    Friend WithEvents tb_LegalForm_DateFiled As System.Windows.Forms.TextBox
    Friend WithEvents tb_PlaceOfReg_DateFiled As System.Windows.Forms.TextBox
    Friend WithEvents tb_RegOffice_DateFiled As System.Windows.Forms.TextBox
    Friend WithEvents tb_RegNo_DateFiled As System.Windows.Forms.TextBox
    Friend WithEvents tb_CorpName_DateFiled As System.Windows.Forms.TextBox
    Friend WithEvents cb_GovLaw_DataChanged As System.Windows.Forms.CheckBox
    Friend WithEvents cb_LegalForm_DataChanged As System.Windows.Forms.CheckBox
    Friend WithEvents cb_PlaceOfReg_DataChanged As System.Windows.Forms.CheckBox
    Friend WithEvents cb_RegOffice_DataChanged As System.Windows.Forms.CheckBox
    Friend WithEvents cb_RegNo_DataChanged As System.Windows.Forms.CheckBox
    Friend WithEvents cb_CorpName_DataChanged As System.Windows.Forms.CheckBox
    Friend WithEvents cb_CorpName_Filed As System.Windows.Forms.CheckBox
    Friend WithEvents cb_PlaceOfReg_Filed As System.Windows.Forms.CheckBox
    Friend WithEvents cb_RegNo_Filed As System.Windows.Forms.CheckBox
    Friend WithEvents cb_RegOffice_Filed As System.Windows.Forms.CheckBox
    Friend WithEvents cb_GovLaw_Filed As System.Windows.Forms.CheckBox
    Friend WithEvents cb_LegalForm_Filed As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents pnlIndChanges As System.Windows.Forms.Panel
    Friend WithEvents tb_LLPMemberStat_DateFiled As System.Windows.Forms.TextBox
    Friend WithEvents tb_CountryOfRes_DateFiled As System.Windows.Forms.TextBox
    Friend WithEvents tb_ResAddress_DateFiled As System.Windows.Forms.TextBox
    Friend WithEvents tb_Nationality_DateFiled As System.Windows.Forms.TextBox
    Friend WithEvents tb_Name_DateFiled As System.Windows.Forms.TextBox
    Friend WithEvents cb_LLPMemberStat_DataChanged As System.Windows.Forms.CheckBox
    Friend WithEvents cb_CountryOfRes_DataChanged As System.Windows.Forms.CheckBox
    Friend WithEvents cb_ResAddress_DataChanged As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Nationality_DataChanged As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Name_DataChanged As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Name_Filed As System.Windows.Forms.CheckBox
    Friend WithEvents cb_ResAddress_Filed As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Nationality_Filed As System.Windows.Forms.CheckBox
    Friend WithEvents cb_LLPMemberStat_Filed As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cb_CountryOfRes_Filed As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PnlCorp As System.Windows.Forms.Panel

End Class
