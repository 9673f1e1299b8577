' Imports self assessment records from the tax or trusts database into the practice manager client
' store and links services, contacts and partnership officers to them. ImportSAIntoPracticeManager
' drives the run: it asks IdentifyMissing for a work table, which loads person rows, each rep ID's
' latest tax year and the existing client store rows, and passes them to ParseSource to fill it.
' Each row is then inserted as a client, a service or both according to its CopyWhat value; for
' sa800 a second pass turns partner rows from CreatePartnerLinks into clients and officers. The
' class field iCurrentTaxYear is set by GetCurrentTaxYear and read by
' CheckTaxThresholdsAndUpdatePMThresholdFlag, so for each row the first must run before the
' second. Progress is reported through ReportStatus as a percentage.
Imports System.Windows.Forms
Imports ClientManager_DAL.clsClientDatasets
Imports CMDBClientLinks
Imports CMDBOfficer
Imports CMDBAssociation
Imports DAC_DAL

Partial Public Class clsProgramVAT
   Inherits absProgram

   ''' <summary>
   ''' Returns the number of clients inserted, services added and officers created; any exception is
   ''' rethrown, so the caller gets no partial counts. Rows past iMaxNumber are still imported, but
   ''' flagged invisible.
   ''' </summary>
   Private Function ImportSAIntoPracticeManager(ByVal dtPMServices As DataTable, ByVal iCurrentPMClientCount As Long, ByVal sAssessment As String, ByVal iMaxNumber As Long, Optional ByVal bCreateFixedDeadlines As Boolean = False) As stcImportResults
      Dim oResults As stcImportResults
      Dim iInsertedClientNo As Long = 0 'gets the value returned on insert from ClientStoreBLL
      Dim iInsertedOfficerNo As Long = 0
      ' kp is the percentage added per progress step; it is raised above 1 only when there are
      ' fewer rows than the progress range.
      Dim kp As Long = 1
      Dim iNumOfRows As Long
      Dim iImportCount, ImportPartnerCount As Long

      Dim dtSA As DataTable
      Dim dtPartner As DataTable
      Dim bs As New ClientStoreBLL
      Dim bsContact As New ContactBLL
      Dim bsCVOfficers As New CVOfficersBLL
      Dim bsOthers As New clsOTHERGUIDs
      Dim added As Long = 0
      Dim assoc As CMDBAssociation.Association = New CMDBAssociation.Association

      Dim iDisplayCount As Long = 0
      Dim iNextNum As Long = 1
      Dim iCountStep As Long = 0
      Dim sRefKey As String = String.Empty
      Dim iObjectRefNo As Long = 0
      ' Remembers the last RefNo that had its rules applied, so consecutive service-only rows for
      ' the same client update it only once.
      Dim iLastRulesRefNo As Long = 0

      Dim sOf As String = String.Empty
      Dim sNo As String = String.Empty
      Dim sType As String = String.Empty
      Dim bMakeVisible As Boolean = False

      Dim iServicesAdded As Long = 0

      ' Names of the GUID columns used to read the row's reference and to update related tables;
      ' they depend on the assessment type.
      Dim sL2 As String = String.Empty
      Dim sL1 As String = String.Empty

      Try

         RaiseEvent ReportStatus(String.Format("Retrieving {0} data...", sAssessment), 0)

         dtSA = IdentifyMissing(dtPMServices, iCurrentPMClientCount, sAssessment, iMaxNumber)
         Application.DoEvents()

         RaiseEvent ReportStatus("Importing...", 50)

         ' An empty or Nothing table skips all work and returns zero counts without a completion
         ' status.
         If dtSA IsNot Nothing AndAlso dtSA.Rows.Count > 0 Then

            ' sa900 uses the trust GUID columns; every other assessment uses the tax columns,
            ' which match the column IdentifyMissing creates for sa100 and sa800.
            Select Case sAssessment.ToLower
               Case "sa900"
                  sL2 = "GUIDTRUSTS"
                  sL1 = "GUIDASSTRUSTS"
               Case Else
                  sL2 = "GUIDTAX"
                  sL1 = "GUIDASSTAX"
            End Select

            iNumOfRows = dtSA.Rows.Count

            ' Maps the rows onto progress 50 to 100. With 120 rows, step = Ceiling(2.4) = 3, so a
            ' report goes out every third row (51, 52, ... 90). With 7 rows, kp = Floor(50/7) = 7,
            ' so each row adds 7 (57, 64, ... 99).
            If iNumOfRows >= 50 Then
               iCountStep = Math.Ceiling(iNumOfRows / 50 * kp)
            ElseIf iNumOfRows > 0 Then
               iCountStep = 1
               kp = Math.Floor(50 / iNumOfRows)
            End If

            Dim c As String
            ' c holds the last TaxGUID seen, so the current tax year is queried again only when
            ' the GUID changes between consecutive rows.
            For Each r As DataRow In dtSA.Rows

               If c <> r.Item("TAXGUID") Then
                  c = r.Item("TAXGUID")
                  iCurrentTaxYear = GetCurrentTaxYear(c)
               End If

               ' When fixed deadlines are requested, rows marked AddDeadlines get an invisible
               ' service; otherwise every service is visible.
               If bCreateFixedDeadlines Then
                  bMakeVisible = Not r.Item("AddDeadlines")
               Else
                  bMakeVisible = True
               End If

               If r.Item("CopyWhat") = iImportable.CopyWhat.Both OrElse r.Item("CopyWhat") = iImportable.CopyWhat.Client Then

                  ' added counts insert attempts, not successes. With 98 existing clients and a
                  ' limit of 100, the first two rows stay visible and the third (98 + 3 = 101) is
                  ' flagged invisible.
                  added += 1
                  'records beyond the licensed number are imported as invisible
                  r.Item("Invisible") = (iCurrentPMClientCount + added) > iMaxNumber

                  ' InsertDataRow returns the new client number; zero or less means nothing was
                  ' inserted and the row keeps its old RefNo.
                  iInsertedClientNo = bs.InsertDataRow(r)

                  If iInsertedClientNo > 0 Then
                     iImportCount += 1
                     ' Writing the new number back into RefNo lets the service branch below,
                     ' working on the same row, find a valid client.
                     r.Item("RefNo") = iInsertedClientNo
                     r.Item("ClientNo") = iInsertedClientNo

                     bsContact.Add(r)
                     UpdateResultset(iInsertedClientNo, r.Item(sL2), sAssessment, dtSA)
                  End If

               End If

               ' A service needs a positive RefNo, either from the client insert above or already
               ' present in the row for a client that exists.
               If r.Item("CopyWhat") = iImportable.CopyWhat.Both OrElse r.Item("CopyWhat") = iImportable.CopyWhat.Service Then

                  'does this record have a valid refno?
                  iObjectRefNo = r.Item("RefNo")

                  If iObjectRefNo > 0 Then
                     sType = r.Item("Period")
                     sOf = "N/A"
                     sNo = r.Item(sL2)

                     ' Service-only rows belong to existing clients, which are refreshed from the
                     ' import data by rules rather than inserted.
                     If r.Item("CopyWhat") = iImportable.CopyWhat.Service Then
                        If iLastRulesRefNo <> iObjectRefNo Then
                           iLastRulesRefNo = iObjectRefNo
                           bs.UpdateFromImportUsingRules(r)
                        End If
                     End If

                     'return the GUID fields of the imported matter so that the other tables containing GUIDs get the same values
                     bsOthers = bs.getClientGUIDValues(iObjectRefNo, False)
                     ' Copies the matter's GUIDs from the client store into the other tables that
                     ' share the reference in sNo.
                     clsReflection.UpdateTablesContainingGUIDs(sNo, sL1, sL2, sOf, bsOthers.AP, bsOthers.CT, bsOthers.Pay, bsOthers.Trusts, bsOthers.P11D, CStr(iObjectRefNo))

                     Application.DoEvents()

                     ' Services are added with a frequency of "Once"; only a positive return is
                     ' counted in the results.
                     If clsServiceManager.AddLanviriaService(sAssessment, sNo, sType, "Once", bMakeVisible) > 0 Then
                        iServicesAdded += 1 'lanviria service record was added
                     End If

                  End If

               End If

               ' Runs for every row, whatever its CopyWhat, after iCurrentTaxYear has been set for
               ' this row's TaxGUID.
               CheckTaxThresholdsAndUpdatePMThresholdFlag(r.Item("TaxRefNo"), r.Item("Period"), r.Item("TaxGUID"))

               iDisplayCount += 1
               ' A progress report is sent each time the row count reaches the next multiple of
               ' iCountStep.
               If iCountStep * iNextNum = iDisplayCount Then

                  RaiseEvent ReportStatus("", iNextNum * kp + 50)
                  iNextNum += 1

               End If

            Next

            ' Partnership returns get a second pass for partners. Clients added so far go into the
            ' running count, so the licence limit covers both passes, and the progress state is
            ' reset for a 0 to 100 scale.
            If sAssessment.ToLower = "sa800" Then
               iCurrentPMClientCount += added
               iDisplayCount = 0
               iNextNum = 1
               kp = 1
               added = 0
               RaiseEvent ReportStatus("Return Section Complete.", 100)
               Application.DoEvents()

               RaiseEvent ReportStatus("Retrieving Partner Data...", 0)

               dtPartner = CreatePartnerLinks(iCurrentPMClientCount, iMaxNumber, dtSA)
               Application.DoEvents()

               RaiseEvent ReportStatus("Importing...", 0)

               iNumOfRows = dtPartner.Rows.Count

               ' Same step calculation as the first pass, but over 100 points with no offset: 250
               ' partner rows give a step of 3 and kp of 1.
               If iNumOfRows >= 100 Then
                  iCountStep = Math.Ceiling(iNumOfRows / 100 * kp)
               ElseIf iNumOfRows > 0 Then
                  iCountStep = 1
                  kp = Math.Floor(100 / iNumOfRows)
               End If

               For Each r As DataRow In dtPartner.Rows

                  ' Only rows marked Both get a client of their own; its number also becomes
                  ' OfficerRefNo for the officer record created below.
                  If r.Item("CreateForOfficer") = iImportable.CreateForOfficer.Both Then

                     added += 1
                     r.Item("Invisible") = (iCurrentPMClientCount + added) > iMaxNumber

                     iInsertedClientNo = bs.InsertDataRow(r)

                     If iInsertedClientNo > 0 Then
                        iImportCount += 1
                        r.Item("RefNo") = iInsertedClientNo
                        r.Item("ClientNo") = iInsertedClientNo
                        r.Item("OfficerRefNo") = iInsertedClientNo

                        bsContact.Add(r)

                        UpdateOfficerResults(dtPartner, iInsertedClientNo, r.Item("Title"), r.Item("Forename"), r.Item("Surname"))

                     End If
                  End If

                  ' Officer rows are created for Officer or Both, but only when RefNo holds a
                  ' non-zero value; NzLong turns a null RefNo into 0, so such rows are skipped.
                  If (r.Item("CreateForOfficer") = iImportable.CreateForOfficer.Officer OrElse r.Item("CreateForOfficer") = iImportable.CreateForOfficer.Both) AndAlso GlobalFunctions.NzLong(r.Item("RefNo"), 0) <> 0 Then

                     iInsertedOfficerNo = bsCVOfficers.InsertDataRow(r)

                     If iInsertedOfficerNo > 0 Then
                        ImportPartnerCount += 1
                        ' Links the new officer to the company as a Partner with the Partnership
                        ' link type.
                        assoc.AddCVOfficerToLinkManagement(r.Item("CompanyID"), "Partner", r.Item("OfficerRefNo"), iInsertedOfficerNo, "Partnership")

                     End If

                  End If
                  iDisplayCount += 1

                  If iCountStep * iNextNum = iDisplayCount Then

                     RaiseEvent ReportStatus("", iNextNum * kp)
                     iNextNum += 1

                  End If

               Next
               RaiseEvent ReportStatus("Import Complete.", 100)

            Else
               RaiseEvent ReportStatus("Import Complete.", 100)
            End If
         End If

         oResults.Clients = iImportCount
         oResults.Matters = iServicesAdded
         oResults.Officers = ImportPartnerCount

      Catch ex As Exception
         oResults.Clients = 0
         oResults.Matters = 0
         oResults.Officers = 0
         Throw

      End Try

      Return oResults

   End Function

   ''' <summary>
   ''' Returns the highest TaxYear recorded for a rep ID in the tax database, or 0 when none is
   ''' found. Quotes in the GUID are doubled before it goes into the SQL text. The grouping gives at
   ''' most one row, and the loop keeps the last value.
   ''' </summary>
   Private Function GetCurrentTaxYear(ByVal sGUID As String)

      Dim iReturn As Integer = 0
      Dim sUsing As String = "SELECT repid, Max(TaxYear) AS CurrentTaxYear FROM Persons WHERE repid = '" & Replace(sGUID, "'", "''") & "' GROUP BY REPID"
      Dim kdb As LanviriaDatabase = LanviriaDatabase.TAX
      Dim ds As DataTable = clsClientM.ExecuteTable2(clsClientM.TAXConnectionString, sUsing, kdb, Nothing)

      If ds IsNot Nothing AndAlso ds.Rows.Count > 0 Then
         For Each dr As DataRow In ds.Rows
            iReturn = dr.Item("CurrentTaxYear")
         Next
      End If

      Return iReturn

   End Function

   ''' <summary>
   ''' Sets or clears the VAT threshold flag on client store rows whose GUIDTAX equals sRepID, and
   ''' only for the current tax year. The flag is set when either self-employment total reaches
   ''' 85000: for example, SES1 boxes of 60000 and 30000 give 90000, so the flag becomes True. A
   ''' Period that is not numeric throws here and ends the whole import.
   ''' </summary>
   Private Sub CheckTaxThresholdsAndUpdatePMThresholdFlag(ByVal irefno As Integer, ByVal sPeriod As String, ByVal sRepID As String)

      'only bother if this is the current tax year

      Dim iTaxYr As Integer = Convert.ToInt32(sPeriod)

      If iTaxYr = iCurrentTaxYear Then

         Dim dbltotSE1 As Double
         Dim dbltotSEF1 As Double
         Dim sSQL As String

         dbltotSE1 = getTaxTotalsFromSES1(irefno, iTaxYr)
         dbltotSEF1 = getTaxTotalsFromSEF1(irefno, iTaxYr)

         If dbltotSE1 >= 85000 Or dbltotSEF1 >= 85000 Then
            sSQL = "UPDATE clientstore SET vat_threshold_exceeded = True WHERE GUIDTAX = '" & Replace(sRepID, "'", "''") & "' "
         Else
            sSQL = "UPDATE clientstore SET vat_threshold_exceeded = False WHERE GUIDTAX = '" & Replace(sRepID, "'", "''") & "' "
         End If

         Try
            ' An update failure is shown in a message box and not rethrown, so the import goes on.
            Dac.ExecNonQuery(sSQL)
         Catch ex As Exception
            MsgBox(ex.Message)
         End Try
      End If

   End Sub

   ''' <summary>
   ''' Adds the two box values for a person from that year's SES1 table. Years 2008 to 2013 and 2014
   ''' to 2018 use different box pairs, and any other year returns 0. When several rows come back,
   ''' the last one's sum is returned; with no rows the result is 0.
   ''' </summary>
   Private Function getTaxTotalsFromSES1(ByVal iRefno As Integer, ByVal iTaxYr As Integer) As Double


      Dim sField1 As String
      Dim sField2 As String
      Dim sYear As String
      Dim kdb As LanviriaDatabase = LanviriaDatabase.TAX
      Dim s As String
      Dim dSum As Double

      Select Case iTaxYr
         Case 2008, 2009, 2010, 2011, 2012, 2013
            sField1 = "Box8"
            sField2 = "Box9"
         Case 2014, 2015, 2016, 2017, 2018
            sField1 = "Box9"
            sField2 = "Box10"
         Case Else
            Return 0
      End Select

      ' The table suffix is capped at the installed tax version: year 2018 with TAXVersion 2016
      ' reads _SES1_2016.
      If iTaxYr > clsClientM.TAXVersion Then
         sYear = clsClientM.TAXVersion.ToString
      Else
         sYear = iTaxYr.ToString
      End If

      s = "SELECT " & sField1 & ", " & sField2 & " FROM _SES1_" & sYear & " WHERE personno = " & iRefno.ToString

      Try
         Dim ds As DataTable = clsClientM.ExecuteTable2(clsClientM.TAXConnectionString, s, kdb, Nothing)
         If ds IsNot Nothing AndAlso ds.Rows.Count > 0 Then
            For Each dr As DataRow In ds.Rows
               dSum = Convert.ToDouble(dr.Item(sField1)) + Convert.ToDouble(dr.Item(sField2))
            Next
         End If

      Catch oEx As Exception
         Throw oEx
      End Try

      Return dSum

   End Function

   ''' <summary>
   ''' Same logic as getTaxTotalsFromSES1, but against the SEF1 table, its own box pairs and the
   ''' same capping of the year; query errors go straight to the caller.
   ''' </summary>
   Private Function getTaxTotalsFromSEF1(ByVal iRefno As Integer, ByVal iTaxYr As Integer) As Double

      Dim sField1 As String
      Dim sField2 As String
      Dim sYear As String
      Dim kdb As LanviriaDatabase = LanviriaDatabase.TAX
      Dim s As String
      Dim dSum As Double

      Select Case iTaxYr
         Case 2008, 2009, 2010, 2011, 2012, 2013
            sField1 = "Box14" 'sales/turnover
            sField2 = "Box15" 'other income
         Case 2014, 2015, 2016, 2017, 2018
            sField1 = "Box15" 'sales/turnover
            sField2 = "Box16" 'other income
         Case Else
            Return 0
      End Select

      If iTaxYr > clsClientM.TAXVersion Then
         sYear = clsClientM.TAXVersion.ToString
      Else
         sYear = iTaxYr.ToString
      End If

      s = "SELECT " & sField1 & ", " & sField2 & " FROM _SEF1_" & sYear & " WHERE personno = " & iRefno

      Dim ds As DataTable = clsClientM.ExecuteTable2(clsClientM.TAXConnectionString, s, kdb, Nothing)

      If ds IsNot Nothing AndAlso ds.Rows.Count > 0 Then
         For Each dr As DataRow In ds.Rows
            dSum = Convert.ToDouble(dr.Item(sField1)) + Convert.ToDouble(dr.Item(sField2))
         Next
      End If

      Return dSum

   End Function

   ''' <summary>
   ''' Builds the table that the import loop reads, so columns such as CopyWhat, AddDeadlines,
   ''' RefNo, Invisible, Period, TaxGUID and TaxRefNo must keep these names. The source database,
   ''' person query and client store filter are chosen by assessment type; ParseSource fills the
   ''' result from the three loaded tables.
   ''' </summary>
   Private Function IdentifyMissing(ByVal dtPMServices As DataTable, ByVal iCurrentPMClientCount As Long, ByVal sAssessment As String, ByVal iMaxNumber As Long) As DataTable
      Dim dtResult As New DataTable
      Dim sSQL As String
      Dim sMYear As String
      Dim sFilter As String
      Dim dtSource As DataTable
      Dim dtGUID As DataTable
      Dim dtPReviewed As DataTable
      Dim sSourceConnection As String = String.Empty
      Dim sL2 As String = String.Empty

      Try
         Application.DoEvents()
         Dim kdb As LanviriaDatabase
         Select Case sAssessment.ToLower
            Case "sa100"
               kdb = LanviriaDatabase.TAX
               sSQL = "SELECT [RefNo],[REPID], [TITLE], [FIRSTNAME], [LASTNAME], [NAME], [DOB], [FEMALE], [TAXYEAR], [UTR], [REP_REF], [PARTCREATE] "
               ' sa100 reads only non-partner persons. sa800 reads partners and aliases TAXREF as
               ' UTR, so later code reads both through the same column name.
               sSQL &= "FROM PERSONS WHERE [Partner] = 0 ORDER BY [REPID], [TAXYEAR] DESC"
               sFilter = "SELECT * FROM [ClientStore] WHERE [TYPE] IN('individual','sole trader','soletrader')"
               sSourceConnection = clsClientM.TAXConnectionString
               sL2 = "GUIDTAX"
            Case "sa800"
               kdb = LanviriaDatabase.TAX
               sSQL = "SELECT [RefNo],[REPID], [TITLE], [FIRSTNAME], [LASTNAME], [NAME], [DOB], [FEMALE], [TAXYEAR], [TAXREF] AS [UTR], [REP_REF], [PARTCREATE] "
               sSQL &= "FROM PERSONS WHERE [Partner] <> 0 ORDER BY [REPID], [TAXYEAR] DESC"
               sFilter = "SELECT * FROM [ClientStore]"
               sSourceConnection = clsClientM.TAXConnectionString
               sL2 = "GUIDTAX"
            ' Any assessment other than sa100 or sa800 reads every person from the trusts database
            ' and compares against non-individual client store rows.
            Case Else
               kdb = LanviriaDatabase.TRUSTS
               sSQL = "SELECT [RefNo],[REPID], [TITLE], [FIRSTNAME], [LASTNAME], [NAME], [DOB], [FEMALE], [NINO], [TAXYEAR], [UTR], [REP_REF], [PARTCREATE] "
               sSQL &= "FROM PERSONS ORDER BY [REPID], [TAXYEAR] DESC"
               sFilter = "SELECT * FROM [ClientStore] WHERE [TYPE] NOT IN('individual','sole trader','soletrader')"
               sSourceConnection = clsClientM.TRUSTSConnectionString
               sL2 = "GUIDTRUSTS"
         End Select

         ' Latest tax year for each RepID, run against the same source database as the person
         ' query.
         sMYear = "SELECT RepID, Max(TaxYear) AS MYear FROM [Persons] GROUP BY RepID"

         With dtResult.Columns
            .Add(sL2, GetType(String))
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
         dtPReviewed = clsClientM.ExecuteTable2(sSourceConnection, sSQL, kdb, Nothing)
         dtGUID = clsClientM.ExecuteTable2(sSourceConnection, sMYear, kdb, Nothing)

         Application.DoEvents()
         ' The client store rows come through Dac from the practice manager database, not from the
         ' tax or trusts source.
         dtSource = Dac.ExecDataTable(sFilter)

         Application.DoEvents()
         ParseSource(sAssessment, dtPReviewed, dtGUID, dtSource, dtPMServices, dtResult, iCurrentPMClientCount, iMaxNumber)

      Catch ex As Exception
         ' On failure the partial table is discarded and the exception goes to
         ' ImportSAIntoPracticeManager, which rethrows it as well.
         dtResult = Nothing
         Throw
      End Try

      Return dtResult

   End Function


End Class
