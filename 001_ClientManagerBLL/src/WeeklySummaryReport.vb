''' <summary>
''' Aggregates one staff member's timesheets into per-weekday totals of chargeable, non-chargeable
''' and total time, units and amount, plus a grand total. SetWeeklySummary does all the work, and
''' the four-argument constructor calls it. It builds eight WeeklyReportRow entries, sums seconds
''' per weekday, and writes each figure both into the row list and into parallel string arrays that
''' the read-only properties expose. Times are kept as seconds while summing and shown as HH:MM by
''' ConvertLongTimeToString, and GetTimeAmount parses them back. The parameterless constructor
''' leaves everything unset, so the properties return Nothing until SetWeeklySummary runs.
''' </summary>
Public Class WeeklySummaryReport
  ''' <summary>
  ''' Each array has eight slots: 0 to 6 are Sunday to Saturday, matching the DayOfWeek numbering
  ''' used in SetWeeklySummary, and 7 holds the week total.
  ''' </summary>
  Private fchargeabletime(7) As String
  Private fnonchargeabletime(7) As String
  Private ftotaltime(7) As String
  Private funits(7) As String
  Private famount(7) As String
  Private fStaffname As String
  ''' <summary>
  ''' Staff time from oUser.getTime, treated as seconds; TotalStaffTimeRemaining subtracts the
  ''' booked total from it.
  ''' </summary>
  Private fStaffTime As Long
  ''' <summary>
  ''' Written only as a side effect of reading TotalStaffTimeRemaining.
  ''' </summary>
  Private fStaffRemainingTime As Long
  Private fNumberOfRecords As Long

  Private lstWeeklyReportRows As List(Of WeeklyReportRow)


  ''' <summary>
  ''' Returns the field's own list, so changes made through it affect this report; it is Nothing
  ''' until SetWeeklySummary has run.
  ''' </summary>
  Public ReadOnly Property WeeklyReportList() As List(Of WeeklyReportRow)
    Get
      Return lstWeeklyReportRows
    End Get
  End Property

  Public ReadOnly Property ChargeableTimeSunday() As String
    Get
      Return fchargeabletime(0)
    End Get
  End Property

  Public ReadOnly Property ChargeableTimeMonday() As String
    Get
      Return fchargeabletime(1)
    End Get
  End Property

  Public ReadOnly Property ChargeableTimeTuesday() As String
    Get
      Return fchargeabletime(2)
    End Get
  End Property

  Public ReadOnly Property ChargeableTimeWednesday() As String
    Get
      Return fchargeabletime(3)
    End Get
  End Property

  Public ReadOnly Property ChargeableTimeThursday() As String
    Get
      Return fchargeabletime(4)
    End Get
  End Property

  Public ReadOnly Property ChargeableTimeFriday() As String
    Get
      Return fchargeabletime(5)
    End Get
  End Property

  Public ReadOnly Property ChargeableTimeSaturday() As String
    Get
      Return fchargeabletime(6)
    End Get
  End Property

  Public ReadOnly Property ChargeableTime() As String
    Get
      Return fchargeabletime(7)
    End Get
  End Property

  Public ReadOnly Property NonChargeableTimeSunday() As String
    Get
      Return fnonchargeabletime(0)
    End Get
  End Property

  Public ReadOnly Property NonChargeableTimeMonday() As String
    Get
      Return fnonchargeabletime(1)
    End Get
  End Property

  Public ReadOnly Property NonChargeableTimeTuesday() As String
    Get
      Return fnonchargeabletime(2)
    End Get
  End Property

  Public ReadOnly Property NonChargeableTimeWednesday() As String
    Get
      Return fnonchargeabletime(3)
    End Get
  End Property

  Public ReadOnly Property NonChargeableTimeThursday() As String
    Get
      Return fnonchargeabletime(4)
    End Get
  End Property

  Public ReadOnly Property NonChargeableTimeFriday() As String
    Get
      Return fnonchargeabletime(5)
    End Get
  End Property

  Public ReadOnly Property NonChargeableTimeSaturday() As String
    Get
      Return fnonchargeabletime(6)
    End Get
  End Property

  Public ReadOnly Property NonChargeableTime() As String
    Get
      Return fnonchargeabletime(7)
    End Get
  End Property

  Public ReadOnly Property TotalTimeSunday() As String
    Get
      Return ftotaltime(0)
    End Get
  End Property

  Public ReadOnly Property TotalTimeMonday() As String
    Get
      Return ftotaltime(1)
    End Get
  End Property

  Public ReadOnly Property TotalTimeTuesday() As String
    Get
      Return ftotaltime(2)
    End Get
  End Property

  Public ReadOnly Property TotalTimeWednesday() As String
    Get
      Return ftotaltime(3)
    End Get
  End Property

  Public ReadOnly Property TotalTimeThursday() As String
    Get
      Return ftotaltime(4)
    End Get
  End Property

  Public ReadOnly Property TotalTimeFriday() As String
    Get
      Return ftotaltime(5)
    End Get
  End Property

  Public ReadOnly Property TotalTimeSaturday() As String
    Get
      Return ftotaltime(6)
    End Get
  End Property

  Public ReadOnly Property TotalTime() As String
    Get
      Return ftotaltime(7)
    End Get
  End Property

  Public ReadOnly Property UnitsSunday() As String
    Get
      Return funits(0)
    End Get
  End Property

  Public ReadOnly Property UnitsMonday() As String
    Get
      Return funits(1)
    End Get
  End Property

  Public ReadOnly Property UnitsTuesday() As String
    Get
      Return funits(2)
    End Get
  End Property

  Public ReadOnly Property UnitsWednesday() As String
    Get
      Return funits(3)
    End Get
  End Property

  Public ReadOnly Property UnitsThursday() As String
    Get
      Return funits(4)
    End Get
  End Property

  Public ReadOnly Property UnitsFriday() As String
    Get
      Return funits(5)
    End Get
  End Property

  Public ReadOnly Property UnitsSaturday() As String
    Get
      Return funits(6)
    End Get
  End Property

  Public ReadOnly Property Units() As String
    Get
      Return funits(7)
    End Get
  End Property

  Public ReadOnly Property AmountSunday() As String
    Get
      Return famount(0)
    End Get
  End Property

  Public ReadOnly Property AmountMonday() As String
    Get
      Return famount(1)
    End Get
  End Property

  Public ReadOnly Property AmountTuesday() As String
    Get
      Return famount(2)
    End Get
  End Property

  Public ReadOnly Property AmountWednesday() As String
    Get
      Return famount(3)
    End Get
  End Property

  Public ReadOnly Property AmountThursday() As String
    Get
      Return famount(4)
    End Get
  End Property

  Public ReadOnly Property AmountFriday() As String
    Get
      Return famount(5)
    End Get
  End Property

  Public ReadOnly Property AmountSaturday() As String
    Get
      Return famount(6)
    End Get
  End Property

  Public ReadOnly Property Amount() As String
    Get
      Return famount(7)
    End Get
  End Property

  Public ReadOnly Property StaffName() As String
    Get
      Return fStaffname
    End Get
  End Property

  Public ReadOnly Property TotalStaffTime() As String
    Get
      Dim sDailyTime As String
      Dim sDailyHr As Integer
      Dim sDailyMin As Integer
      Dim sDailySec As Integer
      Dim TotStaffTime As String
      TotStaffTime = fStaffTime.ToString
      ' Splits seconds into hours and minutes and drops leftover seconds; the string is coerced
      ' back to a number for Mod. For 27000 seconds, 27000 \ 3600 = 7 and 27000 Mod 3600 = 1800,
      ' and 1800 \ 60 = 30, giving " 07:30". The leading space takes the place of the sign that
      ' TotalStaffTimeRemaining prints.
      sDailyHr = CLng(TotStaffTime) \ 3600
      sDailyMin = TotStaffTime Mod 3600
      sDailySec = sDailyMin Mod 60
      sDailyMin = sDailyMin \ 60

      'Totalstafftime result
      Dim strTotalStaffTime As String = " " + sDailyHr.ToString("00") + ":" + sDailyMin.ToString("00")

      Return strTotalStaffTime
    End Get
  End Property

  Public ReadOnly Property TotalStaffTimeRemaining() As String
    Get
      Dim sDailyTime As String
      Dim sDailyHr As Integer
      Dim sDailyMin As Integer
      Dim sDailySec As Integer
      Dim TotStaffTime As String

      ' Needs SetWeeklySummary to have filled ftotaltime(7), since that HH:MM string is parsed
      ' back to seconds here. Reading this property also overwrites fStaffRemainingTime. Example:
      ' 144000 staff seconds minus "38:15" (137700) leaves 6300, shown as " 01:45".
      fStaffRemainingTime = fStaffTime - GetTimeAmount(ftotaltime(7))

      TotStaffTime = fStaffRemainingTime.ToString
      ' Hours and minutes are taken as absolute values and the sign is added separately. -3600
      ' gives 1 and 0, printed "-01:00". -1800 gives 0 hours, so only the check on the whole value
      ' still yields "-00:30".
      sDailyHr = Math.Abs(CLng(TotStaffTime) \ 3600)
      sDailyMin = Math.Abs(TotStaffTime Mod 3600)
      sDailySec = Math.Abs(sDailyMin Mod 60)
      sDailyMin = Math.Abs(sDailyMin \ 60)

      'Totalstafftime result
      Dim strTotalStaffTime As String
      If CDbl(TotStaffTime) < 0 Then
        strTotalStaffTime = "-" + sDailyHr.ToString("00") + ":" + sDailyMin.ToString("00")
      Else
        strTotalStaffTime = " " + sDailyHr.ToString("00") + ":" + sDailyMin.ToString("00")
      End If

      Return strTotalStaffTime
    End Get
  End Property

  Public ReadOnly Property NumberOfRecords() As String
    Get
      Return fNumberOfRecords.ToString
    End Get
  End Property


  Public Sub New()

  End Sub

  ''' <summary>
  ''' Builds the report at once; oUser must not be Nothing, because its Code, Name and getTime are
  ''' all used.
  ''' </summary>
  Public Sub New(ByVal lstTSheets As List(Of Timesheet), _
                 ByVal oUser As AssignedToItem, _
                  ByVal dtStart As Date, _
                   ByVal dtEnd As Date)
    SetWeeklySummary(lstTSheets, oUser, dtStart, dtEnd)
  End Sub


  Public Sub SetCustomSummary(ByVal tsheets As List(Of Timesheet), ByVal oUser As AssignedToItem, ByVal dtStart As Date, ByVal dtEnd As Date)

  End Sub

  ''' <summary>
  ''' dtStart and dtEnd are only passed to oUser.getTime, and the timesheets are not filtered by
  ''' date. Any entries falling on the same weekday are therefore summed into the same row.
  ''' </summary>
  Public Sub SetWeeklySummary(ByVal lstTSheets As List(Of Timesheet), ByVal oUser As AssignedToItem, ByVal dtStart As Date, ByVal dtEnd As Date)
    Dim tsAmount As Long
    Dim tsChargeTime(7) As Long
    Dim tsnonChargeTime(7) As Long
    Dim tsTotTime(7) As Long

    Dim tsChargeableUnits(7) As Long
    Dim tsAmountM(7) As Decimal
    Dim lstTSThisDay As New List(Of Timesheet)

    lstWeeklyReportRows = New List(Of WeeklyReportRow)

    Dim i As Integer
    ' Rows 0 to 6 are created in DayOfWeek order, so each timesheet's weekday integer can index
    ' both the row list and the arrays directly.
    For i = 0 To 6
      Dim row As New WeeklyReportRow
      row.number = i
      Select Case row.number
        Case 0
          row.day = "Sunday"
        Case 1
          row.day = "Monday"
        Case 2
          row.day = "Tuesday"
        Case 3
          row.day = "Wednesday"
        Case 4
          row.day = "Thursday"
        Case 5
          row.day = "Friday"
        Case 6
          row.day = "Saturday"
      End Select
      lstWeeklyReportRows.Add(row)
    Next i

    'add total
    Dim total As New WeeklyReportRow
    ' The total row goes last at index 7, the same slot the arrays use for totals.
    total.day = "Total"
    total.number = 7
    lstWeeklyReportRows.Add(total)

    ' Run through timesheets to get data for report
    If Not lstTSheets Is Nothing Then
      If lstTSheets.Count > 0 Then
        ' Only timesheets whose StaffCode equals the user's Code are kept. With a Nothing or empty
        ' list, or no match, lstTSThisDay stays empty and every figure comes out as "00:00" or 0.
        If lstTSheets.Where(Function(x) x.StaffCode = oUser.Code).Count > 0 Then
          lstTSThisDay = lstTSheets.Where(Function(x) x.StaffCode = oUser.Code).ToList
        End If
      End If

    End If

    ' Get time
    'Sum up ....
    i = 0
    i = lstTSThisDay.Count
    If i > 0 Then
      For n As Integer = 0 To (i - 1)
        ' TotalTime is parsed from H:MM to seconds. Only type "C" or "N" feeds the chargeable or
        ' non-chargeable sums, but every entry adds to total time, amount and units.
        tsAmount = GetTimeAmount(lstTSThisDay(n).TotalTime)
        Dim day As Integer = CType(lstTSThisDay(n).DateSheet.DayOfWeek, Integer)
        Select Case lstTSThisDay(n).Type
          Case "C"
            tsChargeTime(day) = tsChargeTime(day) + tsAmount
          Case "N"
            tsnonChargeTime(day) = tsnonChargeTime(day) + tsAmount
        End Select
        tsTotTime(day) = tsTotTime(day) + tsAmount

        tsAmountM(day) = tsAmountM(day) + lstTSThisDay(n).TotalAmount

        tsChargeableUnits(day) = tsChargeableUnits(day) + lstTSThisDay(n).Units
      Next n
    End If

    ' Convert time to string And Set the label to it
    For i = 0 To 6
      ' Each value is formatted twice, once for the row and once for the matching property array,
      ' so both views show the same text.
      lstWeeklyReportRows(i).chargeable = ConvertLongTimeToString(tsChargeTime(i))
      fchargeabletime(i) = ConvertLongTimeToString(tsChargeTime(i))
      lstWeeklyReportRows(i).nonchargeable = ConvertLongTimeToString(tsnonChargeTime(i))
      fnonchargeabletime(i) = ConvertLongTimeToString(tsnonChargeTime(i))
      lstWeeklyReportRows(i).totaltime = ConvertLongTimeToString(tsTotTime(i))
      ftotaltime(i) = ConvertLongTimeToString(tsTotTime(i))

      lstWeeklyReportRows(i).units = tsChargeableUnits(i).ToString
      funits(i) = tsChargeableUnits(i).ToString
      ' The row stores amount as Single, narrowed from the Decimal sum, while the property array
      ' holds the Decimal's own string.
      lstWeeklyReportRows(i).amount = tsAmountM(i)
      famount(i) = tsAmountM(i).ToString


      'Sum up total
      tsChargeTime(7) += tsChargeTime(i)
      ' Index 7 of each accumulator gathers the weekday sums during this loop and is written out
      ' only after the loop ends.
      tsnonChargeTime(7) += tsnonChargeTime(i)
      tsTotTime(7) += tsTotTime(i)
      tsChargeableUnits(7) += tsChargeableUnits(i)
      tsAmountM(7) += tsAmountM(i)
    Next
    'Sum up total
    fchargeabletime(7) = ConvertLongTimeToString(tsChargeTime(7))
    lstWeeklyReportRows(7).chargeable = ConvertLongTimeToString(tsChargeTime(7))
    fnonchargeabletime(7) = ConvertLongTimeToString(tsnonChargeTime(7))
    lstWeeklyReportRows(7).nonchargeable = ConvertLongTimeToString(tsnonChargeTime(7))
    ftotaltime(7) = ConvertLongTimeToString(tsTotTime(7))
    lstWeeklyReportRows(7).totaltime = ConvertLongTimeToString(tsTotTime(7))

    funits(7) = tsChargeableUnits(7).ToString
    lstWeeklyReportRows(7).units = tsChargeableUnits(7).ToString
    famount(7) = tsAmountM(7).ToString
    lstWeeklyReportRows(7).amount = tsAmountM(7)

    fStaffname = oUser.Name
    ' getTime receives the report's date range; TotalStaffTime and TotalStaffTimeRemaining divide
    ' its result by 3600 as seconds.
    fStaffTime = oUser.getTime(dtStart, dtEnd)
    ' Counts only the timesheets kept by the staff filter.
    fNumberOfRecords = lstTSThisDay.Count
  End Sub

  Private Function GetTimeAmount(ByVal sTime As String) As Long
    Dim startH, startM As String
    Dim hr, min As Long

    ' Splits at the first colon: hours are everything before it, and minutes are at most the two
    ' characters after it. "38:15" gives 38*3600 + 15*60 = 137700, and ":30" has an empty hour
    ' part, giving 1800.
    Dim posi As Integer : posi = InStr(sTime, ":", CompareMethod.Text)
    startH = Mid(sTime, 1, posi - 1)
    startM = Mid(sTime, posi + 1, 2)
    If startH = "" Then hr = 0 Else hr = Convert.ToInt64(startH)
    If startM = "" Then min = 0 Else min = Convert.ToInt64(startM)
    Return hr * 3600 + min * 60
  End Function

  Private Function ConvertLongTimeToString(ByVal lTime As Long) As String
    Dim sDailyTime As String
    Dim sDailyHr As Integer
    Dim sDailyMin As Integer
    Dim sDailySec As Integer
    sDailyTime = lTime.ToString
    ' Integer division and Mod split the seconds, and leftover seconds are dropped. 137700 gives
    ' 38 and 15, returned as "38:15" without the leading space TotalStaffTime adds. The "00"
    ' format pads to two digits but does not cap the hours.
    sDailyHr = CLng(sDailyTime) \ 3600
    sDailyMin = sDailyTime Mod 3600
    sDailySec = sDailyMin Mod 60
    sDailyMin = sDailyMin \ 60

    'daily result
    Dim strDailyTime As String = sDailyHr.ToString("00") + ":" + sDailyMin.ToString("00")

    Return strDailyTime
  End Function
End Class
