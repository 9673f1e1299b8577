' Shared helpers for the client-management business layer, with no state kept between calls. The
' Nz functions turn null, DBNull or unconvertible values into a default. CheckUTR checks a
' 10-digit check digit, and several functions parse or compute times, file names, codes and text.
' PeriodToDate and DateToPeriod both count from CurrentPayrollYearStartDate, so their periods
' agree. The database helpers send SQL through DAC_DAL.Dac and DacHistory and show any error in a
' message box instead of passing it on.
Imports System.IO
Imports System.Windows.Forms
Imports BLL = ClientManager_BLL
Imports DAC_DAL
Imports ClientManager_DAL


Public Class GlobalFunctions


    ''' <summary>
    ''' Gives Def for Nothing, DBNull or empty text. A non-string value is converted to text
    ''' implicitly, and if that conversion throws, the Catch also returns Def.
    ''' </summary>
    Public Shared Function NzString(ByVal Obj As Object, Optional ByVal Def As String = "") As String
        Try
            If Obj IsNot Nothing AndAlso Not IsDBNull(Obj) AndAlso Not String.IsNullOrEmpty(Obj) Then
                Return Obj
            Else
                Return Def
            End If
        Catch ex As Exception
            Return Def
        End Try
    End Function

    Public Shared Function NzLong(ByVal Obj As Object, Optional ByVal Def As Long = 0) As Long
        If Obj IsNot Nothing AndAlso Not IsDBNull(Obj) Then
            Try
                ' The late-bound conversion to Long accepts numeric strings such as "12". Text
                ' such as "abc" throws and returns Def. The Boolean, Date and Double variants
                ' below follow the same pattern.
                Return Obj
            Catch ex As Exception
                Return Def
            End Try
        Else
            Return Def
        End If
    End Function

    Public Shared Function NzBoolean(ByVal Obj As Object, Optional ByVal Def As Boolean = False) As Boolean
        If Obj IsNot Nothing AndAlso Not IsDBNull(Obj) Then
            Try
                Return Obj
            Catch ex As Exception
                Return Def
            End Try
        Else
            Return Def
        End If
    End Function

    ''' <summary>
    ''' The default literal #12:00:00 AM# is midnight on 1 January 0001, so a missing value comes
    ''' back as that date rather than Nothing. NzNullableOfDate returns Nothing instead.
    ''' </summary>
    Public Shared Function NzDate(ByVal Obj As Object, Optional ByVal Def As Date? = #12:00:00 AM#) As Date?
        If Obj IsNot Nothing AndAlso Not IsDBNull(Obj) Then
            Try
                Return Obj
            Catch ex As Exception
                Return Def
            End Try
        Else
            Return Def
        End If
    End Function

    Public Shared Function NzNullableOfDate(ByVal Obj As Object, Optional ByVal Def As Date? = Nothing) As Date?
        If Obj IsNot Nothing AndAlso Not IsDBNull(Obj) Then
            Try
                Return Obj
            Catch ex As Exception
                Return Def
            End Try
        Else
            Return Def
        End If
    End Function

    ''' <summary>
    ''' Def = Nothing on a Double is 0.
    ''' </summary>
    Public Shared Function NzDouble(ByVal Obj As Object, Optional ByVal Def As Double = Nothing) As Double
        If Obj IsNot Nothing AndAlso Not IsDBNull(Obj) Then
            Try
                Return Obj
            Catch ex As Exception
                Return Def
            End Try
        Else
            Return Def
        End If
    End Function

    ''' <summary>
    ''' Valid only for exactly ten digits. Digits 2 to 10 are weighted 6,7,8,9,10,5,4,3,2 and
    ''' summed, the sum is reduced mod 11, and lIDCheck at that index must equal digit 1. Example:
    ''' "1123456789" gives weighted sum 230, 230 mod 11 = 10, lIDCheck(10) = 1, so it is valid.
    ''' </summary>
    Public Shared Function CheckUTR(ByVal sUTR As String) As Boolean

        Dim lValid As Boolean

        Dim lMultiplier() As Integer
        Dim lIDCheck() As Integer
        Dim ind As Integer

        Dim L As Integer
        Dim p As Integer
        Dim c As Double
        Dim Diff As Single

        L = Len(sUTR)

        If L > 0 Then
            If Len(sUTR) = 10 Then
                For p = 1 To L
                    ind = Asc(Mid(sUTR, p, 1))
                    ' Any character outside '0'..'9' jumps to the label with lValid still False.
                    If ind < 48 Or ind > 57 Then
                        ' Non numeric character
                        GoTo CheckUTR
                    End If
                Next
                lMultiplier = New Integer() {6, 7, 8, 9, 10, 5, 4, 3, 2}
                lIDCheck = New Integer() {2, 1, 9, 8, 7, 6, 5, 4, 3, 2, 1}
                ind = 0
                Do
                    Diff = Mid(sUTR, ind + 2, 1)
                    Diff = Diff * lMultiplier(ind)
                    c = c + Diff
                    ind = ind + 1
                Loop Until ind > 8
                ' Integer remainder by 11, giving an index from 0 to 10 into lIDCheck.
                c = c - Int(c / 11) * 11

                If CInt(Mid(sUTR, 1, 1)) = lIDCheck(c) Then
                    lValid = True
                End If
            End If
        End If

CheckUTR:
        Return lValid

    End Function

    ''' <summary>
    ''' Shifts the date by pAdjustDays and moves a landing on 29 February back to the 28th. Example:
    ''' 28 Feb 2024 plus 1 day gives 28 Feb 2024. The minimum date 01/01/0001 is returned unchanged
    ''' without being shifted.
    ''' </summary>
    Public Shared Function AdjustDateIgnoringLeapYear(ByVal pDate As DateTime, Optional ByVal pAdjustDays As Long = 0) As DateTime
        Dim thedate As DateTime

        Try

            If pDate <> CDate("01/01/0001") Then

                thedate = pDate.AddDays(pAdjustDays)

                If thedate.Day = 29 And thedate.Month = 2 Then ' IGNORE BISSEXTILE YEAR
                    thedate = thedate.AddDays(-1)
                End If

                Return thedate
            Else
                Return pDate
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Accepts "HH:MM" (length 5) or "HHMM" (length 4). Only the first two and last two characters
    ''' are parsed, so the colon's position is not checked. Hours 0 to 23 allow minutes 0 to 59, and
    ''' hour 24 allows only minute 0. Examples: "2400" is True, "2401" and "9:30" are False.
    ''' </summary>
    Public Shared Function ValidShortTimeString(ByVal TimeString As String) As Boolean
        ValidShortTimeString = False

        Dim IntDef As Long = 5
        Dim Hour As Long = 0
        Dim Minute As Long = 0


        If Not InStr(TimeString, ":") > 0 Then
            IntDef = 4
        End If

        If TimeString.Length = IntDef Then
            If Not Long.TryParse(Microsoft.VisualBasic.Left(TimeString, 2), Hour) OrElse
                    Not Long.TryParse(Microsoft.VisualBasic.Right(TimeString, 2), Minute) Then
                Return False
            End If
            Select Case Hour

                Case CType(0, Long) To CType(23, Long)
                    If Minute >= 0 And Minute <= 59 Then
                        ValidShortTimeString = True
                    End If

                Case 24
                    If Minute = 0 Then
                        ValidShortTimeString = True
                    End If


            End Select

        End If

    End Function

    Public Shared Function CurrentPayrollYearStartDate(ByVal pDate As Date) As Date

        ' The payroll year starts on 6 April. Example: 1 March 2024 gives 6 April 2023.
        CurrentPayrollYearStartDate = New Date(pDate.Year, 4, 6)

        ' A date on 6 April itself keeps the same year's start.
        If pDate < CurrentPayrollYearStartDate Then
            CurrentPayrollYearStartDate = DateAdd(DateInterval.Year, CDbl(-1), CurrentPayrollYearStartDate)
        End If

    End Function

    ''' <summary>
    ''' Period 0 is the payroll year start. Weekly, fortnightly and lunar periods add 1, 2 or 4
    ''' weeks per period, and monthly adds calendar months. Example: 1 March 2024 with Monthly and
    ''' period 2 gives 6 June 2023. An interval not listed returns the default Date.
    ''' </summary>
    Public Shared Function PeriodToDate(ByVal pInterval As Intervals,
                                        ByVal pPeriodNumber As Long,
                                        ByVal pDate As Date) As Date
        Dim CurrentPayrollYearStartDate As Date = GlobalFunctions.CurrentPayrollYearStartDate(pDate)

        Dim result As Date

        Select Case pInterval
            Case Intervals.Weekly
                result = DateAdd(DateInterval.WeekOfYear, pPeriodNumber, CurrentPayrollYearStartDate)
            Case Intervals.Fortnightly
                result = DateAdd(DateInterval.WeekOfYear, pPeriodNumber * 2, CurrentPayrollYearStartDate)
            Case Intervals.Lunar
                result = DateAdd(DateInterval.WeekOfYear, pPeriodNumber * 4, CurrentPayrollYearStartDate)
            Case Intervals.Monthly
                result = DateAdd(DateInterval.Month, pPeriodNumber, CurrentPayrollYearStartDate)
        End Select

        Return result
    End Function

    ''' <summary>
    ''' The zero-based inverse of PeriodToDate. Example: Weekly for 20 April 2023 is 14 days after 6
    ''' April, and 14 \ 7 = 2.
    ''' </summary>
    Public Shared Function DateToPeriod(ByVal pInterval As Intervals, ByVal pDate As Date) As Long

        Dim CurrentPayrollYearStartDate As Date = GlobalFunctions.CurrentPayrollYearStartDate(pDate)

        Dim result As Long

        Select Case pInterval
            Case Intervals.Weekly
                result = DateDiff(DateInterval.Day, CurrentPayrollYearStartDate, pDate) \ 7
            Case Intervals.Fortnightly
                result = DateDiff(DateInterval.Day, CurrentPayrollYearStartDate, pDate) \ 14
            Case Intervals.Lunar
                result = DateDiff(DateInterval.Day, CurrentPayrollYearStartDate, pDate) \ 28
            Case Intervals.Monthly
                ' DateDiff counts month boundaries crossed, so a partly elapsed month is taken
                ' off. Example: 5 June 2023 is 2 boundaries from 6 April, but day 6 > 5, so the
                ' period is 1.
                If DatePart(DateInterval.Day, CurrentPayrollYearStartDate) > DatePart(DateInterval.Day, pDate) Then
                    result = DateDiff(DateInterval.Month, CurrentPayrollYearStartDate, pDate) - 1
                Else
                    result = DateDiff(DateInterval.Month, CurrentPayrollYearStartDate, pDate)
                End If
        End Select

        Return result
    End Function

    ''' <summary>
    ''' Guid.ToString with no format has no braces, so the result is an upper-case GUID wrapped in
    ''' braces.
    ''' </summary>
    Public Shared Function CreateSafeGUID() As String
        Dim U As String = Guid.NewGuid.ToString.ToUpper

        If Not U.StartsWith("{") AndAlso Not U.EndsWith("}") Then
            U = "{" & U & "}"
        End If

        Return U
    End Function

    ''' <summary>
    ''' Blocks until the started process exits and returns its exit code. If the process cannot be
    ''' started, the exception is swallowed and 0 is returned, the same as a successful exit.
    ''' </summary>
    Public Shared Function ShellandWaitCommand(ByVal ProcessPath As String, Optional ByVal sCommand As String = "") As Integer
        Dim ExitCode As Integer = 0
        Try
            Dim p As New Process
            p.StartInfo.Arguments = sCommand
            p.StartInfo.FileName = ProcessPath
            p.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal
            p.Start()
            p.WaitForExit()
            ExitCode = p.ExitCode
            p.Close()
        Catch ex As Exception
        End Try

        Return ExitCode
    End Function

    ''' <summary>
    ''' Returns the first path that does not yet exist, adding "(n)" before the extension. Example:
    ''' if report.pdf and report(1).pdf exist, it returns report(2).pdf. Nothing is created on disk.
    ''' </summary>
    Public Shared Function GetFilename(ByVal pFullFileAndPath As String) As String

        Dim outputFile As String
        Dim outputFileNoExt As String
        Dim ext As String
        Dim i As Long = 0

        ext = System.IO.Path.GetExtension(pFullFileAndPath)

        outputFile = pFullFileAndPath
        outputFileNoExt = pFullFileAndPath.Substring(0, pFullFileAndPath.Length - ext.Length)


        While IO.File.Exists(outputFile)
            i += 1
            outputFile = String.Concat(outputFileNoExt, String.Format("({0})", i), ext)
        End While

        Return outputFile

    End Function

    Public Shared Function GenerateARCCode(ByVal I As Long) As String

        Dim First As String = "?"
        Dim Second As String = "?"
        Dim C1 As Long = 0
        Dim C2 As Long = 0

        C1 = I \ 203
        C2 = I Mod 203

        If C1 < 10 Then
            First = C1.ToString
        Else
            First = Chr(63 + (C1 - 10))
        End If

        If C2 < 10 Then
            Second = C2.ToString
        Else
            Second = Chr(63 + (C2 - 10))
        End If

        Return First & Second
    End Function

    ''' <summary>
    ''' Matching ignores case. "&amp;amp;" is replaced last, so "&amp;amp;lt;" becomes "&amp;lt;"
    ''' rather than "&lt;". A backtick also becomes an apostrophe.
    ''' </summary>
    Public Shared Function ReplaceXMLEntities(ByVal TheXMLString As String) As String
        ReplaceXMLEntities = NzString(TheXMLString, "")

        If Not String.IsNullOrEmpty(ReplaceXMLEntities) Then
            ReplaceXMLEntities = Replace(ReplaceXMLEntities, "&quot;", """", , , CompareMethod.Text)
            ReplaceXMLEntities = Replace(ReplaceXMLEntities, "&apos;", "'", , , CompareMethod.Text)
            ReplaceXMLEntities = Replace(ReplaceXMLEntities, "`", "'", , , CompareMethod.Text)
            ReplaceXMLEntities = Replace(ReplaceXMLEntities, "&lt;", "<", , , CompareMethod.Text)
            ReplaceXMLEntities = Replace(ReplaceXMLEntities, "&gt;", ">", , , CompareMethod.Text)
            ReplaceXMLEntities = Replace(ReplaceXMLEntities, "&amp;", "&", , , CompareMethod.Text)
        End If

    End Function

    ''' <summary>
    ''' Returns the parts found in only one of the two addresses, compared in lower case. Only the
    ''' first character of CommonDelimiter splits the text, and parts are not trimmed. Example: "1
    ''' High St,Leeds" and "1 high st,York" with "," give ["leeds", "york"]. A repeated part of
    ''' Address1 missing from Address2 is added once per repeat.
    ''' </summary>
    Public Function AddressDifferences(ByVal Address1 As String,
                                       ByVal Address2 As String,
                                       ByVal CommonDelimiter As String) As List(Of String)

        Dim list1 As New List(Of String)
        Dim list2 As New List(Of String)
        Dim result As New List(Of String)

        Address1 = Address1.ToLower
        Address2 = Address2.ToLower

        list1 = Address1.Split(CChar(CommonDelimiter)).ToList
        list2 = Address2.Split(CChar(CommonDelimiter)).ToList

        For Each s1item As String In list1
            If Not list2.Contains(s1item) Then
                result.Add(s1item)
            End If
        Next

        For Each s2item As String In list2
            If Not list1.Contains(s2item) AndAlso Not result.Contains(s2item) Then
                result.Add(s2item)
            End If
        Next

        Return result

    End Function


    ''' <summary>
    ''' Ignoring case, the match holds when both values end in "firm", or when the condition ends in
    ''' "trust" and the PSC value either ends in "firm" or is empty.
    ''' </summary>
    Public Shared Function ConditionMatchPSCFor(ByVal ConditionValue As String,
                                                ByVal PSCForValue As String) As Boolean
        ConditionMatchPSCFor = False

        If (ConditionValue.ToLower.EndsWith("firm") AndAlso PSCForValue.ToLower.EndsWith("firm")) OrElse
                (ConditionValue.ToLower.EndsWith("trust") AndAlso NzString(PSCForValue).ToLower.EndsWith("firm")) OrElse
                        (Not ConditionValue.ToLower.EndsWith("firm") AndAlso ConditionValue.ToLower.EndsWith("trust") AndAlso String.IsNullOrEmpty(PSCForValue)) Then

            ConditionMatchPSCFor = True

        End If

    End Function

    ''' <summary>
    ''' UTF-8 then Base64, so "abc" becomes "YWJj". If encoding fails, the input is returned
    ''' unchanged.
    ''' </summary>
    Public Shared Function EncodeString(ByVal sIN As String) As String
        Try
            Return Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(sIN))
        Catch ex As Exception
            Return sIN
        End Try
    End Function

    ''' <summary>
    ''' Text that is not valid Base64 is returned unchanged, so plain text passes through.
    ''' </summary>
    Public Shared Function DecodeString(ByVal sIN As String) As String
        Try
            Return System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(sIN))
        Catch ex As Exception
            Return sIN
        End Try
    End Function

    ''' <summary>
    ''' Doubles each apostrophe for use inside a SQL string literal. Nothing or any non-string
    ''' throws.
    ''' </summary>
    Public Shared Function EscapeSingleQuotes(ByVal Obj As Object) As String
        If TypeOf (Obj) Is String Then
            Return CStr(Obj).Replace("'", "''")
        Else
            Throw New System.Data.InvalidExpressionException("String is required here.")
        End If
    End Function

    ''' <summary>
    ''' Renames the caller's table to "Source" as a side effect. sFilter uses DataView RowFilter
    ''' syntax. Returns the sSourceKeyField value of the first matching row, or Nothing when no row
    ''' matches. Errors are passed on.
    ''' </summary>
    Public Shared Function ExistsInSource(ByRef dtSource As DataTable, ByVal sFilter As String, ByVal sSourceKeyField As String) As Object
        Dim oResult As Object = Nothing
        Try
            dtSource.TableName = "Source"

            Dim dvSource As New DataView(dtSource)
            dvSource.RowFilter = sFilter

            Dim dtView As DataTable
            dtView = dvSource.ToTable
            If dtView IsNot Nothing Then
                If dtView.Rows.Count > 0 Then
                    oResult = dtView(0)(sSourceKeyField)
                End If
            End If

        Catch ex As Exception
            oResult = Nothing
            Throw
        End Try

        Return oResult

    End Function

    ''' <summary>
    ''' Upper-cases the type and returns False for the listed types and for empty text, and True for
    ''' anything else. Nothing makes ToUpper throw, which gives False.
    ''' </summary>
    Public Shared Function IsCHFilingType(ByVal pType As String) As Boolean

        IsCHFilingType = False

        Try

            Dim CHType As String = pType.ToUpper

            Select Case CHType
                Case "INDIVIDUAL", "SOLE TRADER", "PARTNERSHIP",
                     "TRUST", "OTHER", "CHARITABLE TRUST", "CHARITY UNINCORPORATED",
                     ""
                    IsCHFilingType = False
                Case Else
                    IsCHFilingType = True
            End Select

        Catch ex As Exception
            IsCHFilingType = False
        End Try

    End Function

    ''' <summary>
    ''' Cuts off everything before the first " MERGEFIELD", keeping the leading space. Example: "x
    ''' MERGEFIELD Name" becomes " MERGEFIELD Name". Text without it is returned as given.
    ''' </summary>
    Public Shared Function PreProcessMergeField(ByVal sMergefield As String) As String
        PreProcessMergeField = sMergefield
        Dim indexOfMergeField As Long = -1

        If Not String.IsNullOrEmpty(sMergefield) Then
            indexOfMergeField = sMergefield.IndexOf(" MERGEFIELD")
            If indexOfMergeField >= 0 Then
                PreProcessMergeField = sMergefield.Substring(indexOfMergeField)
            End If
        End If
    End Function

    ''' <summary>True when the instruction joined from a field code's pieces is whole: it holds the
    ''' "\* MERGEFORMAT " switch (with its trailing space), or the run after this piece holds a field character.</summary>
    Public Shared Function IsFieldCodeComplete(ByVal sInstruction As String, ByVal oFieldCode As DocumentFormat.OpenXml.Wordprocessing.FieldCode) As Boolean
        ' The field code's parent run is the starting point, and NextSibling(Of Run) skips
        ' siblings that are not runs.
        Dim oNextRun As DocumentFormat.OpenXml.Wordprocessing.Run = oFieldCode.Parent.NextSibling(Of DocumentFormat.OpenXml.Wordprocessing.Run)()
        Return sInstruction.Contains("\* MERGEFORMAT ") OrElse (oNextRun IsNot Nothing AndAlso oNextRun.GetFirstChild(Of DocumentFormat.OpenXml.Wordprocessing.FieldChar)() IsNot Nothing)
    End Function

    ''' <summary>
    ''' Sets Active to 0 on the matching RegDetails rows, so it can be run repeatedly. Any database
    ''' error is shown in a message box and not passed on.
    ''' </summary>
    Public Shared Sub MakePMUnregistered()
        Try
            DAC_DAL.Dac.ExecNonQuery("UPDATE [RegDetails] " & "SET [Active] = 0 " &
                                            "WHERE [Serial] = 'Trial Code' AND [Product] = 7 AND [Active] <> 0")
        Catch ex As Exception
            MsgBox(ex.Message, , "Make PM Unregistered")
        End Try
    End Sub


    ''' <summary>
    ''' True when no accepted CS01 is on record for the company, False when one is; the register's
    ''' confirmation statement step relies on this.
    ''' </summary>
    Public Shared Function CompanyHasAnAcceptedCS01(ByVal sCompanyRegNo As String) As Boolean
        CompanyHasAnAcceptedCS01 = True

        Dim dtHistNote As DataTable = Nothing
        Try
            ' Finds History rows whose form_name starts with the CS01 text and whose subtype is
            ' 'accept'. The registration number has its apostrophes doubled before it goes into
            ' the literal.
            Dim sSQL As String = "SELECT [REFNO] "
            sSQL += "FROM [History] "
            sSQL += String.Format("WHERE [form_name] Like 'CS01 ConfirmationStatement for%' AND [subtype] = 'accept' AND [RegistrationNo] = '{0}'", NzString(sCompanyRegNo).Replace("'", "''"))
            dtHistNote = DacHistory.ExecDataTable(sSQL)

            If dtHistNote IsNot Nothing AndAlso dtHistNote.Rows.Count > 0 Then
                CompanyHasAnAcceptedCS01 = False
            End If

        Catch ex As Exception
            ' After a failed query, the result is False, the same as when a row was found.
            CompanyHasAnAcceptedCS01 = False
            Call MsgBox(ex.Message, , "Company Has An Accepted CS01 Errored")
        End Try

        Return CompanyHasAnAcceptedCS01
    End Function

End Class
