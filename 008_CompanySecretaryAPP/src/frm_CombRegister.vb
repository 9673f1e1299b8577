' Declares the control fields and private state of a Windows Forms form, as one part of a partial
' class marked as designer-generated. There are no methods here, so the fields are only declared.
' The first group holds grids, ribbon commands, tab pages and other controls. Later groups hold
' form state, including download difference lists, PSC collections, share capital lists, address
' values and dictionaries. Every field gets its language default until code sets it: Nothing for
' references, False for Boolean and zero for numbers.
#Region " Imports "

Imports System.Xml.Serialization
Imports ClientManager_BLL.General
Imports CompanySecretary_APP.General
Imports System.ComponentModel
Imports CompanySecretary_APP.CHFilerClasses
Imports ClientManager_BLL

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring a control WithEvents lets event handlers bind to it through Handles clauses. If
    ''' the field is assigned a new object, those handlers move to the new object and stop firing
    ''' for the old one.
    ''' </summary>
    Friend WithEvents grd_PSCs As Janus.Windows.GridEX.GridEX
    Friend WithEvents lblPSCWarn As System.Windows.Forms.Label
    Friend WithEvents pnlPSCReg As System.Windows.Forms.Panel
    Friend WithEvents cbo_CompanyStatement As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblPSCStatement As System.Windows.Forms.Label
    Friend WithEvents lblDateFrom As System.Windows.Forms.Label
    Friend WithEvents cc_DateFrom As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents rbtn_PSCReg As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents bt_EventLogs As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_EventLogs As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents bt_eLogs As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rbtn_PSCLogs As Janus.Windows.Ribbon.DropDownCommand
    ''' <summary>
    ''' An ErrorProvider shows an icon with message text beside any control passed to its SetError
    ''' method. Setting an empty message removes the icon again.
    ''' </summary>
    Friend WithEvents ep_Warn As System.Windows.Forms.ErrorProvider
    Friend WithEvents btn_SIC_Previous As System.Windows.Forms.Button
    Friend WithEvents pnlDownload As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents pnlDownloadContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents TAB_DownloadChanges As Janus.Windows.UI.Tab.UITab
    Friend WithEvents UiTabPage1 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents grdCompanyDownloadDiffs As Janus.Windows.GridEX.GridEX
    Friend WithEvents UiTabPage4 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents grdOfficerDownloadDiffs As Janus.Windows.GridEX.GridEX
    Friend WithEvents UiTabPage5 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents grdPSCDownloadDiffs As Janus.Windows.GridEX.GridEX
    Friend WithEvents btn_UpdateCompanyChanges As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiTabPage6 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents grdShareCapitalDownloadDiffs As Janus.Windows.GridEX.GridEX
    Friend WithEvents tp_ShareHoldingsDiffs As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents grd_ShareHoldingsDiffs As Janus.Windows.GridEX.GridEX
    Friend WithEvents pnlDDiffsButtons As System.Windows.Forms.Panel
    Friend WithEvents btn_DDPrevious As Janus.Windows.EditControls.UIButton
    Friend WithEvents btn_DDNext As Janus.Windows.EditControls.UIButton
    Friend WithEvents btn_FilingHistoryDownload As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rtab_MainComms As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents rgrp_CEdit As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rbtn_CAdd As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_CEdit As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_CDelete As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rgrp_CSecretary As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rbtn_FilingHistoryDownload As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents LabelCommand1 As Janus.Windows.Ribbon.LabelCommand
    Friend WithEvents ilRibbon As System.Windows.Forms.ImageList
    Friend WithEvents rgrp_CMove As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rbtn_CBack As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_CNext As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rgrp_CControl As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rbtn_CArchive As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_CSave As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_CClose As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents ribTab_Reports As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents TAB_CombinedRegister As Janus.Windows.UI.Tab.UITab
    Friend WithEvents tp_Company As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents tp_More_Info As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents tp_Companies_House As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents tp_Officers As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents tp_PSCs As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents tp_Jobs As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents tp_Share_Types As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents tp_ShareHolders As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents tp_Links As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents tp_Dividends As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents tp_Minutes As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents tp_Share_Certs As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents tp_Communications As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents tp_Documents As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents grd_PSCStatements As Janus.Windows.GridEX.GridEX
    Friend WithEvents rgrp_Extra As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rlbl_Spacer As Janus.Windows.Ribbon.LabelCommand
    Friend WithEvents cb_PSCEventFiled As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents cb_PSCEventChange As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents lbl_PSCEvent_DateChanged As System.Windows.Forms.Label
    Friend WithEvents grdGroupsAndSubGroups As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbo_CommPreference As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents btn_ResetOpenspaceClient As System.Windows.Forms.Button
    Friend WithEvents cmdClearCache1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdReset1 As Janus.Windows.UI.CommandBars.UICommand

#Region " Variables "

    ''' <summary>
    ''' This reference starts as Nothing and holds no instance until something assigns it.
    ''' </summary>
    Private oCHDownload As CHDownload

    ''' <summary>
    ''' Boolean fields start False when the form is constructed, so a flag like this one reads as
    ''' unset until code sets it.
    ''' </summary>
    Private bUpdate As Boolean
    'Audit

    Private fDocPath As String
    Private fContactDetailsLoaded As Boolean

    Private m_FollowMe As stcFollowMe
    Private m_MainErrorTab As String
    Private m_SubErrorTab As String
    Private m_SubErrorTabPage As String
    ''' <summary>
    ''' Typed as Object, so it can hold any kind of control. Using its members needs a cast or late
    ''' binding.
    ''' </summary>
    Private m_FirstErrorControl As Object

