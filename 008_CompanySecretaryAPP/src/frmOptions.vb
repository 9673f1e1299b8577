' Declares the controls and private state of the options form. The controls are numeric, text and
' combo inputs for client identifiers, buttons and labels for client types and statuses,
' communications, distribution groups, grades, timesheets and paths, and text boxes and check
' boxes for agency references and online-submission credentials. Each control is a Friend
' WithEvents field, so event handlers in the class can bind to it with Handles clauses. The
' private fields below hold an invoice preference object, two Presenter_BO references and several
' Point values, which read as Nothing or (0,0) until assigned.
Imports ClientManager_BLL

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A NumericUpDown Value is a Decimal kept between the control's Minimum and Maximum, so a
    ''' value read from here is always in that range and must be converted before it is used as an
    ''' Integer.
    ''' </summary>
    Friend WithEvents nud_Client_i_Chars As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_Client_i_Chars As System.Windows.Forms.Label
    Friend WithEvents tb_Client_i_Custom As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Client_i_Custom As System.Windows.Forms.Label
    Friend WithEvents cbo_Client_i_Field As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents tb_Client_i_Prefix As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents btn_Client_Types As System.Windows.Forms.Button
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents btn_Client_Statuses As System.Windows.Forms.Button
    Friend WithEvents Label52 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each Panel is a container, so hiding, showing or moving it carries all of its child labels
    ''' and buttons with it.
    ''' </summary>
    Friend WithEvents pnlComms As System.Windows.Forms.Panel
    Friend WithEvents btn_Comms_CommsStatus As System.Windows.Forms.Button
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents btn_Comms_SubjectTypes As System.Windows.Forms.Button
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents btn_Comms_Subjects As System.Windows.Forms.Button
    Friend WithEvents btn_Comms_Templates As System.Windows.Forms.Button
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents pnlDistGroups As System.Windows.Forms.Panel
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents btn_DistGroups As System.Windows.Forms.Button
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents pnlGradeRates As System.Windows.Forms.Panel
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents btn_GradesRates As System.Windows.Forms.Button
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents pnlInvoice As System.Windows.Forms.Panel
    Friend WithEvents nud_InvoiceNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents pnlTimesheet As System.Windows.Forms.Panel
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents btn_Timesheet_Disbursements As System.Windows.Forms.Button
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents btn_Timesheet_NonChargeable As System.Windows.Forms.Button
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents cb_TimeSheet_Columns As System.Windows.Forms.CheckBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents btn_GRP_Maintain As System.Windows.Forms.Button
    ''' <summary>
    ''' For these ComboBoxes, SelectedItem is Nothing while no entry is chosen, so code reading the
    ''' separator needs to handle that case.
    ''' </summary>
    Friend WithEvents cbo_Client_b_Separator As System.Windows.Forms.ComboBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents cbo_Client_i_Separator As System.Windows.Forms.ComboBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents btn_Paths As System.Windows.Forms.Button
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents btn_SubbmissionNumber As System.Windows.Forms.Button
    Friend WithEvents tb_PAYEAgencyRef As System.Windows.Forms.TextBox
    Friend WithEvents tb_CTAgencyRef As System.Windows.Forms.TextBox
    Friend WithEvents tb_SAAgencyRef As System.Windows.Forms.TextBox
    Friend WithEvents lbl_PAYEAgency As System.Windows.Forms.Label
    Friend WithEvents lbl_CTAgency As System.Windows.Forms.Label
    Friend WithEvents lbl_SAAgency As System.Windows.Forms.Label
    Friend WithEvents lbl_OnlineSubmissions As System.Windows.Forms.Label
    Friend WithEvents cb_GRP_64_8Submit As System.Windows.Forms.CheckBox
    Friend WithEvents cb_GRP_CanUseBrarozoOpenspace As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_GRP_Openspace As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    ''' <summary>
    ''' This UIGroupBox and the UIRadioButton and UICheckBox fields come from the
    ''' Janus.Windows.EditControls library. Because they are declared WithEvents like the standard
    ''' controls, the same Handles mechanism applies to them.
    ''' </summary>
    Friend WithEvents grp_GRP_Credentials As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents lbl_OpenspaceSep As System.Windows.Forms.Label
    Friend WithEvents tb_GRP_OSPassword As System.Windows.Forms.TextBox
    Friend WithEvents tb_GRP_OSUsername As System.Windows.Forms.TextBox
    Friend WithEvents lbl_GRP_OSPassword As System.Windows.Forms.Label
    Friend WithEvents lbl_GRP_OSUsername As System.Windows.Forms.Label
    Friend WithEvents cb_GRP_UseUser As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents cb_GRP_UseGroup As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents btn_TestBRAROZOOpenspace As System.Windows.Forms.Button
    Friend WithEvents lbl_TestWarning As System.Windows.Forms.Label
    ''' <summary>
    ''' An ErrorProvider shows an icon and tooltip beside a control after SetError is called for
    ''' that control. The mark stays until another SetError call changes it, so validation must
    ''' clear it explicitly.
    ''' </summary>
    Friend WithEvents ep_Options As System.Windows.Forms.ErrorProvider
    Friend WithEvents cb_SYS_PDFLink As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents lnk_GRP_BRAROZOOpenSpace As System.Windows.Forms.LinkLabel
    Friend WithEvents cb_GRP_ModulesDisableDeleteJobs As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Grp_SaveEmailAttachments As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Datamining As System.Windows.Forms.CheckBox
    Friend WithEvents btn_Reset As System.Windows.Forms.Button
    Friend WithEvents lbl_Reset As System.Windows.Forms.Label
    Friend WithEvents lbl_VATFiler As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label

    ''' <summary>
    ''' This field is a reference that starts as Nothing, so any member access on it before
    ''' assignment raises a NullReferenceException.
    ''' </summary>
    Private SelectedInvoicePreferences As clsInvoicePreference

    ''' <summary>
    ''' m_Presenter and m_OPresenter are separate Presenter_BO fields that both start as Nothing.
    ''' Assigning one leaves the other unchanged unless both are set to the same object.
    ''' </summary>
    Private m_Presenter As Presenter_BO
    Private m_OPresenter As Presenter_BO

    ''' <summary>
    ''' Point is a structure, so each of these fields starts at (0,0) and holds its own copy of the
    ''' coordinates. For example, after storing a control's Location as (12, 40), moving that
    ''' control does not change the stored value.
    ''' </summary>
    Private m_64SubmitPos As Point
    Private m_DisableFilingPos As Point
    Private m_DeleteJobsPos As Point
    Private m_CosecPos As Point

    ''' <summary>
    ''' These two Points follow the same value-copy rule as the ones above. A field that is never
    ''' assigned still reads as (0,0).
    ''' </summary>
    Private m_TasksTaskPos As Point
    Private m_TasksGrpPos As Point

    ''' <summary>
    ''' Like the other Point fields, this one reads as Point.Empty until it is set.
    ''' </summary>
    Private m_DataminePos As Point

End Class
