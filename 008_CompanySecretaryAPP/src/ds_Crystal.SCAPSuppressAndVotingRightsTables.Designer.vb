Option Strict Off
Option Explicit On

Partial Public Class ds_Crystal
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AR_SCAP_SuppressDataTable
        Inherits Global.System.Data.TypedTableBase(Of AR_SCAP_SuppressRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AR_SCAP_SuppressRowChanging As AR_SCAP_SuppressRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AR_SCAP_SuppressRowChanged As AR_SCAP_SuppressRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AR_SCAP_SuppressRowDeleting As AR_SCAP_SuppressRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AR_SCAP_SuppressRowDeleted As AR_SCAP_SuppressRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DecCheckUPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDecCheckUP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DecCheckUP1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDecCheckUP1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DecCheckUP2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDecCheckUP2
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As AR_SCAP_SuppressRow
            Get
                Return CType(Me.Rows(index),AR_SCAP_SuppressRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddAR_SCAP_SuppressRow(ByVal row As AR_SCAP_SuppressRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddAR_SCAP_SuppressRow( _
                    ByVal Id As Integer,  _
                    ByVal Refno As Integer,  _
                    ByVal SuppressGBP As Boolean,  _
                    ByVal SuppressOther1 As Boolean,  _
                    ByVal SuppressOther2 As Boolean,  _
                    ByVal GBP_TOTShares As Integer,  _
                    ByVal GBP_TOTAggNomVal As Decimal,  _
                    ByVal Other1_TOTShares As Integer,  _
                    ByVal Other1_TOTAggNomVal As Decimal,  _
                    ByVal Other1_CurrencyName As String,  _
                    ByVal Other2_TOTShares As Integer,  _
                    ByVal Other2_TOTAggNomVal As Decimal,  _
                    ByVal Other2_CurrencyName As String,  _
                    ByVal Grand_TOTShares As Integer,  _
                    ByVal AllAggNomValsString As String,  _
                    ByVal MembersListType As String,  _
                    ByVal OnPaper As Boolean,  _
                    ByVal TradedMarket As Boolean,  _
                    ByVal DecCheck As Short,  _
                    ByVal DecCheck1 As Short,  _
                    ByVal DecCheck2 As Short,  _
                    ByVal DecCheckP As Short,  _
                    ByVal DecCheckP1 As Short,  _
                    ByVal DecCheckP2 As Short,  _
                    ByVal DecCheckUP As Short,  _
                    ByVal DecCheckUP1 As Short,  _
                    ByVal DecCheckUP2 As Short) As AR_SCAP_SuppressRow
            Dim rowAR_SCAP_SuppressRow As AR_SCAP_SuppressRow = CType(Me.NewRow,AR_SCAP_SuppressRow)
            Dim columnValuesArray() As Object = New Object() {Id, Refno, SuppressGBP, SuppressOther1, SuppressOther2, GBP_TOTShares, GBP_TOTAggNomVal, Other1_TOTShares, Other1_TOTAggNomVal, Other1_CurrencyName, Other2_TOTShares, Other2_TOTAggNomVal, Other2_CurrencyName, Grand_TOTShares, AllAggNomValsString, MembersListType, OnPaper, TradedMarket, DecCheck, DecCheck1, DecCheck2, DecCheckP, DecCheckP1, DecCheckP2, DecCheckUP, DecCheckUP1, DecCheckUP2}
            rowAR_SCAP_SuppressRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowAR_SCAP_SuppressRow)
            Return rowAR_SCAP_SuppressRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AR_SCAP_SuppressDataTable = CType(MyBase.Clone,AR_SCAP_SuppressDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AR_SCAP_SuppressDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnRefno = MyBase.Columns("Refno")
            Me.columnSuppressGBP = MyBase.Columns("SuppressGBP")
            Me.columnSuppressOther1 = MyBase.Columns("SuppressOther1")
            Me.columnSuppressOther2 = MyBase.Columns("SuppressOther2")
            Me.columnGBP_TOTShares = MyBase.Columns("GBP_TOTShares")
            Me.columnGBP_TOTAggNomVal = MyBase.Columns("GBP_TOTAggNomVal")
            Me.columnOther1_TOTShares = MyBase.Columns("Other1_TOTShares")
            Me.columnOther1_TOTAggNomVal = MyBase.Columns("Other1_TOTAggNomVal")
            Me.columnOther1_CurrencyName = MyBase.Columns("Other1_CurrencyName")
            Me.columnOther2_TOTShares = MyBase.Columns("Other2_TOTShares")
            Me.columnOther2_TOTAggNomVal = MyBase.Columns("Other2_TOTAggNomVal")
            Me.columnOther2_CurrencyName = MyBase.Columns("Other2_CurrencyName")
            Me.columnGrand_TOTShares = MyBase.Columns("Grand_TOTShares")
            Me.columnAllAggNomValsString = MyBase.Columns("AllAggNomValsString")
            Me.columnMembersListType = MyBase.Columns("MembersListType")
            Me.columnOnPaper = MyBase.Columns("OnPaper")
            Me.columnTradedMarket = MyBase.Columns("TradedMarket")
            Me.columnDecCheck = MyBase.Columns("DecCheck")
            Me.columnDecCheck1 = MyBase.Columns("DecCheck1")
            Me.columnDecCheck2 = MyBase.Columns("DecCheck2")
            Me.columnDecCheckP = MyBase.Columns("DecCheckP")
            Me.columnDecCheckP1 = MyBase.Columns("DecCheckP1")
            Me.columnDecCheckP2 = MyBase.Columns("DecCheckP2")
            Me.columnDecCheckUP = MyBase.Columns("DecCheckUP")
            Me.columnDecCheckUP1 = MyBase.Columns("DecCheckUP1")
            Me.columnDecCheckUP2 = MyBase.Columns("DecCheckUP2")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnRefno = New Global.System.Data.DataColumn("Refno", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRefno)
            Me.columnSuppressGBP = New Global.System.Data.DataColumn("SuppressGBP", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSuppressGBP)
            Me.columnSuppressOther1 = New Global.System.Data.DataColumn("SuppressOther1", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSuppressOther1)
            Me.columnSuppressOther2 = New Global.System.Data.DataColumn("SuppressOther2", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSuppressOther2)
            Me.columnGBP_TOTShares = New Global.System.Data.DataColumn("GBP_TOTShares", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGBP_TOTShares)
            Me.columnGBP_TOTAggNomVal = New Global.System.Data.DataColumn("GBP_TOTAggNomVal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGBP_TOTAggNomVal)
            Me.columnOther1_TOTShares = New Global.System.Data.DataColumn("Other1_TOTShares", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOther1_TOTShares)
            Me.columnOther1_TOTAggNomVal = New Global.System.Data.DataColumn("Other1_TOTAggNomVal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOther1_TOTAggNomVal)
            Me.columnOther1_CurrencyName = New Global.System.Data.DataColumn("Other1_CurrencyName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOther1_CurrencyName)
            Me.columnOther2_TOTShares = New Global.System.Data.DataColumn("Other2_TOTShares", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOther2_TOTShares)
            Me.columnOther2_TOTAggNomVal = New Global.System.Data.DataColumn("Other2_TOTAggNomVal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOther2_TOTAggNomVal)
            Me.columnOther2_CurrencyName = New Global.System.Data.DataColumn("Other2_CurrencyName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOther2_CurrencyName)
            Me.columnGrand_TOTShares = New Global.System.Data.DataColumn("Grand_TOTShares", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrand_TOTShares)
            Me.columnAllAggNomValsString = New Global.System.Data.DataColumn("AllAggNomValsString", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAllAggNomValsString)
            Me.columnMembersListType = New Global.System.Data.DataColumn("MembersListType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMembersListType)
            Me.columnOnPaper = New Global.System.Data.DataColumn("OnPaper", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOnPaper)
            Me.columnTradedMarket = New Global.System.Data.DataColumn("TradedMarket", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTradedMarket)
            Me.columnDecCheck = New Global.System.Data.DataColumn("DecCheck", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDecCheck)
            Me.columnDecCheck1 = New Global.System.Data.DataColumn("DecCheck1", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDecCheck1)
            Me.columnDecCheck2 = New Global.System.Data.DataColumn("DecCheck2", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDecCheck2)
            Me.columnDecCheckP = New Global.System.Data.DataColumn("DecCheckP", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDecCheckP)
            Me.columnDecCheckP1 = New Global.System.Data.DataColumn("DecCheckP1", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDecCheckP1)
            Me.columnDecCheckP2 = New Global.System.Data.DataColumn("DecCheckP2", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDecCheckP2)
            Me.columnDecCheckUP = New Global.System.Data.DataColumn("DecCheckUP", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDecCheckUP)
            Me.columnDecCheckUP1 = New Global.System.Data.DataColumn("DecCheckUP1", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDecCheckUP1)
            Me.columnDecCheckUP2 = New Global.System.Data.DataColumn("DecCheckUP2", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDecCheckUP2)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("DataTable1Key1", New Global.System.Data.DataColumn() {Me.columnId}, false))
            Me.columnId.Unique = true
            Me.columnSuppressGBP.DefaultValue = CType(false,Boolean)
            Me.columnSuppressOther1.DefaultValue = CType(false,Boolean)
            Me.columnSuppressOther2.DefaultValue = CType(false,Boolean)
            Me.columnMembersListType.DefaultValue = CType("FULL",String)
            Me.columnOnPaper.DefaultValue = CType(true,Boolean)
            Me.columnTradedMarket.DefaultValue = CType(false,Boolean)
            Me.columnDecCheck.DefaultValue = CType(CType(0,Short),Short)
            Me.columnDecCheck1.DefaultValue = CType(CType(0,Short),Short)
            Me.columnDecCheck2.DefaultValue = CType(CType(0,Short),Short)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewAR_SCAP_SuppressRow() As AR_SCAP_SuppressRow
            Return CType(Me.NewRow,AR_SCAP_SuppressRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AR_SCAP_SuppressRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AR_SCAP_SuppressRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.AR_SCAP_SuppressRowChangedEvent) Is Nothing) Then
                RaiseEvent AR_SCAP_SuppressRowChanged(Me, New AR_SCAP_SuppressRowChangeEvent(CType(e.Row,AR_SCAP_SuppressRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.AR_SCAP_SuppressRowChangingEvent) Is Nothing) Then
                RaiseEvent AR_SCAP_SuppressRowChanging(Me, New AR_SCAP_SuppressRowChangeEvent(CType(e.Row,AR_SCAP_SuppressRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.AR_SCAP_SuppressRowDeletedEvent) Is Nothing) Then
                RaiseEvent AR_SCAP_SuppressRowDeleted(Me, New AR_SCAP_SuppressRowChangeEvent(CType(e.Row,AR_SCAP_SuppressRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.AR_SCAP_SuppressRowDeletingEvent) Is Nothing) Then
                RaiseEvent AR_SCAP_SuppressRowDeleting(Me, New AR_SCAP_SuppressRowChangeEvent(CType(e.Row,AR_SCAP_SuppressRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveAR_SCAP_SuppressRow(ByVal row As AR_SCAP_SuppressRow)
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
            attribute2.FixedValue = "AR_SCAP_SuppressDataTable"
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
    Partial Public Class AR_VotingRightsDataTable
        Inherits Global.System.Data.TypedTableBase(Of AR_VotingRightsRow)
        
        Private columnId As Global.System.Data.DataColumn
        
        Private columnRefno As Global.System.Data.DataColumn
        
        Private columnShareClass1 As Global.System.Data.DataColumn
        
        Private columnVotingRights1 As Global.System.Data.DataColumn
        
        Private columnShareClass2 As Global.System.Data.DataColumn
        
        Private columnVotingRights2 As Global.System.Data.DataColumn
        
        Private columnShareClass3 As Global.System.Data.DataColumn
        
        Private columnVotingRights3 As Global.System.Data.DataColumn
        
        Private columnShareClass4 As Global.System.Data.DataColumn
        
        Private columnVotingRights4 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "AR_VotingRights"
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
        
    End Class
    
End Class
