' Holds one row of Sys_ReportPermissions: a RefNo key, a GroupRefNo and sixteen Boolean report
' flags. Load or LoadByGroup pass a SELECT to getData, which copies the first returned row into
' the private fields. The property setters mark the object dirty only when a value actually
' changes, and not while m_Loading is set. Save sends the data to the database: a RefNo of 0 leads
' to InsertData, and any other RefNo leads to UpdateData. Both write every column through the same
' parameter list, and both skip the database entirely when nothing is dirty.
Imports ClientManager_DAL
Imports ClientManager_BLL.clsUserInfo
Imports System.Text
Imports DAC_DAL

Public Class clsReportPermissions

#Region "Variables and Properties"

    ''' <summary>
    ''' Primary key of the row. A value of 0 means the object has no stored row yet, and Save uses
    ''' that to choose an INSERT over an UPDATE.
    ''' </summary>
    Private m_RefNo As Long = 0
    Private m_GroupRefNo As Long = 0
    ''' <summary>
    ''' Each flag maps to one Boolean column of the same name. Each starts False, and getData also
    ''' sets it to False when the column is DBNull.
    ''' </summary>
    Private m_TimeSheet As Boolean = False
    Private m_WIPOutstanding As Boolean = False
    Private m_WIPBilling As Boolean = False
    Private m_ClientsPerStaff As Boolean = False
    Private m_JobsPerClient As Boolean = False
    Private m_CommsSortedByStaffClient As Boolean = False
    Private m_CommsSortedByStaff As Boolean = False
    Private m_CommsSortedByClient As Boolean = False
    Private m_CommsClientDetailed As Boolean = False
    Private m_InvoiceClients As Boolean = False '30-1-19 added missing variables
    Private m_InvoiceInvNumber As Boolean = False
    Private m_InvoiceBuildup As Boolean = False
    Private m_ClientListingSummary As Boolean = False
    Private m_ClientListingDetailed As Boolean = False

    Private m_PreviousBilling As Boolean = False

    ''' <summary>
    ''' Set by a setter only when the new value differs from the current one. It is cleared after a
    ''' successful load, insert or update. While it is False, InsertData and UpdateData return True
    ''' without touching the database.
    ''' </summary>
    Private m_Dirty As Boolean = False

    ''' <summary>
    ''' True only between the start of Load or LoadByGroup and their Finally block, so that changes
    ''' made during loading do not count as user edits.
    ''' </summary>
    Private m_Loading As Boolean = False


    ''' <summary>
    ''' Read-only. It changes only when getData reads a row or InsertData gets back a nonzero key.
    ''' </summary>
    Public ReadOnly Property RefNo As Long
        Get
            Return m_RefNo
        End Get
    End Property

    Public Property GroupRefNo As Long
        Get
            Return m_GroupRefNo
        End Get
        Set(value As Long)
            ' Comparing first means that assigning the current value leaves the object clean. For
            ' example, setting GroupRefNo to 5 when it is already 5 leaves Dirty as False.
            If Not m_GroupRefNo = value Then
                m_GroupRefNo = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property
    Public Property Timesheet As Boolean
        Get
            Return m_TimeSheet
        End Get
        Set(value As Boolean)
            ' The same compare-then-mark pattern is repeated in every flag setter below.
            If (Not m_TimeSheet = value) Then
                m_TimeSheet = value
                If (Not m_Loading) Then m_Dirty = True
            End If
        End Set
    End Property
    '28-1-19 WIPOutstanding function. WIP menu field
    Public Property WIPOutstanding As Boolean
        Get
            Return m_WIPOutstanding
        End Get
        Set(value As Boolean)
            If (Not m_WIPOutstanding = value) Then
                m_WIPOutstanding = value
                If (Not m_Loading) Then m_Dirty = True
            End If
        End Set
    End Property

    '28-1-19 WIPBilling function. WIP menu field
    Public Property WIPBilling As Boolean
        Get
            Return m_WIPBilling
        End Get
        Set(value As Boolean)
            If (Not m_WIPBilling = value) Then
                m_WIPBilling = value
                If (Not m_Loading) Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property ClientPerStaff As Boolean
        Get
            Return m_ClientsPerStaff
        End Get
        Set(value As Boolean)
            If (Not m_ClientsPerStaff = value) Then
                m_ClientsPerStaff = value
                If (Not m_Loading) Then m_Dirty = True
            End If
        End Set
    End Property
    Public Property JobsPerClient As Boolean
        Get
            Return m_JobsPerClient
        End Get
        Set(value As Boolean)
            If (Not m_JobsPerClient = value) Then
                m_JobsPerClient = value
                If (Not m_Loading) Then m_Dirty = True
            End If
        End Set
    End Property
    Public Property CommsSortedByStaffClient As Boolean
        Get
            Return m_CommsSortedByStaffClient
        End Get
        Set(value As Boolean)
            If (Not m_CommsSortedByStaffClient = value) Then
                m_CommsSortedByStaffClient = value
                If (Not m_Loading) Then m_Dirty = True
            End If
        End Set
    End Property
    Public Property CommsSortedByStaff As Boolean
        Get
            Return m_CommsSortedByStaff
        End Get
        Set(value As Boolean)
            If (Not m_CommsSortedByStaff = value) Then
                m_CommsSortedByStaff = value
                If (Not m_Loading) Then m_Dirty = True
            End If
        End Set
    End Property
    Public Property CommsSortedByClient As Boolean
        Get
            Return m_CommsSortedByClient
        End Get
        Set(value As Boolean)
            If (Not m_CommsSortedByClient = value) Then
                m_CommsSortedByClient = value
                If (Not m_Loading) Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property CommsClientDetailed As Boolean
        Get
            Return m_CommsClientDetailed
        End Get
        Set(value As Boolean)
            If (Not m_CommsClientDetailed = value) Then
                m_CommsClientDetailed = value
                If (Not m_Loading) Then m_Dirty = True
            End If
        End Set
    End Property
    Public Property InvoiceClients As Boolean
        Get
            Return m_InvoiceClients
        End Get
        Set(value As Boolean)
            If (Not m_InvoiceClients = value) Then
                m_InvoiceClients = value
                If (Not m_Loading) Then m_Dirty = True
            End If
        End Set
    End Property
    Public Property InvoiceInvNumber As Boolean
        Get
            Return m_InvoiceInvNumber
        End Get
        Set(value As Boolean)
            If (Not m_InvoiceInvNumber = value) Then
                m_InvoiceInvNumber = value
                If (Not m_Loading) Then m_Dirty = True
            End If
        End Set
    End Property
    Public Property InvoiceBuildup As Boolean
        Get
            Return m_InvoiceBuildup
        End Get
        Set(value As Boolean)
            If (Not m_InvoiceBuildup = value) Then
                m_InvoiceBuildup = value
                If (Not m_Loading) Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property ClientListingSummary As Boolean
        Get
            Return m_ClientListingSummary
        End Get
        Set(value As Boolean)
            If (Not m_ClientListingSummary = value) Then
                m_ClientListingSummary = value
                If (Not m_Loading) Then m_Dirty = True
            End If
        End Set
    End Property
    Public Property ClientListingDetailed As Boolean
        Get
            Return m_ClientListingDetailed
        End Get
        Set(value As Boolean)
            If (Not m_ClientListingDetailed = value) Then
                m_ClientListingDetailed = value
                If (Not m_Loading) Then m_Dirty = True
            End If
        End Set
    End Property
    'added
    Public Property PreviousBilling As Boolean
        Get
            Return m_PreviousBilling
        End Get
        Set(value As Boolean)
            If (Not m_PreviousBilling = value) Then
                m_PreviousBilling = value
                If (Not m_Loading) Then m_Dirty = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Lets callers find out whether Save would write anything.
    ''' </summary>
    Public ReadOnly Property Dirty As Boolean
        Get
            Return m_Dirty
        End Get
    End Property

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Leaves RefNo at 0 and every flag False. Save will insert only after at least one setter has
    ''' changed a value.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(ByVal pRefNo As Long)
        ' A RefNo of 0 skips loading. The Boolean from Load is discarded, so a RefNo with no
        ' matching row leaves the defaults in place and RefNo at 0.
        If Not pRefNo = 0 Then Load(pRefNo)


    End Sub