#Region " Corporation Tax Variables "
    ''' <summary>
    ''' A List field declared without New is Nothing, not an empty list. Any code that adds to it
    ''' must construct it first.
    ''' </summary>
    Private m_LstR64_8s As List(Of ClientManager_BLL.R64_8Submission)
    Private m_HMRCSubmissions As Boolean
#End Region

#Region " Downloads "

    ''' <summary>
    ''' Adding a key that is already present with Dictionary.Add throws, while assigning through the
    ''' indexer overwrites the value. The default comparer for String keys is case-sensitive.
    ''' </summary>
    Private dicCountryCodes As Dictionary(Of String, String)


    'this variable is here to test if an existing level statement, has been inactivated
    Private iCountExistingPSCLevelStatements As Integer
    ''' <summary>
    ''' Both counters start at zero, which is also what they read as before any counting runs.
    ''' </summary>
    Private iMarkExistingPSCLevelStatements As Integer

    Private m_lstCosecPSCs As List(Of ClientManager_BLL.PSCs.IGridPSCOrStatement)
    Private m_lstPSCBrks As List(Of ClientManager_BLL.CH_PSCDownload_Breakdown)

    Private m_PSCManager As ClientManager_BLL.PSCs.PSCCoordination

    Private m_lstCompanyBrks As List(Of ClientManager_BLL.CHDownloadBreakdown)
    Private m_lstOfficerBrks As List(Of ClientManager_BLL.CHDownloadBreakdown)
    Private m_lstPSCsBrks As List(Of ClientManager_BLL.CHDownloadBreakdown)

    Private m_lstCompanyDownloadDiffs As List(Of ClientManager_BLL.DownloadDifference)
    ''' <summary>
    ''' Unlike the plain List declared just above, a BindingList raises ListChanged when items are
    ''' added, removed or reset. This lets data-bound consumers refresh.
    ''' </summary>
    Private m_blstCompanyDownloadDiffs As BindingList(Of ClientManager_BLL.DownloadDifference)

    Private m_lstCHDownloadDiffs As List(Of ClientManager_BLL.DownloadDifference)
    Private m_bComparePSCs As Boolean

    ''' <summary>
    ''' Point is a value type, so this field starts as Point.Empty (0, 0) rather than Nothing.
    ''' </summary>
    Private m_OriginalFormLocation As Point

    Private m_oPSCSection As CompanySecretary_APP.CHFilerClasses.PSCDetail
    ''' <summary>
    ''' An array declared with empty parentheses and no bound is Nothing. It must be created with
    ''' ReDim or assigned before it is indexed.
    ''' </summary>
    Private m_oPSCDetails() As CompanySecretary_APP.CHFilerClasses.PSCDetail1

    Private bOfficechange As Boolean
    Private bPSCChange As Boolean
#End Region


    Private ico As Integer

    Private MyDownLoadManager As CompanySecretary_APP.CHFiler.CHFiler_PSCCompanyDownloadManager

    Private m_tblPSCs As DataTable
    Private m_lstCosecShareCapital As List(Of ClientManager_BLL.ClsShareList.ShareClass)
    Private m_lstSharesDownload As List(Of ClientManager_BLL.ClsShareList.ShareClass)


    'Address Validation Workarounds.
    Dim sTB_Premise_FlipVal As String
    ''' <summary>
    ''' Dim at class level declares a Private field, so these String fields behave like the Private
    ''' ones above. Each starts as Nothing, not an empty string.
    ''' </summary>
    Dim sTB_Street_FlipVal As String
    Dim sTB_PostTown_FlipVAl As String
    Dim sTB_County_FlipVal As String
    Dim sTB_Postcode_FlipVal As String
    Dim sTB_CountryCode_FlipVal As String

    ''' <summary>
    ''' A form-typed field like this holds no form instance until one is created and assigned.
    ''' </summary>
    Dim MyReports As frmReports
    Dim dtDuplicates As DataTable

    Dim bHasPresenter As Boolean

    Dim m_bArchived As Boolean

    Dim bdownloadonLoad As Boolean

    ''' <summary>
    ''' Maps String keys to Date values. Dates stored here keep their full date and time, and
    ''' reading a missing key through the indexer throws instead of returning a default.
    ''' </summary>
    Dim m_dicFilesGDPR As Dictionary(Of String, Date)

    Private _Is_unnoshare As Boolean

#Region " Range of Indexes used mainly for the Ribbon Btns and contextmenu strip "

    ''' <summary>
    ''' A 64-bit integer that starts at zero.
    ''' </summary>
    Private m_LastRibbonTab As Long

#End Region

#Region "Used for one Web"


#End Region

#Region "PSC"
    ''' <summary>
    ''' Both fields share a type and start as Nothing. They are separate references that may point
    ''' to different items or to the same one.
    ''' </summary>
    Dim oGrpItemSelected As ClientManager_BLL.ClsDistributionGroupItems
    Dim oParentGrpItem As ClientManager_BLL.ClsDistributionGroupItems
#End Region

#End Region

End Class
