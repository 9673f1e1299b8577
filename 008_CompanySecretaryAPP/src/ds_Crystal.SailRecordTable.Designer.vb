Partial Public Class ds_Crystal
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AR_SailRecordDataTable
        Inherits Global.System.Data.TypedTableBase(Of AR_SailRecordRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "AR_SailRecord"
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
        Public ReadOnly Property RegisterOfMembers_IndColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegisterOfMembers_Ind
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RegisterOfDirectors_IndColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegisterOfDirectors_Ind
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DirectorsServiceContracts_IndColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDirectorsServiceContracts_Ind
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DirectorsIndemnities_IndColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDirectorsIndemnities_Ind
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RegisterOfSecretaries_IndColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegisterOfSecretaries_Ind
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RecordsOfResolutions_IndColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRecordsOfResolutions_Ind
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OwnSharesPurchase_IndColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOwnSharesPurchase_Ind
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OwnSharesPrivateCapital_IndColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOwnSharesPrivateCapital_Ind
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RegisterOfDebHolders_IndColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegisterOfDebHolders_Ind
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReportToMembers_IndColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReportToMembers_Ind
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RegisterOfInterests_IndColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegisterOfInterests_Ind
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property InstrOfCharges_EWI_IndColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInstrOfCharges_EWI_Ind
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property InstrOfCharges_SCO_IndColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInstrOfCharges_SCO_Ind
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As AR_SailRecordRow
            Get
                Return CType(Me.Rows(index),AR_SailRecordRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddAR_SailRecordRow(ByVal row As AR_SailRecordRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddAR_SailRecordRow(ByVal Id As Integer, ByVal Refno As Integer, ByVal RegisterOfMembers_Ind As Boolean, ByVal RegisterOfDirectors_Ind As Boolean, ByVal DirectorsServiceContracts_Ind As Boolean, ByVal DirectorsIndemnities_Ind As Boolean, ByVal RegisterOfSecretaries_Ind As Boolean, ByVal RecordsOfResolutions_Ind As Boolean, ByVal OwnSharesPurchase_Ind As Boolean, ByVal OwnSharesPrivateCapital_Ind As Boolean, ByVal RegisterOfDebHolders_Ind As Boolean, ByVal ReportToMembers_Ind As Boolean, ByVal RegisterOfInterests_Ind As Boolean, ByVal InstrOfCharges_EWI_Ind As Boolean, ByVal InstrOfCharges_SCO_Ind As Boolean) As AR_SailRecordRow
            Dim rowAR_SailRecordRow As AR_SailRecordRow = CType(Me.NewRow,AR_SailRecordRow)
            Dim columnValuesArray() As Object = New Object() {Id, Refno, RegisterOfMembers_Ind, RegisterOfDirectors_Ind, DirectorsServiceContracts_Ind, DirectorsIndemnities_Ind, RegisterOfSecretaries_Ind, RecordsOfResolutions_Ind, OwnSharesPurchase_Ind, OwnSharesPrivateCapital_Ind, RegisterOfDebHolders_Ind, ReportToMembers_Ind, RegisterOfInterests_Ind, InstrOfCharges_EWI_Ind, InstrOfCharges_SCO_Ind}
            rowAR_SailRecordRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowAR_SailRecordRow)
            Return rowAR_SailRecordRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AR_SailRecordDataTable = CType(MyBase.Clone,AR_SailRecordDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AR_SailRecordDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnRefno = MyBase.Columns("Refno")
            Me.columnRegisterOfMembers_Ind = MyBase.Columns("RegisterOfMembers_Ind")
            Me.columnRegisterOfDirectors_Ind = MyBase.Columns("RegisterOfDirectors_Ind")
            Me.columnDirectorsServiceContracts_Ind = MyBase.Columns("DirectorsServiceContracts_Ind")
            Me.columnDirectorsIndemnities_Ind = MyBase.Columns("DirectorsIndemnities_Ind")
            Me.columnRegisterOfSecretaries_Ind = MyBase.Columns("RegisterOfSecretaries_Ind")
            Me.columnRecordsOfResolutions_Ind = MyBase.Columns("RecordsOfResolutions_Ind")
            Me.columnOwnSharesPurchase_Ind = MyBase.Columns("OwnSharesPurchase_Ind")
            Me.columnOwnSharesPrivateCapital_Ind = MyBase.Columns("OwnSharesPrivateCapital_Ind")
            Me.columnRegisterOfDebHolders_Ind = MyBase.Columns("RegisterOfDebHolders_Ind")
            Me.columnReportToMembers_Ind = MyBase.Columns("ReportToMembers_Ind")
            Me.columnRegisterOfInterests_Ind = MyBase.Columns("RegisterOfInterests_Ind")
            Me.columnInstrOfCharges_EWI_Ind = MyBase.Columns("InstrOfCharges_EWI_Ind")
            Me.columnInstrOfCharges_SCO_Ind = MyBase.Columns("InstrOfCharges_SCO_Ind")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnRefno = New Global.System.Data.DataColumn("Refno", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRefno)
            Me.columnRegisterOfMembers_Ind = New Global.System.Data.DataColumn("RegisterOfMembers_Ind", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegisterOfMembers_Ind)
            Me.columnRegisterOfDirectors_Ind = New Global.System.Data.DataColumn("RegisterOfDirectors_Ind", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegisterOfDirectors_Ind)
            Me.columnDirectorsServiceContracts_Ind = New Global.System.Data.DataColumn("DirectorsServiceContracts_Ind", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirectorsServiceContracts_Ind)
            Me.columnDirectorsIndemnities_Ind = New Global.System.Data.DataColumn("DirectorsIndemnities_Ind", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirectorsIndemnities_Ind)
            Me.columnRegisterOfSecretaries_Ind = New Global.System.Data.DataColumn("RegisterOfSecretaries_Ind", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegisterOfSecretaries_Ind)
            Me.columnRecordsOfResolutions_Ind = New Global.System.Data.DataColumn("RecordsOfResolutions_Ind", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecordsOfResolutions_Ind)
            Me.columnOwnSharesPurchase_Ind = New Global.System.Data.DataColumn("OwnSharesPurchase_Ind", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOwnSharesPurchase_Ind)
            Me.columnOwnSharesPrivateCapital_Ind = New Global.System.Data.DataColumn("OwnSharesPrivateCapital_Ind", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOwnSharesPrivateCapital_Ind)
            Me.columnRegisterOfDebHolders_Ind = New Global.System.Data.DataColumn("RegisterOfDebHolders_Ind", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegisterOfDebHolders_Ind)
            Me.columnReportToMembers_Ind = New Global.System.Data.DataColumn("ReportToMembers_Ind", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReportToMembers_Ind)
            Me.columnRegisterOfInterests_Ind = New Global.System.Data.DataColumn("RegisterOfInterests_Ind", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegisterOfInterests_Ind)
            Me.columnInstrOfCharges_EWI_Ind = New Global.System.Data.DataColumn("InstrOfCharges_EWI_Ind", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInstrOfCharges_EWI_Ind)
            Me.columnInstrOfCharges_SCO_Ind = New Global.System.Data.DataColumn("InstrOfCharges_SCO_Ind", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInstrOfCharges_SCO_Ind)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("AR_SailRecordKey1", New Global.System.Data.DataColumn() {Me.columnId}, false))
            Me.columnId.Unique = true
            Me.columnRefno.Caption = "Client_Id"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewAR_SailRecordRow() As AR_SailRecordRow
            Return CType(Me.NewRow,AR_SailRecordRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AR_SailRecordRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AR_SailRecordRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.AR_SailRecordRowChangedEvent) Is Nothing) Then
                RaiseEvent AR_SailRecordRowChanged(Me, New AR_SailRecordRowChangeEvent(CType(e.Row,AR_SailRecordRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.AR_SailRecordRowChangingEvent) Is Nothing) Then
                RaiseEvent AR_SailRecordRowChanging(Me, New AR_SailRecordRowChangeEvent(CType(e.Row,AR_SailRecordRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.AR_SailRecordRowDeletedEvent) Is Nothing) Then
                RaiseEvent AR_SailRecordRowDeleted(Me, New AR_SailRecordRowChangeEvent(CType(e.Row,AR_SailRecordRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.AR_SailRecordRowDeletingEvent) Is Nothing) Then
                RaiseEvent AR_SailRecordRowDeleting(Me, New AR_SailRecordRowChangeEvent(CType(e.Row,AR_SailRecordRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveAR_SailRecordRow(ByVal row As AR_SailRecordRow)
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
            attribute2.FixedValue = "AR_SailRecordDataTable"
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
    
End Class
