' Coordinates timesheet work between the screens and the database. It loads timesheet rows for a
' date range into Timesheet objects, creates a pending new entry, saves that entry together with a
' log row, and changes the confirmed status of a staff member's unbilled rows. The constructor
' fills the staff list, the service item list and the current year's week ranges, and the load
' step uses the staff and service lists to attach a User and a Job to each sheet. fLstTimesheets,
' fNewTimesheetEntry and fDicDates are shared state: GetTimesheetObjects replaces the sheet list,
' CreateNewTimesheet appends to it and sets the pending entry, and AddTimesheet clears the pending
' entry once it is saved. Totals and summaries are handed to Processor, and amounts and units are
' worked out by Timesheet.
Imports DAC_DAL
Imports System.Data.Common
Imports System.Text

Public Class TimesheetCoordinator
    ''' <summary>
    ''' Holds the sheets loaded by GetTimesheetObjects. CreateNewTimesheet appends new entries to
    ''' this same list, so it stays Nothing until a load has run.
    ''' </summary>
    Private fLstTimesheets As List(Of Timesheet)
    ''' <summary>
    ''' Staff list used to turn staff codes into AssignedToItem objects. Most public methods reload
    ''' it from AssignedToItems.PopulatedList before looking up a code.
    ''' </summary>
    Private flstUsers As List(Of AssignedToItem)
    ''' <summary>
    ''' Maps each week key from Utility.getWeeks to a two-element list holding the first and last
    ''' date of that range. A setTimesheetWeeksAndDates call replaces the whole dictionary.
    ''' </summary>
    Private fDicDates As Dictionary(Of String, List(Of Date))
    ''' <summary>
    ''' Set by setTimesheetColumns: 1 when the timesheet column option is on, 2 otherwise.
    ''' </summary>
    Private fTimesheetLayout As Integer
    Private fWeeklyTimesheets As Boolean
    ''' <summary>
    ''' Pending entry. CreateNewTimesheet creates it, UpdateNewTimesheetWithClientDetails fills in
    ''' its client, and AddTimesheet sets it back to Nothing after saving it.
    ''' </summary>
    Private fNewTimesheetEntry As Timesheet
    Private fPreviousTimesheet As Timesheet
    ''' <summary>
    ''' SetPreviousTimesheet sets this flag together with fPreviousTimesheet, while the property
    ''' setters change each field on its own.
    ''' </summary>
    Private fPreviousTimesheetChange As Boolean
    Private fLstOfServices As List(Of clsServiceItem)
    ''' <summary>
    ''' Hour or minute half of sEmptyTime, used by SplitTime when no digits are available.
    ''' </summary>
    Private Const sEmptyTimeSegment As String = "00"
    ''' <summary>
    ''' Used for null time columns and unknown users, so times keep the HH:MM shape that
    ''' AddTimesheet extends with seconds.
    ''' </summary>
    Private Const sEmptyTime As String = "00:00"


    ''' <summary>
    ''' SetTimesheetAnnualDates writes StartDate and EndDate through the auto-property backing
    ''' fields _StartDate and _EndDate.
    ''' </summary>
    Public Property StartDate As Date
    Public Property EndDate As Date
    Public Property LayoutChange As Boolean

    ''' <summary>
    ''' Returns the list loaded in the constructor itself, so a caller's changes to it also affect
    ''' the Job lookup in GetTimesheetObjects.
    ''' </summary>
    Public ReadOnly Property ListOfServiceItems() As List(Of clsServiceItem)
        Get
            Return fLstOfServices
        End Get
    End Property
    ''' <summary>
    ''' Returns the dictionary instance current at the time of the call. A later
    ''' setTimesheetWeeksAndDates call builds a new dictionary instead of changing this one.
    ''' </summary>
    Public ReadOnly Property TimesheetWeeksAndDates() As Dictionary(Of String, List(Of Date))
        Get
            Return fDicDates
        End Get
    End Property

    Public Property WeeklyTimesheets() As Boolean
        Get
            Return fWeeklyTimesheets
        End Get
        Set(ByVal value As Boolean)
            fWeeklyTimesheets = value
        End Set
    End Property

    Public Property PreviousTimesheet() As Timesheet
        Get
            Return fPreviousTimesheet
        End Get
        Set(ByVal value As Timesheet)
            fPreviousTimesheet = value
        End Set
    End Property

    Public Property PreviousTimesheetChanged() As Boolean
        Get
            Return fPreviousTimesheetChange
        End Get
        Set(ByVal value As Boolean)
            fPreviousTimesheetChange = value
        End Set
    End Property

    Public Property NewTimesheetEntry() As Timesheet
        Get
            Return fNewTimesheetEntry
        End Get
        Set(ByVal value As Timesheet)
            fNewTimesheetEntry = value
        End Set
    End Property

    Public ReadOnly Property TimesheetLayout() As Integer
        Get
            Return fTimesheetLayout
        End Get
    End Property

    ''' <summary>
    ''' Passes 1 January and 31 December of iYear through Utility.GetStartOfWeek and
    ''' Utility.GetlastDayOfWeek and stores the results as StartDate and EndDate, which
    ''' getTimesheetSummary then uses as the load range.
    ''' </summary>
    Public Sub SetTimesheetAnnualDates(ByVal iYear As Integer)
        Dim startD As Date
        Dim endD As Date

        ' Convert.ToDateTime parses with the current culture. The "31/12/" string below only
        ' parses where the day comes before the month.
        startD = Convert.ToDateTime("01/01/" + iYear.ToString)
        endD = Convert.ToDateTime("31/12/" + iYear.ToString)

        _StartDate = Utility.GetStartOfWeek(startD)
        _EndDate = Utility.GetlastDayOfWeek(endD)
    End Sub

    ''' <summary>
    ''' The staff and service lists set here must exist before GetTimesheetObjects runs, because it
    ''' reads both to attach User and Job. The week ranges are built for the current year.
    ''' </summary>
    Public Sub New()
        Utility.setCountryTable()
        flstUsers = AssignedToItems.PopulatedList
        Me.setTimesheetWeeksAndDatesIII(Now.Year)
        Me.setTimesheetColumns()
        fLstOfServices = clsServiceManager.GetServiceItemList(ServiceItemFor.Both)
    End Sub

#Region "Tiemsheet Summary Report"
    ''' <summary>
    ''' Builds a year's summary rows for one staff code, or for every staff member when sStaffCode
    ''' is "All". Returns an empty list when the code matches no staff member or no sheets were
    ''' loaded.
    ''' </summary>
    Public Function getTimesheetSummary(ByVal sStaffCode As String, ByVal iYear As Integer) As List(Of TimesheetSummaryReport)
        Dim oProcessor = New Processor()
        Dim lstTimesheetReport As New List(Of TimesheetSummaryReport)
        Dim user As AssignedToItem = Nothing

        flstUsers = AssignedToItems.PopulatedList
        If (flstUsers.Count > 0) Then
            user = flstUsers.Find(Function(x) x.Code = sStaffCode)
        End If

        ' Loads every sheet in the widened year range and replaces fLstTimesheets, so later
        ' CreateNewTimesheet calls append to this year's list.
        SetTimesheetAnnualDates(iYear)
        fLstTimesheets = GetTimesheetObjects(StartDate, EndDate)
        ' setTimesheetWeeksAndDatesIII overwrites fDicDates as it runs, so the current dictionary
        ' reference is kept here and assigned back afterwards.
        Dim dicCurrentDates As Dictionary(Of String, List(Of Date)) = fDicDates
        Dim dicYearDates As Dictionary(Of String, List(Of Date)) = Me.setTimesheetWeeksAndDatesIII(iYear)
        fDicDates = dicCurrentDates
        If sStaffCode = "All" Then
            If (Not fLstTimesheets Is Nothing) Then
                ' Week ranges are built for iYear by setTimesheetWeeksAndDatesIII; fDicDates keeps
                ' the ranges it held before this call.
                lstTimesheetReport = oProcessor.ProcessAllTimesheetSummary(fLstTimesheets, dicYearDates)
            End If
        Else
            ' Needs both a loaded list and a matched user. Otherwise the empty list created above
            ' is returned.
            If (Not fLstTimesheets Is Nothing AndAlso Not user Is Nothing) Then
                lstTimesheetReport = oProcessor.ProcessStaffTimesheetSummary(fLstTimesheets, dicYearDates, user)
            End If
        End If


        Return lstTimesheetReport
    End Function
