' Defines part of a typed DataSet with two strongly typed tables, of which only
' CVOfficerTypesDataTable is built out in full. A new CVOfficerTypesDataTable runs InitClass to
' create its two columns and an auto-decrementing primary key. The copy, clone and deserialization
' paths instead call InitVars to point the column fields at columns that already exist. Rows are
' created through NewRow, which calls NewRowFromBuilder, and row events are passed on as typed
' events. Each table's GetTypedTableSchema gives XML serialization a schema type and adds the
' dataset schema to the caller's set only when no byte-identical copy is already there.
Option Strict Off
Option Explicit On

Partial Public Class ds_ClientManager
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CVCompanyAddressesDataTable
        Inherits Global.System.Data.TypedTableBase(Of CVCompanyAddressesRow)
        
        ''' <summary>
        ''' Rows.Remove takes the row out of the table at once rather than marking it Deleted. A
        ''' data adapter updating from this table afterwards therefore sees no pending delete for
        ''' it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveCVCompanyAddressesRow(ByVal row As CVCompanyAddressesRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Builds the XML schema type for this table: a sequence of any number of XML Schema
        ''' elements, then one required diffgram element, plus two fixed attributes naming the
        ''' dataset namespace and this table class. As a side effect it makes sure the dataset's own
        ''' schema is present in xs, adding it at most once per byte-identical copy.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' A throwaway dataset instance, created only to read its Namespace and produce its
            ' serializable schema.
            Dim ds As ds_ClientManager = New ds_ClientManager()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' In System.Xml.Schema, a MaxOccurs of Decimal.MaxValue is written as "unbounded", so
            ' the first wildcard allows zero or more inline schema elements.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MaxOccurs is left at its default of 1, so exactly one diffgram element is required
            ' after the schema elements.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' Fixing the attribute to the dataset namespace lets a reader of the schema match
            ' serialized tables back to this dataset.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "CVCompanyAddressesDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' The byte comparison runs only when xs already holds schemas for the same target
            ' namespace; otherwise the schema is added directly below.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' The dataset schema is serialized once into s1 and reused as the reference
                    ' for every candidate in the set.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' s2 is truncated before each candidate, so bytes left from a longer
                        ' earlier schema cannot spill into this comparison.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Schemas of different lengths cannot be identical, so the byte loop is
                        ' skipped for them.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' The loop stops at the end of s1 or just after the first differing
                            ' byte. For two 100-byte schemas that differ first at byte 10,
                            ' s1.Position stops at 10, so the test below fails. If all 100 bytes
                            ' match, the position reaches 100 and the test passes.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' An identical schema is already registered, so the type is returned
                            ' without adding a duplicate to xs.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' The Finally block closes both streams on every exit, including the early
                    ' Return and any exception thrown by Write.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when the namespace was absent or no registered schema matched byte for byte.
            ' xs.Add may still reject the schema if the set considers it a conflict.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class CVOfficerTypesDataTable
        Inherits Global.System.Data.TypedTableBase(Of CVOfficerTypesRow)
        
        ''' <summary>
        ''' The column fields are cached so the typed properties avoid name lookups. InitClass sets
        ''' them for new tables, and InitVars sets them again after clone or deserialization.
        ''' </summary>
        Private columnCVOfficerTypeID As Global.System.Data.DataColumn
        
        Private columnOfficerTypeName As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Handles the table's Initialized event, which follows EndInit; the body is empty, so the
        ''' handler has no effect.
        ''' </summary>
        Private Sub CVOfficerTypesDataTable_Initialized(ByVal sender As Object, ByVal e As Global.System.EventArgs) Handles Me.Initialized
        End Sub
        
        ''' <summary>
        ''' InitClass runs between BeginInit and EndInit, so the columns and constraint are added as
        ''' one initialization batch before Initialized is raised.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "CVOfficerTypes"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies table-level settings from another table, but only those that differ from the
        ''' owning dataset's, so inherited values keep following the dataset. table.DataSet must not
        ''' be Nothing, or the comparisons throw NullReferenceException. Neither columns nor column
        ''' fields are created here.
        ''' </summary>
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
        
        ''' <summary>
        ''' The base constructor restores the columns from the serialized data. InitVars must then
        ''' rebind the cached fields, or the Column properties would return Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CVOfficerTypeIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCVOfficerTypeID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OfficerTypeNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOfficerTypeName
            End Get
        End Property
        
        ''' <summary>
        ''' Browsable(false) hides the property from designers and property grids. The value is
        ''' simply the live count of rows, including rows marked Deleted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' The index goes straight to Rows, so an index outside 0 to Count-1 throws there. The cast
        ''' succeeds because NewRowFromBuilder makes every row a CVOfficerTypesRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As CVOfficerTypesRow
            Get
                Return CType(Me.Rows(index),CVOfficerTypesRow)
            End Get
        End Property
        
        ''' <summary>
        ''' These four typed events mirror the base RowChanging, RowChanged, RowDeleting and
        ''' RowDeleted events. They are raised from the overrides further down.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CVOfficerTypesRowChanging As CVOfficerTypesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CVOfficerTypesRowChanged As CVOfficerTypesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CVOfficerTypesRowDeleting As CVOfficerTypesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CVOfficerTypesRowDeleted As CVOfficerTypesRowChangeEventHandler
        
        ''' <summary>
        ''' Adds a row built with NewCVOfficerTypesRow. A row that already belongs to a table is
        ''' rejected by Rows.Add.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddCVOfficerTypesRow(ByVal row As CVOfficerTypesRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Nothing in the ID slot of the ItemArray leaves the auto-increment value in place. On an
        ''' empty table, the first call gets ID -1 and the next gets -2. A name longer than 20
        ''' characters fails against MaxLength before the row is added.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddCVOfficerTypesRow(ByVal OfficerTypeName As String) As CVOfficerTypesRow
            Dim rowCVOfficerTypesRow As CVOfficerTypesRow = CType(Me.NewRow,CVOfficerTypesRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, OfficerTypeName}
            rowCVOfficerTypesRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowCVOfficerTypesRow)
            Return rowCVOfficerTypesRow
        End Function
        
        ''' <summary>
        ''' Searches the primary key set up in InitClass and returns Nothing when no row has that
        ''' ID.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByCVOfficerTypeID(ByVal CVOfficerTypeID As Integer) As CVOfficerTypesRow
            Return CType(Me.Rows.Find(New Object() {CVOfficerTypeID}),CVOfficerTypesRow)
        End Function
        
        ''' <summary>
        ''' Base Clone creates the copy through CreateInstance, which is why the cast is valid.
        ''' InitVars is still required so the copy's fields point at its own columns rather than
        ''' this table's.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CVOfficerTypesDataTable = CType(MyBase.Clone,CVOfficerTypesDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CVOfficerTypesDataTable()
        End Function
        
        ''' <summary>
        ''' Looks columns up by name. A column missing from the table leaves its field set to
        ''' Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnCVOfficerTypeID = MyBase.Columns("CVOfficerTypeID")
            Me.columnOfficerTypeName = MyBase.Columns("OfficerTypeName")
        End Sub
        
        ''' <summary>
        ''' Creates the schema of a new table: two columns, then a primary key on the ID column,
        ''' then the ID settings and the name length limit.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnCVOfficerTypeID = New Global.System.Data.DataColumn("CVOfficerTypeID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCVOfficerTypeID)
            Me.columnOfficerTypeName = New Global.System.Data.DataColumn("OfficerTypeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOfficerTypeName)
            ' The True argument makes Constraint1 the table's primary key, which is what
            ' FindByCVOfficerTypeID searches.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnCVOfficerTypeID}, true))
            Me.columnCVOfficerTypeID.AutoIncrement = true
            ' With seed -1 and step -1, rows added locally get IDs -1, -2, -3 and so on. These
            ' cannot clash with any loaded ID of zero or above.
            Me.columnCVOfficerTypeID.AutoIncrementSeed = -1
            Me.columnCVOfficerTypeID.AutoIncrementStep = -1
            Me.columnCVOfficerTypeID.AllowDBNull = false
            Me.columnCVOfficerTypeID.Unique = true
            ' A value longer than 20 characters assigned to OfficerTypeName throws instead of
            ' being truncated.
            Me.columnOfficerTypeName.MaxLength = 20
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewCVOfficerTypesRow() As CVOfficerTypesRow
            Return CType(Me.NewRow,CVOfficerTypesRow)
        End Function
        
        ''' <summary>
        ''' NewRow calls this override, so every row this table creates is a CVOfficerTypesRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CVOfficerTypesRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base table which row type to expect, for example when it builds row arrays.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CVOfficerTypesRow)
        End Function
        
        ''' <summary>
        ''' The base handler runs first, then the typed event. CVOfficerTypesRowChangedEvent is the
        ''' backing delegate Visual Basic creates for the event, and it is Nothing when no handler
        ''' is attached, so no event object is created in that case.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.CVOfficerTypesRowChangedEvent) Is Nothing) Then
                RaiseEvent CVOfficerTypesRowChanged(Me, New CVOfficerTypesRowChangeEvent(CType(e.Row,CVOfficerTypesRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised before the change is committed to the row. A handler that throws here stops the
        ''' change.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.CVOfficerTypesRowChangingEvent) Is Nothing) Then
                RaiseEvent CVOfficerTypesRowChanging(Me, New CVOfficerTypesRowChangeEvent(CType(e.Row,CVOfficerTypesRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' By this point the row is in the Deleted state, so a handler reading current values from
        ''' e.Row gets an exception.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.CVOfficerTypesRowDeletedEvent) Is Nothing) Then
                RaiseEvent CVOfficerTypesRowDeleted(Me, New CVOfficerTypesRowChangeEvent(CType(e.Row,CVOfficerTypesRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised before the row is marked deleted, so the row's values can still be read here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.CVOfficerTypesRowDeletingEvent) Is Nothing) Then
                RaiseEvent CVOfficerTypesRowDeleting(Me, New CVOfficerTypesRowChangeEvent(CType(e.Row,CVOfficerTypesRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Like the company address version, this detaches the row outright, leaving no pending
        ''' delete for an adapter update.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveCVOfficerTypesRow(ByVal row As CVOfficerTypesRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' This is the method the XmlSchemaProviderAttribute on the class names. It works the same
        ''' way as the company address version and differs only in the fixed tableTypeName value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As ds_ClientManager = New ds_ClientManager()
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
            attribute2.FixedValue = "CVOfficerTypesDataTable"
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
                        ' Lengths are compared first because schemas of unequal size cannot match
                        ' byte for byte.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' A full-length match means an equal schema already exists, so nothing
                            ' is added to xs.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' Both streams are closed whether the comparison returns early, ends normally
                    ' or throws.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Adds the dataset schema when no identical schema was registered under its target
            ' namespace.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
End Class
