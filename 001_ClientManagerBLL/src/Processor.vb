''' <summary>
''' Accumulates timesheet totals, holding all times as whole seconds and formatting them as
''' hh:mm on read. processTimesheets adds to the existing totals, so use a new Processor for
''' each set of timesheets.
''' </summary>
Public Class Processor


#Region "Fields"
    Private fChargeableTime As Long = 0
    Private fNonChargeableTime As Long = 0
    Private fTotalTime As Long = 0
    Private fUserTime As Long = 0
    Private fUserRemainingTime As Long = 0
    Private fUnits As Integer = 0
    Private fReport As TimesheetSummaryReport
    Private Const sWeek As String = "WEEK "

    ''' <summary>
    ''' Private field to hold the total of the Chargeable Amounts 
    ''' </summary>
    Private fChargeableAmount As Decimal = 0

    ''' <summary>
    ''' Private field to hold the User for whom these totals are held
    ''' </summary>
    Private fUser As AssignedToItem
#End Region

#Region "Properties"

    ''' <summary>
    ''' Get the Timesheet Summary Report
    ''' </summary>
    Public ReadOnly Property TimesheetSummary() As TimesheetSummaryReport
        Get
            Return fReport
        End Get

    End Property

    ''' <summary>
    ''' Returns the Total Time formatted to hh:mm for the processed timesheets
    ''' </summary>
    ''' <remarks>Read Only</remarks>
    Public ReadOnly Property TotalTime() As String
        Get
            Dim sTotString As String = fTotalTime.ToString
            ' Example: 9000 seconds gives 9000 \ 3600 = 2 hours and 9000 Mod 3600 = 1800, then
            ' 1800 \ 60 = 30 minutes, so "02:30". The "00" format only pads, so 125 hours
            ' shows as "125".
            Dim iTotHrs As Integer = CLng(sTotString) \ 3600
            Dim iHours As Integer = CDbl(sTotString) Mod 3600
            Dim iMins As Integer = iHours \ 60
            Dim iSecs As Integer = iHours Mod 60

            ' Leftover seconds are dropped, not rounded; totals built by getTotTime are always
            ' whole minutes.
            Return iTotHrs.ToString("00") & ":" & iMins.ToString("00")
        End Get
    End Property

    ''' <summary>
    ''' Returns the Chargeable Time formatted to hh:mm for the processed timesheets
    ''' </summary>
    ''' <remarks>Read Only</remarks>
    Public ReadOnly Property ChargeableTime() As String
        Get
            Dim sChrgString As String = fChargeableTime.ToString
            Dim iChrgHrs As Integer = CLng(sChrgString) \ 3600
            Dim iChrgHours As Integer = CDbl(sChrgString) Mod 3600
            Dim iChrgMins As Integer = iChrgHours \ 60
            Dim iChrgSecs As Integer = iChrgHours Mod 60

            Return iChrgHrs.ToString("00") & ":" & iChrgMins.ToString("00")

        End Get
    End Property

    ''' <summary>
    ''' Returns the Non-Chargeable Time formatted to hh:mm for the processed timesheets
    ''' </summary>
    ''' <remarks>Read Only</remarks>
    Public ReadOnly Property NonChargeableTime() As String
        Get
            Dim sNonString As String = fNonChargeableTime.ToString
            Dim iNonHrs As Integer = CLng(sNonString) \ 3600
            Dim iNonHours As Integer = CDbl(sNonString) Mod 3600
            Dim iNonMins As Integer = iNonHours \ 60
            Dim iNonSecs As Integer = iNonHours Mod 60

            Return iNonHrs.ToString("00") & ":" & iNonMins.ToString("00")

        End Get
    End Property

    ''' <summary>
    ''' Returns the units in each sheet in decimal format
    ''' </summary>
    ''' <remarks>Read Only</remarks>
    Public ReadOnly Property Units() As String
        Get

            Return fUnits.ToString

        End Get
    End Property

    ''' <summary>
    ''' Returns the Chargeable Amount formatted as currency for the processed timesheets
    ''' </summary>
    ''' <remarks>Read Only</remarks>
    Public ReadOnly Property ChargeableAmount() As String
        Get

            Return fChargeableAmount.ToString("c")

        End Get
    End Property

    ''' <summary>
    ''' Returns the Users total time based on his Client Manager settings
    ''' </summary>
    ''' <remarks>Read Only</remarks>
    Public ReadOnly Property TotalUserTime() As String
        Get
            Dim sUserString As String = fUserTime.ToString
            Dim iUserHrs As Integer = CLng(sUserString) \ 3600
            Dim iUserHours As Integer = CDbl(sUserString) Mod 3600
            Dim iUserMins As Integer = iUserHours \ 60
            Dim iUserSecs As Integer = iUserHours Mod 60

            ' The leading space lines this value up with TotalUserTimeRemaining, which uses
            ' the same position for a minus sign.
            Return " " & iUserHrs.ToString("00") & ":" & iUserMins.ToString("00")
        End Get
    End Property

    ''' <summary>
    ''' Returns the Users total time remaining
    ''' </summary>
    ''' <remarks>Read Only</remarks>
    Public ReadOnly Property TotalUserTimeRemaining() As String
        Get
            Dim sTotUserString As String
            ' Recalculated on every read as allocated time less logged time. Example: 144000
            ' allocated (40 hours) and 151200 logged (42 hours) gives -7200, shown as
            ' "-02:00".
            fUserRemainingTime = (fUserTime - fTotalTime)
            sTotUserString = fUserRemainingTime.ToString
            ' Each part is made positive so the sign appears once, as the prefix chosen below.
            Dim iUserHrs As Integer = Math.Abs(CLng(sTotUserString) \ 3600)
            Dim iUserHours As Integer = Math.Abs(CDbl(sTotUserString) Mod 3600)
            Dim iUserMins As Integer = Math.Abs(iUserHours \ 60)
            Dim iUserSecs As Integer = Math.Abs(Math.Abs(iUserHours Mod 60))

            If CDbl(sTotUserString) < 0 Then
                Return "-" & iUserHrs.ToString("00") & ":" & iUserMins.ToString("00")
            Else
                Return " " & iUserHrs.ToString("00") & ":" & iUserMins.ToString("00")
            End If
        End Get
    End Property

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Initialises the fields used in the Processor Class
    ''' </summary>
    Public Sub New()
        'Set default totals
        fChargeableTime = 0
        fNonChargeableTime = 0
        fTotalTime = 0
        fChargeableAmount = 0
        fUserTime = 0
        fUserRemainingTime = 0
        fUnits = 0
    End Sub

#End Region

#Region "Process Timesheets"

    ''' <summary>
    ''' Processes the Chargeable and Non-Chargeable timesheets to give the Total Times
    ''' </summary>
    ''' <param name="lstTimesheets">List of Timesheets</param>
    ''' <param name="oUser">AssignedToItem</param>
    Public Sub processTimesheets(ByVal lstTimesheets As List(Of Timesheet), ByVal oUser As AssignedToItem, _
                                 ByVal dtStart As Date, ByVal dtEnd As Date)
        Dim lTime As Long
        ' Sheets of a type other than "C" or "N" add no time, but their amount and units are
        ' still added below.
        For Each sht As Timesheet In lstTimesheets
            Select Case sht.Type
                Case "C"c
                    'Running Total of the Chargeable Time
                    lTime = getTotTime(sht.TotalTime)
                    fChargeableTime += lTime
                    fTotalTime += lTime

                Case "N"c
                    'Running Total of the Non-Chargeable Time
                    lTime = getTotTime(sht.TotalTime)
                    fNonChargeableTime += lTime
                    fTotalTime += lTime


            End Select

            'Running Total of the Chargeable Amount
            fChargeableAmount += sht.TotalAmount

            'Running Total of the Chargeable Units
            fUnits += sht.Units

        Next

        'Get the User Time allocated in Client Manager
        fUser = oUser
        ' oUser must not be Nothing. Allocated time for the period replaces any earlier value
        ' rather than adding to it.
        fUserTime = fUser.getTime(dtStart, dtEnd)

    End Sub

    ''' <summary>
    ''' Returns the time in seconds from the time in hh:mm
    ''' </summary>
    ''' <param name="sTotTime">Time in hh:mm</param>
    ''' <returns>Seconds</returns>
    Private Function getTotTime(ByVal sTotTime As String) As Long
        ' Expects "hh:mm" with exactly two hour digits: "07:45" gives 7 * 3600 + 45 * 60 =
        ' 27900 seconds. A string too short to reach a part gives 0 for that part; non-digit
        ' text makes Convert.ToInt64 throw a FormatException.
        Dim sHrs As String = Mid(sTotTime, 1, 2)
        Dim sMins As String = Mid(sTotTime, 4, 2)
        Dim iHrs As Long
        Dim iMins As Long

        If sHrs = "" Then
            iHrs = 0
        Else
            iHrs = Convert.ToInt64(sHrs)
        End If

        If sMins = "" Then
            iMins = 0
        Else
            iMins = Convert.ToInt64(sMins)
        End If

        Return iHrs * 3600 + iMins * 60

    End Function
#End Region

#Region "TimesheetSummaryReports"

    Public Function ProcessDailyTimesheets(ByVal lstTimesheets As List(Of Timesheet), ByVal oUser As AssignedToItem, _
                                 ByVal dtStart As Date, ByVal dtEnd As Date) As WeeklySummaryReport
        ' Builds the report straight from its arguments; none of this Processor's totals are
        ' used or changed.
        Return New WeeklySummaryReport(lstTimesheets, oUser, dtStart, dtEnd)
    End Function

    ''' <summary>
    ''' Get the Owner 
    ''' </summary>
    Public Function getUser() As AssignedToItem

        ' Nothing until processTimesheets has run.
        Return fUser

    End Function

    ''' <summary>
    ''' Process the list of Timesheets to give the Timesheet Summary Report for each week of the year for the specified
    ''' Staff member
    ''' </summary>
    ''' <param name="lstTimesheets">List of Timesheets</param>
    ''' <param name="dicDates">Dictionary of dates which give the Weekly Start and End Dates</param>
    ''' <param name="oUser">AssignedTo Item - the Staff member</param>
    ''' <returns>List(Of TimesheetSummaryReport)</returns>
    Public Function ProcessStaffTimesheetSummary(ByVal lstTimesheets As List(Of Timesheet), _
                                                 ByVal dicDates As Dictionary(Of String, List(Of Date)), _
                                                 ByVal oUser As AssignedToItem) As List(Of TimesheetSummaryReport)

        'List to hold the Timesheet Summary Reports for each week for the specified staff member
        Dim lstTSReports As New List(Of TimesheetSummaryReport)
        'List to hold the Timesheets by week
        Dim lstWeeklyTimesheets As New List(Of Timesheet)
        'Staff's allocated Time for a week
        Dim lstDate As List(Of Date)
        Dim lUserTime As Long
        ' The allocated time for WEEK 2 is used for every one of the 53 weeks. dicDates must
        ' hold keys "WEEK 1" to "WEEK 53", each with the start date at index 0 and the end
        ' date at index 1.
        lstDate = dicDates("WEEK 2")
        lUserTime = oUser.getTime(lstDate(0), lstDate(1))

        'Find the Timesheets for each week of the year (53 weeks)
        For i As Integer = 1 To 53 Step 1

            'Clear the Timesheets by week List 
            lstWeeklyTimesheets = New List(Of Timesheet)

            'Get the Start and End dates for the Week
            lstDate = dicDates(sWeek & i.ToString)

            'Find the Timesheets for the Week
            For Each sTS As Timesheet In lstTimesheets

                'Does the Timesheet fall within the date range
                If sTS.DateSheet >= lstDate(0) And sTS.DateSheet <= lstDate(1) Then

                    'Now check if the Timesheet's staff code matches the specific staff code passed in
                    If sTS.StaffCode = oUser.Code Then

                        'We have a Timesheet match to add
                        lstWeeklyTimesheets.Add(sTS)

                    End If

                End If


            Next

            'Now we have all the Timesheets for this particular week

            'Create a new Report for the Week
            fReport = New TimesheetSummaryReport(i, lstDate, lstWeeklyTimesheets, oUser.Code, lUserTime)
            'Add the Timesheet Summary Report to the List of Reports
            lstTSReports.Add(fReport)
        Next
        Return lstTSReports
    End Function

    ''' <summary>
    ''' Process the list of Timesheets to give the Timesheet Summary Report for each week of the year for every staff member.
    ''' The sum of time and chargeable amount is also shown for ALL staff per week.
    ''' </summary>
    ''' <param name="lstTimesheets"></param>
    ''' <param name="dicDates"></param>
    Public Function ProcessAllTimesheetSummary(ByVal lstTimesheets As List(Of Timesheet), _
                                               ByVal dicDates As Dictionary(Of String, List(Of Date))) As List(Of TimesheetSummaryReport)

        'List to hold the Timesheet Summary Reports for each week for all staff
        Dim lstTSReports As New List(Of TimesheetSummaryReport)
        'List to hold the Timesheets by week
        Dim lstWeeklyTimesheets As New List(Of Timesheet)
        Dim lstStaffTimesheets As List(Of Timesheet)

        'List to hold the Users
        Dim lstUsers As List(Of AssignedToItem) = clsOptionsManager.GetSimpleUsersList

        Dim lstStaffReports As List(Of TimesheetSummaryReport)
        Dim oStaffReport As TimesheetSummaryReport

        Dim lAllStaffTime As Long = 0
        Dim dtStart As Date
        Dim dtEnd As Date

        Dim lstDate As List(Of Date)

        'Staff's allocated Time for a week
        For Each staff As AssignedToItem In lstUsers
            'Get the Date so we can set the Staff's Working Week
            lstDate = dicDates.Values(1)
            dtStart = lstDate(0)
            dtEnd = lstDate(1)
            'Set the Working Week details for each staff member
            staff.SetWorkingWeekDetails(dtStart, dtEnd)

            'Get the Allocated Time for this User
            lAllStaffTime += staff.getTime(dtStart, dtEnd)
        Next

        'Find the Timesheets for each week of the year (53 weeks)
        For i As Integer = 1 To 53 Step 1

            'Clear the Timesheets by week List 
            lstWeeklyTimesheets = New List(Of Timesheet)

            'Get the Start and End dates for the Week
            lstDate = dicDates(sWeek & i.ToString)

            'Find the Timesheets for the Week
            For Each sTS As Timesheet In lstTimesheets

                'Does the Timesheet fall within the date range
                If sTS.DateSheet >= lstDate(0) And sTS.DateSheet <= lstDate(1) Then


                    'We have a Timesheet to add
                    lstWeeklyTimesheets.Add(sTS)


                End If


            Next

            'Staff Reports                
            lstStaffReports = New List(Of TimesheetSummaryReport)

            'Now we have all the Timesheets for this particular week
            'Find the Profit for each Staff member for this week
            For Each oStaff As AssignedToItem In lstUsers
                'New List of Timesheets for this Staff Report
                lstStaffTimesheets = New List(Of Timesheet)
                'Find the Timesheets for each Staff member for this week so we can calculate the Profit
                For Each oTimesheet As Timesheet In lstWeeklyTimesheets
                    'Is it the same Staff member to whom the Timesheet belongs...
                    If oStaff.Code = oTimesheet.StaffCode Then
                        'Add the Timesheet to the List 
                        lstStaffTimesheets.Add(oTimesheet)
                    End If
                Next

                'Create a new Report for the Staff Member for the specific Week
                oStaffReport = New TimesheetSummaryReport(i, lstDate, lstStaffTimesheets, oStaff)
                lstStaffReports.Add(oStaffReport)

            Next

            'Create a new Report for the ALL Staff Timesheets Week
            fReport = New TimesheetSummaryReport(i, lstDate, lstWeeklyTimesheets, "All", lAllStaffTime)
            fReport.setStaffReports(lstStaffReports)
            'Add the Timesheet Summary Report to the List of Reports
            lstTSReports.Add(fReport)
        Next

        Return lstTSReports
    End Function

#End Region

End Class
