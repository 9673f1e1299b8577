' Turns rows read from the Tax or Trusts data into client and service import rows for Practice
' Manager, then builds partner officer rows for partnerships. ParseSource walks the source table
' once and decides, for each row, whether to copy the client and service, only the service, or
' nothing. It uses lookups against the Practice Manager client and service tables
' (RowOccursInDatatable, ServiceInPM) and against the results table built so far
' (RowOccursInResults, ServiceOccursInResults), and queries the address per row through
' GetAddressInfo. CreatePartnerLinks runs over a results table that ParseSource has filled,
' because it reads each partnership's RefNo back from it by GUIDTAX.
Imports DAC_DAL

Partial Public Class clsProgramVAT

    Inherits absProgram
    Implements iImportable


    ''' <summary>
    ''' Fills dtResults in place and reports progress from 0 up to 50 through ReportStatus. It
    ''' returns False only when the source table is Nothing or empty; any other failure is rethrown
    ''' to the caller rather than turned into False. iPMRefno, iMaxYear and sRepID carry over from
    ''' one row to the next, so consecutive rows with the same RepID reuse a single lookup.
    ''' </summary>
    Private Function ParseSource(ByVal sAssessment As String, ByRef dtTSource As DataTable, ByRef dtMaxYears As DataTable, ByRef dtPMClients As DataTable, ByRef dtPMServices As DataTable, ByRef dtResults As DataTable, ByVal iCurrentPMClientCount As Long, ByVal iMaxNumber As Long) As Boolean


        ' Stays False until the loop has finished over every row.
        Dim bDoneOK As Boolean = False
        If dtTSource Is Nothing Then Return False
        If dtTSource.Rows.Count = 0 Then Return False


        Dim drNewRow As DataRow, drAddressRow As DataRow
        Dim iPMRefno As Long = 0
        Dim sType As String = String.Empty
        Dim sGUID As String = String.Empty
        Dim sBName As String = String.Empty
        ' Not used by the row test in the loop.
        Dim iMostRecentYear As Long = 21
        Dim iMaxYear As Long = 0
        Dim iPeriod As Long = 0
        Dim sRepID As String = String.Empty
        Dim iVersion As Long = 0
        Dim sRepID_NINO As String = String.Empty

        ' Progress bookkeeping: iRowLoop counts every source row, and a report is raised after
        ' each iDivisions rows, with iBlock as the block counter. iDivisionSize is the step added
        ' to the reported progress per block.
        Dim iRowLoop As Long = 0
        Dim iBlock As Long = 1
        Dim iDivisions As Long = 0
        Dim iTotalRows As Long = 0
        Dim iDivisionSize As Long = 1

        Dim drRow As DataRow

        Try

            RaiseEvent ReportStatus("Reading Data...", 0)

            ' Matching ignores case. Any assessment other than sa100 or sa800, such as sa900, is
            ' handled as a trust and uses the GUIDTRUSTS column and TRUSTSVersion.
            Select Case sAssessment.ToLower()
                Case "sa100"
                    sType = "Individual"
                    sGUID = "GUIDTAX"
                    iVersion = clsClientM.TAXVersion

                Case "sa800"
                    sType = "Partnership"
                    sGUID = "GUIDTAX"
                    iVersion = clsClientM.TAXVersion

                Case Else
                    sType = "Trust"
                    sGUID = "GUIDTRUSTS"
                    iVersion = clsClientM.TRUSTSVersion
            End Select

            '----------------------------------------------------------------------
            ' Detremine if it is necessary to fire off StatusReportEvents.
            '----------------------------------------------------------------------
            iTotalRows = dtTSource.Rows.Count
            ' Spreads about 50 progress steps over the rows. For example, 120 rows gives
            ' iDivisions = Ceiling(2.4) = 3, so a report goes out every 3 rows with values 1, 2, …
            ' 40, and then the final 50.
            If iTotalRows >= 50 Then
                iDivisions = CLng(Math.Ceiling((iTotalRows / 50) * iDivisionSize))
            ElseIf iTotalRows > 0 Then
                iDivisions = 1
                ' With fewer than 50 rows, a report goes out on every row and each step is larger.
                ' For example, 20 rows gives a step of Floor(50 / 20) = 2, so the reported values
                ' run 2, 4, … 40 before the final 50.
                iDivisionSize = CLng(Math.Floor(50 / iTotalRows))
            End If
            '----------------------------------------------------------------------

            For Each drRow In dtTSource.Rows

                ' Lets the UI process pending messages between rows so that progress events can
                ' repaint during a long read.
                Application.DoEvents()

                ' Rows flagged PARTCREATE produce no result row. They still count towards
                ' progress.
                If NzBoolean(drRow("PARTCREATE"), False) = False Then

                    ' The new row is created on every pass but is added to dtResults only at the
                    ' end of this branch.
                    drNewRow = dtResults.NewRow()
                    ' The per-client lookups run only when RepID differs from the previous row's.
                    ' Rows for the same client that are not adjacent therefore repeat the lookups,
                    ' which gives the same values.
                    If sRepID <> NzString(drRow("RepID"), "") Then

                        sRepID = NzString(drRow("RepID"), "")
                        sBName = String.Empty

                        iMaxYear = ExistsInSource(dtMaxYears, "RepID = '" + EscapeSingleQuotes(drRow("RepID")) + "'", "MYear")

                        ' Never lets the latest year fall below the current data version. For
                        ' example, with version 21, an MYear of 0 or 19 becomes 21, while 22 stays
                        ' 22. The result later decides AddDeadlines.
                        If iMaxYear = 0 OrElse iMaxYear < iVersion Then iMaxYear = iVersion

                        ' Gives the Practice Manager RefNo matched by GUID, or by UTR when the
                        ' GUID does not match, or 0 when the client is not in Practice Manager.
                        iPMRefno = RowOccursInDatatable(sAssessment, drRow, dtPMClients)

                    End If


                    iPeriod = NzLong(drRow("TaxYear"), 0)

                    ' A zero year means the data is from Practice management rather than Tax, so use the current version.
                    If iPeriod = 0 Then iPeriod = iVersion

                    ' Client not yet in Practice Manager. The decision then depends on rows
                    ' already added to dtResults earlier in this same loop.
                    If iPMRefno = 0 Then

                        ' If pm client does not exist, this will work out if the client is already in the results or not.
                        sRepID_NINO = RowOccursInResults(sAssessment, drRow, dtResults)

                        ' No earlier result row for this client, so both the client and the
                        ' service are copied under the source RepID.
                        If String.IsNullOrEmpty(sRepID_NINO) = True Then

                            drNewRow("CopyWhat") = iImportable.CopyWhat.Both
                            drNewRow(sGUID) = NzString(drRow("RepID"), "")

                        ElseIf ServiceOccursInResults(dtResults, iPeriod, sGUID, sRepID_NINO) = False Then

                            ' An earlier result row has the client but not this period. The new
                            ' row takes the GUID of that earlier row, so both rows group under one
                            ' client.
                            drNewRow("CopyWhat") = iImportable.CopyWhat.Service
                            drNewRow(sGUID) = sRepID_NINO

                            '  --------------------------------------------------------------------------------------------------------------------
                            '   Code to change the RepID on Tax or Trusts to the GUID in the results if 
                            '   there is a match by GUID or UTR.
                            '  ---------------------------------------------------------------------------------------------------------------------

                            If sRepID_NINO <> NzString(drRow("RepID"), "") Then ReflectNewToCurrent_RepID(sAssessment, drRow("RefNo"), drRow("RepID"), sRepID_NINO)

                        Else
                            ' both client and service already exist in result table
                            drNewRow("CopyWhat") = iImportable.CopyWhat.None
                        End If

                    Else

                        ' The client is in Practice Manager. Only the service for this assessment,
                        ' period and client number is checked; the client itself is never copied
                        ' here.
                        If ServiceInPM(dtPMServices, sAssessment, iPeriod.ToString(), iPMRefno) = 0 Then

                            ' service should be copied across
                            drNewRow("CopyWhat") = iImportable.CopyWhat.Service
                        Else
                            ' Service is already in practice manager
                            drNewRow("CopyWhat") = iImportable.CopyWhat.None
                        End If

                        ' Here the GUID is always the source RepID, even when the Practice Manager
                        ' match was made by UTR.
                        drNewRow(sGUID) = NzString(drRow("RepID"), "")

                    End If

                    ' Only sa100 rows get a gender and can become Sole Trader. A business name
                    ' found on the self-employment pages for this period switches the type for
                    ' this row.
                    If sAssessment.ToLower() = "sa100" Then
                        sBName = GetSoleTraderNameFromSelfEmploymentPages(drRow("RefNo"), iPeriod)
                        If String.IsNullOrEmpty(sBName) = False Then
                            sType = "Sole Trader"
                        Else
                            sType = "Individual"
                        End If

                        ' A missing Female flag counts as male.
                        If NzBoolean(drRow("Female"), False) = False Then
                            drNewRow("Gender") = "Male"
                        Else
                            drNewRow("Gender") = "Female"
                        End If

                    Else
                        drNewRow("Gender") = String.Empty
                        sBName = String.Empty
                    End If

                    ' Stays 0 for clients not yet in Practice Manager. CreatePartnerLinks later
                    ' reads this column as the partnership's CompanyID.
                    drNewRow("RefNo") = iPMRefno
                    drNewRow("BName") = sBName
                    drNewRow("Name") = NzString(drRow("NAME"), "")
                    ' The title defaults to "Mr" when the source has none.
                    drNewRow("Title") = NzString(drRow("Title"), "Mr")
                    drNewRow("Forename") = NzString(drRow("Firstname"), "")
                    drNewRow("Surname") = NzString(drRow("Lastname"), "")
                    ' A missing DOB becomes the default Date value, not Nothing.
                    drNewRow("DateOfBirth") = NzDate(drRow("DOB"), New Date())
                    drNewRow("TYPE") = sType
                    drNewRow("ClientID") = NzString(drRow("REP_REF"), "")
                    drNewRow("UTR") = NzString(drRow("UTR"), "")
                    drNewRow("PeriodVal") = iPeriod
                    drNewRow("Period") = iPeriod.ToString
                    ' True when the row is for the latest known year of this client or for the
                    ' current data version. For example, with MYear 22 and version 21, periods 21
                    ' and 22 both get deadlines, but 20 does not.
                    drNewRow("AddDeadlines") = iPeriod = iMaxYear OrElse iPeriod = iVersion
                    ' Both values are copied raw, without the defaulting applied to the other
                    ' columns.
                    drNewRow("TaxGUID") = drRow("REPID")
                    drNewRow("TaxRefNo") = drRow("RefNo")

                    ' Issues a database query for each row that is not skipped; the address comes
                    ' from the year table chosen by MaxYears.
                    drAddressRow = GetAddressInfo(sAssessment, drRow, dtMaxYears)

                    If drAddressRow IsNot Nothing Then

                        drNewRow("1Address1") = NzString(drAddressRow("A1"), "")
                        drNewRow("1Address2") = NzString(drAddressRow("A2"), "")
                        drNewRow("1Address3") = NzString(drAddressRow("A3"), "")
                        drNewRow("1Address4") = NzString(drAddressRow("A4"), "")
                        drNewRow("1Postcode") = NzString(drAddressRow("P1"), "")
                        ' sa900 takes NINO from the source row, since the trust address query
                        ' selects no NINO column. Other assessments take it from the address row;
                        ' for sa800, that query returns it as an empty string.
                        If sAssessment.ToLower = "sa900" Then
                            drNewRow("NINO") = NzString(drRow("NINO"), "")
                        Else
                            drNewRow("NINO") = NzString(drAddressRow("NINO"), "")
                        End If
                    Else
                        drNewRow("1Address1") = String.Empty
                        drNewRow("1Address2") = String.Empty
                        drNewRow("1Address3") = String.Empty
                        drNewRow("1Address4") = String.Empty
                        drNewRow("1Postcode") = String.Empty
                        If sAssessment.ToLower = "sa900" Then
                            drNewRow("NINO") = NzString(drRow("NINO"), "")
                        Else
                            drNewRow("NINO") = String.Empty
                        End If
                    End If

                    ' Adding the row here makes it visible to the RowOccursInResults and
                    ' ServiceOccursInResults checks for the rows that follow.
                    dtResults.Rows.Add(drNewRow)

                End If

                '----------------------------------------------------------------------
                ' Fire StatusReportEvent if expected update duration has been exceeded.
                '----------------------------------------------------------------------
                iRowLoop = iRowLoop + 1
                ' Fires on exact multiples of iDivisions, so row counts that are not a multiple
                ' leave a final partial block unreported until the closing 50.
                If (iDivisions * iBlock) = iRowLoop Then
                    RaiseEvent ReportStatus("", iBlock * iDivisionSize)
                    iBlock = iBlock + 1
                End If
                '----------------------------------------------------------------------

            Next

            ' 50 marks the end of reading; the scale beyond it is left to later stages.
            RaiseEvent ReportStatus("Read Complete.", 50)

            bDoneOK = True

        Catch ex As Exception
            bDoneOK = False
            ' Rethrows with the original stack trace, so bDoneOK is never returned as False for an
            ' exception.
            Throw

        End Try

        Return bDoneOK

    End Function
    

    ''' <summary>
    ''' Returns the Practice Manager RefNo for the client, or 0 when there is no match or the row or
    ''' table is Nothing or empty. It tries the GUID column first and then UTR.
    ''' </summary>
    Private Function RowOccursInDatatable(ByVal sAssessment As String, ByRef dtRow As DataRow, ByRef dtSource As DataTable) As Long

        Dim iMatchValue As Long = 0
        Dim sGUID As String = String.Empty

        Try

            If dtRow Is Nothing Then Return 0
            If dtSource Is Nothing Then Return 0

            If dtSource.Rows.Count() = 0 Then Return 0

            ' Only sa900 uses GUIDTRUSTS here. Any other value, including sa800, looks up GUIDTAX.
            Select Case sAssessment.ToLower()
                Case "sa900"
                    sGUID = "GUIDTRUSTS"

                Case "sa800"
                    sGUID = "GUIDTAX"

                Case Else
                    sGUID = "GUIDTAX"

            End Select

            ' "N/A" acts as the default for a null RepID and skips the GUID lookup. An empty RepID
            ' still runs a lookup against ''.
            If NzString(dtRow("RepID"), "N/A") <> "N/A" Then
                iMatchValue = ExistsInSource(dtSource, sGUID + " = '" + EscapeSingleQuotes(NzString(dtRow("RepID"), "")) + "'", "Refno")
            End If

            If iMatchValue = 0 Then

                ' guidtax may have been changed on Practice manager so try UTR
                If String.IsNullOrEmpty(NzString(dtRow("UTR"), "")) = False Then
                    ' The UTR fallback runs only when the GUID lookup gives 0 and the row has a
                    ' non-empty UTR.
                    iMatchValue = ExistsInSource(dtSource, "UTR = '" + EscapeSingleQuotes(dtRow("UTR")) + "'", "RefNo")
                End If

            End If

            ' The value is the RefNo of whichever row ExistsInSource matched for the filter.
            Return iMatchValue

        Catch ex As Exception
            iMatchValue = 0
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Unlike RowOccursInDatatable, this returns the GUID column value of the matching result row
    ''' rather than a RefNo, so the caller can reuse the client's existing GUID. An empty string
    ''' means no match.
    ''' </summary>
    Private Function RowOccursInResults(ByVal sAssessment As String, ByRef dtRow As DataRow, ByRef dtSource As DataTable) As String

        ' called when the client does not appear in the pm datatable i.e. missing from Practice manager; is it already in the results ?
        Dim iMatchValue As String = String.Empty
        Dim sGUID As String = String.Empty

        Try

            If dtRow Is Nothing Then Return String.Empty
            If dtSource Is Nothing Then Return String.Empty
            If dtSource.Rows.Count() = 0 Then Return String.Empty

            Select Case sAssessment.ToLower()
                Case "sa900"
                    sGUID = "GUIDTRUSTS"
                Case "sa800"
                    sGUID = "GUIDTAX"
                Case Else
                    sGUID = "GUIDTAX"
            End Select

            If NzString(dtRow("RepID"), "N/A") <> "N/A" Then
                ' The lookup returns the GUID column itself. A GUID match therefore echoes the
                ' source RepID, while a UTR match may return a different GUID.
                iMatchValue = ExistsInSource(dtSource, sGUID + " = '" + EscapeSingleQuotes(dtRow("RepID")) + "'", sGUID)
            End If

            ' A UTR match is tried only when the GUID lookup gave Nothing or an empty string.
            If iMatchValue Is Nothing OrElse iMatchValue.Length() = 0 Then

                ' guidtax may have been changed on Practice manager so try UTR
                If String.IsNullOrEmpty(NzString(dtRow("UTR"), "")) = False Then
                    ' When this UTR match returns a GUID that differs from the row's RepID,
                    ' ParseSource reflects that GUID back onto the Tax or Trusts record.
                    iMatchValue = ExistsInSource(dtSource, "UTR = '" + EscapeSingleQuotes(dtRow("UTR")) + "'", sGUID)
                End If

            End If

            ' Callers test with String.IsNullOrEmpty, and this keeps Nothing from being returned.
            If iMatchValue Is Nothing Then iMatchValue = String.Empty
            Return iMatchValue

        Catch ex As Exception
            iMatchValue = String.Empty
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Returns the Refno of the Practice Manager service row with this service name, client number
    ''' and year, or 0. An empty period or an empty table also gives 0.
    ''' </summary>
    Private Function ServiceInPM(ByVal dtServiceSource As DataTable, ByVal sAssessment As String, ByRef sPeriod As String, ByRef PMRefno As Long) As Long

        Dim iMatchVal As Long = 0

        Try
            If String.IsNullOrEmpty(sPeriod) = False AndAlso Not dtServiceSource Is Nothing AndAlso dtServiceSource.Rows.Count > 0 Then
                ' ServiceName is compared with the assessment code as passed in, and YEAR is
                ' compared as text. For example, period 21 yields "YEAR = '21'".
                Dim sVal As String = "ServiceName = '" + sAssessment + "' AND ClientNo = " + PMRefno.ToString() + " AND YEAR = '" + sPeriod + "'"
                iMatchVal = ExistsInSource(dtServiceSource, sVal, "Refno")
            End If

            Return iMatchVal

        Catch ex As Exception
            iMatchVal = 0
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Reports whether dtResults already holds a row with this GUID for this period, meaning a
    ''' service row was already created for that client and year earlier in this run.
    ''' </summary>
    Private Function ServiceOccursInResults(ByRef dtSource As DataTable, ByVal iTaxYear As Long, ByVal sGUIDName As String, ByVal sGUID As String) As Boolean

        Dim value As String = String.Empty
        Dim sFind As String = String.Empty

        Try

            ' A zero year, a missing table, or an empty column name or GUID counts as not found.
            If iTaxYear = 0 OrElse dtSource Is Nothing OrElse String.IsNullOrEmpty(sGUIDName) OrElse String.IsNullOrEmpty(sGUID) Then Return False
            ' PeriodVal is numeric, so the year is not quoted. For example, year 21 gives "… AND
            ' PeriodVal = 21".
            sFind = String.Format("{0} = '{1}' AND PeriodVal = {2}", sGUIDName, sGUID, iTaxYear)
            value = ExistsInSource(dtSource, sFind, sGUIDName)
            Return Not String.IsNullOrEmpty(value)

        Catch ex As Exception
            value = String.Empty
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Reads the address, and for individuals the NINO and UTR, from the year table of the source
    ''' database. Only the first row the query returns is used. It returns Nothing when RepID or
    ''' RefNo is empty or zero, or when the query returns no rows.
    ''' </summary>
    Private Function GetAddressInfo(ByVal sAssessment As String, ByRef drRow As DataRow, ByRef dtMaxYears As DataTable) As DataRow

        Dim drAddress As DataRow = Nothing
        Dim dtAddress As DataTable
        Dim iMaxYear As Long = 0
        Dim iPMRefno As Long = 0
        Dim sSQL As String
        Dim sSQL2 As String
        Dim sRepID As String = String.Empty
        Dim sTableName As String = String.Empty

        Try

            If drRow Is Nothing Then Return Nothing

            Dim dbLocation As LanviriaDatabase
            Dim iVersion As Long
            Dim sConnStr As String

            Select Case sAssessment.ToLower()

                Case "sa100"
                    dbLocation = LanviriaDatabase.TAX
                    sTableName = "_TRN1_"
                    iVersion = clsClientM.TAXVersion
                    sConnStr = clsClientM.TAXConnectionString
                    ' sa100 reads from the individual table, where PERSONNO is matched against the
                    ' source RefNo.
                    sSQL = "SELECT [NINO],[UTR],[AD1] AS A1,[AD2] AS A2,[AD3] AS A3,[AD4] AS A4,[AD5] AS P1 FROM [{0}] WHERE PERSONNO = {1}"

                Case "sa800"
                    dbLocation = LanviriaDatabase.TAX
                    sTableName = "TR1_"
                    iVersion = clsClientM.TAXVersion
                    sConnStr = clsClientM.TAXConnectionString
                    ' sa800 selects empty NINO and UTR so that callers can read the same column
                    ' names as for sa100.
                    sSQL = "SELECT '' AS [NINO],'' AS [UTR],[ISS_AD1] AS A1,[ISS_AD2] AS A2,[ISS_AD3] AS A3,[ISS_AD4] AS A4,[ISS_PCODE] AS P1 FROM [{0}] WHERE PERSONNO = {1}"

                Case Else
                    dbLocation = LanviriaDatabase.TRUSTS
                    sTableName = "_TTRN1_"
                    iVersion = clsClientM.TRUSTSVersion
                    sConnStr = clsClientM.TRUSTSConnectionString
                    ' This trust query has no NINO column. ParseSource reads NINO from the source
                    ' row for sa900.
                    sSQL = "SELECT [UTR],[AD1] AS A1,[AD2]AS A2,[AD3] AS A3,[AD4]AS A4,[AD5]AS P1 FROM [{0}] WHERE PERSONNO = {1}"

            End Select

            sRepID = NzString(drRow("RepID"), "")
            ' Without a RepID, the MaxYears lookup cannot run, so no address is returned.
            If String.IsNullOrEmpty(sRepID) Then Return Nothing

            '----------------------------------------------------------------------
            ' Use tax year from MaxYears datatable (PM), capped at the latest 
            ' version of the Taxation data.
            '----------------------------------------------------------------------
            iMaxYear = ExistsInSource(dtMaxYears, "RepID = '" + EscapeSingleQuotes(sRepID) + "'", "MYear")
            ' Unlike ParseSource, this caps the year at the data version instead of raising it to
            ' that version. For example, with version 21, an MYear of 23 reads year 21, an MYear
            ' of 19 reads year 19, and 0 falls back to 21.
            If iMaxYear > iVersion Then iMaxYear = iVersion
            '----------------------------------------------------------------------

            If iMaxYear <> 0 Then
                ' The table name is the prefix followed by the year. For example, sa100 with year
                ' 21 reads from [_TRN1_21].
                sTableName = sTableName + iMaxYear.ToString()
            Else
                sTableName = sTableName + iVersion.ToString()
            End If

            ' Get the person number of the tax client being evaluated.

            iPMRefno = NzLong(drRow("RefNo"), 0)

            ' A RefNo of 0 skips the query, and the method returns Nothing.
            If iPMRefno <> 0 Then

                sSQL2 = String.Format(sSQL, sTableName, iPMRefno)
                ' The Tax or Trusts connection string chosen above runs the query, not the
                ' Practice Manager DAC.
                dtAddress = clsClientM.ExecuteTable2(sConnStr, sSQL2, dbLocation, Nothing)


                If dtAddress IsNot Nothing AndAlso dtAddress.Rows.Count() > 0 Then
                    drAddress = dtAddress.Rows(0)
                End If

            End If

            Return drAddress

        Catch ex As Exception
            drAddress = Nothing
            Throw

        End Try

    End Function

    ''' <summary>
    ''' Builds one output row per partner of each partnership found on Tax, and decides for each one
    ''' whether to create the officer client, the link, both, or neither. dtResults must already
    ''' hold the partnerships from ParseSource, with their Practice Manager RefNo in RefNo. It
    ''' returns the new table, and any failure is rethrown.
    ''' </summary>
    Private Function CreatePartnerLinks(ByVal iCurrentPMClientCount As Long, ByVal iMaxNumber As Long, ByRef dtResults As DataTable) As DataTable

        Dim sSQL As String = String.Empty
        Dim sSQL2 As String = String.Empty
        Dim sSQL3 As String = String.Empty
        Dim sSQl4 As String = String.Empty
        Dim sBName As String = String.Empty

        Dim dtBPartners As DataTable = Nothing
        Dim x As DataTable = Nothing

        Dim dtOutput As DataTable = New DataTable
        Dim dtTaxClientList As DataTable = Nothing
        Dim dtPMClientList As DataTable = Nothing
        Dim drNewRow As DataRow, drPerson As DataRow
        Dim drOfficerRow As DataRow = Nothing
        Dim iMatchVal As Long = 0
        Dim bPartnerInResults As Boolean = False

        Dim dbLoc As LanviriaDatabase = LanviriaDatabase.TAX

        '----------------------------------------------------------------------
        ' Generate a query returning the latest year (MaxiumYear) as MYear 
        ' from Persons on TAX for all partners.
        '----------------------------------------------------------------------
        sSQL3 = "SELECT RepID, Max(TaxYear) AS MYear FROM [Persons] WHERE [PARTNER] <> 0 GROUP BY RepID"
        '----------------------------------------------------------------------

        Try

            ' The Practice Manager client list and the officer list, both read in full once
            ' through Dac and then searched in memory for each partner.
            sSQL = "SELECT * FROM [ClientStore]"
            sSQL2 = "SELECT * FROM CVOfficers"

            ' Implement Field mapping.
            Dim dtColl As DataColumnCollection = dtOutput.Columns
            ' These columns give the output table the same names the later import expects.
            dtColl.Add("CreateForOfficer", GetType(Long))
            dtColl.Add("CompanyRepID", GetType(String))
            dtColl.Add("CompanyID", GetType(Long))
            dtColl.Add("OfficerRefNo", GetType(Long))
            dtColl.Add("RefNo", GetType(Long))
            dtColl.Add("ClientNo", GetType(Long))
            dtColl.Add("GUIDTAX", GetType(String))
            dtColl.Add("OfficerTypeID", GetType(Long))
            dtColl.Add("Name", GetType(String))
            dtColl.Add("Title", GetType(String))
            dtColl.Add("Forename", GetType(String))
            dtColl.Add("Surname", GetType(String))
            dtColl.Add("DateOfBirth", GetType(Date))
            dtColl.Add("Gender", GetType(String))
            dtColl.Add("ClientID", GetType(String))
            dtColl.Add("UTR", GetType(String))
            dtColl.Add("Type", GetType(String))
            dtColl.Add("1Address1", GetType(String))
            dtColl.Add("1Address2", GetType(String))
            dtColl.Add("1Address3", GetType(String))
            dtColl.Add("1Address4", GetType(String))
            dtColl.Add("1Postcode", GetType(String))
            dtColl.Add("Invisible", GetType(Boolean))
            dtColl.Add("BName", GetType(String))

            ' One row per partnership RepID, with its latest tax year, from the Tax Persons table.
            dtBPartners = clsClientM.ExecuteTable2(clsClientM.TAXConnectionString, sSQL3, dbLoc, Nothing)
            dtTaxClientList = Dac.ExecDataTable(sSQL)
            dtPMClientList = Dac.ExecDataTable(sSQL2)

            ' A table with no rows skips the loop, and the result is then an empty table that
            ' still has every column.
            For Each drPerson In dtBPartners.Rows

                ' A zero MYear falls back to the current Tax version, and the same fallback is
                ' applied when extra details are read below.
                sSQl4 = String.Format("SELECT * FROM [Partners] WHERE [RepID] = '{0}' AND [YEAR] = {1}",
                                     EscapeSingleQuotes(NzString(drPerson("RepID"), "")),
                                     IIf(drPerson("MYEAR") = 0, clsClientM.TAXVersion, drPerson("MYEAR")))

                ' Get the partners of the partnership.
                x = clsClientM.ExecuteTable2(clsClientM.TAXConnectionString, sSQl4, dbLoc, Nothing)

                ' The partnership may have partners or not.
                ' Test that: a) table has rows; b) each partner exists in the client store and the pm officer table.
                If x IsNot Nothing AndAlso x.Rows.Count() > 0 Then

                    ' Each partner gives one output row, including a partner seen in an earlier
                    ' partnership; only the CreateForOfficer value differs.
                    For Each pRow As DataRow In x.Rows

                        ' NewRow does not add the row to the table, so the check for earlier rows
                        ' below does not see this partner's own row.
                        drNewRow = dtOutput.NewRow()

                        drNewRow("CompanyRepID") = drPerson("RepID")
                        ' Finds the partnership's row in dtResults by GUIDTAX and takes its RefNo,
                        ' which is 0 for a partnership not yet in Practice Manager.
                        drNewRow("CompanyID") = CLng(ExistsInSource(dtResults, String.Format("GUIDTAX = '{0}'", drPerson("REPID")), "RefNo"))
                        drNewRow("OfficerTypeID") = 6
                        drNewRow("Name") = NzString(pRow("frmName"), "").Trim()
                        drNewRow("Title") = NzString(pRow("Title"), "").Trim()
                        drNewRow("Forename") = NzString(pRow("First"), "").Trim()
                        drNewRow("Surname") = NzString(pRow("Last"), "").Trim()
                        drNewRow("1Address1") = NzString(pRow("AD1"), "")
                        drNewRow("1Address2") = NzString(pRow("AD2"), "")
                        drNewRow("1Address3") = NzString(pRow("AD3"), "")
                        drNewRow("1Address4") = NzString(pRow("AD4"), "")
                        drNewRow("1Postcode") = NzString(pRow("PCODE"), "")
                        drNewRow("GUIDTAX") = NzString(pRow("PART_REPID"), "")

                        ' Date of birth, gender, client ID and UTR come from the partner's person
                        ' record for the same year used for the partners query.
                        drOfficerRow = GetPersonExtraDetail(pRow("PART_REPID"), IIf(drPerson("MYear") = 0, clsClientM.TAXVersion, drPerson("MYEAR")))

                        If drOfficerRow IsNot Nothing Then
                            drNewRow("DateOfBirth") = NzDate(drOfficerRow("DOB"), New Date)

                            If NzBoolean(drOfficerRow("Female"), False) = True Then
                                drNewRow("Gender") = "Female"
                            Else
                                drNewRow("Gender") = "Male"
                            End If

                            drNewRow("ClientID") = NzString(drOfficerRow("REP_REF"), "")
                            drNewRow("UTR") = NzString(drOfficerRow("UTR"), "")
                        Else
                            drNewRow("Gender") = String.Empty
                            drNewRow("ClientID") = String.Empty
                            drNewRow("UTR") = String.Empty
                        End If

                        ' At this point ascertain if officer is already in table. 
                        iMatchVal = PartnerRowOccursInDatatable(pRow, dtTaxClientList)
                        ' True when an earlier partner row in this same output already represents
                        ' this person, so the officer client is not created twice.
                        bPartnerInResults = PartnerRowOccursInResultsDatatable(pRow, dtOutput)

                        ' Create officer or only link
                        If iMatchVal = 0 Then

                            ' No match found - Need to create the Officer AND LINK.
                            If bPartnerInResults = False Then
                                ' create officer
                                drNewRow("OfficerRefNo") = 0
                                ' All three keys stay 0 until the officer client is created.
                                drNewRow("RefNo") = 0 ' officer refno
                                drNewRow("ClientNo") = 0 ' 0 or company refno when an appointment is made
                                ' Unknown to Practice Manager and not seen before in this run, so
                                ' both the officer client and the link are created.
                                drNewRow("CreateForOfficer") = iImportable.CreateForOfficer.Both
                                sBName = String.Empty
                            Else
                                drNewRow("OfficerRefNo") = 0
                                drNewRow("RefNo") = 0 ' officer refno
                                drNewRow("ClientNo") = 0 ' 0 or company refno when an appointment is made
                                ' Already queued for creation by an earlier row, so only the link
                                ' to this partnership is added.
                                drNewRow("CreateForOfficer") = iImportable.CreateForOfficer.Officer
                                sBName = String.Empty
                            End If

                        Else

                            ' For a partner already in the client store, the business name is
                            ' looked up by the matched RefNo and the partnership's year.
                            sBName = GetSoleTraderNameFromSelfEmploymentPages(iMatchVal, IIf(NzLong(drPerson("MYear"), 0) = 0, clsClientM.TAXVersion, NzLong(drPerson("MYear"), 0)))
                            ' Client already exists, so the officer may not have to be created.
                            ' Check whether the officer is already linked to the company.

                            Dim iOfficerMatch As Long = OfficerKeysOccurInDatatable(drNewRow("CompanyID"), iMatchVal, dtPMClientList)

                            ' The matched client RefNo fills all three key columns.
                            drNewRow("OfficerRefNo") = iMatchVal
                            drNewRow("RefNo") = iMatchVal
                            drNewRow("ClientNo") = iMatchVal ' officer refno

                            ' No officer row in CVOfficers joins this company and this client, so
                            ' only the link is created; otherwise nothing is created.
                            If iOfficerMatch = 0 Then
                                drNewRow("CreateForOfficer") = iImportable.CreateForOfficer.Officer
                            Else
                                drNewRow("CreateForOfficer") = iImportable.CreateForOfficer.None
                            End If

                        End If

                        ' A partner with a business name is typed Sole Trader, and one without is
                        ' typed Individual, the same rule ParseSource uses for sa100.
                        If String.IsNullOrEmpty(sBName) = False Then
                            drNewRow("BName") = sBName
                            drNewRow("Type") = "Sole Trader"
                        Else
                            drNewRow("BName") = String.Empty
                            drNewRow("Type") = "Individual"
                        End If

                        ' From here on, the row counts for PartnerRowOccursInResultsDatatable
                        ' checks on later partners.
                        dtOutput.Rows.Add(drNewRow)
                        Application.DoEvents()

                    Next

                End If

            Next

        Catch ex As Exception
            ' The caller never receives a half-built table, because the exception is rethrown
            ' after this.
            dtOutput = Nothing
            Throw

        End Try

        Return dtOutput

    End Function


    End Class
