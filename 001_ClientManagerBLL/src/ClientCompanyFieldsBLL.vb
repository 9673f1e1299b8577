' Reads and writes rows of the ClientCompanyFields table, keyed mostly by client reference number,
' along two routes: a generated typed table adapter held in one lazily created field, and the Dac
' helper, which runs SQL text built here with positional parameter arrays. The fill, get-all,
' get-by and delete methods all share that one adapter, and several of them dispose it in a
' Finally block after use. Insert and Update build their column text and parameter array in step,
' binding DBNull.Value for every column the typed row reports as null. A separate pair of methods
' records and checks the day of the last download in the CH_LastDownloadDate column for a client.
Imports ClientManager_DAL
Imports ClientManager_DAL.ds_ClientManagerTableAdapters
Imports ClientManager_DAL.ds_ClientManager
Imports DAC_DAL
Public Class ClientCompanyFieldsBLL

    ''' <summary>
    ''' Backing fields and properties for one record's values; each is a plain get and set with no
    ''' checks, so a Date left unset holds Date.MinValue rather than a null, and an unset String
    ''' holds Nothing.
    ''' </summary>
    Private _ClientCompanyFieldID As Int32
    Public Property ClientCompanyFieldID() As Int32
        Get
            Return Me._ClientCompanyFieldID
        End Get
        Set(ByVal value As Int32)
            Me._ClientCompanyFieldID = value
        End Set
    End Property

    Private _ClientRefno As Int32
    Public Property ClientRefno() As Int32
        Get
            Return Me._ClientRefno
        End Get
        Set(ByVal value As Int32)
            Me._ClientRefno = value
        End Set
    End Property

    Private _IncorporationDate As Date
    Public Property IncorporationDate() As Date
        Get
            Return Me._IncorporationDate
        End Get
        Set(ByVal value As Date)
            Me._IncorporationDate = value
        End Set
    End Property

    Private _StartedTradingDate As Date
    Public Property StartedTradingDate() As Date
        Get
            Return Me._StartedTradingDate
        End Get
        Set(ByVal value As Date)
            Me._StartedTradingDate = value
        End Set
    End Property

    Private _CessationDate As Date
    Public Property CessationDate() As Date
        Get
            Return Me._CessationDate
        End Get
        Set(ByVal value As Date)
            Me._CessationDate = value
        End Set
    End Property

    Private _TaxRef As String
    Public Property TaxRef() As String
        Get
            Return Me._TaxRef
        End Get
        Set(ByVal value As String)
            Me._TaxRef = value
        End Set
    End Property

    Private _AccountsOfficeRef As String
    Public Property AccountsOfficeRef() As String
        Get
            Return Me._AccountsOfficeRef
        End Get
        Set(ByVal value As String)
            Me._AccountsOfficeRef = value
        End Set
    End Property

    Private _PAYERef As String
    Public Property PAYERef() As String
        Get
            Return Me._PAYERef
        End Get
        Set(ByVal value As String)
            Me._PAYERef = value
        End Set
    End Property

    Private _PAYEDistrict As String
    Public Property PAYEDistrict() As String
        Get
            Return Me._PAYEDistrict
        End Get
        Set(ByVal value As String)
            Me._PAYEDistrict = value
        End Set
    End Property

    Private _YearEnd As Date
    Public Property YearEnd() As Date
        Get
            Return Me._YearEnd
        End Get
        Set(ByVal value As Date)
            Me._YearEnd = value
        End Set
    End Property

    Private _AuthenticationCode As String
    Public Property AuthenticationCode() As String
        Get
            Return Me._AuthenticationCode
        End Get
        Set(ByVal value As String)
            Me._AuthenticationCode = value
        End Set
    End Property

    Private _DateOfDeath As Date
    Public Property DateOfDeath() As Date
        Get
            Return Me._DateOfDeath
        End Get
        Set(ByVal value As Date)
            Me._DateOfDeath = value
        End Set
    End Property

    Private _EmployerRef As String
    Public Property EmployerRef() As String
        Get
            Return Me._EmployerRef
        End Get
        Set(ByVal value As String)
            Me._EmployerRef = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the query by appending the integer's text, so ClientRefNo 42 gives "Select * From
    ''' ClientCompanyFields where ClientRefNo = 42". It runs through Dac.ExecuteDataTable rather
    ''' than the typed adapter, so the result is an untyped DataTable with every column of the
    ''' table.
    ''' </summary>
    Public Function bo_GetClientCompanyFields_ByClientRefNO(ByVal ClientRefNo As Int32) As DataTable
        Dim sBuilder As New System.Text.StringBuilder()
        sBuilder.Append("Select * From ClientCompanyFields where ClientRefNo = ")
        sBuilder.Append(ClientRefNo.ToString)

        Return DAC_DAL.Dac.ExecuteDataTable(sBuilder.ToString())
    End Function

    ''' <summary>
    ''' One adapter per instance, created on first use by the Adapter property and shared by every
    ''' adapter-based method below; disposing it does not set this field back to Nothing, so later
    ''' calls get the same instance again.
    ''' </summary>
    Private _ClientCompanyFieldsAdapter As ClientCompanyFieldsTableAdapter = Nothing
    ''' <summary>
    ''' Both branches return the field; the first access creates the adapter and every later access
    ''' reuses it.
    ''' </summary>
    Private ReadOnly Property Adapter() As ClientCompanyFieldsTableAdapter
        Get
            If _ClientCompanyFieldsAdapter Is Nothing Then
                _ClientCompanyFieldsAdapter = New ClientCompanyFieldsTableAdapter()
                Return _ClientCompanyFieldsAdapter
            End If
            Return _ClientCompanyFieldsAdapter
        End Get
    End Property

    ''' <summary>
    ''' Fills the caller's table in place through the shared adapter. A normal completion returns
    ''' False; on failure bError is set but the exception is rethrown, so the caller sees the
    ''' exception instead of a True result. The Finally block disposes the adapter after every call,
    ''' whether or not the fill succeeded.
    ''' </summary>
    Public Function Fill_All(ByVal DatasetTableIn As ds_ClientManager.ClientCompanyFieldsDataTable) As Boolean
        Dim bError As Boolean = False
        Try
            Me.Adapter.Fill(DatasetTableIn)
        Catch exp As Exception
            bError = True
            Throw (exp)
        Finally
            Me.Adapter.Dispose()
        End Try
        Return bError
    End Function

    ''' <summary>
    ''' Runs the adapter's GetData and returns whatever table it produces; unlike the GetBy methods
    ''' it sets no where clause here and does not dispose the adapter.
    ''' </summary>
    Public Function Get_All() As ds_ClientManager.ClientCompanyFieldsDataTable
        Return Me.Adapter.GetData()
    End Function

    ''' <summary>
    ''' Same call as Get_All, reached without the Me qualifier; the two methods return the same kind
    ''' of result.
    ''' </summary>
    Public Function GetAllClientCompanyFields() As ds_ClientManager.ClientCompanyFieldsDataTable
        Return Adapter.GetData()
    End Function

    ''' <summary>
    ''' Formats the filter from the ID, so 7 becomes "ClientCompanyFieldID = 7", and hands it to
    ''' SetWhereClause on the shared adapter before GetData. The Finally block disposes the adapter
    ''' whether GetData returns or throws.
    ''' </summary>
    Public Function GetBy_ClientCompanyFieldsID(ByVal ClientCompanyFieldsID As Integer) As ds_ClientManager.ClientCompanyFieldsDataTable
        Dim whereClause As New System.Text.StringBuilder
        whereClause.AppendFormat("ClientCompanyFieldID = {0}", ClientCompanyFieldsID)
        Me.Adapter.SetWhereClause(whereClause.ToString())

        Try
            Return Adapter.GetData()
        Catch exp As Exception
            Throw (exp)
        Finally
            Adapter.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Answers whether the stored CH_LastDownloadDate for this client equals today's date. The
    ''' value is compared with Now.Date, which is midnight of today, so a date written by
    ''' UpdateDownloadDateForToday (no time part) matches, while a stored value carrying a time of
    ''' day would not.
    ''' </summary>
    Public Function HasDownloadBeenDoneToday(ByVal lRefNo As Integer) As Boolean
        Dim retval As Boolean = False
        Try
            Dim dt As DataTable = Dac.ExecDataReader("SELECT CH_LastDownloadDate FROM ClientCompanyFields WHERE clientrefno = " & lRefNo.ToString, False)
            ' AndAlso short-circuits, so the first row is read only after Nothing and an empty
            ' result are ruled out; IsDate is False for DBNull, so a client with no recorded
            ' download returns False. When several rows share the client ref, only the first row
            ' is checked.
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 AndAlso IsDate(dt(0)("CH_LastDownloadDate")) Then
                If dt(0)("CH_LastDownloadDate") = Now.Date Then retval = True
            End If
            Return retval
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' Writes today's date with no time part as a #-delimited literal whose day, month and year
    ''' order comes from the "MM/dd/yyyy" pattern; every row with this clientrefno gets the same
    ''' value. HasDownloadBeenDoneToday is the reader of this column.
    ''' </summary>
    Public Sub UpdateDownloadDateForToday(ByVal lrefno As Integer)
        Dim sSQL As String = "UPDATE clientcompanyFields SET CH_LastDownloadDate = #" & Format(Now.Date, "MM/dd/yyyy") & "# WHERE clientrefno = " & lrefno.ToString
        Try
            Dac.ExecNonQuery(sSQL)
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Function GetBy_ClientRefNO(ByVal ClientRefNO As Integer) As ds_ClientManager.ClientCompanyFieldsDataTable
        Dim whereClause As New System.Text.StringBuilder
        whereClause.AppendFormat("ClientRefNO = {0}", ClientRefNO)
        Me.Adapter.SetWhereClause(whereClause.ToString())

        Try
            Return Adapter.GetData()
        Catch exp As Exception
            Throw (exp)
        Finally
            Adapter.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Delegates to Insert; because tbIn is typed as ClientCompanyFieldsRow, overload resolution
    ''' picks the typed-row Insert over the DataRow one. AcceptChanges runs only after a successful
    ''' insert, marking the row unchanged so a later adapter update will not insert it again; if
    ''' Insert throws, the row keeps its pending state.
    ''' </summary>
    Public Function Add(ByVal tbIn As ds_ClientManager.ClientCompanyFieldsRow) As Integer
        Dim iRetval As Integer = 0
        Try
            iRetval = Insert(tbIn)
            tbIn.AcceptChanges()
        Catch exp As Exception
            Throw (exp)
        End Try
        Return iRetval
    End Function

    ''' <summary>
    ''' Used only for its schema: the query filters on ClientCompanyFieldID = -1 so that
    ''' Insert(DataRow) can read each column's DefaultValue. With no return type declared, the
    ''' function returns Object, which is why Insert casts the result with CType.
    ''' </summary>
    Private Function GetCCF_DBFieldDefaults()
        Dim dtCords As DataTable
        Dim sSQL As String = "SELECT * FROM [ClientCompanyFields] WHERE [ClientCompanyFieldID] = -1"

        Try
            'Return from SQL: 
            dtCords = Dac.ExecDataTable(sSQL)

        Catch ex As Exception
            ' On any query failure the method returns Nothing. Insert(DataRow) reads
            ' dtCords.Columns only when the row lacks ClientNo or YearEnd, so the defaults table
            ' matters only in those branches.
            dtCords = Nothing
        End Try
        Return dtCords


    End Function

    Public Function Insert(ByVal drRow As DataRow) As Int32

        ' In VB, params(1) declares an upper bound of 1, which gives two slots, one for each
        ' column below; slot k must hold the parameter for the k-th placeholder in sFields.
        Dim params(1) As System.Data.Common.DbParameter    '' Make this equal to the number of fields you are updating below !!
        Dim sSQL As New System.Text.StringBuilder
        Dim sFields As New System.Text.StringBuilder
        ' The defaults table is fetched before the Try on every call, even when the row supplies
        ' both values.
        Dim dtCords As DataTable = CType(GetCCF_DBFieldDefaults(), DataTable)

        Try

            sSQL.Append("INSERT INTO [ClientCompanyFields](")

            sSQL.Append("[ClientRefNo], ")
            ' The value for the ClientRefNo column is read from a column named ClientNo, not
            ' ClientRefNo; a row without ClientNo falls through to the schema default.
            If (drRow.Table.Columns.Contains("ClientNo")) Then
                params(0) = Dac.Parameter("@CNO", ClientManager_BLL.GlobalFunctions.NzString(drRow("ClientNo"), ""))
            Else
                ' Nothing and DBNull are both treated as "no default", and either one binds
                ' DBNull.Value; any other default goes through CInt, so it must convert to an
                ' integer.
                If dtCords.Columns("ClientRefNo").DefaultValue Is Nothing OrElse IsDBNull(dtCords.Columns("ClientRefNo").DefaultValue) Then
                    params(0) = Dac.Parameter("@CNO", System.DBNull.Value)
                Else
                    params(0) = Dac.Parameter("@CNO", CInt(dtCords.Columns("ClientRefNo").DefaultValue))
                End If
            End If
            ' sFields collects the VALUES list in the same order as the column list in sSQL; a
            ' column added to one must be added to the other at the same position.
            sFields.Append("@CNO,")

            sSQL.Append("[YearEnd])")
            ' YearEnd is bound exactly as the row holds it, DBNull included, with no conversion.
            If (drRow.Table.Columns.Contains("YearEnd")) Then
                params(1) = Dac.Parameter("@YEAREND", drRow("YearEnd"))
            Else
                If dtCords.Columns("YearEnd").DefaultValue Is Nothing OrElse IsDBNull(dtCords.Columns("YearEnd").DefaultValue) Then
                    params(1) = Dac.Parameter("@YearEnd", System.DBNull.Value)
                Else
                    ' A non-null schema default must convert with CDate or the insert throws
                    ' before any SQL runs.
                    params(1) = Dac.Parameter("@YearEnd", CDate(dtCords.Columns("YearEnd").DefaultValue))
                End If
            End If
            sFields.Append("@YEAREND)")

            ' The closing parenthesis of the column list was appended with [YearEnd] and that of
            ' the VALUES list with @YEAREND, so this join yields complete SQL.
            sSQL.Append(" VALUES (")
            sSQL.Append(sFields.ToString)

            ' Returns the integer produced by Dac.ExecNonQueryParamnoscalar; exceptions pass to
            ' the caller unchanged through the bare Throw.
            Return Dac.ExecNonQueryParamnoscalar(sSQL.ToString, params)


        Catch ex As Exception
            Throw
        End Try
    End Function


    ''' <summary>
    ''' Inserts a full row from the typed ClientCompanyFieldsRow, 22 columns from ClientRefno to
    ''' TaxRef. sSQL collects the column names and sValues the matching placeholders, and the two
    ''' are joined with " VALUES (" at the end, so the k-th column, the k-th placeholder and
    ''' params(k) must line up.
    ''' </summary>
    Public Function Insert(ByVal tbIn As ds_ClientManager.ClientCompanyFieldsRow) As Int32
        Dim sSQL As New System.Text.StringBuilder
        Dim sValues As New System.Text.StringBuilder
        ' params(21) declares an upper bound of 21, giving 22 slots, indexes 0 to 21, one for each
        ' column appended below.
        Dim params(21) As System.Data.Common.DbParameter    '' Make this equal to the number of fields you are updating below !!
        Dim iRetval As Int32

        sSQL.Append("INSERT INTO ClientCompanyFields (")

        sSQL.Append("ClientRefno,")
        ' ClientRefno is bound without a null check, so the row must carry a value here; every
        ' other column below is tested with its IsXNull method first, because the generated typed
        ' property throws when the column holds DBNull.
        params(0) = Dac.Parameter("@ClientRefno", tbIn.ClientRefno)

        sValues.Append("@ClientRefno,")

        sSQL.Append("IncorporationDate,")
        ' Each nullable column repeats the same three steps: append the column name, bind
        ' DBNull.Value or the typed value under the placeholder's name, then append that
        ' placeholder to sValues.
        If tbIn.IsIncorporationDateNull Then
            params(1) = Dac.Parameter("@IncorporationDate", DBNull.Value)
        Else
            params(1) = Dac.Parameter("@IncorporationDate", tbIn.IncorporationDate)
        End If
        sValues.Append("@IncorporationDate,")

        sSQL.Append("StartedTradingDate,")
        If tbIn.IsStartedTradingDateNull Then
            params(2) = Dac.Parameter("@StartedTradingDate", DBNull.Value)
        Else
            params(2) = Dac.Parameter("@StartedTradingDate", tbIn.StartedTradingDate)
        End If
        sValues.Append("@StartedTradingDate,")

        sSQL.Append("CessationDate,")
        If tbIn.IsCessationDateNull Then
            params(3) = Dac.Parameter("@CessationDate", DBNull.Value)
        Else
            params(3) = Dac.Parameter("@CessationDate", tbIn.CessationDate)
        End If
        sValues.Append("@CessationDate,")

        sSQL.Append("AccountsOfficeRef,")
        If tbIn.IsAccountsOfficeRefNull Then
            params(4) = Dac.Parameter("@AccountsOfficeRef", DBNull.Value)
        Else
            params(4) = Dac.Parameter("@AccountsOfficeRef", tbIn.AccountsOfficeRef)
        End If
        sValues.Append("@AccountsOfficeRef,")

        sSQL.Append("PAYERef,")
        If tbIn.IsPAYERefNull Then
            params(5) = Dac.Parameter("@PAYERef", DBNull.Value)
        Else
            params(5) = Dac.Parameter("@PAYERef", tbIn.PAYERef)
        End If
        sValues.Append("@PAYERef,")

        sSQL.Append("PAYEDistrict,")
        If tbIn.IsPAYEDistrictNull Then
            params(6) = Dac.Parameter("@PAYEDistrict", DBNull.Value)
        Else
            params(6) = Dac.Parameter("@PAYEDistrict", tbIn.PAYEDistrict)
        End If
        sValues.Append("@PAYEDistrict,")

        sSQL.Append("YearEnd,")
        If tbIn.IsYearEndNull Then
            params(7) = Dac.Parameter("@YearEnd", DBNull.Value)
        Else
            params(7) = Dac.Parameter("@YearEnd", tbIn.YearEnd)
        End If
        sValues.Append("@YearEnd,")

        sSQL.Append("AuthenticationCode,")
        If tbIn.IsAuthenticationCodeNull Then
            params(8) = Dac.Parameter("@AuthenticationCode", DBNull.Value)
        Else
            params(8) = Dac.Parameter("@AuthenticationCode", tbIn.AuthenticationCode)
        End If
        sValues.Append("@AuthenticationCode,")

        sSQL.Append("DateOfDeath,")
        If tbIn.IsDateOfDeathNull Then
            params(9) = Dac.Parameter("@DateOfDeath", DBNull.Value)
        Else
            params(9) = Dac.Parameter("@DateOfDeath", tbIn.DateOfDeath)
        End If
        sValues.Append("@DateOfDeath,")

        sSQL.Append("EmployerRef,")
        If tbIn.IsEmployerRefNull Then
            params(10) = Dac.Parameter("@EmployerRef", DBNull.Value)
        Else
            params(10) = Dac.Parameter("@EmployerRef", tbIn.EmployerRef)
        End If
        sValues.Append("@EmployerRef,")

        ' The filed and datefiled columns for company name, registered office, annual return and
        ' accounts reference date follow the same null-or-value pattern; they are bound with
        ' whatever type the typed row exposes.
        sSQL.Append("coname_filed,")
        If tbIn.Isconame_filedNull Then
            params(11) = Dac.Parameter("@coname_filed", DBNull.Value)
        Else
            params(11) = Dac.Parameter("@coname_filed", tbIn.coname_filed)
        End If
        sValues.Append("@coname_filed,")

        sSQL.Append("coname_datefiled,")
        If tbIn.Isconame_datefiledNull Then
            params(12) = Dac.Parameter("@coname_datefiled", DBNull.Value)
        Else
            params(12) = Dac.Parameter("@coname_datefiled", tbIn.coname_datefiled)
        End If
        sValues.Append("@coname_datefiled,")

        sSQL.Append("regoffice_address_filed,")
        If tbIn.Isregoffice_address_filedNull Then
            params(13) = Dac.Parameter("@regoffice_address_filed", DBNull.Value)
        Else
            params(13) = Dac.Parameter("@regoffice_address_filed", tbIn.regoffice_address_filed)
        End If
        sValues.Append("@regoffice_address_filed,")

        sSQL.Append("regoffice_address_datefiled,")
        If tbIn.Isregoffice_address_datefiledNull Then
            params(14) = Dac.Parameter("@regoffice_address_datefiled", DBNull.Value)
        Else
            params(14) = Dac.Parameter("@regoffice_address_datefiled", tbIn.regoffice_address_datefiled)
        End If
        sValues.Append("@regoffice_address_datefiled,")

        sSQL.Append("annual_return_datachanged,")
        If tbIn.Isannual_return_datachangedNull Then
            params(15) = Dac.Parameter("@annual_return_datachanged", DBNull.Value)
        Else
            params(15) = Dac.Parameter("@annual_return_datachanged", tbIn.annual_return_datachanged)
        End If
        sValues.Append("@annual_return_datachanged,")

        sSQL.Append("annual_return_filed,")
        If tbIn.Isannual_return_filedNull Then
            params(16) = Dac.Parameter("@annual_return_filed", DBNull.Value)
        Else
            params(16) = Dac.Parameter("@annual_return_filed", tbIn.annual_return_filed)
        End If
        sValues.Append("@annual_return_filed,")

        sSQL.Append("annual_return_datefiled,")
        If tbIn.Isannual_return_datefiledNull Then
            params(17) = Dac.Parameter("@annual_return_datefiled", DBNull.Value)
        Else
            params(17) = Dac.Parameter("@annual_return_datefiled", tbIn.annual_return_datefiled)
        End If
        sValues.Append("@annual_return_datefiled,")

        sSQL.Append("accounts_refdate_datachanged,")
        If tbIn.Isaccounts_refdate_datachangedNull Then
            params(18) = Dac.Parameter("@accounts_refdate_datachanged", DBNull.Value)
        Else
            params(18) = Dac.Parameter("@accounts_refdate_datachanged", tbIn.accounts_refdate_datachanged)
        End If
        sValues.Append("@accounts_refdate_datachanged,")

        sSQL.Append("accounts_refdate_filed,")
        If tbIn.Isaccounts_refdate_filedNull Then
            params(19) = Dac.Parameter("@accounts_refdate_filed", DBNull.Value)
        Else
            params(19) = Dac.Parameter("@accounts_refdate_filed", tbIn.accounts_refdate_filed)
        End If
        sValues.Append("@accounts_refdate_filed,")

        sSQL.Append("accounts_refdate_datefiled,")
        If tbIn.Isaccounts_refdate_datefiledNull Then
            params(20) = Dac.Parameter("@accounts_refdate_datefiled", DBNull.Value)
        Else
            params(20) = Dac.Parameter("@accounts_refdate_datefiled", tbIn.accounts_refdate_datefiled)
        End If
        sValues.Append("@accounts_refdate_datefiled,")

        ' TaxRef is the last column, so its name and its placeholder carry the closing parenthesis
        ' instead of a comma; a column added after it has to take over that parenthesis.
        sSQL.Append("TaxRef)")
        If tbIn.IsTaxRefNull() Then
            params(21) = Dac.Parameter("@TAXREF", System.DBNull.Value)
        Else
            params(21) = Dac.Parameter("@TAXREF", tbIn.TaxRef)
        End If
        sValues.Append("@TAXREF)")

        sSQL.Append(" VALUES (")
        sSQL.Append(sValues.ToString)

        ' Runs through Dac.ExecNonQueryParam, while Update and the DataRow Insert use
        ' ExecNonQueryParamnoscalar; the returned Int32 is passed back unchanged to the caller and
        ' on through Add.
        iRetval = Dac.ExecNonQueryParam(sSQL.ToString, params)

        Return iRetval
    End Function


    ''' <summary>
    ''' Rewrites 24 columns on every row whose ClientRefno matches the typed row, binding
    ''' DBNull.Value for each column the row reports as null. Unlike Insert, it also writes the
    ''' three pscevent columns and does not set ClientRefno, which appears only in the WHERE clause.
    ''' </summary>
    Public Function Update(ByVal tbIn As ds_ClientManager.ClientCompanyFieldsRow) As Integer
        Dim sSQL As New System.Text.StringBuilder
        Dim iRetval As Int32
        ' params(23) gives 24 slots, indexes 0 to 23, one for each SET item from IncorporationDate
        ' through pscevent_datefiled.
        Dim params(23) As System.Data.Common.DbParameter


        ' Each SET item is built as "Column = " followed by its placeholder and a comma, with
        ' params(k) holding the value for the k-th item.
        sSQL.Append("UPDATE ClientCompanyFields set ")

        sSQL.Append("IncorporationDate = ")
        If tbIn.IsIncorporationDateNull Then
            params(0) = Dac.Parameter("@IncorporationDate", DBNull.Value)
        Else
            params(0) = Dac.Parameter("@IncorporationDate", tbIn.IncorporationDate)
        End If
        sSQL.Append("@IncorporationDate,")


        sSQL.Append("StartedTradingDate = ")
        If tbIn.IsStartedTradingDateNull Then
            params(1) = Dac.Parameter("@StartedTradingDate", DBNull.Value)
        Else
            params(1) = Dac.Parameter("@StartedTradingDate", tbIn.StartedTradingDate)
        End If
        sSQL.Append("@StartedTradingDate,")


        sSQL.Append("CessationDate = ")
        If tbIn.IsCessationDateNull Then
            params(2) = Dac.Parameter("@CessationDate", DBNull.Value)
        Else
            params(2) = Dac.Parameter("@CessationDate", tbIn.CessationDate)
        End If
        sSQL.Append("@CessationDate,")

        sSQL.Append("AccountsOfficeRef = ")
        If tbIn.IsAccountsOfficeRefNull Then
            params(3) = Dac.Parameter("@AccountsOfficeRef", DBNull.Value)
        Else
            params(3) = Dac.Parameter("@AccountsOfficeRef", tbIn.AccountsOfficeRef)
        End If
        sSQL.Append("@AccountsOfficeRef,")

        sSQL.Append("PAYERef = ")
        If tbIn.IsPAYERefNull Then
            params(4) = Dac.Parameter("@PAYERef", DBNull.Value)
        Else
            params(4) = Dac.Parameter("@PAYERef", tbIn.PAYERef)
        End If
        sSQL.Append("@PAYERef,")

        sSQL.Append("PAYEDistrict = ")
        If tbIn.IsPAYEDistrictNull Then
            params(5) = Dac.Parameter("@PAYEDistrict", DBNull.Value)
        Else
            params(5) = Dac.Parameter("@PAYEDistrict", tbIn.PAYEDistrict)
        End If
        sSQL.Append("@PAYEDistrict,")

        sSQL.Append("YearEnd = ")
        If tbIn.IsYearEndNull Then
            params(6) = Dac.Parameter("@YearEnd", DBNull.Value)
        Else
            params(6) = Dac.Parameter("@YearEnd", tbIn.YearEnd)
        End If
        sSQL.Append("@YearEnd,")

        sSQL.Append("AuthenticationCode = ")
        If tbIn.IsAuthenticationCodeNull Then
            params(7) = Dac.Parameter("@AuthenticationCode", DBNull.Value)
        Else
            params(7) = Dac.Parameter("@AuthenticationCode", tbIn.AuthenticationCode)
        End If
        sSQL.Append("@AuthenticationCode,")


        sSQL.Append("DateOfDeath = ")
        If tbIn.IsDateOfDeathNull Then
            params(8) = Dac.Parameter("@DateOfDeath", DBNull.Value)
        Else
            params(8) = Dac.Parameter("@DateOfDeath", tbIn.DateOfDeath)
        End If
        sSQL.Append("@DateOfDeath,")


        sSQL.Append("EmployerRef = ")
        If tbIn.IsEmployerRefNull Then
            params(9) = Dac.Parameter("@EmployerRef", DBNull.Value)
        Else
            params(9) = Dac.Parameter("@EmployerRef", tbIn.EmployerRef)
        End If
        sSQL.Append("@EmployerRef,")

        sSQL.Append("coname_filed = ")
        If tbIn.Isconame_filedNull Then
            params(10) = Dac.Parameter("@coname_filed", DBNull.Value)
        Else
            params(10) = Dac.Parameter("@coname_filed", tbIn.coname_filed)
        End If
        sSQL.Append("@coname_filed,")

        sSQL.Append("coname_datefiled = ")
        If tbIn.Isconame_datefiledNull Then
            params(11) = Dac.Parameter("@coname_datefiled", DBNull.Value)
        Else
            params(11) = Dac.Parameter("@coname_datefiled", tbIn.coname_datefiled)
        End If
        sSQL.Append("@coname_datefiled,")

        sSQL.Append("regoffice_address_filed = ")
        If tbIn.Isregoffice_address_filedNull Then
            params(12) = Dac.Parameter("@regoffice_address_filed", DBNull.Value)
        Else
            params(12) = Dac.Parameter("@regoffice_address_filed", tbIn.regoffice_address_filed)
        End If
        sSQL.Append("@regoffice_address_filed,")

        sSQL.Append("regoffice_address_datefiled = ")
        If tbIn.Isregoffice_address_datefiledNull Then
            params(13) = Dac.Parameter("@regoffice_address_datefiled", DBNull.Value)
        Else
            params(13) = Dac.Parameter("@regoffice_address_datefiled", tbIn.regoffice_address_datefiled)
        End If
        sSQL.Append("@regoffice_address_datefiled,")

        sSQL.Append("annual_return_datachanged = ")
        If tbIn.Isannual_return_datachangedNull Then
            params(14) = Dac.Parameter("@annual_return_datachanged", DBNull.Value)
        Else
            params(14) = Dac.Parameter("@annual_return_datachanged", tbIn.annual_return_datachanged)
        End If
        sSQL.Append("@annual_return_datachanged,")

        sSQL.Append("annual_return_filed = ")
        If tbIn.Isannual_return_filedNull Then
            params(15) = Dac.Parameter("@annual_return_filed", DBNull.Value)
        Else
            params(15) = Dac.Parameter("@annual_return_filed", tbIn.annual_return_filed)
        End If
        sSQL.Append("@annual_return_filed,")

        sSQL.Append("annual_return_datefiled = ")
        If tbIn.Isannual_return_datefiledNull Then
            params(16) = Dac.Parameter("@annual_return_datefiled", DBNull.Value)
        Else
            params(16) = Dac.Parameter("@annual_return_datefiled", tbIn.annual_return_datefiled)
        End If
        sSQL.Append("@annual_return_datefiled,")

        sSQL.Append("accounts_refdate_datachanged = ")
        If tbIn.Isaccounts_refdate_datachangedNull Then
            params(17) = Dac.Parameter("@accounts_refdate_datachanged", DBNull.Value)
        Else
            params(17) = Dac.Parameter("@accounts_refdate_datachanged", tbIn.accounts_refdate_datachanged)
        End If
        sSQL.Append("@accounts_refdate_datachanged,")

        sSQL.Append("accounts_refdate_filed = ")
        If tbIn.Isaccounts_refdate_filedNull Then
            params(18) = Dac.Parameter("@accounts_refdate_filed", DBNull.Value)
        Else
            params(18) = Dac.Parameter("@accounts_refdate_filed", tbIn.accounts_refdate_filed)
        End If
        sSQL.Append("@accounts_refdate_filed,")

        sSQL.Append("accounts_refdate_datefiled = ")
        If tbIn.Isaccounts_refdate_datefiledNull Then
            params(19) = Dac.Parameter("@accounts_refdate_datefiled", DBNull.Value)
        Else
            params(19) = Dac.Parameter("@accounts_refdate_datefiled", tbIn.accounts_refdate_datefiled)
        End If
        sSQL.Append("@accounts_refdate_datefiled, ")

        ' TaxRef is the 21st SET item here, while it is the last column in Insert, so index
        ' positions differ between the two methods.
        sSQL.Append("[TaxRef] = ")
        If (tbIn.IsTaxRefNull()) Then
            params(20) = Dac.Parameter("@TaxRef", System.DBNull.Value)
        Else
            params(20) = Dac.Parameter("@TaxRef", tbIn.TaxRef)
        End If
        sSQL.Append("@TaxRef, ")

        sSQL.Append("[pscevent_datachanged] = ")
        ' For the pscevent columns the placeholder names (@PSCEVENTCHANGE, @PSCEVENTFILED,
        ' @PSCEVENTDATE) differ from the column names; only the placeholder and the name in the
        ' parameter have to agree.
        If tbIn.IsPSCEvent_datachangedNull Then
            params(21) = Dac.Parameter("@PSCEVENTCHANGE", DBNull.Value)
        Else
            params(21) = Dac.Parameter("@PSCEVENTCHANGE", tbIn.PSCEvent_datachanged)
        End If
        sSQL.Append("@PSCEVENTCHANGE,")

        sSQL.Append("[pscevent_filed] = ")
        If tbIn.IsPSCEvent_filedNull Then
            params(22) = Dac.Parameter("@PSCEVENTFILED", DBNull.Value)
        Else
            params(22) = Dac.Parameter("@PSCEVENTFILED", tbIn.PSCEvent_filed)
        End If
        sSQL.Append("@PSCEVENTFILED,")

        sSQL.Append("[pscevent_datefiled] = ")
        If tbIn.IsPSCEvent_datefiledNull Then
            params(23) = Dac.Parameter("@PSCEVENTDATE", DBNull.Value)
        Else
            params(23) = Dac.Parameter("@PSCEVENTDATE", tbIn.PSCEvent_datefiled)
        End If
        ' The last SET item has no trailing comma; a column added after it needs a comma here
        ' first.
        sSQL.Append("@PSCEVENTDATE ")

        ' The client number is written into the text rather than bound, so ClientRefno 42 ends the
        ' SQL with " WHERE (ClientRefno = 42)" and updates every row carrying that number.
        sSQL.AppendFormat(" WHERE (ClientRefno = {0})", tbIn.ClientRefno)

        ' Returns the integer from Dac.ExecNonQueryParamnoscalar; this method has no Try block, so
        ' any exception reaches the caller as raised.
        iRetval = Dac.ExecNonQueryParamnoscalar(sSQL.ToString, params)

        Return iRetval
    End Function

    ''' <summary>
    ''' Marks only the first row of the passed table as deleted and sends the pending changes
    ''' through the shared adapter. An empty table makes tbIn(0) throw, and the general handler
    ''' rethrows it. On a concurrency conflict a message box is shown, 0 is returned and
    ''' AcceptChanges is skipped, so the row stays marked deleted in the table.
    ''' </summary>
    Public Function Delete(ByVal tbIn As ds_ClientManager.ClientCompanyFieldsDataTable) As Integer
        Dim iRetval As Integer = 0
        Try
            tbIn(0).Delete()
            ' GetChanges returns every pending change in the table, so rows already added or
            ' modified there are sent with the delete; the result is the count the adapter
            ' reports.
            iRetval = Adapter.Update(tbIn.GetChanges())
            ' Runs only after a successful update; it drops the deleted row from the table and
            ' clears the pending state of the other rows.
            tbIn.AcceptChanges()
        Catch exp As System.Data.DBConcurrencyException
            MsgBox("Another User is currently updating this record so this update will not be saved." & vbCrLf & vbCrLf & " It is recommended that you close down the current process, investigate the changes made by your co-worker and try again", _
                   MsgBoxStyle.Exclamation, "Concurrency Error")
        Catch exp As Exception
            Throw (exp)
        End Try
        Return iRetval
    End Function


    ''' <summary>
    ''' Releases the cached adapter only if one was ever created; the field keeps the disposed
    ''' instance, so a later call through Adapter gets that same object back.
    ''' </summary>
    Public Sub dispose()
        If _ClientCompanyFieldsAdapter IsNot Nothing Then _ClientCompanyFieldsAdapter.Dispose()
    End Sub

End Class
