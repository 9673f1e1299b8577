' Business-layer methods on ClientStoreBLL that write to and query the CLIENTSTORE table, all
' going through the Dac helpers. InsertIndividual builds a parameterised INSERT from a typed
' CLIENTSTORE row. Two uniqueness checks report whether a registered number or company name is
' already used by another client, and whether every such clash is archived. IsInPROOFScheme sets a
' where clause on the class's Adapter, fetches the data and then disposes the Adapter. The search
' methods return joined change-action data or the seven product GUID columns, as a DataTable, a
' DataRow or a clsOTHERGUIDs object whose null values become "N/A".
Imports ClientManager_DAL
Imports ClientManager_DAL.ds_ClientManager
Imports ClientManager_DAL.ds_ClientManagerTableAdapters
Imports DAC_DAL
Imports System.Data.SqlClient
Imports System.Text
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations

Partial Public Class ClientStoreBLL

#Region ""

#End Region

#Region " class level declarations "

#End Region

#Region " class level properties "

#End Region

#Region " class level methods "

    ''' <summary>
    ''' Builds the column list in sql and the matching placeholder list in sqlValues step by step,
    ''' and fills one parameters slot per column. It returns whatever Dac.ExecNonQueryParam returns.
    ''' Columns with an Is…Null guard send DBNull.Value when empty. Every other typed-row property
    ''' is read directly, so those columns must hold values before this is called.
    ''' </summary>
    Public Function InsertIndividual(ByVal tbIn As ds_ClientManager.CLIENTSTORERow) As Integer

        Dim sql As New StringBuilder
        Dim sqlValues As New StringBuilder

        ' The bound 41 gives 42 slots, indexes 0 to 41, one per column. Adding a column means
        ' raising this bound and using the next free index.
        Dim parameters(41) As System.Data.Common.DbParameter

        Try

            ' Both lists open with "(" here and close at 266 and 268. This keeps column order and
            ' placeholder order identical, which is how each value lands in its column.
            sql.Append("Insert into ClientStore (")
            sqlValues.Append("(")

            sql.Append("REPID,")
            parameters(0) = Dac.Parameter("@REPID", tbIn.REPID)
            sqlValues.Append("@REPID,")

            sql.Append("[TYPE],")
            ' The parameter name need not match the column name, only its placeholder in
            ' sqlValues. TYPE is bracketed in the column list, but its parameter is @cTYPE.
            parameters(1) = Dac.Parameter("@cTYPE", tbIn.TYPE)
            sqlValues.Append("@cTYPE,")

            sql.Append("[ASSIGNEDTO],")
            parameters(2) = Dac.Parameter("@ASSIGNEDTO", tbIn.ASSIGNEDTO)
            sqlValues.Append("@ASSIGNEDTO,")

            sql.Append("[NAME],")
            parameters(3) = Dac.Parameter("@NAME", tbIn.NAME)
            sqlValues.Append("@NAME,")

            sql.Append("Title,")
            If tbIn.IsTitleNull Then
                parameters(4) = Dac.Parameter("@Title", DBNull.Value)
            Else
                parameters(4) = Dac.Parameter("@Title", tbIn.Title)
            End If
            sqlValues.Append("@Title,")


            sql.Append("Forename,")
            parameters(5) = Dac.Parameter("@Forename", tbIn.Forename)
            sqlValues.Append("@Forename,")

            sql.Append("Surname,")
            parameters(6) = Dac.Parameter("@Surname", tbIn.Surname)
            sqlValues.Append("@Surname,")

            sql.Append("DateofBirth,")
            If tbIn.IsDateofBirthNull Then
                parameters(7) = Dac.Parameter("@DateofBirth", DBNull.Value)
            Else
                parameters(7) = Dac.Parameter("@DateofBirth", tbIn.DateofBirth)
            End If
            sqlValues.Append("@DateofBirth,")

            sql.Append("Nationality,")
            parameters(8) = Dac.Parameter("@Nationality", tbIn.Nationality)
            sqlValues.Append("@Nationality,")

            sql.Append("NINO,")
            parameters(9) = Dac.Parameter("@NINO", tbIn.NINO)
            sqlValues.Append("@NINO,")

            sql.Append("Occupation,")
            parameters(10) = Dac.Parameter("@Occupation", tbIn.Occupation)
            sqlValues.Append("@Occupation,")

            sql.Append("VisibleToClientManager,")
            parameters(11) = Dac.Parameter("@VisibleToClientManager", tbIn.VisibleToClientManager)
            sqlValues.Append("@VisibleToClientManager,")

            sql.Append("PrevName_Title,")
            parameters(12) = Dac.Parameter("@PrevName_Title", tbIn.PrevName_Title)
            sqlValues.Append("@PrevName_Title,")

            sql.Append("PrevName_Forenames,")
            parameters(13) = Dac.Parameter("@PrevName_Forenames", tbIn.PrevName_Forenames)
            sqlValues.Append("@PrevName_Forenames,")

            sql.Append("PrevName_Surname,")
            parameters(14) = Dac.Parameter("@PrevName_Surname", tbIn.PrevName_Surname)
            sqlValues.Append("@PrevName_Surname,")

            sql.Append("CLIENTID,")
            parameters(15) = Dac.Parameter("@CLIENTID", tbIn.CLIENTID)
            sqlValues.Append("@CLIENTID,")

            sql.Append("Auth1_Text,")
            parameters(16) = Dac.Parameter("@Auth1_Text", tbIn.Auth1_Text)
            sqlValues.Append("@Auth1_Text,")

            sql.Append("Auth2_Text,")
            parameters(17) = Dac.Parameter("@Auth2_Text", tbIn.Auth2_Text)
            sqlValues.Append("@Auth2_Text,")

            sql.Append("Auth3_Text,")
            parameters(18) = Dac.Parameter("@Auth3_Text", tbIn.Auth3_Text)
            sqlValues.Append("@Auth3_Text,")

            sql.Append("Auth1_Value,")
            parameters(19) = Dac.Parameter("@Auth1_Value", tbIn.Auth1_Value)
            sqlValues.Append("@Auth1_Value,")

            sql.Append("Auth2_Value,")
            parameters(20) = Dac.Parameter("@Auth2_Value", tbIn.Auth2_Value)
            sqlValues.Append("@Auth2_Value,")

            sql.Append("Auth3_Value,")
            parameters(21) = Dac.Parameter("@Auth3_Value", tbIn.Auth3_Value)
            sqlValues.Append("@Auth3_Value,")

            sql.Append("STATUS,")
            parameters(22) = Dac.Parameter("@STATUS", tbIn.STATUS)
            sqlValues.Append("@STATUS,")

            sql.Append("GENDER,")
            If tbIn.IsGenderNull Then
                parameters(23) = Dac.Parameter("@GENDER", DBNull.Value)
            Else
                parameters(23) = Dac.Parameter("@GENDER", tbIn.Gender)
            End If
            sqlValues.Append("@GENDER,")

            sql.Append("UTYPE,")
            parameters(24) = Dac.Parameter("@UTYPE", tbIn.UTYPE)
            sqlValues.Append("@UTYPE,")

            sql.Append("TaxDistrict,")
            ' The parameter is bound by its placeholder name @TaxDist, not by the column name
            ' TaxDistrict. The same applies to @EmployerRef, @PAYEDist and @Descript below.
            parameters(25) = Dac.Parameter("@TaxDist", tbIn.TaxDistrict)
            sqlValues.Append("@TaxDist,")

            sql.Append("EmployerReference,")
            parameters(26) = Dac.Parameter("@EmployerRef", tbIn.EmployerReference)
            sqlValues.Append("@EmployerRef,")

            sql.Append("PAYERef,")
            parameters(27) = Dac.Parameter("@PAYERef", tbIn.PAYERef)
            sqlValues.Append("@PAYERef,")

            sql.Append("PAYEDistrict,")
            parameters(28) = Dac.Parameter("@PAYEDist", tbIn.PAYEDistrict)
            sqlValues.Append("@PAYEDist,")

            sql.Append("UTR,")
            parameters(29) = Dac.Parameter("@UTR", tbIn.UTR)
            sqlValues.Append("@UTR,")

            sql.Append("WEB,")
            parameters(30) = Dac.Parameter("@WEB", tbIn.WEB)
            sqlValues.Append("@WEB,")

            sql.Append("VATNo,")
            If tbIn.IsVATNoNull Then
                parameters(31) = Dac.Parameter("@VATNO", DBNull.Value)
            Else
                parameters(31) = Dac.Parameter("@VATNO", tbIn.VATNo)
            End If
            sqlValues.Append("@VATNO,")

            sql.Append("BName,")
            If tbIn.IsBNAMENull Then
                parameters(32) = Dac.Parameter("@BNAME", DBNull.Value)
            Else
                parameters(32) = Dac.Parameter("@BNAME", tbIn.BNAME)
            End If
            sqlValues.Append("@BNAME,")

            sql.Append("Contact,")
            If tbIn.IsCONTACTNull Then
                parameters(33) = Dac.Parameter("@CONTACT", DBNull.Value)
            Else
                parameters(33) = Dac.Parameter("@CONTACT", tbIn.CONTACT)
            End If
            sqlValues.Append("@CONTACT,")

            sql.Append("Phone,")
            If tbIn.IsPHONENull Then
                parameters(34) = Dac.Parameter("@PHONE", DBNull.Value)
            Else
                parameters(34) = Dac.Parameter("@PHONE", tbIn.PHONE)
            End If
            sqlValues.Append("@PHONE,")

            sql.Append("Fax,")
            If tbIn.IsFAXNull Then
                parameters(35) = Dac.Parameter("@FAX", DBNull.Value)
            Else
                parameters(35) = Dac.Parameter("@FAX", tbIn.FAX)
            End If
            sqlValues.Append("@FAX,")

            sql.Append("Email,")
            If tbIn.IsEMAILNull Then
                parameters(36) = Dac.Parameter("@EMAIL", DBNull.Value)
            Else
                parameters(36) = Dac.Parameter("@EMAIL", tbIn.EMAIL)
            End If
            sqlValues.Append("@EMAIL,")

            sql.Append("Mobile,")
            If tbIn.IsMOBILENull Then
                parameters(37) = Dac.Parameter("@MOBILE", DBNull.Value)
            Else
                parameters(37) = Dac.Parameter("@MOBILE", tbIn.MOBILE)
            End If
            sqlValues.Append("@MOBILE,")

            sql.Append("[Description],")
            If tbIn.IsDESCRIPTIONNull Then
                parameters(38) = Dac.Parameter("@Descript", DBNull.Value)
            Else
                parameters(38) = Dac.Parameter("@Descript", tbIn.DESCRIPTION)
            End If
            sqlValues.Append("@Descript,")

            ' Next 3 fields added for Openspace upgrade.
            sql.Append("[OpenspaceUsername], ")
            If tbIn.IsOpenspaceUsernameNull Then
                parameters(39) = Dac.Parameter("@OSUser", DBNull.Value)
            Else
                parameters(39) = Dac.Parameter("@OSUser", tbIn.OpenspaceUsername)
            End If
            sqlValues.Append("@OSUSer, ")

            sql.Append("[ClientConsentGiven],")
            If tbIn.IsClientConsentGivenNull Then
                parameters(40) = Dac.Parameter("@CCG", DBNull.Value)
            Else
                parameters(40) = Dac.Parameter("@CCG", tbIn.ClientConsentGiven)
            End If
            sqlValues.Append("@CCG, ")

            ' The last column and its placeholder at 263 carry no trailing comma, so the lists
            ' close cleanly. The result has the shape "Insert into ClientStore
            ' (REPID,[TYPE],…,[ClientCompanyGUID] ) VALUES (@REPID,@cTYPE,…,@OGUID )". Any new
            ' column added after this one must put a comma here.
            sql.Append("[ClientCompanyGUID] ")
            If tbIn.IsClientCompanyGUIDNull Then
                parameters(41) = Dac.Parameter("@OGUID", DBNull.Value)
            Else
                parameters(41) = Dac.Parameter("@OGUID", tbIn.ClientCompanyGUID)
            End If
            sqlValues.Append("@OGUID ")


            sql.Append(")")
            sql.Append(" VALUES ")
            sqlValues.Append(")")

            ' The placeholder list is appended after " VALUES ", so it must be complete before
            ' this point.
            sql.Append(sqlValues.ToString)

            ' The result is assigned to the function name, and that value is returned at 279.
            InsertIndividual = Dac.ExecNonQueryParam(sql.ToString, parameters)

        Catch ex As Exception
            Throw ex
        End Try


        Return InsertIndividual

    End Function

    ''' <summary>
    ''' Looks for other clients with the same RegisteredNo, excluding LcurrentReno so a client does
    ''' not clash with itself. Returns True when there are none. When there are clashes it returns
    ''' False, and IsArchived is True only if every clashing row has Status "archived". For example,
    ''' statuses Archived and archived give l = 2 and IsArchived True, while Archived and Active
    ''' give False.
    ''' </summary>
    Public Function IsRegNoUnique(ByVal RegNoIn As String, ByVal LcurrentReno As Long, ByRef IsArchived As Boolean) As Boolean

        IsRegNoUnique = True

        Dim sql As String
        Dim dt As DataTable

        Dim parameters(1) As System.Data.Common.DbParameter
        Dim l As Long = 0

        sql = "SELECT [Refno], [Status] FROM [CLIENTSTORE] WHERE [RegisteredNo] = @REGNO AND [Refno] <> @RefNo"
        parameters(0) = Dac.Parameter("@REGNO", RegNoIn)
        parameters(1) = Dac.Parameter("@RefNo", LcurrentReno)

        ' IsArchived is cleared before the query, so it is False when nothing matches or the query
        ' throws.
        IsArchived = False

        Try
            dt = Dac.ExecuteDataTable(sql, parameters)
            ' A Nothing result or zero rows leaves the result True.
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                ' we must count the archived rows....
                For Each row As DataRow In dt.Rows
                    ' The comparison ignores case, and a null Status becomes "" so it counts as
                    ' not archived. One non-archived row resets l to 0 and stops the loop, so row
                    ' order does not change the outcome.
                    If NzString(row.Item("Status"), "").ToLower <> "archived" Then
                        l = 0
                        Exit For
                    Else
                        l += 1
                    End If
                Next
                IsRegNoUnique = False
                IsArchived = (l > 0)
            End If
        Catch ex As SqlException
            ' Only SqlException is handled here. It is rethrown after the flag is set, so the
            ' caller receives the exception rather than a return value.
            IsRegNoUnique = False
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Same logic as IsRegNoUnique, but it matches on Name, and any exception type is caught and
    ''' rethrown.
    ''' </summary>
    Public Function IsCompanyNameUnique(ByVal NameIn As String, ByVal lRefno As Long, ByRef IsArchived As Boolean) As Boolean

        IsCompanyNameUnique = True

        Dim sql As String
        Dim dt As DataTable

        Dim parameters(1) As System.Data.Common.DbParameter
        Dim l As Long = 0

        sql = "SELECT [Refno], [Status] FROM [CLIENTSTORE] WHERE [Name] = @NAME and Refno <> @RefNo"
        parameters(0) = Dac.Parameter("@NAME", NameIn)
        parameters(1) = Dac.Parameter("@RefNo", lRefno)

        IsArchived = False

        Try
            dt = Dac.ExecuteDataTable(sql, parameters)
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                ' we must count the archived rows....
                For Each row As DataRow In dt.Rows
                    If NzString(row.Item("Status"), "").ToLower <> "archived" Then
                        l = 0
                        Exit For
                    Else
                        l += 1
                    End If
                Next
                IsCompanyNameUnique = False
                IsArchived = (l > 0)
            End If
        Catch ex As Exception
            IsCompanyNameUnique = False
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Returns True when the client RefNoIn has a nonzero MemberOfPROOF. The filter is set on the
    ''' shared Adapter before GetData, which fills the typed table with only the matching rows.
    ''' </summary>
    Public Function IsInPROOFScheme(ByVal RefNoIn As Integer) As Boolean
        Dim sbWhereClause As New StringBuilder
        Dim dtresultsTable As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable

        ' RefNoIn is an Integer, so it is formatted into the filter text as plain digits. For
        ' example, 42 gives "Refno = 42 AND MemberOfPROOF <> 0 ".
        sbWhereClause.AppendFormat("Refno = {0} AND MemberOfPROOF <> 0 ", RefNoIn)
        Me.Adapter.SetWhereClause(sbWhereClause.ToString)

        Try
            'refil datatable with data
            dtresultsTable = Me.Adapter.GetData()

        Catch ex As Exception
            Throw ex
        Finally
            ' The Adapter is disposed in Finally, so this happens whether GetData succeeds or
            ' throws.
            Me.Adapter.Dispose()
        End Try

        ' This point is reached only when GetData did not throw, so dtresultsTable has been
        ' assigned. One or more rows means the client is a member.
        If dtresultsTable.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

#Region " Search "

    ''' <summary>
    ''' Returns one client's name and registered-office change details together with the filing
    ''' flags and dates from ClientCompanyFields. Both joins are LEFT joins, so the client row still
    ''' comes back when it has no Contact or ClientCompanyFields row, and the columns from the
    ''' missing table are then DBNull. If several Contact rows share the clientno, one result row is
    ''' returned for each.
    ''' </summary>
    Public Function GetChangeActionsForCompanyOnly(ByVal lRefno As Long) As DataTable

        Dim sql As New StringBuilder
        Dim result As DataTable

        sql.Append("SELECT cs.refno, cs.name, cs.coname_cosec_change, prevname_surname, co.regadd_cosec_change, ")
        sql.Append("co.regadd1_cosec, co.regadd2_cosec, co.regadd3_cosec, co.regadd4_cosec, co.regpcode_cosec, ")

        sql.Append("ccf.coname_filed, ccf.coname_datefiled, ccf.regoffice_address_filed, ccf.regoffice_address_datefiled, ")
        sql.Append("ccf.annual_return_datachanged, ccf.annual_return_filed, ccf.annual_return_datefiled, ")
        sql.Append("ccf.accounts_refdate_datachanged, ccf.accounts_refdate_filed, ccf.accounts_refdate_datefiled, ")
        sql.Append("ccf.pscevent_datachanged, ccf.pscevent_filed, ccf.pscevent_datefiled ")
        sql.Append("FROM (CLIENTSTORE cs LEFT JOIN Contact co ON cs.refno = co.clientno) ")
        sql.Append("LEFT JOIN ClientCompanyFields ccf ON cs.refno = ccf.clientrefno ")

        ' lRefno is a Long, so it is embedded in the query text as digits.
        sql.AppendFormat("WHERE cs.refno = {0}", lRefno)

        Dim sSQL As String = sql.ToString

        Try

            ' On a SqlException the message is shown to the user first, then the exception is
            ' rethrown, so the caller still has to handle it.
            result = Dac.ExecDataTable(sSQL)

        Catch ex As SqlException
            ' After the message is shown, the exception is passed on to the caller.
            MsgBox(ex.Message)
            Throw
        End Try

        Return result

    End Function



    ''' <summary>
    ''' Returns the seven GUID columns for one refno as a DataTable. The Long lRef is concatenated
    ''' into the query text.
    ''' </summary>
    Public Function getClientGUIDValues(ByVal lRef As Long) As DataTable

        Dim dt As DataTable

        Dim sql As String = "SELECT GUIDTAX, GUIDAP, GUIDP11D, GUIDCT, GUIDPAY, GUIDTRUSTS, GUIDAccountsPlus From Clientstore WHERE refno = " & lRef

        Try

            dt = Dac.ExecDataTable(sql)

        Catch ex As SqlException
            ' On a SqlException, the message is shown and the exception is passed on.
            MsgBox(ex.Message)
            Throw
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' With bRow True, this returns the raw first row from ExecuteFirstDataRow. With bRow False, it
    ''' returns a clsOTHERGUIDs object. The return type is Object, so callers must cast according to
    ''' the flag they passed.
    ''' </summary>
    Public Function getClientGUIDValues(ByVal lRefno As Long, ByVal bRow As Boolean) As Object

        Dim row As DataRow
        Dim gg As New clsOTHERGUIDs

        row = Dac.ExecuteFirstDataRow("SELECT GUIDTAX, GUIDAP, GUIDP11D, GUIDCT, GUIDPAY, GUIDTRUSTS, GUIDAccountsPlus From Clientstore WHERE refno = " & lRefno, Nothing)

        If bRow = False Then
            ' When there is no row, every GUID property is set to "N/A". Within a row, each null
            ' column is also mapped to "N/A" by NzString.
            If Not row Is Nothing Then
                gg.TAX = NzString(row.Item("GUIDTAX"), "N/A")
                gg.AP = NzString(row.Item("GUIDAP"), "N/A")
                gg.P11D = NzString(row.Item("GUIDP11D"), "N/A")
                gg.CT = NzString(row.Item("GUIDCT"), "N/A")
                ' "GUIDPay" differs in case from the selected GUIDPAY. The lookup still works
                ' because DataRow column lookup by name falls back to a case-insensitive match
                ' when there is no exact match.
                gg.Pay = NzString(row.Item("GUIDPay"), "N/A")
                gg.Trusts = NzString(row.Item("GUIDTRUSTS"), "N/A")
                gg.AccountsPlus = NzString(row.Item("GUIDAccountsPlus"), "N/A")
            Else
                gg.TAX = "N/A"
                gg.AP = "N/A"
                gg.P11D = "N/A"
                gg.CT = "N/A"
                gg.Pay = "N/A"
                gg.Trusts = "N/A"
                gg.AccountsPlus = "N/A"
            End If
            getClientGUIDValues = gg
        Else
            getClientGUIDValues = row
        End If

    End Function

    ''' <summary>
    ''' Finds a client whose GUID columns or REPID equal AnyGUID, and returns its seven GUIDs, with
    ''' "N/A" for null columns or for every property when nothing matches. There is no ORDER BY, so
    ''' if several rows match, the row returned is not fixed.
    ''' </summary>
    Public Function getClientGUIDValues(ByVal AnyGUID As String) As clsOTHERGUIDs

        Dim row As DataRow

        Dim sql As String = "SELECT GUIDTAX, GUIDAP, GUIDP11D, GUIDCT, GUIDPAY, GUIDTRUSTS, GUIDAccountsPlus From Clientstore WHERE GUIDTAX = @G1 OR GUIDAP = @G2 OR GUIDP11D = @G3 OR GUIDCT = @G4 OR GUIDPAY = @G5 OR GUIDTRUSTS = @G6 OR GUIDAccountsPlus = @G7 OR REPID = @G8"

        Dim parameters(7) As System.Data.Common.DbParameter
        Dim l As Long = 0

        ' Binds the same value eight times as @G1 to @G8, which matches the eight placeholders in
        ' sql and the array bound of 7. For example, l = 0 gives "@G1" and l = 7 gives "@G8".
        Do While l <= 7
            parameters(l) = Dac.Parameter("@G" & (l + 1).ToString, AnyGUID)
            l += 1
        Loop

        row = Dac.ExecuteFirstDataRow(sql, parameters)

        Dim gg As New clsOTHERGUIDs

        ' This uses the same null-to-"N/A" mapping as the refno overload. The caller always gets
        ' an object, never Nothing.
        If Not row Is Nothing Then

            gg.TAX = NzString(row.Item("GUIDTAX"), "N/A")
            gg.AP = NzString(row.Item("GUIDAP"), "N/A")
            gg.P11D = NzString(row.Item("GUIDP11D"), "N/A")
            gg.CT = NzString(row.Item("GUIDCT"), "N/A")
            gg.Pay = NzString(row.Item("GUIDPay"), "N/A")
            gg.Trusts = NzString(row.Item("GUIDTRUSTS"), "N/A")
            gg.AccountsPlus = NzString(row.Item("GUIDAccountsPlus"), "N/A")

        Else

            gg.TAX = "N/A"
            gg.AP = "N/A"
            gg.P11D = "N/A"
            gg.CT = "N/A"
            gg.Pay = "N/A"
            gg.Trusts = "N/A"
            gg.AccountsPlus = "N/A"

        End If

        getClientGUIDValues = gg

    End Function

#End Region

#End Region

End Class
