Imports System.Text
Imports System.Data.Common
Imports DAC_DAL

''' <summary>
''' Shared-only helpers that read, check and delete option settings through Dac. Most of them pass
''' exceptions on to the caller, and the PDF linking methods handle theirs internally.
''' </summary>
Public Class clsOptionsManager

#Region "Allowed User Functions"
    ''' <summary>
    ''' Returns a list of rows from the AllowedUser table in the database for the given user
    ''' </summary>
    ''' <returns>List of clsAllowedUser</returns>
    ''' <remarks></remarks>
    Public Shared Function GetAllowedUsersList(ByVal pSystemUser As clsSystemUser) As List(Of clsAllowedUser)
        Dim sSql As New System.Text.StringBuilder
        Dim arrParams(0) As DbParameter
        Dim lResultList As New List(Of clsAllowedUser)

        ' Rows whose AllowedUsers column is this user. In UsersWhoCanViewClient that column is the
        ' viewer and Code is the owner.
        sSql.Append("SELECT * FROM AllowedUser WHERE AllowedUsers = @pUserCode")
        arrParams(0) = DAC_DAL.Dac.Parameter("@pUsercode", pSystemUser.Code)

        Dim dt As DataTable = Dac.ExecuteDataTable(sSql.ToString, arrParams)

        Dim lRowCount As Long = dt.Rows.Count

        ' A Long used as a condition is True when it is not zero. With no rows the list is
        ' returned empty, never Nothing.
        If lRowCount Then
            lResultList.Capacity = lRowCount
            For Each row As DataRow In dt.Rows
                Dim oItem As New clsAllowedUser(row)
                lResultList.Add(oItem)
            Next
        End If

        Return lResultList
    End Function

    ''' <summary>
    ''' Deletes a AllowedUser object from the database.  
    ''' </summary>
    ''' <param name="pAllowedUser"></param>
    ''' <remarks></remarks>
    Public Shared Function DeleteAllowedUserFromDatabase(ByVal pAllowedUser As clsAllowedUser) As Boolean

        Dim sSQL As New System.Text.StringBuilder
        Dim arrParams(0) As DbParameter

        sSQL.Append("DELETE FROM AllowedUser WHERE RefNo = @RefNo")
        ' Delete methods in this class always return True. A failure surfaces only as an exception
        ' from the data layer.
        arrParams(0) = Dac.Parameter("@Refno", pAllowedUser.RefNo)
        Dac.ExecNonQueryParam(sSQL.ToString, arrParams)

        Return True

    End Function


    ''' <summary>
    ''' Returns a comma delimited string of allowed codes in single quotes for use 
    ''' in an IN clause so that a user only gets access to the objects 
    ''' that they own or are allowed to acces.
    ''' </summary>
    ''' <param name="pSystemUser"></param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Shared Function AllowedUsersInClauseCode(ByVal pSystemUser As clsSystemUser) As String
        Dim sRetVal As String = String.Empty

        ' The user's own code is always part of the result, so the IN list is never empty.
        ' Example: allowed codes 'AB' and 'CD' for user 'EF' give "IN ('AB','CD','EF')". The
        ' fragment has no column name, so the caller writes the column before it.
        Dim sLineClause As String = LineClauseAllowedUser(pSystemUser, "Code")
        Dim sUserCode As String = EscapeSingleQuotes(pSystemUser.Code)

        If Not String.IsNullOrEmpty(sLineClause) Then
            ' The test includes the quotes on both sides, so user 'AB' does not match inside 'ABC'
            ' and is still added. The user code is escaped first because the list entries were
            ' escaped the same way.
            If Not sLineClause.Contains("'" & sUserCode & "'") Then
                sLineClause = sLineClause & ",'" & sUserCode & "'"
            End If
            sRetVal = "IN (" & sLineClause & ")"
        Else
            sRetVal = "IN ('" & sUserCode & "')"
        End If
        Return sRetVal
    End Function

    ''' <summary>
    ''' Uses the same list as AllowedUsersInClauseCode, including the user's own code, as a
    ''' NOT IN list. So the user's own code is excluded as well.
    ''' </summary>
    Public Shared Function AllowedUsersNotInClauseCode(ByVal pSystemUser As clsSystemUser) As String
        Dim sRetVal As String = String.Empty

        Dim sLineClause As String = LineClauseAllowedUser(pSystemUser, "Code")
        Dim sUserCode As String = EscapeSingleQuotes(pSystemUser.Code)

        If Not String.IsNullOrEmpty(sLineClause) Then
            If Not sLineClause.Contains("'" & sUserCode & "'") Then
                sLineClause = sLineClause & ",'" & sUserCode & "'"
            End If
            sRetVal = "NOT IN (" & sLineClause & ")"
        Else
            sRetVal = "NOT IN ('" & sUserCode & "')"
        End If
        Return sRetVal
    End Function

    Public Shared Function AllowedUsersInClauseRefNo(ByVal pSystemUser As clsSystemUser) As String
        Dim sRetVal As String = String.Empty

        Dim sLineClause As String = LineClauseAllowedUser(pSystemUser, "RefNo")

        If Not String.IsNullOrEmpty(sLineClause) Then
            ' RefNo values have no quotes, so the list is split and compared element by element
            ' rather than as a substring. Example: the list "5,112" with RefNo 12 does not count
            ' as a match, so 12 is appended, giving "IN (5,112,12)".
            Dim oTmp() As String = Split(sLineClause, ",")
            If Not oTmp.Contains(pSystemUser.RefNo.ToString) Then
                sLineClause = sLineClause & "," & pSystemUser.RefNo.ToString
            End If
            sRetVal = "IN (" & sLineClause & ")"
        Else
            sRetVal = "IN (" & pSystemUser.RefNo.ToString & ")"
        End If
        Return sRetVal
    End Function

    Public Shared Function AllowedUsersNotInClauseRefNo(ByVal pSystemUser As clsSystemUser) As String
        Dim sRetVal As String = String.Empty

        Dim sLineClause As String = LineClauseAllowedUser(pSystemUser, "RefNo")

        If Not String.IsNullOrEmpty(sLineClause) Then
            Dim oTmp() As String = Split(sLineClause, ",")
            If Not oTmp.Contains(pSystemUser.RefNo.ToString) Then
                sLineClause = sLineClause & "," & pSystemUser.RefNo.ToString
            End If
            sRetVal = "NOT IN (" & sLineClause & ")"
        Else
            sRetVal = "NOT IN (" & pSystemUser.RefNo.ToString & ")"
        End If
        Return sRetVal
    End Function

    ''' <summary>
    ''' Builds a comma-separated list of one property of each entry in the user's
    ''' UserWhoseClientsICanSee. The property is picked by name, ignoring case. String values are
    ''' escaped and put in single quotes. Long values are written as plain digits. Only String and
    ''' Long properties give a value. With an empty list, the result is an empty string.
    ''' </summary>
    Private Shared Function LineClauseAllowedUser(ByVal pSystemUser As clsSystemUser, ByVal pPropertyName As String) As String
        Dim sRetVal As String = String.Empty

        Dim sList(0) As String
        sList(0) = String.Empty

        Dim lList As List(Of clsAllowedUser) = pSystemUser.UserWhoseClientsICanSee

        Dim lCount As Long = 0
        lCount = lList.Count - 1

        ' When the list has entries, the array is resized to exactly one slot per entry, and
        ' lCount is reset so it can serve as the write index in the loop below. When the list is
        ' empty, sList keeps its single empty element, and String.Join returns "".
        If lCount >= 0 Then
            ReDim sList(lCount)
            lCount = 0
        End If

        For Each oAllowedUser As clsAllowedUser In lList
            'Assumes all properties can either a Long or a String (or derived from).
            'Therefore if the property is not a Long it must be a String.
            'Must check all properties so can't exit when one found, but getting of property value inside If.
            For Each pi As System.Reflection.PropertyInfo In oAllowedUser.GetType().GetProperties()
                ' Reflection compares names in lower case, so "Code", "code" and "CODE" all select
                ' the same property.
                If pPropertyName.ToLower = pi.Name.ToLower Then
                    If pi.PropertyType Is GetType(String) Then
                        sList(lCount) = "'" & EscapeSingleQuotes(pi.GetValue(oAllowedUser, Nothing)) & "'"
                        Exit For
                    ElseIf Not pi.PropertyType Is GetType(Long) Then
                        Exit For
                    Else
                        sList(lCount) = pi.GetValue(oAllowedUser, Nothing).ToString
                        Exit For
                    End If
                End If
            Next
            lCount += 1
        Next

        ' sList always has at least one element, so this Join always runs. An empty source list
        ' gives "" here.
        If sList.Length Then
            sRetVal = String.Join(",", sList)
        End If

        Return sRetVal
    End Function


    ''' <summary>
    ''' Returns a generic list of UserWhoCanViewClient objects for the given client
    ''' Need to union the results as the allowed user restriction reverses the connection as is from the allowed to the owner
    ''' whereas in the case when it is the assigned to field it is the assigned to user that is the allowed user.
    ''' </summary>
    ''' <param name="pClientRefNo">Long. The clients refno</param>
    ''' <returns>List(Of UserWhoCanViewClient)</returns>
    ''' <remarks></remarks>
    Public Shared Function UsersWhoCanViewClient(ByVal pClientRefNo As Long) As List(Of UserWhoCanViewClient)
        ' When the client is locked to a user, that user alone is returned. Otherwise the result
        ' holds the client's assigned-to user plus every user whose AllowedUser row names the
        ' assigned-to user in Code. UNION removes duplicates, so a user who qualifies both ways is
        ' listed once.
        Dim lResultList As New List(Of UserWhoCanViewClient)
        Dim oItem As UserWhoCanViewClient = Nothing
        Dim dt As DataTable = Nothing
        Dim clBLL As ClientStoreBLL = New ClientStoreBLL
        Try
            oItem = clBLL.getClientLockedTo(pClientRefNo)
            If oItem Is Nothing Then
                Dim oStr As New StringBuilder
                ' First half of the UNION: AllowedUser rows whose Code is the assigned-to user.
                ' The viewer is taken from AllowedUsers.
                oStr.Append("SELECT U.CODE, U.NAME ")
                oStr.Append("FROM (CLIENTSTORE AS CS INNER JOIN AllowedUser AS AU ON CS.ASSIGNEDTO = AU.CODE) INNER JOIN SYS_USER AS U ON AU.AllowedUsers = U.CODE ")
                oStr.AppendFormat("WHERE CS.RefNo = {0} ", pClientRefNo)
                oStr.Append("UNION ")
                ' Second half of the UNION: the assigned-to user, joined directly from
                ' CLIENTSTORE.
                oStr.Append("SELECT U.CODE, U.NAME ")
                oStr.Append("FROM CLIENTSTORE AS CS INNER JOIN SYS_USER AS U ON CS.ASSIGNEDTO = U.CODE ")
                oStr.AppendFormat("WHERE CS.RefNo = {0}", pClientRefNo)

                dt = Dac.ExecDataTable(oStr.ToString)

                If dt IsNot Nothing Then
                    lResultList.Capacity = dt.Rows.Count
                    For Each dr As DataRow In dt.Rows
                        oItem = New UserWhoCanViewClient
                        oItem.Code = NzString(dr("Code"), "")
                        oItem.Name = NzString(dr("Name"), "")
                        lResultList.Add(oItem)
                        oItem = Nothing
                    Next
                End If
            Else
                lResultList.Add(oItem)
            End If

        Catch ex As Exception
            Throw
        Finally
            clBLL = Nothing
            dt = Nothing
            oItem = Nothing
        End Try


        Return lResultList
    End Function
