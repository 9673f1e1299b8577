' Imports records for an assessment ("sa100", "sa800" or any other value, which goes to the TRUSTS
' database) into the client store, creating clients, contacts, service links and, for "sa800",
' partner officers. ImportSAIntoPracticeManager gets a typed work table from IdentifyMissing,
' which fills it through ParseSource, and then walks its rows. Each time the TAXGUID changes it
' stores GetCurrentTaxYear's result in the class field iCurrentTaxYear.
' CheckTaxThresholdsAndUpdatePMThresholdFlag reads that field, so it must run after the field is
' set. Progress goes out through ReportStatus, and the main loop fills the 50 to 100 range.
Imports ClientManager_DAL
Imports CMDBAssociation
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports CyteNix
Imports CMDBLib
Imports D3Encryption

Partial Public Class clsProgramTAX
    Inherits absProgram
    Implements iImportable

#Region "iMPORTABLE iNTERFACE"


    ''' <summary>
    ''' Returns counts of inserted clients, services and officers. iMaxNumber caps how many clients
    ''' stay visible: clients beyond it are still inserted but marked Invisible. Any exception is
    ''' rethrown to the caller.
    ''' </summary>
    Private Function ImportSAIntoPracticeManager(ByVal dtPMServices As DataTable, ByVal iCurrentPMClientCount As Long, ByVal sAssessment As String, ByVal iMaxNumber As Long, Optional ByVal bCreateFixedDeadlines As Boolean = False) As stcImportResults
        Dim Results As New stcImportResults
        Dim iTotalNoRecs As Long = 0
        Dim dtSAData, dtTAXPartners As DataTable
        Dim oClient As New ClientStoreBLL
        Dim oContact As New ContactBLL
        Dim oOfficers As New CVOfficersBLL


        Dim oOTHERGUIDs As New clsOTHERGUIDs
        Dim oAssociation As New CMDBAssociation.Association

        Dim iDM_PMClientRef As Long = 0
        Dim iDM_PMOfficerRef As Long = 0
        Dim iDM_PMMatterRef As Long = 0

        Dim iAllEpCounter As Long = 0
        Dim iProgressStep As Long = 1

        Dim iProgressBarModifier As Long = 0
        Dim iProgressBarPost As Long = 1
        Dim iNewClientCount As Long = 0
        Dim sOtherExceptionMessage As String = String.Empty
        Dim sPeriod As String
        Dim sTaxGUID As String
        Dim sPMSevGUIDFieldName As String
        Dim sPMGUIDFieldName As String
        Dim bAddDefaultDeadlines As Boolean = False

        Dim iClientsInserted As Long = 0
        Dim iServicesInserted As Long = 0
        Dim iOfficersInserted As Long = 0
        Dim iPMMatterRefNo As Long = 0

        Dim sLastTaxGUID As String = Nothing
        Try


            RaiseEvent ReportStatus(String.Format("Retrieving {0} data...", sAssessment), 0)

            ' IdentifyMissing returns a table whose columns (CopyWhat, AddDeadlines, RefNo,
            ' Period, TaxGUID, TaxRefNo and others) are what the loop below reads and writes.
            dtSAData = IdentifyMissing(dtPMServices, iCurrentPMClientCount, sAssessment, iMaxNumber)
            Application.DoEvents()

            RaiseEvent ReportStatus("Importing...", 50)
            If Not dtSAData Is Nothing Then
                If dtSAData.Rows.Count > 0 Then
                    Dim sAssLower = sAssessment.ToLower
                    ' The two column names must match the GUID column IdentifyMissing created.
                    ' They are also passed to UpdateResultset and UpdateTablesContainingGUIDs.
                    Select Case sAssLower
                        Case Is = "sa900"
                            sPMGUIDFieldName = "GUIDTRUSTS"
                            sPMSevGUIDFieldName = "GUIDASSTRUSTS"
                        Case Else
                            sPMGUIDFieldName = "GUIDTAX"
                            sPMSevGUIDFieldName = "GUIDASSTAX"
                    End Select
                    iTotalNoRecs = dtSAData.Rows.Count
                    ' Progress for the first phase runs from 50 to 100. With 120 rows the modifier
                    ' is Ceiling(2.4 * 1) = 3, so every third row reports 50 + step, ending at 90.
                    ' With 8 rows the modifier is 1 and the post is Floor(50 / 8) = 6, so each row
                    ' adds 6, ending at 98.
                    If iTotalNoRecs >= 50 Then
                        iProgressBarModifier = System.Math.Ceiling((iTotalNoRecs / 50) * iProgressBarPost)
                    Else
                        If iTotalNoRecs > 0 Then
                            iProgressBarModifier = 1
                            iProgressBarPost = System.Math.Floor(50 / iTotalNoRecs)
                        End If
                    End If


                    For Each dtr As DataRow In dtSAData.Rows
                        ' Caches the tax year while consecutive rows share a TAXGUID. The first
                        ' row always queries, because sLastTaxGUID starts as Nothing. The lookup
                        ' by "TAXGUID" resolves to the "TaxGUID" column because DataRow column
                        ' names match case-insensitively.
                        If sLastTaxGUID <> dtr("TAXGUID") Then
                            sLastTaxGUID = dtr("TAXGUID")
                            iCurrentTaxYear = GetCurrentTaxYear(sLastTaxGUID)
                        End If
                        ' When fixed deadlines are requested, the row's AddDeadlines flag is
                        ' inverted. Otherwise default deadlines are always added.
                        If bCreateFixedDeadlines Then
                            bAddDefaultDeadlines = Not dtr("AddDeadlines")
                        Else
                            bAddDefaultDeadlines = True
                        End If


                        If dtr("CopyWhat") = iImportable.CopyWhat.Both OrElse dtr("CopyWhat") = iImportable.CopyWhat.Client Then
                            iNewClientCount += 1
                            ' The count goes up before the insert, even if the insert then fails.
                            ' Example: 98 existing clients, a maximum of 100, and a third new
                            ' client give 101 > 100, so that client is marked Invisible.
                            dtr("Invisible") = (iCurrentPMClientCount + iNewClientCount) > iMaxNumber

                            iDM_PMClientRef = oClient.InsertDataRow(dtr)

                            If iDM_PMClientRef > 0 Then
                                iClientsInserted += 1
                                ' Writing the new reference into RefNo lets the service branch
                                ' below pick it up for rows marked Both.
                                dtr("RefNo") = iDM_PMClientRef
                                dtr("ClientNo") = iDM_PMClientRef

                                oContact.Add(dtr)
                                UpdateResultset(iDM_PMClientRef, dtr(sPMGUIDFieldName), sAssessment, dtSAData)
                            End If
                        End If

                        If dtr("CopyWhat") = iImportable.CopyWhat.Both OrElse dtr("CopyWhat") = iImportable.CopyWhat.Service Then
                            ' Rows marked Service alone must already carry a positive RefNo,
                            ' otherwise no service work is done for them.
                            iDM_PMMatterRef = dtr("RefNo")
                            If iDM_PMMatterRef > 0 Then
                                sPeriod = dtr("Period")

                                sOtherExceptionMessage = "N/A"
                                sTaxGUID = dtr(sPMGUIDFieldName)


                                If dtr("CopyWhat") = iImportable.CopyWhat.Service Then
                                    ' Import rules are applied to an existing client only once for
                                    ' each run of consecutive rows with the same reference.
                                    If iPMMatterRefNo <> iDM_PMMatterRef Then
                                        iPMMatterRefNo = iDM_PMMatterRef
                                        oClient.UpdateFromImportUsingRules(dtr)
                                    End If
                                End If


                                ' The client's other GUIDs (AP, CT, Pay, Trusts, P11D) are re-read
                                ' for every service row and passed on so that related tables can
                                ' be updated together.
                                oOTHERGUIDs = oClient.getClientGUIDValues(iDM_PMMatterRef, False)


                                clsReflection.UpdateTablesContainingGUIDs(sTaxGUID, sPMSevGUIDFieldName, sPMGUIDFieldName, sOtherExceptionMessage, _
                                                                          oOTHERGUIDs.AP, oOTHERGUIDs.CT, oOTHERGUIDs.Pay, oOTHERGUIDs.Trusts, _
                                                                          oOTHERGUIDs.P11D, iDM_PMMatterRef)
                                Application.DoEvents()


                                ' A service counts as inserted only when AddLanviriaService
                                ' returns a positive value.
                                If clsServiceManager.AddLanviriaService(sAssessment, sTaxGUID, sPeriod, "Once", bAddDefaultDeadlines) > 0 Then iServicesInserted += 1

                            End If
                        End If

                        ' Runs for every row, whatever CopyWhat holds. It only acts when the row's
                        ' Period equals iCurrentTaxYear.
                        CheckTaxThresholdsAndUpdatePMThresholdFlag(dtr("TaxRefNo"), dtr("Period"), dtr("TaxGUID"))

                        iAllEpCounter += 1
                        ' A report fires when the row counter reaches the next multiple of the
                        ' modifier.
                        If (iProgressBarModifier * iProgressStep) = iAllEpCounter Then
                            RaiseEvent ReportStatus("", (iProgressStep * iProgressBarPost) + 50)
                            iProgressStep += 1
                        End If
                    Next

                    'create partners
                    If sAssessment.ToLower = "sa800" Then

                        ' The partner phase starts from the running client total, so the Invisible
                        ' cap counts clients from both phases.
                        iCurrentPMClientCount += iNewClientCount
                        iAllEpCounter = 0
                        iProgressStep = 1
                        iNewClientCount = 0

                        RaiseEvent ReportStatus("Return Section Complete.", 100)
                        Application.DoEvents()

                        RaiseEvent ReportStatus("Retrieving Partner Data...", 0)

                        dtTAXPartners = CreatePartnerLinks(iCurrentPMClientCount, iMaxNumber, dtSAData)
                        Application.DoEvents()

                        RaiseEvent ReportStatus("Importing...", 0)

                        iTotalNoRecs = dtTAXPartners.Rows.Count
                        ' Uses the same scheme as the first phase but over 0 to 100. It starts
                        ' from the iProgressBarPost value left by the first phase. If there are no
                        ' partner rows, the modifier keeps its earlier value.
                        If iTotalNoRecs >= 100 Then
                            iProgressBarModifier = System.Math.Ceiling((iTotalNoRecs / 100) * iProgressBarPost)
                        Else
                            If iTotalNoRecs > 0 Then
                                iProgressBarModifier = 1
                                iProgressBarPost = System.Math.Floor(100 / iTotalNoRecs)
                            End If
                        End If

                        For Each dtr As DataRow In dtTAXPartners.Rows
                            ' Both creates a client record for the partner first. Its reference
                            ' also becomes OfficerRefNo, which links the officer to that client.
                            If dtr("CreateForOfficer") = iImportable.CreateForOfficer.Both Then
                                iNewClientCount += 1
                                dtr("Invisible") = (iCurrentPMClientCount + iNewClientCount) > iMaxNumber
                                iDM_PMClientRef = oClient.InsertDataRow(dtr)

                                If iDM_PMClientRef > 0 Then
                                    iClientsInserted += 1
                                    dtr("RefNo") = iDM_PMClientRef
                                    dtr("ClientNo") = iDM_PMClientRef
                                    dtr("OfficerRefNo") = iDM_PMClientRef

                                    oContact.Add(dtr)
                                    UpdateOfficerResults(dtTAXPartners, iDM_PMClientRef, dtr("Title"), dtr("Forename"), dtr("Surname"))
                                End If
                            End If

                            ' Officers are inserted only for rows with a non-zero RefNo. That is
                            ' either the value just assigned or one CreatePartnerLinks supplied; a
                            ' null RefNo counts as 0 through NzLong.
                            If dtr("CreateForOfficer") = iImportable.CreateForOfficer.Officer OrElse dtr("CreateForOfficer") = iImportable.CreateForOfficer.Both Then
                                If GlobalFunctions.NzLong(dtr("RefNo"), 0) <> 0 Then
                                    iDM_PMOfficerRef = oOfficers.InsertDataRow(dtr)

                                    If iDM_PMOfficerRef > 0 Then
                                        iOfficersInserted += 1
                                        ' Links the new officer to the company as "Partner" under
                                        ' the "Partnership" link type.
                                        oAssociation.AddCVOfficerToLinkManagement(dtr("CompanyID"), "Partner", dtr("OfficerRefNo"), iDM_PMOfficerRef, "Partnership")
                                    End If

                                End If
                            End If

                            iAllEpCounter += 1
                            If (iProgressBarModifier * iProgressStep) = iAllEpCounter Then
                                RaiseEvent ReportStatus("", iProgressStep * iProgressBarPost)
                                iProgressStep += 1
                            End If
                        Next

                        RaiseEvent ReportStatus("Import Complete.", 100)
                    Else
                        RaiseEvent ReportStatus("Import Complete.", 100)

                    End If
                End If
            End If



            Results.Clients = iClientsInserted
            Results.Matters = iServicesInserted
            Results.Officers = iOfficersInserted


        Catch
            Results.Clients = 0
            Results.Matters = 0
            Results.Officers = 0
            ' A bare Throw rethrows the original exception with its stack trace.
            Throw
        End Try


        Return Results

    End Function

    ''' <summary>
    ''' Returns the highest TaxYear in Persons for the GUID, or 0 when there is no row. It has no
    ''' declared return type, so the caller receives an Object that holds an Integer.
    ''' </summary>
    Private Function GetCurrentTaxYear(ByVal sGUID As String)
        Dim iCurrentTaxYear As Integer = 0
        Dim sSql As String
        Dim dt As DataTable

        Dim eDB As LanviriaDatabase = LanviriaDatabase.TAX
        ' Quotes are doubled so the GUID stays inside the SQL string literal. Grouping by REPID
        ' gives at most one row.
        sSql = "SELECT repid, Max(TaxYear) AS CurrentTaxYear FROM Persons WHERE repid = '" & Replace(sGUID, "'", "''") & "' GROUP BY REPID"

        dt = clsClientM.ExecuteTable2(clsClientM.TAXConnectionString, sSql, eDB, Nothing)

        If Not dt Is Nothing Then
            If dt.Rows.Count > 0 Then
                For Each dtr As DataRow In dt.Rows
                    iCurrentTaxYear = dtr("CurrentTaxYear")
                Next
            End If
        End If


        Return iCurrentTaxYear
    End Function

    ''' <summary>
    ''' Sets vat_threshold_exceeded for the client whose GUIDTAX equals sRepID. It does this only
    ''' when the period is the current tax year. Convert.ToInt32 throws if sPeriod is not numeric.
    ''' </summary>
    Private Sub CheckTaxThresholdsAndUpdatePMThresholdFlag(ByVal irefno As Integer, ByVal sPeriod As String, ByVal sRepID As String)
        Dim iPeriod As Integer = Convert.ToInt32(sPeriod)
        Dim sSqlCommand As String

        If iPeriod = iCurrentTaxYear Then
            Dim ses1_box8_9 = getTaxTotalsFromSES1(irefno, iPeriod)
            Dim sef1_box14_15 = getTaxTotalsFromSEF1(irefno, iPeriod)
            ' A total of 85000 or more in either the SES1 or the SEF1 result sets the flag to
            ' True; otherwise it is set to False.
            If ses1_box8_9 >= 85000 Or sef1_box14_15 >= 85000 Then
                sSqlCommand = "UPDATE clientstore SET vat_threshold_exceeded = True WHERE GUIDTAX = '" & Replace(sRepID, "'", "''") & "' "
            Else
                sSqlCommand = "UPDATE clientstore SET vat_threshold_exceeded = False WHERE GUIDTAX = '" & Replace(sRepID, "'", "''") & "' "
            End If

            ' A failed update is shown in a message box and not rethrown, so the import carries
            ' on.
            Try
                DAC_DAL.Dac.ExecNonQuery(sSqlCommand)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        End If


    End Sub

    ''' <summary>
    ''' Adds two box columns from the _SES1_ table for the person. The column pair depends on the
    ''' year: 2008–2013 uses Box8/Box9, 2014–2018 uses Box9/Box10. Any other year returns 0 without
    ''' querying.
    ''' </summary>
    Private Function getTaxTotalsFromSES1(ByVal iRefno As Integer, ByVal iTaxYr As Integer) As Double
        Dim sBox1 As String
        Dim sBox2 As String
        Dim sSql As String
        Dim dt As DataTable

        Dim eDB As LanviriaDatabase = LanviriaDatabase.TAX

        Select Case iTaxYr
            Case 2008 To 2013
                sBox1 = "Box8"
                sBox2 = "Box9"
            Case 2014 To 2018
                sBox1 = "Box9"
                sBox2 = "Box10"
            Case Else
                Return 0
        End Select
        Dim dTotal As Double
        Dim sVersion As String
        ' The table suffix is capped at clsClientM.TAXVersion. For example, year 2018 with
        ' TAXVersion 2016 reads _SES1_2016 but still uses the 2014–2018 columns.
        If iTaxYr > clsClientM.TAXVersion Then
            sVersion = clsClientM.TAXVersion.ToString
        Else
            sVersion = iTaxYr.ToString
        End If

        sSql = "SELECT " & sBox1 & ", " & sBox2 & " FROM _SES1_" & sVersion & " WHERE personno = " & iRefno.ToString

        Try
            dt = clsClientM.ExecuteTable2(clsClientM.TAXConnectionString, sSql, eDB, Nothing)

            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    For Each dtr As DataRow In dt.Rows
                        dTotal = Convert.ToDouble(dtr(sBox1)) + Convert.ToDouble(dtr(sBox2))
                    Next
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try


        Return dTotal
    End Function

    ''' <summary>
    ''' Same as getTaxTotalsFromSES1, but reads the _SEF1_ table with Box14/Box15 for 2008–2013 and
    ''' Box15/Box16 for 2014–2018. It has no Try block, so query errors reach
    ''' CheckTaxThresholdsAndUpdatePMThresholdFlag's caller directly.
    ''' </summary>
    Private Function getTaxTotalsFromSEF1(ByVal iRefno As Integer, ByVal iTaxYr As Integer) As Double
        Dim sBox1 As String
        Dim sBox2 As String
        Dim sSql As String
        Dim dt As DataTable

        Dim eDB As LanviriaDatabase = LanviriaDatabase.TAX

        Select Case iTaxYr
            Case 2008 To 2013
                sBox1 = "Box14"
                sBox2 = "Box15"
            Case 2014 To 2018
                sBox1 = "Box15"
                sBox2 = "Box16"
            Case Else
                Return 0
        End Select
        Dim dTotal As Double
        Dim sVersion As String
        If iTaxYr > clsClientM.TAXVersion Then
            sVersion = clsClientM.TAXVersion.ToString
        Else
            sVersion = iTaxYr.ToString
        End If

        sSql = "SELECT " & sBox1 & ", " & sBox2 & " FROM _SEF1_" & sVersion & " WHERE personno = " & iRefno

        dt = clsClientM.ExecuteTable2(clsClientM.TAXConnectionString, sSql, eDB, Nothing)

        If Not dt Is Nothing Then
            If dt.Rows.Count > 0 Then
                For Each dtr As DataRow In dt.Rows
                    dTotal = Convert.ToDouble(dtr(sBox1)) + Convert.ToDouble(dtr(sBox2))
                Next
            End If
        End If

        Return dTotal
    End Function


    ''' <summary>
    ''' Builds an empty typed table, loads three source tables chosen by assessment, and hands them
    ''' all to ParseSource, which fills the table. On any error it rethrows, and the caller gets no
    ''' table.
    ''' </summary>
    Private Function IdentifyMissing(ByVal dtPMServices As DataTable, ByVal iCurrentPMClientCount As Long, ByVal sAssessment As String, ByVal iMaxNumber As Long) As DataTable
        Dim dt As New DataTable
        Dim sSqlCounterpartClients As String
        Dim sSqlFetchPMClients As String
        Dim sSqlCheckTAXClients As String
        Dim dtSA As DataTable
        Dim dtCounterpartSA As DataTable
        Dim dtPMClients As DataTable
        Dim sConnectionString As String = String.Empty
        Dim sWhichGUID As String = String.Empty
        Dim Database As LanviriaDatabase

        Try
            Application.DoEvents()

            Select Case sAssessment.ToLower
                ' "sa100" takes non-partner persons from TAX and compares them with ClientStore
                ' rows of individual or sole-trader types.
                Case Is = "sa100"


                    Database = LanviriaDatabase.TAX

                    sSqlCounterpartClients = "SELECT [RefNo],[REPID], [TITLE], [FIRSTNAME], [LASTNAME], [NAME], [DOB], [FEMALE], [TAXYEAR], [UTR], [REP_REF], [PARTCREATE] "
                    sSqlCounterpartClients = sSqlCounterpartClients & "FROM PERSONS WHERE [Partner] = 0 ORDER BY [REPID], [TAXYEAR] DESC"
                    sSqlCheckTAXClients = "SELECT * FROM [ClientStore] WHERE [TYPE] IN('individual','sole trader','soletrader')"

                    sConnectionString = clsClientM.TAXConnectionString
                    sWhichGUID = "GUIDTAX"


                ' "sa800" takes partner persons, reads TAXREF as UTR, and compares them with every
                ' ClientStore row.
                Case Is = "sa800"


                    Database = LanviriaDatabase.TAX
                    sSqlCounterpartClients = "SELECT [RefNo],[REPID], [TITLE], [FIRSTNAME], [LASTNAME], [NAME], [DOB], [FEMALE], [TAXYEAR], [TAXREF] AS [UTR], [REP_REF], [PARTCREATE] "
                    sSqlCounterpartClients = sSqlCounterpartClients & "FROM PERSONS WHERE [Partner] <> 0 ORDER BY [REPID], [TAXYEAR] DESC"
                    sSqlCheckTAXClients = "SELECT * FROM [ClientStore]"

                    sConnectionString = clsClientM.TAXConnectionString
                    sWhichGUID = "GUIDTAX"

                ' Any other assessment reads the TRUSTS database, adds NINO, and compares with
                ' non-individual ClientStore rows. Its GUID column is GUIDTRUSTS.
                Case Else

                    Database = LanviriaDatabase.TRUSTS

                    sSqlCounterpartClients = "SELECT [RefNo],[REPID], [TITLE], [FIRSTNAME], [LASTNAME], [NAME], [DOB], [FEMALE], [NINO], [TAXYEAR], [UTR], [REP_REF], [PARTCREATE] "
                    sSqlCounterpartClients = sSqlCounterpartClients & "FROM PERSONS ORDER BY [REPID], [TAXYEAR] DESC"
                    sSqlCheckTAXClients = "SELECT * FROM [ClientStore] WHERE [TYPE] NOT IN('individual','sole trader','soletrader')"

                    sConnectionString = clsClientM.TRUSTSConnectionString
                    sWhichGUID = "GUIDTRUSTS"

            End Select

            ' Gives the latest TaxYear for each RepID, run against the same database as the
            ' persons query.
            sSqlFetchPMClients = "SELECT RepID, Max(TaxYear) AS MYear FROM [Persons] GROUP BY RepID"

            With dt.Columns
                ' The first column is named after the GUID field for the assessment. The import
                ' loop reads it through sPMGUIDFieldName.
                .Add(sWhichGUID, GetType(String))
                .Add("CopyWhat", GetType(Long))
                .Add("AddDeadlines", GetType(Boolean))

                .Add("RefNo", GetType(Long))
                .Add("ClientNo", GetType(Long))
                .Add("Name", GetType(String))
                .Add("Title", GetType(String))
                .Add("Forename", GetType(String))
                .Add("Surname", GetType(String))
                .Add("DateOfBirth", GetType(DateTime))
                .Add("Gender", GetType(String))
                .Add("NINO", GetType(String))
                .Add("Type", GetType(String))
                .Add("ClientID", GetType(String))
                .Add("UTR", GetType(String))
                .Add("1Address1", GetType(String))
                .Add("1Address2", GetType(String))
                .Add("1Address3", GetType(String))
                .Add("1Address4", GetType(String))
                .Add("1Postcode", GetType(String))
                .Add("Period", GetType(String))
                .Add("PeriodVal", GetType(Long))

                .Add("Invisible", GetType(Boolean))

                .Add("BName", GetType(String))

                .Add("TaxGUID", GetType(String))
                .Add("TaxRefNo", GetType(Integer))

            End With

            Application.DoEvents()

            dtCounterpartSA = clsClientM.ExecuteTable2(sConnectionString, sSqlCounterpartClients, Database, Nothing)
            dtPMClients = clsClientM.ExecuteTable2(sConnectionString, sSqlFetchPMClients, Database, Nothing)
            Application.DoEvents()

            ' ClientStore rows come from the main data connection through DAC_DAL, not from the
            ' tax connection used above.
            dtSA = DAC_DAL.Dac.ExecDataTable(sSqlCheckTAXClients)
            Application.DoEvents()

            ParseSource(sAssessment, dtCounterpartSA, dtPMClients, dtSA, dtPMServices, dt, iCurrentPMClientCount, iMaxNumber)
        Catch
            dt = Nothing
            Throw
        End Try

        Return dt
    End Function


#End Region

End Class
