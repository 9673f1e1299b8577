' Builds and runs the queries behind the PSC check screens, keeps one stored set of four SIC codes
' per client, and searches for possible duplicate clients, all as members of ClientStoreBLL. The
' PSC methods assemble SQL text with a StringBuilder and return DataTables that share many column
' names (CompanyKey, OfficerKey, PersonKey, PSCRowType, Status, DateChanged, IsLogRow), whether
' the rows come from current officers or from the statement log. SIC_History_Save asks
' SIC_History_RefNo whether the client already has a row and then inserts or updates.
' SIC_History_IsDifferent uses the same lookup to compare proposed codes with the stored ones
' before anything is written. Every catch block rethrows, so failures reach the caller instead of
' becoming a False or Nothing result.
Imports System.Data.SqlClient
Imports DAC_DAL
Imports DAC_DAL.Dac
Imports GlobalFunctions

Imports System.Data.Common
Imports System.Text

Partial Public Class ClientStoreBLL

#Region "BO - Get PSCs Check"

    ''' <summary>
    ''' Gets data for PSCs Check screen.
    ''' </summary>
    ''' <param name="PersonKey">Officer's Person reference number, pass zero to ignore.</param>
    ''' <param name="PSCKey">Officer's CVOfficer reference number, pass zero to ignore.</param>
    ''' <param name="CompanyRefNo">Company reference number, pass zero to ignore.</param>
    ''' <returns>PSCs Check screen data table.</returns>
    ''' <remarks>Not currently relying on Confirmed being set to determine whether a new
    ''' modification has to be set up in the table on checking.</remarks>
    Public Function bo_Get_PSCsCheckData(ByVal PersonKey As Integer, ByVal PSCKey As Integer, ByVal CompanyRefNo As Integer,
                                         ByVal Confirmed As Boolean) As DataTable

        ' here the Status field, together with PSC Condtions and statements provide
        ' the row category fields used by the PSCs Check Grid.

        ' Status:
        ' 57     PSC Notified
        ' 58     PSC Ceased
        ' 59     Withdrawn Statement Of No Change

        Dim sb As New StringBuilder

        ' With no key given the method returns Nothing instead of running an unfiltered query, so
        ' callers must handle Nothing as well as an empty table.
        If PersonKey = 0 AndAlso PSCKey = 0 AndAlso CompanyRefNo = 0 Then
            Return Nothing
        End If

        Try

            sb.Append("SELECT ")
            ' CLIENTSTORE is joined twice from the CVOfficers row: CS is the company the PSC
            ' belongs to and PSC is the PSC's own client record.
            sb.Append("CS.Refno AS CompanyKey, CV.CVOfficerID AS OfficerKey, CV.OfficerRefno AS PersonKey, ")
            sb.Append("CS.Name AS CompanyName, CS.RegisteredNo AS CompanyRegisteredNo, CS.Next_AR_MadeUpTo AS CompanyReviewDate, ")
            sb.Append("ClientCompanyFields.AuthenticationCode AS CompanyCAC, CS.TYPE AS CompanyType, ")
            ' The row category comes from the status alone: 57 gives PSCRowType 1, 59 gives 4, and
            ' any other value, Null included, gives 2. For example, status 58 gives 2.
            sb.Append("iif(CV.PSCStatus = 57,1,iif(CV.PSCStatus = 59,4,2)) AS PSCRowType, PSC.Name, PSC.Title, PSC.Forename, PSC.Surname, ")
            ' The residential address comes from the PSC's own contact row. It uses address set 1
            ' when IsCorporation is 0 and set 3 for any other value.
            sb.Append("iif(CV.[IsCorporation]=0,PSCC.[1Address1],PSCC.[3Address1]) AS [RAddress1], ")
            sb.Append("iif(CV.[IsCorporation]=0,PSCC.[1Address2],PSCC.[3Address2]) AS [RAddress2], ")
            sb.Append("iif(CV.[IsCorporation]=0,PSCC.[1Address3],PSCC.[3Address3]) AS [RAddress3], ")
            sb.Append("iif(CV.[IsCorporation]=0,PSCC.[1Address4],PSCC.[3Address4]) AS [RAddress4], ")
            sb.Append("iif(CV.[IsCorporation]=0,PSCC.[1Postcode],PSCC.[3Postcode]) AS [RPostcode], ")
            sb.Append("iif(CV.[IsCorporation]=0,PSCC.[1Country],PSCC.[3Country]) AS [RCountry], ")
            ' The service address follows OfficerAddressType. 'RES' reuses the PSC's own address
            ' set 1, 'REG' takes the company's contact address set 3, and any other value, Null
            ' included, takes the company's set 1.
            sb.Append("IIf([CV].[OfficerAddressType]='RES',[PSCC].[1Address1],IIf([CV].[OfficerAddressType]='REG',[Contact].[3Address1],[Contact].[1Address1])) AS SAddress1, ")
            sb.Append("IIf([CV].[OfficerAddressType]='RES',[PSCC].[1Address2],IIf([CV].[OfficerAddressType]='REG',[Contact].[3Address2],[Contact].[1Address2])) AS SAddress2, ")
            sb.Append("IIf([CV].[OfficerAddressType]='RES',[PSCC].[1Address3],IIf([CV].[OfficerAddressType]='REG',[Contact].[3Address3],[Contact].[1Address3])) AS SAddress3, ")
            sb.Append("IIf([CV].[OfficerAddressType]='RES',[PSCC].[1Address4],IIf([CV].[OfficerAddressType]='REG',[Contact].[3Address4],[Contact].[1Address4])) AS SAddress4, ")
            sb.Append("IIf([CV].[OfficerAddressType]='RES',[PSCC].[1Postcode],IIf([CV].[OfficerAddressType]='REG',[Contact].[3Postcode],[Contact].[1Postcode])) AS SPostcode, ")
            sb.Append("IIf([CV].[OfficerAddressType]='RES',[PSCC].[1Country],IIf([CV].[OfficerAddressType]='REG',[Contact].[3Country],[Contact].[1Country])) AS SCountry, ")
            sb.Append("PSC.Nationality, PSC.DateOfBirth, PSC.LegalForm, PSC.GovLaw, PSC.RegisteredNo AS RegisteredNumber, ")
            sb.Append("PSC.PlaceOfReg, CV.IsCorporation, CV.DateAppointed AS Notified, CV.DateResigned AS Ceased, ")
            sb.Append("CV.DateResignedFiled, CV.OfficerAddressType, ")
            sb.Append("CV.PSCCondition1 AS Condition1, CV.PSCCondition2 AS Condition2, CV.PSCCondition3 AS Condition3, ")
            sb.Append("CV.PSCCondition4 AS Condition4, CV.PSCCondition5 AS Condition5, CV.PSCStatus AS Status, ")
            ' DateChanged falls back from PSCDateChanged to DateAppointed and then to a fixed
            ' literal date, so it is never Null. The constant columns after it give every row from
            ' this query the same WithdrawalReason, IsLogRow, Submitted, SubmissionID and Source
            ' values.
            sb.Append("iif(CV.PSCDateChanged Is Null,iif(CV.DateAppointed Is Null,'2016-04-06',CV.DateAppointed),CV.PSCDateChanged) AS DateChanged, '' AS [WithdrawalReason],0 AS [IsLogRow], Null as [Submitted], Null AS [SubmissionID], 'CURRENT' AS [Source],")
            sb.Append("CV.RestrictionsRefno ")
            ' Each join is wrapped in parentheses around the joins before it. Adding a join means
            ' adding another opening parenthesis after FROM. The LEFT JOINs keep officers that
            ' have no contact or company-fields row, and their columns come back Null.
            sb.Append("FROM ((((CVOfficers AS CV ")
            sb.Append("INNER JOIN CLIENTSTORE AS CS ON CV.CompanyID = CS.Refno) ")
            sb.Append("INNER JOIN CLIENTSTORE AS PSC ON CV.OfficerRefno = PSC.Refno) ")
            sb.Append("LEFT JOIN Contact AS PSCC ON PSC.Refno = PSCC.Clientno) ")
            sb.Append("LEFT JOIN Contact ON CS.Refno = Contact.Clientno) ")
            sb.Append("LEFT JOIN ClientCompanyFields ON CS.Refno = ClientCompanyFields.ClientRefno ")
            ' Only CVOfficers rows with OfficerTypeID 9 are returned. The optional filters below
            ' are ANDed onto this, so passing two keys keeps only the rows that match both.
            sb.Append("WHERE CV.OfficerTypeID = 9 ")
            If PersonKey <> 0 Then
                ' The keys are Integers formatted straight into the text, so they need no quoting.
                sb.AppendFormat(" AND CV.OfficerRefno = {0} ", PersonKey)
            End If
            If PSCKey <> 0 Then
                sb.AppendFormat(" AND CV.CVOfficerID = {0} ", PSCKey)
            End If
            If CompanyRefNo <> 0 Then
                sb.AppendFormat(" AND CV.CompanyID = {0} ", CompanyRefNo)
            End If

            Return Dac.ExecuteDataTable(sb.ToString)

        Catch ex As Exception
            Throw ex
        End Try


    End Function
    ''' <summary>
    ''' Gets data for PSCs Select screen.
    ''' </summary>
    Public Function bo_Get_PSCsStatementCheckData(ByRef pCompanyRefno As Long, ByVal pStatement As String) As DataTable

        Dim sb As New StringBuilder

        ' A zero company reference returns Nothing. The parameter is ByRef, but this method never
        ' assigns it, so the caller's value is unchanged.
        If pCompanyRefno = 0 Then
            Return Nothing
        End If

        Try

            sb.Append("SELECT ")
            ' Rows come from the statement log, not from officers. PersonKey is fixed at 0 and the
            ' person columns are Null, so the table carries the same column names as the officer
            ' query.
            sb.Append("PSC_QuantificationStatementLog.CompanyRefno AS CompanyKey, PSC_QuantificationStatementLog.CVOfficerRefNo AS OfficerKey, ")
            sb.Append("0 AS PersonKey, CLIENTSTORE.Name AS CompanyName, CLIENTSTORE.RegisteredNo AS CompanyRegisteredNo, ")
            sb.Append("CLIENTSTORE.Next_AR_MadeUpTo AS CompanyReviewDate, ClientCompanyFields.AuthenticationCode AS CompanyCAC, ")
            sb.Append("CLIENTSTORE.TYPE AS CompanyType, PSC_QuantificationStatements.XMLShortStatement AS [Statement], ")
            ' ConditionOrdinal 8 makes a row 'Company' with PSCRowType 5. Any other value gives
            ' 'Statement' with row type 2, and that includes a Null ordinal left by an unmatched
            ' catalog join.
            sb.Append("IIf([PSC_QuantificationStatements].[ConditionOrdinal]=8,'Company','Statement') AS StatementType, ")
            sb.Append("IIf([PSC_QuantificationStatements].[ConditionOrdinal]=8,5,2) AS PSCRowType, ")
            ' Status here holds the catalog statement's RefNo, not an officer status code.
            sb.Append("PSC_QuantificationStatements.RefNo AS [Status], ")
            sb.Append("PSC_QuantificationStatementLog.DateSubmitted, PSC_QuantificationStatementLog.DateWithdrawalSubmitted, ")
            sb.Append("PSC_QuantificationStatementLog.Active, PSC_QuantificationStatementLog.DateEntered AS DateChanged, ")
            sb.Append("Null AS Name, Null AS Title, Null AS Forename, Null AS Surname, Null AS IsCorporation, Null AS DateofBirth, 0 AS [IsLogRow] ")
            sb.Append("FROM (CLIENTSTORE ")
            sb.Append("INNER JOIN ((PSC_QuantificationStatementLog ")
            sb.Append("INNER JOIN ")
            ' Trans re-reads the log so that ConditionType can be remapped before the catalog
            ' join. A log row with ConditionOrdinal 9 is matched as ConditionType 6 whatever its
            ' stored type is; for example, ordinal 9 with stored type 3 joins catalog entries of
            ' type 6.
            sb.Append("(SELECT QL.RefNo, QL.PSCType, iif(QL.ConditionOrdinal = 9,6,QL.ConditionType) AS ConditionType, ")
            sb.Append("QL.ConditionOrdinal, QL.StatementOrdinal ")
            sb.Append("FROM PSC_QuantificationStatementLog AS QL) AS Trans ")
            sb.Append("ON PSC_QuantificationStatementLog.RefNo = Trans.RefNo) ")
            ' The catalog is LEFT JOINed on all four keys, so a log row with no matching statement
            ' is still returned, with a Null Statement.
            sb.Append("LEFT JOIN PSC_QuantificationStatements ON (Trans.PSCType = PSC_QuantificationStatements.PSCType) ")
            sb.Append("AND (Trans.ConditionType = PSC_QuantificationStatements.ConditionType) ")
            sb.Append("AND (Trans.ConditionOrdinal = PSC_QuantificationStatements.ConditionOrdinal) ")
            sb.Append("AND (Trans.StatementOrdinal = PSC_QuantificationStatements.StatementOrdinal)) ON CLIENTSTORE.Refno = PSC_QuantificationStatementLog.CompanyRefno) ")
            sb.Append("LEFT JOIN ClientCompanyFields ON CLIENTSTORE.Refno = ClientCompanyFields.ClientRefno ")
            ' Only active log rows (Active <> 0) for the given company are returned.
            sb.AppendFormat("WHERE PSC_QuantificationStatementLog.Active<>0 AND PSC_QuantificationStatementLog.CompanyRefno = {0} ", pCompanyRefno)
            ' pStatement is compared with the derived label, so only 'Company' or 'Statement' can
            ' match. An empty value yields an empty table, not Nothing. Single quotes are doubled
            ' before the value goes into the literal.
            sb.AppendFormat("AND IIf([PSC_QuantificationStatements].[ConditionOrdinal]=8,'Company','Statement') = '{0}'", Replace(pStatement, "'", "''"))

            Return ExecDataTable(sb.ToString)

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Runs the same query as the company overload, but across every company, and it also requires
    ''' a statement text. A Nothing or empty pStatement returns Nothing.
    ''' </summary>
    Public Function bo_Get_PSCsStatementCheckData(ByVal pStatement As String) As DataTable

        Dim sb As New StringBuilder

        If String.IsNullOrEmpty(pStatement) Then
            Return Nothing
        End If

        Try

            sb.Append("SELECT ")
            sb.Append("PSC_QuantificationStatementLog.CompanyRefno AS CompanyKey, PSC_QuantificationStatementLog.CVOfficerRefNo AS OfficerKey, ")
            sb.Append("0 AS PersonKey, CLIENTSTORE.Name AS CompanyName, CLIENTSTORE.RegisteredNo AS CompanyRegisteredNo, ")
            sb.Append("CLIENTSTORE.Next_AR_MadeUpTo AS CompanyReviewDate, ClientCompanyFields.AuthenticationCode AS CompanyCAC, ")
            sb.Append("CLIENTSTORE.TYPE AS CompanyType, PSC_QuantificationStatements.XMLShortStatement AS [Statement], ")
            sb.Append("IIf([PSC_QuantificationStatements].[ConditionOrdinal]=8,'Company','Statement') AS StatementType, ")
            sb.Append("IIf([PSC_QuantificationStatements].[ConditionOrdinal]=8,5,2) AS PSCRowType, ")
            sb.Append("PSC_QuantificationStatements.RefNo AS [Status], ")
            sb.Append("PSC_QuantificationStatementLog.DateSubmitted, PSC_QuantificationStatementLog.DateWithdrawalSubmitted, ")
            sb.Append("PSC_QuantificationStatementLog.Active, PSC_QuantificationStatementLog.DateEntered AS DateChanged, ")
            sb.Append("Null AS Name, Null AS Title, Null AS Forename, Null AS Surname, Null AS IsCorporation, Null AS DateofBirth, 0 AS [IsLogRow] ")
            sb.Append("FROM (CLIENTSTORE ")
            sb.Append("INNER JOIN ((PSC_QuantificationStatementLog ")
            sb.Append("INNER JOIN ")
            sb.Append("(SELECT QL.RefNo, QL.PSCType, iif(QL.ConditionOrdinal = 9,6,QL.ConditionType) AS ConditionType, ")
            sb.Append("QL.ConditionOrdinal, QL.StatementOrdinal ")
            sb.Append("FROM PSC_QuantificationStatementLog AS QL) AS Trans ")
            sb.Append("ON PSC_QuantificationStatementLog.RefNo = Trans.RefNo) ")
            sb.Append("LEFT JOIN PSC_QuantificationStatements ON (Trans.PSCType = PSC_QuantificationStatements.PSCType) ")
            sb.Append("AND (Trans.ConditionType = PSC_QuantificationStatements.ConditionType) ")
            sb.Append("AND (Trans.ConditionOrdinal = PSC_QuantificationStatements.ConditionOrdinal) ")
            sb.Append("AND (Trans.StatementOrdinal = PSC_QuantificationStatements.StatementOrdinal)) ON CLIENTSTORE.Refno = PSC_QuantificationStatementLog.CompanyRefno) ")
            sb.Append("LEFT JOIN ClientCompanyFields ON CLIENTSTORE.Refno = ClientCompanyFields.ClientRefno ")
            sb.Append("WHERE PSC_QuantificationStatementLog.Active<>0 ")
            ' The <>'' test is not true for a Null statement either, so log rows with no catalog
            ' match are dropped here as well as rows with blank text.
            sb.Append("and PSC_QuantificationStatements.XMLShortStatement <>'' ")
            sb.AppendFormat("AND IIf([PSC_QuantificationStatements].[ConditionOrdinal]=8,'Company','Statement') = '{0}'", Replace(pStatement, "'", "''"))

            Return ExecDataTable(sb.ToString)

        Catch ex As Exception
            Throw ex
        End Try

    End Function

