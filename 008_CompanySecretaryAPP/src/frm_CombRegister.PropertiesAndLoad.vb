' Sets up the combined register form: the properties callers set before showing it, and the Load
' sequence that applies them. Most properties just read and write m_ fields of the partial class.
' Load reads those fields, so navigation flags and LastRibbonTab only take effect if set before
' the form loads. Load sets the ribbon groups from user permissions and the client's type, fills
' the lookup combos and prepares the PSC download manager. It then runs InitLoad and
' Update64_8View and finally restores the last ribbon tab.
Imports ClientManager_BLL
Imports ClientManager_BLL.clsConditionManager
Imports ClientManager_BLL.clsOptionsManager
Imports ClientManager_DAL
Imports CompanySecretary_APP.CHFiler
Imports CompanySecretary_APP.CHOutputClasses
Imports System.Text.RegularExpressions
Imports Janus.Windows
Imports Tools.DateTimeTools
Imports Tools.DialogueTools

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

#Region "Visibility - Read Only, Console, Hiding, Blanking Fields, etc"

    ''' <summary>
    ''' Declared WithEvents so this class can handle the dialog's events through Handles clauses.
    ''' </summary>
    Private WithEvents frmWalk As frmTextDialogWithDontShowAgain

    Public Property isCoSecAdded As Boolean

    Public Property Is_Download As Boolean
    Public Property Is_New As Boolean
    ''' <summary>
    ''' A plain pass-through to _Is_unnoshare, despite the differing name.
    ''' </summary>
    Public Property is_noshare As Boolean
        Get
            Return _Is_unnoshare
        End Get
        Set(value As Boolean)
            _Is_unnoshare = value
        End Set
    End Property
    Public Property DownloadCancelled As Boolean

    Public Property MyMode As Modes = Modes.EXISTING_CLIENT
    Public Property MyCompanyDetails As CompanyDetails
    Public Property Is_Guarantee As Boolean



    'We will have access to the RefNo if ChangeCompanies is clicked and a Form_Unload event triggered...
    '...OR the user clicks Back or Forward oon the ribbon (constructing new versions of the form in a double buffered list)....
    '...OR Is_Download is True: when the user clicks on the Companies House Tab of the Combined Register as a new company
    Public ReadOnly Property FollowMe As stcFollowMe
        Get
            Return m_FollowMe
        End Get
    End Property

#End Region

