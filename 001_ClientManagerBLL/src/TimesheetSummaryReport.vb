' Builds one row of a weekly timesheet summary. It reads each Timesheet's TotalTime as "HH:MM",
' converts it to seconds, and keeps three sums: Type "C" entries, Type "N" entries and all
' entries. Each sum is then formatted back to "HH:MM". The two dated constructors also build a
' week label, record a staff name and store an expected working time in seconds. UserTime shows
' that working time, and UserRemaining shows its difference from the total. A row can carry child
' rows, which setStaffReports supplies.
Imports Janus.Windows.GridEX

Public Class TimesheetSummaryReport

#Region "Members"

    Private fLstWeeks As List(Of String)
    ''' <summary>
    ''' Expected working time in seconds. The dated constructors set it from lTime or
    ''' oStaff.WorkingWeek, and UserTime and UserRemaining both read it.
    ''' </summary>
    Private fUserTime As Long
    Private fUserRemainTime As Long
    ''' <summary>
    ''' Total recorded time in seconds across all entries. Only the dated constructors set it;
    ''' otherwise it stays 0.
    ''' </summary>
    Private fTotalTime As Long
    ''' <summary>
    ''' Nothing until setStaffReports is called, so ListOfStaffReports returns Nothing before then.
    ''' </summary>
    Private fLstStaffReports As List(Of TimesheetSummaryReport)
    Private fWeek As Integer

#End Region

#Region "Properties"

    Public Property StartDate As Date
    
    Public Property EndDate As Date
    
    Public Property WeekNo As String
       
    Public Property StaffName As String
   
    Public Property ChargeableTime As String
    
    Public Property NonChargeableTime As String
    
    Public Property TotalTime As String

    ''' <summary>
    ''' Converts fUserTime seconds to " HH:MM" and drops any leftover seconds; for example, 135000 s
    ''' gives 37 h 30 m, shown as " 37:30". The leading space lines the value up with the sign slot
    ''' of UserRemaining. Hours above 99 print with more than two digits. The setter ignores its
    ''' value and resets fUserTime to 0.
    ''' </summary>
    Public Property UserTime As String
        Get
            Dim sTime As String = fUserTime.ToString
            Dim hours As Integer = CLng(sTime) \ 3600
            Dim remainder As Integer = CDbl(sTime) Mod 3600
            Dim minutes As Integer = remainder \ 60
            Dim seconds As Integer = remainder Mod 60

            Return " " & hours.ToString("00") & ":" & minutes.ToString("00")
        End Get
        Set(ByVal value As String)
            fUserTime = 0
        End Set
    End Property

    ''' <summary>
    ''' Recomputes fUserTime minus fTotalTime on every read, so the setter's reset does not last.
    ''' For example, 135000 − 144000 = −9000 s, which is 2 h 30 m, giving "-02:30". The absolute
    ''' value is formatted, and the sign is added in front only when the result is negative.
    ''' </summary>
    Public Property UserRemaining As String
        Get
            fUserRemainTime = fUserTime - fTotalTime
            Dim absRemainTime As Long = Math.Abs(fUserRemainTime)
            Dim time As String
            Dim hours As Integer = absRemainTime \ 3600
            Dim remainder As Integer = absRemainTime Mod 3600
            Dim minutes As Integer = remainder \ 60
            Dim seconds As Integer = remainder Mod 60

            If fUserRemainTime < 0 Then
                time = "-" & hours.ToString("00") & ":" & minutes.ToString("00")
            Else
                time = " " & hours.ToString("00") & ":" & minutes.ToString("00")
            End If

            Return time
        End Get
        Set(ByVal value As String)
            fUserRemainTime = 0
        End Set
    End Property

    Public ReadOnly Property ListOfStaffReports As List(Of TimesheetSummaryReport)
        Get
            Return fLstStaffReports
        End Get
    End Property

    Public Property Week() As Integer
        Get
            Return fWeek
        End Get
        Set(ByVal value As Integer)
            fWeek = value
        End Set
    End Property

#End Region

