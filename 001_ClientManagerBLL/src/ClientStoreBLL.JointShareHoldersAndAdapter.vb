' Reads and writes client records and their related rows through DAC_DAL.Dac, mostly by building
' SQL text and running it directly, with parameters used for joint shareholder names, RepID, SIC
' and new RepID writes. Joint shareholder names live in coJointShareHoldingNames, keyed by RefNo
' and linked to an officer through Member_No and Company_No, and the two-argument delete also
' resets the officer's CoShareAllotment rows once no joined name rows remain. Client search
' honours the per-record lock: a row is visible when LockedTo is null or equals the current user
' code, and lockClientToUser and unlockClient set and clear that column. The GetBy_ methods share
' one lazily created table adapter, set its where clause before reading, and give the first
' returned row a fresh RepID when it has none.
Partial Public Class ClientStoreBLL

#Region "Joint Share Holders"
    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Insert a record into the <see cref="coJointShareHoldingNames">JointShareHoldingNames Table</see> table
    ''' </summary>
    ''' <returns>True if successful else False</returns>
    ''' <remarks>
    ''' When an officer is made up of more than one person 
    ''' the first person will be stored in the main table (jointShareholding) and the rest stored
    ''' here.
    ''' </remarks>
    ''' ----------------------------------------------------------------------------
    Public Function Insert_Joint_ShareHolderNames(ByVal iCompanyNo As Long, ByVal iMemberNo As Long, ByVal sForename As String, _
                                        ByVal sSurname As String, ByVal bCorporate As Boolean, ByVal iFK_RefNo As Long) As Boolean

        Dim bRet As Boolean = False
        Dim sSQL As New System.Text.StringBuilder
        Dim sVALUES As New System.Text.StringBuilder
        ' Six slots, indexes 0 to 5, one for each placeholder appended below, filled in the same
        ' order as the placeholders.
        Dim param(5) As System.Data.Common.DbParameter

        Try
            ' The column list and the VALUES list are built side by side in two builders and
            ' joined at the end, so each column appended to sSQL must get its placeholder appended
            ' to sVALUES at the same position.
            sSQL.Append("INSERT INTO coJointShareHoldingNames (")
            sVALUES.Append(" VALUES (")

            'Company_No
            sSQL.Append("Company_No, ")
            param(0) = DAC_DAL.Dac.Parameter("@CompNo", iCompanyNo)
            sVALUES.Append("@CompNo, ")

            'Member_No
            sSQL.Append("Member_No, ")
            param(1) = DAC_DAL.Dac.Parameter("@MemberNo", iMemberNo)
            sVALUES.Append("@MemberNo, ")


            'Forename
            sSQL.Append("Forename, ")
            param(2) = DAC_DAL.Dac.Parameter("@Forename", sForename)
            sVALUES.Append("@Forename, ")


            'Surname
            sSQL.Append("Surname, ")
            param(3) = DAC_DAL.Dac.Parameter("@Surname", sSurname)
            sVALUES.Append("@Surname, ")

            'Corporate
            sSQL.Append("Corporate, ")
            param(4) = DAC_DAL.Dac.Parameter("@Corporate", bCorporate)
            sVALUES.Append("@Corporate, ")

            'FK_Refno
            sSQL.Append("FK_RefNo) ")
            ' FK_RefNo is the last column, so it closes both lists with a bracket instead of a
            ' comma; adding a column after it means moving those brackets.
            param(5) = DAC_DAL.Dac.Parameter("@FK", iFK_RefNo)
            sVALUES.Append("@FK)")

            ' The joined text reads INSERT INTO coJointShareHoldingNames (Company_No, ...,
            ' FK_RefNo)  VALUES (@CompNo, ..., @FK).
            sSQL.Append(sVALUES.ToString)

            ' Any nonzero affected-row count is success, so a count of 1 gives True and 0 gives
            ' False.
            bRet = DAC_DAL.Dac.ExecNonQueryParam(sSQL.ToString, param) <> 0
        Catch ex As Exception
            ' The failure is rethrown with the operation name as its message and the original
            ' exception kept as the inner exception.
            Throw New System.Exception("Insert Joint Share Holders", ex)
        End Try

        Return bRet
    End Function


    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Update a record in the <see cref="coJointShareHoldingNames">JointShareHoldingNames Table</see> table
    ''' </summary>
    ''' <returns>True if successful else False</returns>
    ''' ----------------------------------------------------------------------------
    Public Function Update_Joint_ShareHolderNames(ByVal iRefNo As Long, ByVal sForename As String, _
                                        ByVal sSurname As String, ByVal bCorporate As Boolean, ByVal iFK_RefNo As Long) As Boolean
        Dim sSQL As New System.Text.StringBuilder
        ' Four parameters cover the SET columns only; RefNo is not a parameter but is formatted
        ' into the WHERE text.
        Dim param(3) As System.Data.Common.DbParameter
        Dim bRet As Boolean = False

        Try
            sSQL.Append("UPDATE coJointShareHoldingNames SET ")
            'Forename
            sSQL.Append("Forename =  ")
            param(0) = DAC_DAL.Dac.Parameter("@Forename", sForename)
            sSQL.Append("@Forename, ")

            'Surname
            sSQL.Append("Surname = ")
            param(1) = DAC_DAL.Dac.Parameter("@Surname", sSurname)
            sSQL.Append("@Surname, ")

            'Corporate
            sSQL.Append("Corporate = ")
            param(2) = DAC_DAL.Dac.Parameter("@Corporate", bCorporate)
            sSQL.Append("@Corporate, ")

            'FK_Refno
            sSQL.Append("FK_RefNo = ")
            param(3) = DAC_DAL.Dac.Parameter("@FK", iFK_RefNo)
            sSQL.Append("@FK")

            ' iRefNo is a Long, so the formatted text holds only digits and a sign; a RefNo that
            ' matches no row gives a count of 0 and the function returns False.
            sSQL.AppendFormat(" WHERE RefNo = {0}", iRefNo)

            bRet = DAC_DAL.Dac.ExecNonQueryParam(sSQL.ToString, param) <> 0

        Catch ex As Exception
            Throw New System.Exception("Update Joint Share Holders", ex)
        End Try

        Return bRet
    End Function

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' If the application deletes a Joint Shareholding from the CVOfficer table 
    ''' it MUST call this function so that the CoJointShareHoldingNames table is updated
    ''' </summary>
    ''' <returns>True if successful else False</returns>
    ''' ----------------------------------------------------------------------------
    Public Function Delete_Joint_ShareholderName(ByVal iRefno As Integer, ByVal iOfficerNo As Integer) As Boolean
        Dim bRet As Boolean = False
        ' The first statement removes the one name row identified by RefNo; iOfficerNo is used
        ' only afterwards to check the allotment.
        Dim sSQL As String = String.Format("DELETE FROM coJointShareHoldingNames WHERE RefNo = {0}", iRefno)

        Try
            ' This result is overwritten by the second ExecNonQuery below, so the value returned
            ' comes from that later statement.
            bRet = DAC_DAL.Dac.ExecNonQuery(sSQL) <> 0

            ' Looks for allotment rows of this officer that still have a name row whose member_no
            ' equals the officer number.
            sSQL = String.Format("SELECT officer_no FROM CoShareAllotment col INNER JOIN CoJointShareHoldingNames coj ON col.officer_no = coj.member_no WHERE col.officer_no = {0}", iOfficerNo)

            Dim oTable As System.Data.DataTable = DAC_DAL.Dac.ExecDataReader(sSQL, False)
            ' Only when no such row remains is the query text replaced with the reset UPDATE,
            ' which zeroes officer_no and jointshareholding on every allotment row carrying that
            ' officer number.
            If oTable.Rows.Count = 0 Then
                'Means that there are no on JointShareHoldingsNames
                sSQL = String.Format("UPDATE CoShareAllotment SET officer_no = 0, jointshareholding = 0 WHERE officer_no = {0}", iOfficerNo)
            End If

            ' Runs whichever text sSQL now holds: the reset UPDATE when no names remain, otherwise
            ' the SELECT built above.
            bRet = DAC_DAL.Dac.ExecNonQuery(sSQL) <> 0


        Catch ex As Exception
            Throw New System.Exception("Delete Joint Share Holders", ex)
        End Try
        Return bRet
    End Function

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Delete a single joint shareholder name
    ''' </summary>
    ''' <returns>True if successful else False</returns>
    ''' <remarks>
    ''' Use to avoid the loop that may occur in clsCompanySecretaryBLL.Process_CoOfficer_Return
    ''' </remarks>
    ''' ----------------------------------------------------------------------------
    Public Function Delete_Joint_ShareholderName(ByVal iRefno As Integer) As Boolean
        Dim bRet As Boolean = False
        ' Removes only the name row; unlike the overload taking an officer number, it leaves
        ' CoShareAllotment untouched.
        Dim sSQL As String = String.Format("DELETE FROM coJointShareHoldingNames WHERE RefNo = {0}", iRefno)

        Try
            bRet = DAC_DAL.Dac.ExecNonQuery(sSQL) <> 0

        Catch ex As Exception
            Throw New System.Exception("Delete Joint Share Holders", ex)
        End Try

        Return bRet
    End Function

    Public Function Delete_All_Joint_ShareholderNames_For_Officer(pCompanyID As Long, pOfficerKey As Long) As Boolean
        Dim bRet As Boolean = False
        ' Removes every name row linked to one officer of one company; the Company_No test keeps
        ' rows with the same Member_No under another company.
        Dim sSQL As String = String.Format("DELETE FROM coJointShareHoldingNames WHERE Member_No = {0} AND Company_No = {1}", pOfficerKey, pCompanyID)

        Try
            ' Returns False when the officer had no name rows, which is reported as a plain False,
            ' not an exception.
            bRet = DAC_DAL.Dac.ExecNonQuery(sSQL) <> 0
        Catch ex As Exception
            Throw ex
        End Try
        Return bRet

    End Function

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' We want to know whether this has joint Sharholder names
    ''' </summary>
    ''' <param name="iRefNo">The table refno</param>
    ''' ----------------------------------------------------------------------------
    Public Function Has_Joint_SharHolderNames(ByVal iRefNo As Integer) As Boolean
        Dim bRet As Boolean = False
        ' The argument is compared with Member_No, the column Insert_Joint_ShareHolderNames fills
        ' from iMemberNo, not with the table's own RefNo.
        Dim sSQL As String = String.Format("SELECT RefNo FROM coJointShareHoldingNames WHERE Member_No = {0}", iRefNo)

        Try
            Dim aTable As DataTable = DAC_DAL.Dac.ExecDataReader(sSQL, False)
            ' True as soon as one name row exists for that member; the RefNo values themselves are
            ' not used.
            bRet = (aTable.Rows.Count <> 0)

        Catch ex As Exception
            Throw ex
        End Try

        Return bRet
    End Function

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Get All persons exluding those partners selected
    ''' </summary>
    ''' <param name="sUsedJS">RefNos to exclude from the result</param>
    ''' <returns>DataTable</returns>
    ''' <remarks>
    ''' Look for persons regardless of  assignedTo UNLESS locked to someone else
    ''' include those without allocated reference number
    ''' </remarks>
    Public Function GetAllPersonsExludingSelectedAndJointShareHolders(ByVal sUsedJS As String) As DataTable
        Dim sSQL As New System.Text.StringBuilder
        ' Single quotes in the user code are doubled because the code is placed inside quoted SQL
        ' text in both lock filters below.
        Dim sCode As String = Replace(ClsUser.sUserCode, "'", "''")
        Dim sExcludeRefNos As String = String.Empty
        ' An empty string means nothing to exclude, so both NOT IN clauses are left out; a
        ' nonempty list is checked and normalised once here and reused in both halves.
        If sUsedJS <> "" Then
            sExcludeRefNos = BuildRefNoList(sUsedJS)
        End If
        ' First half of the UNION: individuals and sole traders, whose display name comes from
        ' Surname and whose address is the first address set.
        sSQL.Append("SELECT CS.Refno, CS.TYPE AS Type, CS.VisibleToClientManager, CS.Surname AS Name, ")
        sSQL.Append("CS.Forename, CS.DateofBirth AS DOB, CS.Title, CS.RegisteredNo AS RegNo, CS.CLIENTID AS Reference, ")
        sSQL.Append("CO.[1Address1] AS Address1, CO.[1Address2] AS Address2, CO.[1Address3] AS Address3, ")
        sSQL.Append("CO.[1Address4] AS Address4, CO.[1Postcode] AS Postcode, CS.RepID, CS.OpenspaceUsername ")
        sSQL.Append("FROM  CLIENTSTORE AS CS ")
        sSQL.Append("INNER JOIN Contact AS CO On CS.Refno = CO.ClientNo ")
        sSQL.Append("WHERE  CS.TYPE IN ('individual','sole trader')")
        ' A row shows when it is unlocked or locked to this user, and AssignedTo must also satisfy
        ' the clause text from ClsUser.AllowedUsersInClauseCode, which is appended directly after
        ' the column name.
        sSQL.AppendFormat(" AND (CS.[LockedTo] Is Null OR CS.[LockedTo] = '{0}') AND CS.[AssignedTo] {1} ", sCode, ClsUser.AllowedUsersInClauseCode)
        If sUsedJS <> "" Then
            sSQL.AppendFormat(" AND CS.RefNo NOT IN ({0}) ", sExcludeRefNos)
        End If

        ' UNION drops identical rows; the two halves use complementary TYPE tests, so any client
        ' appears in at most one of them.
        sSQL.Append("UNION ")

        ' Second half covers every other type: the display name comes from Name and the address
        ' from the third address set, with the same column order and aliases so both halves line
        ' up.
        sSQL.Append("SELECT CS.Refno, CS.TYPE AS Type, CS.VisibleToClientManager, CS.Name AS Name, ")
        sSQL.Append("CS.Forename, CS.DateofBirth AS DOB, CS.Title, CS.RegisteredNo AS RegNo, CS.CLIENTID AS Reference, ")
        sSQL.Append("CO.[3Address1] AS  Address1, CO.[3Address2] AS  Address2, CO.[3Address3] AS  Address3, ")
        sSQL.Append("CO.[3Address4] AS  Address4, CO.[3Postcode] AS  Postcode, CS.RepID, CS.OpenspaceUsername ")
        sSQL.Append("FROM  CLIENTSTORE AS CS ")
        sSQL.Append("INNER JOIN Contact AS CO On CS.Refno = CO.ClientNo ")
        sSQL.Append("WHERE CS.TYPE NOT IN ('individual','sole trader')")
        sSQL.AppendFormat(" AND (CS.[LockedTo] Is Null OR CS.[LockedTo] = '{0}') AND CS.[AssignedTo] {1} ", sCode, ClsUser.AllowedUsersInClauseCode)

        If sUsedJS <> "" Then
            sSQL.AppendFormat(" AND CS.RefNo NOT IN ({0}) ", sExcludeRefNos)
        End If

        Dim oTB As DataTable
        Try
            oTB = DAC_DAL.Dac.ExecDataReader(sSQL.ToString, False)

        Catch ex As Exception
            Throw ex
        End Try
        Return oTB
    End Function

    ''' <summary>
    ''' Turns a comma-separated list of RefNos, optionally single-quoted, into plain digits joined
    ''' by commas for the NOT IN clauses; for example "'12', ' 007 ',8" gives "12,7,8".
    ''' </summary>
    Private Function BuildRefNoList(ByVal sRefNos As String) As String
        Dim oRefNos As New System.Collections.Generic.List(Of String)
        For Each sItem As String In sRefNos.Split(","c)
            ' Trims spaces, then quotes, then spaces again, so both "'5'" and " ' 5 ' " reduce to
            ' "5".
            Dim sValue As String = sItem.Trim().Trim("'"c).Trim()
            Dim lRefNo As Long
            ' Any item that is not a whole number, including the empty item from a doubled or
            ' trailing comma such as "1,,2", stops the whole list with an ArgumentException rather
            ' than being skipped.
            If Not Long.TryParse(sValue, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, lRefNo) Then
                Throw New ArgumentException("Invalid RefNo list", "sRefNos")
            End If
            ' Writing back the parsed value drops leading zeros and a plus sign, so "+007" becomes
            ' "7".
            oRefNos.Add(lRefNo.ToString(System.Globalization.CultureInfo.InvariantCulture))
        Next
        Return String.Join(",", oRefNos.ToArray())
    End Function
    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Is humanRefNo ?
    ''' </summary>
    ''' <param name="pRefNo">The Clientstore RefNo of the selected Person</param>
    ''' <returns>0 if not human, 1 if is Human, -1 if exception</returns>
    Public Function IsHuman(ByVal pRefNo As Long) As Long
        Dim lRetVal As Long = 1 'Assume is Human
        ' A RefNo of 0 returns 1 without querying.
        If pRefNo = 0 Then Return lRetVal
        Dim sSQL As String

        sSQL = String.Format("SELECT Title, Forename, Surname FROM ClientStore WHERE RefNo = {0}", pRefNo)

        Dim oDR As System.Data.DataRow
        Try
            oDR = DAC_DAL.Dac.ExecuteFirstDataRow(sSQL, Nothing)
            ' A missing row leaves the result at 1; only a found row whose Title, Forename and
            ' Surname are all null or empty yields 0.
            If Not oDR Is Nothing Then
                If String.IsNullOrEmpty(GlobalFunctions.NzString(oDR("Title"), "")) _
                    AndAlso String.IsNullOrEmpty(GlobalFunctions.NzString(oDR("Forename"), "")) _
                    AndAlso String.IsNullOrEmpty(GlobalFunctions.NzString(oDR("surname"), "")) Then
                    lRetVal = 0 'Not human
                End If
                oDR = Nothing
            End If

        Catch ex As Exception
            ' The exception is swallowed and reported only through the -1 result, so callers must
            ' test for it.
            lRetVal = -1 'We have an exception
        End Try
        Return lRetVal
    End Function
    Public Function Get_ClientRepID(ByVal pClientRefno As Long) As String
        Dim sClientRepID As String = String.Empty
        Dim sSQL As String = "SELECT [RepID] FROM [ClientStore] WHERE RefNo = @RefNo"
        Dim oDR As DataRow
        Dim param(0) As System.Data.Common.DbParameter

        Try
            param(0) = DAC_DAL.Dac.Parameter("@RefNo", pClientRefno)
            oDR = DAC_DAL.Dac.ExecuteFirstDataRow(sSQL, param)
            ' No matching client leaves the empty string as the result.
            If Not oDR Is Nothing Then sClientRepID = GlobalFunctions.NzString(oDR("RepID"), "")
            oDR = Nothing
        Catch ex As Exception
            sClientRepID = String.Empty
            ' Throw with no operand rethrows the original exception with its stack, so the empty
            ' assignment above never reaches the caller.
            Throw
        End Try
        Return sClientRepID
    End Function

    Public Function Get_ClientSICCodes(ByVal pClientRefNo As Long) As String()
        ' An upper bound of 3 gives four slots, one per SIC column.
        Dim oSICCodes(3) As String

        Dim sSQL As String = "SELECT [SIC1],[SIC2],[SIC3],[SIC4] FROM [Clientstore] WHERE [RefNo] = @CREF"
        Dim param(0) As System.Data.Common.DbParameter
        Dim oDR As DataRow

        Try
            param(0) = DAC_DAL.Dac.Parameter("@CREF", pClientRefNo)
            oDR = DAC_DAL.Dac.ExecuteFirstDataRow(sSQL, param)
            ' When no client row is found the loop is skipped and all four elements stay Nothing
            ' rather than empty strings.
            If Not oDR Is Nothing Then
                For iCtr As Long = 0 To 3
                    ' Index 0 reads SIC1 and index 3 reads SIC4.
                    oSICCodes(iCtr) = GlobalFunctions.NzString(oDR("SIC" & (iCtr + 1).ToString), "")
                Next
            End If
        Catch ex As Exception
            Throw
        Finally
            oDR = Nothing
            param = Nothing
        End Try

        Return oSICCodes
    End Function

    Public Function lockClientToUser(ByVal lRef As Long, ByVal aCode As String) As Boolean
        Dim sSQL As String

        'set lockedTo if anyone can access this item.
        aCode = Replace(aCode, "'", "''")
        ' Locking also reassigns the client, so LockedTo and AssignedTo both end up equal to the
        ' given code.
        sSQL = "UPDATE clientstore SET LockedTo = '" & aCode & "'" & _
                ", assignedTo = '" & aCode & "'" & _
                " WHERE refno = " & lRef

        Try
            ' The affected-row count is ignored, so True is returned even when no client has that
            ' refno.
            DAC_DAL.Dac.ExecNonQuery(sSQL)
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function unlockClient(ByVal lRef As Long) As Boolean
        Dim sSQL As String
        ' Only LockedTo is cleared; the AssignedTo value written when locking stays.
        sSQL = "UPDATE clientstore SET LockedTo = NULL WHERE refno = " & lRef

        Try
            DAC_DAL.Dac.ExecNonQuery(sSQL)
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Get the user who has currently locked this item if items is specified as `locked`
    ''' </summary>
    ''' <param name="pRefNo"></param>
    ''' ----------------------------------------------------------------------------
    Public Function getClientLockedTo(ByVal pRefNo As Long) As UserWhoCanViewClient
        Dim oUser As UserWhoCanViewClient = Nothing
        ' The inner join with SYS_USER means a client with a null LockedTo, or with a code that
        ' has no user row, yields no row.
        Dim sSQL As String = String.Format("SELECT U.[Name], CS.[LockedTo] AS [CODE] FROM ClientStore AS CS INNER JOIN SYS_USER AS U ON U.[CODE] = CS.[LockedTo] WHERE CS.[RefNo] = {0}", pRefNo)

        Try
            Dim oDR As System.Data.DataRow
            oDR = DAC_DAL.Dac.ExecuteFirstDataRow(sSQL, Nothing)

            'If found and the name is not empty
            'return the object with the name if valid
            If Not oDR Is Nothing AndAlso GlobalFunctions.NzString(oDR("Name"), "") <> String.Empty Then
                oUser = New UserWhoCanViewClient()

                oUser.Name = GlobalFunctions.NzString(oDR("Name"), "")
                ' Reads the column aliased CODE; DataRow column lookup ignores case here, so
                ' "Code" finds it.
                oUser.Code = GlobalFunctions.NzString(oDR("Code"), "")
            End If

        Catch ex As Exception
            Throw
        End Try

        Return oUser
    End Function

#Region "Adapter"

    ''' <summary>
    ''' Created on first use and then reused, so SetWhereClause and GetData in each method below act
    ''' on one shared instance.
    ''' </summary>
    Private ReadOnly Property Adapter() As ClientManager_DAL.ds_ClientManagerTableAdapters.ClientStoreTableAdapter
        Get
            If _ClientStoreTableAdapter Is Nothing Then
                _ClientStoreTableAdapter = New ClientManager_DAL.ds_ClientManagerTableAdapters.ClientStoreTableAdapter
            End If

            Return _ClientStoreTableAdapter
        End Get
    End Property

    ''' <summary>
    ''' Returns one ClientStore by its Refno
    ''' </summary>
    Public Function GetBy_RefNO(ByVal Refno As Integer) As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable
        Dim SqlSB As New System.Text.StringBuilder
        ' The where clause is set before GetData, which reads with it; Refno is an Integer, so the
        ' clause holds only digits.
        SqlSB.AppendFormat("Refno = {0}", Refno)
        Adapter.SetWhereClause(SqlSB.ToString)

        Dim result As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable = Nothing

        Try
            'Do the select
            result = Adapter.GetData()

            'Check to see if the client has an RepID
            'This is then system has already been updated
            'so an ID can be created
            If result.Rows.Count > 0 Then
                ' Only the first returned row is checked; when its REPID is null or empty a value
                ' from CreateSafeGUID is written to the row and saved through Update, so the
                ' caller gets the table with the new id already stored.
                If String.IsNullOrEmpty(GlobalFunctions.NzString(result.Rows(0)("REPID"), "")) Then
                    result.Rows(0)("REPID") = GlobalFunctions.CreateSafeGUID()
                    Adapter.Update(result)
                End If
            End If
        Catch ex As Exception
            Throw ex
        Finally
            Adapter.Dispose()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Returns one ClientStore by its ClientID
    ''' </summary>
    Public Function GetBy_ClientID(ByVal ClientID As String) As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable
        Dim SqlSB As New System.Text.StringBuilder
        ' Single quotes in ClientID are doubled because the value sits inside a quoted SQL
        ' literal, so O'Neil becomes 'O''Neil'.
        SqlSB.AppendFormat("ClientID = '{0}'", Replace(ClientID, "'", "''"))
        Adapter.SetWhereClause(SqlSB.ToString)

        Dim result As New ClientManager_DAL.ds_ClientManager.ClientStoreDataTable

        Try
            'Do the select
            result = Adapter.GetData()

            'Check to see if the client has an RepID
            'This is then system has already been updated
            'so an ID can be created
            If result.Rows.Count > 0 Then
                ' Same RepID back-fill as GetBy_RefNO; when several clients match, only the first
                ' row is filled.
                If String.IsNullOrEmpty(GlobalFunctions.NzString(result.Rows(0)("REPID"), "")) Then
                    result.Rows(0)("REPID") = GlobalFunctions.CreateSafeGUID()
                    Adapter.Update(result)
                End If
            End If
        Catch ex As Exception
            Throw ex
        Finally
            Adapter.Dispose()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Return All ClientStores.
    ''' </summary>
    Public Function GetAll() As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable
        ' Reads through the shared adapter without calling SetWhereClause first.
        Dim result As New ClientManager_DAL.ds_ClientManager.ClientStoreDataTable

        Try
            'Do the select
            result = Adapter.GetData()
        Catch ex As Exception
            Throw ex
        Finally
            Adapter.Dispose()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Return All ClientStores form sql Filter string based.
    ''' </summary>
    Public Function GetBy_FilterString(ByVal sFilter As String) As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable
        Dim SqlSB As New System.Text.StringBuilder
        ' sFilter is passed to AppendFormat as a composite format string with no arguments, so a
        ' filter containing a curly brace is parsed as a format item and a lone brace throws
        ' FormatException.
        SqlSB.AppendFormat(sFilter)
        Adapter.SetWhereClause(SqlSB.ToString)

        Dim result As New ClientManager_DAL.ds_ClientManager.ClientStoreDataTable
        Try
            'Do the select
            result = Adapter.GetData()

            'Check to see if the client has an RepID
            'This is then system has already been updated
            'so an ID can be created
            If result.Rows.Count > 0 Then
                ' Only the first row of the filtered result gets a missing RepID filled in; later
                ' rows are returned as read.
                If String.IsNullOrEmpty(GlobalFunctions.NzString(result.Rows(0)("REPID"), "")) Then
                    result.Rows(0)("REPID") = GlobalFunctions.CreateSafeGUID()
                    Adapter.Update(result)
                End If
            End If

        Catch ex As Exception
            Throw ex
        Finally
            Adapter.Dispose()
        End Try

        Return result
    End Function

    Public Function GetClientDetailForService(ByVal pRefNo As Long) As Data.DataRow
        ' Builds one joined row for a client with its identifiers, all three address sets and
        ' salutations, phone and fax, and the GUID columns; the inner join means a client without
        ' a Contact row yields no row.
        Dim sSQL As New System.Text.StringBuilder

        sSQL.Append("SELECT CS.Refno, CS.CLIENTID, CS.DateOfBirth, CS.Name, CS.Title, CS.Forename, CS.Surname, ")
        sSQL.Append("CS.BNAME, CS.TYPE, CS.Gender, CS.NINO, CS.EmployerReference, CS.UTR, CS.VATNo, CS.RegisteredNo, ")
        sSQL.Append("CS.TaxDistrict, CS.PAYERef, CS.PAYEDistrict, CS.CharityRegistrationNumber, CS.PlaceOfReg,CS.CountryForLegislation, ")
        sSQL.Append("CO.[1Address1], CO.[1Address2], CO.[1Address3], CO.[1Address4], CO.[1Postcode], ")
        sSQL.Append("CO.[2Address1], CO.[2Address2], CO.[2Address3], CO.[2Address4], CO.[2Postcode], ")
        sSQL.Append("CO.[3Address1], CO.[3Address2], CO.[3Address3], CO.[3Address4], CO.[3Postcode], ")
        sSQL.Append("CS.[Phone], CS.[FAX], ")
        sSQL.Append("CO.[1Salutation], CO.[2Salutation], CO.[3Salutation], ")
        sSQL.Append("CS.GUIDTAX, CS.GUIDP11D, CS.GUIDCT, CS.GUIDAP, CS.GUIDPay, CS.GUIDTRUSTS, CS.GUIDAccountsPlus ")
        sSQL.Append("FROM CLIENTSTORE AS CS INNER JOIN CONTACT AS CO ON CS.Refno = CO.Clientno ")
        sSQL.AppendFormat("WHERE CS.Refno = {0}", pRefNo)

        Return DAC_DAL.Dac.ExecuteFirstDataRow(sSQL.ToString)
    End Function

#End Region
    ''' <summary>
    ''' This function returns the client TaxRef.
    ''' An empty string is returned if a taxref is not found or if it starts with an underscore
    ''' </summary>
    ''' <param name="pRefNo">The client refno</param>
    ''' <returns>The TaxRef or an empty string</returns>
    Public Function GetClientTaxRef(ByVal pRefNo As Long) As String
        Dim sTaxRef As String = String.Empty
        ' Runs outside any Try, so a database failure reaches the caller unwrapped; when no
        ' ClientCompanyFields row is found, the empty default is returned.
        Dim oDr As Data.DataRow = DAC_DAL.Dac.ExecuteFirstDataRow(String.Format("SELECT [TaxRef] FROM ClientCompanyFields WHERE [ClientRefNo] = {0}", pRefNo))

        If Not oDr Is Nothing Then
            ' A null TaxRef becomes an empty string in ToString, so it passes this test; a stored
            ' value such as "_1234" leaves sTaxRef empty.
            If Not oDr("TaxRef").ToString.StartsWith("_") Then
                sTaxRef = GlobalFunctions.NzString(oDr("TaxRef"), "")
            End If
        End If

        oDr = Nothing

        Return sTaxRef
    End Function

    ''' <summary>
    ''' Gets all members of a partnership for a clientstore refno
    ''' </summary>
    ''' <param name="pCompanyRefNo"></param>
    ''' <param name="pErrored"></param>
    Public Function GetPartnershipPartners(pCompanyRefNo As Long, ByRef pErrored As Boolean) As System.Data.DataTable
        ' Partners are the CVOfficers rows of this company with OfficerTypeID 6; the join adds the
        ' officer's ClientStore TYPE as EntityType, and officers with no ClientStore row are left
        ' out.
        Dim iSQL As String = String.Format("SELECT CV.[CVOfficerID],CV.[OfficerRefNo], CV.[PersonName],CV.[OfficerTypeID],CV.[IsCorporation], CS.[Type] AS [EntityType] FROM CVOfficers AS CV INNER JOIN CLIENTSTORE AS CS ON CS.[RefNo] = CV.[OfficerRefNo] WHERE CV.[CompanyID] = {0} AND CV.[OfficerTypeID] = 6", pCompanyRefNo)
        Dim iTable As System.Data.DataTable = Nothing

        Try
            iTable = DAC_DAL.Dac.ExecDataTable(iSQL)
        Catch ex As Exception
            ' Errors are handled here rather than thrown: the table comes back as Nothing and
            ' pErrored is set True. pErrored is never set to False, so the caller must start it
            ' False and test it before using the table.
            iTable = Nothing
            pErrored = True
            clsExceptionHandler.HandleException(ex, "ClientstoreBLL.GetPartnershipPartners")
        End Try

        Return iTable
    End Function

    ''' <summary>
    ''' Delete a partner from a partnership
    ''' </summary>
    ''' <param name="pCompanyRefNo"></param>
    ''' <param name="pCVOfficerID"></param>
    Public Function DeletePartnerFromPartnership(pCompanyRefNo As Long, pCVOfficerID As Long) As Boolean
        Dim bRet As Boolean = False

        ' CompanyID and OfficerTypeID are tested as well as the id, so an id belonging to another
        ' company or to an officer of another type deletes nothing; True is returned even when no
        ' row matched.
        Dim iSQL As String = String.Format("DELETE FROM CVOfficers WHERE [CompanyID] = {0} AND [CVOfficerID] = {1} AND [OfficerTypeID] = 6", pCompanyRefNo, pCVOfficerID)

        Try
            DAC_DAL.Dac.ExecNonQuery(iSQL)
            bRet = True
        Catch ex As Exception
            bRet = False
            Throw ex
        End Try

        Return bRet
    End Function

    ''' <summary>
    ''' Gets all trustees for a trust for clientstore refno
    ''' </summary>
    ''' <param name="pCompanyRefNo"></param>
    ''' <param name="pErrored"></param>
    Public Function GetTrustTrustees(pCompanyRefNo As Long, ByRef pErrored As Boolean) As System.Data.DataTable
        ' Same query as GetPartnershipPartners with OfficerTypeID 8 instead of 6, with the same
        ' error handling through pErrored.
        Dim iSQL As String = String.Format("SELECT CV.[CVOfficerID],CV.[OfficerRefNo], CV.[PersonName],CV.[OfficerTypeID],CV.[IsCorporation], CS.[Type] AS [EntityType] FROM CVOfficers AS CV INNER JOIN CLIENTSTORE AS CS ON CS.[RefNo] = CV.[OfficerRefNo] WHERE CV.[CompanyID] = {0} AND CV.[OfficerTypeID] = 8", pCompanyRefNo)
        Dim iTable As System.Data.DataTable = Nothing

        Try
            iTable = DAC_DAL.Dac.ExecDataTable(iSQL)
        Catch ex As Exception
            iTable = Nothing
            pErrored = True
            clsExceptionHandler.HandleException(ex, "ClientStoreBLL.GetTrustTrustees")
        End Try

        Return iTable
    End Function

    ''' <summary>
    ''' Delete a trustee from a trust
    ''' </summary>
    ''' <param name="pCompanyRefNo"></param>
    ''' <param name="pCVOfficerID"></param>
    Public Function DeleteTrusteeFromTrust(pCompanyRefNo As Long, pCVOfficerID As Long) As Boolean
        Dim bRet As Boolean = False

        ' Mirrors DeletePartnerFromPartnership with OfficerTypeID 8, so only rows of that type for
        ' this company can be removed.
        Dim iSQL As String = String.Format("DELETE FROM CVOfficers WHERE [CompanyID] = {0} AND [CVOfficerID] = {1} AND [OfficerTypeID] = 8", pCompanyRefNo, pCVOfficerID)

        Try
            DAC_DAL.Dac.ExecNonQuery(iSQL)
            bRet = True
        Catch ex As Exception
            bRet = False
            Throw ex

        End Try

        Return bRet

    End Function

    ''' <summary>
    ''' Adds a ClientStore's datarow to the Database. The ClientStore's DataRow should reside in
    ''' a datatable.
    ''' </summary>
    ''' 
    ''' <Returns>Integer - The number of rows effected</Returns>
    Public Function Add(ByVal tbIn As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable) As Integer
        ' Sends only the rows returned by GetChanges to the adapter and returns its count of
        ' affected rows; the cast restores the typed table that GetChanges returns as a plain
        ' DataTable.
        Dim result As Integer = 0

        Try
            'Insert all the new (Added) ClientStore DataRow into db
            result = Adapter.Update(CType(tbIn.GetChanges(), ClientManager_DAL.ds_ClientManager.ClientStoreDataTable))
            ' AcceptChanges runs only after Update succeeds, marking every row unchanged so a
            ' later Add does not send them again; if Update throws, the rows keep their pending
            ' state.
            tbIn.AcceptChanges()
        Catch ex As Exception
            Throw ex
        End Try

        Return result
    End Function
    Public Function AddNewREPID(ByVal lRefno As Long) As String
        Dim params(1) As System.Data.Common.DbParameter
        ' The new id is generated first and returned whatever the update affects, so a refno with
        ' no client row still gets an id back even though it was stored nowhere.
        Dim sREpID As String = GlobalFunctions.CreateSafeGUID()

        Try
            'update repID before passing to openspace
            Dim sSQL As String = "Update CLIENTSTORE set REPID = @REPID where refno = @Refno"
            params(0) = DAC_DAL.Dac.Parameter("@REPID", sREpID)
            params(1) = DAC_DAL.Dac.Parameter("@Refno", lRefno)
            DAC_DAL.Dac.ExecNonQueryParam(sSQL.ToString(), params)

        Catch ex As Exception
            Throw ex
        End Try
        Return sREpID
    End Function

#End Region
End Class
