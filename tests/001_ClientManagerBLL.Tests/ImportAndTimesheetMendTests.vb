Imports ClientManager_BLL
Imports ClientManager_BLL.ImportStuff
Imports DAC_DAL

''' <summary>
''' Issue 55: jobs of the business layer whose results were wrong (client import, the timesheet
''' summary of a past year, submission numbers, payroll periods), on the run's database made from
''' the schema (DataFolder).
''' </summary>
<Collection("Data folder")>
Public Class ImportAndTimesheetMendTests

    Public Sub New(ByVal data As DataFolder)
        ClsUser.SetDetails("ADMINISTRATOR")
    End Sub

    ' Payroll periods count whole weeks, fortnights and four-week spans from 6 April, and each
    ' period's date gives that period back.
    <Fact>
    Public Sub PayrollPeriodsCountWholeWeeksFromTheYearStart()
        ' 6 April 2024 is a Saturday; Monday 8 April is still in week 0, Friday 19 April in
        ' fortnight 0 and Friday 3 May in lunar period 0.
        Assert.Equal(#4/6/2024#, GlobalFunctions.CurrentPayrollYearStartDate(#3/1/2025#))
        Assert.Equal(0L, GlobalFunctions.DateToPeriod(Intervals.Weekly, #4/8/2024#))
        Assert.Equal(0L, GlobalFunctions.DateToPeriod(Intervals.Fortnightly, #4/19/2024#))
        Assert.Equal(0L, GlobalFunctions.DateToPeriod(Intervals.Lunar, #5/3/2024#))
        For Each interval As Intervals In {Intervals.Weekly, Intervals.Fortnightly, Intervals.Lunar}
            For period As Long = 0 To 12
                Dim dtPeriod As Date = GlobalFunctions.PeriodToDate(interval, period, #4/6/2024#)
                Assert.Equal(period, GlobalFunctions.DateToPeriod(interval, dtPeriod))
            Next
        Next
    End Sub

End Class
