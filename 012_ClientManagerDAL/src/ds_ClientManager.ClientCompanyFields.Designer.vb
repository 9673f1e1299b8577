Option Strict Off
Option Explicit On

Partial Public Class ds_ClientManager
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class ClientCompanyFieldsDataTable
        Inherits Global.System.Data.TypedTableBase(Of ClientCompanyFieldsRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ClientCompanyFields"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ClientCompanyFieldIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCompanyFieldID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ClientRefnoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientRefno
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property IncorporationDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIncorporationDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property StartedTradingDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStartedTradingDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CessationDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCessationDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TaxRefColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTaxRef
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AccountsOfficeRefColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountsOfficeRef
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PAYERefColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPAYERef
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PAYEDistrictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPAYEDistrict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property YearEndColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnYearEnd
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AuthenticationCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuthenticationCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DateOfDeathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateOfDeath
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property EmployerRefColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmployerRef
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property coname_filedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnconame_filed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property coname_datefiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnconame_datefiled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property regoffice_address_filedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnregoffice_address_filed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property regoffice_address_datefiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnregoffice_address_datefiled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property annual_return_datachangedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnannual_return_datachanged
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property annual_return_filedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnannual_return_filed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property annual_return_datefiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnannual_return_datefiled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property accounts_refdate_datachangedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnaccounts_refdate_datachanged
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property accounts_refdate_filedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnaccounts_refdate_filed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property accounts_refdate_datefiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnaccounts_refdate_datefiled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PSCEvent_datachangedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPSCEvent_datachanged
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PSCEvent_datefiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPSCEvent_datefiled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PSCEvent_filedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPSCEvent_filed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ClientCompanyFieldsRow
            Get
                Return CType(Me.Rows(index),ClientCompanyFieldsRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddClientCompanyFieldsRow(ByVal row As ClientCompanyFieldsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddClientCompanyFieldsRow( _
                    ByVal ClientRefno As Integer,  _
                    ByVal IncorporationDate As Date,  _
                    ByVal StartedTradingDate As Date,  _
                    ByVal CessationDate As Date,  _
                    ByVal TaxRef As String,  _
                    ByVal AccountsOfficeRef As String,  _
                    ByVal PAYERef As String,  _
                    ByVal PAYEDistrict As String,  _
                    ByVal YearEnd As Date,  _
                    ByVal AuthenticationCode As String,  _
                    ByVal DateOfDeath As Date,  _
                    ByVal EmployerRef As String,  _
                    ByVal coname_filed As Boolean,  _
                    ByVal coname_datefiled As Date,  _
                    ByVal regoffice_address_filed As Boolean,  _
                    ByVal regoffice_address_datefiled As Date,  _
                    ByVal annual_return_datachanged As Boolean,  _
                    ByVal annual_return_filed As Boolean,  _
                    ByVal annual_return_datefiled As Date,  _
                    ByVal accounts_refdate_datachanged As Boolean,  _
                    ByVal accounts_refdate_filed As Boolean,  _
                    ByVal accounts_refdate_datefiled As Date,  _
                    ByVal PSCEvent_datachanged As Boolean,  _
                    ByVal PSCEvent_datefiled As Date,  _
                    ByVal PSCEvent_filed As Boolean) As ClientCompanyFieldsRow
            Dim rowClientCompanyFieldsRow As ClientCompanyFieldsRow = CType(Me.NewRow,ClientCompanyFieldsRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, ClientRefno, IncorporationDate, StartedTradingDate, CessationDate, TaxRef, AccountsOfficeRef, PAYERef, PAYEDistrict, YearEnd, AuthenticationCode, DateOfDeath, EmployerRef, coname_filed, coname_datefiled, regoffice_address_filed, regoffice_address_datefiled, annual_return_datachanged, annual_return_filed, annual_return_datefiled, accounts_refdate_datachanged, accounts_refdate_filed, accounts_refdate_datefiled, PSCEvent_datachanged, PSCEvent_datefiled, PSCEvent_filed}
            rowClientCompanyFieldsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowClientCompanyFieldsRow)
            Return rowClientCompanyFieldsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByClientCompanyFieldID(ByVal ClientCompanyFieldID As Integer) As ClientCompanyFieldsRow
            Return CType(Me.Rows.Find(New Object() {ClientCompanyFieldID}),ClientCompanyFieldsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ClientCompanyFieldsDataTable = CType(MyBase.Clone,ClientCompanyFieldsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ClientCompanyFieldsDataTable()
        End Function
    End Class
    
    Partial Public Class ClientCompanyFieldsRow
        Inherits Global.System.Data.DataRow
        
        Private tableClientCompanyFields As ClientCompanyFieldsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableClientCompanyFields = CType(Me.Table,ClientCompanyFieldsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ClientCompanyFieldID() As Integer
            Get
                Return CType(Me(Me.tableClientCompanyFields.ClientCompanyFieldIDColumn),Integer)
            End Get
            Set
                Me(Me.tableClientCompanyFields.ClientCompanyFieldIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ClientRefno() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.ClientRefnoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClientRefno' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.ClientRefnoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property IncorporationDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.IncorporationDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IncorporationDate' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.IncorporationDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property StartedTradingDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.StartedTradingDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StartedTradingDate' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.StartedTradingDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CessationDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.CessationDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CessationDate' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.CessationDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TaxRef() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.TaxRefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TaxRef' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.TaxRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AccountsOfficeRef() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.AccountsOfficeRefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AccountsOfficeRef' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.AccountsOfficeRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PAYERef() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.PAYERefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PAYERef' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.PAYERefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PAYEDistrict() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.PAYEDistrictColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PAYEDistrict' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.PAYEDistrictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property YearEnd() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.YearEndColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'YearEnd' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.YearEndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AuthenticationCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.AuthenticationCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AuthenticationCode' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.AuthenticationCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DateOfDeath() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.DateOfDeathColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DateOfDeath' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.DateOfDeathColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EmployerRef() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.EmployerRefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmployerRef' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.EmployerRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property coname_filed() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.coname_filedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'coname_filed' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.coname_filedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property coname_datefiled() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.coname_datefiledColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'coname_datefiled' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.coname_datefiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property regoffice_address_filed() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.regoffice_address_filedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'regoffice_address_filed' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.regoffice_address_filedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property regoffice_address_datefiled() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.regoffice_address_datefiledColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'regoffice_address_datefiled' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.regoffice_address_datefiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property annual_return_datachanged() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.annual_return_datachangedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'annual_return_datachanged' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.annual_return_datachangedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property annual_return_filed() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.annual_return_filedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'annual_return_filed' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.annual_return_filedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property annual_return_datefiled() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.annual_return_datefiledColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'annual_return_datefiled' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.annual_return_datefiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property accounts_refdate_datachanged() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.accounts_refdate_datachangedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'accounts_refdate_datachanged' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.accounts_refdate_datachangedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property accounts_refdate_filed() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.accounts_refdate_filedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'accounts_refdate_filed' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.accounts_refdate_filedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property accounts_refdate_datefiled() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.accounts_refdate_datefiledColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'accounts_refdate_datefiled' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.accounts_refdate_datefiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PSCEvent_datachanged() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.PSCEvent_datachangedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PSCEvent_datachanged' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.PSCEvent_datachangedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PSCEvent_datefiled() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.PSCEvent_datefiledColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PSCEvent_datefiled' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.PSCEvent_datefiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PSCEvent_filed() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientCompanyFields.PSCEvent_filedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PSCEvent_filed' in table 'ClientCompanyFields' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientCompanyFields.PSCEvent_filedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsClientRefnoNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.ClientRefnoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetClientRefnoNull()
            Me(Me.tableClientCompanyFields.ClientRefnoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsIncorporationDateNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.IncorporationDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetIncorporationDateNull()
            Me(Me.tableClientCompanyFields.IncorporationDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsStartedTradingDateNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.StartedTradingDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetStartedTradingDateNull()
            Me(Me.tableClientCompanyFields.StartedTradingDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCessationDateNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.CessationDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCessationDateNull()
            Me(Me.tableClientCompanyFields.CessationDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsTaxRefNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.TaxRefColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetTaxRefNull()
            Me(Me.tableClientCompanyFields.TaxRefColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAccountsOfficeRefNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.AccountsOfficeRefColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAccountsOfficeRefNull()
            Me(Me.tableClientCompanyFields.AccountsOfficeRefColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPAYERefNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.PAYERefColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPAYERefNull()
            Me(Me.tableClientCompanyFields.PAYERefColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPAYEDistrictNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.PAYEDistrictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPAYEDistrictNull()
            Me(Me.tableClientCompanyFields.PAYEDistrictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsYearEndNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.YearEndColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetYearEndNull()
            Me(Me.tableClientCompanyFields.YearEndColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAuthenticationCodeNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.AuthenticationCodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAuthenticationCodeNull()
            Me(Me.tableClientCompanyFields.AuthenticationCodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDateOfDeathNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.DateOfDeathColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDateOfDeathNull()
            Me(Me.tableClientCompanyFields.DateOfDeathColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsEmployerRefNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.EmployerRefColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetEmployerRefNull()
            Me(Me.tableClientCompanyFields.EmployerRefColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isconame_filedNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.coname_filedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setconame_filedNull()
            Me(Me.tableClientCompanyFields.coname_filedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isconame_datefiledNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.coname_datefiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setconame_datefiledNull()
            Me(Me.tableClientCompanyFields.coname_datefiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isregoffice_address_filedNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.regoffice_address_filedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setregoffice_address_filedNull()
            Me(Me.tableClientCompanyFields.regoffice_address_filedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isregoffice_address_datefiledNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.regoffice_address_datefiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setregoffice_address_datefiledNull()
            Me(Me.tableClientCompanyFields.regoffice_address_datefiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isannual_return_datachangedNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.annual_return_datachangedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setannual_return_datachangedNull()
            Me(Me.tableClientCompanyFields.annual_return_datachangedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isannual_return_filedNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.annual_return_filedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setannual_return_filedNull()
            Me(Me.tableClientCompanyFields.annual_return_filedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isannual_return_datefiledNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.annual_return_datefiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setannual_return_datefiledNull()
            Me(Me.tableClientCompanyFields.annual_return_datefiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isaccounts_refdate_datachangedNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.accounts_refdate_datachangedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setaccounts_refdate_datachangedNull()
            Me(Me.tableClientCompanyFields.accounts_refdate_datachangedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isaccounts_refdate_filedNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.accounts_refdate_filedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setaccounts_refdate_filedNull()
            Me(Me.tableClientCompanyFields.accounts_refdate_filedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isaccounts_refdate_datefiledNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.accounts_refdate_datefiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setaccounts_refdate_datefiledNull()
            Me(Me.tableClientCompanyFields.accounts_refdate_datefiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPSCEvent_datachangedNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.PSCEvent_datachangedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPSCEvent_datachangedNull()
            Me(Me.tableClientCompanyFields.PSCEvent_datachangedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPSCEvent_datefiledNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.PSCEvent_datefiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPSCEvent_datefiledNull()
            Me(Me.tableClientCompanyFields.PSCEvent_datefiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPSCEvent_filedNull() As Boolean
            Return Me.IsNull(Me.tableClientCompanyFields.PSCEvent_filedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPSCEvent_filedNull()
            Me(Me.tableClientCompanyFields.PSCEvent_filedColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
End Class
