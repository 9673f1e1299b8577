' Reads client, contact, officer and user records through DAC_DAL.Dac by building SQL text, and
' returns the results as DataTables, Booleans or a list of JointShareHolder objects. The person
' lists come in two forms: one combines role-less people with officer-role rows in .NET by merging
' two query results, and the other combines them in the database with a UNION. The officer pop-up
' queries read CVOfficers rows by person, role, company or for every client, and return paired
' DataChanged/Filed columns for each kind of change. MAINCSVIEW queries test whether a company
' exists and list clients, narrowed by the signed-in user's lock and by archived status. The only
' shared state read is ClsUser.sUserCode, and no method depends on another having been called
' first.
Partial Public Class ClientStoreBLL
#Region "Methods"

    ''' <summary>
    ''' Returns one row per CVOfficers record that links an active individual or sole trader to an
    ''' active company, so a person holding three roles appears three times. Because every join is
    ''' an INNER JOIN, a person without a Contact row, without a SYS_USER match for AssignedTo, or
    ''' without an officer record is left out.
    ''' </summary>
    Public Function GetPeopleWhoAreWithCompanies() As DataTable

        Dim strSQL As New System.Text.StringBuilder
        ' These aliases must stay identical to the ones in
        ' GetPeopleWithCompanyDetailsAndIndividuals, because DataTable.Merge there matches columns
        ' by name, and a renamed column would be added as a new column.
        strSQL.Append("SELECT CS.Name, CS.Surname AS Surname, CS.Forename, CS.Title, CS.Nationality, CS.DateofBirth AS DOB, CO.[1Address1] AS Address1, CO.[1Address2] AS Address2, CO.[1Address3] AS Address3, ")
        strSQL.Append("CO.[1Address4] As Address4, CO.[1Postcode] AS Postcode, CO.[1Country] AS Country, CS.NINO, CS.CLIENTID, CO.[1Telephone] AS Tel, CO.[1Mobile] AS Moby, CO.[1Email] AS Email, CS1.Name AS CompanyName, CV.OfficerTypeID AS OffTypeID, CV.DateAppointed AS ApptDt, CV.DateResigned AS ResDt, ")
        strSQL.Append("CS.description, CS.visibleToClientManager, CS.AssignedTo, SU.Name As username, CS.REPID ")
        ' CLIENTSTORE is joined twice: CS is the person, matched through OfficerRefno, and CS1 is
        ' the company, matched through CompanyID. CompanyName therefore comes from the company
        ' record.
        strSQL.Append("FROM (((CLIENTSTORE CS INNER JOIN Contact CO ON CS.Refno = CO.Clientno) INNER JOIN CVOfficers CV ON CS.Refno = CV.OfficerRefno) ")
        strSQL.Append(" INNER JOIN CLIENTSTORE AS CS1 ON CV.CompanyID = CS1.Refno) INNER JOIN SYS_USER SU ON CS.ASSIGNEDTO = SU.CODE")
        ' The status test applies to both the person and the company, so a role at an inactive
        ' company yields no row even when the person is active.
        strSQL.Append(" WHERE cs1.status = 'active' AND cs.status = 'active' AND (cs.[type] = 'individual' or cs.[type] = 'sole trader')")

        Dim dt As DataTable
        Dim sSQL As String = strSQL.ToString

        Try

            dt = DAC_DAL.Dac.LoadDataTableReadonly(sSQL, False)

        Catch ex As Exception

            Throw ex

        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Returns people who have no officer record, followed by every role row from
    ''' GetPeopleWhoAreWithCompanies. The role-less query has no status filter, so inactive
    ''' individuals without roles are included. A person whose only role is at an inactive company
    ''' matches neither half and is absent from the result.
    ''' </summary>
    Public Function GetPeopleWithCompanyDetailsAndIndividuals() As DataTable

        Dim strSQL As New System.Text.StringBuilder
        strSQL.Append("SELECT CS.Name, CS.Surname AS Surname, CS.Forename, CS.Title, CS.Nationality, CS.DateofBirth AS DOB, CO.[1Address1] AS Address1, CO.[1Address2] AS Address2, CO.[1Address3] AS Address3, ")
        ' Literal placeholders give CompanyName, OffTypeID, ApptDt and ResDt the same names as in
        ' the role query. A role-less row therefore shows an empty company name and OffTypeID 0.
        strSQL.Append("CO.[1Address4] As Address4, CO.[1Postcode] AS Postcode, CO.[1Country] AS Country, CS.NINO, CS.CLIENTID, CO.[1Telephone] AS Tel, CO.[1Mobile] AS Moby, CO.[1Email] AS Email, '' AS CompanyName, 0 AS OffTypeID, '' AS ApptDt, '' AS ResDt, ")
        strSQL.Append("CS.description, CS.visibleToClientManager, CS.AssignedTo, SU.Name As username, CS.REPID ")
        strSQL.Append("FROM (CLIENTSTORE CS INNER JOIN Contact CO ON CS.refno = CO.ClientNo) INNER JOIN SYS_USER SU ON CS.ASSIGNEDTO = SU.CODE ")
        strSQL.Append("WHERE (cs.type = 'Individual' or cs.type = 'sole trader') ")
        ' Any CVOfficers row for the person, whatever its company or status, excludes them here.
        ' This keeps a person from appearing both as a role-less row and as a role row.
        strSQL.Append("AND NOT EXISTS (Select officerrefno FROM CVOfficers cv WHERE cv.officerrefno  = cs.refno) ")

        Dim dt As DataTable
        Dim sSQL As String = strSQL.ToString

        Try

            dt = DAC_DAL.Dac.LoadDataTableReadonly(sSQL, False)
            ' This call sits inside the Try, so a failure in the role query reaches the same
            ' rethrow as a failure in the first query.
            Dim dttemp As DataTable = GetPeopleWhoAreWithCompanies()

            ' The role-less rows carry blank text in ApptDt and ResDt, so they are copied into a
            ' table whose date columns match the role rows, with those two values left empty.
            Dim dtPeople As DataTable = dt.Clone()
            ' The column types are changed on the empty clone before any row is added, because
            ' ADO.NET refuses to change a column's DataType once the column holds data.
            For Each sCol As String In New String() {"ApptDt", "ResDt"}
                dtPeople.Columns(sCol).DataType = dttemp.Columns(sCol).DataType
            Next
            For Each drPerson As DataRow In dt.Rows
                Dim values() As Object = drPerson.ItemArray
                ' Blank strings from the SQL might not convert to the role table's column type
                ' when the row is added, so DBNull takes their place.
                values(dt.Columns("ApptDt").Ordinal) = DBNull.Value
                values(dt.Columns("ResDt").Ordinal) = DBNull.Value
                dtPeople.Rows.Add(values)
            Next
            ' The converted table replaces the original, so the merge below targets columns whose
            ' types already match the role rows.
            dt = dtPeople

            ' Unless a primary key is set on dt, Merge appends every role row instead of matching
            ' rows. The role-less people therefore come first, followed by the role rows.
            dt.Merge(dttemp)

        Catch ex As Exception

            Throw ex

        End Try

        Return dt

    End Function

    ''' <summary>
    ''' A UNION of two SELECTs. The first gives one row with blank company columns for each visible,
    ''' active individual whose visibleToClientManager is 0. The second gives one row per role at a
    ''' visible, active company. Unlike the other person queries, it also returns BName and Type and
    ''' covers only type 'individual', not sole traders.
    ''' </summary>
    Public Function GetOfficersWithCompanyDetailsAndIndividuals() As DataTable

        Dim strSQL As New System.Text.StringBuilder
        strSQL.Append("SELECT CS.Name, CS.Surname AS Surname, CS.Forename, CS.Title, CS.Nationality, CS.DateofBirth AS DOB, CO.[1Address1] AS Address1, CO.[1Address2] AS Address2, CO.[1Address3] AS Address3, ")
        strSQL.Append("CO.[1Address4] As Address4, CO.[1Postcode] AS Postcode, CO.[1Country] AS Country, CS.NINO, CS.CLIENTID, CO.[1Telephone] AS Tel, CO.[1Mobile] AS Moby, CO.[1Email] AS Email, '' AS CompanyName, 0 AS OffTypeID, '' AS ApptDt, '' AS ResDt, ")
        strSQL.Append("CS.description, CS.visibleToClientManager, CS.AssignedTo, SU.Name As username, CS.REPID, CS.BName, CS.Type ")
        strSQL.Append("FROM (CLIENTSTORE CS INNER JOIN Contact CO ON CS.refno = CO.ClientNo) INNER JOIN SYS_USER SU ON CS.ASSIGNEDTO = SU.CODE ")
        ' Nothing here excludes people who hold roles, so a person who meets both conditions gets
        ' a blank row plus one row per role.
        strSQL.Append("WHERE cs.invisible = false AND cs.visibletoclientmanager = 0 AND cs.status = 'active' AND cs.type = 'Individual' ")
        ' UNION, as opposed to UNION ALL, drops identical rows. For example, two role records with
        ' the same company, type and dates for one person collapse into a single row.
        strSQL.Append("UNION ")
        strSQL.Append("SELECT CS.Name, CS.Surname AS Surname, CS.Forename, CS.Title, CS.Nationality, CS.DateofBirth AS DOB, CO.[1Address1] AS Address1, CO.[1Address2] AS Address2, CO.[1Address3] AS Address3, ")
        strSQL.Append("CO.[1Address4] As Address4, CO.[1Postcode] AS Postcode, CO.[1Country] AS Country, CS.NINO, CS.CLIENTID, CO.[1Telephone] AS Tel, CO.[1Mobile] AS Moby, CO.[1Email] AS Email, CS1.Name AS CompanyName, CV.OfficerTypeID AS OffTypeID, CV.DateAppointed AS ApptDt, CV.DateResigned AS ResDt, ")
        strSQL.Append("CS.description, CS.visibleToClientManager, CS.AssignedTo, SU.Name As username, CS.REPID, CS.BName, CS.Type ")
        strSQL.Append("FROM (((CLIENTSTORE CS INNER JOIN Contact CO ON CS.Refno = CO.Clientno) INNER JOIN CVOfficers CV ON CS.Refno = CV.OfficerRefno) ")
        strSQL.Append(" INNER JOIN CLIENTSTORE AS CS1 ON CV.CompanyID = CS1.Refno) INNER JOIN SYS_USER SU ON CS.ASSIGNEDTO = SU.CODE")
        strSQL.Append(" WHERE cs1.invisible = false AND cs1.status = 'active' AND cs.invisible = false AND cs.status = 'active' AND cs.[type] = 'individual'")

        Dim dt As DataTable
        Dim sSQL As String = strSQL.ToString

        Try

            ' No merge step is needed here, because the database has already combined both halves.
            dt = DAC_DAL.Dac.LoadDataTableReadonly(sSQL, False)

        Catch ex As Exception

            Throw ex

        End Try

        Return dt

    End Function