#End Region

#Region "Allowed Diary User Functions"
    ''' <summary>
    ''' Returns a list of rows from the AllowedDiaryUser table in the database
    ''' </summary>
    ''' <returns>List of clsAllowedDiaryUser</returns>
    ''' <remarks></remarks>
    Public Shared Function GetAllowedDiaryUserList(ByVal pSystemUser As clsSystemUser) As List(Of clsAllowedDiaryUser)
        Dim oUserCodeParam As DbParameter
        Dim dt As DataTable
        Dim lResultList As New List(Of clsAllowedDiaryUser)
        Dim oOPtion As clsAllowedDiaryUser

        'get the user in the parameter as an allowed user
        oUserCodeParam = Dac.Parameter("@pUsercode", pSystemUser.Code)
        ' Rows where this user is OwnerCode, so the list shows who may see this user's diary.
        ' GetDiariesICanView reads the other direction, through AllowedCode.
        dt = Dac.ExecuteDataTable("SELECT * FROM AllowedDiary WHERE [OwnerCode] = @pUserCode", {oUserCodeParam})

        Dim lRowCount As Long = dt.Rows.Count

        If lRowCount Then
            lResultList.Capacity = lRowCount
            For Each row As DataRow In dt.Rows
                oOPtion = New clsAllowedDiaryUser(row)
                lResultList.Add(oOPtion)
            Next
        End If

        Return lResultList
    End Function

    ''' <summary>
    ''' Deletes a AllowedDiaryUser object from the database.  
    ''' </summary>
    ''' <param name="pAllowedDiaryUser"></param>
    ''' <remarks></remarks>
    Public Shared Function DeleteAllowedDiaryUserFromDatabase(ByVal pAllowedDiaryUser As clsAllowedDiaryUser) As Boolean
        Dim oParams(0) As DbParameter

        oParams(0) = Dac.Parameter("@Refno", pAllowedDiaryUser.RefNo)
        Dac.ExecNonQueryParam("DELETE FROM AllowedDiary WHERE RefNo = @RefNo", oParams)

        Return True

    End Function

    ''' <summary>
    ''' Returns a generic list of UserDiaryICanSee objects for the given user
    ''' </summary>
    ''' <param name="pSystemUser">The diary user to retrieve list for</param>
    ''' <returns>List(Of UserDiaryICanSee)</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDiariesICanView(ByVal pSystemUser As clsSystemUser) As List(Of UserDiaryICanSee)
        Dim lResultList As New List(Of UserDiaryICanSee)
        Dim oItem As UserDiaryICanSee = Nothing
        Dim dt As DataTable = Nothing
        Dim oStr As New StringBuilder
        Dim Params(0) As DbParameter

        Try
            If oItem Is Nothing Then
                ' Lists the owners whose diaries the given user may see, that is, rows where the
                ' user is AllowedCode, with the owner's name joined in from SYS_USER.
                oStr.Append("SELECT U.CODE, U.NAME ")
                oStr.Append("FROM AllowedDiary AS AD INNER JOIN SYS_USER AS U ON AD.OwnerCode = U.CODE ")
                oStr.Append("WHERE AD.AllowedCode = @Code")

                Params(0) = Dac.Parameter("@Code", pSystemUser.Code)
                dt = Dac.ExecuteDataTable(oStr.ToString, Params)

                If dt IsNot Nothing Then
                    lResultList.Capacity = dt.Rows.Count
                    For Each dr As DataRow In dt.Rows
                        oItem = New UserDiaryICanSee
                        oItem.Code = NzString(dr("Code"), "")
                        oItem.Name = NzString(dr("Name"), "")
                        lResultList.Add(oItem)
                        oItem = Nothing
                    Next
                End If
            Else
                lResultList.Add(oItem)
            End If

        Catch ex As Exception
            Throw
        Finally
            dt = Nothing
            oItem = Nothing
        End Try


        Return lResultList
    End Function

    Public Shared Function AllowedDiaryUsersInClauseName(ByVal pSystemUser As clsSystemUser) As String
        Dim sRetVal As String = String.Empty

        Dim sLineClause As String = LineClauseAllowedDiaryUser(pSystemUser, "Name")
        ' Despite its name, sUserCode holds the user's escaped Name, to match the Name values in
        ' the list.
        Dim sUserCode As String = EscapeSingleQuotes(pSystemUser.Name)

        If Not String.IsNullOrEmpty(sLineClause) Then
            If Not sLineClause.Contains("'" & sUserCode & "'") Then
                sLineClause = sLineClause & ",'" & sUserCode & "'"
            End If
            sRetVal = "IN (" & sLineClause & ")"
        Else
            sRetVal = "IN ('" & sUserCode & "')"
        End If
        Return sRetVal

    End Function

    Private Shared Function LineClauseAllowedDiaryUser(ByVal pSystemUser As clsSystemUser, ByVal pPropertyName As String) As String
        Dim sRetVal As String = String.Empty

        Dim sList(0) As String
        sList(0) = String.Empty

        Dim lList As List(Of UserDiaryICanSee) = pSystemUser.DiariesICanSee

        Dim lCount As Long = 0
        lCount = lList.Count - 1

        If lCount >= 0 Then
            ReDim sList(lCount)
            lCount = 0
        End If

        For Each oDiaryUser As UserDiaryICanSee In lList
            'Assumes all properties can either a Long or a String (or derived from).
            'Therefore if the property is not a Long it must be a String.
            'Must check all properties so can't exit when one found, but getting of property value inside If.
            For Each pi As System.Reflection.PropertyInfo In oDiaryUser.GetType().GetProperties()
                If pPropertyName.ToLower = pi.Name.ToLower Then
                    If pi.PropertyType Is GetType(String) Then
                        sList(lCount) = "'" & EscapeSingleQuotes(pi.GetValue(oDiaryUser, Nothing)) & "'"
                        Exit For
                    ElseIf Not pi.PropertyType Is GetType(Long) Then
                        Exit For
                    Else
                        sList(lCount) = pi.GetValue(oDiaryUser, Nothing).ToString
                        Exit For
                    End If
                End If
            Next
            lCount += 1
        Next

        If sList.Length Then
            sRetVal = String.Join(",", sList)
        End If

        Return sRetVal
    End Function
#End Region


#Region "Simple Lookup Functions"
    ''' <summary>
    ''' Returns a list of clsLookup objects from the sys_LookUp table in the database for the given type.
    ''' Used in populating default lists for things like consultants, branches, etc..
    ''' </summary>
    ''' <returns>List of clsLookup</returns>
    ''' <remarks></remarks>
    Public Shared Function GetLookupList(ByVal pType As String) As List(Of clsLookup)
        Dim sSql As New System.Text.StringBuilder
        Dim arrParams(0) As DbParameter
        Dim lResultList As New List(Of clsLookup)

        sSql.Append("SELECT * FROM sys_LookUp WHERE [TYPE] = @pTYPE")
        arrParams(0) = DAC_DAL.Dac.Parameter("@pTYPE", pType)

        Dim dt As DataTable = Dac.ExecuteDataTable(sSql.ToString, arrParams)
        Dim oLookup As clsLookup

        Dim lRowCount As Long = dt.Rows.Count

        If lRowCount Then
            lResultList.Capacity = lRowCount
            For Each row As DataRow In dt.Rows
                oLookup = New clsLookup(row)
                lResultList.Add(oLookup)
            Next
        End If

        Return lResultList
    End Function

    ''' <summary>
    ''' Deletes a Lookup object from the sys_Lookup table in the database.  
    ''' </summary>
    ''' <param name="pLookup"></param>
    ''' <remarks></remarks>
    Public Shared Function DeleteLookupFromDatabase(ByVal pLookup As clsLookup) As Boolean

        Dim sSQL As New System.Text.StringBuilder
        Dim arrParams(0) As DbParameter

        sSQL.Append("DELETE FROM sys_Lookup WHERE RefNo = @RefNo")
        arrParams(0) = Dac.Parameter("@Refno", pLookup.RefNo)
        Dac.ExecNonQueryParam(sSQL.ToString, arrParams)

        Return True

    End Function

    ''' <summary>
    ''' Retrieve a single clsLookup object with the given code from the database
    ''' </summary>
    ''' <param name="pCode"></param>
    ''' <returns>clsLookup object</returns>
    ''' <remarks></remarks>
    Public Shared Function GetLookupByCode(ByVal pCode As String) As clsLookup
        Dim oLookupItem As clsLookup = Nothing
        Dim oDT As DataTable
        Dim oRow As DataRow
        Dim sSQL As New StringBuilder
        Dim oParams(0) As DbParameter

        sSQL.Append("SELECT * FROM sys_LookUp WHERE [CODE] = @pCode")
        oParams(0) = Dac.Parameter("@pCode", pCode)
        oDT = Dac.ExecuteDataTable(sSQL.ToString, oParams)
        ' When several lookups share the code, only the first row returned is used. When none
        ' does, the result is Nothing.
        If oDT.Rows.Count Then
            oRow = oDT.Rows(0)
            oLookupItem = New clsLookup(oRow)
        End If

        Return oLookupItem

    End Function

    ''' <summary>
    ''' Returns true if a non-deleted Lookup (of same type) is found in the sys_Lookup table with the same description and a different refno
    ''' </summary>
    ''' <param name="pRefno"></param>
    ''' <param name="pDescription"></param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Shared Function LookupExists(pRefno As Long, pDescription As String, pType As String) As Boolean
        Dim bRetVal As Boolean = False
        Dim myParams(2) As DbParameter
        Dim sSQL As String
        Try
            ' The record with pRefno is excluded, so saving an existing lookup does not match
            ' itself. For a new record, pass a RefNo that no row has. Descriptions only clash
            ' within the same Type.
            sSQL = "SELECT RefNo FROM sys_LookUp WHERE [Type] = @TYPE AND [Description] = @Description AND [Refno] <> @RefNo"
            myParams(0) = Dac.Parameter("@TYPE", pType)
            myParams(1) = Dac.Parameter("@Description", pDescription)
            myParams(2) = Dac.Parameter("@RefNo", pRefno)

            Dim oRow As DataRow = Nothing
            oRow = Dac.ExecuteFirstDataRow(sSQL.ToString, myParams)
            If oRow IsNot Nothing Then
                bRetVal = True
            End If

        Catch ex As Exception
            ' The exception is rethrown, so a failure never shows up to callers as False.
            bRetVal = False
            Throw
        End Try

        Return bRetVal
    End Function


#End Region

#Region "Non Chargeable Jobs Functions"
    ''' <summary>
    ''' Returns a generic list of NonchargeableJobs
    ''' </summary>
    ''' <returns>List(Of absCodeAndDescription)</returns>
    ''' <remarks></remarks>
    Public Shared Function GetNonChargeableJobsList() As List(Of absCodeAndDescription)
        Dim sSql As New System.Text.StringBuilder
        Dim lResultList As New List(Of absCodeAndDescription)

        sSql.Append("SELECT * FROM NonChargeableJobs")

        Dim dt As DataTable = Dac.ExecuteDataTable(sSql.ToString)

        Dim lRowCount As Long = dt.Rows.Count

        If lRowCount Then
            lResultList.Capacity = lRowCount
            For Each row As DataRow In dt.Rows
                Dim oItem As New clsNonChargeableJob(row)
                lResultList.Add(oItem)
            Next
        End If

        Return lResultList
    End Function

    ''' <summary>
    ''' Deletes a clsNonChargeableJob object from the NonChargeableJobs table in the database.  
    ''' </summary>
    ''' <param name="pNonChargeableJob"></param>
    ''' <remarks></remarks>
    Public Shared Function DeleteNonChargeableJobFromDatabase(ByVal pNonChargeableJob As clsNonChargeableJob) As Boolean

        Dim sSQL As New System.Text.StringBuilder
        Dim arrParams(0) As DbParameter

        sSQL.Append("DELETE FROM NonChargeableJobs WHERE NonChargeableJobID = @RefNo")
        arrParams(0) = Dac.Parameter("@Refno", pNonChargeableJob.RefNo)
        Dac.ExecNonQueryParam(sSQL.ToString, arrParams)

        Return True

    End Function

    ''' <summary>
    ''' Returns true if a non-deleted NonChargeableJob is found in the NonChargeableJob table with the same 
    ''' code and a different refno
    ''' </summary>
    ''' <param name="pRefno"></param>
    ''' <param name="pCODE"></param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Shared Function NonChargeableJobCodeExists(pRefno As Long, pCODE As String) As Boolean
        Dim bRetVal As Boolean = False
        Dim myParams(1) As DbParameter
        Dim sSQL As String
        Try
            sSQL = "SELECT [NonChargeableJobID] FROM NonChargeableJobs WHERE [Code] = @CODE AND [NonChargeableJobID] <> @RefNo"
            myParams(0) = Dac.Parameter("@CODE", pCODE)
            myParams(1) = Dac.Parameter("@RefNo", pRefno)

            Dim oRow As DataRow = Nothing
            oRow = Dac.ExecuteFirstDataRow(sSQL.ToString, myParams)
            If oRow IsNot Nothing Then
                bRetVal = True
            End If

        Catch ex As Exception
            bRetVal = False
            Throw
        End Try

        Return bRetVal
    End Function

    ''' <summary>
    ''' Returns true if a non-deleted NonChargeableJob is found; in the NonChargeableJobs table with the same 
    ''' description and a different refno
    ''' </summary>
    ''' <param name="pRefno"></param>
    ''' <param name="pDescription"></param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Shared Function NonChargeableJobDescriptionExists(pRefno As Long, pDescription As String) As Boolean
        Dim bRetVal As Boolean = False
        Dim myParams(1) As DbParameter
        Dim sSQL As String
        Try
            sSQL = "SELECT [NonChargeableJobID] FROM NonChargeableJobs WHERE [Description] = @Description AND [NonChargeableJobID] <> @RefNo"
            myParams(0) = Dac.Parameter("@Description", pDescription)
            myParams(1) = Dac.Parameter("@RefNo", pRefno)

            Dim oRow As DataRow = Nothing
            oRow = Dac.ExecuteFirstDataRow(sSQL.ToString, myParams)
            If oRow IsNot Nothing Then
                bRetVal = True
            End If

        Catch ex As Exception
            bRetVal = False
            Throw
        End Try

        Return bRetVal
    End Function
#End Region

#Region "Timesheet Disbursements Functions"
    ''' <summary>
    ''' Returns a generic list of TimesheetDisbursements
    ''' </summary>
    ''' <returns>List(Of absCodeAndDescription)</returns>
    ''' <remarks></remarks>
    Public Shared Function GetTimesheetDisbursementsList() As List(Of absCodeAndDescription)
        Dim sSql As New System.Text.StringBuilder
        Dim lResultList As New List(Of absCodeAndDescription)

        sSql.Append("SELECT * FROM TimesheetDisbursements")

        Dim dt As DataTable = Dac.ExecuteDataTable(sSql.ToString)
        Dim ooPtion As clsTimesheetDisbursement

        Dim lRowCount As Long = dt.Rows.Count

        If lRowCount Then
            lResultList.Capacity = lRowCount
            For Each row As DataRow In dt.Rows
                ooPtion = New clsTimesheetDisbursement(row)
                lResultList.Add(ooPtion)
            Next
        End If

        Return lResultList
    End Function

    ''' <summary>
    ''' Deletes a clsTimesheetDisbursement object from the TimesheetDisbursements table in the database.  
    ''' </summary>
    ''' <param name="pTimesheetDisbursement"></param>
    ''' <remarks></remarks>
    Public Shared Function DeleteTimesheetDisbursementFromDatabase(ByVal pTimesheetDisbursement As clsTimesheetDisbursement) As Boolean

        Dim sSQL As New System.Text.StringBuilder
        Dim arrParams(0) As DbParameter

        sSQL.Append("DELETE FROM Timesheetdisbursements WHERE TimesheetDisbursementsID = @RefNo")
        arrParams(0) = Dac.Parameter("@Refno", pTimesheetDisbursement.RefNo)
        Dac.ExecNonQueryParam(sSQL.ToString, arrParams)

        Return True

    End Function

    ''' <summary>
    ''' Returns true if a non-deleted TimesheetDisbursement is found in the TimesheetDisbursement table with the same 
    ''' Code and a different refno
    ''' </summary>
    ''' <param name="pRefno"></param>
    ''' <param name="pCODE"></param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Shared Function TimesheetDisbursementCodeExists(pRefno As Long, pCODE As String) As Boolean
        Dim bRetVal As Boolean = False
        Dim myParams(1) As DbParameter
        Dim sSQL As String
        Try
            sSQL = "SELECT [TimesheetDisbursementsID] FROM Timesheetdisbursements WHERE [Code] = @CODE AND [TimesheetDisbursementsID] <> @RefNo"
            myParams(0) = Dac.Parameter("@CODE", pCODE)
            myParams(1) = Dac.Parameter("@RefNo", pRefno)

            Dim oRow As DataRow = Nothing
            oRow = Dac.ExecuteFirstDataRow(sSQL.ToString, myParams)
            If oRow IsNot Nothing Then
                bRetVal = True
            End If

        Catch ex As Exception
            bRetVal = False
            Throw
        End Try

        Return bRetVal
    End Function

    ''' <summary>
    ''' Returns true if a non-deleted Timesheet disbursement is found; in the Timesheetdisbursements table with the same 
    ''' description and a different refno
    ''' </summary>
    ''' <param name="pRefno"></param>
    ''' <param name="pDescription"></param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Shared Function TimesheetDisbursmentDescriptionExists(pRefno As Long, pDescription As String) As Boolean
        Dim bRetVal As Boolean = False
        Dim myParams(1) As DbParameter
        Dim sSQL As String
        Try
            sSQL = "SELECT [TimesheetDisbursementsID] FROM Timesheetdisbursements WHERE [Description] = @Description AND [TimesheetDisbursementsID] <> @RefNo"
            myParams(0) = Dac.Parameter("@Description", pDescription)
            myParams(1) = Dac.Parameter("@RefNo", pRefno)

            Dim oRow As DataRow = Nothing
            oRow = Dac.ExecuteFirstDataRow(sSQL.ToString, myParams)
            If oRow IsNot Nothing Then
                bRetVal = True
            End If

        Catch ex As Exception
            bRetVal = False
            Throw
        End Try

        Return bRetVal
    End Function

#End Region

#Region "TimesheetUserDescriptions"

    Public Shared Function GetTimesheetUserDescriptionList(ByVal pSystemUser As clsSystemUser) As List(Of clsTimesheetUserDescription)
        Dim oOption As clsTimesheetUserDescription
        Dim lResultList As New List(Of clsTimesheetUserDescription)

        Dim params(0) As DbParameter

        params(0) = Dac.Parameter("@Code", pSystemUser.Code)

        Dim sSQL As String
        sSQL = "SELECT * FROM SettingsTimesheetUserDescriptions WHERE [UserCode] = @Code"

        Dim dtUserDescriptions As DataTable = Dac.ExecuteDataTable(sSQL, params)
        If dtUserDescriptions.Rows.Count Then
            For Each myRow As DataRow In dtUserDescriptions.Rows
                oOption = New clsTimesheetUserDescription(myRow)
                lResultList.Add(oOption)
            Next
        End If

        Return lResultList
    End Function

    Public Shared Function GetTimesheetUserDescriptionList(ByVal oAssignedToItem As AssignedToItem) As List(Of clsTimesheetUserDescription)
        Dim oOption As clsTimesheetUserDescription
        Dim lResultList As New List(Of clsTimesheetUserDescription)

        Dim params(0) As DbParameter

        params(0) = Dac.Parameter("@Code", oAssignedToItem.Code)

        Dim sSQL As String
        sSQL = "SELECT * FROM SettingsTimesheetUserDescriptions WHERE [UserCode] = @Code"

        Dim dtUserDescriptions As DataTable = Dac.ExecuteDataTable(sSQL, params)
        Dim lRowCount As Long = dtUserDescriptions.Rows.Count
        If lRowCount Then
            lResultList.Capacity = lRowCount
            For Each myRow As DataRow In dtUserDescriptions.Rows
                oOption = New clsTimesheetUserDescription(myRow)
                lResultList.Add(oOption)
            Next
        End If

        Return lResultList
    End Function
    Public Shared Function DeleteTimesheetUserDescriptionFromDatabase(ByVal pTimesheetUserDescription As clsTimesheetUserDescription) As Boolean

        Dim myParams(0) As DbParameter

        myParams(0) = Dac.Parameter("@Refno", pTimesheetUserDescription.RefNo)
        Dac.ExecNonQueryParam("DELETE FROM SettingsTimesheetUserDescriptions WHERE SettingsTimesheetUserDescriptionsID = @RefNo", myParams)

        Return True
    End Function

    Public Shared Function TimesheetUserDescriptionExists(pRefno As Long, pDescription As String) As Boolean
        Dim bRetVal As Boolean = False
        Dim myParams(2) As DbParameter
        Dim sSQL As String

        Try
            sSQL = "SELECT [SettingsTimesheetUserDescriptionsID] FROM SettingsTimesheetUserDescriptions WHERE [UserCode] = @USER AND [Description] = @Description AND [SettingsTimesheetUserDescriptionsID] <> @RefNo"
            ' Only descriptions belonging to ClsUser.SystemUser are checked, not those of the user
            ' whose list is being edited.
            myParams(0) = Dac.Parameter("@USER", ClsUser.SystemUser.Code)
            myParams(1) = Dac.Parameter("@Description", pDescription)
            myParams(2) = Dac.Parameter("@RefNo", pRefno)

            Dim oRow As DataRow = Nothing
            oRow = Dac.ExecuteFirstDataRow(sSQL.ToString, myParams)
            If oRow IsNot Nothing Then
                bRetVal = True
            End If

        Catch ex As Exception
            bRetVal = False
            Throw
        End Try

        Return bRetVal
    End Function


#End Region

#Region "General RF Functions"

    ''' <summary>
    ''' This function is used to retrieve the TimeSheetColumnSetting from the SYSTEM_INFO table
    ''' - true = format start and end time columns
    ''' - false = format allocated time column only
    ''' </summary>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Shared Function getTimesheetColumnSetting() As Boolean
        Dim bRetVal As Boolean

        Try
            ' Only the first SYSTEM_INFO row is read. When there is no row, the result is False.
            Dim oRow As DataRow = Dac.ExecuteFirstDataRow("SELECT timesheetStartEndTimeColumns FROM SYSTEM_INFO ", New DbParameter() {})

            If oRow IsNot Nothing Then
                bRetVal = CBool(oRow("timesheetStartEndTimeColumns"))
            End If

        Catch ex As Exception
            Throw
        End Try

        Return bRetVal
    End Function