#End Region

#Region "Public Functions"

    ''' <summary>
    ''' Returns True only if a row with this RefNo was found. If no row is found, the fields and the
    ''' dirty state stay as they were.
    ''' </summary>
    Public Function Load(ByVal pRefNo As Long) As Boolean
        Load = False
        Dim sb As New StringBuilder

        m_Loading = True

        ' The argument is a Long, so the formatted value can only be a number.
        sb.AppendFormat("SELECT * FROM Sys_ReportPermissions WHERE RefNo = {0}", pRefNo)

        ' There is no Catch, so a database exception reaches the caller, while Finally still
        ' resets m_Loading.
        Try
            If getData(sb.ToString) Then
                ' The object has just been synchronised with the stored row, so it starts out
                ' clean.
                m_Dirty = False
                Load = True
            End If
        Finally
            m_Loading = False
        End Try

    End Function
    ''' <summary>
    ''' Loads by group instead of by key. If several rows share the group, getData keeps only the
    ''' first row returned, and its RefNo becomes this object's key.
    ''' </summary>
    Public Function LoadByGroup(ByVal pGroupRefNo As Long) As Boolean
        LoadByGroup = False
        Dim sb As New StringBuilder

        m_Loading = True

        sb.AppendFormat("SELECT * FROM Sys_ReportPermissions WHERE GroupRefNo = {0}", pGroupRefNo)

        Try
            If getData(sb.ToString) Then
                m_Dirty = False
                LoadByGroup = True
            End If
        Finally
            m_Loading = False
        End Try
    End Function

    ''' <summary>
    ''' Runs the SELECT and copies row 0 straight into the fields, not through the setters. Returns
    ''' False and changes nothing when the result has no rows.
    ''' </summary>
    Private Function getData(ByVal pSQL As String) As Boolean

        getData = False

        Dim dt As DataTable = Dac.ExecDataReader(pSQL, False)


        ' An empty table means no match, so getData returns False and every field keeps its
        ' previous value.
        If Not dt.Rows.Count = 0 Then
            With dt.Rows(0)

                ' Each column falls back to 0 or False when it is DBNull, so a partly filled row
                ' still loads.
                m_RefNo = IIf(IsDBNull(.Item("RefNo")), 0, .Item("RefNo"))
                m_GroupRefNo = IIf(IsDBNull(.Item("GrouprefNo")), 0, .Item("GroupRefNo"))

                m_TimeSheet = IIf(IsDBNull(.Item("Timesheet")), False, .Item("TimeSheet"))

                m_WIPOutstanding = IIf(IsDBNull(.Item("WIPOutstanding")), False, .Item("WIPOutstanding"))
                m_WIPBilling = IIf(IsDBNull(.Item("WIPBilling")), False, .Item("WIPBilling"))

                m_ClientsPerStaff = IIf(IsDBNull(.Item("ClientsPerStaff")), False, .Item("ClientsPerStaff"))
                m_JobsPerClient = IIf(IsDBNull(.Item("JobsPerClient")), False, .Item("JobsPerClient"))

                m_CommsSortedByStaffClient = IIf(IsDBNull(.Item("CommsSortedByStaffClient")), False, .Item("CommsSortedByStaffClient"))
                m_CommsSortedByStaff = IIf(IsDBNull(.Item("CommsSortedByStaff")), False, .Item("CommsSortedByStaff"))
                m_CommsSortedByClient = IIf(IsDBNull(.Item("CommsSortedByClient")), False, .Item("CommsSortedByClient"))
                m_CommsClientDetailed = IIf(IsDBNull(.Item("CommsClientDetailed")), False, .Item("CommsClientDetailed"))

                m_InvoiceClients = IIf(IsDBNull(.Item("InvoiceClients")), False, .Item("InvoiceClients"))
                m_InvoiceInvNumber = IIf(IsDBNull(.Item("InvoiceInvNumber")), False, .Item("InvoiceInvNumber"))
                m_InvoiceBuildup = IIf(IsDBNull(.Item("InvoiceBuildup")), False, .Item("InvoiceBuildup"))

                m_ClientListingSummary = IIf(IsDBNull(.Item("ClientListingSummary")), False, .Item("ClientListingSummary"))
                m_ClientListingDetailed = IIf(IsDBNull(.Item("ClientListingDetailed")), False, .Item("ClientListingDetailed"))

                m_PreviousBilling = IIf(IsDBNull(.Item("PreviousBilling")), False, .Item("PreviousBilling"))

                ' Set only inside the row branch, which makes True mean that a row was read.
                getData = True
            End With

        End If

    End Function


    ''' <summary>
    ''' Delegates the write and returns its result. A not-dirty object counts as a successful save
    ''' in both paths.
    ''' </summary>
    Public Function Save() As Boolean
        Save = False
        ' A RefNo of 0 means no stored row yet. For example, New() followed by setting Timesheet =
        ' True and then Save inserts a row.
        If m_RefNo = 0 Then
            Save = InsertData()
        Else
            Save = UpdateData()
        End If

    End Function