#End Region

#Region "Officer PopUp - Public Methods"

    ''' <summary>
    ''' Gets all roles for a given person, this version includes those persons with null/dummy OfficerType records
    ''' </summary>
    ''' <param name="PersonID_In"></param>
    ''' <param name="pErrored"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function bo_GetAll_RolesForThisPerson(ByVal PersonID_In As Integer, ByRef pErrored As Boolean) As DataTable

        Dim dt As DataTable = Nothing
        Dim sSQL As String = ""

        Dim sb_SQL As New Text.StringBuilder

        sb_SQL.Append("SELECT ")
        sb_SQL.Append("CS.Refno, CV.CVOfficerId, CV.OfficerRefno, CV.IsCorporation, CV.OfficerTypeID, CS.Name As Client, CS.RegisteredNo, CV.DateAppointed, CV.DateResigned, CV.PersonName")
        sb_SQL.Append(" FROM ")
        sb_SQL.Append("(CVOfficers CV INNER JOIN CLIENTSTORE CS ON CV.CompanyID = CS.Refno AND CV.CompanyID = CS.Refno)")
        sb_SQL.Append(" WHERE ")
        ' PersonID_In is an Integer, so it is formatted as plain digits. The result has one row
        ' per officer record, with the company's name aliased as Client.
        sb_SQL.AppendFormat("CV.OfficerRefno = {0}", PersonID_In)

        sSQL = sb_SQL.ToString

        Try

            dt = DAC_DAL.Dac.ExecuteDataTable(sSQL)

        Catch ex As Exception

            ' Errors are not rethrown here. The caller gets Nothing and must check pErrored, which
            ' this method only ever sets to True, so callers need to pass it in as False.
            pErrored = True
            dt = Nothing
            clsExceptionHandler.HandleException(ex, "ClientStoreBLL.bo_GetAll_RolesForThisPerson")

        Finally


        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Accepts which version card of persons/roles it is for : Filed = false for the true unchanged card, Filed = true for the filed card
    ''' </summary>
    ''' <param name="PersonID_In"></param>
    ''' <param name="Bfiled"></param>
    ''' <returns></returns>
    ''' <remarks>for determining if a person has any more roles after adding a new role to the card</remarks>
    Public Function Doesthisuserhaveanyotherroles(ByVal PersonID_In As Integer, ByVal Bfiled As Boolean) As Boolean

        Dim sSQL As String = ""

        Dim sb_SQL As New Text.StringBuilder

        ' In VB, param(2) declares three elements, indexed 0 to 2, which is one for each
        ' placeholder in the query.
        Dim param(2) As System.Data.Common.DbParameter
        param(0) = DAC_DAL.Dac.Parameter("@Refno", PersonID_In)

        sb_SQL.Append("SELECT count(CV.CVOfficerId) as cCheck from CVOfficers as CV WHERE CV.OfficerRefno = @Refno")

        If Bfiled Then
            sb_SQL.Append(" and CV.Appointed_Filed <> @DataAppointed")
            sb_SQL.Append(" and CV.Resigned_Filed = @DataResigned")
        Else
            sb_SQL.Append(" and CV.Appointed_Filed = @DataAppointed")
            sb_SQL.Append(" and CV.Resigned_Filed = @DataResigned")
        End If

        ' Both comparison values are bound to 0. Only the operator on Appointed_Filed differs
        ' between the two branches.
        param(1) = DAC_DAL.Dac.Parameter("@DataAppointed", 0)
        param(2) = DAC_DAL.Dac.Parameter("@DataResigned", 0)

        sSQL = sb_SQL.ToString

        Try

            ' The scalar is the count itself, so zero matching rows returns False and any positive
            ' count returns True.
            If DAC_DAL.Dac.ExecScalar(sSQL, param) > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception

            Throw ex


        End Try

    End Function

    ''' <summary>
    ''' This function will check to see if the company exists in the cosecview (view of cosec maincs.refno)
    ''' </summary>
    ''' <param name="lRefno">The company to check if exists in cosec</param>
    ''' <returns>True if it exists, false if it doesn't</returns>
    ''' <remarks></remarks>
    Public Function DoesExistInCosec(ByVal lRefno As Long) As Boolean

        Dim sSQL As String
        ' lRefno is a Long, so the concatenation inserts only digits.
        sSQL = "select Refno from MAINCSVIEW where refno = " & lRefno

        Try
            ' True as soon as MAINCSVIEW returns at least one row for the refno. The number of
            ' matching rows is otherwise ignored.
            If DAC_DAL.Dac.ExecuteDataTable(sSQL).Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw ex

        End Try

    End Function

    ''' <summary>
    ''' EMail? Change of Address? Service Address?
    ''' </summary>
    ''' <param name="PersonID_In"></param>
    ''' <param name="OfficerTypeID_In"></param>
    ''' <param name="IsCorporation_In"></param>
    ''' <param name="Filter_In"></param>
    ''' <param name="ThisCompanyID_In"></param>
    ''' <param name="ThisRoleID_In"></param>
    ''' <param name="FormType_In"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function bo_Get_ChangeActionsForThisPerson(ByVal PersonID_In As Integer, _
                                                                     ByVal OfficerTypeID_In As Integer, _
                                                                     ByVal IsCorporation_In As Boolean, _
                                                                     Optional ByVal Filter_In As String = "", _
                                                                     Optional ByVal ThisCompanyID_In As Integer = -10, _
                                                                     Optional ByVal ThisRoleID_In As Integer = -10, _
                                                                     Optional ByVal FormType_In As String = "CHANGES") As DataTable
        'This is used on the button in data view - what forms need to be sent to Cosec for changes

        Dim dt As DataTable = Nothing
        Dim sSQL As String = ""

        Dim sb_SQL As New Text.StringBuilder

        sb_SQL.Append("SELECT ")
        sb_SQL.Append("CS.Refno, CV.CVOfficerID, CV.OfficerRefno, CV.IsCorporation, CV.OfficerTypeID, CS.Name As Client,")
        sb_SQL.Append("CS.RegisteredNo, CV.DateAppointed, CV.DateResigned, CV.PersonName, CV.OfficerAddressType, CV.LLP_DesignatedMember,")
        sb_SQL.Append("CS.Nationality, CV.Occupation,")
        sb_SQL.Append("CV.Auth1_Text, CV.Auth1_Value, CV.Auth2_Text, CV.Auth2_Value, CV.Auth3_Text, CV.Auth3_Value,")
        sb_SQL.Append("CV.Name_DataChanged, CV.Name_Filed,")
        sb_SQL.Append("CV.RegOffice_DataChanged, CV.RegOffice_Filed,")
        sb_SQL.Append("CV.ServiceAddress_DataChanged, CV.ServiceAddress_Filed,")
        sb_SQL.Append("CV.CountryOfRes_DataChanged, CV.CountryOfRes_Filed,")
        sb_SQL.Append("CV.PlaceOfReg_DataChanged, CV.PlaceOfReg_Filed,")
        sb_SQL.Append("CV.Occupation_DataChanged, CV.Occupation_Filed,")
        sb_SQL.Append("CV.Nationality_DataChanged, CV.Nationality_Filed,")
        sb_SQL.Append("CV.RegNo_DataChanged, CV.RegNo_Filed,")
        sb_SQL.Append("CV.LegalForm_DataChanged, CV.LegalForm_Filed,")
        sb_SQL.Append("CV.GovLaw_DataChanged, CV.GovLaw_Filed,")
        sb_SQL.Append("CV.LLPMemberStat_DataChanged, CV.LLPMemberStat_Filed,")
        sb_SQL.Append("CV.ResAddress_DataChanged, CV.ResAddress_Filed,")
        sb_SQL.Append("CV.Appointed_DataChanged, CV.Appointed_Filed,")
        sb_SQL.Append("CV.Resigned_DataChanged, CV.Resigned_Filed")

        sb_SQL.Append(" FROM ")
        sb_SQL.Append("(CVOfficers CV INNER JOIN CLIENTSTORE CS ON CV.CompanyID = CS.Refno AND CV.CompanyID = CS.Refno)")

        sb_SQL.Append(" WHERE ")
        sb_SQL.AppendFormat("CV.OfficerRefno = {0}", PersonID_In)

        ' A filter is added only when Filter_In matches exactly and its ID differs from the -10
        ' default. For example, "THIS_COMPANY_ONLY" left with ThisCompanyID_In at -10 adds no
        ' company condition, so roles at every company are returned.
        If Filter_In = "THIS_COMPANY_ONLY" And ThisCompanyID_In <> -10 Then
            sb_SQL.Append(" AND ")
            sb_SQL.AppendFormat("CV.CompanyID = {0}", ThisCompanyID_In)
        End If

        If Filter_In = "THIS_ROLE_ONLY" And ThisRoleID_In <> -10 Then
            sb_SQL.Append(" AND ")
            sb_SQL.AppendFormat("CV.CVOfficerID = {0}", ThisRoleID_In)
        End If

        ' The default "CHANGES", or any other text, adds neither flag condition, so every matching
        ' role row is returned whatever its DataChanged flags.
        If FormType_In = "APPOINTMENT" Then
            sb_SQL.Append(" AND ")
            sb_SQL.Append("CV.Appointed_DataChanged <> 0 ")
        End If

        If FormType_In = "TERMINATIONS" Then
            sb_SQL.Append(" AND ")
            sb_SQL.Append("CV.Resigned_DataChanged <> 0 ")
        End If

        ' This AND is appended unconditionally, which works because the WHERE clause always
        ' already holds the OfficerRefno term.
        sb_SQL.Append(" AND ")

        ' An OfficerTypeID_In of 2 matches records of type 2 or type 8. Every other value matches
        ' only that exact type.
        If OfficerTypeID_In = 2 Then
            sb_SQL.AppendFormat("(CV.OfficerTypeID = 2 or CV.OfficerTypeID = 8)")
        Else
            sb_SQL.AppendFormat("CV.OfficerTypeID = {0}", OfficerTypeID_In)
        End If

        sb_SQL.Append(" AND ")

        ' True is tested as non-zero and False as equal to zero, so any non-zero stored value
        ' counts as a corporation.
        If IsCorporation_In = True Then
            sb_SQL.Append("CV.IsCorporation <> 0")
        Else
            sb_SQL.Append("CV.IsCorporation = 0")
        End If

        sSQL = sb_SQL.ToString

        Try
            dt = DAC_DAL.Dac.ExecuteDataTable(sSQL)

        Catch ex As Exception
            Throw ex
        Finally

        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Returns True when any officer record of the company, of any officer type, has at least one
    ''' DataChanged flag set. The Filed columns are selected but do not affect the result.
    ''' </summary>
    Public Function AnyChangeActionsForOfficersInThisCompany(ByVal companyID As Integer) As Boolean

        Dim sSQL As String
        Dim dt As DataTable

        Dim sb_SQL As New Text.StringBuilder

        sb_SQL.Append("SELECT ")
        sb_SQL.Append("CV.Name_DataChanged, CV.Name_Filed,")
        sb_SQL.Append("CV.RegOffice_DataChanged, CV.RegOffice_Filed,")
        sb_SQL.Append("CV.ServiceAddress_DataChanged, CV.ServiceAddress_Filed,")
        sb_SQL.Append("CV.CountryOfRes_DataChanged, CV.CountryOfRes_Filed,")
        sb_SQL.Append("CV.PlaceOfReg_DataChanged, CV.PlaceOfReg_Filed,")
        sb_SQL.Append("CV.Occupation_DataChanged, CV.Occupation_Filed,")
        sb_SQL.Append("CV.Nationality_DataChanged, CV.Nationality_Filed,")
        sb_SQL.Append("CV.RegNo_DataChanged, CV.RegNo_Filed,")
        sb_SQL.Append("CV.LegalForm_DataChanged, CV.LegalForm_Filed,")
        sb_SQL.Append("CV.GovLaw_DataChanged, CV.GovLaw_Filed,")
        sb_SQL.Append("CV.LLPMemberStat_DataChanged, CV.LLPMemberStat_Filed,")
        sb_SQL.Append("CV.ResAddress_DataChanged, CV.ResAddress_Filed,")
        sb_SQL.Append("CV.Appointed_DataChanged, CV.Appointed_Filed,")
        sb_SQL.Append("CV.Resigned_DataChanged, CV.Resigned_Filed,")
        sb_SQL.Append("CV.CVOfficerID")

        sb_SQL.Append(" FROM ")
        sb_SQL.Append("CVOfficers CV ")
        sb_SQL.Append(" WHERE ")
        sb_SQL.AppendFormat("CV.companyid = {0}", companyID)

        sb_SQL.Append(" AND (CV.Name_DataChanged = true")
        sb_SQL.Append(" OR CV.RegOffice_DataChanged = true")
        sb_SQL.Append(" OR CV.ServiceAddress_DataChanged = true")
        sb_SQL.Append(" OR CV.CountryOfRes_DataChanged = true")
        sb_SQL.Append(" OR CV.PlaceOfReg_DataChanged = true")
        sb_SQL.Append(" OR CV.Occupation_DataChanged = true")
        sb_SQL.Append(" OR CV.Nationality_DataChanged = true")
        sb_SQL.Append(" OR CV.RegNo_DataChanged = true")
        sb_SQL.Append(" OR CV.LegalForm_DataChanged = true")
        sb_SQL.Append(" OR CV.GovLaw_DataChanged = true")
        sb_SQL.Append(" OR CV.LLPMemberStat_DataChanged = true")
        sb_SQL.Append(" OR CV.ResAddress_DataChanged = true")
        sb_SQL.Append(" OR CV.Appointed_DataChanged = true")
        sb_SQL.Append(" OR CV.Resigned_DataChanged = true)")

        Try
            dt = DAC_DAL.Dac.ExecuteDataTable(sb_SQL.ToString)

            ' When no row matches, execution reaches End Function and VB returns the Boolean
            ' default, False.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then Return True ' check if any rows, if so return true

        Catch ex As Exception
            dt = Nothing
            ' Throw on its own rethrows the current exception with its original stack trace.
            Throw 'we don't want to trap the error here as we want it trapped in the calling function

        End Try

    End Function
    ''' <summary>
    ''' Returns the change-flag columns for one officer record. The record must match both PersonKey
    ''' and OfficerKey and have OfficerTypeID 9. Any mismatch gives an empty table rather than
    ''' Nothing.
    ''' </summary>
    Public Function bo_Get_ChangeActionsForThisPSC(ByVal PersonKey As Integer, ByVal OfficerKey As Integer) As DataTable

        Dim sSQL As String
        Dim dt As DataTable

        Dim sb_SQL As New Text.StringBuilder

        sb_SQL.Append("SELECT ")
        sb_SQL.Append("CV.Name_DataChanged, CV.Name_Filed,")
        sb_SQL.Append("CV.RegOffice_DataChanged, CV.RegOffice_Filed,")
        sb_SQL.Append("CV.ServiceAddress_DataChanged, CV.ServiceAddress_Filed,")
        sb_SQL.Append("CV.CountryOfRes_DataChanged, CV.CountryOfRes_Filed,")
        sb_SQL.Append("CV.PlaceOfReg_DataChanged, CV.PlaceOfReg_Filed,")
        sb_SQL.Append("CV.Occupation_DataChanged, CV.Occupation_Filed,")
        sb_SQL.Append("CV.Nationality_DataChanged, CV.Nationality_Filed,")
        sb_SQL.Append("CV.RegNo_DataChanged, CV.RegNo_Filed,")
        sb_SQL.Append("CV.LegalForm_DataChanged, CV.LegalForm_Filed,")
        sb_SQL.Append("CV.GovLaw_DataChanged, CV.GovLaw_Filed,")
        sb_SQL.Append("CV.LLPMemberStat_DataChanged, CV.LLPMemberStat_Filed,")
        sb_SQL.Append("CV.ResAddress_DataChanged, CV.ResAddress_Filed,")
        sb_SQL.Append("CV.Appointed_DataChanged, CV.Appointed_Filed,")
        sb_SQL.Append("CV.Resigned_DataChanged, CV.Resigned_Filed,")
        sb_SQL.Append("CV.CVOfficerID")

        sb_SQL.Append(" FROM ")
        sb_SQL.Append("CVOfficers CV ")
        sb_SQL.Append(" WHERE ")
        sb_SQL.AppendFormat("CV.OfficerRefno = {0}", PersonKey)
        sb_SQL.Append(" AND ")
        sb_SQL.AppendFormat("CV.CVOfficerID = {0}", OfficerKey)
        sb_SQL.Append(" AND ")
        sb_SQL.AppendFormat("CV.OfficerTypeID = 9")

        sSQL = sb_SQL.ToString

        Try
            dt = DAC_DAL.Dac.ExecuteDataTable(sSQL)

        Catch ex As Exception
            dt = Nothing
            Throw

        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Uses the same columns as the per-person query but keys on CompanyID, so it covers every
    ''' person's roles in one company. It has no company or role filter options.
    ''' </summary>
    Public Function bo_Get_ChangeActionsForThisCompany(ByVal CompanyID_In As Integer, _
                                                                     ByVal OfficerTypeID_In As Integer, _
                                                                     ByVal IsCorporation_In As Boolean, _
                                                                     Optional ByVal FormType_In As String = "CHANGES") As DataTable

        Dim dt As DataTable = Nothing
        Dim sSQL As String = ""

        Dim sb_SQL As New Text.StringBuilder

        sb_SQL.Append("SELECT ")
        sb_SQL.Append("CS.Refno, CV.CVOfficerID, CV.OfficerRefno, CV.IsCorporation, CV.OfficerTypeID, CS.Name As Client,")
        sb_SQL.Append("CS.RegisteredNo, CV.DateAppointed, CV.DateResigned, CV.PersonName, CV.OfficerAddressType, CV.LLP_DesignatedMember,")
        sb_SQL.Append("CS.Nationality, CV.Occupation,")
        sb_SQL.Append("CV.Auth1_Text, CV.Auth1_Value, CV.Auth2_Text, CV.Auth2_Value, CV.Auth3_Text, CV.Auth3_Value,")
        sb_SQL.Append("CV.Name_DataChanged, CV.Name_Filed,")
        sb_SQL.Append("CV.RegOffice_DataChanged, CV.RegOffice_Filed,")
        sb_SQL.Append("CV.ServiceAddress_DataChanged, CV.ServiceAddress_Filed,")
        sb_SQL.Append("CV.CountryOfRes_DataChanged, CV.CountryOfRes_Filed,")
        sb_SQL.Append("CV.PlaceOfReg_DataChanged, CV.PlaceOfReg_Filed,")
        sb_SQL.Append("CV.Occupation_DataChanged, CV.Occupation_Filed,")
        sb_SQL.Append("CV.Nationality_DataChanged, CV.Nationality_Filed,")
        sb_SQL.Append("CV.RegNo_DataChanged, CV.RegNo_Filed,")
        sb_SQL.Append("CV.LegalForm_DataChanged, CV.LegalForm_Filed,")
        sb_SQL.Append("CV.GovLaw_DataChanged, CV.GovLaw_Filed,")
        sb_SQL.Append("CV.LLPMemberStat_DataChanged, CV.LLPMemberStat_Filed,")
        sb_SQL.Append("CV.ResAddress_DataChanged, CV.ResAddress_Filed,")
        sb_SQL.Append("CV.Appointed_DataChanged, CV.Appointed_Filed,")
        sb_SQL.Append("CV.Resigned_DataChanged, CV.Resigned_Filed")

        sb_SQL.Append(" FROM ")
        sb_SQL.Append("(CVOfficers CV INNER JOIN CLIENTSTORE CS ON CV.CompanyID = CS.Refno AND CV.CompanyID = CS.Refno)")
        sb_SQL.Append(" WHERE ")
        sb_SQL.AppendFormat("CV.CompanyID = {0}", CompanyID_In)
        sb_SQL.Append(" AND ")

        ' As in the per-person query, type 2 also pulls in type 8 records.
        If OfficerTypeID_In = 2 Then
            sb_SQL.AppendFormat("(CV.OfficerTypeID = 2 or CV.OfficerTypeID = 8)")
        Else
            sb_SQL.AppendFormat("CV.OfficerTypeID = {0}", OfficerTypeID_In)
        End If

        sb_SQL.Append(" AND ")

        If IsCorporation_In = True Then
            sb_SQL.Append("CV.IsCorporation <> 0")
        Else
            sb_SQL.Append("CV.IsCorporation = 0")
        End If

        ' "APPOINTMENT" keeps only rows with Appointed_DataChanged set, and "TERMINATIONS" keeps
        ' only rows with Resigned_DataChanged set. Any other FormType_In leaves both unfiltered.
        If FormType_In = "APPOINTMENT" Then
            sb_SQL.Append(" AND ")
            sb_SQL.Append("CV.Appointed_DataChanged <> 0 ")
        End If

        If FormType_In = "TERMINATIONS" Then
            sb_SQL.Append(" AND ")
            sb_SQL.Append("CV.Resigned_DataChanged <> 0 ")
        End If

        sSQL = sb_SQL.ToString

        Try
            dt = DAC_DAL.Dac.ExecuteDataTable(sSQL)

        Catch ex As Exception
            Throw ex
        Finally

        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Applies the change-action query across every client, so the WHERE clause opens directly with
    ''' the officer-type condition.
    ''' </summary>
    Public Function bo_Get_ChangeActionsForAllClients(ByVal OfficerTypeID_In As Integer, _
                                                                     ByVal IsCorporation_In As Boolean, _
                                                                     Optional ByVal FormType_In As String = "CHANGES") As DataTable
        'This is used on the button in data view - what forms need to be sent to Cosec for changes

        Dim dt As DataTable = Nothing
        Dim sSQL As String = ""

        Dim sb_SQL As New Text.StringBuilder

        sb_SQL.Append("SELECT ")
        sb_SQL.Append("CS.Refno, CV.CVOfficerID, CV.OfficerRefno, CV.IsCorporation, CV.OfficerTypeID, CS.Name As Client,")
        sb_SQL.Append("CS.RegisteredNo, CV.DateAppointed, CV.DateResigned, CV.PersonName, CV.OfficerAddressType, CV.LLP_DesignatedMember,")
        sb_SQL.Append("CS.Nationality, CV.Occupation,")
        sb_SQL.Append("CV.Auth1_Text, CV.Auth1_Value, CV.Auth2_Text, CV.Auth2_Value, CV.Auth3_Text, CV.Auth3_Value,")
        sb_SQL.Append("CV.Name_DataChanged, CV.Name_Filed,")
        sb_SQL.Append("CV.RegOffice_DataChanged, CV.RegOffice_Filed,")
        sb_SQL.Append("CV.ServiceAddress_DataChanged, CV.ServiceAddress_Filed,")
        sb_SQL.Append("CV.CountryOfRes_DataChanged, CV.CountryOfRes_Filed,")
        sb_SQL.Append("CV.PlaceOfReg_DataChanged, CV.PlaceOfReg_Filed,")
        sb_SQL.Append("CV.Occupation_DataChanged, CV.Occupation_Filed,")
        sb_SQL.Append("CV.Nationality_DataChanged, CV.Nationality_Filed,")
        sb_SQL.Append("CV.RegNo_DataChanged, CV.RegNo_Filed,")
        sb_SQL.Append("CV.LegalForm_DataChanged, CV.LegalForm_Filed,")
        sb_SQL.Append("CV.GovLaw_DataChanged, CV.GovLaw_Filed,")
        sb_SQL.Append("CV.LLPMemberStat_DataChanged, CV.LLPMemberStat_Filed,")
        sb_SQL.Append("CV.ResAddress_DataChanged, CV.ResAddress_Filed,")
        sb_SQL.Append("CV.Appointed_DataChanged, CV.Appointed_Filed,")
        sb_SQL.Append("CV.Resigned_DataChanged, CV.Resigned_Filed")

        sb_SQL.Append(" FROM ")
        sb_SQL.Append("(CVOfficers CV INNER JOIN CLIENTSTORE CS ON CV.CompanyID = CS.Refno AND CV.CompanyID = CS.Refno)")
        sb_SQL.Append(" WHERE ")
        If OfficerTypeID_In = 2 Then
            sb_SQL.AppendFormat("(CV.OfficerTypeID = 2 or CV.OfficerTypeID = 8)")
        Else
            sb_SQL.AppendFormat("CV.OfficerTypeID = {0}", OfficerTypeID_In)
        End If

        sb_SQL.Append(" AND ")
        ' AppendFormat inserts the Boolean's text, True or False, straight into the SQL. The other
        ' change-action queries use the <> 0 and = 0 tests instead.
        sb_SQL.AppendFormat("CV.IsCorporation = {0}", IsCorporation_In)

        If FormType_In = "APPOINTMENT" Then
            sb_SQL.Append(" AND ")
            sb_SQL.Append("CV.Appointed_DataChanged <> 0 ")
        End If

        If FormType_In = "TERMINATIONS" Then
            sb_SQL.Append(" AND ")
            sb_SQL.Append("CV.Resigned_DataChanged <> 0 ")
        End If

        sSQL = sb_SQL.ToString

        Try
            dt = DAC_DAL.Dac.ExecuteDataTable(sSQL)


        Catch ex As Exception
            Throw ex
        Finally

        End Try

        Return dt

    End Function


    ''' <summary>
    ''' Returns all active and inactive clients (but no archived) that exist in cosec
    ''' </summary>
    ''' <param name="sFilter">You can optionaly pass a filter for a where parameter</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function bo_GetAll_CoSecClients(Optional ByVal sFilter As String = "", Optional ByVal ShowArchived As Boolean = False) As DataTable

        Dim dt As DataTable = Nothing
        Dim sSQL As String = ""
        Dim sb_SQL As New Text.StringBuilder

        sb_SQL.Append("Select * " & _
                    "from  " & _
                    "MAINCSVIEW")
        Dim bFilterAdded As Boolean

        If Not String.IsNullOrEmpty(sFilter) Then

            sb_SQL.Append(" where ")

            bFilterAdded = True

            ' sFilter is appended verbatim and not wrapped in parentheses. A filter such as "a OR
            ' b" followed by an added term is read as a OR (b AND term), so callers who need
            ' grouping must add their own parentheses.
            sb_SQL.Append(sFilter)

        End If

        ' The user code must equal "ADMINSTRATOR" exactly to skip the lock condition. Every other
        ' code sees only unlocked rows or rows locked to itself.
        If ClsUser.sUserCode <> "ADMINSTRATOR" Then

            If Not bFilterAdded Then

                sb_SQL.Append(" where ")
                bFilterAdded = True

            Else

                sb_SQL.Append(" AND ")

            End If

            ' Doubling single quotes keeps a code containing an apostrophe inside the literal. For
            ' example, AB'C is written as 'AB''C'.
            sb_SQL.AppendFormat(" ([LockedTo] Is Null OR [LockedTo] = '{0}')", Replace(ClsUser.sUserCode, "'", "''"))

        End If

        ' By default, for a non-admin user with no filter, the text becomes: Select * from
        ' MAINCSVIEW where ([LockedTo] Is Null OR [LockedTo] = 'code') AND [Status] <> 'archived'.
        ' Rows whose Status is Null also fail the <> test and are excluded.
        If Not ShowArchived Then

            If Not bFilterAdded Then
                sb_SQL.Append(" where ")

            Else

                sb_SQL.Append(" AND ")

            End If

            sb_SQL.Append(" [Status] <> 'archived'")


        End If

        sSQL = sb_SQL.ToString

        Try
            dt = DAC_DAL.Dac.ExecuteDataTable(sSQL)

        Catch ex As Exception
            Throw ex

        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Returns the title, name parts, date of birth and registered number for the CLIENTSTORE row
    ''' whose Refno equals lOfficerNo. If nothing matches, the table has no rows.
    ''' </summary>
    Public Function GetOfficerName(ByVal lOfficerNo As Long) As DataTable
        Dim dr As DataTable
        Dim sSQL As New System.Text.StringBuilder
        Try
            sSQL.Append("SELECT CS.[Title], CS.[Forename], CS.[Surname], CS.[DateOfBirth], CS.[RegisteredNo] ")
            sSQL.Append("FROM ClientStore AS CS ")
            sSQL.AppendFormat("WHERE Refno = {0}", lOfficerNo)

            dr = DAC_DAL.Dac.ExecDataReader(sSQL.ToString, False)

            Return dr


        Catch ex As Exception
            Throw ex


        Finally
            ' This runs after the return value is already set, so clearing the builder has no
            ' effect on the table handed back.
            If sSQL IsNot Nothing Then
                sSQL = Nothing
            End If

        End Try


    End Function

    ''' <summary>
    ''' The LEFT JOIN keeps joint-holder rows even when FK_RefNo matches no CLIENTSTORE record. In
    ''' that case FKName, FKForename and FKSurname come back Null.
    ''' </summary>
    Public Function Get_Joint_ShareHolderNames(ByVal CompanyNo As Long, ByVal MemberNo As Long) As DataTable
        Dim sSQL As New System.Text.StringBuilder
        Dim DT As DataTable

        Try
            sSQL.Append("SELECT CJ.RefNo, CJ.Company_No, CJ.Member_No, CJ.Forename, CJ.Surname, CJ.Corporate,CJ.FK_RefNo,CS.Name AS FKName, ")
            ' keep iif in line below split out for ease of reading as adds +-600 chars to query. Typically queries are about 500-600 chars so 1200 char query with two instances of iif raises our need to check
            sSQL.Append("CS.Forename as FKForename,CS.Surname as FKSurname,")
            ' FKCorporate is Null when FK_RefNo is 0. It is false when the linked client's type is
            ' individual or sole trader, and true for any other type. For example, FK_RefNo 512
            ' pointing at a sole trader gives false.
            sSQL.Append("iif(CJ.FK_RefNo=0,null,iif(CS.[TYPE] IN ('individual','sole trader'),false,true) )as FKCorporate ")
            sSQL.Append("FROM coJointShareHoldingNames AS CJ LEFT JOIN CLIENTSTORE AS CS ON CJ.FK_RefNo = CS.RefNo ")
            ' The placeholder order is reversed from the parameters: MemberNo fills {0} for
            ' Member_no and CompanyNo fills {1}.
            sSQL.AppendFormat("WHERE CJ.[Member_no] = {0} and CJ.Company_No = {1}", MemberNo, CompanyNo)
            DT = DAC_DAL.Dac.ExecDataReader(sSQL.ToString, False)

            Return DT

        Catch ex As Exception
            Throw ex

        Finally

            If sSQL IsNot Nothing Then
                sSQL = Nothing

            End If

        End Try
    End Function

    ''' <summary>
    ''' Get List of ShareHolders for a Company and MemberNumber
    ''' </summary>
    ''' <param name="CompanyNo">Company refNo from ClientStore</param>
    ''' <param name="MemberNo"></param>
    ''' <returns>List of JointShareHolders</returns>
    ''' <remarks>
    ''' All data is present on the object, even if not bound on the form for ease of typecasting if we need to.
    ''' </remarks>
    Public Function Get_Joint_ShareHolderNames_List(ByVal CompanyNo As Long, ByVal MemberNo As Long) As List(Of JointShareHolder)
        Dim dt As DataTable
        Dim x As JointShareHolder
        Dim MyList As New List(Of JointShareHolder)

        Try
            dt = Get_Joint_ShareHolderNames(CompanyNo, MemberNo)
            For Each dr As DataRow In dt.Rows
                x = New JointShareHolder(dr)
                MyList.Add(x)
                x = Nothing

            Next
        Catch ex As Exception
            Throw ex
        End Try

        Return MyList

    End Function

#End Region

End Class
