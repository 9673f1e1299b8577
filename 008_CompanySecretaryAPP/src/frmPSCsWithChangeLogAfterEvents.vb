' Shows a two-level grid of persons with significant control (PSCs), with each officer's register
' entries nested beneath, and lets the user view, re-date or delete an entry. The entries come
' from the first form action's CH filer fields under "ListOfPSCs". Loading the form runs Init,
' which reads that list and calls UpdateDisplay. UpdateDisplay builds a "Main" table with one row
' per officer and a "Subs" table of entry rows, joined by a DataSet relation on CompanyKey and
' OfficerKey. Entries whose source is "upto" or "current", and statement notifications and
' withdrawals, are left out of both tables. Double-click or View opens frmChangeLogView with this
' form; EditChangeEntry and DeleteEntry act on the grid's current row and raise ChangeLogChanged
' after a write.
Option Explicit On
Imports ClientManager_BLL

''' <summary>
''' The grid's rows come from the PSC list carried in FormActions, so that list must be in place
''' before the form is shown.
''' </summary>
Public Class frmPSCsWithChangeLogAfterEvents

    ''' <summary>
    ''' Raised only after EditChangeEntry saves a re-dated entry or DeleteEntry reports a successful
    ''' delete; the grid itself is not rebuilt by either method.
    ''' </summary>
    Public Event ChangeLogChanged As Action
    ''' <summary>
    ''' Nothing for a Date is Date.MinValue, so an unset UpToDate reads as that value.
    ''' </summary>
    Private m_UptoDate As Date = Nothing
    Public Property UpToDate() As Date
        Get
            Return m_UptoDate
        End Get
        Set(ByVal value As Date)
            m_UptoDate = value
            ' Each assignment appends the formatted date to the current caption rather than
            ' replacing it, so setting the property twice shows two dates.
            Me.Text = Me.Text & " " & Format(m_UptoDate, "dd/MM/yyyy")
        End Set
    End Property
    Private m_CompanyKey As Long = 0
    Public Property CompanyKey() As Long
        Get
            Return m_CompanyKey
        End Get
        Set(ByVal value As Long)
            m_CompanyKey = value
        End Set
    End Property

    Private m_Data As DataTable = Nothing
    Public Property DisplayData() As DataTable
        Get
            Return m_Data
        End Get
        Set(ByVal value As DataTable)
            m_Data = value
        End Set
    End Property
    Private m_CompanyLog As DataTable = Nothing
    Public Property CompanyData() As DataTable
        Get
            Return m_CompanyLog
        End Get
        Set(ByVal value As DataTable)
            m_CompanyLog = value
            ' The table is keyed on RefNo only when assigned through this setter, and assigning
            ' Nothing here throws because the setter reads its Columns.
            m_CompanyLog.PrimaryKey = New DataColumn() {m_CompanyLog.Columns("RefNo")}
        End Set
    End Property

    ''' <summary>
    ''' Replaced wholesale by SetUpListOfPSCs on each Init; it holds every entry for every PSC, and
    ''' both grid tables are drawn from it.
    ''' </summary>
    Private m_ListOfPSCData As New List(Of CHFiler.PSCData)
    ''' <summary>
    ''' Rebuilt by GetDistinctPSCsWithAfterEvents to hold the first qualifying entry seen for each
    ''' OfficerKey.
    ''' </summary>
    Private m_ListOfDistinctPSC As New List(Of CHFiler.PSCData)
    ''' <summary>
    ''' Only the first element is read, for its Form_CH_FilerFields dictionary.
    ''' </summary>
    Private m_FormActions As List(Of General.FormAction)
    Public Property FormActions() As List(Of General.FormAction)
        Get
            Return m_FormActions
        End Get
        Set(ByVal value As List(Of General.FormAction))
            m_FormActions = value
        End Set
    End Property

    ''' <summary>
    ''' With this constructor the fields keep their defaults until the properties are set; with no
    ''' FormActions the grid loads empty.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Takes all state at once; the company log is stored in the field directly, so it does not get
    ''' the RefNo key the CompanyData setter adds.
    ''' </summary>
    Public Sub New(ByVal pCompanyKey As Long, ByVal pCompanyData As DataTable,
                       ByVal pDisplayData As DataTable, ByVal pFormActions As List(Of General.FormAction), ByVal pUptoDate As Date)

        ' This call is required by the designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager
        ' Add any initialization after the InitializeComponent() call.
        Me.m_CompanyKey = pCompanyKey
        Me.m_Data = pDisplayData
        Me.m_CompanyLog = pCompanyData
        Me.m_FormActions = pFormActions
        ' Goes through the property rather than the field so the date is appended to the form
        ' caption.
        Me.UpToDate = pUptoDate
    End Sub
    Private Sub frmPSCsWithChangeLogAfterEvents_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Init()
    End Sub

    ''' <summary>
    ''' Reads the PSC list, rebuilds the grid and disables View until a change row is clicked;
    ''' calling it again rebuilds from the current FormActions.
    ''' </summary>
    Public Sub Init()
        SetUpListOfPSCs()
        UpdateDisplay()
        Me.btn_View.Enabled = False
    End Sub
    ''' <summary>
    ''' Builds a fresh DataSet on each call: "Main" keyed on OfficerKey, "Subs" keyed on RefNo, and
    ''' the relation "Subs" nesting each officer's entries under its row. Any exception is shown in
    ''' a message box, leaving the grid's previous source in place if it was raised before binding.
    ''' </summary>
    Public Sub UpdateDisplay()
        Dim PSCs As New DataTable
        Dim Subs As DataTable = Nothing
        Dim ds As New DataSet
        Dim mainKeyFields(1) As DataColumn, subKeyfields(1) As DataColumn

        Try
            '====================================================================================================
            ' get list of unique psc's on rthe register
            '====================================================================================================

            PSCs = GetDistinctPSCsWithAfterEvents()

            ' GetDistinctPSCsWithAfterEvents always returns a table, so an empty result clears the
            ' grid in the Else branch.
            If PSCs IsNot Nothing AndAlso PSCs.Rows.Count > 0 Then
                '====================================================================================================
                '   set up datasource and give it a relationship of a PSC can have multiple changes
                '====================================================================================================

                PSCs.TableName = "Main"
                ' OfficerKey is unique here because GetDistinctPSCsWithAfterEvents keeps one entry
                ' per officer; a repeated key would make this assignment throw.
                PSCs.PrimaryKey = New DataColumn() {PSCs.Columns("OfficerKey")}
                ds.Tables.Add(PSCs)

                mainKeyFields(0) = ds.Tables("Main").Columns("CompanyKey")
                mainKeyFields(1) = ds.Tables("Main").Columns("OfficerKey")

                ' Subs starts as Nothing and ExtractWhat creates it only when some entry passes
                ' its filter; that filter matches the one used for Main, so a non-empty Main means
                ' Subs exists by the row count check below.
                ExtractWhat(m_ListOfPSCData, Subs)
                '====================================================================================================
                '   set up subset
                '====================================================================================================

                If Subs.Rows.Count > 0 Then
                    Subs.TableName = "Subs"
                    Subs.PrimaryKey = New DataColumn() {Subs.Columns("RefNo")}
                    ds.Tables.Add(Subs)

                    subKeyfields(0) = ds.Tables("Subs").Columns("CompanyKey")
                    subKeyfields(1) = ds.Tables("Subs").Columns("OfficerKey")

                    ' Joins on both CompanyKey and OfficerKey; passing False creates no
                    ' constraints between the tables. Example: officer 7 with a Notification and a
                    ' Changed Details entry gives one Main row with two nested Subs rows.
                    ds.Relations.Add("Subs", mainKeyFields, subKeyfields, False)
                End If

                ' The grid receives the whole DataSet, and the relation defines the parent-child
                ' nesting it shows.
                grdData.DataSource = ds
            Else
                grdData.DataSource = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "UpdateDisplay")
        End Try
    End Sub

    ''' <summary>
    ''' Empties m_ListOfPSCData first, so when FormActions is Nothing or lacks the "ListOfPSCs"
    ''' entry the grid comes out empty; returns True only when the entry was found.
    ''' </summary>
    Private Function SetUpListOfPSCs() As Boolean

        SetUpListOfPSCs = False

        m_ListOfPSCData = New List(Of CHFiler.PSCData)

        If Me.m_FormActions IsNot Nothing Then
            If Me.m_FormActions(0).Form_CH_FilerFields.Count > 0 Then
                If Me.m_FormActions(0).Form_CH_FilerFields.ContainsKey("ListOfPSCs") Then
                    Me.m_ListOfPSCData = CType(Me.m_FormActions(0).Form_CH_FilerFields("ListOfPSCs"), List(Of CHFiler.PSCData))
                    SetUpListOfPSCs = True
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Returns a table with the main-table columns that is never Nothing; it is empty when no entry
    ''' qualifies, and after a reported exception it holds whatever rows were already added.
    ''' </summary>
    Private Function GetDistinctPSCsWithAfterEvents() As DataTable
        Dim PSCTable As DataTable = Nothing
        Dim dr As DataRow
        Dim RefNo As Long
        ' Created up front so the caller gets an empty table with the right columns even if
        ' nothing qualifies.
        NewMainTable(PSCTable)

        Try
            '====================================================================================================
            '   populate the list of distinct psc's 
            '
            ' we're currently excluding statement notifications and withdrawals
            '====================================================================================================
            Me.m_ListOfDistinctPSC.Clear()

            For Each rp As CHFiler.PSCData In m_ListOfPSCData
                ' Same filter as ExtractWhat: sources "upto" and "current" (compared in lower
                ' case) and the two statement types are skipped; keeping both filters in step is
                ' what lets UpdateDisplay count on Subs existing.
                If rp.PSCRow IsNot Nothing AndAlso
                    rp.PSCRow("source").ToString.ToLower <> "upto" AndAlso
                    rp.PSCRow("source").ToString.ToLower <> "current" AndAlso
                    rp.DataType <> CHFiler.PSCDataType.StatementWithdrawal AndAlso
                    rp.DataType <> CHFiler.PSCDataType.StatementNotification Then
                    ' The first entry seen for an officer wins, so list order decides whose row
                    ' supplies the Name shown.
                    If Me.m_ListOfDistinctPSC.Find(Function(x) x.OfficerKey = rp.OfficerKey) Is Nothing Then
                        m_ListOfDistinctPSC.Add(rp)
                    End If
                End If
            Next

            '====================================================================================================
            '   for each psc in the list, populate the datatable - the datatable is the datasource for
            '   the grid
            '====================================================================================================

            If Me.m_ListOfDistinctPSC IsNot Nothing AndAlso Me.m_ListOfDistinctPSC.Count > 0 Then
                ' Recreates the table, replacing the empty one made before the loop.
                NewMainTable(PSCTable)
                RefNo = 0
                For Each psc As CHFiler.PSCData In Me.m_ListOfDistinctPSC
                    dr = PSCTable.NewRow
                    ' RefNo is the 1-based position: officers 7 and 9, met in that order, get
                    ' RefNo 1 and 2.
                    RefNo += 1
                    dr.Item("RefNo") = RefNo
                    dr.Item("CompanyKey") = psc.CompanyKey
                    dr.Item("OfficerKey") = psc.OfficerKey
                    ' When the entry's Name is missing, NzString is given the selected client's
                    ' name as its fallback.
                    dr.Item("Name") = GlobalFunctions.NzString(psc.PSCRow("Name"), General_SelectedClient.ClientName)
                    PSCTable.Rows.Add(dr)
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "GetDistinctPSC")
        End Try

        Return PSCTable
    End Function

    ''' <summary>
    ''' Appends one row to ToTable for each entry that passes the filter, creating the table on
    ''' first use; ToTable stays Nothing if none pass. Always returns True.
    ''' </summary>
    Private Function ExtractWhat(ByVal ListOfPSC As List(Of CHFiler.PSCData), ByRef ToTable As DataTable) As Boolean
        Dim RefNo As Long = 0
        Dim dr As DataRow

        For Each pp As CHFiler.PSCData In ListOfPSC
            If pp.PSCRow IsNot Nothing Then
                ' Same exclusions as GetDistinctPSCsWithAfterEvents, here reading the column as
                ' "Source".
                If pp.PSCRow("Source").ToString.ToLower <> "upto" AndAlso
                    pp.PSCRow("Source").ToString.ToLower <> "current" AndAlso
                    pp.DataType <> CHFiler.PSCDataType.StatementNotification AndAlso
                    pp.DataType <> CHFiler.PSCDataType.StatementWithdrawal Then


                    If ToTable Is Nothing Then
                        NewSubTable(ToTable)
                    End If

                    ' Continues from the last row's RefNo, so on a table built here numbering runs
                    ' 1, 2, 3 and stays unique for the Subs primary key.
                    If ToTable.Rows.Count <> 0 Then
                        RefNo = CLng(ToTable.Rows(ToTable.Rows.Count - 1).Item("RefNo"))
                    End If
                    RefNo = RefNo + 1

                    dr = ToTable.NewRow
                    dr.Item("RefNo") = RefNo
                    dr.Item("CompanyKey") = GlobalFunctions.NzLong(pp.CompanyKey, 0)
                    dr.Item("OfficerKey") = GlobalFunctions.NzLong(pp.OfficerKey, 0)

                    ' Notification entries take their date from "Notified" and changed details or
                    ' cessation from "DateChanged"; an unrecognised type is labelled "None" with
                    ' Date.MinValue.
                    Select Case pp.DataType
                        Case CHFiler.PSCDataType.Notification
                            dr.Item("Type") = "Notification"
                            dr.Item("DateChanged") = pp.PSCRow("Notified")
                        Case CHFiler.PSCDataType.ChangeDetails
                            dr.Item("Type") = "Changed Details"
                            dr.Item("DateChanged") = pp.PSCRow("DateChanged")
                        Case CHFiler.PSCDataType.Cessation
                            dr.Item("Type") = "Cessation"
                            dr.Item("DateChanged") = pp.PSCRow("DateChanged")
                        Case CHFiler.PSCDataType.StatementNotification
                            dr.Item("Type") = "Statement Notification"
                            dr.Item("DateChanged") = pp.PSCRow("DateChanged")
                        Case CHFiler.PSCDataType.StatementWithdrawal
                            dr.Item("Type") = "Statement Withdrawal"
                            dr.Item("DateChanged") = pp.PSCRow("DateChanged")
                        Case Else
                            dr.Item("Type") = "None"
                            dr.Item("DateChanged") = Date.MinValue
                    End Select

                    ' CLRefNo keeps the change log's own RefNo, separate from the row number
                    ' above.
                    dr.Item("CLRefNo") = pp.PSCRow("RefNo")
                    ' The PSCData object itself is stored so OpenView, EditChangeEntry and
                    ' DeleteEntry can read it back from the current grid row.
                    dr.Item("PSC") = pp

                    ToTable.Rows.Add(dr)
                End If
            Else
                ' Shown once for each entry that has no row; such entries get no grid row.
                MsgBox("PSC Row is Nothing")
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Replaces the caller's variable with a new empty table; UpdateDisplay keys and relates on
    ''' these column names. Always returns True.
    ''' </summary>
    Private Function NewMainTable(ByRef Table As DataTable) As Boolean
        Table = New DataTable

        With Table.Columns
            .Add("RefNo", GetType(Long))
            .Add("CompanyKey", GetType(Long))
            .Add("OfficerKey", GetType(Long))
            .Add("Name", GetType(String))
        End With


        Return True
    End Function
    ''' <summary>
    ''' CompanyKey and OfficerKey must keep the same names and Long type as in the main table, since
    ''' a DataRelation needs matching column types.
    ''' </summary>
    Private Function NewSubTable(ByRef Table As DataTable) As Boolean
        Table = New DataTable

        With Table.Columns
            .Add("RefNo", GetType(Long))
            .Add("CompanyKey", GetType(Long))
            .Add("OfficerKey", GetType(Long))
            .Add("Type", GetType(String))
            .Add("DateChanged", GetType(Date))
            .Add("CLRefNo", GetType(Long)) 'this will be the ref no of the change log table
            ' Typed as Object so the whole PSCData instance travels with the row.
            .Add("PSC", GetType(Object))
        End With


        Return True
    End Function

    ''' <summary>
    ''' Handles both the grid's double click and the View button.
    ''' </summary>
    Private Sub grdData_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdData.DoubleClick, btn_View.Click
        ' Children = 0 with RowType Record picks out entry rows, since every officer row has at
        ' least one entry beneath it when both tables are built from the same filtered list.
        If Me.grdData.CurrentRow IsNot Nothing AndAlso Me.grdData.CurrentRow.Children = 0 AndAlso Me.grdData.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            OpenView(Me.grdData.CurrentRow)
        End If
    End Sub

    ''' <summary>
    ''' Opens the change log view modally for the row's entry, passing this form as the second
    ''' argument, and disposes it once closed.
    ''' </summary>
    Private Sub OpenView(ByVal R As Janus.Windows.GridEX.GridEXRow)

        If R.Cells("PSC").Value IsNot Nothing Then
            Dim changePSC As CHFiler.PSCData = CType(R.Cells("PSC").Value, CHFiler.PSCData)
            If changePSC IsNot Nothing Then
                Dim view As New frmChangeLogView(CType(changePSC, CHFiler.PSCData), Me)
                view.ShowDialog()
                view.Dispose()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Lets the user choose a new date for the current entry, writes it through clsPSCChangeRow and
    ''' clsPSCChangeManager, then raises ChangeLogChanged. Returns the dialog's result, or Cancel
    ''' when no entry row is selected or the edit is blocked; a non-Cancel result does not mean
    ''' anything was written, because an unchanged or empty date skips the write.
    ''' </summary>
    Public Function EditChangeEntry() As System.Windows.Forms.DialogResult
        Dim rval As System.Windows.Forms.DialogResult = Windows.Forms.DialogResult.Cancel
        Dim newdate As Date
        Dim dte As Date
        Dim sb As Text.StringBuilder
        Dim question As String
        Dim information As String
        Dim title As String
        Dim icn As MessageBoxIcon
        Dim edlg As frmDialogWithDate
        Dim pp As CHFiler.PSCData

        If Me.grdData.CurrentRow IsNot Nothing AndAlso Me.grdData.CurrentRow.Children = 0 AndAlso Me.grdData.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            If Me.grdData.CurrentRow.Cells("PSC").Value IsNot Nothing Then

                sb = New Text.StringBuilder
                ' A non-Notification entry is blocked when the same officer also has a
                ' Notification row in Subs; the user is told to re-date that notification first
                ' and Cancel is returned.
                pp = CType(Me.grdData.CurrentRow.Cells("PSC").Value, CHFiler.PSCData)

                '=========================================================================================================================================================
                '   the user cannot change dates when the officer form has notification entries that are after the confirmation
                '   statement date and has the date amendment validated.
                '=========================================================================================================================================================

                If Not HasNotificationInThisDataSet(pp) Then
                    title = "PSC Register Entry Date Amendment"
                    icn = Windows.Forms.MessageBoxIcon.Information

                    ' Statement entries start the message with the name instead of "The date ".
                    If pp.DataType <> CHFiler.PSCDataType.StatementNotification AndAlso
                        pp.DataType <> CHFiler.PSCDataType.StatementWithdrawal Then
                        sb.Append("The date ")
                    End If

                    sb.Append(GlobalFunctions.NzString(pp.PSCRow("Name"), "").Trim)
                    Select Case pp.DataType
                        Case CHFiler.PSCDataType.Notification
                            ' For a notification the second date given to the dialog is fixed at 6
                            ' April 2016; for the other types it is the entry's Notified date, or
                            ' Date.MinValue when missing.
                            dte = New Date(2016, 4, 6)
                            sb.Append(" became a PSC ")
                            ' Formatting to dd/MM/yyyy and converting back keeps only the day, so
                            ' the later comparison with the dialog's date is by day; a missing
                            ' value becomes Date.MinValue.
                            newdate = CDate(Format(GlobalFunctions.NzDate(pp.PSCRow.Item("Notified"), Date.MinValue), "dd/MM/yyyy"))
                            information = "Please enter a new became a PSC date."
                            question = "If this is correct, or you do not amend the date " & GlobalFunctions.NzString(pp.PSCRow("Name"), "").Trim & " became a PSC, Companies House will not be notified this time"
                        Case CHFiler.PSCDataType.ChangeDetails
                            dte = CDate(GlobalFunctions.NzDate(pp.PSCRow.Item("Notified"), Date.MinValue))
                            sb.Append(" changed ")
                            newdate = CDate(Format(GlobalFunctions.NzDate(pp.PSCRow.Item("DateChanged"), Date.MinValue), "dd/MM/yyyy"))
                            information = "Please enter a new date for the changed."
                            question = "If this is correct, or you do not amend the date the details changed, Companies House will not be informed of the change this time"
                        Case CHFiler.PSCDataType.Cessation
                            dte = CDate(GlobalFunctions.NzDate(pp.PSCRow.Item("Notified"), Date.MinValue))
                            sb.Append(" ceased being a PSC ")
                            newdate = CDate(Format(GlobalFunctions.NzDate(pp.PSCRow.Item("Ceased"), Date.MinValue), "dd/MM/yyyy"))
                            information = "Please enter a new ceased date."
                            question = "If this is correct or you do not amend the ceased date, Companies House will not be informed this PSC ceased this time"
                        Case CHFiler.PSCDataType.StatementNotification
                            dte = CDate(GlobalFunctions.NzDate(pp.PSCRow.Item("Notified"), Date.MinValue))
                            sb.Append(" has a status change ")
                            newdate = CDate(Format(GlobalFunctions.NzDate(pp.PSCRow.Item("DateChanged"), Date.MinValue), "dd/MM/yyyy"))
                            information = "Please enter a new date for the status change."
                            question = "If this is correct or you do not amend the date the status changed, Companies House will not be informed of the status this time"
                        Case CHFiler.PSCDataType.StatementWithdrawal
                            dte = CDate(GlobalFunctions.NzDate(pp.PSCRow.Item("Notified"), Date.MinValue))
                            sb.Append(" has a status withdrawal ")
                            newdate = CDate(Format(GlobalFunctions.NzDate(pp.PSCRow.Item("DateChanged"), Date.MinValue), "dd/MM/yyyy"))
                            information = "Please enter a new date for the status withdrawal."
                            question = "If this is correct or you do not amend the date the status was withdrawn, Companies House will not be informed of the withdrawal this time"
                    End Select

                    ' Example for a cessation: "The date <name> ceased being a PSC  after the
                    ' Confirmation Statement date.", two carriage returns, then the question and
                    ' the closing sentence.
                    sb.Append(" after the Confirmation Statement date.")
                    sb.Append(ControlChars.Cr)
                    sb.Append(ControlChars.Cr)
                    sb.Append(question)
                    sb.Append("; it will be included in a future Confirmation Statement.")

                    edlg = New frmDialogWithDate(newdate, dte, sb.ToString, information, title, icn, False, False)
                    rval = edlg.ShowDialog
                    ' Processes pending window messages before the database work starts.
                    System.Windows.Forms.Application.DoEvents()
                    If rval <> Windows.Forms.DialogResult.Cancel Then
                        dte = CDate(edlg.TheDate)

                        ' Comparing with Nothing makes Date.MinValue count as no date, so only a
                        ' real date that differs from the old one, on an entry with a row, is
                        ' written.
                        If dte <> Nothing AndAlso
                            dte <> newdate AndAlso
                            pp.PSCRow IsNot Nothing Then

                            ' Built from the entry's row before any field is set, then saved once
                            ' after the type-specific date below.
                            Dim cr As New ClientManager_BLL.clsPSCChangeRow(pp.PSCRow)
                            '=========================================================================================================================================================
                            ' reflect change to other changes after DateChanged
                            '=========================================================================================================================================================
                            If pp.Data IsNot Nothing AndAlso pp.Data.Count > 0 Then
                                ' Each key/value pair in pp.Data is passed with the old date
                                ' newdate and the new date dte to the change manager, but only
                                ' when the row has a non-zero RefNo.
                                For Each kvp As System.Collections.Generic.KeyValuePair(Of String, Object) In pp.Data

                                    If GlobalFunctions.NzLong(pp.PSCRow.Item("RefNo"), 0) <> 0 Then
                                        ClientManager_BLL.clsPSCChangeManager.ReflectValueToFieldBetweenDatesExcludingSelf(CLng(pp.PSCRow("RefNo")), CLng(pp.PSCRow("OfficerKey")),
                                                                                                    newdate, dte, kvp.Key, kvp.Value)
                                    End If
                                Next
                            End If
                            '=========================================================================================================================================================
                            ' reflect change to other change types on that date
                            '=========================================================================================================================================================
                            Select Case pp.DataType
                                Case CHFiler.PSCDataType.Notification
                                    cr.DateNotified = dte
                                    If GlobalFunctions.NzLong(pp.PSCRow.Item("RefNo"), 0) <> 0 Then
                                        ' CV officer dates are updated only when the change log
                                        ' update reports success, matching on the old date newdate
                                        ' and replacing it with dte.
                                        If ClientManager_BLL.clsPSCChangeManager.UpdateChangeLogWithNewNotifiedDateWhereNotifiedDateIs(CLng(pp.PSCRow("OfficerKey")), newdate, dte) Then
                                            ClientManager_BLL.clsPSCChangeManager.UpdateCVOfficersWithNewNotifiedDateWhereNotifiedIs(CLng(pp.PSCRow("OfficerKey")), newdate, dte)
                                        End If
                                    End If
                                Case CHFiler.PSCDataType.ChangeDetails
                                    ' Changed details set only this row's date, with no bulk
                                    ' update of other rows.
                                    cr.DateChanged = dte

                                Case CHFiler.PSCDataType.Cessation
                                    cr.DateCeased = dte
                                    If GlobalFunctions.NzLong(pp.PSCRow.Item("RefNo"), 0) <> 0 Then
                                        ' Same pattern as notifications: the CV officer update
                                        ' runs only if the change log update for the old ceased
                                        ' date succeeded.
                                        If ClientManager_BLL.clsPSCChangeManager.UpdateChangeLogWithNewCeasedDateWhereCeasedDateIs(CLng(pp.PSCRow("OfficerKey")), newdate, dte) Then
                                            ClientManager_BLL.clsPSCChangeManager.UpdateCVOfficersWithNewCeasedDateWhereCeasedDateIs(CLng(pp.PSCRow("OfficerKey")), newdate, dte)
                                        End If
                                    End If
                                ' Statement entries set no date field, yet the row is still saved
                                ' and the event still raised.
                                Case CHFiler.PSCDataType.StatementNotification
                                Case CHFiler.PSCDataType.StatementWithdrawal
                            End Select
                            cr.Save()

                            RaiseEvent ChangeLogChanged()
                        End If
                    End If
                    ' Disposed whether or not the dialog was cancelled.
                    edlg.Dispose()
                    edlg = Nothing
                Else
                    MsgBox("This PSC has a Notification that is also after the Confirmation Statement date." & vbCrLf & vbCrLf &
                           "Please change this date first.", MsgBoxStyle.Information, "PSC Register Entry")
                End If
            End If
        End If
        Return rval
    End Function

    ''' <summary>
    ''' Asks for confirmation, then deletes the current entry's change log record through
    ''' clsPSCChangeManager. Returns Yes and raises ChangeLogChanged only when the delete reports
    ''' success; no selection, a No answer or a failed delete returns No.
    ''' </summary>
    Public Function DeleteEntry() As System.Windows.Forms.DialogResult
        Dim rval As System.Windows.Forms.DialogResult = Windows.Forms.DialogResult.No
        If Me.grdData.CurrentRow IsNot Nothing AndAlso Me.grdData.CurrentRow.Children = 0 AndAlso Me.grdData.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            If Me.grdData.CurrentRow.Cells("PSC").Value IsNot Nothing Then
                Dim pp As CHFiler.PSCData = CType(Me.grdData.CurrentRow.Cells("PSC").Value, CHFiler.PSCData)
                If MsgBox("If you delete this PSC register entry Companies House will not be made aware of the content." & vbCrLf & vbCrLf &
                       "You should only delete a PSC register entry if you are certain it is a simple correction or mistake." & vbCrLf & vbCrLf &
                       "Would you like to continue?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Change Log Delete Event") = MsgBoxResult.Yes Then
                    ' An entry with no stored RefNo is not deleted.
                    If GlobalFunctions.NzLong(pp.PSCRow("RefNo"), 0) <> 0 AndAlso
                        ClientManager_BLL.clsPSCChangeManager.DeleteChangeLogEntry(CLng(pp.PSCRow("RefNo"))) Then
                        rval = Windows.Forms.DialogResult.Yes
                        RaiseEvent ChangeLogChanged()
                    End If
                End If
            End If
        End If

        Return rval
    End Function

    Private Sub btn_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns True only for a non-Notification entry whose officer also has a "Notification" row
    ''' in the Subs table bound to the grid; Notification entries always get False so they stay
    ''' editable. Errors while scanning are swallowed and give False.
    ''' </summary>
    Private Function HasNotificationInThisDataSet(ByVal pTheData As CHFiler.PSCData) As Boolean
        '=========================================================================================================================================================
        ' the change officer forms number sequence officers on the form, so we want to check if there is more than one notification
        ' but also exclude the current one as it is possible to edit notification
        '=========================================================================================================================================================
        HasNotificationInThisDataSet = False
        Dim PSC As Long = CLng(pTheData.PSCRow.Item("OfficerKey"))
        ' Read from the grid's bound DataSet, so the check sees the rows built by the last
        ' UpdateDisplay.
        Dim subTable As DataTable = CType(grdData.DataSource, DataSet).Tables("Subs")
        Try
            If pTheData.DataType <> CHFiler.PSCDataType.Notification Then


                For Each dr As DataRow In subTable.Rows
                    ' Matches on the "Notification" label written by ExtractWhat, so changing that
                    ' label there changes what this check finds.
                    If dr.Item("OfficerKey") = PSC AndAlso dr.Item("Type") = "Notification" Then
                        Return True
                    End If
                Next

            End If
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Enables View only for entry rows with no children; clicks on non-record rows leave the
    ''' button as it was.
    ''' </summary>
    Private Sub grdData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles grdData.Click
        If Me.grdData.CurrentRow IsNot Nothing AndAlso Me.grdData.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            Me.btn_View.Enabled = Me.grdData.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record AndAlso Me.grdData.CurrentRow.Children = 0
        End If
    End Sub

End Class
