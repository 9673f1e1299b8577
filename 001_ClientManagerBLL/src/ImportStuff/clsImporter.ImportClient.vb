' Imports client rows, each given as a string array, into the client store. Rows are imported
' either through a column map (ImportClientMapped) or by fixed column positions for companies and
' individuals. Mapped rows are matched to an existing client by DoesClientExist, which loads
' fClientTable and fContactTable and sets PMLatestClientRefno. A matched client is updated;
' otherwise client, contact and CCF records are added and a job code is handed back to the caller.
' PartCreateService turns that job code into a saved program record, client GUID updates and a
' job-stage service, all keyed on PMLatestClientRefno, so it must run while that still names the
' row's client.
Imports ClientManager_BLL.ClientM.ClientM

Namespace ImportStuff

    Partial Public Class clsImporter
#Region "Members"

#End Region

#Region "Methods"

        ''' <summary>
        ''' sJob is ByRef so the caller receives the job code chosen for a new client. For an
        ''' existing client, or a business row whose subtype matches no case, sJob is left as it was
        ''' passed in.
        ''' </summary>
        Public Sub ImportClientMapped(ByVal customerArray() As String, ByRef sJob As String)
            Dim bContactUpdated As Boolean
            Dim bClientUpdated As Boolean
            Dim bCCFUpdated As Boolean
            'upload the standard address and contact details here

            'check client exists - and either insert or update details as appropriate
            If DoesClientExist(customerArray) Then
                ' fClientTable(0) is valid in this branch only because DoesClientExist found at
                ' least one row and left the result in fClientTable.
                bClientUpdated = UpdateClientstoreRecord(customerArray)
                bContactUpdated = UpdateContactRecord(customerArray)
                ' Only these company-like types, compared lower-cased, have a CCF record looked up
                ' by the client's Refno. It is updated only when at least one row exists, so a
                ' missing CCF record is not created here.
                Select Case fClientTable(0).TYPE.ToLower
                    Case "company limited by shares", "company limited by guarantee", "charitable trust", "charity incorporated", "charity unicorporated", "partnership"
                        fClientCompanyTable = oCCF_BLL.GetBy_ClientRefNO(fClientTable(0).Refno)
                        If Not fClientCompanyTable Is Nothing Then
                            If fClientCompanyTable.Rows.Count > 0 Then
                                bCCFUpdated = UpdateCCFRecord(customerArray)
                            End If
                        End If
                End Select
                ' The count rises once per row however many of the three updates reported a
                ' change, and not at all when none did. bCCFUpdated stays False for types outside
                ' the list above.
                If bClientUpdated Or bContactUpdated Or bCCFUpdated Then
                    iUpdateCount += 1
                End If
            Else
                AddClientstoreRecord(customerArray)
                ' The new client's Refno is appended as an extra element: a row with UBound 40
                ' gets u = 41 and a length of 42, with the Refno in element 41. It is read after
                ' AddClientstoreRecord so the insert has already happened.
                Dim u As Integer = UBound(customerArray) + 1

                ReDim Preserve customerArray(u)

                Me.PMLatestClientRefno = oCS_BLL.getLatestRefno("clientstore")

                customerArray(u) = Me.PMLatestClientRefno
                'OK - check whether the job code has been set in the map - doing it here to save messing about 3 layers down
                Select Case LCase(customerArray(MapValue(37, MapArray, 1)))
                    ' The lower-cased column that MapValue returns for entry 37 picks the job
                    ' code. For "business", the column for entry 46 refines it: "Business" with
                    ' "Ltd Co." gives "CT600", and with "Partnership" gives "SA800".
                    Case "business"
                        Select Case LCase(customerArray(MapValue(46, MapArray, 1)))
                            Case "ltd co."
                                sJob = "CT600"
                            Case "partnership", "llp"
                                sJob = "SA800"
                            Case "sole trade"
                                sJob = "SA100"
                            Case "trust"
                                sJob = "SA900"
                        End Select
                    Case "person"
                        sJob = "SA100"
                    Case "charity"
                        ' Charity rows and any unmatched value clear sJob, so CreateJob later
                        ' exits without creating anything.
                        sJob = ""
                    Case "trust"
                        sJob = "SA900"
                    Case "limited liability partnership", "partnership"
                        sJob = "SA800"
                    Case Else
                        sJob = ""
                End Select

                'check we have a contact type - else use default 
                Me.AddContactRecord(customerArray)

                ' Every type except "person" gets a CCF record, including charities and unmatched
                ' values.
                Select Case LCase(customerArray(MapValue(37, MapArray, 1)))
                    Case "person"
                    Case Else
                        Me.AddCCFRecord(customerArray)
                End Select

                ' New clients go into iUpdateCount too, the same counter the update branch uses.
                iUpdateCount += 1
            End If
        End Sub

        ''' <summary>
        ''' Handles four job codes, matched case-insensitively; any other code, including "",
        ''' returns with nothing saved. Each branch follows the same order: license check, set the
        ''' period and Status 1, Save against PMLatestClientRefno, store the new REPID in the
        ''' client's GUID column, update the tables holding GUIDs, then add the service between
        ''' OpenDBs and CloseDBs.
        ''' </summary>
        Private Sub CreateJob(ByVal sjob As String, ByVal customerArray() As String)
            Dim oJB As JobStages.JobStage = New JobStages.JobStage
            Select Case sjob.ToUpper
                Case "CT600"
                    Dim sYearEnd As String = customerArray(Me.TaxIndex)
                    Dim sCTStartDate As String
                    ' CT600 treats an index of 0 or less as unset and falls back to today's date,
                    ' separately for start and end. A column value that CDate cannot parse throws
                    ' inside the With block below.
                    If Me.CTStartDateIndex > 0 Then
                        sCTStartDate = customerArray(Me.CTStartDateIndex)
                    Else
                        sCTStartDate = Now.Date.ToShortDateString
                    End If
                    Dim sCTEndDate As String
                    If CTEndDateIndex > 0 Then
                        sCTEndDate = customerArray(Me.CTEndDateIndex)
                    Else
                        sCTEndDate = Now.Date.ToShortDateString
                    End If
                    ' - not sure what we should use for the end date - 1 year plus start date?

                    Dim bSuccess As Boolean
                    Dim PrevJobNo As Long
                    Dim bPrevServiceExists As Boolean

                    Dim oPRG As New clsProgramCT()

                    Dim sErrString As String = ""

                    ' Runs against the new program object before any of its fields are set or it
                    ' is saved.
                    clsClientM.CheckLicense(oPRG, PrevJobNo, bPrevServiceExists, sErrString, False)

                    With oPRG
                        .PeriodFrom = CDate(sCTStartDate)
                        .PeriodTo = CDate(sCTEndDate)
                        .ReturnLength = "SHORT"
                        .Status = 1

                        Dim bSaveOK As Boolean = oPRG.Save(Me.PMLatestClientRefno, "")

                        ' When Save fails nothing further happens here: no GUID update, no service
                        ' and no error raised.
                        If bSaveOK Then

                            ' The label is start and end in dd/MM/yyyy joined by a hyphen, giving
                            ' the form dd/MM/yyyy-dd/MM/yyyy.
                            Dim labelperiod As String = Format(.PeriodFrom, "dd/MM/yyyy") & "-" & Format(.PeriodTo, "dd/MM/yyyy")

                            Dim REPID As String = .REPID

                            ' The client's GUID column is written before getClientGUIDValues
                            ' re-reads the client's GUIDs, so the values passed on below are read
                            ' after this write.
                            oCS_BLL.UpdateGUID(Me.PMLatestClientRefno, "GUIDCT", REPID)
                            Dim oGUIDs As New clsOTHERGUIDs
                            oGUIDs = oCS_BLL.getClientGUIDValues(Me.PMLatestClientRefno, False)
                            'you really ought to update the report guids before anything else 
                            clsReflection.UpdateTablesContainingGUIDs(REPID, "GUIDASSCT", "GUIDCT", oGUIDs.TAX, oGUIDs.AP, .OldREPID, oGUIDs.Pay, oGUIDs.Trusts, oGUIDs.P11D, Me.PMLatestClientRefno.ToString)
                            oGUIDs = Nothing
                            oJB.OpenDBs()

                            bSuccess = oJB.AddServiceNEW("CT600", REPID, labelperiod, Nothing, False)

                            oJB.CloseDBs()
                        End If
                    End With

                Case "SA100"
                    Dim sYearEnd As String = customerArray(Me.TaxIndex)

                    Dim oPRG As New clsProgramTAX("100")

                    Dim PrevJobNo As Long
                    Dim bPrevServiceExists As Boolean

                    Dim sErrString As String = ""

                    clsClientM.CheckLicense(oPRG, PrevJobNo, bPrevServiceExists, sErrString, False)
                    With oPRG
                        ' Here -1 is the unset marker, unlike the "> 0" test in CT600, so a
                        ' CTStartDateIndex of 0 reads column 0. Without a column, the period is
                        ' the tax year from GetTaxPeriod.
                        If Me.CTStartDateIndex = -1 Then
                            .Period = GetTaxPeriod(Me.PMDebug)
                        Else
                            .Period = customerArray(Me.CTStartDateIndex)
                        End If
                        ' - not sure what we should use for the end date - 1 year plus start date?
                        Dim bSuccess As Boolean

                        .Status = 1

                        Dim bSaveOK As Boolean = oPRG.Save(Me.PMLatestClientRefno, "")

                        If bSaveOK Then

                            ' The label is the period itself, so a GetTaxPeriod result of Y gives
                            ' the label "Y".
                            Dim labelperiod As String = .Period
                            Dim REPID As String = .REPID
                            ' SA100 and SA800 both write their REPID to the same GUIDTAX column.
                            oCS_BLL.UpdateGUID(Me.PMLatestClientRefno, "GUIDTAX", REPID)
                            Dim oGUIDs As New clsOTHERGUIDs
                            oGUIDs = oCS_BLL.getClientGUIDValues(Me.PMLatestClientRefno, False)
                            'you really ought to update the report guids before anything else 
                            clsReflection.UpdateTablesContainingGUIDs(REPID, "GUIDASSTAX", "GUIDTAX", oGUIDs.TAX, oGUIDs.AP, oPRG.OldREPID, oGUIDs.Pay, oGUIDs.Trusts, oGUIDs.P11D, Me.PMLatestClientRefno.ToString)
                            oGUIDs = Nothing
                            oJB.OpenDBs()

                            bSuccess = oJB.AddServiceNEW("SA100", REPID, labelperiod, Nothing, False)

                            oJB.CloseDBs()
                        End If
                    End With

                ' SA800 follows SA100 step for step, differing only in the "800" program type and
                ' the service code.
                Case "SA800"
                    Dim sYearEnd As String = customerArray(Me.TaxIndex)

                    Dim oPRG As New clsProgramTAX("800")

                    Dim PrevJobNo As Long
                    Dim bPrevServiceExists As Boolean

                    Dim sErrString As String = ""

                    clsClientM.CheckLicense(oPRG, PrevJobNo, bPrevServiceExists, sErrString, False)
                    With oPRG
                        If Me.CTStartDateIndex = -1 Then
                            .Period = GetTaxPeriod(Me.PMDebug)
                        Else
                            .Period = customerArray(Me.CTStartDateIndex)
                        End If
                        ' - not sure what we should use for the end date - 1 year plus start date?
                        Dim bSuccess As Boolean

                        .Status = 1

                        Dim bSaveOK As Boolean = oPRG.Save(Me.PMLatestClientRefno, "")

                        If bSaveOK Then

                            Dim labelperiod As String = .Period
                            Dim REPID As String = .REPID
                            oCS_BLL.UpdateGUID(Me.PMLatestClientRefno, "GUIDTAX", REPID)
                            Dim oGUIDs As New clsOTHERGUIDs
                            oGUIDs = oCS_BLL.getClientGUIDValues(Me.PMLatestClientRefno, False)
                            'you really ought to update the report guids before anything else 
                            clsReflection.UpdateTablesContainingGUIDs(REPID, "GUIDASSTAX", "GUIDTAX", oGUIDs.TAX, oGUIDs.AP, oPRG.OldREPID, oGUIDs.Pay, oGUIDs.Trusts, oGUIDs.P11D, Me.PMLatestClientRefno.ToString)
                            oGUIDs = Nothing
                            oJB.OpenDBs()

                            bSuccess = oJB.AddServiceNEW("SA800", REPID, labelperiod, Nothing, False)

                            oJB.CloseDBs()
                        End If
                    End With
                ' SA900 builds a "900" program and keeps its REPID in GUIDTRUSTS, passing the
                ' GUIDASSTRUSTS and GUIDTRUSTS names instead of the tax ones.
                Case "SA900"
                    Dim oPRG As New clsProgramTAX("900")

                    Dim PrevJobNo As Long
                    Dim bPrevServiceExists As Boolean

                    Dim sErrString As String = ""

                    clsClientM.CheckLicense(oPRG, PrevJobNo, bPrevServiceExists, sErrString, False)
                    With oPRG
                        If Me.CTStartDateIndex = -1 Then
                            .Period = GetTaxPeriod(Me.PMDebug)
                        Else
                            .Period = customerArray(Me.CTStartDateIndex)
                        End If
                        ' - not sure what we should use for the end date - 1 year plus start date?
                        Dim bSuccess As Boolean

                        .Status = 1

                        Dim bSaveOK As Boolean = oPRG.Save(Me.PMLatestClientRefno, "")

                        If bSaveOK Then

                            Dim labelperiod As String = .Period
                            Dim REPID As String = .REPID
                            oCS_BLL.UpdateGUID(Me.PMLatestClientRefno, "GUIDTRUSTS", REPID)
                            Dim oGUIDs As New clsOTHERGUIDs
                            oGUIDs = oCS_BLL.getClientGUIDValues(Me.PMLatestClientRefno, False)
                            'you really ought to update the report guids before anything else 
                            clsReflection.UpdateTablesContainingGUIDs(REPID, "GUIDASSTRUSTS", "GUIDTRUSTS", oGUIDs.TAX, oGUIDs.AP, oPRG.OldREPID, oGUIDs.Pay, oGUIDs.Trusts, oGUIDs.P11D, Me.PMLatestClientRefno.ToString)
                            oGUIDs = Nothing
                            oJB.OpenDBs()

                            bSuccess = oJB.AddServiceNEW("SA900", REPID, labelperiod, Nothing, False)

                            oJB.CloseDBs()
                        End If
                    End With
                ' Unrecognised codes leave before any database is opened or anything is saved.
                Case Else
                    Exit Sub
            End Select

        End Sub

        ''' <summary>
        ''' Returns the start year of the current tax year, switching on 6 April: on 5 April of year
        ''' Y it returns Y-1, and from 6 April it returns Y. With bDebug True it always returns the
        ''' calendar year. CreateJob assigns the result to Period.
        ''' </summary>
        Private Function GetTaxPeriod(ByVal bDebug As Boolean) As Integer
            'FRD20110378 return this year or last year - likely this year 

            If bDebug = True Then
                Return Now.Year
            Else
                'Return the current tax year - which runs from April to end of March
                If Now.Date.Month < 4 Then
                    Return Now.Year - 1
                ElseIf Now.Date.Month = 4 Then
                    If Now.Day < 6 Then
                        Return Now.Year - 1
                    Else
                        Return Now.Year
                    End If
                Else
                    Return Now.Year
                End If
            End If
        End Function

        ''' <summary>
        ''' CreateJob saves against PMLatestClientRefno, so this must be called while that still
        ''' names the row's client, as it does right after ImportClientMapped adds a client.
        ''' </summary>
        Public Sub PartCreateService(ByVal sJob As String, ByVal customerArray() As String)

            Dim oJB As JobStages.JobStage = New JobStages.JobStage
            ' Lanviria and Custom files create a job only when the tax column holds "y" in either
            ' case. BRAROZO files always do, and other file types create none.
            Select Case Me.MapFileType
                Case ImportFileType.Lanviria, ImportFileType.Custom
                    ' customerArray(TaxIndex) is read outside the Try, so an index beyond the row
                    ' throws without setting ErrorMessage. A Nothing cell is skipped rather than
                    ' failing.
                    If customerArray(Me.TaxIndex) IsNot Nothing AndAlso customerArray(Me.TaxIndex).ToLower = "y" Then
                        Try
                            CreateJob(sJob, customerArray)
                        Catch ex As Exception
                            ' The message is kept on ErrorMessage and the exception rethrown with
                            ' Throw, so the caller sees the failure and can still read the text
                            ' afterwards.
                            Me.ErrorMessage = ex.Message
                            Throw
                        End Try
                    End If
                Case ImportFileType.BRAROZO
                    Try
                        CreateJob(sJob, customerArray)
                    Catch ex As Exception
                        Me.ErrorMessage = ex.Message
                        Throw
                    End Try
            End Select
        End Sub


        ''' <summary>
        ''' Imports a company row by fixed position: 0 client ID, 1 name, 3 type code, 4-8 address,
        ''' 9 postcode, 10 phone, 13 registration number, 14 mobile. Index 10 is read
        ''' unconditionally, so at least 11 elements are needed; 13 and 14 are optional. No
        ''' existing-ID check is made here, and each cell is cut with Left, so a 60-character ID
        ''' keeps its first 50.
        ''' </summary>
        Public Sub ImportCompanyUnMapped(ByVal customerArray() As String)
            'safest to always count these up
            Dim oRow As ClientManager_DAL.ds_ClientManager.CLIENTSTORERow
            'upload the standard address and contact details here
            oRow = Me.fClientTable.NewRow
            oRow.REPID = GlobalFunctions.CreateSafeGUID()
            oRow.ASSIGNEDTO = "Administrator"
            oRow.STATUS = "Active"
            oRow.invisible = False
            oRow.GovLaw = ""

            'individual fields here
            oRow.Gender = ""
            oRow.Forename = ""
            oRow.EMAIL = ""
            oRow.FAX = ""
            oRow.PHONE = ""

            'info we have gathered
            oRow.CLIENTID = Microsoft.VisualBasic.Left(customerArray(0), 50)
            oRow.NAME = Microsoft.VisualBasic.Left(customerArray(1), 160)
            ' Later assignments win, so the stored STATUS is "ACTIVE" and ASSIGNEDTO becomes
            ' "ADMINISTRATOR" below.
            oRow.STATUS = "ACTIVE"
            'Take the company type from the given values or add as other
            Select Case customerArray(3)
                Case "PAR"
                    oRow.TYPE = "Partnership"
                Case "LTD"
                    oRow.TYPE = "Company limited by shares"
                Case "SOL"
                    Dim sForename As String = ""
                    oRow.TYPE = "Sole Trader"
                    Dim sNameElements() As String = Split(customerArray(1), " ")
                    Dim sSurName As String = sNameElements(UBound(sNameElements))
                    For sName As Integer = 0 To UBound(sNameElements) - 1
                        sForename &= " " & sNameElements(sName)
                    Next
                    ' Sole traders also get the whole name as BNAME, cut to 200 characters.
                    oRow.BNAME = Microsoft.VisualBasic.Left(customerArray(1), 200)
                Case Else
                    oRow.TYPE = "Other"
            End Select
            If UBound(customerArray) >= 14 Then
                oRow.MOBILE = Microsoft.VisualBasic.Left(customerArray(14), 100)
            End If

            oRow.PHONE = Microsoft.VisualBasic.Left(customerArray(10), 50)

            'STOCK FIELDS
            oRow.Associated = 0
            oRow.UTYPE = "Current"
            oRow.ASSIGNEDTO = "ADMINISTRATOR" ' should be: EmployeeID
            If UBound(customerArray) >= 13 Then
                oRow.RegisteredNo = Microsoft.VisualBasic.Left(customerArray(13), 50)
            End If
            ' Insert must come before getLatestRefno so the Refno read back belongs to the new
            ' client, which then links the contact through Clientno.
            oCS_BLL.Insert(oRow)

            'get the id - then insert the contact - should only be one contact - personal - which is main contact

            Dim iClientNo As Integer = oCS_BLL.getLatestRefno("clientstore")

            Dim oContRow As ClientManager_DAL.ds_ClientManager.ContactRow = Me.fContactTable.NewRow
            oContRow.Clientno = iClientNo
            ' Columns 4-8 are packed into the four address slots without gaps.
            SetContactAddressWithoutSpaces(oContRow, customerArray(4), customerArray(5), customerArray(6), customerArray(7), customerArray(8))
            oContRow.item1Postcode = Microsoft.VisualBasic.Left(customerArray(9), 10)
            oContRow.item2Postcode = Microsoft.VisualBasic.Left(customerArray(9), 10)
            oContRow.item1Telephone = Microsoft.VisualBasic.Left(customerArray(10), 150)
            oContRow.item2Telephone = Microsoft.VisualBasic.Left(customerArray(10), 150)
            If UBound(customerArray) >= 14 Then
                oContRow.item1Mobile = Microsoft.VisualBasic.Left(customerArray(14), 30)
            End If

            Me.oCN_BLL.Add(oContRow)
            iImportCount += 1
        End Sub

        ''' <summary>
        ''' Imports an individual by fixed position: 0 client ID, 1 surname, 2 forename, 3 title, 4
        ''' salutation, 5-9 address, 10 postcode, 11 phone, 12 fax, 16 NINO, 17 UTR. At least 11
        ''' elements are needed; later columns are read only when present. A non-empty ID that
        ''' CheckNewClientID rejects skips the row silently and leaves iImportCount unchanged, while
        ''' an empty ID is always imported.
        ''' </summary>
        Public Sub ImportIndividualUnmapped(ByVal customerArray() As String)
            Dim oRow As ClientManager_DAL.ds_ClientManager.CLIENTSTORERow
            Dim oContRow As ClientManager_DAL.ds_ClientManager.ContactRow
            'upload the standard address and contact details here
            Dim bContinue As Boolean
            oRow = Me.fClientTable.NewRow
            Try

                If customerArray(0) <> "" Then
                    bContinue = CheckNewClientID(Microsoft.VisualBasic.Left(customerArray(0), 50))
                Else
                    bContinue = True
                End If
                If bContinue Then
                    oRow.REPID = GlobalFunctions.CreateSafeGUID()
                    oRow.ASSIGNEDTO = "Administrator"
                    oRow.STATUS = "Active"
                    oRow.invisible = False
                    oRow.GovLaw = ""

                    'individual fields here
                    oRow.Gender = ""
                    oRow.Forename = ""
                    oRow.EMAIL = ""
                    oRow.FAX = ""
                    oRow.PHONE = ""

                    'info we have gathered
                    oRow.Title = Microsoft.VisualBasic.Left(customerArray(3), 150)
                    ' Only the listed titles are kept; any other value, or an empty one, becomes
                    ' "Mr".
                    If customerArray(3) <> "" Then
                        If customerArray(3) = "Mr" Or customerArray(3) = "Miss" Or customerArray(3) = "Ms" Or customerArray(3) = "Mrs" Or _
                          customerArray(3) = "Dr" Or customerArray(3) = "Sir" Or customerArray(3) = "Rev" Or customerArray(3) = "Prof" Or _
                          customerArray(3) = "Lord" Or customerArray(3) = "Lady" Or customerArray(3) = "Dame" Then
                            oRow.Title = Microsoft.VisualBasic.Left(customerArray(3), 150)
                        Else
                            oRow.Title = "Mr"
                        End If
                    Else
                        oRow.Title = "Mr"
                    End If
                    If oRow.IsTitleNull Then oRow.Title = "Mr"
                    oRow.Forename = Microsoft.VisualBasic.Left(customerArray(2), 100)
                    oRow.Surname = Microsoft.VisualBasic.Left(customerArray(1), 50)
                    oRow.TYPE = "Individual"
                    ' NAME joins title, forename and surname with spaces, so "Dr", "Ann" and "Lee"
                    ' give "Dr Ann Lee", cut to 160 characters.
                    oRow.NAME = Microsoft.VisualBasic.Left(oRow.Title & " " & oRow.Forename & " " & oRow.Surname, 160)

                    oRow.DateCreated = Now.Date
                    ' The PHONE set here when UBound is exactly 11 is repeated by the >= 11 test
                    ' below, which also covers longer rows.
                    If UBound(customerArray) = 11 Then
                        oRow.PHONE = Microsoft.VisualBasic.Left(customerArray(11), 50)
                    End If

                    ' Gender tests the raw title cell, not the stored Title, so an unlisted title
                    ' that was replaced by "Mr" still gives "Male".
                    If customerArray(3) = "Miss" Or customerArray(3) = "Ms" Or customerArray(3) = "Mrs" Or _
                       customerArray(3) = "Lady" Or customerArray(3) = "Dame" Then
                        oRow.Gender = "Female"
                    Else
                        oRow.Gender = "Male"
                    End If
                    oRow.CLIENTID = Microsoft.VisualBasic.Left(customerArray(0), 50)

                    oRow.STATUS = "Active"

                    'STOCK FIELDS
                    oRow.Associated = 0
                    oRow.UTYPE = "Current"
                    oRow.ASSIGNEDTO = "ADMINISTRATOR" ' should be: EmployeeID
                    If UBound(customerArray) >= 16 Then
                        oRow.NINO = Microsoft.VisualBasic.Left(customerArray(16), 50)
                    End If
                    If UBound(customerArray) >= 17 Then
                        oRow.UTR = Microsoft.VisualBasic.Left(customerArray(17), 10)
                    End If
                    If UBound(customerArray) >= 11 Then
                        oRow.PHONE = Microsoft.VisualBasic.Left(customerArray(11), 50)
                    End If
                    oCS_BLL.Insert(oRow)

                    'get the id - then insert the contact - should only be one contact - personal - which is main contact

                    Dim iClientNo As Integer = oCS_BLL.getLatestRefno("clientstore")

                    oContRow = Me.fContactTable.NewRow
                    ' Columns 5-9 are packed into the four address slots. The contact is tied to
                    ' the client through the Clientno read back after the insert.
                    SetContactAddressWithoutSpaces(oContRow, customerArray(5), customerArray(6), customerArray(7), customerArray(8), customerArray(9))

                    oContRow.Clientno = iClientNo
                    oContRow.item1Salutation = Microsoft.VisualBasic.Left(customerArray(4), 150)
                    oContRow.item2Salutation = Microsoft.VisualBasic.Left(customerArray(4), 150)
                    oContRow.item1Postcode = Microsoft.VisualBasic.Left(customerArray(10), 10)
                    oContRow.item2Postcode = Microsoft.VisualBasic.Left(customerArray(10), 10)
                    If UBound(customerArray) >= 11 Then
                        oContRow.item1Telephone = Microsoft.VisualBasic.Left(customerArray(11), 100)
                        oContRow.item2Telephone = Microsoft.VisualBasic.Left(customerArray(11), 100)
                    End If
                    If UBound(customerArray) >= 12 Then
                        oContRow.item1Fax = Microsoft.VisualBasic.Left(customerArray(12), 50)
                        oContRow.item2Fax = Microsoft.VisualBasic.Left(customerArray(12), 50)
                    End If
                    Me.oCN_BLL.Add(oContRow)
                    iImportCount += 1
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Fills address slots 1 to 4 from five lines, skipping empty ones (a Nothing line also
        ''' compares equal to "") so no gap is left. For example, "1 High St", "", "Town", "County"
        ''' and "Shire" give the slots "1 High St", "Town", "County" and "Shire". With all five
        ''' filled, the fifth is dropped because iPointer is 5 by then.
        ''' </summary>
        Private Sub SetContactAddressWithoutSpaces(ByRef rwContact As ClientManager_DAL.ds_ClientManager.ContactRow, ByVal sAdd1 As String, ByVal sAdd2 As String, ByVal sAdd3 As String, ByVal sAdd4 As String, ByVal sAdd5 As String)
            Dim iPointer As Integer = 1
            If sAdd1 <> "" Then
                SetAddressLine(rwContact, sAdd1, iPointer)
                iPointer += 1
            End If
            If sAdd2 <> "" Then
                SetAddressLine(rwContact, sAdd2, iPointer)
                iPointer += 1
            End If
            If sAdd3 <> "" Then
                SetAddressLine(rwContact, sAdd3, iPointer)
                iPointer += 1
            End If
            ' The first three lines can reach at most slot 3, so only the fourth and fifth need
            ' the limit of slot 4.
            If iPointer <= 4 Then
                If sAdd4 <> "" Then
                    SetAddressLine(rwContact, sAdd4, iPointer)
                    iPointer += 1
                End If
            End If
            If iPointer <= 4 Then
                If sAdd5 <> "" Then
                    SetAddressLine(rwContact, sAdd5, iPointer)
                    iPointer += 1
                End If
            End If

        End Sub

        ''' <summary>
        ''' Writes one line to both the item1 and item2 copies of the given slot, cut to 150
        ''' characters. A position outside 1-4 writes nothing.
        ''' </summary>
        Private Sub SetAddressLine(ByRef rwCo As ClientManager_DAL.ds_ClientManager.ContactRow, ByRef sVal As String, ByVal iPos As Integer)
            Select Case iPos
                Case 1
                    rwCo.item1Address1 = Microsoft.VisualBasic.Left(sVal, 150)
                    rwCo.item2Address1 = Microsoft.VisualBasic.Left(sVal, 150)
                Case 2
                    rwCo.item1Address2 = Microsoft.VisualBasic.Left(sVal, 150)
                    rwCo.item2Address2 = Microsoft.VisualBasic.Left(sVal, 150)
                Case 3
                    rwCo.item1Address3 = Microsoft.VisualBasic.Left(sVal, 150)
                    rwCo.item2Address3 = Microsoft.VisualBasic.Left(sVal, 150)
                Case 4
                    rwCo.item1Address4 = Microsoft.VisualBasic.Left(sVal, 150)
                    rwCo.item2Address4 = Microsoft.VisualBasic.Left(sVal, 150)
            End Select
        End Sub

        ''' <summary>
        ''' Stores the column map with one element per list entry and sets MappingExists; an empty
        ''' list leaves a zero-length array. With PMDebug2 the array is replaced by a new one from
        ''' ToArray; otherwise the resized array is filled in place. Both paths end with the same
        ''' values.
        ''' </summary>
        Public Sub SetMapArray(ByVal lst As List(Of Integer))
            ReDim Preserve arrMapArray(lst.Count - 1)
            Me.MappingExists = True
            If Me.PMDebug2 = True Then
                Me.arrMapArray = lst.ToArray
            Else
                For n As Integer = 0 To lst.Count - 1
                    arrMapArray(n) = lst.Item(n)
                Next
            End If
        End Sub

#End Region


        ''' <summary>
        ''' Returns False without a lookup for an empty ID, and doubles single quotes before calling
        ''' GetBy_ClientID. On a match it sets PMLatestClientRefno to the first row's Refno and
        ''' loads that client's contacts into fContactTable. fClientTable is replaced by the lookup
        ''' result even when no rows are found.
        ''' </summary>
        Private Function DoesClientExist(ByVal sID As String) As Boolean
            DoesClientExist = False

            If sID <> "" Then
                Try
                    fClientTable = oCS_BLL.GetBy_ClientID(Replace(sID.ToString, "'", "''"))
                    If Not fClientTable Is Nothing Then
                        If fClientTable.Rows.Count > 0 Then
                            Me.PMLatestClientRefno = fClientTable(0).Refno
                            DoesClientExist = True
                            fContactTable = oCN_BLL.GetBy_ClientNo(Me.PMLatestClientRefno)
                        End If
                    End If
                Catch ex As Exception
                    Throw ex
                End Try
            End If
        End Function

    End Class

End Namespace