#Region "Back and Forward and Tab Page Controls"

    Public ReadOnly Property FollowPrevious() As Boolean
        Get
            Return m_Previous
        End Get
    End Property

    Public ReadOnly Property FollowNext() As Boolean
        Get
            Return m_Next
        End Get
    End Property
    ''' <summary>
    ''' The setter only stores the flag; Load copies it into the visibility of btn_Back and
    ''' rbtn_CBack.
    ''' </summary>
    Public Property PreviousEnabled As Boolean
        Get
            Return m_PreviousEnabled
        End Get
        Set(value As Boolean)
            m_PreviousEnabled = value
        End Set
    End Property
    ''' <summary>
    ''' Like PreviousEnabled, this only reaches btn_Next and rbtn_CNext when Load runs.
    ''' </summary>
    Public Property NextEnabled As Boolean
        Get
            Return m_NextEnabled
        End Get
        Set(value As Boolean)
            m_NextEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' A value of -1 means no tab is restored; any other value is narrowed with CInt and used as an
    ''' index into rib_CombReg.Tabs.
    ''' </summary>
    Public Property LastRibbonTab As Long
        Get
            Return m_LastRibbonTab
        End Get
        Set(value As Long)
            m_LastRibbonTab = value
        End Set
    End Property


#End Region


#Region "Datasets and Adapters"


#Region "dt"


#End Region

#End Region

#Region "All other variables"

    Private Property MyPreviousName As String = ""

    Public Property EntityType As String
        Get
            Return fEntityType
        End Get
        Set(value As String)
            fEntityType = value
        End Set
    End Property

#Region "Countries List"

#End Region

    Public Property CosecView As Boolean

    Public Property SelectedQSHistoryRefNumber As Integer


#Region "Country and Region Variables"

#End Region

#End Region

    Private Sub frm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Load()
    End Sub
    Private Sub Load()
        ' Set first and cleared as the very last step, so it covers the whole load, including
        ' InitLoad and DisplayTheOpenspaceButtons.
        bLoading = True
        ' A fresh dictionary on every load, keyed by string with a Date value.
        m_dicFilesGDPR = New Dictionary(Of String, Date)

        SetStatusLabelText("", False, " ", Nothing)

        rGrp_Edit.Visible = False

        ' Either way the report permission decides one surface: the debug Reports tab when
        ' PMDebugReports is on, otherwise the mini reports group.
        If PMDebugReports Then
            ribTab_Reports.Visible = clsUser.CanUseAtLeastOneReport

            '...the Report ribbon tab has content: we use it for developer tools (PMSQl, Reset View, etc)
            rGrp_Reports.Visible = False

        Else
            'Hide the redundant debug ribbon tab (Reports) on the debug ribbon
            ribTab_Reports.Visible = False

            'Make the Report ribbon group available from the mini reports bar
            rGrp_Reports.Visible = clsUser.CanUseAtLeastOneReport
        End If

        GrdOfficers.ColumnAutoResize = True
        'This is the difference column
        GrdOfficers.RootTable.Columns("viewdiff").Visible = False

        grd_PSCs.RootTable.Columns("viewdiff").Visible = False

        m_HMRCSubmissions = clsUser.SystemUser.Group.ModulePermissions.HMRCSubmission

        ' The 64-8 group shows only when the user's group has HMRC submission rights and the
        ' selected client has a non-zero RefNo.
        If m_HMRCSubmissions Then
            If General_SelectedClient.RefNo = 0 Then
                rgrp_R64_8.Visible = False
            Else
                rgrp_R64_8.Visible = True
            End If

            ' The comparison is lower-cased, so "LLP" or "Charitable Trust" in any casing shows
            ' the SA dropdown. Every other type shows the corporation dropdown, so exactly one is
            ' visible.
            If General_SelectedClient.Type.ToLower = "llp" OrElse General_SelectedClient.Type.ToLower = "charitable trust" Then
                'Small Available only...
                ddc_64_8SA.Visible = True
                ddc_64_8Corporation.Visible = False
            Else
                ddc_64_8SA.Visible = False
                ddc_64_8Corporation.Visible = True
            End If


        Else
            rgrp_R64_8.Visible = False
        End If

        'Populate the comb box with the status
        For Each status As clsLookup In GetLookupList("STS")
            ' Status items are added one by one, while types below are bound through DataSource;
            ' both display and use the Description member.
            cboStatus.Items.Add(status)
        Next

        cboStatus.DisplayMember = "Description"
        cboStatus.ValueMember = "Description"

        'get the list of types
        Dim lstTypes As List(Of clsLookup) = GetLookupList("TYP")

        cboUType.DataSource = lstTypes
        cboUType.DisplayMember = "Description"
        cboUType.ValueMember = "Description"

        With cbo_CommPreference
            .Items.Add("None", "None")
            .Items.Add("Email", "Email")
            .Items.Add("Letter", "Letter")
        End With


        'Load the combos for the notifified period

        Call clsReg.GetRegistrationPeriod(23)

        Me.CenterToScreen()

        ' Captured after CenterToScreen, so it records the centred position rather than the
        ' designer location.
        m_OriginalFormLocation = New Point(Me.Location.X, Me.Location.Y)

        btn_Back.Visible = m_PreviousEnabled
        btn_Next.Visible = m_NextEnabled
        rbtn_CBack.Visible = m_PreviousEnabled
        rbtn_CNext.Visible = m_NextEnabled

        ' The move groups hide only when both directions are disabled; one enabled direction keeps
        ' them visible.
        If Not m_PreviousEnabled AndAlso Not m_NextEnabled Then
            rGrp_Move.Visible = False
            rgrp_CMove.Visible = False
        Else
            rGrp_Move.Visible = True
            rgrp_CMove.Visible = True
        End If


        Dim ctsPSC As DataTable = GetFilteredConditions(ConditionType.PSCStatement, PSCType.PSC, 8, False, "Does not apply", "DOES NOT APPLY")

        ' Shows ShortStatement and carries StatementOrdinal as the selected value.
        cbo_CompanyStatement.DataSource = ctsPSC
        cbo_CompanyStatement.DisplayMember = "ShortStatement"
        cbo_CompanyStatement.ValueMember = "StatementOrdinal"

        PopulatePSCStaticLists()

#Region "Portable Document Methods"

#Region "Downloading and Converting a page for a company"

        MyDownLoadManager = New CHFiler_PSCCompanyDownloadManager

        With MyDownLoadManager
            ' CompanyKey and IsLLP are set through the type name, so they are shared members and
            ' not settings of the new instance.
            CHFiler_PSCCompanyDownloadManager.CompanyKey = General_SelectedClient.RefNo
            CHFiler_PSCCompanyDownloadManager.IsLLP = Me.Is_LLP
        End With

        InitLoad(False)

        Update64_8View()

        ' Cleared before DisplayCompanyFiledChanges, so the display starts from an empty session
        ' list on each load.
        session_Changes.Clear()
        DisplayCompanyFiledChanges()

        Me.MaximizeBox = False
        Me.MinimizeBox = False

        ' Archive is offered only to the user code "administrator", in any casing, and only for a
        ' client with a non-zero RefNo.
        BtArchive.Visible = clsUser.sUserCode.ToLower = "administrator" AndAlso General_SelectedClient.RefNo <> 0
        rbtn_CArchive.Visible = clsUser.sUserCode.ToLower = "administrator" AndAlso General_SelectedClient.RefNo <> 0

        SetArchiveCaption()

        rgrp_Openspace.Visible = True

        ' Read after InitLoad, so the caption takes whatever the name box holds at that point.
        Me.Text = Me.tb_CompanyName.Text

        pnlDownload.AutoHide = True

#End Region

#End Region

        ' A stored value of 2, for example, selects rib_CombReg.Tabs.Item(2).
        If m_LastRibbonTab <> -1 Then
            rib_CombReg.SelectedTab = rib_CombReg.Tabs.Item(CInt(m_LastRibbonTab))
        End If

        DisplayTheOpenspaceButtons()

        bLoading = False


    End Sub

End Class