#End Region 'BO - Get PSCs Check

#Region " BO SIC_History "

    ''' <summary>
    ''' Reads one client's stored SIC codes through a parameter. If more than one row matches, only
    ''' the first row returned is given back.
    ''' </summary>
    Public Function SIC_History_Row(ClientstoreRefNo As Long) As DataRow

        Dim dataRow As DataRow = Nothing

        Const sql As String = "SELECT [RefNo], [ClientstoreRefNo], [SIC1], [SIC2], [SIC3], [SIC4] " &
                        "FROM [SIC_History] WHERE [ClientStoreRefNo] = @CREF"

        Dim params(0) As DbParameter

        Try
            params(0) = Dac.Parameter("@CREF", ClientstoreRefNo)
            dataRow = Dac.ExecuteFirstDataRow(sql, params)
        Catch ex As Exception
            dataRow = Nothing
            Throw
        End Try

        Return dataRow

    End Function

    ''' <summary>
    ''' The return value is True once the chosen insert or update has run. Errors propagate instead
    ''' of producing False.
    ''' </summary>
    Public Function SIC_History_Save(ByVal CompanyRefNo As Long, ByVal SIC1 As String, ByVal SIC2 As String, ByVal SIC3 As String, ByVal SIC4 As String) As Boolean

        Dim saved As Boolean = False

        Try

            ' SIC_History_RefNo gives 0 both when no row is found and when the RefNo it reads
            ' converts to 0, and either case leads to an insert.
            If SIC_History_RefNo(CompanyRefNo) = 0 Then
                saved = SIC_History_Insert(CompanyRefNo, SIC1, SIC2, SIC3, SIC4)
            Else
                saved = SIC_History_Update(CompanyRefNo, SIC1, SIC2, SIC3, SIC4)
            End If

        Catch ex As Exception
            saved = False
            Throw
        End Try

        Return saved

    End Function

    ''' <summary>
    ''' Returns the RefNo of the first matching row, read through NzLong with a default of 0, or 0
    ''' when no row comes back.
    ''' </summary>
    Private Function SIC_History_RefNo(ClientstoreRefNo As Long) As Long

        Dim RefNo As Long = 0

        Const sql As String = "SELECT [RefNo] FROM [SIC_History] WHERE [ClientstoreRefNo] = @CREF"

        Dim dataRow As DataRow
        Dim params(0) As DbParameter

        Try

            params(0) = Dac.Parameter("@CREF", ClientstoreRefNo)
            dataRow = Dac.ExecuteFirstDataRow(sql, params)

            If dataRow IsNot Nothing Then
                RefNo = NzLong(dataRow("RefNo"), 0&)
            End If

        Catch ex As Exception
            RefNo = 0
            Throw
        End Try

        Return RefNo

    End Function

    ''' <summary>
    ''' The column list and the VALUES list are built side by side in two builders, so each column
    ''' is appended together with its placeholder. The two are joined just before execution.
    ''' </summary>
    Private Function SIC_History_Insert(ClientstoreRefNo As Long, SIC1 As String, SIC2 As String, SIC3 As String, SIC4 As String) As Boolean

        Dim created As Boolean = False
        Dim sql As New StringBuilder
        Dim val As New StringBuilder
        ' The five slots hold the client reference plus the four codes, filled in the same order
        ' as their placeholders.
        Dim params(4) As DbParameter

        Try

            sql.Append("INSERT INTO [SIC_History] (")
            val.Append(" VALUES(")

            sql.Append("[ClientstoreRefNo], ")
            val.Append("@CREF, ")
            params(0) = Dac.Parameter("@CREF", ClientstoreRefNo)

            sql.Append("[SIC1], ")
            val.Append("@S1, ")
            ' An empty or Nothing code is stored as database Null rather than as an empty string.
            ' The same rule applies to each code below.
            If String.IsNullOrEmpty(SIC1) Then
                params(1) = Dac.Parameter("@S1", DBNull.Value)
            Else
                params(1) = Dac.Parameter("@S1", SIC1)
            End If

            sql.Append("[SIC2], ")
            val.Append("@S2, ")
            If String.IsNullOrEmpty(SIC2) Then
                params(2) = Dac.Parameter("@S2", DBNull.Value)
            Else
                params(2) = Dac.Parameter("@S2", SIC2)
            End If

            sql.Append("[SIC3], ")
            val.Append("@S3, ")
            If String.IsNullOrEmpty(SIC3) Then
                params(3) = Dac.Parameter("@S3", DBNull.Value)
            Else
                params(3) = Dac.Parameter("@S3", SIC3)
            End If

            sql.Append("[SIC4]) ")
            val.Append("@S4)")
            If String.IsNullOrEmpty(SIC4) Then
                params(4) = Dac.Parameter("@S4", DBNull.Value)
            Else
                params(4) = Dac.Parameter("@S4", SIC4)
            End If

            sql.Append(val.ToString())

            ' True is returned once the statement runs without error. The number of affected rows
            ' is not checked.
            Dac.ExecNonQueryParam(sql.ToString, params)

            created = True

        Catch ex As Exception
            created = False
            Throw
        End Try

        Return created

    End Function

    Private Function SIC_History_Update(ClientstoreRefNo As Long, S1 As String, S2 As String, S3 As String, S4 As String) As Boolean

        Dim updated As Boolean = False

        Dim sql As New StringBuilder
        ' Parameters are added in the order their placeholders appear, with @CREF last, which
        ' keeps them aligned if the provider binds by position.
        Dim params(4) As DbParameter

        Try

            sql.Append("UPDATE [SIC_History] SET ")

            sql.Append("[SIC1] = @S1, ")
            ' Empty codes become Null here with the same rule as the insert, so a saved row looks
            ' the same whichever path wrote it.
            If String.IsNullOrEmpty(S1) Then
                params(0) = Dac.Parameter("@S1", DBNull.Value)
            Else
                params(0) = Dac.Parameter("@S1", S1)
            End If

            sql.Append("[SIC2] = @S2, ")
            If String.IsNullOrEmpty(S2) Then
                params(1) = Dac.Parameter("@S2", DBNull.Value)
            Else
                params(1) = Dac.Parameter("@S2", S2)
            End If

            sql.Append("[SIC3] = @S3, ")
            If String.IsNullOrEmpty(S3) Then
                params(2) = Dac.Parameter("@S3", DBNull.Value)
            Else
                params(2) = Dac.Parameter("@S3", S3)
            End If

            sql.Append("[SIC4] = @S4 ")
            If String.IsNullOrEmpty(S4) Then
                params(3) = Dac.Parameter("@S4", DBNull.Value)
            Else
                params(3) = Dac.Parameter("@S4", S4)
            End If

            ' The WHERE clause limits the update to this client's row and only when at least one
            ' column differs. A save with unchanged codes therefore touches no row but still
            ' returns True.
            sql.Append("WHERE [ClientstoreRefNo] = @CREF AND (")
            params(4) = Dac.Parameter("@CREF", ClientstoreRefNo)

            ' For an empty new code, any non-null stored value counts as a difference. For a
            ' supplied code, either a different stored value or a Null counts, because <> alone is
            ' never true against Null. For example, a stored SIC1 of Null with a new '12345'
            ' matches through Is Null.
            If String.IsNullOrEmpty(S1) Then
                sql.Append("[SIC1] Is Not Null OR ")
            Else
                sql.Append("[SIC1] <> @S1 OR [SIC1] Is Null OR ")
            End If

            If String.IsNullOrEmpty(S2) Then
                sql.Append("[SIC2] Is Not Null OR ")
            Else
                sql.Append("[SIC2] <> @S2 OR [SIC2] Is Null OR ")
            End If

            If String.IsNullOrEmpty(S3) Then
                sql.Append("[SIC3] Is Not Null OR ")
            Else
                sql.Append("[SIC3] <> @S3 OR [SIC3] Is Null OR ")
            End If

            If String.IsNullOrEmpty(S4) Then
                sql.Append("[SIC4] Is Not Null)")
            Else
                sql.Append("[SIC4] <> @S4 OR [SIC4] Is Null)")
            End If

            Dac.ExecNonQueryParam(sql.ToString, params)

            updated = True

        Catch ex As Exception
            updated = False
            Throw
        End Try

        Return updated

    End Function

    ''' <summary>
    ''' Deletes every SIC_History row for the client and returns True even when none existed.
    ''' </summary>
    Public Function SIC_History_Delete(ClientstoreRefNo As Long) As Boolean

        Dim deleted As Boolean = False

        Const sql As String = "DELETE FROM [SIC_History] WHERE [ClientstoreRefNo] = @CREF"
        Dim params(0) As DbParameter

        Try

            params(0) = Dac.Parameter("@CREF", ClientstoreRefNo)
            Dac.ExecNonQueryParam(sql, params)
            deleted = True

        Catch ex As Exception
            deleted = False
            Throw
        End Try

        Return deleted

    End Function

    Public Function SIC_History_IsDifferent(ClientstoreRefNo As Long, S1 As String, S2 As String, S3 As String, S4 As String) As Boolean

        ' return true if any one of the new code values is different from the old ones, or a refno can't be read for the client

        Dim IsDifferent As Boolean = (SIC_History_RefNo(ClientstoreRefNo) = 0)

        ' Unlike the update, the codes go into the text as quoted literals through
        ' EscapeSingleQuotes. Only @CREF is a parameter.
        Dim sql = "SELECT [RefNo] FROM [SIC_History] WHERE [ClientstoreRefNo] = @CREF AND ("
        Dim dataRow As DataRow
        Dim params(0) As DbParameter

        Try

            If Not IsDifferent Then

                params(0) = Dac.Parameter("@CREF", ClientstoreRefNo)

                If String.IsNullOrEmpty(S1) Then
                    ' For an empty new code, any stored value that is not Null, an empty string
                    ' included, makes the row count as different.
                    sql += "[SIC1] Is Not Null OR [SIC1] <> '' OR "
                Else
                    sql += "[SIC1] <> '" & EscapeSingleQuotes(S1) & "' OR [SIC1] Is Null OR "
                End If

                If String.IsNullOrEmpty(S2) Then
                    sql += "[SIC2] Is Not Null OR [SIC2] <> '' OR "
                Else
                    sql += "[SIC2] <> '" & EscapeSingleQuotes(S2) & "' OR [SIC2] Is Null OR "
                End If

                If String.IsNullOrEmpty(S3) Then
                    sql += "[SIC3] Is Not Null OR [SIC3] <> '' OR "
                Else
                    sql += "[SIC3] <> '" & EscapeSingleQuotes(S3) & "' OR [SIC3] Is Null OR "
                End If

                If String.IsNullOrEmpty(S4) Then
                    sql += "[SIC4] Is Not Null OR [SIC4] <> '') "
                Else
                    sql += "[SIC4] <> '" & EscapeSingleQuotes(S4) & "' OR [SIC4] Is Null)"
                End If

                ' If a row exists but no column differs, the query finds nothing and IsDifferent
                ' keeps its False from the initial lookup.
                dataRow = Dac.ExecuteFirstDataRow(sql, params)
                If dataRow IsNot Nothing Then
                    IsDifferent = (NzLong(dataRow("RefNo"), 0&) <> 0)
                End If

            Else

                ' When there is no stored row, four empty codes count as no change, so nothing
                ' would need saving. For example, no row with S2 = 'x' gives True, but no row with
                ' all four empty gives False.
                If String.IsNullOrEmpty(S1) AndAlso String.IsNullOrEmpty(S2) AndAlso String.IsNullOrEmpty(S3) AndAlso String.IsNullOrEmpty(S4) Then
                    IsDifferent = False
                End If

            End If

        Catch ex As Exception
            Throw
        End Try

        Return IsDifferent

    End Function

    ''' <summary>
    ''' Find companies with the same name, UTR or registration number as another company
    ''' </summary>
    ''' <param name="pClientRefNo">Company reference number</param>
    ''' <param name="pClientName">Company Name</param>
    ''' <param name="pRegisteredNo">Company Number</param>
    ''' <param name="pUTR">Company UTR. Be aware that trusts have their own register</param>
    ''' <param name="pEntityType">intended entity type</param>
    Public Function FindDuplicates(ByVal pClientRefNo As Long,
                                   ByVal pClientName As String,
                                   ByVal pRegisteredNo As String,
                                   ByVal pUTR As String,
                                   ByVal pEntityType As String) As DataTable

        Dim dataTable As DataTable = Nothing
        Dim ok As Boolean
        Dim sql = "SELECT * FROM [Clientstore] WHERE ("
        Dim newNameSql As String = String.Empty
        Dim newUtrSql As String = "{0}[UTR] = '{1}' "
        Dim newIdSql As String = "{0}[RegisteredNo] = '{1}' "
        Dim bottomSql As String = ") AND [TYPE] = '{0}' AND [RefNo] <> {1}"
        Dim newSql As New Text.StringBuilder

        Try

            ' pEntityType must not be Nothing, because ToLower is called on it before any other
            ' check. Sole traders are matched on BName, and every other type on Name.
            Select Case pEntityType.ToLower
                Case "sole trader", "soletrader"
                    newNameSql = "[BName] = '{0}' "
                Case Else
                    newNameSql = "[Name] = '{0}' "
            End Select

            ' Nothing is returned when pClientRefNo is not positive, or when name, registration
            ' number and UTR are all empty.
            If pClientRefNo > 0 Then

                If Not String.IsNullOrEmpty(pClientName) OrElse
                   Not String.IsNullOrEmpty(pRegisteredNo) OrElse
                   Not String.IsNullOrEmpty(pUTR) Then

                    newSql.Clear()
                    newSql.Append(sql)
                    ' ok starts False and is set here only when a name condition is written. It is
                    ' then handed to ProcessString with an "OR " separator for the registration
                    ' and UTR conditions. Whatever value it holds afterwards decides whether the
                    ' query runs.
                    If Not String.IsNullOrEmpty(pClientName) Then
                        ok = True
                        newSql.AppendFormat(newNameSql, EscapeSingleQuotes(pClientName))
                    End If
                    newSql.Append(ProcessString(ok, newIdSql, pRegisteredNo, "", "OR "))
                    newSql.Append(ProcessString(ok, newUtrSql, pUTR, "", "OR "))

                    ' UTR types

                    Select Case pEntityType.ToLower

                        ' Each grouped case widens the type filter to a family of related types,
                        ' so a search for 'LLP' also finds 'Partnership' clients. The client
                        ' itself is always excluded by its RefNo.
                        Case "individual", "sole trader", "soletrader" ' (UTR types 35,36)
                            bottomSql = ") AND ([TYPE] = 'Individual' OR [TYPE] = 'Sole Trader') AND Refno <> " & pClientRefNo.ToString

                        Case "llp", "partnership" ' (UTR types 37,38)
                            bottomSql = ") AND ([TYPE] = 'LLP' OR [TYPE] = 'Partnership') AND RefNo <> " & pClientRefNo.ToString

                        Case "charity unincorporated", "charity incorporated", "charitable trust" ' (UTR types 39,40,41)
                            bottomSql = ") AND ([TYPE] = 'Charity Incorporated' OR [TYPE] = 'Charity Unincorporated' OR [TYPE] = 'Charitable Trust') AND Refno <> " & pClientRefNo.ToString

                        Case "company limited by shares", "company limited by guarantee", "other" ' (UTR types 42,43,44)
                            bottomSql = ") AND ([TYPE] = 'company limited by shares' OR [TYPE] = 'company limited by guarantee' OR [TYPE] = 'other')  AND Refno <> " & pClientRefNo.ToString

                        Case Else
                            ' Any type outside the groups must match exactly, with its quotes
                            ' escaped.
                            bottomSql = ") AND [TYPE] = '" & EscapeSingleQuotes(pEntityType) & "' AND Refno <> " & pClientRefNo.ToString

                    End Select

                    newSql.Append(bottomSql)
                    ' Only clients whose status is 'active' are candidates.
                    newSql.Append(" AND status = 'active'")

                    ' When ok is False no query runs and the method returns Nothing.
                    If ok Then
                        dataTable = ExecDataTable(newSql.ToString)
                    End If

                End If

            End If

        Catch ex As Exception
            dataTable = Nothing
            Throw
        End Try

        Return dataTable

    End Function


#End Region ' BO SIC_History

End Class
