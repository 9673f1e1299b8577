' Turns tax-system person rows into import rows for the practice manager (PM) and decides, for
' each row, whether to create a client, a service, both or nothing. ParseSource reads the source
' table once. It matches each person against PM clients and services, and against rows it has
' already queued in dtResults. It then fills in names, the period and an address taken from the
' person's year table by GetAddressInfo. CreatePartnerLinks reads partnerships and their partners
' from the tax database and builds a separate table of officer rows that point back to the RefNo
' that ParseSource stored in dtResults, so its CompanyID values are only meaningful after
' ParseSource has run. All lookups build DataTable filter strings for ExistsInSource, and every
' Catch rethrows, so failures reach the caller as exceptions rather than as a False or zero
' result.
Imports ClientManager_BLL.clsImportLog
Imports ClientManager_BLL.clsImportLogs
Imports DocumentFormat.OpenXml.Spreadsheet
Imports Janus.Windows
Imports System.Windows.Forms
Imports DAC_DAL

Partial Public Class clsProgramTAX
    Inherits absProgram
    Implements iImportable

#Region "Private Methods"

    ''' <summary>
    ''' Adds one row to dtResults for each source person not flagged PARTCREATE, raising
    ''' ReportStatus progress events along the way. dtMaxYears must supply RepID and MYear,
    ''' dtPMClients the GUID, UTR and Refno columns, and dtResults every column written below.
    ''' Returns True after the loop completes, or False when the source table is Nothing or empty.
    ''' </summary>
    Private Function ParseSource(ByVal sAssessment As String, _
                                  ByRef dtTSource As DataTable, _
                                  ByRef dtMaxYears As DataTable, _
                                  ByRef dtPMClients As DataTable, _
                                  ByRef dtPMServices As DataTable, _
                                  ByRef dtResults As DataTable, _
                                  ByVal iCurrentPMClientCount As Long, _
                                  ByVal iMaxNumber As Long) As Boolean

        Dim blnSuccess As Boolean = False

        Try

            ' With no source rows nothing is added and no progress event is raised, not even the
            ' start message.
            If dtTSource IsNot Nothing AndAlso dtTSource.Rows.Count > 0 Then

                Dim drNewRow As DataRow = Nothing
                Dim iPMRefNo As Long = 0
                Dim sPersonTable As String = String.Empty
                Dim sBName As String = String.Empty
                Dim iMaxTaxYear As Long = 0
                Dim iCurrentTaxYear As Long = 0
                Dim sPrevRepID As String = String.Empty
                Dim iTAXVersion As Long = 0

                Dim sGUIDName As String = String.Empty
                Dim iCount As Long = 0

                'progress variables
                Const iProgressMessageIncrement As Long = 50
                ' Progress is scaled to 50 reports for the read phase, and the final "Read
                ' Complete." report also sends 50.
                Const iProgressOverallIncrement As Long = 50
                Dim iCurrentStep As Long = 1
                Dim iIncrementStep As Long = 0
                Dim iNumIterations As Long = 0
                Dim iIncrementFactor As Long = 1

                'report start
                '------------
                RaiseEvent ReportStatus("Reading Data...", 0)
                '---------------

                Select Case sAssessment.ToLower

                    ' sa100 and sa800 share the tax version and the GUIDTAX column. Every other
                    ' assessment is treated as a trust and uses the trusts version and GUIDTRUSTS.
                    Case "sa100"
                        sPersonTable = "Individual"
                        iTAXVersion = clsClientM.TAXVersion
                        sGUIDName = "GUIDTAX"
                    Case "sa800"
                        sPersonTable = "Partnership"
                        iTAXVersion = clsClientM.TAXVersion
                        sGUIDName = "GUIDTAX"
                    Case Else
                        sPersonTable = "Trust"
                        iTAXVersion = clsClientM.TRUSTSVersion
                        sGUIDName = "GUIDTRUSTS"

                End Select

                ' Each source row counts as one iteration, including the PARTCREATE rows that the
                ' loop skips.
                iNumIterations = dtTSource.Rows.Count

                'determine progress increment steps...
                '-------------------------------------
                If iNumIterations >= iProgressOverallIncrement Then

                    ' With many rows, one progress event fires every iIncrementStep rows. For
                    ' example, 120 rows gives 120 / 50 = 2.4, rounded up to 3, so events fire at
                    ' counts 3, 6 … 120 and report 1 to 40, followed by the final 50.
                    iIncrementStep = Math.Ceiling(iNumIterations / iProgressOverallIncrement * iIncrementFactor)

                ElseIf iNumIterations > 0 Then

                    iIncrementStep = 1
                    ' With fewer than 50 rows, every row raises an event and each event advances
                    ' by the factor. For example, 8 rows gives Floor(50 / 8) = 6, so the reports
                    ' are 6, 12 … 48, followed by the final 50.
                    iIncrementFactor = Math.Floor(iProgressOverallIncrement / iNumIterations)

                End If
                '-------------------------------------

                For Each drPerson As DataRow In dtTSource.Rows

                    ' Lets the form process pending messages so the progress events can repaint
                    ' during a long read.
                    Application.DoEvents()

                    'only add rows for persons that the practice manager did not create itself (PARTCREATE)
                    If Not NzBoolean(drPerson("PARTCREATE"), False) Then

                        ' The new row is only added to dtResults at the end of this block, so
                        ' lookups into dtResults during this iteration see earlier persons only.
                        drNewRow = dtResults.NewRow

                        ' The max year, business name and PM refno are recalculated only when
                        ' RepID changes from the previous row. Rows sharing a RepID therefore
                        ' reuse those values when they are adjacent, and repeat the lookups when
                        ' they are not.
                        If sPrevRepID <> NzString(drPerson("RepID"), "") Then

                            sPrevRepID = NzString(drPerson("RepID"), "")
                            'reset business name
                            sBName = String.Empty
                            ' Quotes inside the RepID are escaped so the DataTable filter
                            ' expression stays valid.
                            iMaxTaxYear = ExistsInSource(dtMaxYears, "RepID = '" & EscapeSingleQuotes(drPerson("RepID")) & "'", "MYear")

                            ' The max year is never allowed to fall below the current version. For
                            ' example, MYear 2019 with version 2021 becomes 2021, while MYear 2022
                            ' stays 2022.
                            If iMaxTaxYear = 0 OrElse iMaxTaxYear < iTAXVersion Then
                                iMaxTaxYear = iTAXVersion
                            End If

                            ' A non-zero result is the PM client refno, found by GUID or, failing
                            ' that, by UTR. It is kept for every following row of the same RepID.
                            iPMRefNo = RowOccursInDatatable(sAssessment, drPerson, dtPMClients)

                        End If

                        ' A row with no tax year is treated as belonging to the current version.
                        iCurrentTaxYear = NzLong(drPerson("TaxYear"), 0)

                        If iCurrentTaxYear = 0 Then
                            iCurrentTaxYear = iTAXVersion
                        End If

                        ' The client is not in PM, so the remaining question is whether an earlier
                        ' row of this batch has already queued it.
                        If iPMRefNo = 0 Then
                            'Client not in PM.. so must add client... then check if services exist in PM...
                            '= Both
                            'vs
                            'Client in PM but no Service
                            '= Service
                            Dim sRefNo As String = RowOccursInResults(sAssessment, drPerson, dtResults)

                            ' Nothing is queued for this person yet, so both the client and the
                            ' service must be created, keyed by the person's own RepID.
                            If String.IsNullOrEmpty(sRefNo) Then

                                drNewRow.Item("CopyWhat") = iImportable.CopyWhat.Both
                                drNewRow.Item(sGUIDName) = NzString(drPerson("RepID"), "")

                            Else

                                'client is in PM but need to check to see if there is a service...
                                If Not ServiceOccursInResults(dtResults, iCurrentTaxYear, sGUIDName, sRefNo) Then

                                    ' The client is already queued by an earlier row, so only this
                                    ' year's service is needed. It is keyed by the GUID already
                                    ' stored for that client rather than by this row's RepID.
                                    drNewRow.Item("CopyWhat") = iImportable.CopyWhat.Service
                                    drNewRow.Item(sGUIDName) = sRefNo 'add this so that tax jobs can be linked to the client added by this batch

                                    ' The queued GUID differs from this RepID when the earlier
                                    ' match was made by UTR. The person's RefNo is then re-pointed
                                    ' so later source lookups resolve to the queued client.
                                    If sRefNo <> NzString(drPerson("RepID"), "") Then
                                        '-------------------------------------
                                        'Don't remove client at this point.  Keep as is until service checks out.
                                        'Allow for more than one service to exist against the same client 
                                        'in the same PM database.
                                        '-------------------------------------
                                        'make sure we change the user's current refno to the firm refno to match
                                        'the PM client so that when the user's RefNo is looked up in the source
                                        'it will match with the PM client

                                        ReflectNewToCurrent_RepID(sAssessment, drPerson("RefNo"), drPerson("RepID"), sRefNo)
                                    End If

                                Else
                                    'Service exists in PM,... no need to generate
                                    drNewRow.Item("CopyWhat") = iImportable.CopyWhat.None
                                End If

                            End If

                        Else
                            'need to check for service
                            If ServiceInPM(dtPMServices, sAssessment, iCurrentTaxYear.ToString, iPMRefNo) = 0 Then
                                ' ServiceInPM returns 0 when PM has no service for this
                                ' assessment, client and year, so only the service is needed.
                                drNewRow.Item("CopyWhat") = iImportable.CopyWhat.Service
                            Else
                                drNewRow.Item("CopyWhat") = iImportable.CopyWhat.None
                            End If

                            ' Existing PM clients are always keyed by their own RepID, whatever
                            ' the service outcome.
                            drNewRow.Item(sGUIDName) = NzString(drPerson("RepID"), "")

                        End If

                        Select Case sAssessment.ToLower

                            ' Only individuals get a business name and a gender. Every other
                            ' assessment stores an empty gender and business name.
                            Case "sa100"

                                'individuals can have business names
                                'determine business name according to latest Self_Employment pages...
                                '---------------------------------------------------
                                sBName = GetSoleTraderNameFromSelfEmploymentPages(drPerson("RefNo"), iCurrentTaxYear)

                                ' A business name found in the self-employment pages for this year
                                ' turns the individual into a sole trader. Because sPersonTable is
                                ' reassigned for every sa100 row, one person's type does not carry
                                ' over to the next.
                                If Not String.IsNullOrEmpty(sBName) Then
                                    sPersonTable = "Sole Trader"
                                Else
                                    sPersonTable = "Individual"
                                End If
                                '---------------------------------------------------

                                If Not NzBoolean(drPerson("Female"), False) Then
                                    ' A missing Female flag is read as False, so unknown gender
                                    ' defaults to Male.
                                    drNewRow.Item("Gender") = "Male"
                                Else
                                    drNewRow.Item("Gender") = "Female"
                                End If

                            ' For sa800 and trusts, sPersonTable keeps the value chosen before the
                            ' loop.
                            Case Else
                                drNewRow.Item("Gender") = String.Empty
                                sBName = String.Empty

                        End Select

                        ' RefNo is 0 for clients not yet in PM. CreatePartnerLinks later reads
                        ' this value as the partnership's CompanyID.
                        drNewRow.Item("RefNo") = iPMRefNo 'if RefNo is not 0 then it implies that the client already exists in the PM
                        drNewRow.Item("BName") = sBName
                        drNewRow.Item("Name") = NzString(drPerson("NAME"), "")
                        ' A missing title defaults to Mr.
                        drNewRow.Item("Title") = NzString(drPerson("Title"), "Mr")
                        drNewRow.Item("Forename") = NzString(drPerson("Firstname"), "")
                        drNewRow.Item("Surname") = NzString(drPerson("Lastname"), "")
                        ' Date.MinValue marks an unknown birth date because the column is not
                        ' allowed to hold a null.
                        drNewRow.Item("DateOfBirth") = NzDate(drPerson("DOB"), Date.MinValue) 'dont make nullable
                        drNewRow.Item("TYPE") = sPersonTable 'sole trader, partnership, trust
                        drNewRow.Item("ClientID") = NzString(drPerson("REP_REF"), "")
                        drNewRow.Item("UTR") = NzString(drPerson("UTR"), "")
                        drNewRow.Item("PeriodVal") = iCurrentTaxYear
                        drNewRow.Item("Period") = iCurrentTaxYear.ToString
                        ' Deadlines are added only for the latest or current year. For example,
                        ' with version 2021 and max year 2022, rows for 2022 and 2021 get True and
                        ' a row for 2020 gets False.
                        drNewRow.Item("AddDeadlines") = (iCurrentTaxYear = iMaxTaxYear OrElse iCurrentTaxYear = iTAXVersion)

                        'keep the original ids
                        drNewRow.Item("TaxGUID") = drPerson("REPID")
                        ' The tax-side RepID and RefNo are kept unchanged even when the GUID
                        ' column was re-pointed to another client, so the import can still trace
                        ' back to the source person.
                        drNewRow.Item("TaxRefNo") = drPerson("RefNo")

                        'add other info that would be required to import...
                        'i.e., current address...
                        '------------------------------------------------
                        Dim drAdd As DataRow = GetAddressInfo(sAssessment, drPerson, dtMaxYears)

                        ' When no address row is found, the address fields are written as empty
                        ' strings rather than left null.
                        If drAdd IsNot Nothing Then

                            drNewRow.Item("1Address1") = NzString(drAdd("A1"), "")
                            drNewRow.Item("1Address2") = NzString(drAdd("A2"), "")
                            drNewRow.Item("1Address3") = NzString(drAdd("A3"), "")
                            drNewRow.Item("1Address4") = NzString(drAdd("A4"), "")
                            drNewRow.Item("1Postcode") = NzString(drAdd("P1"), "")

                            ' The NINO comes from the person row for sa900, because the trust
                            ' address query does not select a NINO column. For sa800 the query
                            ' returns an empty NINO.
                            If sAssessment.ToLower = "sa900" Then
                                drNewRow.Item("NINO") = NzString(drPerson("NINO"), "")
                            Else
                                drNewRow.Item("NINO") = NzString(drAdd("NINO"), "")
                            End If

                        Else

                            drNewRow.Item("1Address1") = String.Empty
                            drNewRow.Item("1Address2") = String.Empty
                            drNewRow.Item("1Address3") = String.Empty
                            drNewRow.Item("1Address4") = String.Empty
                            drNewRow.Item("1Postcode") = String.Empty

                            ' Without an address row, trusts still take the NINO from the person
                            ' row, while the other assessments leave it empty.
                            If sAssessment.ToLower = "sa900" Then
                                drNewRow.Item("NINO") = NzString(drPerson("NINO"), "")
                            Else
                                drNewRow.Item("NINO") = String.Empty
                            End If
                        End If

                        ' Adding the row here makes it visible to RowOccursInResults and
                        ' ServiceOccursInResults for the persons that follow.
                        dtResults.Rows.Add(drNewRow)

                    End If

                    ' Every source row is counted, including the skipped PARTCREATE rows, so
                    ' progress tracks rows read rather than rows added. The step test below needs
                    ' iCount to rise by exactly one per row or it misses its exact-equality hits.
                    iCount += 1

                    'only raise event once each increment step of records has been read...
                    If iIncrementStep * iCurrentStep = iCount Then

                        'report on progress
                        '-------------------
                        RaiseEvent ReportStatus("", iCurrentStep * iIncrementFactor)
                        '-------------------
                        iCurrentStep += 1
                    End If

                Next

                'report back that we have finished
                RaiseEvent ReportStatus("Read Complete.", iProgressMessageIncrement)

                ' This is reached only after every row has been processed. Any exception leaves
                ' the loop through the rethrow below.
                blnSuccess = True

            End If

        Catch ex As Exception
            ' The assignment has no effect on the caller, because the rethrow means nothing is
            ' returned.
            blnSuccess = False
            Throw
        End Try

        Return blnSuccess

    End Function

    'CHECKED
    Private Function RowOccursInDatatable(ByVal sAssessment As String, ByRef dtRow As DataRow, ByRef dtSource As DataTable) As Long

        ' Returns the PM client refno that matches the person, or 0 when no lookup succeeds or the
        ' inputs are missing.
        Dim iRefno As Long = 0
        Dim sGUIDTax As String = String.Empty

        Try
            If dtRow IsNot Nothing AndAlso dtSource IsNot Nothing AndAlso dtSource.Rows.Count > 0 Then

                ' Only sa900 looks in GUIDTRUSTS. sa800 and every other value look in GUIDTAX.
                Select Case sAssessment.ToLower

                    Case "sa900"
                        sGUIDTax = "GUIDTRUSTS"
                    Case "sa800"
                        sGUIDTax = "GUIDTAX"
                    Case Else
                        sGUIDTax = "GUIDTAX"

                End Select

                ' A null RepID reads as "N/A" and skips the GUID lookup, leaving the match to the
                ' UTR fallback.
                If NzString(dtRow("RepID"), "N/A") <> "N/A" Then
                    iRefno = ExistsInSource(dtSource, sGUIDTax & " = '" & EscapeSingleQuotes(NzString(dtRow("RepID"), "")) & "'", "Refno")
                End If

                If iRefno = 0 Then
                    '------------------------------------
                    'client may exist beneath a different GUID in PM but would still have the same UTR
                    If Not String.IsNullOrEmpty(NzString(dtRow("UTR"), "")) Then
                        ' The fallback lets a client stored in PM under a different GUID still
                        ' match when it has the same UTR.
                        iRefno = ExistsInSource(dtSource, "UTR = '" & EscapeSingleQuotes(dtRow("UTR")) & "'", "RefNo")
                    End If
                    '------------------------------------

                End If

            End If

        Catch ex As Exception
            iRefno = 0
            Throw
        End Try

        Return iRefno

    End Function

    'CHECKED
    Private Function RowOccursInResults(ByVal sAssessment As String, ByRef dtRow As DataRow, ByRef dtSource As DataTable) As String

        ' Works like RowOccursInDatatable but searches the rows already queued in dtResults and
        ' returns the queued GUID column value instead of a refno.
        Dim sRefNo As String = String.Empty
        Dim sGUIDTax As String = String.Empty

        Try
            If dtRow IsNot Nothing AndAlso dtSource IsNot Nothing AndAlso dtSource.Rows.Count > 0 Then

                Select Case sAssessment.ToLower

                    Case "sa900"
                        sGUIDTax = "GUIDTRUSTS"
                    Case "sa800"
                        sGUIDTax = "GUIDTAX"
                    Case Else
                        sGUIDTax = "GUIDTAX"

                End Select

                If NzString(dtRow("RepID"), "N/A") <> "N/A" Then
                    ' The value returned is the queued row's GUID, which may differ from this
                    ' RepID when that row itself was keyed from another client.
                    sRefNo = ExistsInSource(dtSource, sGUIDTax & " = '" & EscapeSingleQuotes(dtRow("RepID")) & "'", sGUIDTax)
                End If

                If sRefNo Is Nothing OrElse sRefNo.Length = 0 Then
                    '------------------------------------
                    'client may exist beneath a different GUID in PM but would still have the same UTR
                    If Not String.IsNullOrEmpty(NzString(dtRow("UTR"), "")) Then
                        ' The UTR fallback is what lets ParseSource link a person to a client
                        ' queued earlier under another RepID.
                        sRefNo = ExistsInSource(dtSource, "UTR = '" & EscapeSingleQuotes(dtRow("UTR")) & "'", sGUIDTax)
                    End If
                End If

            End If

            ' Callers test the result with String.IsNullOrEmpty, so a Nothing from the lookup is
            ' normalised to an empty string.
            If sRefNo Is Nothing Then sRefNo = String.Empty

        Catch ex As Exception
            sRefNo = String.Empty
            Throw
        End Try

        Return sRefNo

    End Function

    'CHECKED
    Private Function ServiceInPM(ByVal dtServiceSource As DataTable, ByVal sAssessment As String, ByRef sPeriod As String, ByRef PMRefno As Long) As Long

        ' Returns the Refno of the PM service row matching the assessment name, PM client number
        ' and year, or 0 when the inputs are empty.
        Dim iRefno As Long = 0

        Try

            If Not String.IsNullOrEmpty(sPeriod) AndAlso dtServiceSource IsNot Nothing AndAlso dtServiceSource.Rows.Count > 0 Then

                ' YEAR is compared as text and ClientNo as a number. For example, sa100, client 42
                ' and year 2021 produce ServiceName = 'sa100' AND ClientNo = 42 AND YEAR = '2021'.
                iRefno = ExistsInSource(dtServiceSource, "ServiceName = '" & sAssessment & "' AND ClientNo = " & PMRefno.ToString & " AND YEAR = '" & sPeriod & "'", "Refno")

            End If

        Catch ex As Exception
            iRefno = 0
            Throw
        End Try

        Return iRefno

    End Function

    'CHECKED
    Private Function ServiceOccursInResults(ByRef dtSource As DataTable, _
                                             ByVal iTaxYear As Long, _
                                             ByVal sGUIDName As String, _
                                             ByVal sGUID As String) As Boolean

        ' Reports whether dtResults already holds a row for the given GUID and numeric period.
        Dim sGUIDExists As String = String.Empty
        Dim sFilter As String = String.Empty

        Try
            ' A zero year, a missing table or an empty GUID name or value returns False without a
            ' lookup.
            If iTaxYear <> 0 AndAlso dtSource IsNot Nothing AndAlso Not String.IsNullOrEmpty(sGUIDName) AndAlso Not String.IsNullOrEmpty(sGUID) Then

                ' For example, GUIDTAX, ABC and 2021 produce GUIDTAX = 'ABC' AND PeriodVal = 2021,
                ' matching the PeriodVal that ParseSource writes.
                sFilter = String.Format("{0} = '{1}' AND PeriodVal = {2}", sGUIDName, sGUID, iTaxYear)

                sGUIDExists = ExistsInSource(dtSource, sFilter, sGUIDName)

            End If

        Catch ex As Exception
            sGUIDExists = String.Empty
            Throw
        End Try

        Return Not String.IsNullOrEmpty(sGUIDExists)

    End Function

    'CHECKED
    Private Function GetAddressInfo(ByVal sAssessment As String, _
                                     ByRef drRow As DataRow, _
                                     ByRef dtMaxYears As DataTable) As DataRow

        ' Returns the first address row for the person from the year table of their assessment, or
        ' Nothing when the person has no RepID, no RefNo, or no row in that table.
        Dim drAdd As DataRow = Nothing
        Dim dtAdd As DataTable

        Dim iMaxYear As Long = 0
        Dim iRefNo As Long = 0

        Dim sSelect As String
        Dim sRepId As String = String.Empty
        Dim sTable As String = String.Empty

        Try

            If drRow IsNot Nothing Then

                Dim iTaxVersion As Long
                Dim sConnectionString As String
                Dim selectDBType As LanviriaDatabase

                Select Case sAssessment.ToLower

                    Case "sa100"

                        iTaxVersion = clsClientM.TAXVersion
                        sConnectionString = clsClientM.TAXConnectionString
                        selectDBType = LanviriaDatabase.TAX
                        sTable = "_TRN1_"

                        ' The table name fills {0} and the person's RefNo fills {1} once the year
                        ' is known.
                        sSelect = "SELECT [NINO],[UTR],[AD1] AS A1,[AD2] AS A2,[AD3] AS A3,[AD4] AS A4,[AD5] AS P1" & _
                                " FROM [{0}] WHERE PERSONNO = {1}"


                    Case "sa800"

                        iTaxVersion = clsClientM.TAXVersion
                        sConnectionString = clsClientM.TAXConnectionString
                        selectDBType = LanviriaDatabase.TAX
                        sTable = "TR1_"

                        ' Partnerships return empty NINO and UTR so that readers of those columns
                        ' get a blank value.
                        sSelect = "SELECT '' AS [NINO],'' AS [UTR],[ISS_AD1] AS A1,[ISS_AD2] AS A2,[ISS_AD3] AS A3,[ISS_AD4] AS A4,[ISS_PCODE] AS P1" & _
                                " FROM [{0}] WHERE PERSONNO = {1}"

                    Case Else

                        iTaxVersion = clsClientM.TRUSTSVersion
                        sConnectionString = clsClientM.TRUSTSConnectionString
                        selectDBType = LanviriaDatabase.TRUSTS
                        sTable = "_TTRN1_"

                        ' The trust query returns no NINO column, which is why ParseSource reads a
                        ' trust's NINO from the person row instead.
                        sSelect = "SELECT [UTR],[AD1] AS A1,[AD2]AS A2,[AD3] AS A3,[AD4]AS A4,[AD5]AS P1" & _
                        " FROM [{0}] WHERE PERSONNO = {1}"


                End Select

                sRepId = NzString(drRow("RepID"), "")

                If Not String.IsNullOrEmpty(sRepId) Then

                    'get max year from persons to see if client is current or has been archived...
                    'we need this for transferrring the address info.
                    '---------------------------
                    iMaxYear = ExistsInSource(dtMaxYears, "RepID = '" & sRepId & "'", "MYear")

                    ' The year is capped at the current version, the opposite of ParseSource,
                    ' which raises it to the version.
                    If iMaxYear > iTaxVersion Then
                        iMaxYear = iTaxVersion
                    End If

                    ' The year is appended to the table prefix. For example, _TRN1_ with MYear
                    ' 2019 and version 2021 gives _TRN1_2019, MYear 2023 is capped to give
                    ' _TRN1_2021, and no MYear falls back to _TRN1_2021.
                    If iMaxYear <> 0 Then
                        sTable &= iMaxYear.ToString
                    Else
                        sTable &= iTaxVersion.ToString
                    End If
                    '---------------------------

                    iRefNo = NzLong(drRow("RefNo"), 0)

                    ' Without a RefNo there is no PERSONNO to filter on, so no query runs and
                    ' Nothing is returned.
                    If iRefNo <> 0 Then

                        sSelect = String.Format(sSelect, sTable, iRefNo)

                        dtAdd = clsClientM.ExecuteTable2(sConnectionString, sSelect, selectDBType, Nothing)

                        If dtAdd IsNot Nothing AndAlso dtAdd.Rows.Count > 0 Then
                            ' Only the first matching row is used.
                            drAdd = dtAdd(0)
                        End If

                    End If

                End If

            End If

        Catch ex As Exception
            drAdd = Nothing
            Throw
        End Try

        Return drAdd

    End Function

    ''' <summary>
    ''' Builds a table with one officer row for each partner of each partnership in its latest tax
    ''' year. Each row is linked to the partnership's RefNo from dtResults and flagged with what the
    ''' import must create for that officer.
    ''' </summary>
    Private Function CreatePartnerLinks(ByVal iCurrentPMClientCount As Long, _
                                         ByVal iMaxNumber As Long, _
                                         ByRef dtResults As DataTable) As DataTable

        ' Stored as OfficerTypeID on every officer row built here.
        Const iOfficerTypeID As Long = 6

        Dim sSQL As String = String.Empty
        Dim sSQL1 As String = String.Empty
        Dim sSQL2 As String = String.Empty
        Dim sSQL3 As String = String.Empty
        Dim sSQL4 As String = String.Empty

        Dim DtPartners As DataTable = Nothing
        Dim DtClientExisting As DataTable = Nothing
        Dim DtCompanies As DataTable = New DataTable()

        Dim DTClientStore As DataTable = Nothing
        Dim DTCVOfficers As DataTable = Nothing

        Dim drPartner, drNewRow As DataRow
        Dim iOfficerRefNo As Long = 0

        Dim sBName As String = String.Empty
        Dim bCessationExistsInResults As Boolean = False
        Dim eDBType As LanviriaDatabase = LanviriaDatabase.TAX

        Try

            ' Returns one row for each partnership RepID with its latest tax year. That year picks
            ' which Partners rows are read.
            sSQL2 = "SELECT RepID, Max(TaxYear) AS MYear FROM [Persons] WHERE [PARTNER] <> 0 GROUP BY RepID"

            sSQL3 = "SELECT * FROM [ClientStore]"
            sSQL4 = "SELECT * FROM CVOfficers"

            'Create table structure which will hold the partners or officers 
            '--------------------------------------------------------------- 
            With DtCompanies.Columns

                ' The schema is defined here because this table is filled by hand rather than from
                ' a query.
                .Add("CreateForOfficer", GetType(Long))
                .Add("CompanyRepID", GetType(String))
                .Add("CompanyID", GetType(Long)) 'copy from CompanyID of GUIDS of Partners. 
                .Add("OfficerRefNo", GetType(Long))
                .Add("RefNo", GetType(Long)) 'copy from CompanyID of GUIDS of Partners. 
                .Add("ClientNo", GetType(Long))
                .Add("GUIDTAX", GetType(String))
                .Add("OfficerTypeID", GetType(Long))
                .Add("Name", GetType(String)) 'partner name 
                .Add("Title", GetType(String)) 'partner title 
                .Add("Forename", GetType(String)) 'partner forename 
                .Add("Surname", GetType(String)) 'partner surname 
                .Add("DateOfBirth", GetType(Date)) 'participants date of birth
                .Add("Gender", GetType(String)) 'partner gender 
                .Add("ClientID", GetType(String)) 'partner REP_REF  or ClientID
                .Add("UTR", GetType(String)) 'partner UTR 
                .Add("Type", GetType(String)) 'Always Officer 
                '--------------------------------------------------------------- 
                'additonal fields should the client not exist on the latest year of the engagement... 
                .Add("1Address1", GetType(String))
                .Add("1Address2", GetType(String))
                .Add("1Address3", GetType(String))
                .Add("1Address4", GetType(String)) 'engagement postcode 
                .Add("1Postcode", GetType(String)) 'partner postcode 
                '---------------------------------------------------------------
                .Add("Invisible", GetType(Boolean))
                .Add("BName", GetType(String))

            End With

            'Create DataTable of all the tax records 
            '------------------------------------------ 
            DtClientExisting = clsClientM.ExecuteTable2(clsClientM.TAXConnectionString, sSQL2, eDBType, Nothing)
            ' The PM client and officer-link tables are loaded once and searched in memory for
            ' every partner.
            DTClientStore = Dac.ExecDataTable(sSQL3)
            DTCVOfficers = Dac.ExecDataTable(sSQL4)
            '------------------------------------------ 

            'Retrieving the partners and added in to the DtCompanies table 
            '------------------------------------------------------------- 
            For Each dr As DataRow In DtClientExisting.Rows

                ' A latest year of 0 falls back to the current tax version for the Partners query.
                sSQL1 = String.Format("SELECT * FROM [Partners] WHERE [RepID] = '{0}' AND [YEAR] = {1}", EscapeSingleQuotes(NzString(dr("RepID"), "")), IIf(dr("MYEAR") = 0, clsClientM.TAXVersion, dr("MYEAR")))
                DtPartners = clsClientM.ExecuteTable2(clsClientM.TAXConnectionString, sSQL1, eDBType, Nothing)

                If DtPartners IsNot Nothing AndAlso DtPartners.Rows.Count > 0 Then

                    For Each drPartner2 As DataRow In DtPartners.Rows

                        drNewRow = DtCompanies.NewRow

                        drNewRow.Item("CompanyRepID") = dr("RepID")
                        ' Reads the RefNo that ParseSource stored for the partnership, which is 0
                        ' when the partnership is not yet in PM.
                        drNewRow.Item("CompanyID") = CLng(ExistsInSource(dtResults, String.Format("GUIDTAX = '{0}'", dr("REPID")), "RefNo"))

                        drNewRow.Item("OfficerTypeID") = iOfficerTypeID
                        'This is always 6 
                        drNewRow.Item("Name") = NzString(drPartner2("frmName"), "").Trim
                        drNewRow.Item("Title") = NzString(drPartner2("Title"), "").Trim
                        drNewRow.Item("Forename") = NzString(drPartner2("First"), "").Trim
                        drNewRow.Item("Surname") = NzString(drPartner2("Last"), "").Trim
                        drNewRow.Item("1Address1") = NzString(drPartner2("AD1"), "")
                        drNewRow.Item("1Address2") = NzString(drPartner2("AD2"), "")
                        drNewRow.Item("1Address3") = NzString(drPartner2("AD3"), "")
                        drNewRow.Item("1Address4") = NzString(drPartner2("AD4"), "")
                        drNewRow.Item("1Postcode") = NzString(drPartner2("PCODE"), "")
                        drNewRow.Item("GUIDTAX") = NzString(drPartner2("PART_REPID"), "")

                        ' Birth date, gender, client reference and UTR come from the partner's own
                        ' person record for the same year.
                        drPartner = GetPersonExtraDetail(drPartner2("PART_REPID"), IIf(dr("MYear") = 0, clsClientM.TAXVersion, dr("MYEAR")))

                        If drPartner IsNot Nothing Then

                            ' A missing DOB is stored as Date.MinValue, as in ParseSource.
                            drNewRow.Item("DateOfBirth") = NzDate(drPartner("DOB"), Date.MinValue)

                            If NzBoolean(drPartner("Female"), False) Then
                                drNewRow.Item("Gender") = "Female"
                            Else
                                drNewRow.Item("Gender") = "Male"
                            End If

                            drNewRow.Item("ClientID") = NzString(drPartner("REP_REF"), "")
                            drNewRow.Item("UTR") = NzString(drPartner("UTR"), "")

                        Else
                            ' Without person details, DateOfBirth is left unset and the text
                            ' fields are blanked.
                            drNewRow.Item("Gender") = String.Empty
                            drNewRow.Item("ClientID") = String.Empty
                            drNewRow.Item("UTR") = String.Empty
                        End If

                        ' The partner is looked up among existing PM clients and among officer
                        ' rows already built in this call. The second check runs before the
                        ' current row is added, so it only sees earlier partners.
                        iOfficerRefNo = PartnerRowOccursInDatatable(drPartner2, DTClientStore)
                        bCessationExistsInResults = PartnerRowOccursInResultsDatatable(drPartner2, DtCompanies)

                        If iOfficerRefNo = 0 Then

                            ' A new partner seen for the first time needs both a client and an
                            ' officer link. When the same partner appears again under another
                            ' partnership, only the link is created. For example, a partner of two
                            ' partnerships gets Both on the first row and Officer on the second.
                            If Not bCessationExistsInResults Then
                                drNewRow.Item("OfficerRefNo") = 0
                                drNewRow.Item("RefNo") = 0
                                drNewRow.Item("ClientNo") = 0
                                drNewRow.Item("CreateForOfficer") = iImportable.CreateForOfficer.Both
                                sBName = String.Empty
                            Else
                                drNewRow.Item("OfficerRefNo") = 0
                                drNewRow.Item("RefNo") = 0
                                drNewRow.Item("ClientNo") = 0
                                drNewRow.Item("CreateForOfficer") = iImportable.CreateForOfficer.Officer
                                sBName = String.Empty
                            End If

                        Else
                            'get business name (if applicable i.e., if cessation exists) so that it can be used when creating the
                            'client based on the officerrefno
                            'only get the latest year's business name
                            '-----------------------------------------------
                            sBName = GetSoleTraderNameFromSelfEmploymentPages(iOfficerRefNo, IIf(NzLong(dr("MYear"), 0) = 0, clsClientM.TAXVersion, NzLong(dr("MYear"), 0)))

                            ' A PM client already linked to this company as an officer needs
                            ' nothing more. Otherwise only the link must be created.
                            Dim iOfficerLinkRefNo As Long = OfficerKeysOccurInDatatable(drNewRow.Item("CompanyID"), iOfficerRefNo, DTCVOfficers)

                            drNewRow.Item("OfficerRefNo") = iOfficerRefNo
                            drNewRow.Item("RefNo") = iOfficerRefNo
                            drNewRow.Item("ClientNo") = iOfficerRefNo

                            If iOfficerLinkRefNo = 0 Then
                                drNewRow.Item("CreateForOfficer") = iImportable.CreateForOfficer.Officer
                            Else
                                drNewRow.Item("CreateForOfficer") = iImportable.CreateForOfficer.None
                            End If

                        End If

                        ' The business name exists only for partners already in PM, so new
                        ' partners are always typed Individual.
                        If Not String.IsNullOrEmpty(sBName) Then
                            drNewRow.Item("BName") = sBName
                            drNewRow.Item("Type") = "Sole Trader"
                        Else
                            drNewRow.Item("BName") = String.Empty
                            drNewRow.Item("Type") = "Individual"
                        End If

                        DtCompanies.Rows.Add(drNewRow)

                        ' Lets the form process messages between partners, as the ParseSource loop
                        ' does.
                        Application.DoEvents()

                    Next

                End If

            Next

        Catch ex As Exception
            ' The rethrow means the caller never receives this Nothing.
            DtCompanies = Nothing
            Throw
        End Try

        Return DtCompanies

    End Function
#End Region

End Class