#End Region

#Region "Distribution Group Methods"

    Public Shared Function GetDistributionGroupList() As List(Of clsDistributionGroup)
        Dim sSql As New System.Text.StringBuilder
        Dim lResultList As New List(Of clsDistributionGroup)

        sSql.Append("SELECT * FROM TemplateLetter")

        Dim dt As DataTable = Dac.ExecuteDataTable(sSql.ToString)

        Dim lRowCount As Long = dt.Rows.Count

        If lRowCount Then
            lResultList.Capacity = lRowCount
            For Each row As DataRow In dt.Rows
                Dim oItem As New clsDistributionGroup(row)
                lResultList.Add(oItem)
            Next
        End If

        Return lResultList
    End Function

    'Provide list of all Subgroups
    Public Shared Function GetDistributionSubGroupList() As List(Of clsDistributionGroup)
        Dim sSql As New System.Text.StringBuilder
        Dim lResultList As New List(Of clsDistributionGroup)

        ' Rows with a sub_group_refno are subgroups. GetDistributionGroupList returns these as
        ' well as the top-level groups.
        sSql.Append("SELECT * FROM TemplateLetter WHERE sub_group_refno IS NOT NULL")

        Dim dt As DataTable = Dac.ExecuteDataTable(sSql.ToString)

        Dim lRowCount As Long = dt.Rows.Count

        If lRowCount Then
            lResultList.Capacity = lRowCount
            For Each row As DataRow In dt.Rows
                Dim oItem As New clsDistributionGroup(row)
                lResultList.Add(oItem)
            Next
        End If

        Return lResultList
    End Function
    'Provide list of Subgroups For particular refno
    Public Shared Function GetDistributionSubGroupListForRefno(ByVal lrefno As Long) As List(Of clsDistributionGroup)
        Dim sSql As New System.Text.StringBuilder
        Dim lResultList As New List(Of clsDistributionGroup)

        ' Returns the subgroups whose sub_group_refno is the given group's RefNo.
        sSql.Append("SELECT * FROM TemplateLetter WHERE sub_group_refno = " + lrefno.ToString)

        Dim dt As DataTable = Dac.ExecuteDataTable(sSql.ToString)

        Dim lRowCount As Long = dt.Rows.Count

        If lRowCount Then
            lResultList.Capacity = lRowCount
            For Each row As DataRow In dt.Rows
                Dim oItem As New clsDistributionGroup(row)
                lResultList.Add(oItem)
            Next
        End If

        Return lResultList
    End Function

    ''' <summary>
    ''' Groups that name this group as their sub_group_refno are detached before the group is
    ''' deleted. They stay as top-level groups and do not point at a missing row.
    ''' </summary>
    Public Shared Function DeleteDistributionGroupFromDatabase(ByVal oDistributionGroup As clsDistributionGroup) As Boolean

        Dim sSQL As String
        Dim arrParams(0) As DbParameter

        'Delete it from sub_group_refno
        Dac.ExecNonQuery("UPDATE TemplateLetter SET sub_group_refno = NULL WHERE sub_group_refno = " + oDistributionGroup.RefNo.ToString)

        sSQL = "DELETE FROM TemplateLetter WHERE RefNo = @RefNo"
        arrParams(0) = Dac.Parameter("@Refno", oDistributionGroup.RefNo)
        Dac.ExecNonQueryParam(sSQL.ToString, arrParams)

        Return True

    End Function

    Public Shared Function DistributionGroupExists(ByVal pRefno As Long, ByVal pGroupName As String) As Boolean
        Dim bRetVal As Boolean = False
        Dim myParams(1) As DbParameter
        Dim sSQL As String
        Try
            sSQL = "SELECT RefNo FROM TemplateLetter WHERE [GroupName] = @GN AND [Refno] <> @RefNo"
            myParams(0) = Dac.Parameter("@GN", pGroupName)
            myParams(1) = Dac.Parameter("@RefNo", pRefno)

            Dim oRow As DataRow = Nothing
            oRow = Dac.ExecuteFirstDataRow(sSQL.ToString, myParams)
            If oRow IsNot Nothing Then
                bRetVal = True
            End If

        Catch ex As Exception
            bRetVal = False
            Throw
        End Try

        Return bRetVal
    End Function