#End Region

#Region " Private Functions "
    ''' <summary>
    ''' Builds a parameterised INSERT for every column except RefNo, whose value is taken from what
    ''' the database call returns.
    ''' </summary>
    Private Function InsertData() As Boolean
        InsertData = False
        Dim sb As New StringBuilder
        Dim sb2 As New StringBuilder
        ' The upper bound is 15, so the array holds sixteen parameters (indices 0 to 15):
        ' GroupRefNo plus the fifteen flags.
        Dim param(15) As System.Data.Common.DbParameter
        Dim myKey As Long = 0

        ' A clean object returns True with no insert, so RefNo stays 0 until some value changes.
        If m_Dirty Then


            ' sb collects the column list and sb2 the matching placeholders. They are joined at
            ' the end, so a column added to one must be added to the other at the same position.
            sb.Append("INSERT INTO Sys_ReportPermissions (")
            sb2.Append(" VALUES(")


            sb.Append("[GroupRefNo],")
            sb2.Append("@GroupRefNo,")
            param(0) = Dac.Parameter("@GroupRefNo", m_GroupRefNo)

            sb.Append("[TimeSheet],")
            sb2.Append("@TimeSheet,")
            param(1) = Dac.Parameter("@TimeSheet", m_TimeSheet)

            sb.Append("[WIPOutstanding],")
            sb2.Append("@WIPOutstanding,")
            param(2) = Dac.Parameter("@WIPOutstanding", m_WIPOutstanding)

            sb.Append("[WIPBilling],")
            sb2.Append("@WIPBilling,")
            param(3) = Dac.Parameter("@WIPBilling", m_WIPBilling)


            sb.Append("[ClientsPerStaff],")
            sb2.Append("@ClientsPerStaff,")
            param(4) = Dac.Parameter("@ClientsPerStaff", m_ClientsPerStaff)

            sb.Append("[JobsPerClient],")
            sb2.Append("@JobsPerClient,")
            param(5) = Dac.Parameter("@JobsPerClient", m_JobsPerClient)
            sb.Append("[CommsSortedByStaffClient],")
            sb2.Append("@CommsSortedByStaffClient,")
            param(6) = Dac.Parameter("@CommsSortedByStaffClient", m_CommsSortedByStaffClient)
            sb.Append("[CommsSortedByStaff],")
            sb2.Append("@CommsSortedByStaff,")
            param(7) = Dac.Parameter("@CommsSortedByStaff", m_CommsSortedByStaff)
            sb.Append("[CommsSortedByClient],")
            sb2.Append("@CommsSortedByClient,")
            param(8) = Dac.Parameter("@CommsSortedByClient", m_CommsSortedByClient)
            sb.Append("[CommsClientDetailed],")
            sb2.Append("@CommsClientDetailed,")
            param(9) = Dac.Parameter("@CommsClientDetailed", m_CommsClientDetailed)

            sb.Append("[InvoiceClients],")
            sb2.Append("@InvoiceClients,")
            param(10) = Dac.Parameter("@InvoiceClients", m_InvoiceClients)
            sb.Append("[InvoiceInvNumber],")
            sb2.Append("@InvoiceInvNumber,")
            param(11) = Dac.Parameter("@InvoiceInvNumber", m_InvoiceInvNumber)
            sb.Append("[InvoiceBuildup],")
            sb2.Append("@InvoiceBuildup,")
            param(12) = Dac.Parameter("@InvoiceBuildup", m_InvoiceBuildup)

            sb.Append("[ClientListingSummary],")
            sb2.Append("@ClientListingSummary,")
            param(13) = Dac.Parameter("@ClientListingSummary", m_ClientListingSummary)
            sb.Append("[ClientListingDetailed],")
            sb2.Append("@ClientListingDetailed,")
            param(14) = Dac.Parameter("@ClientListingDetailed", m_ClientListingDetailed)

            ' The last entry closes both lists with ")" instead of a trailing comma.
            sb.Append("[PreviousBilling])")
            sb2.Append("@PreviousBilling)")
            param(15) = Dac.Parameter("@PreviousBilling", m_PreviousBilling)


            ' Produces "INSERT INTO ... (cols) VALUES(@...)" in a single string.
            sb.Append(sb2.ToString)

            ' The value returned here is treated as the new key.
            myKey = Dac.ExecNonQueryParam(sb.ToString, param)

            ' A return of 0 leaves RefNo at 0 and Dirty True, so a later Save tries the insert
            ' again.
            If Not myKey = 0 Then
                m_RefNo = myKey
                m_Dirty = False
                InsertData = True
            End If


        Else
            InsertData = True
        End If

    End Function
    ''' <summary>
    ''' Rewrites every column of the row identified by m_RefNo.
    ''' </summary>
    Private Function UpdateData() As Boolean
        UpdateData = False
        Dim sb As New StringBuilder
        ' The upper bound is 16, so the array holds seventeen parameters: the sixteen SET values
        ' plus @RefNo for the WHERE clause at index 16.
        Dim param(16) As System.Data.Common.DbParameter

        ' A clean object returns True and sends nothing.
        If m_Dirty Then

            sb.Append("UPDATE Sys_ReportPermissions SET ")

            sb.Append("[GroupRefNo] = @GroupRefNo,")
            param(0) = Dac.Parameter("@GroupRefNo", m_GroupRefNo)
            sb.Append("[TimeSheet] = @TimeSheet,")
            param(1) = Dac.Parameter("@TimeSheet", m_TimeSheet)
            sb.Append("[WIPOutstanding] = @WIPOutstanding,")
            param(2) = Dac.Parameter("@WIPOutstanding", m_WIPOutstanding)
            sb.Append("[WIPBilling] = @WIPBilling,")
            param(3) = Dac.Parameter("@WIPBilling", m_WIPBilling)
            sb.Append("[ClientsPerStaff] = @ClientsPerStaff,")
            param(4) = Dac.Parameter("@ClientsPerStaff", m_ClientsPerStaff)
            sb.Append("[JobsPerClient] = @JobsPerClient,")
            param(5) = Dac.Parameter("@JobsPerClient", m_JobsPerClient)
            sb.Append("[CommsSortedByStaffClient] = @CommsSortedByStaffClient,")
            param(6) = Dac.Parameter("@CommsSortedByStaffClient", m_CommsSortedByStaffClient)
            sb.Append("[CommsSortedByStaff] = @CommsSortedByStaff,")
            param(7) = Dac.Parameter("@CommsSortedByStaff", m_CommsSortedByStaff)
            sb.Append("[CommsSortedByClient] = @CommsSortedByClient,")
            param(8) = Dac.Parameter("@CommsSortedByClient", m_CommsSortedByClient)
            sb.Append("[CommsClientDetailed] = @CommsClientDetailed,")
            param(9) = Dac.Parameter("@CommsClientDetailed", m_CommsClientDetailed)

            sb.Append("[InvoiceClients] = @InvoiceClients,")
            param(10) = Dac.Parameter("@InvoiceClients", m_InvoiceClients)
            sb.Append("[InvoiceInvNumber] = @InvoiceInvNumber,")
            param(11) = Dac.Parameter("@InvoiceInvNumber", m_InvoiceInvNumber)
            sb.Append("[InvoiceBuildup] = @InvoiceBuildup,")
            param(12) = Dac.Parameter("@InvoiceBuildup", m_InvoiceBuildup)

            sb.Append("[ClientListingSummary] = @ClientListingSummary,")
            param(13) = Dac.Parameter("@ClientListingSummary", m_ClientListingSummary)
            sb.Append("[ClientListingDetailed] = @ClientListingDetailed,")
            param(14) = Dac.Parameter("@ClientListingDetailed", m_ClientListingDetailed)


            ' This has no comma and ends with a space, so that "WHERE" appends cleanly.
            sb.Append("[PreviousBilling] = @PreviousBilling ")
            param(15) = Dac.Parameter("@PreviousBilling", m_PreviousBilling)

            sb.Append("WHERE RefNo = @RefNo")
            param(16) = Dac.Parameter("@RefNo", m_RefNo)


            ' The result of this call is not inspected. Once it returns without an exception, the
            ' object is marked clean and UpdateData reports success.
            Dac.ExecNonQueryParam(sb.ToString, param)

            m_Dirty = False
            UpdateData = True

        Else
            ' Nothing changed since the last load or save, so there is nothing to write.
            UpdateData = True
        End If

    End Function



#End Region


End Class