#End Region


    ''' <summary>
    ''' Reads every timesheetbuildup row whose new_datesheet lies between dtStart and dtEnd
    ''' inclusive, in refno order, and turns each row into a Timesheet. The result replaces
    ''' fLstTimesheets and is returned.
    ''' </summary>
    Public Function GetTimesheetObjects(ByVal dtStart As Date, ByVal dtEnd As Date) As List(Of Timesheet)
        Dim dtTimesheets As DataTable
        Dim strSql As New StringBuilder()
        Dim params(3) As DbParameter
        Dim oSheet As Timesheet
        ' Access SQL expression for the client display name. It gives Name alone when BName is
        ' empty or the client type is null, "Name (BName)" when the type is sole trader in any
        ' letter case and BName is set, and Name otherwise. For example, Name 'A', BName 'B' and
        ' type 'Sole Trader' give 'A (B)'.
        Dim sNameString As String = "IIf(BName='',[Name],IIf(C.TYPE Is Null,[NAME],IIf(UCase$(C.TYPE)='SOLE TRADER' And BNAME<>'',[NAME]+' ('+[BNAME]+')',[Name]))) AS NewName,"

        fLstTimesheets = New List(Of Timesheet)

        params(0) = Dac.Parameter("@StartDate1", dtStart)
        ' The date parameters are typed as DbType.Date so they are sent as dates rather than text.
        params(0).DbType = DbType.Date
        params(1) = Dac.Parameter("@EndDate1", dtEnd)
        params(1).DbType = DbType.Date
        params(2) = Dac.Parameter("@StartDate2", dtStart)
        params(2).DbType = DbType.Date
        params(3) = Dac.Parameter("@EndDate2", dtEnd)
        params(3).DbType = DbType.Date

        strSql.Append("SELECT ")
        strSql.Append(sNameString)
        strSql.Append("t.refno, t.clientno as tclientno, t.clientid as tclientid, chargeabletype, jobcode, " + _
                      " fixed, t.description, t.staff, new_datesheet, startTime, endTime, totaltime, units, totalamount, confirm, billed, charge ")
        ' The left outer join keeps timesheet rows that have no matching clientstore row. Their
        ' client columns come back null.
        strSql.Append("FROM Timesheetbuildup t " + _
                      " LEFT OUTER JOIN clientstore c ON t.clientno = c.refno ")
        ' Filters on new_datesheet, the real date column. UpdateCMTimesheets backfills it for rows
        ' where it is null, and this filter would skip those rows.
        strSql.Append("WHERE (new_datesheet >= @StartDate1 " + _
                      " AND new_datesheet <= @EndDate1) ")
        strSql.Append("ORDER BY t.refno ")

        Try
            dtTimesheets = Dac.ExecuteDataTable(strSql.ToString, params)
            For Each oRow As DataRow In dtTimesheets.Rows
                oSheet = New Timesheet
                With oSheet
                    ' All the properties below are assigned while Load is True. The flag goes back
                    ' to False once the sheet is complete.
                    .Load = True
                    .Refno = oRow.Item("refno")
                    .DateSheet = oRow("new_datesheet")

                    ' A null time column becomes "00:00". A non-null value is converted to text
                    ' and cut down to HH:MM by SplitTime.
                    If Not IsDBNull(oRow("totaltime")) Then
                        .TotalTime = SplitTime(oRow("totaltime"))
                    Else
                        .TotalTime = sEmptyTime
                    End If
                    If Not IsDBNull(oRow("starttime")) Then
                        .StartTime = SplitTime(oRow("starttime"))
                    Else
                        .StartTime = sEmptyTime
                    End If
                    If Not IsDBNull(oRow("EndTime")) Then
                        .EndTime = SplitTime(oRow("EndTime"))
                    Else
                        .EndTime = sEmptyTime
                    End If
                    ' When chargeabletype is null, the type falls back to "C" if the charge column
                    ' holds any value, even False, and to "N" if charge is also null.
                    .Type = IIf(IsDBNull(oRow("chargeabletype")), IIf(IsDBNull(oRow("charge")), "N", "C"c), oRow("chargeabletype"))
                    .TotalAmount = GlobalFunctions.NzDouble(oRow("totalamount"))
                    .Description = GlobalFunctions.NzString(oRow("description"))
                    .Units = GlobalFunctions.NzDouble(oRow("units"))
                    .FixedCost = GlobalFunctions.NzBoolean(oRow("fixed"))
                    .Passed = GlobalFunctions.NzBoolean(oRow("confirm"))
                    .Billed = GlobalFunctions.NzBoolean(oRow("billed"))
                    ' The staff code is trimmed before the lookup, so padded codes still match. An
                    ' empty code leaves User unset.
                    .StaffCode = GlobalFunctions.NzString(oRow("Staff")).Trim
                    If Not String.IsNullOrEmpty(.StaffCode) Then
                        .User = flstUsers.Find(Function(x As AssignedToItem) (x.Code = .StaffCode))
                    End If

                    .ClientNo = GlobalFunctions.NzLong(oRow("tclientno"))
                    .ClientID = GlobalFunctions.NzString(oRow("tclientid"))
                    .ClientName = GlobalFunctions.NzString(oRow("newname"))
                    .JobCode = GlobalFunctions.NzString(oRow("JobCode")).Trim
                    If Not String.IsNullOrEmpty(.JobCode) Then
                        ' Only chargeable sheets get a Job, found by matching the trimmed job code
                        ' against ServiceName. Other types keep only the JobCode text.
                        If .Type = "C" Then
                            .Job = fLstOfServices.Find(Function(x As clsServiceItem) (x.ServiceName = .JobCode))
                        End If
                    End If
                    .Load = False
                End With
                fLstTimesheets.Add(oSheet)
            Next
        Catch ex As Exception
            Throw ex
        End Try

        Return fLstTimesheets
    End Function

    ''' <summary>
    ''' Takes the first two characters as hours. For inputs of 4–5 or 7–8 characters it takes
    ''' characters 4–5 as minutes; other lengths give "00" minutes. For example, "09:30" and
    ''' "09:30:00" both give "09:30", "09" gives "09:00", and a one-character value gives "00:00".
    ''' </summary>
    Private Function SplitTime(ByVal sTimein As String) As String
        Dim sMins As String = sEmptyTimeSegment
        Dim sReturn As String
        Dim lSize As Integer

        lSize = sTimein.Length

        If lSize >= 2 Then
            sReturn = Mid(sTimein, 1, 2)
            If (lSize >= 4 And lSize <= 5) Then
                sMins = Mid(sTimein, 4, 2)
            ElseIf (lSize >= 7 And lSize <= 8) Then
                sMins = Mid(sTimein, 4, 2)
            End If
        Else
            sReturn = sEmptyTimeSegment
        End If

        Return sReturn + ":" + sMins

    End Function


    ''' <summary>
    ''' Builds Sunday-to-Saturday ranges. The Select moves 1 January back to the Sunday on or before
    ''' it; the variable named Monday holds that Sunday. One range is added for each key from
    ''' Utility.getWeeks, each starting the day after the previous one ends, with no cut-off at 31
    ''' December.
    ''' </summary>
    Public Function setTimesheetWeeksAndDatesII(ByVal iYear) As Dictionary(Of String, List(Of Date))
        Dim startDate, Monday, Sunday As Date
        Dim Weeks As List(Of String)
        Dim dates As List(Of Date)
        Dim weekcount As Integer
        Dim isLeap As Boolean


        fDicDates = New Dictionary(Of String, List(Of Date))

        startDate = Convert.ToDateTime("01/01/" + iYear.ToString)
        Monday = Convert.ToDateTime("07/01/" + iYear.ToString)
        isLeap = DateTime.IsLeapYear(iYear)
        Weeks = Utility.getWeeks()

        dates = New List(Of Date)
        Monday = startDate
        ' For example, 1 January 2025 is a Wednesday, so it moves back 3 days to Sunday 29
        ' December 2024, and the first range ends Saturday 4 January.
        Select Case Monday.DayOfWeek
            Case DayOfWeek.Monday
                Monday = DateAdd("d", -1, Monday)
            Case DayOfWeek.Tuesday
                Monday = DateAdd("d", -2, Monday)
            Case DayOfWeek.Wednesday
                Monday = DateAdd("d", -3, Monday)
            Case DayOfWeek.Thursday
                Monday = DateAdd("d", -4, Monday)
            Case DayOfWeek.Friday
                Monday = DateAdd("d", -5, Monday)
            Case DayOfWeek.Saturday
                Monday = DateAdd("d", -6, Monday)
            Case DayOfWeek.Sunday

        End Select

        Sunday = DateAdd("d", 6, Monday)
        dates.Add(Monday)
        dates.Add(Sunday)
        fDicDates.Add(Weeks.Item(0), dates)
        For weekcount = 1 To Weeks.Count - 1
            dates = New List(Of Date)
            Monday = DateAdd("d", 1, Sunday)
            Sunday = DateAdd("d", 6, Monday)
            dates.Add(Monday)
            dates.Add(Sunday)
            fDicDates.Add(Weeks.Item(weekcount), dates)
        Next
        Return fDicDates


    End Function
    ''' <summary>
    ''' Builds ranges clipped to the calendar year. The first range runs from 1 January to the first
    ''' Saturday after it. Each later range runs Sunday to Saturday and is cut at 31 December once
    ''' its Saturday reaches or passes that day. The constructor and getTimesheetSummary use this
    ''' version.
    ''' </summary>
    Public Function setTimesheetWeeksAndDatesIII(ByVal iYear) As Dictionary(Of String, List(Of Date))
        Dim startDate, Monday, Sunday, lastDay As Date
        Dim Weeks As List(Of String)
        Dim dates As List(Of Date)
        Dim weekcount As Integer
        Dim isLeap As Boolean


        fDicDates = New Dictionary(Of String, List(Of Date))
        isLeap = DateTime.IsLeapYear(iYear)
        Weeks = Utility.getWeeks()

        dates = New List(Of Date)

        startDate = Convert.ToDateTime("01/01/" + iYear.ToString)
        lastDay = Convert.ToDateTime("31/12/" + iYear.ToString)

        ' Each case adds the days from 1 January to the next Saturday strictly after it, so a
        ' Saturday start adds 7 and makes the first range eight days long. Here Monday holds that
        ' Saturday, and Sunday below holds each range's first day. Example: 1 January 2025 is a
        ' Wednesday, so +3 gives Saturday 4 January.
        Select Case startDate.DayOfWeek
            Case DayOfWeek.Sunday
                Monday = DateAdd("d", 6, startDate)
            Case DayOfWeek.Monday
                Monday = DateAdd("d", 5, startDate)
            Case DayOfWeek.Tuesday
                Monday = DateAdd("d", 4, startDate)
            Case DayOfWeek.Wednesday
                Monday = DateAdd("d", 3, startDate)
            Case DayOfWeek.Thursday
                Monday = DateAdd("d", 2, startDate)
            Case DayOfWeek.Friday
                Monday = DateAdd("d", 1, startDate)
            Case DayOfWeek.Saturday
                Monday = DateAdd("d", 7, startDate)

        End Select

        dates.Add(startDate)
        dates.Add(Monday)
        fDicDates.Add(Weeks.Item(0), dates)
        For weekcount = 1 To Weeks.Count - 1
            ' Sunday is the day after the previous range ended and Monday is six days later. In
            ' the 2025 example the second range is 5 to 11 January.
            Sunday = DateAdd("d", 1, Monday)
            Monday = DateAdd("d", 6, Sunday)
            dates = New List(Of Date)
            ' Once the Saturday reaches or passes 31 December, the range ends on 31 December
            ' instead. In 2025 the range starting Sunday 28 December becomes 28 to 31 December.
            If Monday >= lastDay Then
                dates.Add(Sunday)
                dates.Add(lastDay)
                fDicDates.Add(Weeks.Item(weekcount), dates)
            Else
                dates = New List(Of Date)
                dates.Add(Sunday)
                dates.Add(Monday)
                fDicDates.Add(Weeks.Item(weekcount), dates)
            End If

        Next

        Return fDicDates


    End Function

    ''' <summary>
    ''' Turns the stored column option into the layout number exposed by TimesheetLayout.
    ''' </summary>
    Public Sub setTimesheetColumns()
        Dim bUpdates As Boolean
        bUpdates = clsOptionsManager.getTimesheetColumnSetting()
        If bUpdates = True Then
            fTimesheetLayout = 1
        Else
            fTimesheetLayout = 2
        End If
    End Sub


#Region "Timesheet Functions"

    ''' <summary>
    ''' Creates an entry of type aType for sUserCode, stores it as the pending NewTimesheetEntry and
    ''' appends it to fLstTimesheets. That list must already have been loaded by GetTimesheetObjects
    ''' or getTimesheetSummary.
    ''' </summary>
    Public Function CreateNewTimesheet(ByVal aType As Char, ByVal sUserCode As String, _
                        Optional ByVal iWeek As Integer = 0, _
                        Optional ByVal CustomStartDate As Date = #12:00:00 AM#, _
                        Optional ByVal CustomEndDate As Date = #12:00:00 AM#) As Timesheet
        Dim oItem As AssignedToItem
        Dim diBox As Dictionary(Of String, String)


        flstUsers = AssignedToItems.PopulatedList.ToList
        Utility.getAllusers()
        oItem = flstUsers.Find(Function(x) x.Code = sUserCode)

        If WeeklyTimesheets Then
            ' Values(iWeek) picks the iWeek-th range in fDicDates, so iWeek must be below the
            ' number of ranges.
            Dim dates = Me.TimesheetWeeksAndDates.Values(iWeek)
            ' GetWeekNumber is reduced by one to compare it with the zero-based iWeek. The current
            ' week gets today's date, and any other week gets its first date.
            Dim iCurrentWeek = Utility.GetWeekNumber(Today) - 1

            If iCurrentWeek <> iWeek Then
                fNewTimesheetEntry = New Timesheet(aType, dates(0))
            Else
                fNewTimesheetEntry = New Timesheet(aType, Today)
            End If
        Else
            ' Outside weekly mode the entry is dated today and iWeek is ignored.
            fNewTimesheetEntry = New Timesheet(aType, Now.Date)
        End If

        ' Placeholder text. For "N" and "D" entries it is replaced by the first entry of the
        ' matching type list, whose key also becomes the JobCode. Chargeable entries keep the
        ' placeholder.
        fNewTimesheetEntry.Description = "Description"

        If aType = "N"c Then
            diBox = Utility.GetNonChargeableTypes()
            If (diBox.Count > 0) Then
                fNewTimesheetEntry.JobCode = diBox.Keys(0)
                fNewTimesheetEntry.Description = diBox.Values(0)
            End If
        ElseIf aType = "D"c Then
            diBox = Utility.GetDisbursementTypes()
            If (diBox.Count > 0) Then
                fNewTimesheetEntry.JobCode = diBox.Keys(0)
                fNewTimesheetEntry.Description = diBox.Values(0)
            End If
        End If

        If fNewTimesheetEntry.Type = "C" Or fNewTimesheetEntry.Type = "D"c Then
            fNewTimesheetEntry.User = oItem
        Else
            fNewTimesheetEntry.User = flstUsers.Find(Function(x) x.Code = sUserCode)
        End If

        fLstTimesheets.Add(fNewTimesheetEntry)
        Return fNewTimesheetEntry
    End Function

#End Region


    ''' <summary>
    ''' Runs Processor over the given sheets for one staff member between dt1 and dt2 and flattens
    ''' its totals into a string dictionary with eight fixed keys. An unknown staff code gives the
    ''' same keys with zero values, so callers can read every key without checking for it.
    ''' </summary>
    Public Function ProcessTimesheets(ByVal lstTimesheets As List(Of Timesheet), _
                                      ByVal sUser As String, ByVal dt1 As Date, ByVal dt2 As Date) As Dictionary(Of String, String)
        Dim oProcessor As Processor
        Dim User As AssignedToItem
        Dim aDiBox As New Dictionary(Of String, String)

        oProcessor = New Processor()
        flstUsers = AssignedToItems.PopulatedList
        User = flstUsers.Find(Function(x) x.Code = sUser)

        If Not User Is Nothing Then
            oProcessor.processTimesheets(lstTimesheets, User, dt1, dt2)
            aDiBox.Add("user", oProcessor.getUser().Name)
            aDiBox.Add("chargeable time", oProcessor.ChargeableTime)
            aDiBox.Add("non chargeable time", oProcessor.NonChargeableTime)
            aDiBox.Add("total time", oProcessor.TotalTime)
            aDiBox.Add("total user time", oProcessor.TotalUserTime)
            aDiBox.Add("user time remaining", oProcessor.TotalUserTimeRemaining)
            aDiBox.Add("amount", oProcessor.ChargeableAmount)
            aDiBox.Add("units", oProcessor.Units)
        Else
            aDiBox.Add("user", "none")
            aDiBox.Add("chargeable time", sEmptyTime)
            aDiBox.Add("non chargeable time", sEmptyTime)
            aDiBox.Add("total time", sEmptyTime)
            aDiBox.Add("total user time", sEmptyTime)
            aDiBox.Add("user time remaining", sEmptyTime)
            aDiBox.Add("amount", "0.00")
            aDiBox.Add("units", "0")
        End If

        Return aDiBox

    End Function

    ''' <summary>
    ''' Returns Nothing when sUser matches no staff member, so callers must check the result before
    ''' using it.
    ''' </summary>
    Public Function ProcessDailyTimesheets(ByVal lstTimesheets As List(Of Timesheet), _
                                      ByVal sUser As String, ByVal dt1 As Date, ByVal dt2 As Date) As WeeklySummaryReport
        Dim oProcessor As Processor
        Dim User As AssignedToItem = Nothing
        Dim oWeeklyData As WeeklySummaryReport = Nothing

        oProcessor = New Processor()
        flstUsers = AssignedToItems.PopulatedList
        User = flstUsers.Find(Function(x) x.Code = sUser)

        If User IsNot Nothing Then
            oWeeklyData = oProcessor.ProcessDailyTimesheets(lstTimesheets, User, dt1, dt2)
        End If
        Return oWeeklyData

    End Function


#Region "Timesheet Amount Functions"
    ''' <summary>
    ''' Does nothing when no entry is pending, for example after AddTimesheet has saved it and
    ''' cleared it.
    ''' </summary>
    Public Sub UpdateNewTimesheetWithClientDetails(ByVal iClientNo As Integer, ByVal sClientID As String, ByVal sClientName As String, Optional ByVal sJobCode As String = "")
        If fNewTimesheetEntry IsNot Nothing Then
            fNewTimesheetEntry.ClientNo = iClientNo
            fNewTimesheetEntry.ClientID = sClientID
            fNewTimesheetEntry.ClientName = sClientName
        End If

    End Sub

    Public Sub SetPreviousTimesheet(ByVal tsheet As Timesheet)
        fPreviousTimesheetChange = True
        fPreviousTimesheet = tsheet
    End Sub

    ''' <summary>
    ''' Recalculates the amount only when the sheet has a date, a job and a staff member; otherwise
    ''' it returns TotalAmount unchanged. A fixed-cost service sets the amount to the service's
    ''' FixedAmount and marks the sheet fixed. Any other service leaves the calculation to
    ''' Timesheet.setTimesheetAmount.
    ''' </summary>
    Public Function GetTimesheetAmount(ByVal tSheet As Timesheet) As Double

        If (tSheet.HasDate AndAlso tSheet.HasJob AndAlso tSheet.HasStaff) Then
            Dim oItem As clsServiceItem

            oItem = tSheet.Job
            If oItem.FixedCost = True Then
                tSheet.TotalAmount = oItem.FixedAmount
                tSheet.FixedCost = True
            Else
                tSheet.setTimesheetAmount()
            End If

        End If

        Return tSheet.TotalAmount

    End Function
#End Region


    Public Function DeleteTimesheet(ByVal tsheet As Timesheet) As Integer
        Return tsheet.Delete

    End Function

    ''' <summary>
    ''' Returns 0 without writing anything when the sheet is not Dirty. Otherwise it returns the
    ''' value from Timesheet.Modify.
    ''' </summary>
    Public Function ModifyTimesheet(ByVal tsheet As Timesheet) As Integer
        If tsheet.Dirty = True Then
            Return tsheet.Modify
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Inserts the sheet into timesheetbuildup and reads back its refno. It then writes a matching
    ''' row to timesheetbuilduplog that points to the new row through timesheet_id, and returns that
    ''' refno.
    ''' </summary>
    Public Function AddTimesheet(ByVal oTimesheet As Timesheet) As Long
        Dim oParms(16) As DbParameter
        Dim oRateParms(15) As DbParameter
        Dim strSQL As String
        Dim lLastRefno As Long = 0

        Try
            oParms(0) = Dac.Parameter("@clientno", oTimesheet.ClientNo)
            oParms(1) = Dac.Parameter("@clientid", oTimesheet.ClientID)
            oParms(2) = Dac.Parameter("@chargeabletype", oTimesheet.Type)
            ' Only non-chargeable entries are stored with charge False; "C" and "D" entries both
            ' store True.
            If (oTimesheet.Type = "N") Then
                oParms(3) = Dac.Parameter("@charge", False)
            Else
                oParms(3) = Dac.Parameter("@charge", True)
            End If
            oParms(4) = Dac.Parameter("@fixed", oTimesheet.FixedCost)
            oParms(5) = Dac.Parameter("@description", oTimesheet.Description)
            oParms(6) = Dac.Parameter("@staff", oTimesheet.StaffCode)
            oParms(7) = Dac.Parameter("@jobcode", oTimesheet.JobCode)
            ' The date is written twice: datesheet as short date text and new_datesheet below as a
            ' real date, which is the column the range queries filter on. The timesheet column
            ' gets the current time of day.
            oParms(8) = Dac.Parameter("@datesheet", oTimesheet.DateSheet.ToShortDateString)
            oParms(9) = Dac.Parameter("@timesheet", Now.ToLongTimeString)
            ' Times are held as HH:MM, so seconds are appended for the database. For example,
            ' "09:30" is stored as "09:30:00".
            oParms(10) = Dac.Parameter("@starttime", oTimesheet.StartTime + ":00")
            oParms(11) = Dac.Parameter("@endtime", oTimesheet.EndTime + ":00")
            oParms(12) = Dac.Parameter("@totaltime", oTimesheet.TotalTime + ":00")
            oParms(13) = Dac.Parameter("@units", oTimesheet.Units)
            oParms(14) = Dac.Parameter("@totalamount", oTimesheet.TotalAmount)
            oParms(15) = Dac.Parameter("@confirm", oTimesheet.Passed)
            oParms(16) = Dac.Parameter("@newdatesheet", oTimesheet.DateSheet)

            ' Chargeable entries carry two more values, so the array grows to 19 slots and the
            ' longer column list is used.
            If oTimesheet.Type = "C" Then
                ReDim Preserve oParms(18)
                oParms(17) = Dac.Parameter("@jobgraderateid", oTimesheet.JobRateGradeID)
                oParms(18) = Dac.Parameter("@rateid", oTimesheet.RateID)
                strSQL = "INSERT INTO timesheetbuildup(clientno, clientid, chargeabletype, charge, fixed, " + _
                        "description, staff, jobcode, datesheet, timesheet, starttime, endtime, totaltime, " + _
                        "units, totalamount, confirm, new_datesheet, job_rate_grade_id, rate_id) " + _
                            "VALUES(@clientno, @clientid, @chargeabletype, @charge, @fixed, @description, @staff, " + _
                            "@jobcode, @datesheet, @timesheet, @starttime, @endtime, @totaltime, @units, " + _
                            "@totalamount, @confirm, @newdatesheet, @jobrategradeid, @rateid)"
            Else
                strSQL = "INSERT INTO timesheetbuildup(clientno, clientid, chargeabletype, charge, fixed, " + _
                        "description, staff, jobcode, datesheet, timesheet, starttime, endtime, totaltime, " + _
                        "units, totalamount, confirm, new_datesheet) " + _
                            "VALUES(@clientno, @clientid, @chargeabletype, @charge, @fixed, @description, @staff, " + _
                            "@jobcode, @datesheet, @timesheet, @starttime, @endtime, @totaltime, @units, " + _
                            "@totalamount, @confirm, @newdatesheet)"
            End If

            Dac.ExecNonQueryParam(strSQL, oParms)

            ' The new row's refno is read as the table's highest refno after the insert, and it
            ' becomes the log row's timesheet_id.
            lLastRefno = getLatestTimesheetRefno()

            'now the log file....
            oRateParms(0) = Dac.Parameter("@clientno", oTimesheet.ClientNo)
            oRateParms(1) = Dac.Parameter("@clientid", oTimesheet.ClientID)
            oRateParms(2) = Dac.Parameter("@chargeabletype", oTimesheet.Type)
            If (oTimesheet.Type = "N") Then
                oRateParms(3) = Dac.Parameter("@charge", False)
            Else
                oRateParms(3) = Dac.Parameter("@charge", True)
            End If
            oRateParms(4) = Dac.Parameter("@fixed", oTimesheet.FixedCost)
            oRateParms(5) = Dac.Parameter("@description", oTimesheet.Description)
            oRateParms(6) = Dac.Parameter("@staff", oTimesheet.StaffCode)
            oRateParms(7) = Dac.Parameter("@jobcode", oTimesheet.JobCode)
            oRateParms(8) = Dac.Parameter("@datesheet", oTimesheet.DateSheet.ToShortDateString)
            oRateParms(9) = Dac.Parameter("@timesheet", Now.ToLongTimeString)
            oRateParms(10) = Dac.Parameter("@starttime", oTimesheet.StartTime + ":00")
            oRateParms(11) = Dac.Parameter("@endtime", oTimesheet.EndTime + ":00")
            oRateParms(12) = Dac.Parameter("@totaltime", oTimesheet.TotalTime + ":00")
            oRateParms(13) = Dac.Parameter("@units", oTimesheet.Units)
            oRateParms(14) = Dac.Parameter("@totalamount", oTimesheet.TotalAmount)
            oRateParms(15) = Dac.Parameter("@confirm", oTimesheet.Passed)

            ' The log insert has no new_datesheet column, so its array has 20 slots for chargeable
            ' entries and 18 otherwise, with timesheet_id and date_amended in the last two.
            If oTimesheet.Type = "C"c Then
                ReDim Preserve oRateParms(19)
                oRateParms(16) = Dac.Parameter("@jobgraderateid", oTimesheet.JobRateGradeID)
                oRateParms(17) = Dac.Parameter("@rateid", oTimesheet.RateID)
                oRateParms(18) = Dac.Parameter("@timesheetid", lLastRefno)
                oRateParms(19) = Dac.Parameter("@dateamended", Now.ToString)
                strSQL = "INSERT INTO timesheetbuilduplog(client_no, client_id, chargeable_type, charge, " + _
                            "fixed, description, staff, job_code, datesheet, timesheet, start_time, end_time, " + _
                            "total_time, units, total_amount, confirm, job_rate_grade_id, rate_id, timesheet_id, " + _
                            "date_amended) " + _
                            "VALUES(@clientno, @clientid, @chargeabletype, @charge, @fixed, @description, @staff, " + _
                            "@jobcode, @datesheet, @timesheet, @starttime, @endtime, @totaltime, @units, " + _
                            "@totalamount, @confirm, @jobrategradeid, @rateid, @timesheetid, @dateamended )"
            Else
                ReDim Preserve oRateParms(17)
                oRateParms(16) = Dac.Parameter("@timesheetid", lLastRefno)
                oRateParms(17) = Dac.Parameter("@dateamended", Now.ToString)
                strSQL = "INSERT INTO timesheetbuilduplog(client_no, client_id, chargeable_type, charge, " + _
                            "fixed, description, staff, job_code, datesheet, timesheet, start_time, end_time, " + _
                            "total_time, units, total_amount, confirm, timesheet_id, date_amended) " + _
                            "VALUES(@clientno, @clientid, @chargeabletype, @charge, @fixed, @description, @staff, " + _
                            "@jobcode, @datesheet, @timesheet, @starttime, @endtime, @totaltime, @units, " + _
                            "@totalamount, @confirm, @timesheetid, @dateamended )"
            End If
            Dac.ExecNonQueryParam(strSQL, oRateParms)
            ' Cleared only after both inserts succeed. If either throws, the pending entry stays
            ' set.
            fNewTimesheetEntry = Nothing
        Catch ex As Exception
            Throw ex
        End Try

        Return lLastRefno

    End Function

    ''' <summary>
    ''' Returns 0 when no row comes back. NzLong is also given 0 as its default for a null maximum.
    ''' </summary>
    Private Function getLatestTimesheetRefno() As Long
        Dim sRow As DataRow
        Dim lRefno As Long

        Try
            sRow = Dac.ExecuteFirstDataRow("SELECT max(refno) AS lastrefno FROM timesheetbuildup ", Nothing)
            If Not (sRow Is Nothing) Then
                lRefno = GlobalFunctions.NzLong(sRow("lastrefno"), 0)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            sRow = Nothing
        End Try

        Return lRefno
    End Function

#Region "Change of unit total time manually entered field data"

    ''' <summary>
    ''' Converts the sheet's TotalTime text into minutes and sets Units from them. Non-chargeable
    ''' sheets always get 0 units, and nothing changes when the sheet has no staff member.
    ''' </summary>
    Public Sub UpdateTimesheetUnits(ByVal oTimesheet As Timesheet)
        Dim aArray(1) As String
        Dim iTotalTime As Long
        Dim sTTime As String

        sTTime = oTimesheet.TotalTime

        If oTimesheet.HasStaff Then

            'lets get the minutes and hours  
            If sTTime = "" Then
                aArray(0) = 0
                aArray(1) = 0
            Else
                ' Examples: "1:30" gives 90 minutes, "2" gives 120, "" gives 0, and "x:15" gives
                ' 15 because a non-numeric part counts as zero. Only the first two parts are used,
                ' so "1:30:00" also gives 90.
                aArray = Split(sTTime, ":")
                If Not IsNumeric(aArray(0)) Then
                    aArray(0) = 0
                End If

                If aArray.Length = 1 Then
                    ReDim Preserve aArray(1)
                    aArray(1) = 0
                Else
                    If Not IsNumeric(aArray(1)) Then
                        aArray(1) = 0
                    End If
                End If
            End If

            iTotalTime = (Val(aArray(0)) * 60) + Val(aArray(1))

            If oTimesheet.Type = "N"c Then
                oTimesheet.Units = 0
            Else
                oTimesheet.setTimesheetUnits(iTotalTime)
            End If

        End If
    End Sub

    ''' <summary>
    ''' The reverse of UpdateTimesheetUnits: derives TotalTime from Units, again only when the sheet
    ''' has a staff member.
    ''' </summary>
    Public Sub updateTimesheetTotalTime(ByVal oTimesheet As Timesheet)
        If oTimesheet.HasStaff Then
            oTimesheet.setTimesheetTotalTime(oTimesheet.Units)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Returns StartDate and EndDate for iYear as a two-item list, and changes both properties as a
    ''' side effect.
    ''' </summary>
    Public Function GetTimesheetAnnualDates(ByVal iYear As Integer, Optional bDebug As Boolean = False) As List(Of Date)
        Dim oListOfDates As New List(Of Date)

        SetTimesheetAnnualDates(iYear)
        oListOfDates.Add(_StartDate)
        oListOfDates.Add(_EndDate)

        Return oListOfDates

    End Function

    ''' <summary>
    ''' Settings live in ClsUser; these methods only pass calls through to it.
    ''' </summary>
    Public Function GetUserTimesheetSetting() As TimesheetSetting
        Return ClsUser.UserTimesheetSettings
    End Function

    ''' <summary>
    ''' Saves under ClsUser.sUserCode and does nothing when no settings are loaded.
    ''' </summary>
    Public Sub SaveUserTimesheetSetting()
        If Not ClsUser.UserTimesheetSettings Is Nothing Then
            ClsUser.UserTimesheetSettings.SaveSetting(ClsUser.sUserCode)
        End If
    End Sub

    Public Sub UpdateUserTimesheetSetting(ByVal sCode, ByVal dt1, ByVal dt2)
        ClsUser.UpdateTimesheetSetting(sCode, dt1, dt2)
    End Sub

    ''' <summary>
    ''' Returns an empty list when sCode matches no staff member.
    ''' </summary>
    Public Function GetTimesheetUserDescriptions(ByVal sCode As String) As List(Of clsTimesheetUserDescription)
        Dim oUser As AssignedToItem
        Dim lstDescriptions As New List(Of clsTimesheetUserDescription)

        flstUsers = AssignedToItems.PopulatedList
        oUser = flstUsers.Find(Function(x As AssignedToItem) (x.Code = sCode))
        If Not oUser Is Nothing Then
            lstDescriptions = clsOptionsManager.GetTimesheetUserDescriptionList(oUser)
        End If

        Return lstDescriptions

    End Function

    ''' <summary>
    ''' Fills new_datesheet from the text datesheet column, using Access's CDate, for rows where it
    ''' is null. Every date range query in this class filters on new_datesheet, so without it those
    ''' rows are never loaded, summarised or confirmed.
    ''' </summary>
    Public Sub UpdateCMTimesheets()
        Dim strSQL As String
        Dim sRow As DataRow

        strSQL = "SELECT COUNT(*) AS CTN FROM Timesheetbuildup WHERE new_Datesheet IS NULL"

        Try
            sRow = Dac.ExecuteFirstDataRow(strSQL, Nothing)
            If Not (sRow Is Nothing) Then
                If GlobalFunctions.NzLong(sRow("CTN"), 0) > 0 Then
                    strSQL = "UPDATE Timesheetbuildup SET new_datesheet = cdate(datesheet) WHERE new_DateSheet IS NULL"
                    Dac.ExecNonQuery(strSQL)
                End If
            End If
        Catch ex As Exception
            Throw ex
        Finally
            sRow = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when at least one timesheet row stores sCode as its job code.
    ''' </summary>
    Public Function CheckIfCodeIsUsedInTimesheets(ByVal sCode) As Boolean
        Dim bFoundInTimesheets As Boolean = False
        Dim strSQL As String
        Dim params(0) As DbParameter

        params(0) = Dac.Parameter("@CODE", sCode)

        strSQL = "SELECT COUNT(*) FROM timesheetbuildup WHERE jobcode = @CODE"

        Try
            If Dac.ExecScalar(strSQL, params) > 0 Then
                bFoundInTimesheets = True
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return bFoundInTimesheets

    End Function

    ''' <summary>
    ''' Sets confirm to bValue on sCode's unbilled rows dated calStart to calEnd inclusive, and logs
    ''' a copy of each of those rows in the same transaction. Returns the number of rows updated. A
    ''' null sCode is sent as an empty string.
    ''' </summary>
    Public Function ModifyTimesheetsStatus(ByVal sCode As String, ByVal calStart As Date, ByVal calEnd As Date, ByVal bValue As Boolean) As Integer
        Dim sSQL As New Text.StringBuilder
        Dim iRows As Integer
        Dim params(2) As DbParameter

        params(0) = Dac.Parameter("@staff", If(sCode, ""))
        params(1) = Dac.Parameter("@StartDate", calStart.Date)
        params(1).DbType = DbType.Date
        params(2) = Dac.Parameter("@EndDate", calEnd.Date)
        params(2).DbType = DbType.Date

        ' bValue is written into the SQL as the text True or False. The billed = false condition
        ' leaves billed rows unchanged.
        sSQL.Append("UPDATE TimesheetBuildUp SET confirm = " + bValue.ToString + " ")
        sSQL.Append("WHERE staff = @staff ")
        sSQL.Append("AND billed = false ")
        sSQL.Append("AND new_datesheet >= @StartDate ")
        sSQL.Append("AND new_datesheet <= @EndDate ")

        Dim sQuery As String = sSQL.ToString

        Try
            Dac.BeginTrans()
            iRows = Dac.ExecNonQueryParamWithTrans(sQuery, params)
            ' Runs after the update and inside the same transaction, so the log rows carry the new
            ' confirm value and are rolled back with it if either step fails.
            AddToTimesheetLog(sCode, calStart, calEnd)
            Dac.CommitTrans()
        Catch ex As Exception
            Dac.RollbackTrans()
            Throw ex
        End Try

        Return iRows

    End Function

    ''' <summary>
    ''' Returns the refno of every row of sCode in the date range, billed or not, unlike
    ''' ModifyTimesheetsStatus. Only the date parts of dtStart and dtEnd are used.
    ''' </summary>
    Public Function GetListOfTimesheetRefNos(ByVal sCode As String, ByVal dtStart As Date, ByVal dtEnd As Date) As List(Of Integer)
        Dim lstRefnos As New List(Of Integer)
        Dim sSQL As New Text.StringBuilder
        Dim dtTemp As DataTable
        Dim params(2) As DbParameter

        params(0) = Dac.Parameter("@staff", If(sCode, ""))
        params(1) = Dac.Parameter("@StartDate", dtStart.Date)
        params(1).DbType = DbType.Date
        params(2) = Dac.Parameter("@EndDate", dtEnd.Date)
        params(2).DbType = DbType.Date

        sSQL.Append("SELECT refno FROM timesheetbuildup WHERE staff = @staff ")
        sSQL.Append("AND new_datesheet >= @StartDate ")
        sSQL.Append("AND new_datesheet <= @EndDate ")

        Dim sQuery As String = sSQL.ToString
        Try
            dtTemp = Dac.ExecuteDataTable(sQuery, params)
            For Each oRow As DataRow In dtTemp.Rows
                lstRefnos.Add(CInt(oRow("refno")))
            Next
        Catch ex As Exception
            Throw ex
        End Try

        Return lstRefnos
    End Function

    ''' <summary>
    ''' Copies each unbilled row of sCode in the date range into TimesheetBuildUpLog, with Now() as
    ''' date_amended and refno as timesheet_id. It runs on the transaction-bound call, and
    ''' ModifyTimesheetsStatus calls it after beginning its transaction.
    ''' </summary>
    Public Function AddToTimesheetLog(ByVal sCode As String, ByVal dtStart As Date, ByVal dtEnd As Date) As Integer
        Dim iRows As Integer
        Dim sSQL As New Text.StringBuilder
        Dim sQuery As String
        Dim params(2) As DbParameter

        params(0) = Dac.Parameter("@staff", If(sCode, ""))
        params(1) = Dac.Parameter("@StartDate", dtStart.Date)
        params(1).DbType = DbType.Date
        params(2) = Dac.Parameter("@EndDate", dtEnd.Date)
        params(2).DbType = DbType.Date

        sSQL.Append("INSERT INTO TimesheetBuildUpLog ")
        sSQL.Append("(timesheet_id, date_amended, client_no, client_id, charge, staff, datesheet, " + _
                    "description, timesheet, unit_type, start_time, end_time, total_time, job_code, " + _
                    "unit, total_amount,confirm, billed, bill_ref, units, chargeable_type, job_rate_grade_id, rate_id) ")
        sSQL.Append("SELECT t.refno, Now(), t.clientno, t.clientid, t.charge, t.staff, t.datesheet, " + _
                    "t.description, t.timesheet, t.unittype, t.starttime, t.endtime, t.totaltime, t.jobcode, " + _
                    "t.unit, t.totalamount, t.confirm, t.billed, t.billeref, t.units, t.chargeabletype, t.job_rate_grade_id, t.rate_id ")
        ' Uses the same staff, billed and date conditions as the update in ModifyTimesheetsStatus,
        ' so inside that transaction the rows just updated are the rows logged.
        sSQL.Append("FROM timesheetbuildup t WHERE t.staff = @staff ")
        sSQL.Append("AND t.billed = false ")
        sSQL.Append("AND t.new_datesheet >= @StartDate ")
        sSQL.Append("AND t.new_datesheet <= @EndDate ")

        sQuery = sSQL.ToString

        Try
            iRows = Dac.ExecNonQueryParamWithTrans(sQuery, params)
        Catch ex As Exception
            Throw ex
        End Try

        Return iRows

    End Function

End Class
