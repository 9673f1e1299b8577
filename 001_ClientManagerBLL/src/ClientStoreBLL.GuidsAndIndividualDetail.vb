' Reads and updates single fields of ClientStore records and their ClientIndividualFields and
' ClientCompanyFields companion rows, and builds the client list and deadline grids the client
' views show. Every query goes through Dac; lookups by RefNo return "N/A" or an empty string when
' the row or value is missing, while database errors are rethrown to the caller. getFilterTable
' and get_ClientViewDeadlines share one rule: unless the current ClsUser.sUserCode is
' ADMINISTRATOR, clients locked to another user are left out. GetClientIndividualRecord's Boolean
' result tells a caller whether updateIndividualDetail or insertIndividualDetail fits, because the
' update changes nothing when no row exists yet.
Imports ClientManager_DAL
Imports DAC_DAL
#Region "Imports"


Imports System.Text

#End Region

Partial Public Class ClientStoreBLL
#Region "Constructors"


#End Region

#Region "Subs and Functions"
    ''' <summary>
    ''' Reads the record's GUID columns in one query, then picks one by the service name. Several
    ''' aliases share a column: "SA100", "800" and "Tax" all give GUIDTAX. A missing row, a null
    ''' column or an unknown name gives "N/A".
    ''' </summary>
    Public Function getClientGUIDValues(pClientRefNo As Long, pServiceName As String) As String
        Dim sGUID As String = "N/A"
        Dim aRow As DataRow
        Dim aParam(0) As Common.DbParameter
        Try
            Dim sSQL As String = "SELECT REPID, GUIDTAX, GUIDAP, GUIDP11D, GUIDCT, GUIDPAY, GUIDTRUSTS, GUIDAccountsPlus FROM CLIENTSTORE WHERE RefNo = @RefNo"
            aParam(0) = Dac.Parameter("@RefNo", pClientRefNo)
            aRow = Dac.ExecuteFirstDataRow(sSQL, aParam)
            If Not aRow Is Nothing Then
                ' The match ignores case. For example, "Corporation Tax" lowers to "corporation
                ' tax" and returns GUIDCT. A pServiceName of Nothing throws here, and the Catch
                ' rethrows it.
                Select Case pServiceName.ToLower
                    Case "ap", "accounts production"
                        sGUID = NzString(aRow("GUIDAP"), "N/A")
                    Case "payroll"
                        sGUID = NzString(aRow("GUIDPAY"), "N/A")
                    Case "tax"
                        sGUID = NzString(aRow("GUIDTAX"), "N/A")
                    Case "100", "sa100"
                        sGUID = NzString(aRow("GUIDTAX"), "N/A")
                    Case "800", "sa800"
                        sGUID = NzString(aRow("GUIDTAX"), "N/A")
                    Case "900", "sa900", "trusts"
                        sGUID = NzString(aRow("GUIDTRUSTS"), "N/A")
                    Case "p11d"
                        sGUID = NzString(aRow("GUIDP11D"), "N/A")
                    Case "ct600", "ct", "600", "corporation tax"
                        sGUID = NzString(aRow("GUIDCT"), "N/A")
                    Case "accounts plus", "accountplus"
                        sGUID = NzString(aRow("GUIDAccountsPlus"), "N/A")
                    ' The company secretarial service has no GUID column of its own, so it returns
                    ' the record's REPID.
                    Case "company secretarial"
                        sGUID = NzString(aRow("REPID"), "N/A")
                    Case Else
                        sGUID = "N/A"
                End Select
            End If

        Catch ex As Exception
            ' A bare Throw keeps the original stack, and the Finally below still runs first.
            Throw
        Finally
            aRow = Nothing
        End Try

        getClientGUIDValues = sGUID
    End Function

    Public Function ClosePermconnection()
        Dac.ClosePermconnection()
    End Function

    Public Function UpdateGUID(pRefno As Long, pGUIDName As String, pGUID As String) As Boolean

        Dim strSQL As New StringBuilder
        Dim bSuccess As Boolean = False
        Dim aParam(1) As Common.DbParameter

        Try
            strSQL.Append("UPDATE CLIENTSTORE SET [")
            strSQL.Append(Replace(pGUIDName, "]", "]]"))
            strSQL.Append("] = @SGUID ")

            ' The parameter array follows the order of the placeholders in the text, @SGUID then
            ' @RefNo. Keep the two aligned when editing.
            aParam(0) = Dac.Parameter("@SGUID", pGUID)
            strSQL.Append("WHERE [RefNo] = @RefNo")

            aParam(1) = Dac.Parameter("@RefNo", pRefno)

            Dac.ExecNonQueryParam(strSQL.ToString(), aParam)
            bSuccess = True
        Catch ex As Exception
            bSuccess = False
            ' A failure is rethrown, so the caller sees either True or an exception.
            Throw ex
        Finally
            strSQL = Nothing
            aParam = Nothing
        End Try

        Return bSuccess

    End Function
    ''' <summary>
    ''' Stamps AccountsPlusCreated with Date.Today, a date with a midnight time. pRefNo has no
    ''' declared type, so its value is passed to the parameter as given.
    ''' </summary>
    Public Function UpdateAccountsPlusCreated(pRefNo) As Boolean
        Dim bSuccess As Boolean = False

        Dim strSQL As String = "UPDATE ClientStore SET AccountsPlusCreated = @CREATED WHERE Refno = @REFNO"
        Dim aParam(1) As Common.DbParameter

        Try
            aParam(0) = Dac.Parameter("@CREATED", Date.Today)
            aParam(1) = Dac.Parameter("@REFNO", pRefNo)

            Dac.ExecNonQueryParam(strSQL, aParam)
            bSuccess = True
        Catch ex As Exception
            bSuccess = False
            Throw ex
        End Try

        Return bSuccess
    End Function

    ''' <summary>
    ''' The update is keyed on ClientCompanyFields.ClientRefNo. If the client has no such row,
    ''' nothing changes and the method still returns True. CosecDataFixToCCFTable creates that row
    ''' for company secretarial clients.
    ''' </summary>
    Public Function UpdateAccountsPlusYearEnd(pRefNo As Long, pYearEnd As Date) As Boolean
        Dim bSuccess As Boolean = False

        Dim strSQL As String = "UPDATE ClientCompanyFields SET YearEnd = @YE WHERE ClientRefNo = @REFNO"
        Dim aParam(1) As Common.DbParameter

        Try
            aParam(0) = Dac.Parameter("@YE", pYearEnd)
            aParam(1) = Dac.Parameter("@REFNO", pRefNo)

            Dac.ExecNonQueryParam(strSQL, aParam)
            bSuccess = True
        Catch ex As Exception
            bSuccess = False
            Throw ex
        End Try

        Return bSuccess
    End Function
    ''' <summary>
    ''' Both next-return dates are written in one statement, so they can't be left half updated by
    ''' this call.
    ''' </summary>
    Public Function UpdateNextAnnualReturnDates(pRefNo As Long, pNextARMadeUpTo As Date, pNextARDue As Date) As Boolean
        Dim bSuccess As Boolean = False

        Dim aParam(2) As Common.DbParameter
        Try
            Dim strSQL As String = "UPDATE CLIENTSTORE SET [Next_AR_MadeUpTo] = @NARM, [Next_AR_Due] = @NARD WHERE RefNo = @REFNO"
            aParam(0) = Dac.Parameter("@NARM", pNextARMadeUpTo)
            aParam(1) = Dac.Parameter("@NARD", pNextARDue)
            aParam(2) = Dac.Parameter("@REFNO", pRefNo)
            Dac.ExecNonQueryParam(strSQL, aParam)
            bSuccess = True
        Catch ex As Exception
            bSuccess = False
            Throw ex
        End Try
        Return bSuccess
    End Function
    ''' <summary>
    ''' Adds an empty ClientCompanyFields row, holding only the client number. It does so only when
    ''' the client has a 'company secretarial' service whose service item has Lanviria set and no
    ''' such row exists yet. Because of the NOT EXISTS test, repeat calls find the row and add
    ''' nothing.
    ''' </summary>
    Public Sub CosecDataFixToCCFTable(lRefno As Long)
        Dim strSQL As New StringBuilder
        strSQL.Append("SELECT cs.refno AS cRefno, s.ServiceName, si.Lanviria, cs.UTR as cUTR ")
        strSQL.Append("FROM (Services s INNER JOIN CLIENTSTORE cs ON s.ClientNo = cs.Refno) ")
        strSQL.Append("INNER JOIN ServiceItems si ON s.ServiceRefno = si.Refno ")
        strSQL.Append("WHERE s.ServiceName = 'company secretarial' And si.Lanviria = True AND cs.refno = " + lRefno.ToString() + " ")
        strSQL.Append("AND NOT EXISTS (SELECT * FROM clientcompanyfields ccf WHERE ccf.clientrefno = cs.refno) ")

        Dim res As DataTable = Dac.ExecDataReader(strSQL.ToString(), False)
        If res.Rows.Count > 0 Then
            Dac.ExecScalar("INSERT INTO clientcompanyfields (clientrefno) VALUES (" + lRefno.ToString() + ") ")
        End If
    End Sub
    ''' <summary>
    ''' Shared, so no instance is needed. Returns an empty string when no record matches or Name is
    ''' null.
    ''' </summary>
    Public Shared Function GetClientNameFromRefno(pRefNo As Long) As String
        Dim sName As String = String.Empty
        Dim sSQL As String = String.Format("SELECT [Name] FROM [ClientStore] WHERE [RefNo] = {0}", pRefNo)
        Dim res As DataRow
        Try
            res = Dac.ExecuteFirstDataRow(sSQL, Nothing)

            If Not res Is Nothing Then
                sName = NzString(res("Name"), "")
            End If
            res = Nothing
        Catch ex As Exception
            sName = String.Empty
            Throw ex
        End Try

        Return sName
    End Function
    ''' <summary>
    ''' Takes ASSIGNEDTO from the first matching row. Returns an empty string when there is no row
    ''' or the value is null.
    ''' </summary>
    Public Function getAssignedTo(ClientRefNo As Long) As String
        Dim strAssignedTo As String = String.Empty

        Dim res As DataTable = Dac.ExecDataTable(String.Format("SELECT ASSIGNEDTO FROM ClientStore WHERE RefNo = {0}", ClientRefNo))
        If res.Rows.Count > 0 Then
            strAssignedTo = NzString(res.Rows(0)("ASSIGNEDTO"), "")
        End If

        Return strAssignedTo
    End Function

    ''' <summary>
    ''' Combines two flags. With both False, the list excludes archived clients and keeps only the
    ''' five listed types. With bShowallTypes True, it only excludes archived clients. With
    ''' bShowArchive True, it only keeps the listed types. With both True, it has no WHERE at all.
    ''' </summary>
    Public Function getFilterTable(bShowallTypes As Boolean, Optional bShowArchive As Boolean = False) As DataTable
        Dim strSQL As New StringBuilder
        ' DISTINCT removes only identical rows. A client with two services or two groups still
        ' appears once per differing Job or Distribution.
        strSQL.Append("SELECT DISTINCT CLIENTSTORE.Refno, Groups.GroupName AS Distribution, Services.ServiceName AS [Job], UCASE(CLIENTSTORE.TYPE) As [Type], CLIENTSTORE.UTYPE, CLIENTSTORE.STATUS, ")
        strSQL.Append("CLIENTSTORE.PHONE, CLIENTSTORE.EMAIL, CLIENTSTORE.FAX, SYS_USER.NAME AS Assigned, ClientCompanyFields.IncorporationDate, ClientCompanyFields.StartedTradingDate, ")
        strSQL.Append("ClientCompanyFields.CessationDate, ClientCompanyFields.TaxRef, CLIENTSTORE.TaxDistrict, CLIENTSTORE.UTR, CLIENTSTORE.DateCreated, ClientCompanyFields.YearEnd, ")
        strSQL.Append("CLIENTSTORE.VATNo, CLIENTSTORE.NINO, CLIENTSTORE.DateOfBirth ")
        ' Contact is inner joined, so clients with no Contact row are left out. The other tables
        ' are left joined and may give nulls.
        strSQL.Append("FROM ((Contact INNER JOIN ((CLIENTSTORE LEFT JOIN Services ON CLIENTSTORE.Refno = Services.ClientNo) ")
        strSQL.Append("LEFT JOIN Groups ON CLIENTSTORE.Refno = Groups.CLientNo) ON Contact.Clientno = CLIENTSTORE.Refno) ")
        strSQL.Append("LEFT JOIN SYS_USER ON CLIENTSTORE.ASSIGNEDTO = SYS_USER.CODE) LEFT JOIN ClientCompanyFields ON CLIENTSTORE.Refno = ClientCompanyFields.ClientRefno ")
        ' Records whether a WHERE clause has been written, so the lock condition below starts with
        ' " and" or with " WHERE".
        Dim bFiltered As Boolean
        If bShowArchive = False Then
            If Not bShowallTypes Then
                strSQL.Append("WHERE (((CLIENTSTORE.STATUS)<>'archived') AND ((CLIENTSTORE.TYPE) In ('individual','sole trader','Company limited by shares','Company limited by guarantee','LLP')))")
                bFiltered = True
            Else
                strSQL.Append("WHERE (((CLIENTSTORE.STATUS)<>'archived'))")
                bFiltered = True
            End If

        Else
            If Not bShowallTypes Then
                strSQL.Append("WHERE ((((CLIENTSTORE.TYPE) In ('individual','sole trader','Company limited by shares','Company limited by guarantee','LLP')))")
                bFiltered = True
            End If
        End If

        ' Users other than ADMINISTRATOR see only unlocked clients or clients locked to
        ' themselves.
        If ClsUser.sUserCode <> "ADMINISTRATOR" Then
            If bFiltered = True Then
                ' Single quotes in the user code are doubled, so the code stays inside the SQL
                ' string literal.
                strSQL.AppendFormat(" and ([LockedTo] Is Null OR [LockedTo] = '{0}')", Replace(ClsUser.sUserCode, "'", "''"))
            Else
                strSQL.AppendFormat(" WHERE ([LockedTo] Is Null OR [LockedTo] = '{0}')", Replace(ClsUser.sUserCode, "'", "''"))
            End If
        End If


        Return Dac.ExecDataTable(strSQL.ToString)

    End Function
    ''' <summary>
    ''' Returns the ClientID text, or an empty string when no record or a null value is found.
    ''' </summary>
    Public Function GetClientID(ClientStoreRefNo As Long) As String
        Dim strClientID As String = String.Empty

        Dim res As DataTable = Dac.ExecDataTable(String.Format("SELECT ClientID FROM CLIENTSTORE WHERE RefNo = {0}", ClientStoreRefNo))
        If res.Rows.Count > 0 Then
            strClientID = NzString(res.Rows(0)("ClientID"), "")
        End If

        Return strClientID
    End Function
    ''' <summary>
    ''' You can insert and update client individual field records (DOD and Accounts Ref) within the table using this
    ''' </summary>
    ''' <param name="lRefNo">The ClientRefNo of the individual</param>
    ''' <param name="sAccRef">The accounts reference num</param>
    ''' <param name="dtD">The DOD </param>
    ''' <remarks></remarks>
    Public Sub updateIndividualDetail(lRefNo As Long, sAccRef As String, dtD As Date)
        ' Sets both DateOfDeath and accounts_office_ref for the client's existing row. When no row
        ' exists, nothing is changed, so callers check GetClientIndividualRecord first and use
        ' insertIndividualDetail instead.
        Dim strSQL As New StringBuilder
        Dim aParams(1) As Common.DbParameter

        strSQL.Append("UPDATE [CLIENTINDIVIDUALFIELDS] SET ")
        strSQL.Append("DateOfDeath = ")

        ' A dtD equal to Nothing (the default Date) is stored as DBNull. Passing Nothing therefore
        ' clears the date of death.
        If dtD = Nothing Then
            aParams(0) = Dac.Parameter("@DOD", DBNull.Value)
        Else
            aParams(0) = Dac.Parameter("@DOD", dtD)
        End If
        strSQL.Append("@DOD,")
        strSQL.Append("accounts_office_ref = ")
        aParams(1) = Dac.Parameter("@ACCREF", sAccRef)
        strSQL.Append("@ACCREF")
        strSQL.AppendFormat(" where clientRefno = {0}", lRefNo)

        Try
            Dim nFound As Long = Dac.ExecNonQueryParamnoscalar(strSQL.ToString, aParams)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub insertIndividualDetail(lRefNo As Long, sAccRef As String, dtD As Date)
        Dim strSQL As New StringBuilder
        Dim strValues As New StringBuilder
        Dim aParams(2) As Common.DbParameter

        Try
            strSQL.Append("INSERT INTO [ClientIndividualFields] (")

            strValues.Append(" VALUES(")

            strSQL.Append("[accounts_office_ref],")
            aParams(0) = Dac.Parameter("@ACCREF", sAccRef)
            strValues.Append("@ACCREF,")

            strSQL.Append("[DateOfDeath],")
            If dtD = Nothing Then
                aParams(1) = Dac.Parameter("@DOD", DBNull.Value)
            Else
                aParams(1) = Dac.Parameter("@DOD", dtD)
            End If
            strValues.Append("@DOD,")

            'Finish creating the values to use for the parameters..
            strSQL.Append("[ClientRefno])")
            aParams(2) = Dac.Parameter("@RefNo", lRefNo)
            strValues.Append("@RefNo)")

            'Append the values to the sql command. 
            strSQL.Append(strValues.ToString)

            Dim nFound As Long = Dac.ExecNonQueryParam(strSQL.ToString, aParams)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Fills the two ByRef outputs and returns True when the client has a row. When there is no
    ''' row, the outputs are reset and False is returned, which tells the caller to insert rather
    ''' than update.
    ''' </summary>
    Public Function GetClientIndividualRecord(lRefno As Long, ByRef DateOfDeath As Date, ByRef AccountsReference As String) As Boolean
        Dim strSQL As String = String.Format("SELECT [ClientIndividualFieldID],[ClientRefno],[DateOfDeath],[accounts_office_ref] FROM [ClientIndividualFields] WHERE [ClientRefNo] = {0}", lRefno)
        Dim res As DataRow
        Dim bSuccess As Boolean = False
        Try
            res = Dac.ExecuteFirstDataRow(strSQL, Nothing)
            If Not res Is Nothing Then
                'Found it
                DateOfDeath = NzDate(res("DateOfDeath"), Date.MinValue)
                ' A stored 1 Jan 1900 is also treated as no date. Both it and null therefore come
                ' back as Nothing, the same value updateIndividualDetail turns back into DBNull.
                If DateOfDeath = #1/1/1900# Then
                    DateOfDeath = Nothing
                End If
                AccountsReference = NzString(res("accounts_office_ref"), "")
                ' Any casing of "nil", such as "NIL" or "Nil", reads as an empty reference.
                If AccountsReference.ToLower.Equals("nil") Then
                    AccountsReference = String.Empty
                End If
                bSuccess = True
            Else
                'Did not find it
                DateOfDeath = Nothing
                AccountsReference = String.Empty
            End If
        Catch ex As Exception
            bSuccess = False
            Throw ex
        Finally
            res = Nothing
        End Try
        Return bSuccess
    End Function
    ''' <summary>
    ''' Returns the whole row, including any columns that GetClientIndividualRecord does not read.
    ''' </summary>
    Public Function get_ClientIndividualRecord(pRefNo As Long) As DataRow
        Dim sSQL As String = String.Format("SELECT * FROM [ClientIndividualFields] WHERE [ClientRefNo] = {0}", pRefNo)
        Return Dac.ExecuteFirstDataRow(sSQL, New Common.DbParameter() {})
    End Function
    Public Function GetIndividualTable() As DataTable
        Try
            Dim strSQL As String = "SELECT * FROM [ClientIndividualFields]"
            Return Dac.ExecDataTable(strSQL)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Builds a crosstab with one row per client and one column per service and deadline position.
    ''' Each cell holds the latest (Max) open DeadlineDate. Only deadlines of type 'deadline' that
    ''' are not marked complete are counted.
    ''' </summary>
    Public Function get_ClientViewDeadlines(Optional Filter As String = "", Optional ShowArchived As Boolean = False) As DataTable
        Dim strSQL As New StringBuilder
        Dim sFilteredUser As String = Replace(ClsUser.sUserCode, "'", "''")
        Try
            strSQL.Append("TRANSFORM Max(DL.DeadlineDate) AS MaxOfDeadlineDate ")
            strSQL.Append("SELECT DL.ClientNo, CLIENTSTORE.REPID, CLIENTSTORE.Title, CLIENTSTORE.Forename, CLIENTSTORE.Surname, CLIENTSTORE.CLIENTID,  ")
            strSQL.Append("CLIENTSTORE.ASSIGNEDTO, CLIENTSTORE.Name, CLIENTSTORE.TYPE, CLIENTSTORE.Last_ACS_MadeUpTo, CLIENTSTORE.Last_AR_MadeUpTo, CLIENTSTORE.LastFullMembersList ")
            strSQL.Append("FROM (CLIENTSTORE ")
            strSQL.Append("INNER JOIN ")
            strSQL.Append("(")
            strSQL.Append("SELECT DD.[ClientNo],DD.[DeadLineDate],DD.[Service],DD.[Type],DD.[Complete], ")
            ' Confirmation Statement deadlines are renamed to their Annual Return names before the
            ' join, so they match the FixedDeadlines rows stored under those names.
            strSQL.Append("iif(DD.[Deadline]='Confirmation Statement Made up to','Annual Return Made up to',")
            strSQL.Append("iif(DD.[Deadline] = 'Confirmation Statement Filing Deadline','Annual Return Filing Deadline',DD.[Deadline])) AS [Deadline2] ")
            strSQL.Append("FROM [Deadlines] AS DD WHERE DD.[Type] = 'deadline'")
            strSQL.Append(")")
            strSQL.Append(" AS DL ON CLIENTSTORE.Refno = DL.ClientNo) ")
            strSQL.Append("INNER JOIN FixedDeadlines ON (DL.SERVICE = FixedDeadlines.Service) AND (DL.Deadline2 = FixedDeadlines.Deadline) ")
            'End of inner join to Fixeddeadlines

            strSQL.Append("WHERE (DL.Type='deadline' AND (DL.Complete Is Null Or DL.Complete=False)")
            If ClsUser.sUserCode <> "ADMINISTRATOR" Then
                strSQL.AppendFormat(" AND ([LockedTo] Is Null OR [LockedTo] = '{0}')", sFilteredUser)
            End If

            If ShowArchived = False Then
                strSQL.Append(" AND CLIENTSTORE.[Status] <> 'archived'")
            End If
            'SearchList a-z filter
            If String.IsNullOrEmpty(Filter) Then

                strSQL.Append(") ")
            Else
                strSQL.Append(" AND ")
                strSQL.Append(Filter)
                strSQL.Append(") ")
            End If

            ' DL.Complete is also grouped on. A client whose open deadlines mix Null and False in
            ' Complete therefore gets one row for each.
            strSQL.Append("GROUP BY DL.ClientNo, CLIENTSTORE.REPID, CLIENTSTORE.Title, CLIENTSTORE.Forename, CLIENTSTORE.Surname, CLIENTSTORE.CLIENTID, ")
            strSQL.Append("CLIENTSTORE.ASSIGNEDTO, CLIENTSTORE.Name, CLIENTSTORE.TYPE, DL.Complete, CLIENTSTORE.Last_ACS_MadeUpTo, CLIENTSTORE.Last_AR_MadeUpTo, CLIENTSTORE.LastFullMembersList ")
            ' Column headings are the first two letters of the service plus "_" plus Colpos, with
            ' "AP" folded into "AC". For example, a service starting "AP" at Colpos 3 gives
            ' "AC_3", and one starting "CT" at Colpos 2 gives "CT_2".
            strSQL.Append("PIVOT IIf(Left([DL].[Service],2)='AP' Or Left([DL].[Service],2)='AC','AC',Left([DL].[Service],2)) & '_' & [FixedDeadlines].[Colpos]")
            get_ClientViewDeadlines = Dac.ExecDataTable(strSQL.ToString)
        Catch ex As Exception
            get_ClientViewDeadlines = Nothing
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Get the number of rows in the ClientStore table.
    ''' </summary>
    ''' <returns>Number of records in the ClientStore table</returns>
    ''' <remarks></remarks>
    Public Shared Function GetClientstoreCount() As Integer
        ' The scalar is read into a Long and then narrowed. CInt throws an OverflowException for
        ' counts above 2,147,483,647.
        Dim strSQL As String = "SELECT COUNT(*) AS [RCount] FROM [Clientstore] "
        Dim nCount As Long = 0
        Try
            nCount = Dac.ExecScalar(strSQL)
        Catch ex As Exception
            nCount = 0
            Throw
        End Try
        Return CInt(nCount)
    End Function
    ''' <summary>
    ''' Shared lookup that returns CountryForLegislation, or an empty string when no record matches
    ''' or the value is null.
    ''' </summary>
    Public Shared Function GetClientStoreCountryForLegislation(ClientID As Long) As String
        Dim strCountry As String = String.Empty
        Dim sSQL = String.Format("SELECT [CountryForLegislation] FROM ClientStore WHERE [RefNo] = {0}", ClientID)
        Dim res As DataRow = Nothing
        Dim sSelected As String = String.Empty
        Try
            res = Dac.ExecuteFirstDataRow(sSQL, Nothing)
            If Not res Is Nothing Then
                sSelected = NzString(res("CountryForLegislation"), "")
            End If
        Catch ex As Exception
            sSelected = String.Empty
            Throw
        End Try
        res = Nothing
        Return sSelected
    End Function
    ''' <summary>
    ''' Returns the TYPE text exactly as stored, in the same form getFilterTable compares against,
    ''' or an empty string when the record or value is missing.
    ''' </summary>
    Public Shared Function GetClientType(ClientID As Long) As String
        Dim strCountry As String = String.Empty
        Dim sSQL = String.Format("SELECT [Type] FROM ClientStore WHERE [RefNo] = {0}", ClientID)
        Dim res As DataRow = Nothing
        Dim sSelected As String = String.Empty
        Try
            res = Dac.ExecuteFirstDataRow(sSQL, Nothing)
            If Not res Is Nothing Then
                sSelected = NzString(res("Type"), "")
            End If
        Catch ex As Exception
            sSelected = String.Empty
            Throw
        End Try
        res = Nothing
        Return sSelected
    End Function
#End Region

End Class
