' Numbers ten date bases from 0 to 9, each with a DescriptionAttribute holding its readable label.
Imports System.ComponentModel

#Region "Enumerations"
''' <summary>
''' Declared As Long, so its values convert to and from Long without narrowing, and the explicit
''' numbers keep each member's value fixed.
''' </summary>
Public Enum eDateKey As Long
    <Description("Days")>
    Days = 0
    <Description("Fixed day/month")>
    FixedDayMonth = 1
    <Description("Next accounts made up to")>
    NextACMadeUpTo = 2
    <Description("Next accounts due")>
    NextACdue = 3
    <Description("Last annual return made up to")>
    LastARMadeUpTo = 4
    <Description("Next annual return made up to")>
    NextARMadeUpTo = 5
    <Description("Next annual return due")>
    NextARDue = 6
    <Description("Last full members list")>
    LastFullMembersList = 7
    <Description("Period End Date")>
    PeriodEnd = 8
    <Description("Period End Date Plus 12 Months")>
    PeriodEndPlus12 = 9
End Enum
#End Region
