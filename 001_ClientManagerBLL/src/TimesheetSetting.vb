' Holds one user's timesheet filter choices (period option, start and end date, staff code) and
' writes them to the settingstimesheetuserfilters table through Dac.ExecNonQuery. A Refno of zero
' marks a filter with no stored row, so SaveSetting inserts one. Any other Refno is treated as the
' row's SettingsTimesheetUserFilterID, and that row is updated in place.
Imports DAC_DAL

Public Class TimesheetSetting

#Region "Members"

    Private fStaffcode As String
    Private fStartDate As Date
    Private fEndDate As Date
    Private fRefno As Long
    Private fPeriod As Integer

#End Region

#Region "Properties"

    Public Property Period() As Integer
        Get
            Return fPeriod
        End Get
        Set(ByVal value As Integer)
            fPeriod = value
        End Set
    End Property

    Public Property Refno() As Long
        Get
            Return fRefno
        End Get
        Set(ByVal value As Long)
            fRefno = value
        End Set
    End Property

    Public Property EndDate() As Date
        Get
            Return fEndDate
        End Get
        Set(ByVal value As Date)
            fEndDate = value
        End Set
    End Property

    Public Property StartDate() As Date
        Get
            Return fStartDate
        End Get
        Set(ByVal value As Date)
            fStartDate = value
        End Set
    End Property

    Public Property StaffCode() As String
        Get
            Return fStaffcode
        End Get
        Set(ByVal value As String)
            fStaffcode = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults give an unsaved filter (Refno 0) that covers today only and has staff "All".
    ''' </summary>
    Public Sub New()
        Refno = 0
        Period = 0
        StartDate = Now.Date
        EndDate = Now.Date
        StaffCode = "All"
    End Sub

    ''' <summary>
    ''' Pass the stored row ID as lRefno to make SaveSetting update that row; pass 0 to make it
    ''' insert a new one.
    ''' </summary>
    Public Sub New(ByVal lRefno As Long, ByVal iPeriod As Integer, ByVal dt1 As Date, ByVal dt2 As Date, ByVal sCode As String)
        Refno = lRefno
        Period = iPeriod
        StartDate = dt1
        EndDate = dt2
        StaffCode = sCode

    End Sub

#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Chooses between INSERT and UPDATE only by fRefno. The new row's ID is not read back, so
    ''' Refno stays 0 after an insert and a second call inserts another row.
    ''' </summary>
    Public Sub SaveSetting(ByVal sUserCode As String)
        If fRefno = 0 Then

            ' Single quotes are doubled so the user and staff codes stay inside their SQL string
            ' literals. Dates are formatted with the invariant culture so the month always comes
            ' before the day, whatever the machine's regional settings.
            Dim sSQL As String = "INSERT INTO settingstimesheetuserfilters (usercode, periodoption, startdate, enddate, staff) " & _
                                "VALUES('" & Replace(sUserCode, "'", "''") & "', " & Period.ToString & ", #" & StartDate.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#, #" & EndDate.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#, '" & Replace(StaffCode, "'", "''") & "')"
            Try
                ' Database errors are not handled here; they are rethrown to the caller.
                Dac.ExecNonQuery(sSQL)
            Catch ex As Exception
                Throw ex
            End Try

        Else
            Dim str As New Text.StringBuilder

            ' The UPDATE also rewrites usercode, so the row takes the code of whichever user saves
            ' it.
            str.Append("UPDATE settingstimesheetuserfilters SET usercode = '" & Replace(sUserCode, "'", "''") & "', ")
            str.Append("periodoption = " & Period.ToString & ", ")
            str.Append("startdate = #" & StartDate.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#, ")
            str.Append("enddate = #" & EndDate.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#, ")
            str.Append("staff = '" & Replace(StaffCode, "'", "''") & "' ")
            ' The row is chosen by Refno alone; a Refno that matches no row updates nothing and
            ' raises no error.
            str.Append("WHERE SettingsTimesheetUserFilterID = " & Refno.ToString)
            Dim sSQL As String = str.ToString
            Try
                Dac.ExecNonQuery(sSQL)
            Catch ex As Exception
                Throw ex
            End Try

        End If
    End Sub
#End Region


End Class