#Region "Constructors"

    ''' <summary>
    ''' WeekNo receives the Integer 1, converted to the string "1".
    ''' </summary>
    Public Sub New()
        fWeek = 1
        WeekNo = 1
        ChargeableTime = "00:00"
        NonChargeableTime = "00:00"
        TotalTime = "00:00"
    End Sub

    Public Sub New(ByVal sWeek As String)
        WeekNo = sWeek
        ChargeableTime = "00:00"
        NonChargeableTime = "00:00"
        TotalTime = "00:00"
    End Sub

    ''' <summary>
    ''' Summary without dates or staff. fTotalTime and fUserTime are left at 0, so UserRemaining
    ''' shows " 00:00".
    ''' </summary>
    Public Sub New(ByVal sWeek As String, ByVal tsheets As List(Of Timesheet))
        WeekNo = sWeek

        Dim sHr As String
        Dim sMin As String
        Dim cHr As String
        Dim cMin As String
        Dim nHr As String
        Dim nMin As String

        Dim hr As Integer
        Dim min As Integer
        Dim cHour As Integer
        Dim cMinute As Integer
        Dim nHour As Integer
        Dim nMinute As Integer

        Dim ctime As Integer
        Dim nctime As Integer
        Dim ttime As Integer
        Dim amount As Decimal = 0

        ' Hours are taken from characters 1–2 and minutes from characters 4–5 of TotalTime. For
        ' example, "07:45" becomes 7×3600 + 45×60 = 27900 s. A value whose first two or last two
        ' positions are not digits makes Convert.ToInt32 throw.
        For Each ts As Timesheet In tsheets
            'base on type
            If ts.Type = "C" Then
                cHr = Mid(ts.TotalTime, 1, 2)
                cMin = Mid(ts.TotalTime, 4, 2)
                cHour = Convert.ToInt32(cHr)
                cMinute = Convert.ToInt32(cMin)
                ctime += (cHour * 3600) + (cMinute * 60)
                amount = amount + ts.TotalAmount
            ElseIf ts.Type = "N" Then
                nHr = Mid(ts.TotalTime, 1, 2)
                nMin = Mid(ts.TotalTime, 4, 2)
                nHour = Convert.ToInt32(nHr)
                nMinute = Convert.ToInt32(nMin)
                nctime += (nHour * 3600) + (nMinute * 60)
            End If
            ' Every entry counts toward the overall total. Entries whose Type is neither "C" nor
            ' "N" appear only here.
            sHr = Mid(ts.TotalTime, 1, 2)
            sMin = Mid(ts.TotalTime, 4, 2)
            hr = Convert.ToInt32(sHr)
            min = Convert.ToInt32(sMin)
            ttime += (hr * 3600) + (min * 60)
        Next

        ' Turns the seconds back into whole hours and minutes. For example, 27900 gives 7 h and
        ' 2700 s left, which is 45 minutes. Sums are always whole minutes because the inputs carry
        ' no seconds.
        If ttime > 0 Then
            hr = ttime \ 3600
            If ttime Mod 3600 > 0 Then
                min = (ttime Mod 3600) \ 60
            Else
                min = 0
            End If
        Else
            hr = 0
            min = 0
        End If

        ' Pads single digits to two, so 7 and 5 give "07:05". A value of 10 or more is printed as
        ' is, so 123 hours gives "123".
        If hr < 10 Then
            sHr = "0" & hr.ToString
        Else
            sHr = hr.ToString
        End If
        If min < 10 Then
            sMin = "0" & min.ToString
        Else
            sMin = min.ToString
        End If
        TotalTime = sHr & ":" & sMin

        ' Same conversion for the chargeable ("C") sum.
        If ctime > 0 Then
            cHour = ctime \ 3600
            If ctime Mod 3600 > 0 Then
                cMinute = (ctime Mod 3600) \ 60
            Else
                cMinute = 0
            End If
        Else
            cHour = 0
            cMinute = 0
        End If

        If cHour < 10 Then
            cHr = "0" & cHour.ToString
        Else
            cHr = cHour.ToString
        End If
        If cMinute < 10 Then
            cMin = "0" & cMinute.ToString
        Else
            cMin = cMinute.ToString
        End If
        ChargeableTime = cHr & ":" & cMin


        ' Same conversion for the non-chargeable ("N") sum.
        If nctime > 0 Then
            nHour = nctime \ 3600
            If nctime Mod 3600 > 0 Then
                nMinute = (nctime Mod 3600) \ 60
            Else
                nMinute = 0
            End If
        Else
            nHour = 0
            nMinute = 0
        End If

        If nHour < 10 Then
            nHr = "0" & nHour.ToString
        Else
            nHr = nHour.ToString
        End If
        If nMinute < 10 Then
            nMin = "0" & nMinute.ToString
        Else
            nMin = nMinute.ToString
        End If
        NonChargeableTime = nHr & ":" & nMin

        ' Both setters ignore the value given and reset their backing fields to 0.
        UserTime = "00:00"
        UserRemaining = "00:00"
    End Sub

    ''' <summary>
    ''' lstDates must hold at least two dates: index 0 is the week start and index 1 the week end.
    ''' lTime is the expected working time and is read as seconds.
    ''' </summary>
    Public Sub New(ByVal iWeek As Integer, ByVal lstDates As List(Of Date), _
                   ByVal tsheets As List(Of Timesheet), ByVal sStaffName As String, ByVal lTime As Long)

        Dim sHr As String
        Dim sMin As String
        Dim cHr As String
        Dim cMin As String
        Dim nHr As String
        Dim nMin As String

        Dim hr As Integer
        Dim min As Integer
        Dim cHour As Integer
        Dim cMinute As Integer
        Dim nHour As Integer
        Dim nMinute As Integer

        Dim ctime As Integer
        Dim nctime As Integer
        Dim ttime As Integer
        Dim amount As Decimal = 0

        StartDate = lstDates(0)
        EndDate = lstDates(1)
        ' The "dd MMM" format gives a two-digit day and the month abbreviation of the current
        ' culture. With iWeek 3 the label has the form "WEEK 3 (dd MMM-dd MMM)".
        Dim sDate1 As String = StartDate.ToString("dd MMM")
        Dim sDate2 As String = EndDate.ToString("dd MMM")
        fWeek = iWeek
        WeekNo = "WEEK " & fWeek.ToString + " (" & sDate1 & "-" & sDate2 & ")"
        StaffName = sStaffName

        For Each ts As Timesheet In tsheets
            'base on type
            If ts.Type = "C" Then
                cHr = Mid(ts.TotalTime, 1, 2)
                cMin = Mid(ts.TotalTime, 4, 2)
                cHour = Convert.ToInt32(cHr)
                cMinute = Convert.ToInt32(cMin)
                ctime += (cHour * 3600) + (cMinute * 60)
                amount = amount + ts.TotalAmount
            ElseIf ts.Type = "N" Then
                nHr = Mid(ts.TotalTime, 1, 2)
                nMin = Mid(ts.TotalTime, 4, 2)
                nHour = Convert.ToInt32(nHr)
                nMinute = Convert.ToInt32(nMin)
                nctime += (nHour * 3600) + (nMinute * 60)
            End If
            sHr = Mid(ts.TotalTime, 1, 2)
            sMin = Mid(ts.TotalTime, 4, 2)
            hr = Convert.ToInt32(sHr)
            min = Convert.ToInt32(sMin)
            ttime += (hr * 3600) + (min * 60)
            ' fTotalTime is refreshed on every pass, so after the loop it holds the overall total.
            ' With an empty tsheets it stays 0, and UserRemaining then equals the full working
            ' time.
            fTotalTime = ttime
        Next


        If ttime > 0 Then
            hr = ttime \ 3600
            Dim remainder = ttime Mod 3600
            If remainder > 0 Then
                min = remainder \ 60
            Else
                min = 0
            End If
        Else
            hr = 0
            min = 0
        End If

        If hr < 10 Then
            sHr = "0" & hr.ToString
        Else
            sHr = hr.ToString
        End If
        If min < 10 Then
            sMin = "0" & min.ToString
        Else
            sMin = min.ToString
        End If
        TotalTime = sHr & ":" & sMin

        If ctime > 0 Then
            cHour = ctime \ 3600
            Dim remainder = ctime Mod 3600
            If remainder > 0 Then
                cMinute = remainder \ 60
            Else
                cMinute = 0
            End If
        Else
            cHour = 0
            cMinute = 0
        End If

        If cHour < 10 Then
            cHr = "0" & cHour.ToString
        Else
            cHr = cHour.ToString
        End If
        If cMinute < 10 Then
            cMin = "0" & cMinute.ToString
        Else
            cMin = cMinute.ToString
        End If
        ChargeableTime = cHr & ":" & cMin


        If nctime > 0 Then
            nHour = nctime \ 3600
            Dim remainder = nctime Mod 3600
            If remainder > 0 Then
                nMinute = remainder \ 60
            Else
                nMinute = 0
            End If
        Else
            nHour = 0
            nMinute = 0
        End If

        If nHour < 10 Then
            nHr = "0" & nHour.ToString
        Else
            nHr = nHour.ToString
        End If
        If nMinute < 10 Then
            nMin = "0" & nMinute.ToString
        Else
            nMin = nMinute.ToString
        End If
        NonChargeableTime = nHr & ":" & nMin

        ' UserTime and UserRemaining divide this value by 3600, so it must be given in seconds.
        fUserTime = lTime

    End Sub

    ''' <summary>
    ''' Same summary as the constructor above, but the staff name and working time come from oStaff.
    ''' lstDates must again hold at least two dates.
    ''' </summary>
    Public Sub New(ByVal iWeek As Integer, ByVal lstDates As List(Of Date), _
                 ByVal tsheets As List(Of Timesheet), ByVal oStaff As AssignedToItem)

        Dim sHr As String
        Dim sMin As String
        Dim cHr As String
        Dim cMin As String
        Dim nHr As String
        Dim nMin As String

        Dim hr As Integer
        Dim min As Integer
        Dim cHour As Integer
        Dim cMinute As Integer
        Dim nHour As Integer
        Dim nMinute As Integer

        Dim ctime As Integer
        Dim nctime As Integer
        Dim ttime As Integer
        Dim amount As Decimal = 0

        StartDate = lstDates(0)
        EndDate = lstDates(1)
        Dim sDate1 As String = StartDate.ToString("dd MMM")
        Dim sDate2 As String = EndDate.ToString("dd MMM")
        fWeek = iWeek
        WeekNo = "WEEK " & fWeek.ToString + " (" & sDate1 & "-" & sDate2 & ")"
        StaffName = oStaff.Name

        For Each ts As Timesheet In tsheets
            'base on type
            If ts.Type = "C" Then
                cHr = Mid(ts.TotalTime, 1, 2)
                cMin = Mid(ts.TotalTime, 4, 2)
                cHour = Convert.ToInt32(cHr)
                cMinute = Convert.ToInt32(cMin)
                ctime += (cHour * 3600) + (cMinute * 60)
                amount = amount + ts.TotalAmount
            ElseIf ts.Type = "N" Then
                nHr = Mid(ts.TotalTime, 1, 2)
                nMin = Mid(ts.TotalTime, 4, 2)
                nHour = Convert.ToInt32(nHr)
                nMinute = Convert.ToInt32(nMin)
                nctime += (nHour * 3600) + (nMinute * 60)
            End If
            sHr = Mid(ts.TotalTime, 1, 2)
            sMin = Mid(ts.TotalTime, 4, 2)
            hr = Convert.ToInt32(sHr)
            min = Convert.ToInt32(sMin)
            ttime += (hr * 3600) + (min * 60)
            ' The overall total is kept so UserRemaining can subtract it from oStaff.WorkingWeek.
            fTotalTime = ttime
        Next


        If ttime > 0 Then
            hr = ttime \ 3600
            Dim remainder = ttime Mod 3600
            If remainder > 0 Then
                min = remainder \ 60
            Else
                min = 0
            End If
        Else
            hr = 0
            min = 0
        End If

        If hr < 10 Then
            sHr = "0" & hr.ToString
        Else
            sHr = hr.ToString
        End If
        If min < 10 Then
            sMin = "0" & min.ToString
        Else
            sMin = min.ToString
        End If
        TotalTime = sHr & ":" & sMin

        If ctime > 0 Then
            cHour = ctime \ 3600
            Dim remainder = ctime Mod 3600
            If remainder > 0 Then
                cMinute = remainder \ 60
            Else
                cMinute = 0
            End If
        Else
            cHour = 0
            cMinute = 0
        End If

        If cHour < 10 Then
            cHr = "0" & cHour.ToString
        Else
            cHr = cHour.ToString
        End If
        If cMinute < 10 Then
            cMin = "0" & cMinute.ToString
        Else
            cMin = cMinute.ToString
        End If
        ChargeableTime = cHr & ":" & cMin


        If nctime > 0 Then
            nHour = nctime \ 3600
            Dim remainder = nctime Mod 3600
            If remainder > 0 Then
                nMinute = remainder \ 60
            Else
                nMinute = 0
            End If
        Else
            nHour = 0
            nMinute = 0
        End If

        If nHour < 10 Then
            nHr = "0" & nHour.ToString
        Else
            nHr = nHour.ToString
        End If
        If nMinute < 10 Then
            nMin = "0" & nMinute.ToString
        Else
            nMin = nMinute.ToString
        End If
        NonChargeableTime = nHr & ":" & nMin

        ' WorkingWeek is read as seconds in the same way as lTime above.
        fUserTime = oStaff.WorkingWeek

    End Sub

#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Copies the list's entries into a new list. Adding or removing items in lstStaff later does
    ''' not change this row's list, but the report objects themselves are shared.
    ''' </summary>
    Public Sub setStaffReports(ByVal lstStaff As List(Of TimesheetSummaryReport))
        fLstStaffReports = New List(Of TimesheetSummaryReport)
        fLstStaffReports.AddRange(lstStaff)
    End Sub

    ''' <summary>
    ''' Returns the same value as the Week property.
    ''' </summary>
    Public Function getWeekNumber() As Integer
        Return fWeek
    End Function
#End Region


End Class
