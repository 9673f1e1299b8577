' A dialog that lets the user choose payroll frequencies (weekly, fortnightly, lunar/four-weekly,
' monthly) for the client in RefNo. Each frequency has a start date and a period number, and the
' form keeps the two in step. On load it looks up the client's existing payroll services; a
' frequency that already has one is shown checked and locked, with its date taken from the loaded
' payroll link. Save or Defer first checks that a frequency is ticked, then PartCreate saves the
' payroll program, records its GUID against the client and calls AddServices to add a job-stage
' service for each newly chosen frequency. Callers set RefNo before showing the form and, after an
' OK result, read GUID, the service numbers, dates and StartServiceNow.
Imports ClientManager_BLL

Public Class frmPayroll
    ''' <summary>
    ''' Client reference number. It must be set through RefNo before the form loads, because Init
    ''' looks up existing services with it and PartCreate saves against it.
    ''' </summary>
    Private m_RefNo As Long = 0
    ''' <summary>
    ''' Re-entrancy guard. It is raised during Init and during each combo/date sync so that the
    ''' ValueChanged events fired by the code's own assignments do not bounce back into the opposite
    ''' handler.
    ''' </summary>
    Private m_Loading As Boolean = False
    ''' <summary>
    ''' Stays "N/A" unless PartCreate's Save succeeds, in which case it holds the program's REPID.
    ''' </summary>
    Private m_NewGuid As String = "N/A"

    ''' <summary>
    ''' Each number stays 0 unless AddServices created that frequency's service; AddServiceNEW
    ''' returning 0 leaves it at 0 too.
    ''' </summary>
    Private m_ServiceRefNoW As Long = 0
    Private m_ServiceRefNoF As Long = 0
    Private m_ServiceRefNoL As Long = 0
    Private m_ServiceRefNoM As Long = 0

    ''' <summary>
    ''' Left at the default Date unless the matching service was added, then set to that row's
    ''' picker value.
    ''' </summary>
    Private m_Wdate As Date = Nothing
    Private m_Fdate As Date = Nothing
    Private m_Ldate As Date = Nothing
    Private m_Mdate As Date = Nothing

    ''' <summary>
    ''' True after Save and False after Defer, read back through CBool by StartServiceNow.
    ''' </summary>
    Private m_StartNow As Object = False

    Private m_ExistingPayrollServices As List(Of ClientManager_BLL.clsService) = Nothing
    ''' <summary>
    ''' Loaded only when an existing service supplies a pay GUID; its dates fill the locked rows in
    ''' Init.
    ''' </summary>
    Private m_PayrollLink As New ClientManager_BLL.clsPayrollLink

    ''' <summary>
    ''' Existing service for each frequency, or Nothing. A non-Nothing value locks that row in Init,
    ''' and PartCreate and AddServices skip it.
    ''' </summary>
    Private m_OldWeek As ClientManager_BLL.clsService = Nothing
    Private m_OldFort As ClientManager_BLL.clsService = Nothing
    Private m_OldLuna As ClientManager_BLL.clsService = Nothing
    Private m_OldMont As ClientManager_BLL.clsService = Nothing

    Public Property RefNo() As Long
        Get
            Return m_RefNo
        End Get
        Set(ByVal value As Long)
            m_RefNo = value
        End Set
    End Property

    Public ReadOnly Property GUID() As String
        Get
            Return m_NewGuid
        End Get
    End Property

    Public ReadOnly Property ServiceRefNoWeek() As Long
        Get
            Return m_ServiceRefNoW
        End Get
    End Property

    Public ReadOnly Property ServiceRefNoFort() As Long
        Get
            Return m_ServiceRefNoF
        End Get
    End Property

    Public ReadOnly Property ServiceRefNoLuna() As Long
        Get
            Return m_ServiceRefNoL
        End Get
    End Property

    Public ReadOnly Property ServiceRefNoMont() As Long
        Get
            Return m_ServiceRefNoM
        End Get
    End Property

    Public ReadOnly Property WeekDate() As Date
        Get
            Return m_Wdate
        End Get
    End Property

    Public ReadOnly Property FortDate() As Date
        Get
            Return m_Fdate
        End Get
    End Property

    Public ReadOnly Property LunaDate() As Date
        Get
            Return m_Ldate
        End Get
    End Property

    Public ReadOnly Property MontDate() As Date
        Get
            Return m_Mdate
        End Get
    End Property

    Public ReadOnly Property StartServiceNow() As Boolean
        Get
            Return CBool(m_StartNow)
        End Get
    End Property

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    Private Sub frmPayroll_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()
    End Sub

    ''' <summary>
    ''' Order matters: combos are filled and existing services found while m_Loading is raised, then
    ''' each row is set either to the current payroll year start or to the linked service's date.
    ''' </summary>
    Private Sub Init()
        Dim dte As Date

        m_Loading = True

        ' Defer is offered only when the licence reports Active.
        btn_Defer.Visible = CM_License.Active
        PopulateCombos()

        ' Default start date for every frequency that has no existing service.
        dte = GlobalFunctions.CurrentPayrollYearStartDate(Date.Today)

        SetUpExistingPayrollServices()

        ' Cleared before the pickers are assigned, so each picker's ValueChanged moves its period
        ' combo to match the date.
        m_Loading = False

        If m_OldWeek Is Nothing Then
            dtp_Weekly.Value = dte
        Else
            ' Checking the box fires CheckedChanged, which enables the picker and combo; the
            ' disables below must follow it for the row to stay locked.
            cb_Weekly.Checked = True
            dtp_Weekly.Value = m_PayrollLink.WeekDate
            cb_Weekly.Enabled = False
            dtp_Weekly.Enabled = False
            cbo_WeekP.Enabled = False
        End If

        If m_OldFort Is Nothing Then
            dtp_Fortnightly.Value = dte
        Else
            cb_Fortnightly.Checked = True
            dtp_Fortnightly.Value = m_PayrollLink.FortDate
            cb_Fortnightly.Enabled = False
            dtp_Fortnightly.Enabled = False
            cbo_FortnightlyP.Enabled = False
        End If

        If m_OldLuna Is Nothing Then
            dtp_Lunar.Value = dte
        Else
            cb_Lunar.Checked = True
            dtp_Lunar.Value = m_PayrollLink.LunaDate
            cb_Lunar.Enabled = False
            dtp_Lunar.Enabled = False
            cbo_LunarP.Enabled = False
        End If

        If m_OldMont Is Nothing Then
            dtp_Monthly.Value = dte
        Else
            cb_Monthly.Checked = True
            dtp_Monthly.Value = m_PayrollLink.MontDate
            cb_Monthly.Enabled = False
            dtp_Monthly.Enabled = False
            cbo_MonthlyP.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Builds four single-column tables of period labels (53 weeks, 27 fortnights, 14 lunar, 12
    ''' months) and binds each to its combo. Row index is the period number minus one, so "Week 3"
    ''' sits at index 2, and that index is what the ValueChanged handlers pass to PeriodToDate.
    ''' </summary>
    Private Sub PopulateCombos()
        Dim col As DataColumn
        Dim tabl As DataTable

        'Weekly Periods
        col = New DataColumn
        tabl = New DataTable

        col.ColumnName = "Period"
        col.DataType = GetType(System.String)
        tabl.Columns.Add(col)

        For i As Integer = 1 To 53
            tabl.Rows.Add(New Object() {"Week " & i.ToString})
        Next

        With cbo_WeekP
            .DataSource = tabl
            .ValueMember = "Period"
            .DisplayMember = "Period"
            ' This runs while m_Loading is True, so the selection change does not overwrite the
            ' pickers.
            .SelectedIndex = 0
        End With

        'Fortnightly Periods
        col = New DataColumn
        tabl = New DataTable

        col.ColumnName = "Period"
        col.DataType = GetType(System.String)
        tabl.Columns.Add(col)

        For i As Integer = 1 To 27
            tabl.Rows.Add(New Object() {"Fortnight " & i.ToString})
        Next

        With cbo_FortnightlyP
            .DataSource = tabl
            .ValueMember = "Period"
            .DisplayMember = "Period"
            .SelectedIndex = 0
        End With

        'Lunar Periods
        col = New DataColumn
        tabl = New DataTable

        col.ColumnName = "Period"
        col.DataType = GetType(System.String)
        tabl.Columns.Add(col)

        For i As Integer = 1 To 14
            tabl.Rows.Add(New Object() {"Lunar " & i.ToString})
        Next

        With cbo_LunarP
            .DataSource = tabl
            .ValueMember = "Period"
            .DisplayMember = "Period"
            .SelectedIndex = 0
        End With

        'Monthly Periods
        col = New DataColumn
        tabl = New DataTable

        col.ColumnName = "Period"
        col.DataType = GetType(System.String)
        tabl.Columns.Add(col)

        For i As Integer = 1 To 12
            tabl.Rows.Add(New Object() {"Month " & i.ToString})
        Next

        With cbo_MonthlyP
            .DataSource = tabl
            .ValueMember = "Period"
            .DisplayMember = "Period"
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Picker and period combo are usable only while their frequency is ticked.
    ''' </summary>
    Private Sub cb_Weekly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_Weekly.CheckedChanged
        dtp_Weekly.Enabled = cb_Weekly.Checked
        cbo_WeekP.Enabled = cb_Weekly.Checked
    End Sub

    Private Sub cb_Fortnightly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_Fortnightly.CheckedChanged
        dtp_Fortnightly.Enabled = cb_Fortnightly.Checked
        cbo_FortnightlyP.Enabled = cb_Fortnightly.Checked
    End Sub

    Private Sub cb_Lunar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_Lunar.CheckedChanged
        dtp_Lunar.Enabled = cb_Lunar.Checked
        cbo_LunarP.Enabled = cb_Lunar.Checked
    End Sub

    Private Sub cb_Monthly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_Monthly.CheckedChanged
        dtp_Monthly.Enabled = cb_Monthly.Checked
        cbo_MonthlyP.Enabled = cb_Monthly.Checked
    End Sub

    ''' <summary>
    ''' The combo-to-date direction: the zero-based SelectedIndex and today's date go to
    ''' PeriodToDate. The guard stops the picker's own ValueChanged from recomputing the index.
    ''' </summary>
    Private Sub cbo_WeekP_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_WeekP.ValueChanged
        If Not m_Loading Then
            m_Loading = True

            dtp_Weekly.Value = GlobalFunctions.PeriodToDate(Intervals.Weekly, cbo_WeekP.SelectedIndex, Now.Date)

            m_Loading = False
        End If
    End Sub

    Private Sub cbo_FortnightlyP_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_FortnightlyP.ValueChanged
        If Not m_Loading Then
            m_Loading = True

            dtp_Fortnightly.Value = GlobalFunctions.PeriodToDate(Intervals.Fortnightly, cbo_FortnightlyP.SelectedIndex, Now.Date)

            m_Loading = False
        End If
    End Sub

    Private Sub cbo_LunarP_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_LunarP.ValueChanged
        If Not m_Loading Then
            m_Loading = True

            dtp_Lunar.Value = GlobalFunctions.PeriodToDate(Intervals.Lunar, cbo_LunarP.SelectedIndex, Now.Date)

            m_Loading = False
        End If
    End Sub

    Private Sub cbo_MonthlyP_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_MonthlyP.ValueChanged
        If Not m_Loading Then
            m_Loading = True

            dtp_Monthly.Value = GlobalFunctions.PeriodToDate(Intervals.Monthly, cbo_MonthlyP.SelectedIndex, Now.Date)

            m_Loading = False
        End If
    End Sub

    ''' <summary>
    ''' The date-to-combo direction: the picker's Text is parsed with CDate and DateToPeriod's
    ''' result becomes the combo index. That result must fall between 0 and the last row (52 here),
    ''' or the SelectedIndex assignment throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub dtp_Weekly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp_Weekly.ValueChanged
        If Not m_Loading Then
            m_Loading = True

            cbo_WeekP.SelectedIndex = CInt(GlobalFunctions.DateToPeriod(Intervals.Weekly, CDate(dtp_Weekly.Text)))

            m_Loading = False
        End If
    End Sub

    Private Sub dtp_Fortnightly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp_Fortnightly.ValueChanged
        If Not m_Loading Then
            m_Loading = True

            cbo_FortnightlyP.SelectedIndex = CInt(GlobalFunctions.DateToPeriod(Intervals.Fortnightly, CDate(dtp_Fortnightly.Text)))

            m_Loading = False
        End If
    End Sub

    Private Sub dtp_Lunar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp_Lunar.ValueChanged
        If Not m_Loading Then
            m_Loading = True

            cbo_LunarP.SelectedIndex = CInt(GlobalFunctions.DateToPeriod(Intervals.Lunar, CDate(dtp_Lunar.Text)))

            m_Loading = False
        End If
    End Sub

    Private Sub dtp_Monthly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp_Monthly.ValueChanged
        If Not m_Loading Then
            m_Loading = True

            cbo_MonthlyP.SelectedIndex = CInt(GlobalFunctions.DateToPeriod(Intervals.Monthly, CDate(dtp_Monthly.Text)))

            m_Loading = False
        End If
    End Sub

    ''' <summary>
    ''' Save and Defer differ only in the StartNow flag. Neither reaches Finish until Valid passes.
    ''' </summary>
    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        If Valid() Then
            m_StartNow = True

            Finish()
        Else
            MsgBox("Please choose at least one Payment Frequency.", MsgBoxStyle.Critical, "Payroll Job")
        End If
    End Sub

    Private Sub btn_Defer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Defer.Click
        If Valid() Then
            m_StartNow = False

            Finish()
        Else
            MsgBox("Please choose at least one Payment Frequency.", MsgBoxStyle.Critical, "Payroll Job")
        End If
    End Sub

    ''' <summary>
    ''' DialogResult becomes OK once PartCreate returns, whether or not the licence check and save
    ''' inside it succeeded. GUID still reading "N/A" shows that no program was saved.
    ''' </summary>
    Private Sub Finish()
        Call PartCreate()

        DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

    ''' <summary>
    ''' Locked rows for existing services count too. A client with an existing weekly service passes
    ''' even if nothing new is ticked, and PartCreate then saves with no dates set.
    ''' </summary>
    Private Function Valid() As Boolean
        Valid = False

        If cb_Weekly.Checked = True OrElse
        cb_Fortnightly.Checked = True OrElse
        cb_Lunar.Checked = True OrElse
        cb_Monthly.Checked = True Then
            Valid = True
        End If
    End Function

    ''' <summary>
    ''' Checks the licence, sets a date only for frequencies that are ticked and not already
    ''' present, and saves the program under m_RefNo. On success it stores the new REPID as the
    ''' client's "GUIDPAY", passes it on to the tables holding GUIDs and adds the services. On
    ''' licence failure the user sees the limit form or a message instead.
    ''' </summary>
    Public Function PartCreate() As Long
        Dim oProgram As New ClientManager_BLL.clsProgramPayroll
        Dim oStore As New ClientManager_BLL.ClientStoreBLL
        Dim oContact As New ClientManager_BLL.ContactBLL
        Dim State As Long
        Dim bCancel As Boolean

        Dim oSt As New JobStages.JobStage()

        Dim sReason As String = ""

        If ClientManager_BLL.clsClientM.CheckLicense(oProgram, State, bCancel, sReason, False) Then
            With oProgram
                If cb_Weekly.Checked AndAlso m_OldWeek Is Nothing Then .WeeklyDate = dtp_Weekly.Value
                If cb_Fortnightly.Checked AndAlso m_OldFort Is Nothing Then .FortnightlyDate = dtp_Fortnightly.Value
                If cb_Lunar.Checked AndAlso m_OldLuna Is Nothing Then .LunarDate = dtp_Lunar.Value
                If cb_Monthly.Checked AndAlso m_OldMont Is Nothing Then .MonthlyDate = dtp_Monthly.Value

                If .Save(m_RefNo, "") Then
                    ' Must be captured before AddServices, which creates every service under this
                    ' GUID.
                    m_NewGuid = .REPID

                    oStore.UpdateGUID(m_RefNo, "GUIDPAY", m_NewGuid)

                    Dim res As New ClientManager_BLL.clsOTHERGUIDs

                    res = oStore.getClientGUIDValues(m_RefNo, False)

                    ' Passes the new GUID, the program's OldREPID and the client's other GUIDs
                    ' (tax, AP, CT, trusts, P11D), together with the column names "GUIDASSPAY" and
                    ' "GUIDPAY".
                    ClientManager_BLL.clsReflection.UpdateTablesContainingGUIDs(m_NewGuid, "GUIDASSPAY", "GUIDPAY", res.TAX, res.AP, res.CT, oProgram.OldREPID, res.Trusts, res.P11D, m_RefNo.ToString)

                    res = Nothing

                    AddServices()
                End If
            End With

        Else
            ' A cancelled check shows the limit dialog only when State is 0; any other State
            ' returns silently. A check that was not cancelled reports that payroll is not
            ' registered.
            If bCancel Then
                If State = 0 Then
                    Dim newfrm As New frmLicenseLimitReached
                    newfrm.Product = "Payroll"
                    newfrm.ShowDialog()
                    newfrm.Dispose()
                End If
            Else
                MsgBox("Payroll is not registered")

            End If
        End If

        oProgram = Nothing
    End Function

    ''' <summary>
    ''' Opens the job-stage databases and adds one service per ticked frequency that has no existing
    ''' service. It returns True if at least one AddServiceNEW call gave a nonzero reference. Any
    ''' exception is rethrown after Finally has closed the databases.
    ''' </summary>
    Private Function AddServices() As Boolean
        Dim bByAddedSuccessFully As Boolean = False
        Dim ServiceRefNo As Long = 0
        Dim strServiceName As String
        Dim dateNow As Date
        Dim intYear As Integer
        Dim st As JobStages.JobStage = New JobStages.JobStage()

        Try
            'open job stage databases
            st.OpenDBs()

            If cb_Weekly.Checked AndAlso m_OldWeek Is Nothing Then
                dateNow = Now
                ' The year in the service name comes from the current payroll year's start, not
                ' from the chosen picker date. A start falling in year Y gives "Y Weekly".
                dateNow = GlobalFunctions.CurrentPayrollYearStartDate(dateNow.Date)
                intYear = dateNow.Year

                strServiceName = intYear.ToString & " Weekly"

                ServiceRefNo = st.AddServiceNEW("Payroll", m_NewGuid, strServiceName, "Weekly", False)

                ' A zero reference means no service was created, and the row's number and date
                ' stay unset.
                If Not ServiceRefNo = 0 Then
                    m_ServiceRefNoW = ServiceRefNo
                    m_Wdate = dtp_Weekly.Value
                    bByAddedSuccessFully = True
                End If
            End If

            If cb_Fortnightly.Checked AndAlso m_OldFort Is Nothing Then
                dateNow = Now
                dateNow = GlobalFunctions.CurrentPayrollYearStartDate(dateNow.Date)
                intYear = dateNow.Year

                strServiceName = intYear.ToString & " Fortnightly"

                ServiceRefNo = st.AddServiceNEW("Payroll", m_NewGuid, strServiceName, "Fortnightly", False)

                If Not ServiceRefNo = 0 Then
                    m_ServiceRefNoF = ServiceRefNo
                    m_Fdate = dtp_Fortnightly.Value
                    bByAddedSuccessFully = True
                End If
            End If

            If cb_Lunar.Checked AndAlso m_OldLuna Is Nothing Then
                dateNow = Now
                dateNow = GlobalFunctions.CurrentPayrollYearStartDate(dateNow.Date)
                intYear = dateNow.Year

                ' The display name says "Four Weekly" while the frequency key stays "Lunar", which
                ' is the key SetUpExistingPayrollServices matches as "lunar".
                strServiceName = intYear.ToString & " Four Weekly"

                ServiceRefNo = st.AddServiceNEW("Payroll", m_NewGuid, strServiceName, "Lunar", False)

                If Not ServiceRefNo = 0 Then
                    m_ServiceRefNoL = ServiceRefNo
                    m_Ldate = dtp_Lunar.Value
                    bByAddedSuccessFully = True
                End If
            End If

            If cb_Monthly.Checked AndAlso m_OldMont Is Nothing Then
                dateNow = Now
                dateNow = GlobalFunctions.CurrentPayrollYearStartDate(dateNow.Date)
                intYear = dateNow.Year

                strServiceName = intYear.ToString & " Monthly"

                ServiceRefNo = st.AddServiceNEW("Payroll", m_NewGuid, strServiceName, "Monthly", False)

                If Not ServiceRefNo = 0 Then
                    m_ServiceRefNoM = ServiceRefNo
                    m_Mdate = dtp_Monthly.Value
                    bByAddedSuccessFully = True
                End If
            End If
        Catch ex As Exception
            bByAddedSuccessFully = False

            Throw ex
        Finally
            'close job stage databases
            st.CloseDBs()

            ' Runs on success or failure, so the databases opened above are always closed.
            st = Nothing
        End Try

        Return bByAddedSuccessFully
    End Function

    ''' <summary>
    ''' Reads the client's payroll services via m_RefNo, so RefNo must be set before Load. Find
    ''' returns the first service per frequency, matched case-insensitively through ToLower, or
    ''' Nothing if there is none.
    ''' </summary>
    Private Function SetUpExistingPayrollServices() As Boolean
        Dim RetVal As Boolean
        Dim sGUID As String = String.Empty

        m_ExistingPayrollServices = ClientManager_BLL.clsServiceManager.GetPayrollServicesForClient(m_RefNo)

        If m_ExistingPayrollServices IsNot Nothing AndAlso m_ExistingPayrollServices.Count > 0 Then
            m_OldWeek = m_ExistingPayrollServices.Find(Function(x) x.Frequency.ToLower = "weekly")
            m_OldFort = m_ExistingPayrollServices.Find(Function(x) x.Frequency.ToLower = "fortnightly")
            m_OldLuna = m_ExistingPayrollServices.Find(Function(x) x.Frequency.ToLower = "lunar")
            m_OldMont = m_ExistingPayrollServices.Find(Function(x) x.Frequency.ToLower = "monthly")
        End If

        ' The pay GUID comes from the first existing service in the order weekly, fortnightly,
        ' lunar, monthly. All of them are expected to share one payroll link.
        If m_OldWeek IsNot Nothing Then
            sGUID = m_OldWeek.GUIDs.Pay
        ElseIf m_OldFort IsNot Nothing Then
            sGUID = m_OldFort.GUIDs.Pay
        ElseIf m_OldLuna IsNot Nothing Then
            sGUID = m_OldLuna.GUIDs.Pay
        ElseIf m_OldMont IsNot Nothing Then
            sGUID = m_OldMont.GUIDs.Pay
        End If

        ' With no existing service, or an empty GUID, the link is never loaded, and no row reads
        ' its dates because none is locked.
        If Not String.IsNullOrEmpty(sGUID) Then
            m_PayrollLink.Load(sGUID)
        End If

        Return RetVal
    End Function

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Set after InitializeComponent so the designer's settings do not replace it.
        Icon = My.Resources.PracticeManager

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
