Partial Class frm_CombRegister
    Inherits System.Windows.Forms.Form

    Friend WithEvents bt_LastName As System.Windows.Forms.Button
    Friend WithEvents tb_CompanyName As System.Windows.Forms.TextBox
    Friend WithEvents lb_CoName As System.Windows.Forms.Label
    Friend WithEvents cb_DoormantCompany As System.Windows.Forms.CheckBox
    Friend WithEvents gb_AnnualReturn As System.Windows.Forms.GroupBox
    Friend WithEvents ln_LastMembersList As System.Windows.Forms.LinkLabel
    Friend WithEvents ln_Next_AR_Due As System.Windows.Forms.LinkLabel
    Friend WithEvents ln_Next_AR_MadeUpTo As System.Windows.Forms.LinkLabel
    Friend WithEvents ln_Last_AR_MadeUpTo As System.Windows.Forms.LinkLabel
    Friend WithEvents tb_LastMembersList As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lb_LastMembersList As System.Windows.Forms.Label
    Friend WithEvents tb_Next_AR_Due As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lb_Next_AR_Due As System.Windows.Forms.Label
    Friend WithEvents tb_Next_AR_MadeUpTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lb_Next_AR_MadeUpTo As System.Windows.Forms.Label
    Friend WithEvents tb_Last_AR_MadeUpTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lb_Last_AR_MadeUpTo As System.Windows.Forms.Label
    Friend WithEvents gb_Accounts As System.Windows.Forms.GroupBox
    Friend WithEvents ln_NextAccountsDue As System.Windows.Forms.LinkLabel
    Friend WithEvents ln_NextAccountsMadeUpTo As System.Windows.Forms.LinkLabel
    Friend WithEvents ln_LastAccountsMadeUpTo As System.Windows.Forms.LinkLabel
    Friend WithEvents tb_NextAccountsDue As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lb_NextAccountsDue As System.Windows.Forms.Label
    Friend WithEvents tb_NextAccountsMadeUpTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lb_NextAccountsMadeUpTo As System.Windows.Forms.Label
    Friend WithEvents tb_LastAccountsMadeUpTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lb_LastAccountsMadeUpTo As System.Windows.Forms.Label
    Friend WithEvents lb_DissolvedDate As System.Windows.Forms.Label
    Friend WithEvents ln_DissolvedDate As System.Windows.Forms.LinkLabel
    Friend WithEvents tb_DissolvedDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ln_DateOfIncorporation As System.Windows.Forms.LinkLabel
    Friend WithEvents tb_DateOfIncorporation As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lb_DateOfIncorporation As System.Windows.Forms.Label
    Friend WithEvents lb_CompanyType As System.Windows.Forms.Label
    Friend WithEvents tb_ClientRef As System.Windows.Forms.TextBox
    Friend WithEvents lb_ClientRef As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents imgStatus As System.Windows.Forms.ImageList
    Friend WithEvents MCompanyType As Janus.Windows.GridEX.EditControls.MultiColumnCombo
End Class