#End Region

#Region "Group functions"
    ''' <summary>
    ''' Returns a list of clsGroupItem objects from a call to the database 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetSimpleGroupsList() As List(Of clsGroupItem)
        Dim gList As New clsGroupItems
        Return gList.PopulatedList
    End Function
    ''' <summary>
    ''' Deletes a clsGroup object from the Group table in the database.
    ''' </summary>
    ''' <param name="pGroup"></param>
    ''' <remarks></remarks>
    Public Shared Function DeleteGroupFromDatabase(ByVal pGroup As clsGroup) As Boolean

        Dim sSQL As New System.Text.StringBuilder
        Dim arrParams(0) As DbParameter

        sSQL.Append("DELETE FROM sys_Groups WHERE RefNo = @RefNo")
        arrParams(0) = Dac.Parameter("@Refno", pGroup.RefNo)
        Dac.ExecNonQueryParam(sSQL.ToString, arrParams)

        ' The permission rows are deleted by the RefNo of each permission object, not by the
        ' group's RefNo. A permission object that is Nothing is skipped.
        DeleteTaskPermissionsFromDatabase(pGroup)
        DeleteMenuPermissionsFromDatabase(pGroup)
        DeleteModulePermissonsFromDatabase(pGroup)
        DeleteReportPermissionsFromDatabase(pGroup)



        Return True

    End Function

    ''' <summary>
    ''' Returns true if a non-deleted group is found in the Groups table in the database with the same 
    ''' name; and a different refno
    ''' </summary>
    ''' <param name="pRefno"></param>
    ''' <param name="pGroupName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GroupExists(pRefno As Long, pGroupName As String) As Boolean
        Dim bRetVal As Boolean = False
        Dim myParams(1) As DbParameter
        Dim sSQL As String
        Try
            sSQL = "SELECT RefNo FROM sys_Groups WHERE [Name] = @GN AND [Refno] <> @RefNo"
            myParams(0) = Dac.Parameter("@GN", pGroupName)
            myParams(1) = Dac.Parameter("@RefNo", pRefno)

            Dim oRow As DataRow = Nothing
            oRow = Dac.ExecuteFirstDataRow(sSQL.ToString, myParams)
            If oRow IsNot Nothing Then
                bRetVal = True
            End If

        Catch ex As Exception
            bRetVal = False
            Throw
        End Try

        Return bRetVal
    End Function

    Public Shared Function DeleteTaskPermissionsFromDatabase(ByVal pGroup As clsGroup) As Boolean
        Dim bRetVal As Boolean = True

        Dim sSQL As New System.Text.StringBuilder
        Dim arrParams(0) As DbParameter

        If pGroup.TaskPermissions IsNot Nothing Then
            sSQL.Append("DELETE FROM sys_TaskPermissions WHERE RefNo = @RefNo")
            arrParams(0) = Dac.Parameter("@Refno", pGroup.TaskPermissions.RefNo)
            Dac.ExecNonQueryParam(sSQL.ToString, arrParams)
            bRetVal = True
        End If
        Return bRetVal

    End Function

    Public Shared Function DeleteMenuPermissionsFromDatabase(ByVal pGroup As clsGroup) As Boolean
        Dim bRetVal As Boolean = True
        Dim sSQL As New System.Text.StringBuilder
        Dim arrParams(0) As DbParameter

        If pGroup.MenuPermissions IsNot Nothing Then
            sSQL.Append("DELETE FROM sys_MenuPermissions WHERE RefNo = @RefNo")
            arrParams(0) = Dac.Parameter("@Refno", pGroup.MenuPermissions.RefNo)
            Dac.ExecNonQueryParam(sSQL.ToString, arrParams)
            bRetVal = True
        End If
        Return bRetVal

    End Function

    Public Shared Function DeleteModulePermissonsFromDatabase(ByVal pGroup As clsGroup) As Boolean
        Dim bRetVal As Boolean = True
        Dim sSQL As New System.Text.StringBuilder
        Dim arrParams(0) As DbParameter

        If pGroup.ModulePermissions IsNot Nothing Then
            sSQL.Append("DELETE FROM sys_ModulePermissions WHERE Ref_No = @RefNo")
            arrParams(0) = Dac.Parameter("@Refno", pGroup.ModulePermissions.RefNo)
            Dac.ExecNonQueryParam(sSQL.ToString, arrParams)
            bRetVal = True
        End If
        Return bRetVal

    End Function

    Public Shared Function DeleteReportPermissionsFromDatabase(ByVal pGroup As clsGroup) As Boolean
        Dim bRetVal As Boolean = True
        Dim sSQL As New System.Text.StringBuilder
        Dim arrParams(0) As DbParameter

        If pGroup.ReportPermissions IsNot Nothing Then
            sSQL.Append("DELETE FROM sys_ReportPermissions WHERE RefNo = @RefNo")
            arrParams(0) = Dac.Parameter("@Refno", pGroup.ReportPermissions.RefNo)
            Dac.ExecNonQueryParam(sSQL.ToString, arrParams)
            bRetVal = True
        End If
        Return bRetVal

    End Function


    Public Shared Function GroupInUse(ByVal pGroup As clsGroup) As Boolean
        ' True when at least one sys_UserGroups row refers to the group, that is, when any user is
        ' in it.
        Dim sSQL As String = String.Format("SELECT Count(RefNo) AS RC FROM sys_UserGroups Where [GroupRefNo] = {0}", pGroup.RefNo)
        Dim bRetVal As Boolean = False

        Try
            Dim oRow As DataRow = Dac.ExecuteFirstDataRow(sSQL, Nothing)

            If oRow IsNot Nothing Then
                If NzLong(oRow("RC"), 0) > 0 Then
                    bRetVal = True
                End If
            End If
            oRow = Nothing
        Catch ex As Exception
            bRetVal = False
            Throw
        End Try

        Return bRetVal
    End Function


#End Region

#Region "Grade Functions"
    Public Shared Function GetGradesList() As List(Of clsGrade)
        Dim lResult As New List(Of clsGrade)
        Dim dt As DataTable = Dac.ExecuteDataTable("SELECT * FROM Grade")
        Dim lRowCount As Long = dt.Rows.Count

        If lRowCount Then
            lResult.Capacity = lRowCount
            For Each row As DataRow In dt.Rows
                Dim oGrade As New clsGrade(row)
                lResult.Add(oGrade)
            Next
        End If

        Return lResult
    End Function

    ''' <summary>
    ''' Returns the highest Grade_ID, not a row count. When that value is 0, 1 is returned instead.
    ''' </summary>
    Public Shared Function CountOfGrades() As Long
        Dim lRetVal As Long = 0
        Dim sSql As String = "SELECT MAX([Grade_ID]) AS CG FROM Grade"

        Try
            lRetVal = Dac.ExecScalar(sSql)
            If lRetVal = 0 Then
                lRetVal = 1
            End If
        Catch ex As Exception
            lRetVal = 0
            Throw
        End Try

        Return lRetVal
    End Function

    Public Shared Function DeleteGradeFromDatabase(ByVal pGrade As clsGrade) As Boolean

        Dim arrParams(0) As DbParameter

        ' The grade's charge-out rates are deleted one at a time before the grade row. Only the
        ' rates held in pGrade.ChargeOutRates are removed.
        For Each oChargeOut As clsChargeOutRate In pGrade.ChargeOutRates
            DeleteChargeOutRateFromDatabase(oChargeOut)
        Next

        arrParams(0) = Dac.Parameter("@Refno", pGrade.RefNo)
        Dac.ExecNonQueryParam("DELETE FROM Grade WHERE Ref_No = @RefNo", arrParams)

        Return True

    End Function


    Public Shared Function GetChargeOutRateList(ByVal pGrade As clsGrade) As List(Of clsChargeOutRate)
        'Retrieves the charge out rate list for the grade and its rate date
        Dim sSql As New System.Text.StringBuilder
        Dim arrParams(1) As DbParameter
        Dim lResultList As New List(Of clsChargeOutRate)

        ' Only the rates whose rate_Date equals the grade's current Rate_Date are returned. Rates
        ' for other dates are listed by GetListOfRateDatesForGrade.
        sSql.Append("SELECT * FROM ChargeOutRate WHERE ")

        sSql.Append("[Grade_ID] = @GID AND ")
        arrParams(0) = Dac.Parameter("@GID", pGrade.Grade_ID)

        sSql.Append("[rate_Date] = @RateDate")
        arrParams(1) = Dac.Parameter("@RateDate", pGrade.Rate_Date)

        Dim dt As DataTable = Dac.ExecuteDataTable(sSql.ToString, arrParams)
        Dim oItem As clsChargeOutRate
        Dim lRowCount As Long = dt.Rows.Count

        If lRowCount Then
            lResultList.Capacity = lRowCount
            For Each row As DataRow In dt.Rows
                oItem = New clsChargeOutRate(row)
                lResultList.Add(oItem)
            Next
        End If


        Return lResultList

    End Function

    Public Shared Function DeleteChargeOutRateFromDatabase(ByVal pChargeOutRate As clsChargeOutRate) As Boolean

        Dim sSQL As New System.Text.StringBuilder
        Dim arrParams(0) As DbParameter

        sSQL.Append("DELETE FROM ChargeOutRate WHERE Ref_No = @RefNo")
        arrParams(0) = Dac.Parameter("@Refno", pChargeOutRate.RefNo)

        Dac.ExecNonQueryParam(sSQL.ToString, arrParams)

        Return True

    End Function

    ''' <summary>
    ''' Returns a list of clsGradeItem objects from a call to the database 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetSimpleGradeList() As List(Of clsGradeItem)
        Dim gList As New clsGradeItems

        Return gList.PopulatedList
    End Function

    Public Shared Function GetListOfRateDatesForGrade(ByVal pGrade As clsGrade) As List(Of DateTime)
        Dim lResultList As New List(Of DateTime)
        Dim dt As DataTable
        Dim lRowCount As Long

        dt = DAC_DAL.Dac.ExecDataTable(String.Format("SELECT DISTINCT [Rate_Date] FROM ChargeOutRate WHERE [Grade_ID] = {0}", pGrade.Grade_ID))
        lRowCount = dt.Rows.Count

        If lRowCount Then
            lResultList.Capacity = lRowCount
            For Each row As DataRow In dt.Rows
                lResultList.Add(row("Rate_Date"))
            Next
        End If


        Return lResultList
    End Function

    Public Shared Function GradeIsUsed(ByVal pGrade As clsGrade) As Boolean
        Dim bRetVal As Boolean = False
        Dim oRow As DataRow
        Try
            oRow = Dac.ExecuteFirstDataRow(String.Format("SELECT [RefNo] FROM [SYS_USER] WHERE [grade_ID] = {0}", pGrade.Grade_ID), Nothing)

            If oRow IsNot Nothing Then
                bRetVal = NzLong(oRow("RefNo"), 0) > 0
            End If
        Catch ex As Exception
            bRetVal = False
            Throw
        Finally
            oRow = Nothing
        End Try
        Return bRetVal
    End Function

    ''' <summary>
    ''' checks if any of the rates are in use on a TimeSheet after a given pAppliedDate
    ''' </summary>
    ''' <param name="pGradeID">Long. The GradeID</param>
    ''' <param name="pAppliedDate">Date. The date on and/or after which the RateID may or may not be on timesheet</param>
    ''' <returns>DataTable</returns>
    ''' <remarks>Returns Nothing in case of no rate in use, or a DataTable with at least 1 row if a rate is in use.</remarks>
    Public Shared Function RatesInUseTable(pGradeID As Long, pAppliedDate As DateTime) As DataTable
        ' Returns Nothing when no timesheet entry on or after pAppliedDate uses one of the grade's
        ' rates. Otherwise it returns a table of distinct rate_name values with at least one row.
        Dim dt As DataTable = Nothing
        Dim oDT As DataTable
        Dim oParams(1) As DbParameter

        Try

            Dim sSQL As String
            sSQL = "SELECT DISTINCT JobRateGrade.rate_name " & _
                   "FROM JobRateGrade INNER JOIN TimeSheetBuildup ON JobRateGrade.job_rate_grade_id = TimeSheetBuildup.job_rate_grade_id " & _
                   "WHERE (((JobRateGrade.grade_id)=@GradeID) AND ((TimeSheetBuildup.DateSheet)>=@GradeDate))"
            oParams(0) = Dac.Parameter("@GradeID", pGradeID)

            ' The date is sent as day/month/year text, with a two-digit day and month and a
            ' four-digit year, not as a date value.
            oParams(1) = Dac.Parameter("@GradeDate", Format(pAppliedDate, "dd/MM/yyyy"))
            oDT = Dac.ExecuteDataTable(sSQL, oParams)

            If oDT IsNot Nothing AndAlso oDT.Rows.Count > 0 Then
                dt = oDT
            End If


        Catch ex As Exception
            dt = Nothing
            Throw
        Finally
            oDT = Nothing
        End Try

        Return dt

    End Function

#End Region

#Region "Invoice Preference Functions"
    ''' <summary>
    ''' This function is used to retrieve the preferences row from the InvoicePreferences table in the database
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetInvoicePreferences() As clsInvoicePreference
        Dim oInvoicePreference As clsInvoicePreference = Nothing
        Dim dt As DataTable = Dac.ExecDataReader("SELECT * FROM InvoicePreferences", False)

        If dt.Rows.Count Then
            Dim row As DataRow = dt.Rows(0)
            oInvoicePreference = New clsInvoicePreference(row)
        Else
            ' When InvoicePreferences has no row, a default one is created and saved. So this
            ' method never returns Nothing, and later calls read that saved row.
            oInvoicePreference = New clsInvoicePreference
            oInvoicePreference.Save()
        End If

        Return oInvoicePreference
    End Function

#End Region

#Region "Completely Bespoke User Functions"
    Public Shared Function GetSimpleUsersList() As List(Of AssignedToItem)
        Return AssignedToItems.PopulatedList
    End Function

    ''' <summary>
    ''' This function is used to determine whether a user is allowed to be deleted from the system
    ''' </summary>
    ''' <param name="pSystemUser"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function UserHasOpenTimesheets(ByVal pSystemUser As clsSystemUser) As Boolean
        Dim result As Boolean = False
        Dim oRows As DataTable
        Dim sSql As String
        ' A user has open timesheets if any entry of ChargeableType 'D' or 'C' is not billed, or
        ' if any entry of any type is not confirmed.
        sSql = "SELECT RefNo FROM TimeSheetBuildup WHERE (([ChargeableType] IN ('D','C') AND [Billed] = False) OR ([Confirm] = False)) AND [Staff] = @UserCode"
        Dim oParams(0) As DbParameter

        Try
            oParams(0) = Dac.Parameter("@UserCode", pSystemUser.Code)
            oRows = Dac.ExecuteDataTable(sSql, oParams)

            If oRows IsNot Nothing AndAlso oRows.Rows.Count > 0 Then
                result = True
            End If

        Catch ex As Exception
            result = False
            Throw
        Finally
            oRows = Nothing
        End Try

        Return result
    End Function

    Public Shared Function DeleteUser(ByVal pSystemUser As clsSystemUser) As Boolean

        Dim result As Boolean = False
        Dim myParams(0) As DbParameter
        Dim myParams2(0) As DbParameter
        Dim myParams3(2) As DbParameter
        Dim myParams4(0) As DbParameter
        Dim sSQL As String
        Try
            ' All four deletes run in one transaction. If BeginTrans returns False, nothing is
            ' deleted, no timestamp is written, and False is returned.
            If Dac.BeginTrans Then

                sSQL = "DELETE FROM SYS_USER WHERE RefNo = @RefNo"
                myParams(0) = Dac.Parameter("@RefNo", pSystemUser.RefNo)
                Dac.ExecNonQueryParamWithTrans(sSQL, myParams)

                sSQL = "DELETE FROM Search WHERE UserCode = @OldCode"
                myParams2(0) = Dac.Parameter("@OldCode", pSystemUser.Code)
                Dac.ExecNonQueryParamWithTrans(sSQL, myParams2)

                'Allowed Users should just be removed and not updated
                sSQL = "DELETE FROM AllowedUser WHERE AllowedName = @OldCode OR AllowedUsers = @OldCode1 OR code = @OldCode2"
                ' The same code is sent three times, once for each placeholder, in the order the
                ' placeholders appear in the SQL. Keep them aligned if the WHERE clause changes. A
                ' row is removed when the user appears in any of the three columns.
                myParams3(0) = Dac.Parameter("@OldCode", pSystemUser.Code)
                myParams3(1) = Dac.Parameter("@OldCode1", pSystemUser.Code)
                myParams3(2) = Dac.Parameter("@OldCode2", pSystemUser.Code)
                Dac.ExecNonQueryParamWithTrans(sSQL, myParams3)

                sSQL = "DELETE FROM UserRates WHERE [Code] = @OldCode"
                myParams4(0) = Dac.Parameter("@OldCode", pSystemUser.Code)
                Dac.ExecNonQueryParamWithTrans(sSQL, myParams4)

                ' The result comes from CommitTrans. The Users timestamp is written after the
                ' commit call.
                result = Dac.CommitTrans
                ' alert clients
                clsSystemManager.WriteTimestamp(eTimeStampColumn.Users)

            End If
        Catch ex As Exception

            ' Any failure inside the transaction rolls back all four deletes before the exception
            ' is passed on.
            Dac.RollbackTrans()
            Throw
        End Try

        Return result
    End Function

    Public Shared Function UserCodeIsUnique(ByVal pUserCode As String) As Boolean
        Dim bRetVal As Boolean = False
        Dim oRow As DataRow
        Dim arrParams(0) As DbParameter
        Dim sSQL As String

        Try
            sSQL = "SELECT RefNo FROM SYS_USER WHERE [CODE] = @Code"
            arrParams(0) = Dac.Parameter("@Code", pUserCode)
            oRow = Dac.ExecuteFirstDataRow(sSQL, arrParams)

            ' The check compares against the RefNo of the first matching row only. The code counts
            ' as unique when that RefNo is null or 0, or when no row exists.
            If oRow IsNot Nothing Then
                'The code is unique if the user record is marked as deleted
                bRetVal = NzLong(oRow("RefNo"), 0) = 0
            Else
                'There is no user with the searched code therefore unique code
                bRetVal = True
            End If
        Catch ex As Exception
            Throw
        Finally
            oRow = Nothing
        End Try
        Return bRetVal
    End Function

    Public Shared Function UserNameIsUnique(ByVal pUserName As String) As Boolean
        Dim bRetVal As Boolean = False
        Dim oRow As DataRow
        Dim arrParams(0) As DbParameter
        Dim sSQL As String

        Try
            sSQL = "SELECT RefNo FROM SYS_USER WHERE [Name] = @Name"
            arrParams(0) = Dac.Parameter("@Name", pUserName)
            oRow = Dac.ExecuteFirstDataRow(sSQL, arrParams)

            If oRow IsNot Nothing Then
                'The name is unique if the user record is marked as deleted
                bRetVal = NzLong(oRow("RefNo"), 0) = 0
            Else
                'There is no user with the searched name therefore unique name
                bRetVal = True
            End If
        Catch ex As Exception
            Throw
        Finally
            oRow = Nothing
        End Try
        Return bRetVal
    End Function

#End Region

#Region "CodeAndDescriptions"

    ''' <summary>
    ''' Returns an untyped object according to the type of codeanddescription
    ''' </summary>
    ''' <param name="pType">String: Tells which type of object to return</param>
    ''' <returns>absCodeAndDescription</returns>
    ''' <remarks></remarks>
    Public Shared Function GetCodeAndDescriptionInstance(ByVal pType As String) As absCodeAndDescription
        Dim oCandD As absCodeAndDescription = Nothing

        ' "timesheet" in any letter case selects the disbursement type. Any other value, including
        ' an empty string, selects the non-chargeable job type. pType must not be Nothing, or
        ' ToLower throws.
        If pType.ToLower = "timesheet" Then
            oCandD = New clsTimesheetDisbursement
        Else
            oCandD = New clsNonChargeableJob
        End If

        Return oCandD
    End Function
    Public Shared Function GetCodeAndDescriptionList(ByVal pType As String) As List(Of absCodeAndDescription)
        Dim lRetVal As List(Of absCodeAndDescription)

        If pType.ToLower = "timesheet" Then
            lRetVal = GetTimesheetDisbursementsList()
        Else
            lRetVal = GetNonChargeableJobsList()
        End If

        Return lRetVal
    End Function
    Public Shared Sub DeleteCodeAndDescriptionFromDatabase(ByVal pType As String, ByVal pCandD As absCodeAndDescription)
        If pType.ToLower = "timesheet" Then
            ' The base-type argument is narrowed to the concrete class. The object passed must be
            ' of the type that matches pType, or the conversion throws.
            DeleteTimesheetDisbursementFromDatabase(pCandD)
        Else
            DeleteNonChargeableJobFromDatabase(pCandD)
        End If

    End Sub
#End Region

#Region "User Rate Method"
    Public Shared Function GetUserRateList(ByVal User As clsSystemUser) As List(Of clsUserRate)
        Dim lResultList As New List(Of clsUserRate)
        Dim sSql As New System.Text.StringBuilder
        Dim arrParams(0) As DbParameter

        sSql.Append("SELECT * FROM UserRates WHERE Code = @CODE")
        arrParams(0) = Dac.Parameter("@CODE", User.Code)
        Dim dt As DataTable = Dac.ExecuteDataTable(sSql.ToString, arrParams)
        Dim lRowCount As Long = dt.Rows.Count
        If lRowCount Then
            lResultList.Capacity = lRowCount
            For Each row As DataRow In dt.Rows
                Dim oItem As New clsUserRate(row)
                lResultList.Add(oItem)
            Next
        End If

        Return lResultList
    End Function

    ''' <summary>
    ''' Returns a list of default rates patterns
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetDefaultPattern(ByVal Code As String) As List(Of clsDefaultPattern)
        Dim lResultList As New List(Of clsDefaultPattern)
        Dim sSql As New System.Text.StringBuilder
        Dim arrParams(0) As DbParameter

        sSql.Append("SELECT * FROM DefaultPatterns WHERE DefaultCode = @DEFCODE")
        arrParams(0) = Dac.Parameter("@DEFCODE", Code)
        Dim dt As DataTable = Dac.ExecuteDataTable(sSql.ToString, arrParams)
        Dim lRowCount As Long = dt.Rows.Count
        If lRowCount Then
            lResultList.Capacity = lRowCount
            For Each row As DataRow In dt.Rows
                Dim oItem As New clsDefaultPattern(row)
                lResultList.Add(oItem)
            Next
        End If

        Return lResultList
    End Function

    ''' <summary>
    ''' Returns true if a non-deleted pattern is found in the UserRates table in the database 
    ''' </summary>
    ''' <param name="Code"></param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Shared Function DefaultPatternInUse(ByVal Code As String) As Boolean
        Dim bRetVal As Boolean = False
        Dim myParams(0) As DbParameter
        Dim sSQL As String = String.Empty

        Try
            ' A pattern is in use when any UserRates row names it in DefaultPattern, for any user.
            sSQL = "SELECT RefNo FROM UserRates WHERE [DefaultPattern] = @DP"
            myParams(0) = Dac.Parameter("@DP", Code)

            Dim dt As DataTable = Nothing
            dt = Dac.ExecuteDataTable(sSQL, myParams)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    bRetVal = True
                End If
            End If
            dt = Nothing

        Catch ex As Exception
            bRetVal = False
            Throw
        End Try

        Return bRetVal
    End Function

    ''' <summary>
    ''' Deletes a default pattern object from the sys_Lookup table in the database.  
    ''' </summary>
    ''' <param name="pPatternHeader"></param>
    ''' <remarks></remarks>
    Public Shared Function DeleteDefaultPattern(ByVal pPatternHeader As clsLookup) As Boolean
        Dim bRetVal As Boolean = False
        Dim sSQL As String = String.Empty
        Dim myParams(0) As DbParameter

        Try
            ' The pattern header lives in sys_lookup and is found by RefNo. Its lines live in
            ' DefaultPatterns and are found by the header's Code. Both deletes are needed to
            ' remove a pattern.
            sSQL = "DELETE FROM sys_lookup WHERE [RefNo] = @RefNo"
            myParams(0) = Dac.Parameter("@RefNo", pPatternHeader.RefNo)
            Dac.ExecNonQueryParam(sSQL, myParams)

            sSQL = "DELETE FROM DefaultPatterns WHERE DefaultCode = @DF"
            ' Each statement takes one parameter, so the single array slot is reused for the
            ' second delete.
            myParams(0) = Dac.Parameter("@DF", pPatternHeader.Code)
            Dac.ExecNonQueryParam(sSQL, myParams)
            bRetVal = True

        Catch ex As Exception
            bRetVal = False
            Throw
        End Try

        Return bRetVal
    End Function

    Public Shared Function DeleteAllOldRates(ByVal User As clsSystemUser) As Boolean
        Dim bRetVal As Boolean = True
        Dim sSQL As New System.Text.StringBuilder
        Dim arrParams(0) As DbParameter

        Try
            sSQL.Append("DELETE FROM UserRates WHERE Code = @Code")
            arrParams(0) = Dac.Parameter("@Code", User.Code)

            Dac.ExecNonQueryParam(sSQL.ToString, arrParams)

        Catch ex As Exception
            bRetVal = False
            Throw
        End Try

        Return bRetVal
    End Function


