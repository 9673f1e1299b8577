' Checks whether a client can be archived or deleted, archives or restores its product records and
' client code, and removes client data on or before a cutoff date. CheckClientStateFor loads the
' client's product GUIDs into a shared field, builds a shared SQL filter from them, then runs each
' check; every check appends text to one of two shared builders. ArchiveProducts reuses those
' loaded GUIDs, so it expects the check to have run first on the same instance. DeleteClient
' removes the client's core rows inside one transaction, while DeleteClientDataFrom works table by
' table against a date and records what it removed in sInfo.
Imports System.Data.Common
Imports System.IO
Imports DAC_DAL

Public Class clsArchive

    ''' <summary>
    ''' Defaults to "N/A"; DeleteClientDataFrom matches SAIL and Log_Events rows on this value when
    ''' deleting a whole client, so callers set it first.
    ''' </summary>
    Private _sRepID As String = "N/A"
    Private _sType As String = "N/A"
    ''' <summary>
    ''' Reference number of the client; every query, update and delete in the class is keyed on it,
    ''' so it must be set before any public method is called.
    ''' </summary>
    Private _lClientRefno As Long
    ''' <summary>
    ''' Filled by CheckClientState from the client store; until then it is a freshly constructed
    ''' object, and ArchiveProducts and GUIDParameters read whatever it holds.
    ''' </summary>
    Private GUIDs As New clsOTHERGUIDs
    ''' <summary>
    ''' Collects notes from the checks. For an archive check these are only reported, but for a
    ''' delete check any note here blocks the delete.
    ''' </summary>
    Private lstResponse As New System.Text.StringBuilder
    ''' <summary>
    ''' Collects reasons that block both archive and delete: unbilled timesheets and active client
    ''' links. Neither builder is cleared, so repeated checks on one instance accumulate text.
    ''' </summary>
    Private lstUnableArchive As New System.Text.StringBuilder
    Private _sClientID As String
    Private _ClientName As String = String.Empty
    ''' <summary>
    ''' SQL fragment of six AND conditions built by CreateGUIDClause; it is appended to count
    ''' queries and must be paired with GUIDParameters.
    ''' </summary>
    Private m_GUID_AND_Clause As String
    Private _sCode As String
    ''' <summary>
    ''' Report of rows removed by DeleteClientDataFrom, one line per table; its being non-empty is
    ''' what makes that method return True.
    ''' </summary>
    Private m_sInfo As String = ""

    Public Property sType() As String
        Get
            Return _sType
        End Get
        Set(ByVal Value As String)
            _sType = Value
        End Set
    End Property

    Public Property sRepID() As String
        Get
            Return _sRepID
        End Get
        Set(ByVal Value As String)
            _sRepID = Value
        End Set
    End Property

    Public Property lClientRefno() As Long
        Get
            Return _lClientRefno
        End Get
        Set(ByVal Value As Long)
            _lClientRefno = Value
        End Set
    End Property

    Public Property sClientID() As String
        Get
            Return _sClientID

        End Get
        Set(ByVal Value As String)
            _sClientID = Value

        End Set
    End Property

    Public Property sClientName() As String
        Get
            Return Me._ClientName
        End Get
        Set(value As String)
            Me._ClientName = value
        End Set
    End Property

    Public Property sInfo() As String
        Get
            Return Me.m_sInfo
        End Get
        Set(value As String)
            Me.m_sInfo = value
        End Set
    End Property

    Private Property sCode() As String
        Get
            Return Me._sCode
        End Get
        Set(value As String)
            Me._sCode = value
        End Set
    End Property
    ''' <summary>
    ''' Public entry point for the state check; pArchive receives whether the action may go ahead
    ''' and the return value is the text to show the user.
    ''' </summary>
    Public Function CheckClientStateFor(ByVal pWhat As eCheckFor, ByRef pArchive As Boolean) As String

        Return CheckClientState(pWhat, pArchive)

    End Function

    ''' <summary>
    ''' Runs the GUID load, the clause build and all checks in a fixed order, then chooses the
    ''' result by mode. Example: in Archive mode with only "A PDF link exists." noted, pArchive is
    ''' True and that note is returned; in Delete mode the same note sets pArchive False.
    ''' </summary>
    Private Function CheckClientState(ByVal pWhat As eCheckFor, ByRef pArchive As Boolean) As String
        Dim retVal As String

        Dim acc As New ClientStoreBLL
        ' Loads the six product GUIDs for lClientRefno; everything below, including
        ' ArchiveProducts later, depends on this field.
        GUIDs = CType(acc.getClientGUIDValues(lClientRefno, False), clsOTHERGUIDs)

        ' Must run before any check that appends m_GUID_AND_Clause, or those queries would be
        ' built without the GUID filter.
        Me.CreateGUIDClause()

        'need to cover all variations - as I dont know what form the GUID of a service will be eg. might be null or N/A
        If GUIDs.TAX <> "N/A" And GUIDs.AP <> "N/A" And GUIDs.CT <> "N/A" And GUIDs.Trusts <> "N/A" Then
            ' Only runs when four of the GUIDs are known, since "N/A" values would match every
            ' client without a product.
            Me.FindDuplicateGUIDs()
        End If

        ' Each product is checked in its own database by its GUID; Check skips any GUID that is
        ' "N/A" or empty.
        Me.Check("AP", GUIDs.AP)
        Me.Check("SA100", GUIDs.TAX)
        Me.Check("CT600", GUIDs.CT)
        Me.Check("SA900", GUIDs.Trusts)

        Me.CheckPDFLink()

        ' Groups, communications and open diary entries only matter for a delete; an archive keeps
        ' these records.
        If pWhat = eCheckFor.Delete Then
            Me.CheckGroups()
            Me.CheckCommunications()
            Me.CheckDeadlines()
        End If

        Me.CheckJobStages()
        Me.CheckTimesheets()

        Me.CheckLinkManagement()

        ' Archive mode is blocked only by lstUnableArchive and otherwise returns the informational
        ' notes; the other mode is blocked by either builder and returns an empty string when both
        ' are empty.
        If pWhat = eCheckFor.Archive Then
            If Not String.IsNullOrEmpty(Me.lstUnableArchive.ToString) Then
                pArchive = False
                retVal = " for the following reasons: -" & vbCrLf & Me.lstUnableArchive.ToString
            Else
                pArchive = True
                retVal = vbCrLf & Me.lstResponse.ToString
            End If
        Else
            ' Any note at all, blocking or informational, stops the action in this branch.
            If Not String.IsNullOrEmpty(Me.lstUnableArchive.ToString) OrElse Not String.IsNullOrEmpty(Me.lstResponse.ToString) Then
                pArchive = False
                retVal = " for the following reasons: -" & vbCrLf & Me.lstUnableArchive.ToString & Me.lstResponse.ToString

            Else
                pArchive = True
                retVal = String.Empty
            End If
        End If


        Return retVal

    End Function

    ''' <summary>
    ''' Builds the six conditions in the same order as GUIDParameters lists its parameters, which
    ''' matters where the provider binds parameters by position rather than by name.
    ''' </summary>
    Private Sub CreateGUIDClause()
        m_GUID_AND_Clause = " AND GUIDTax = @GUIDTAX"
        m_GUID_AND_Clause &= " AND GUIDAP = @GUIDAP"
        m_GUID_AND_Clause &= " AND GUIDCT = @GUIDCT"
        m_GUID_AND_Clause &= " AND GUIDP11D = @GUIDP11D"
        m_GUID_AND_Clause &= " AND GUIDPay = @GUIDPAY"
        m_GUID_AND_Clause &= " AND GUIDTrusts = @GUIDTRUSTS"

    End Sub

    ''' <summary>
    ''' Creates a new parameter array on each call, so each query gets its own set; the six values
    ''' come from the GUIDs field.
    ''' </summary>
    Private Function GUIDParameters() As DbParameter()
        Return New DbParameter() {clsClientM.Parameter("@GUIDTAX", GUIDs.TAX), _
                                  clsClientM.Parameter("@GUIDAP", GUIDs.AP), _
                                  clsClientM.Parameter("@GUIDCT", GUIDs.CT), _
                                  clsClientM.Parameter("@GUIDP11D", GUIDs.P11D), _
                                  clsClientM.Parameter("@GUIDPAY", GUIDs.Pay), _
                                  clsClientM.Parameter("@GUIDTRUSTS", GUIDs.Trusts)}
    End Function

    Sub New()

    End Sub

    ''' <summary>
    ''' The sClientID parameter shadows the property of the same name, so the code passed in here is
    ''' the one renamed. Archiving prefixes the code with "ARC"; restoring strips the first five
    ''' characters and finds a free code.
    ''' </summary>
    Public Function ArchiveProducts(ByVal bArchive As Boolean, ByVal sClientID As String) As Boolean
        Dim sCodeInform As String = String.Empty
        Dim iCodeInc As Integer = 0
        Dim sIncr As String = "ARC"
        Dim sStatus As String = String.Empty
        ' Sets the archive flag on each product record before the client code is changed; the same
        ' four updates run again below with the same flag.
        Update("AP", Me.GUIDs.AP, bArchive)
        Update("SA100", Me.GUIDs.TAX, bArchive)
        Update("SA900", Me.GUIDs.Trusts, bArchive)
        Update("CT600", Me.GUIDs.CT, bArchive)

        If bArchive Then
            ' First candidate is "ARC" + "00" + client ID, for example "ARC00SMITH01" for
            ' "SMITH01".
            sCodeInform = sIncr & "00" & sClientID
            ' Retries with an increasing counter while another archived client already uses the
            ' candidate; only archived rows are compared, see IsUniqueClientCodeArchived.
            Do While IsUniqueClientCodeArchived(sCodeInform) = False
                iCodeInc += 1
                sCodeInform = sIncr & GlobalFunctions.GenerateARCCode(iCodeInc) & sClientID
            Loop
            sStatus = "Archived"
        Else
            ' Update Client Code
            sStatus = "Active"
            If Not String.IsNullOrEmpty(sClientID) Then
                ' Drops the five-character prefix. Example: "ARC00ABC" has length 8, so Mid starts
                ' at 6 with a length of 5 and returns "ABC", since only three characters remain.
                sCodeInform = Mid(sClientID, 6, sClientID.Length - 3)
                ' Suffixes accumulate: if "ABC" is taken the next try is "ABC1", and if that is
                ' taken too it becomes "ABC12", because each pass appends to the previous
                ' candidate.
                Do While clsOptionsManager.IsUniqueClientCode(sCodeInform) = False
                    iCodeInc += 1
                    sCodeInform = sCodeInform & iCodeInc.ToString
                Loop
            End If


        End If
        Update("AP", Me.GUIDs.AP, bArchive)
        Update("SA100", Me.GUIDs.TAX, bArchive)
        Update("SA900", Me.GUIDs.Trusts, bArchive)
        Update("CT600", Me.GUIDs.CT, bArchive)

        ' Writes the new code and the matching status ("Archived" or "Active") for the client;
        ' when restoring with an empty sClientID, sCodeInform stays empty.
        Call clsReflection.Update_ClientID(_lClientRefno, sCodeInform, sClientID, True, sStatus)

        Return True

    End Function

    ''' <summary>
    ''' Returns True when no archived ClientStore row already has this CLIENTID; active clients with
    ''' the same code are not considered.
    ''' </summary>
    Private Function IsUniqueClientCodeArchived(ByVal Code As String) As Boolean

        Dim bIsUniqueClientCode As Boolean = False
        Dim ParamCode(0) As DbParameter
        ParamCode(0) = clsClientM.Parameter("@CODE", Code)

        If Dac.ExecuteDataTable("SELECT RefNo FROM ClientStore WHERE CLIENTID = @CODE AND [Status]='archived'", ParamCode).Rows.Count = 0 Then
            bIsUniqueClientCode = True
        Else
            bIsUniqueClientCode = False
        End If

        Return bIsUniqueClientCode
    End Function

    ''' <summary>
    ''' Counts PDF links for the client that also match all six GUIDs. Because of the GROUP BY, no
    ''' matching rows means no result row, hence the row count test before reading "num".
    ''' </summary>
    Private Sub CheckPDFLink()
        Dim doTable As DataTable
        Dim sSql As String
        sSql = String.Format("Select count(Clientno) as num from PDFLink where Clientno = {0}", lClientRefno) & m_GUID_AND_Clause & " Group By Clientno"
        doTable = Dac.ExecuteDataTable(sSql, GUIDParameters())
        If doTable.Rows.Count > 0 Then
            ' Example: num = 3 gives "There are 3 PDF links."; num = 1 gives the singular message.
            If doTable.Rows(0).Item("num") > 0 Then
                If doTable.Rows(0).Item("num") = 1 Then
                    Me.lstResponse.AppendLine("A PDF link exists.")
                Else
                    Me.lstResponse.AppendLine("There are " & doTable.Rows(0).Item("num") & " PDF links.")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only run for deletes; counts group memberships with the same GUID filter and adds a note to
    ''' lstResponse.
    ''' </summary>
    Private Sub CheckGroups()

        Dim doTable As DataTable
        Dim sSql As String
        sSql = String.Format("Select count(clientno) as num from Groups where Clientno = {0}", lClientRefno) & m_GUID_AND_Clause & " Group By Clientno"
        doTable = Dac.ExecuteDataTable(sSql, GUIDParameters())
        If doTable.Rows.Count > 0 Then
            If doTable.Rows(0).Item("num") > 0 Then
                If doTable.Rows(0).Item("num") = 1 Then
                    Me.lstResponse.AppendLine("Is a member of a group.")
                Else
                    Me.lstResponse.AppendLine("Is a member of " & doTable.Rows(0).Item("num") & " groups.")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only run for deletes; counts communication entries with the same GUID filter.
    ''' </summary>
    Private Sub CheckCommunications()

        Dim doTable As DataTable
        Dim sSql As String
        sSql = String.Format("Select count(clientno) as num from Communications where Clientno = {0}", lClientRefno) & m_GUID_AND_Clause & " Group By clientno"
        doTable = Dac.ExecuteDataTable(sSql, GUIDParameters())
        If doTable.Rows.Count > 0 Then
            If doTable.Rows(0).Item("num") > 0 Then
                If doTable.Rows(0).Item("num") = 1 Then
                    Me.lstResponse.AppendLine("A communication entry exists.")
                Else
                    Me.lstResponse.AppendLine("There are " & doTable.Rows(0).Item("num") & " communication entries.")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Counts diary entries still open and not soft-deleted, grouped by the complete flag so at
    ''' most one row comes back.
    ''' </summary>
    Private Sub CheckDeadlines()

        Dim doTable As DataTable
        Dim sSql As String
        sSql = String.Format("Select count(complete) as num from Deadlines where Complete=false AND Clientno = {0}", lClientRefno) & m_GUID_AND_Clause
        sSql &= " AND complete = false" & " AND DeletedTimeStamp Is Null" & " GROUP BY complete"
        doTable = Dac.ExecuteDataTable(sSql, GUIDParameters())
        If doTable.Rows.Count > 0 Then
            If doTable.Rows(0).Item("num") > 0 Then
                If doTable.Rows(0).Item("num") = 1 Then
                    Me.lstResponse.AppendLine("An incomplete diary entry exists.")
                Else
                    Me.lstResponse.AppendLine("There are " & doTable.Rows(0).Item("num") & " incomplete diary entries.")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Incomplete jobs are informational: they block a delete but not an archive.
    ''' </summary>
    Private Sub CheckJobStages()
        ' Check If there are incomplete Job Stages not assiged to a timesheet
        Dim lCount As Long = 0
        ' The count comes from the service manager rather than a direct query, and the GUID filter
        ' is not applied here.
        lCount = clsServiceManager.GetCountOfServicesForClient(_lClientRefno, ServiceCompleteCondition.Incomplete)
        If lCount > 0 Then
            If lCount = 1 Then
                Me.lstResponse.AppendLine("An incomplete job exists.")
            Else
                Me.lstResponse.AppendLine("There are " & lCount.ToString & " incomplete jobs.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counts timesheet rows that are unbilled and have no bill reference; it does not use the GUID
    ''' filter or parameters. Any such row goes into lstUnableArchive and so blocks an archive too.
    ''' </summary>
    Private Sub CheckTimesheets()

        Dim doTable As DataTable
        Dim sSql As String
        sSql = String.Format("Select count(billed) as num from TimesheetBuildup where billed=false and Clientno = {0}", lClientRefno) & " AND billed = false and billeref=0"
        sSql &= " GROUP BY billed"
        ' ExecDataReader returns a DataTable here, so the same row and "num" handling as the other
        ' checks applies.
        doTable = Dac.ExecDataReader(sSql, False)
        If doTable.Rows.Count > 0 Then
            If doTable.Rows(0).Item("num") > 0 Then
                If doTable.Rows(0).Item("num") = 1 Then
                    Me.lstUnableArchive.AppendLine("There is an unbilled timesheet.")
                Else
                    Me.lstUnableArchive.AppendLine("There are " & doTable.Rows(0).Item("num") & " unbilled timesheets.")
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Any active link blocks both actions; the messages give the count, a note about officers and
    ''' PSCs, and then one line per link.
    ''' </summary>
    Private Sub CheckLinkManagement()

        'Link management entry can only be "deleted" if check Deleted has ben ticked on the other side (other client)

        Dim iCountLinks As Long = clsSystemManager.GetActiveLinkCountForClient(Me._lClientRefno, True)

        If iCountLinks > 0 Then

            If iCountLinks = 1 Then
                Me.lstUnableArchive.AppendLine("A link to another client exists.")

            Else
                Me.lstUnableArchive.AppendLine("There are " & iCountLinks.ToString & " links to other clients.")

            End If
            ' This line is added whenever at least one link exists, whatever kind of link it is.
            Me.lstUnableArchive.AppendLine("Some links (officers and PSCs) can only be deleted from the company end.")
            ' Called for its side effect of appending numbered link lines; its return value is not
            ' used.
            Me.GetLinkManagementDetails()
        End If

        iCountLinks = 0

    End Sub

    ''' <summary>
    ''' Appends each link description with a one-based number, for example "Link 1: ..." and "Link
    ''' 2: ...".
    ''' </summary>
    Private Function GetLinkManagementDetails() As List(Of String)


        Dim lstLinkBlurb As List(Of String) = clsSystemManager.GetLinkDetailsForClient(Me._lClientRefno)

        If lstLinkBlurb.Count > 0 Then

            For L As Integer = 0 To lstLinkBlurb.Count - 1
                Me.lstUnableArchive.AppendLine("Link " & (L + 1).ToString & ": " & lstLinkBlurb(L))
            Next

        End If

    End Function

    ''' <summary>
    ''' Looks the GUID up as repid in the product's own table and connection, and notes that an
    ''' entry exists if any row matches. Example: a matching AP record adds "An Accounts Production
    ''' entry exists.".
    ''' </summary>
    Private Sub Check(ByVal sServiceName As String, ByVal sGuid As String)
        Dim proc As String
        Dim [ParamArray](0) As DbParameter
        Dim sTable As String
        Dim sConnection As String
        Dim sContext As String
        Dim eService As LanviriaDatabase = LanviriaDatabase.PM


        ' Products without a GUID are skipped, so no query runs against a database the client has
        ' no record in.
        If sGuid = "N/A" Or sGuid = "" Then
            Exit Sub
        Else

            Select Case sServiceName
                ' SA800 and SA100 share the tax database and its Persons table; SA900 uses the
                ' same table name in the trusts database.
                Case "SA800", "SA100"
                    eService = LanviriaDatabase.TAX
                    sTable = "Persons"
                    sConnection = clsClientM.TAXConnectionString

                    sContext = "An "
                Case "SA900"
                    eService = LanviriaDatabase.TRUSTS
                    sTable = "Persons"
                    sConnection = clsClientM.TRUSTSConnectionString

                    sContext = "An "

                Case "AP"
                    eService = LanviriaDatabase.AP
                    sTable = "sys_companyextra"
                    sConnection = clsClientM.APConnectionString
                    sContext = "An "

                Case "P11D"
                    eService = LanviriaDatabase.P11D
                    sTable = "sys_company"
                    sConnection = clsClientM.P11DConnectionString
                    sContext = "A "

                Case "CT600"
                    eService = LanviriaDatabase.CT
                    sTable = "Company "
                    sConnection = clsClientM.CTConnectionString
                    sContext = "A "
            End Select
            [ParamArray](0) = clsClientM.Parameter("@REPID", sGuid)
            ' The GUID is passed as a parameter, while the table name comes only from the fixed
            ' choices above.
            proc = "Select Refno from " & sTable & " where repid = @REPID"
            Dim doTable As DataTable = clsClientM.ExecuteTable2(sConnection, proc, eService, [ParamArray])
            ' Renamed only for the message text; the lookup above has already used the short name.
            If sServiceName = "AP" Then
                sServiceName = "Accounts Production"
            End If
            If doTable.Rows.Count > 0 Then
                Me.lstResponse.AppendLine(sContext & sServiceName & " entry exists.")
            End If
        End If

    End Sub


    ''' <summary>
    ''' Sets the archive flag for one product record matched by repid; the Boolean is written
    ''' straight into the SQL text. The AP case updates SYS_COMPANY through its join to
    ''' SYS_COMPANYEXTRA, and the CT600 case writes the flag to yearended.
    ''' </summary>
    Private Sub Update(ByVal sServiceName As String, ByVal sGuid As String, ByVal Barchive As Boolean)
        Dim proc As String
        Dim [ParamArray](0) As DbParameter
        Dim sConnection As String

        ' No GUID means the client has no record in that product, so nothing is updated.
        If sGuid = "N/A" Or sGuid = "" Then
            Exit Sub
        Else

            Select Case sServiceName
                Case "SA800", "SA100"
                    proc = "Update Persons set archived = " & Barchive & " where repid = @REPID"
                    sConnection = clsClientM.TAXConnectionString

                Case "SA900"
                    sConnection = clsClientM.TRUSTSConnectionString
                    proc = "Update Persons set archived = " & Barchive & " where repid = @REPID"

                Case "AP"
                    sConnection = clsClientM.APConnectionString
                    proc = "UPDATE SYS_COMPANYEXTRA INNER JOIN SYS_COMPANY ON SYS_COMPANYEXTRA.COMP_ID = SYS_COMPANY.Refno SET SYS_COMPANY.Archive =  " & Barchive & "  WHERE (((SYS_COMPANYEXTRA.REPID)= @REPID))"

                Case "P11D"


                Case "CT600"
                    sConnection = clsClientM.CTConnectionString
                    proc = "Update Company set yearended = " & Barchive & " where repid = @REPID"

            End Select

            [ParamArray](0) = clsClientM.Parameter("@REPID", sGuid)
            ' Runs against the product's own connection string rather than the main database.
            clsClientM.ExecuteNonQueryWithReturnIdentity(sConnection, proc, [ParamArray])

        End If


    End Sub

    ''' <summary>
    ''' Counts ClientStore rows whose six GUIDs all equal this client's; more than one row means
    ''' another client shares the same set. "1=1" lets the clause, which starts with AND, be
    ''' appended as is.
    ''' </summary>
    Private Sub FindDuplicateGUIDs()

        Dim doTable As DataTable

        doTable = Dac.ExecuteDataTable("Select refno,Name from clientstore where 1=1" & Me.m_GUID_AND_Clause, GUIDParameters())

        If doTable.Rows.Count > 1 Then
            Me.lstResponse.AppendLine("Found duplicates.")
        End If

    End Sub

    ''' <summary>
    ''' Deletes the client's individual fields, company fields, contacts and finally the ClientStore
    ''' row in one transaction; the child rows go first. If BeginTrans returns False nothing is
    ''' deleted and False is returned.
    ''' </summary>
    Public Function DeleteClient() As Boolean
        Dim ok As Boolean = False
        Dim sSql As String = String.Empty
        Try

            If Dac.BeginTrans Then

                sSql = String.Format("DELETE FROM [ClientIndividualFields] WHERE [ClientRefNo]= {0}", Me._lClientRefno)
                Dac.ExecNonQueryParamWithTrans(sSql, Nothing)

                sSql = String.Format("DELETE FROM [ClientCompanyFields] WHERE [ClientRefNo]= {0}", Me._lClientRefno)
                Dac.ExecNonQueryParamWithTrans(sSql, Nothing)

                sSql = String.Format("DELETE FROM [Contact] WHERE [ClientNo]= {0}", Me._lClientRefno)
                Dac.ExecNonQueryParamWithTrans(sSql, Nothing)

                sSql = String.Format("DELETE FROM [ClientStore] WHERE [RefNo]= {0}", Me._lClientRefno)
                Dac.ExecNonQueryParamWithTrans(sSql, Nothing)

                ' The result reflects whether the commit succeeded, not how many rows were
                ' removed.
                ok = Dac.CommitTrans()

            End If

        Catch ex As Exception
            ' Any failure rolls back all four deletes and rethrows, so the caller sees the
            ' original exception.
            Dac.RollbackTrans()
            Throw

        End Try


        Return ok

    End Function

    ''' <summary>
    ''' Removes client data dated on or before dtFrom, table by table. bDelClient adds whole-table
    ''' deletes for data that has no date filter. Returns True only when at least one line was
    ''' written to sInfo, so a run that removes nothing returns False.
    ''' </summary>
    Public Function DeleteClientDataFrom(ByVal dtFrom As Date, ByVal bDelClient As Boolean) As Boolean
        Dim ok As Boolean = False

        Dim [ParamArray](1) As DbParameter
        Dim ParamArray2(1) As DbParameter
        Dim ParamArray3(1) As DbParameter
        Dim ParamArray4(1) As DbParameter
        Dim ParamArray5(1) As DbParameter
        Dim ParamArray7(6) As DbParameter
        Dim ParamArray8(2) As DbParameter
        Dim ParamArray9(1) As DbParameter
        Dim ParamArray10(1) As DbParameter
        Dim ParamArray12(1) As DbParameter

        Dim iRows As Integer
        Dim oTbl As DataTable
        Dim lstRef As New List(Of Integer)
        Dim sql As New clsOTHERGUIDs
        Dim sql1 As New ClientStoreBLL
        Dim sql2 As New System.Text.StringBuilder
        Dim iYear As Integer
        Dim ivlidJobsCount As Long
        Dim oVatProgram As New clsProgramVAT


        Try

            ' Cleared first so sInfo describes only this run.
            Me.m_sInfo = ""

            'Delete from TimesheetsBuildup
            [ParamArray](0) = clsClientM.Parameter("@CLIENTREF", Me._lClientRefno)
            [ParamArray](1) = clsClientM.Parameter("@DELDATE", dtFrom)
            ' Timesheet rows are not removed but moved to client -1; the count reported as deleted
            ' is the number of rows reassigned.
            iRows = Dac.ExecNonQueryParam("UPDATE [TimesheetBuildUp] SET [ClientNo] = -1  WHERE [ClientNo]= @CLIENTREF AND new_datesheet <= @DELDATE", [ParamArray])
            If iRows > 0 Then
                Me.m_sInfo &= iRows.ToString & " records deleted from TimesheetBuildUp." & vbCrLf
            End If

            ' Makes sure a hidden placeholder client with refno -1 exists, so the reassigned
            ' timesheet rows point at a real ClientStore row.
            oTbl = Dac.ExecDataReader("SELECT * FROM [Clientstore] WHERE refno = -1", False)
            If oTbl IsNot Nothing Then
                If oTbl.Rows.Count = 0 Then
                    ParamArray7(0) = clsClientM.Parameter("@PARAM1", -1)
                    ParamArray7(1) = clsClientM.Parameter("@PARAM2", "XXX-WRITE-OFF ID")
                    ParamArray7(2) = clsClientM.Parameter("@PARAM3", "XXX-WRITE-OFF CLIENT NAME")
                    ParamArray7(3) = clsClientM.Parameter("@PARAM4", "Other")
                    ParamArray7(4) = clsClientM.Parameter("@PARAM5", "WRITE-OFF STAFF MEM")
                    ParamArray7(5) = clsClientM.Parameter("@PARAM6", "WRITE-OFF STAFF MEM")
                    ParamArray7(6) = clsClientM.Parameter("@PARAM7", True)
                    Dac.ExecNonQueryParam("INSERT INTO Clientstore(refno, clientid, name, [type], lockedto, assignedto, invisible) VALUES(@PARAM1,@PARAM2,@PARAM3,@PARAM4,@PARAM5,@PARAM6,@PARAM7) ", ParamArray7)
                End If
            End If


            ' The job count is taken before services are removed so it can be compared with the
            ' count afterwards.
            iYear = Utility.GetTaxYear(dtFrom)
            ivlidJobsCount = oVatProgram.CheckJobCount(Me.lClientRefno, iYear, dtFrom)

            sql = CType(sql1.getClientGUIDValues(Me.lClientRefno, False), clsOTHERGUIDs)
            Dim lstServiceParams As New List(Of DbParameter)
            ' Selects services linked by client number or by any known product GUID; each known
            ' GUID adds an OR term and its parameter in the same order. The closing bracket is
            ' added after the last term.
            sql2.Append("SELECT Year, refno,sStartDate FROM [Services] s WHERE ([ClientNo]= " & Me.lClientRefno.ToString)
            ' Comparison is lower-cased, so "N/A" and "n/a" are both treated as no GUID.
            If sql.TAX.ToLower <> "n/a" Then
                sql2.Append(" OR s.GUIDTAX = @GUIDTAX")
                lstServiceParams.Add(clsClientM.Parameter("@GUIDTAX", sql.TAX))
            End If
            If sql.CT.ToLower <> "n/a" Then
                sql2.Append(" OR s.GUIDCT = @GUIDCT")
                lstServiceParams.Add(clsClientM.Parameter("@GUIDCT", sql.CT))
            End If
            If sql.AP.ToLower <> "n/a" Then
                sql2.Append(" OR s.GUIDAP = @GUIDAP")
                lstServiceParams.Add(clsClientM.Parameter("@GUIDAP", sql.AP))
            End If
            If sql.Pay.ToLower <> "n/a" Then
                sql2.Append(" OR s.GUIDPay = @GUIDPAY")
                lstServiceParams.Add(clsClientM.Parameter("@GUIDPAY", sql.Pay))
            End If
            If sql.Trusts.ToLower <> "n/a" Then
                sql2.Append(" OR s.GUIDTRUSTS = @GUIDTRUSTS")
                lstServiceParams.Add(clsClientM.Parameter("@GUIDTRUSTS", sql.Trusts))
            End If
            If sql.P11D.ToLower <> "n/a" Then
                sql2.Append(" OR s.GUIDP11D = @GUIDP11D")
                lstServiceParams.Add(clsClientM.Parameter("@GUIDP11D", sql.P11D))
            End If
            If sql.AccountsPlus.ToLower <> "n/a" Then
                sql2.Append(" OR s.GUIDAccountsPlus = @GUIDACCOUNTSPLUS")
                lstServiceParams.Add(clsClientM.Parameter("@GUIDACCOUNTSPLUS", sql.AccountsPlus))
            End If

            sql2.Append(")")

            oTbl = Dac.ExecuteDataTable(sql2.ToString, lstServiceParams.ToArray())
            If oTbl IsNot Nothing Then
                For Each objRow As DataRow In oTbl.Rows
                    ' The Year column holds values in three formats, told apart by length; other
                    ' lengths are ignored.
                    If objRow.Item("year").ToString.Length > 0 Then
                        Select Case objRow.Item("year").ToString.Length
                            Case 4
                                ' A four-character year is compared as a number with the tax year
                                ' of dtFrom, and the service's start date must also be on or
                                ' before dtFrom.
                                If objRow.Item("year") <= iYear And Date.Parse(CType(objRow.Item("sStartDate"), String)) <= dtFrom Then
                                    lstRef.Add(CType(objRow.Item("refno"), Integer))
                                End If
                            Case 10
                                ' A ten-character value is read as a single date in the current
                                ' culture.
                                If Date.Parse(CType(objRow.Item("year"), String)) <= dtFrom Then
                                    lstRef.Add(CType(objRow.Item("refno"), Integer))
                                End If
                            ' A range is split at the first dash and only the end date is
                            ' compared. Example: "01/04/2020-31/03/2021" has the dash at 11, so
                            ' Mid from 12 for 10 characters gives "31/03/2021".
                            Case Is > 10
                                Dim iPosn As Integer
                                iPosn = InStr(CType(objRow.Item("year"), String), "-", CompareMethod.Text)
                                ' A range whose end part cannot be parsed is skipped silently, so
                                ' that service stays.
                                Try

                                    Dim date1 As String = Mid(CType(objRow.Item("year"), String), 1, iPosn - 1)
                                    Dim date2 As Date = Date.Parse(Mid(CType(objRow.Item("year"), String), iPosn + 1, objRow.Item("year").ToString.Length - iPosn))

                                    If date2 <= dtFrom Then
                                        lstRef.Add(CType(objRow.Item("refno"), Integer))
                                    End If

                                Catch ex As Exception
                                End Try
                            Case Else

                        End Select

                    End If

                Next
            End If

            ' Services are deleted one by one by refno; the reported count is the number of
            ' services selected, not a sum of affected rows.
            If lstRef.Count > 0 Then
                For Each itm As Integer In lstRef
                    iRows = Dac.ExecNonQuery("DELETE FROM [Services] WHERE [refno]=" & itm.ToString)
                Next
                Me.m_sInfo &= lstRef.Count.ToString & " records deleted from Services." & vbCrLf
            End If

            ' If the client had jobs before the service deletes and has none now, an external VAT
            ' filer program is started with the client's VAT number and name and the -delete
            ' switch.
            If ivlidJobsCount > 0 Then
                ivlidJobsCount = oVatProgram.CheckJobCount(Me.lClientRefno, iYear, dtFrom)
                If ivlidJobsCount = 0 AndAlso oVatProgram IsNot Nothing Then
                    With oVatProgram
                        .SetClientData(Me.lClientRefno)
                        Dim strArguments As String = " -v " & .CompanyDetail.VAT & " -n """ & .CompanyDetail.Name & """ -delete -nosplash"
                        ' The folder comes from a stored VB application setting; the program is
                        ' started only if the file exists, and the method does not wait for it.
                        Dim Exe As String = clsClientM.sCatPath(GetSetting("CM+", "Controls", "exePath"), "Brarozo.VATFiler.exe")

                        If My.Computer.FileSystem.FileExists(Exe) AndAlso strArguments <> "" Then
                            Process.Start(Exe, strArguments)
                        End If
                    End With
                End If
            End If


            'Delete from Deadlines
            ParamArray2(0) = clsClientM.Parameter("@CLIENTREF", Me._lClientRefno)
            ParamArray2(1) = clsClientM.Parameter("@DELDATE", dtFrom)
            ' Deadlines, communications and the later dated tables all use the same client and
            ' date parameter pattern, each with its own array.
            iRows = Dac.ExecNonQueryParamnoscalar(String.Format("DELETE FROM [Deadlines] WHERE [ClientNo]= @CLIENTREF AND DeadlineDate <= @DELDATE"), ParamArray2)
            If iRows > 0 Then
                Me.m_sInfo &= iRows.ToString & " records deleted from Deadlines." & vbCrLf
            End If

            'Delete from Communications
            ParamArray3(0) = clsClientM.Parameter("@CLIENTREF", Me._lClientRefno)
            ParamArray3(1) = clsClientM.Parameter("@DELDATE", dtFrom)
            iRows = Dac.ExecNonQueryParamnoscalar(String.Format("DELETE FROM [Communications] WHERE [ClientNo]= @CLIENTREF AND DateCreaded <= @DELDATE"), ParamArray3)
            If iRows > 0 Then
                Me.m_sInfo &= iRows.ToString & " records deleted from Communications." & vbCrLf
            End If

            ' *** PSC Quantification Log ***
            oTbl = Dac.ExecDataReader("SELECT cvofficerid FROM CVOfficers WHERE officerrefno = " & Me._lClientRefno.ToString & " AND officertypeid = 9", False)
            If oTbl IsNot Nothing Then
                If oTbl.Rows.Count > 0 Then
                    Dim ParamArray15(1) As DbParameter
                    For Each objRow As DataRow In oTbl.Rows
                        ParamArray15(0) = clsClientM.Parameter("@CLIENTREF", objRow!cvofficerid)
                        ParamArray15(1) = clsClientM.Parameter("@DELDATE", dtFrom)
                        iRows = Dac.ExecNonQueryParamnoscalar("DELETE FROM PSC_QuantificationStatementLog WHERE cvofficerrefno = @CLIENTREF AND datefrom <= @DELDATE", ParamArray15)
                        If iRows > 0 Then
                            Me.m_sInfo &= iRows.ToString & " records deleted from PSC Quantification Log." & vbCrLf
                        End If
                    Next
                End If
            End If

            ' *** PSC Change Log ***
            Dim ParamArray16(1) As DbParameter
            ParamArray16(0) = clsClientM.Parameter("@CLIENTREF", Me._lClientRefno)
            ParamArray16(1) = clsClientM.Parameter("@DELDATE", dtFrom)
            ' The client reference is matched against personkey in the PSC change log.
            iRows = Dac.ExecNonQueryParamnoscalar("DELETE FROM PSC_ChangeLog WHERE personkey = @CLIENTREF AND DateChanged <= @DELDATE ", ParamArray16)
            If iRows > 0 Then
                Me.m_sInfo &= iRows.ToString & " records deleted from PSC Change Log." & vbCrLf
            End If

            ' *** eLog ***
            Dim oTblHeader As DataTable, oTblDetails As DataTable, ParamArray17(1) As DbParameter
            ' Errors and rejections go before their details, and details before headers.
            ' Details are removed only for headers dated on or before dtFrom, the same
            ' headers that the header delete removes.
            ParamArray17(0) = clsClientM.Parameter("@CLIENTREF", Me._lClientRefno)
            ParamArray17(1) = clsClientM.Parameter("@DELDATE", dtFrom)
            oTblHeader = Dac.ExecuteDataTable("SELECT id FROM eLog_Header WHERE client_id = @CLIENTREF AND DateCreated <= @DELDATE", ParamArray17)
            If oTblHeader IsNot Nothing Then
                If oTblHeader.Rows.Count > 0 Then
                    For Each objHeader As DataRow In oTblHeader.Rows
                        Dim pHeader(0) As DbParameter
                        pHeader(0) = clsClientM.Parameter("@HEADERID", objHeader!id)
                        oTblDetails = Dac.ExecuteDataTable("Select id FROM eLog_Details WHERE header_id = @HEADERID", pHeader)
                        If oTblDetails IsNot Nothing Then
                            If oTblDetails.Rows.Count > 0 Then
                                For Each objDetailsRow As DataRow In oTblDetails.Rows
                                    Dim pErrors(0) As DbParameter
                                    pErrors(0) = clsClientM.Parameter("@DETAILSID", objDetailsRow!id)
                                    iRows = Dac.ExecNonQueryParamnoscalar("DELETE FROM eLog_Errors WHERE details_id = @DETAILSID", pErrors)
                                    Dim pRejections(0) As DbParameter
                                    pRejections(0) = clsClientM.Parameter("@DETAILSID", objDetailsRow!id)
                                    iRows = Dac.ExecNonQueryParamnoscalar("DELETE FROM eLog_Rejections WHERE details_id = @DETAILSID", pRejections)
                                Next
                            End If
                        End If
                        Dim pDetails(0) As DbParameter
                        pDetails(0) = clsClientM.Parameter("@HEADERID", objHeader!id)
                        iRows = Dac.ExecNonQueryParamnoscalar("DELETE FROM eLog_Details WHERE Header_id = @HEADERID", pDetails)
                    Next
                End If
            End If
            ' The parameter array is refilled before the header delete.
            ParamArray17(0) = clsClientM.Parameter("@CLIENTREF", Me._lClientRefno)
            ParamArray17(1) = clsClientM.Parameter("@DELDATE", dtFrom)
            iRows = Dac.ExecNonQueryParamnoscalar("DELETE FROM eLog_Header WHERE client_id = @CLIENTREF AND DateCreated <= @DELDATE", ParamArray17)
            If iRows > 0 Then
                Me.m_sInfo &= iRows.ToString & " records deleted from eLog Header." & vbCrLf
            End If

            ' *** R64_8SubmissionLog ***
            If bDelClient Then  'Delete entire log
                ' The whole submission log is removed only for a whole-client delete, and this
                ' count is not written to sInfo.
                iRows = Dac.ExecNonQuery("DELETE FROM R64_8SubmissionLog WHERE clientno = " & Me._lClientRefno.ToString)
            End If

            'Delete from CV Officers
            If bDelClient Then  'Delete entire log
                ' A whole-client delete removes every officer row for the client; otherwise only
                ' officers who resigned on or before dtFrom are removed.
                iRows = Dac.ExecNonQuery("DELETE FROM [CVOfficers] WHERE [OfficerRefno]= " & Me.lClientRefno.ToString)
            Else
                ParamArray4(0) = clsClientM.Parameter("@CLIENTREF", Me._lClientRefno)
                ParamArray4(1) = clsClientM.Parameter("@DELDATE", dtFrom)
                iRows = Dac.ExecNonQueryParamnoscalar(String.Format("DELETE FROM [CVOfficers] WHERE [OfficerRefno]= @CLIENTREF AND DateResigned <= @DELDATE"), ParamArray4)
            End If
            If iRows > 0 Then
                Me.m_sInfo &= iRows.ToString & " records deleted from CVOfficers." & vbCrLf
            End If

            'Delete from Minutes_Log for its BLOBS
            Dim ParamArray19(1) As DbParameter
            ParamArray19(0) = clsClientM.Parameter("@CLIENTREF", Me._lClientRefno)
            ParamArray19(1) = clsClientM.Parameter("@DELDATE", dtFrom)
            ' Document files are deleted before their rows, since the rows hold the paths; empty
            ' or missing paths are skipped.
            oTbl = Dac.ExecuteDataTable("SELECT location_of_document FROM Minutes_Log  WHERE [ClientNo] = @CLIENTREF AND date_of_minutes <= @DELDATE", ParamArray19)
            If oTbl IsNot Nothing Then
                If oTbl.Rows.Count > 0 Then
                    For Each objRow As DataRow In oTbl.Rows
                        If Not String.IsNullOrEmpty(objRow!location_of_document.ToString) AndAlso File.Exists(CType(objRow!location_of_document, String)) Then
                            File.Delete(CType(objRow!location_of_document, String))
                        End If
                    Next
                End If
            End If
            'Delete from Minutes_Log
            ParamArray5(0) = clsClientM.Parameter("@CLIENTREF", Me._lClientRefno)
            ParamArray5(1) = clsClientM.Parameter("@DELDATE", dtFrom)
            iRows = Dac.ExecNonQueryParamnoscalar(String.Format("DELETE FROM [Minutes_Log] WHERE [ClientNo]= @CLIENTREF AND date_of_minutes <= @DELDATE"), ParamArray5)
            If iRows > 0 Then
                Me.m_sInfo &= iRows.ToString & " records deleted from Minutes_Log." & vbCrLf
            End If

            'Delete from Link Managemenet
            ParamArray8(0) = clsClientM.Parameter("@CLIENTREF", Me._lClientRefno)
            ParamArray8(1) = clsClientM.Parameter("@ASSCLIENTREF", Me._lClientRefno)
            ParamArray8(2) = clsClientM.Parameter("@DELDATE", dtFrom)
            ' Links are removed whether the client is on either side of the link, as long as the
            ' link date is on or before dtFrom.
            iRows = Dac.ExecNonQueryParamnoscalar(String.Format("DELETE FROM [LinkManagement] WHERE ([ClientNo]= @CLIENTREF OR [AssosiateClientID] = @ASSCLIENTREF) AND datelinked <= @DELDATE"), ParamArray8)
            If iRows > 0 Then
                Me.m_sInfo &= iRows.ToString & " records deleted from LinkManagement." & vbCrLf
            End If

            'Delete from PDFLink
            Dim sYear As String = dtFrom.Year
            Dim sMonth As String = dtFrom.Month
            Dim sDay As String = dtFrom.Day

            ' The stored dateadded value is converted with CDATE before it is compared with the
            ' literal.
            oTbl = Dac.ExecDataReader("SELECT path FROM PDFLink WHERE [ClientNo] = " & Me.lClientRefno.ToString & " AND CDATE(dateadded) <= #" & sMonth & "/" & sDay & "/" & sYear & "#", False)
            If oTbl IsNot Nothing Then
                If oTbl.Rows.Count > 0 Then
                    For Each objRow As DataRow In oTbl.Rows
                        ' Files are removed before the rows that point to them, the same order as
                        ' for minutes documents.
                        If Not String.IsNullOrEmpty(objRow!path.ToString) AndAlso File.Exists(CType(objRow!path, String)) Then
                            File.Delete(CType(objRow!path, String))
                        End If
                    Next
                End If
            End If
            iRows = Dac.ExecNonQuery("DELETE FROM [PDFLink] WHERE [ClientNo]= " & Me.lClientRefno.ToString & " AND CDATE(dateadded) <= #" & sMonth & "/" & sDay & "/" & sYear & "#")
            If iRows > 0 Then
                Me.m_sInfo &= iRows.ToString & " records deleted from PDFLink." & vbCrLf
            End If

            'Delete blobs from Share Certificate table
            Dim ParamArray20(1) As DbParameter
            ParamArray20(0) = clsClientM.Parameter("@CLIENTREF", Me._lClientRefno)
            ParamArray20(1) = clsClientM.Parameter("@DELDATE", dtFrom)
            ' Share certificate files are deleted first, then the rows dated on or before dtFrom.
            oTbl = Dac.ExecuteDataTable("SELECT filepath FROM ShareCertificate  WHERE [client_no] = @CLIENTREF AND date_generated <= @DELDATE", ParamArray20)
            If oTbl IsNot Nothing Then
                If oTbl.Rows.Count > 0 Then
                    For Each objRow As DataRow In oTbl.Rows
                        If Not String.IsNullOrEmpty(objRow!filepath.ToString) AndAlso File.Exists(CType(objRow!filepath, String)) Then
                            File.Delete(CType(objRow!filepath, String))
                        End If
                    Next
                End If
            End If
            'Delete from ShareCertificate
            Dim ParamArray21(1) As DbParameter
            ParamArray21(0) = clsClientM.Parameter("@CLIENTREF", Me._lClientRefno)
            ParamArray21(1) = clsClientM.Parameter("@DELDATE", dtFrom)
            iRows = Dac.ExecNonQueryParamnoscalar(String.Format("DELETE FROM [ShareCertificate] WHERE [client_no]= @CLIENTREF AND date_generated <= @DELDATE"), ParamArray21)
            If iRows > 0 Then
                Me.m_sInfo &= iRows.ToString & " records deleted from Minutes_Log." & vbCrLf
            End If

            'Delete Job Stages Header and Definition
            If bDelClient Then  'Delete entire log
                iRows = Dac.ExecNonQuery("DELETE FROM [JobStagesHeader] WHERE [clientno]= " & Me._lClientRefno.ToString)
                iRows = Dac.ExecNonQuery(String.Format("DELETE FROM [jobstages] WHERE [clientno]= " & Me._lClientRefno.ToString))
            Else
                Dim PArray6(1) As DbParameter
                PArray6(0) = clsClientM.Parameter("@CLIENTREF", Me._lClientRefno)
                PArray6(1) = clsClientM.Parameter("@DELDATE", dtFrom)
                ' This statement uses the date literal built above for the PDF links.
                iRows = Dac.ExecNonQueryParamnoscalar("DELETE FROM [JobStagesHeader] WHERE [clientno]= " & Me._lClientRefno.ToString & " AND (IIF(datecompleted IS NOT NULL, CDATE(datecompleted) <= #" & sMonth & "/" & sDay & "/" & sYear & "#))", PArray6)

                Dim PArray7(1) As DbParameter
                PArray7(0) = clsClientM.Parameter("@CLIENTREF", Me._lClientRefno)
                PArray7(1) = clsClientM.Parameter("@DELDATE", dtFrom)
                iRows = Dac.ExecNonQueryParamnoscalar(String.Format("DELETE FROM [jobstages] WHERE [clientno]= @CLIENTREF AND (IIF(deadlinedate IS NOT NULL, deadlinedate <= @DELDATE))"), PArray7)
                ' Only the count from the job stages delete is reported; the header count is
                ' overwritten.
                If iRows > 0 Then
                    Me.m_sInfo &= iRows.ToString & " records deleted from Job stages." & vbCrLf
                End If
            End If


            'Delete from dividends
            ParamArray12(0) = clsClientM.Parameter("@CLIENTREF", Me._lClientRefno)
            ParamArray12(1) = clsClientM.Parameter("@DELDATE", dtFrom)
            ' Dividends are removed by payment date.
            iRows = Dac.ExecNonQueryParamnoscalar(String.Format("DELETE FROM [dividends] WHERE [client_no]= @CLIENTREF AND paymentdate <= @DELDATE"), ParamArray12)
            If iRows > 0 Then
                Me.m_sInfo &= iRows.ToString & " records deleted from Dividends." & vbCrLf
            End If

            'Delete Share allotment items
            If bDelClient Then  'Delete entire table
                iRows = Dac.ExecNonQuery(String.Format("DELETE FROM [CoShareCapital] WHERE [client_no]= " & Me._lClientRefno.ToString))
                If iRows > 0 Then
                    Me.m_sInfo &= iRows.ToString & " records deleted from Dividends." & vbCrLf
                End If
            End If

            'Delete from allotment
            'ie all allottees for that capital item.
            Dim PArray18(1) As DbParameter
            PArray18(0) = clsClientM.Parameter("@CLIENTREF", Me._lClientRefno)
            PArray18(1) = clsClientM.Parameter("@DELDATE", dtFrom)
            ' Allotments are removed by allocation date in either mode.
            iRows = Dac.ExecNonQueryParamnoscalar(String.Format("DELETE FROM [CoShareAllotment] WHERE [client_no]= @CLIENTREF AND dateallocated <= @DELDATE"), PArray18)
            If iRows > 0 Then
                Me.m_sInfo &= iRows.ToString & " records deleted from Dividends." & vbCrLf
            End If


            'Delete from Invoices
            ParamArray9(0) = clsClientM.Parameter("@CLIENTREF", Me._lClientRefno)
            ParamArray9(1) = clsClientM.Parameter("@DELDATE", dtFrom)
            ' Invoices and then invoice headers are removed by creation date.
            iRows = Dac.ExecNonQueryParamnoscalar(String.Format("DELETE FROM [Invoices] WHERE [clientrefno]= @CLIENTREF AND datecreated <= @DELDATE"), ParamArray9)
            If iRows > 0 Then
                Me.m_sInfo &= iRows.ToString & " records deleted from Invoices." & vbCrLf
            End If

            'Delete from InvoiceHeader
            ParamArray10(0) = clsClientM.Parameter("@CLIENTREF", Me._lClientRefno)
            ParamArray10(1) = clsClientM.Parameter("@DELDATE", dtFrom)
            iRows = Dac.ExecNonQueryParamnoscalar(String.Format("DELETE FROM [InvoiceHeader] WHERE [clientrefno]= @CLIENTREF AND datecreated <= @DELDATE"), ParamArray10)
            If iRows > 0 Then
                Me.m_sInfo &= iRows.ToString & " records deleted from Invoices." & vbCrLf
            End If

            'Delete from SAIL - Change of accounting date.
            If bDelClient Then  'Delete entire log
                ' SAIL rows are matched on sRepID, not on the reference number.
                Dim pSail(0) As DbParameter
                pSail(0) = clsClientM.Parameter("@REPID", sRepID)
                iRows = Dac.ExecNonQueryParamnoscalar("DELETE FROM SAIL WHERE client_Id = @REPID", pSail)
                If iRows > 0 Then
                    Me.m_sInfo &= iRows.ToString & " records deleted from SAIL." & vbCrLf
                End If
            End If

            'Delete from ClientsR64_8
            If bDelClient Then  'Delete entire log
                ' The client's R64-8 settings are removed only for a whole-client delete.
                iRows = Dac.ExecNonQuery("DELETE FROM ClientsR64_8 WHERE clientrefno = " & Me.lClientRefno.ToString)
                If iRows > 0 Then
                    Me.m_sInfo &= iRows.ToString & " records deleted from ClientsR64-8." & vbCrLf
                End If
            End If

            'Delete from Log_Events
            If bDelClient Then
                Dim pLogEvents(0) As DbParameter
                ' Log events are matched on sRepID, like SAIL.
                pLogEvents(0) = clsClientM.Parameter("@REPID", sRepID)
                iRows = Dac.ExecNonQueryParamnoscalar("DELETE FROM Log_Events WHERE client_Id = @REPID", pLogEvents)
                If iRows > 0 Then
                    Me.m_sInfo &= iRows.ToString & " records deleted from ClientsR64-8." & vbCrLf
                End If
            End If

            ' A True result means at least one table reported removed rows; the timesheet
            ' reassignment also counts.
            If Me.m_sInfo.Length > 0 Then
                ok = True
            End If



        Catch ex As Exception

            ' The handler releases the VAT program object and rethrows; deletes and file removals
            ' done before the failure are not reversed here.
            oVatProgram = Nothing
            Throw ex

        End Try


        Return ok

    End Function

    Public Function Merge(ByVal FromClientRefNo As Long, ByVal ToClientRefNo As Long) As Boolean
        Dim ok As Boolean = False

        Return ok

    End Function

End Class
