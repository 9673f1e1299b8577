Partial Public Class ds_Crystal
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AR_StatementOfCapDataTable
        Inherits Global.System.Data.TypedTableBase(Of AR_StatementOfCapRow)
        
        Private columnId As Global.System.Data.DataColumn
        
        Private columnRefno As Global.System.Data.DataColumn
        
        Private columnPageno As Global.System.Data.DataColumn
        
        Private columnCurrency As Global.System.Data.DataColumn
        
        Private columnShareClass As Global.System.Data.DataColumn
        
        Private columnNumShares As Global.System.Data.DataColumn
        
        Private columnPaidDue As Global.System.Data.DataColumn
        
        Private columnUnpaidDue As Global.System.Data.DataColumn
        
        Private columnAggNominal As Global.System.Data.DataColumn
        
        Private columnParticulars As Global.System.Data.DataColumn
        
        Private columnSuppressGBP As Global.System.Data.DataColumn
        
        Private columnSuppressOther1 As Global.System.Data.DataColumn
        
        Private columnSuppressOther2 As Global.System.Data.DataColumn
        
        Private columnDeccheck As Global.System.Data.DataColumn
        
        Private columnDecCheckPaid As Global.System.Data.DataColumn
        
        Private columnDeccheckUnPaid As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AR_StatementOfCapRowChanged As AR_StatementOfCapRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AR_StatementOfCapRowDeleting As AR_StatementOfCapRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AR_StatementOfCapRowDeleted As AR_StatementOfCapRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddAR_StatementOfCapRow(ByVal row As AR_StatementOfCapRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddAR_StatementOfCapRow(ByVal Id As Integer, ByVal Refno As Integer, ByVal Pageno As Integer, ByVal Currency As String, ByVal ShareClass As String, ByVal NumShares As Integer, ByVal PaidDue As Decimal, ByVal UnpaidDue As Decimal, ByVal AggNominal As Decimal, ByVal Particulars As String, ByVal SuppressGBP As Boolean, ByVal SuppressOther1 As Boolean, ByVal SuppressOther2 As Boolean, ByVal Deccheck As Short, ByVal DecCheckPaid As Short, ByVal DeccheckUnPaid As Short) As AR_StatementOfCapRow
            Dim rowAR_StatementOfCapRow As AR_StatementOfCapRow = CType(Me.NewRow,AR_StatementOfCapRow)
            Dim columnValuesArray() As Object = New Object() {Id, Refno, Pageno, Currency, ShareClass, NumShares, PaidDue, UnpaidDue, AggNominal, Particulars, SuppressGBP, SuppressOther1, SuppressOther2, Deccheck, DecCheckPaid, DeccheckUnPaid}
            rowAR_StatementOfCapRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowAR_StatementOfCapRow)
            Return rowAR_StatementOfCapRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AR_StatementOfCapDataTable = CType(MyBase.Clone,AR_StatementOfCapDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AR_StatementOfCapDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnRefno = MyBase.Columns("Refno")
            Me.columnPageno = MyBase.Columns("Pageno")
            Me.columnCurrency = MyBase.Columns("Currency")
            Me.columnShareClass = MyBase.Columns("ShareClass")
            Me.columnNumShares = MyBase.Columns("NumShares")
            Me.columnPaidDue = MyBase.Columns("PaidDue")
            Me.columnUnpaidDue = MyBase.Columns("UnpaidDue")
            Me.columnAggNominal = MyBase.Columns("AggNominal")
            Me.columnParticulars = MyBase.Columns("Particulars")
            Me.columnSuppressGBP = MyBase.Columns("SuppressGBP")
            Me.columnSuppressOther1 = MyBase.Columns("SuppressOther1")
            Me.columnSuppressOther2 = MyBase.Columns("SuppressOther2")
            Me.columnDeccheck = MyBase.Columns("Deccheck")
            Me.columnDecCheckPaid = MyBase.Columns("DecCheckPaid")
            Me.columnDeccheckUnPaid = MyBase.Columns("DeccheckUnPaid")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnRefno = New Global.System.Data.DataColumn("Refno", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRefno)
            Me.columnPageno = New Global.System.Data.DataColumn("Pageno", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPageno)
            Me.columnCurrency = New Global.System.Data.DataColumn("Currency", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrency)
            Me.columnShareClass = New Global.System.Data.DataColumn("ShareClass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShareClass)
            Me.columnNumShares = New Global.System.Data.DataColumn("NumShares", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumShares)
            Me.columnPaidDue = New Global.System.Data.DataColumn("PaidDue", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPaidDue)
            Me.columnUnpaidDue = New Global.System.Data.DataColumn("UnpaidDue", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUnpaidDue)
            Me.columnAggNominal = New Global.System.Data.DataColumn("AggNominal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAggNominal)
            Me.columnParticulars = New Global.System.Data.DataColumn("Particulars", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnParticulars)
            Me.columnSuppressGBP = New Global.System.Data.DataColumn("SuppressGBP", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSuppressGBP)
            Me.columnSuppressOther1 = New Global.System.Data.DataColumn("SuppressOther1", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSuppressOther1)
            Me.columnSuppressOther2 = New Global.System.Data.DataColumn("SuppressOther2", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSuppressOther2)
            Me.columnDeccheck = New Global.System.Data.DataColumn("Deccheck", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDeccheck)
            Me.columnDecCheckPaid = New Global.System.Data.DataColumn("DecCheckPaid", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDecCheckPaid)
            Me.columnDeccheckUnPaid = New Global.System.Data.DataColumn("DeccheckUnPaid", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDeccheckUnPaid)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("AR_StatementOfCapKey1", New Global.System.Data.DataColumn() {Me.columnId}, false))
            Me.columnId.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewAR_StatementOfCapRow() As AR_StatementOfCapRow
            Return CType(Me.NewRow,AR_StatementOfCapRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AR_StatementOfCapRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AR_StatementOfCapRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.AR_StatementOfCapRowChangedEvent) Is Nothing) Then
                RaiseEvent AR_StatementOfCapRowChanged(Me, New AR_StatementOfCapRowChangeEvent(CType(e.Row,AR_StatementOfCapRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.AR_StatementOfCapRowChangingEvent) Is Nothing) Then
                RaiseEvent AR_StatementOfCapRowChanging(Me, New AR_StatementOfCapRowChangeEvent(CType(e.Row,AR_StatementOfCapRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.AR_StatementOfCapRowDeletedEvent) Is Nothing) Then
                RaiseEvent AR_StatementOfCapRowDeleted(Me, New AR_StatementOfCapRowChangeEvent(CType(e.Row,AR_StatementOfCapRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.AR_StatementOfCapRowDeletingEvent) Is Nothing) Then
                RaiseEvent AR_StatementOfCapRowDeleting(Me, New AR_StatementOfCapRowChangeEvent(CType(e.Row,AR_StatementOfCapRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveAR_StatementOfCapRow(ByVal row As AR_StatementOfCapRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As ds_Crystal = New ds_Crystal()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "AR_StatementOfCapDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class AR_SCAP_SuppressDataTable
        Inherits Global.System.Data.TypedTableBase(Of AR_SCAP_SuppressRow)
        
        Private columnId As Global.System.Data.DataColumn
        
        Private columnRefno As Global.System.Data.DataColumn
        
        Private columnSuppressGBP As Global.System.Data.DataColumn
        
        Private columnSuppressOther1 As Global.System.Data.DataColumn
        
        Private columnSuppressOther2 As Global.System.Data.DataColumn
        
        Private columnGBP_TOTShares As Global.System.Data.DataColumn
        
        Private columnGBP_TOTAggNomVal As Global.System.Data.DataColumn
        
        Private columnOther1_TOTShares As Global.System.Data.DataColumn
        
        Private columnOther1_TOTAggNomVal As Global.System.Data.DataColumn
        
        Private columnOther1_CurrencyName As Global.System.Data.DataColumn
        
        Private columnOther2_TOTShares As Global.System.Data.DataColumn
        
        Private columnOther2_TOTAggNomVal As Global.System.Data.DataColumn
        
        Private columnOther2_CurrencyName As Global.System.Data.DataColumn
        
        Private columnGrand_TOTShares As Global.System.Data.DataColumn
        
        Private columnAllAggNomValsString As Global.System.Data.DataColumn
        
        Private columnMembersListType As Global.System.Data.DataColumn
        
        Private columnOnPaper As Global.System.Data.DataColumn
        
        Private columnTradedMarket As Global.System.Data.DataColumn
        
        Private columnDecCheck As Global.System.Data.DataColumn
        
        Private columnDecCheck1 As Global.System.Data.DataColumn
        
        Private columnDecCheck2 As Global.System.Data.DataColumn
        
        Private columnDecCheckP As Global.System.Data.DataColumn
        
        Private columnDecCheckP1 As Global.System.Data.DataColumn
        
        Private columnDecCheckP2 As Global.System.Data.DataColumn
        
        Private columnDecCheckUP As Global.System.Data.DataColumn
        
        Private columnDecCheckUP1 As Global.System.Data.DataColumn
        
        Private columnDecCheckUP2 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "AR_SCAP_Suppress"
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
        Public ReadOnly Property IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RefnoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRefno
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SuppressGBPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSuppressGBP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SuppressOther1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSuppressOther1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SuppressOther2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSuppressOther2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property GBP_TOTSharesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGBP_TOTShares
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property GBP_TOTAggNomValColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGBP_TOTAggNomVal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Other1_TOTSharesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOther1_TOTShares
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Other1_TOTAggNomValColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOther1_TOTAggNomVal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Other1_CurrencyNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOther1_CurrencyName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Other2_TOTSharesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOther2_TOTShares
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Other2_TOTAggNomValColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOther2_TOTAggNomVal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Other2_CurrencyNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOther2_CurrencyName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Grand_TOTSharesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGrand_TOTShares
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AllAggNomValsStringColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAllAggNomValsString
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MembersListTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMembersListType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OnPaperColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOnPaper
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TradedMarketColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTradedMarket
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DecCheckColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDecCheck
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DecCheck1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDecCheck1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DecCheck2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDecCheck2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DecCheckPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDecCheckP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DecCheckP1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDecCheckP1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DecCheckP2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDecCheckP2
            End Get
        End Property
        
    End Class
    
End Class