#End Region

#Region "Client Code Methods"

    ''' <summary>
    ''' If possible, when the user creates a new client, set the new client code to be the next available number
    ''' If the user has given anything other than consecutive numbers, i.e. if there is a gap in the consecutive numbers,
    ''' use the lowest number that it available.
    ''' And if the code physically exists in the database - it means that the user may have generated a bad code thats not visible in the list 
    ''' because the ExtractDelimiter function returned Nothing
    ''' When the system generates bad codes the user cannot use the same numbered code again, even if the previous code has been archived - 
    ''' even if that code number had not been the last used number
    ''' </summary>
    ''' <param name="ClientCodeObj"></param>
    ''' <param name="FieldValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getNextClientCode(ByVal ClientCodeObj As clsClientCode, ByVal FieldValue As String) As String
        ' Builds a new client code from up to four parts: an optional Prefix, then either the
        ' Custom text or the start of FieldValue, then a zero-padded number, then an optional
        ' EndCode, with Separator after each leading part. Example: Prefix "C", Separator "-",
        ' CCDefault not "custom", FieldValue "Smithson & Co", Chars 6, Number "0042" and no
        ' EndCode give "C-Smiths-0042". If that code is taken, the next try is "C-Smiths-0043".
        ' The method returns an empty string when no free code is found.
        Const MAX_TIMES_THROUGH_LOOP As Long = 20
        Dim CodeFound As Boolean

        Dim NextClientCode As String = String.Empty
        ' Number is both the first number to try and the pattern for the padding width, so it must
        ' parse as a whole number or CLng throws. strNextAvailable never changes in this method,
        ' so every attempt is padded to the width of the Number that was passed in.
        Dim strNextAvailable As String = ClientCodeObj.Number
        Dim NextAvailable As Long = CLng(strNextAvailable)
        Dim ConsNumStr As String = String.Empty
        Dim ClientCDStr As String = String.Empty
        Dim NextClientNumber As String = String.Empty
        Dim TimesThroughLoop As Long = 0

        'build the start of the ClientCode (NB don't include fieldname in the string)
        With ClientCodeObj
            'Prefix
            If Not String.IsNullOrEmpty(.Prefix) Then
                ClientCDStr += .Prefix
                ClientCDStr += .Separator    '.ClientRefSep
            End If
            'Custom, or the first 6 letters (or what ever is entered as the length in the Code Range option) 
            If .CCDefault.ToLower.Equals("custom") Then
                ' Custom ClientRef
                If Not String.IsNullOrEmpty(.Custom) Then
                    ClientCDStr += .Custom
                    ClientCDStr += .Separator    '.ClientRefSep
                End If
            Else
                ' ClientRef From Field
                If Not String.IsNullOrEmpty(FieldValue) Then
                    ' Single quotes are removed from the field text before it becomes part of the
                    ' code.
                    FieldValue = FieldValue.Replace("'", "")
                    ' A field value shorter than Chars is used whole. A longer one is cut to its
                    ' first Chars characters, so "Smithson & Co" with Chars 6 becomes "Smiths".
                    If FieldValue.Length < .Chars Then
                        ClientCDStr += FieldValue
                    Else
                        ' Restrict the characters of the default clientcode to be the user defined length of chars
                        ClientCDStr += FieldValue.Substring(0, .Chars)
                    End If
                    ClientCDStr += .Separator    '.ClientRefSep
                End If
            End If
        End With

        ' At most MAX_TIMES_THROUGH_LOOP (20) numbers are tried, each one higher than the last. If
        ' all of them are taken, CodeFound stays False, Number is not saved, and the caller gets
        ' an empty string.
        While Not (CodeFound Or TimesThroughLoop = MAX_TIMES_THROUGH_LOOP)
            With ClientCodeObj

                ' Cannot have a value of zero (0) in a clientCode number only a value of one (1) or above
                If NextAvailable = 0 Then
                    NextAvailable = 1
                End If

                'format the Next_Available
                ConsNumStr = ClientCodeNumberFormat(strNextAvailable, NextAvailable)
                'add the Next_Available onto the main string
                NextClientNumber += ConsNumStr
                ' End- use the delimiter into the string
                If Not String.IsNullOrEmpty(.EndCode) Then
                    If Not String.IsNullOrEmpty(NextClientNumber) Then
                        NextClientNumber += .Separator   '.ClientRefSep
                    End If
                    NextClientNumber += .EndCode
                End If

            End With
            NextClientCode = ClientCDStr + NextClientNumber

            ' Only the full code is tested, so the same number with a different prefix or field
            ' part counts as free.
            If Not IsUniqueClientCode(NextClientCode) Then
                NextAvailable += 1
                TimesThroughLoop += 1
                ' reset the NextClientNumber string value to blank 
                ' (this will rebuilt the string starting only with the 
                ' value held by the NextAvailable number!
                NextClientNumber = String.Empty
            Else
                ' On success, the number after the one just used is padded and saved back to the
                ' code settings, so the next call starts there. Example: "0043" was free, so
                ' "0044" is stored. Numbers that were skipped because they were taken are not
                ' revisited.
                NextAvailable += 1
                ConsNumStr = ClientCodeNumberFormat(strNextAvailable, NextAvailable)
                ClientCodeObj.Number = ConsNumStr
                ClientCodeObj.Save()
                CodeFound = True
            End If

        End While
        ' Clears any code left over from the last failed attempt, so a caller can test for an
        ' empty result.
        If Not CodeFound Then
            NextClientCode = String.Empty
        End If

        Return NextClientCode

    End Function
    ''' <summary>
    ''' Left-pads Actual with zeros to the length of TheNumber and never shortens it. ("0042", 43)
    ''' gives "0043", ("007", 12) gives "012" and ("99", 100) gives "100". Callers pass a Long as
    ''' Actual, and it is converted to String.
    ''' </summary>
    Public Shared Function ClientCodeNumberFormat(TheNumber As String, Actual As String) As String
        Dim StringFormatted As String
        Dim StrLeadingZeros As String = String.Empty
        StringFormatted = String.Empty
        If TheNumber.Length > Actual.ToString().Length Then
            StrLeadingZeros = StrDup(TheNumber.Length - Actual.ToString().Length, "0"c)
            StringFormatted += StrLeadingZeros
            StringFormatted += Actual.ToString
        Else
            StringFormatted = Actual.ToString
        End If
        Return StringFormatted
    End Function
    ''' <summary>
    ''' A code is free when no client that is not archived already uses it as CLIENTID. Archived
    ''' clients never block a code from being used again.
    ''' </summary>
    Public Shared Function IsUniqueClientCode(Code As String) As Boolean
        Dim result As Boolean = False
        Dim sSQL As String = "SELECT RefNo FROM ClientStore WHERE CLIENTID = @CID AND [Status]<>'archived'"
        Dim oParams(0) As DbParameter
        oParams(0) = Dac.Parameter("@CID", Code)

        If Dac.ExecuteDataTable(sSQL, oParams).Rows.Count = 0 Then result = True Else result = False

        Return result
    End Function

