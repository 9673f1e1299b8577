' Part of a Windows Forms form class: it declares ribbon, grid, combo box, text box, check box and
' button controls, plus the private state fields that the rest of the class shares. Declaring the
' controls WithEvents lets methods elsewhere in the class handle their events through Handles
' clauses.
Imports ClientManager_BLL

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rbtn_CArchive As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_CSave As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_CClose As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents ribTab_Reports As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents tb_PSCEvent_datefiled As System.Windows.Forms.TextBox
    Friend WithEvents cb_PSCEvent_Filed As System.Windows.Forms.CheckBox
    Friend WithEvents cb_PSCEvent_DataChanged As System.Windows.Forms.CheckBox
    Friend WithEvents pnlStatus As Janus.Windows.Ribbon.StatusBarPanel
    Friend WithEvents grdGroupsAndSubGroups As Janus.Windows.GridEX.GridEX
    Friend WithEvents cbo_CommPreference As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents cbo_Nationality As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents tb_Nationality As System.Windows.Forms.TextBox
    Friend WithEvents btn_ResetOpenspaceClient As System.Windows.Forms.Button

#Region "Variables"

    ''' <summary>
    ''' These five constants are fixed at compile time, so their text cannot be changed while the
    ''' program runs.
    ''' </summary>
    Private Const ServiceSameAsReg As String = "Registered office"
    Private Const ServiceSameAsRes As String = "Residential address"
    Private Const ServiceSameAsOth As String = "Other address"
    Private Const sDirector As String = "Director"
    Private Const sCHmessage As String = "Please confirm the status at Companies House"
    Private bRestrictView As Boolean

    'Declare variables

    Private cOrgRow As ClientManager_DAL.ds_ClientManager.PersonRow
    Private ccheckrow As ClientManager_DAL.ds_ClientManager.PersonRow
    Private bLoading As Boolean
    Private bUpdate As Boolean
    Private bFiled As Boolean
    Private bPSCFiled As Boolean
    Private bOfficerFiled As Boolean

    Private bedit As Boolean

    ''' <summary>
    ''' Dim at class level in a class is Private by default, so these fields have the same scope as
    ''' the Private fields around them.
    ''' </summary>
    Dim fDateOfDeath As Date
    Dim fClientIndividualRecord As Boolean
    Dim _pOfficer As AR_Officer
    Dim fEntityType As String
    Dim m_OldID As String
    Dim m_FollowMe As stcFollowMe

    Dim m_AllOfficerChanges As DataRow
    Dim m_MainErrorTab As String
    Dim m_SubErrorTab As String
    Dim m_SubErrorTabPage As String
    Dim m_FirstErrorControl As Object
    Private m_LstR64_8s As List(Of R64_8Submission)
    Private m_HMRCSubmission As Boolean
    Private m_BasedAbroad As Boolean
    Private m_BasedAbroadQuestion As Boolean
    ''' <summary>
    ''' The dictionary is keyed by String, and adding a key that is already present raises an
    ''' exception.
    ''' </summary>
    Private dicCountryCodes As Dictionary(Of String, String)
    Private PSCRow As ClientManager_DAL.ds_ClientManager.CVOfficersRow
    Private PSCOrigin As ClientManager_DAL.ds_ClientManager.CVOfficersRow
    Private m_PSCDownloadDetail As DataRow
    Private bSignificantControl As Boolean
    Private m_OriginalFormLocation As Point
    ''' <summary>
    ''' Holds the same element type as the BindingList below. A BindingList raises list-change
    ''' notifications, so bound controls can update when items are added or removed.
    ''' </summary>
    Private m_lstOfficerDDiffs As List(Of DownloadDifference)
    Private m_bindlstOfficerDDiffs As System.ComponentModel.BindingList(Of DownloadDifference)
    Private m_AddressDiff As Boolean
    ''' <summary>
    ''' There are twelve string fields, two for each of premise, street, post town, county, postcode
    ''' and country code. The names with Service form the second set of six.
    ''' </summary>
    Private sTB_Premise_FlipVal As String
    Private sTB_Street_FlipVal As String
    Private sTB_PostTown_FlipVAl As String
    Private sTB_County_FlipVal As String
    Private sTB_Postcode_FlipVal As String
    Private sTB_CountryCode_FlipVal As String
    Private sTB_PremiseService_FlipVal As String
    Private sTB_StreetService_FlipVal As String
    Private sTB_PostTownService_FlipVAl As String
    Private sTB_CountyService_FlipVal As String
    Private sTB_PostcodeService_FlipVal As String
    Private sTB_CountryCodeService_FlipVal As String
    Private m_CV As String
    Private m_DLV As String
    Private bCSActive As Boolean
    Private iLastRibbonTab As Long
    Private MyReports As frmReports
    Private dtDuplicates As DataTable
    Private bSubmittedPSC As Boolean
    Private _HasCSJob As Boolean
    ''' <summary>
    ''' This dictionary is keyed by Integer, while the one below maps String keys to Date values.
    ''' </summary>
    Private m_DicNats As Dictionary(Of Integer, String)
    Private m_dicFilesGDPR As Dictionary(Of String, Date)
    Private oParentGrpItem As ClsDistributionGroupItems
#End Region

End Class