#End Region

#Region "CheckPDFLinking"

    ''' <summary>
    ''' gets the value of the "Check PDF linking before sending orginal email" option 
    ''' </summary>
    ''' <returns>Boolean.</returns>
    ''' <remarks></remarks>
    Public Shared Function GetPDFLinking() As Boolean
        Dim result As Boolean = False
        Dim oRow As DataRow
        Dim sSQL As String = "SELECT [CheckPDFLink] FROM [SYSTEM_INFO]"
        Try

            oRow = Dac.ExecuteFirstDataRow(sSQL, Nothing)

            If oRow IsNot Nothing Then
                ' A null CheckPDFLink reads as False, as does a missing SYSTEM_INFO row.
                result = NzBoolean(oRow("CheckPDFLink"), False)
            End If
        Catch ex As Exception
            ' Unlike most methods in this class, errors here are passed to the exception handler
            ' and not rethrown. The failure path returns False.
            result = False
            clsExceptionHandler.HandleException(ex, "clsOptionsManager.GetPDFLinking")
            Exit Function
        Finally
            oRow = Nothing
        End Try

        Return result
    End Function
    ''' <summary>
    ''' sets the value of the "Check PDF linking before sending orginal email" option 
    ''' </summary>
    ''' <param name="value"></param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Shared Function SetPDFLinking(ByVal value As Boolean) As Boolean

        Dim result As Boolean = False
        ' The Boolean becomes the text True or False in the SQL. The statement has no WHERE, so it
        ' sets every SYSTEM_INFO row.
        Dim sSQL As String = String.Format("UPDATE [SYSTEM_INFO] SET [CheckPDFLink] = {0}", value)

        Try
            Dac.ExecNonQuery(sSQL)
            result = True
        Catch ex As Exception
            result = False
            clsExceptionHandler.HandleException(ex, "clsOptionsManager.SetPDFLinking")
            Exit Function
        End Try

        Return result
    End Function

#End Region

#Region "Relationship Methods"

    ''' <summary>
    ''' This function returns a list of associations; 
    ''' the user will have to select which one it preferred to use
    ''' </summary>
    ''' <returns>List of clsRelationship objects</returns>
    ''' <remarks></remarks>
    Public Shared Function GetRelationships() As List(Of clsRelationship)
        Dim RetVal As New List(Of clsRelationship)
        Dim dt As DataTable
        Dim lRowCount As Long
        Try
            dt = Dac.ExecDataTable("SELECT * FROM [Relationship]")
            If dt IsNot Nothing Then
                lRowCount = dt.Rows.Count
                RetVal.Capacity = lRowCount
                For Each row As DataRow In dt.Rows
                    Dim oRelationship = New clsRelationship(row)
                    RetVal.Add(oRelationship)
                    oRelationship = Nothing
                Next
            End If
        Catch ex As Exception
            Throw
        End Try

        Return RetVal
    End Function
    Public Shared Function GetSingleSidedRelationships() As List(Of clsRelationship)
        Dim RetVal As New List(Of clsRelationship)
        Dim dt As DataTable
        Dim lRowCount As Long
        Dim lOrdinal As Long = 0
        Try
            ' Each relationship row is read in both directions, so a pair such as Relationship X
            ' with CounterAssociation Y gives both X→Y and Y→X. Only rows of TYPE 0 are kept.
            ' Grouping on the direction keeps one row per direction with the lowest RefNo, so a
            ' second stored row for the same pair merges into the first. Rows come out ordered by
            ' that RefNo.
            dt = Dac.ExecDataTable("SELECT Min(f.Refno) AS RefNo, f.R AS Relationship, f.CR AS CounterAssociation, f.TYPE " & _
                                   "FROM (SELECT Relationship.Refno, Relationship.Relationship AS [R], Relationship.CounterAssociation AS [CR], Relationship.Type " & _
                                         "FROM Relationship " & _
                                         "UNION ALL " & _
                                         "SELECT Relationship.Refno, Relationship.CounterAssociation AS [R],Relationship.Relationship AS [CR], Relationship.Type " & _
                                         "FROM Relationship " & _
                                         ")  AS f WHERE f.TYPE = 0 " & _
                                   "GROUP BY f.R, f.CR, f.TYPE " & _
                                   "ORDER BY Min(f.Refno)")
            If dt IsNot Nothing Then
                lRowCount = dt.Rows.Count
                RetVal.Capacity = lRowCount
                For Each row As DataRow In dt.Rows
                    Dim oRelationship = New clsRelationship(row)
                    ' Ordinal is the 0-based position in this sorted list, not a database value.
                    oRelationship.Ordinal = lOrdinal
                    RetVal.Add(oRelationship)
                    oRelationship = Nothing
                    lOrdinal = lOrdinal + 1
                Next
            End If
        Catch ex As Exception
            Throw
        End Try

        Return RetVal
    End Function


    ''' <summary>
    ''' Check whether a proposed relationship name is unique. 
    ''' and not excluded
    ''' </summary>
    ''' <param name="RelationshipName">String. The proposed relationship name.</param>
    ''' <returns>Boolean.</returns>
    ''' <remarks></remarks>
    Public Shared Function RelationshipNameExists(ByVal RefNo As Long, ByVal RelationshipName As String) As Boolean
        Dim rtVal As Boolean = False
        ' The result is True only when the relationship found for the trimmed name has a different
        ' RefNo and its Name matches the proposed name, ignoring case and surrounding spaces. A
        ' match on the same RefNo is the record being edited, so it gives False.
        Dim oRelationship As New clsRelationship(RelationshipName.Trim())
        If oRelationship IsNot Nothing Then
            If Not oRelationship.RefNo = RefNo Then
                rtVal = (oRelationship.Name.ToLower.Trim = RelationshipName.ToLower.Trim)
            End If
        End If
        Return rtVal
    End Function

    ''' <summary>
    ''' Delete a relationship from the database
    ''' </summary>
    ''' <param name="pRefNo">Long. The relationship reference number.</param>
    ''' <returns>Boolean. True if succeeded, false otherwise.</returns>
    ''' <remarks></remarks>
    Public Shared Function DeleteRelationship(ByVal pRefNo As Long) As Boolean
        Dim rtVal As Boolean = False
        Dim sSQL As String
        Try
            sSQL = String.Format("DELETE FROM [Relationship] WHERE Refno = {0}", pRefNo)
            Dac.ExecNonQuery(sSQL)
            rtVal = True
        Catch ex As Exception
            rtVal = False
            Throw
        End Try
        Return rtVal
    End Function

    ''' <summary>
    ''' Check whether a relationship is used in LinkManagement;
    ''' </summary>
    ''' <param name="pRelationshipName">String. The relationship name.</param>
    ''' <returns>Boolean. True if in use, false otherwise.</returns>
    ''' <remarks></remarks>
    Public Shared Function RelastionshipIsUsed(ByVal pRelationshipName As String) As Boolean
        Dim rtVal As Boolean = False
        Dim sSQL As String = "SELECT RefNo FROM LinkManagement WHERE [DescriptionOfAss] = @DOA"
        Dim oRetVal As DataRow
        Dim params(0) As DbParameter

        Try
            params(0) = Dac.Parameter("@DOA", pRelationshipName)
            oRetVal = Dac.ExecuteFirstDataRow(sSQL, params)
            If oRetVal IsNot Nothing Then
                ' True when the first LinkManagement row using this name has a RefNo greater than
                ' 0.
                rtVal = (NzLong(oRetVal.Item("RefNo"), 0) > 0)
            End If
        Catch ex As Exception
            rtVal = False
            Throw
        End Try
        Return rtVal
    End Function
#End Region

#Region "Fields Customisation"
    Public Enum ClientIDCodes
        CompanyCode
        IndiviualCode
    End Enum
#End Region

End Class
