Option Strict Off
Option Explicit On

Partial Public Class ds_ClientManager
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SAILDataTable
        Inherits Global.System.Data.TypedTableBase(Of SAILRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnClient_Id = New Global.System.Data.DataColumn("Client_Id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClient_Id)
            Me.columnAddress_Id = New Global.System.Data.DataColumn("Address_Id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAddress_Id)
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
            Me.columnRegisterOfMembers_AD03 = New Global.System.Data.DataColumn("RegisterOfMembers_AD03", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegisterOfMembers_AD03)
            Me.columnRegisterOfMembers_AD04 = New Global.System.Data.DataColumn("RegisterOfMembers_AD04", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegisterOfMembers_AD04)
            Me.columnRegisterOfDirectors_AD03 = New Global.System.Data.DataColumn("RegisterOfDirectors_AD03", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegisterOfDirectors_AD03)
            Me.columnRegisterOfDirectors_AD04 = New Global.System.Data.DataColumn("RegisterOfDirectors_AD04", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegisterOfDirectors_AD04)
            Me.columnDirectorsServiceContracts_AD03 = New Global.System.Data.DataColumn("DirectorsServiceContracts_AD03", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirectorsServiceContracts_AD03)
            Me.columnDirectorsServiceContracts_AD04 = New Global.System.Data.DataColumn("DirectorsServiceContracts_AD04", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirectorsServiceContracts_AD04)
            Me.columnDirectorsIndemnities_AD03 = New Global.System.Data.DataColumn("DirectorsIndemnities_AD03", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirectorsIndemnities_AD03)
            Me.columnDirectorsIndemnities_AD04 = New Global.System.Data.DataColumn("DirectorsIndemnities_AD04", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirectorsIndemnities_AD04)
            Me.columnRegisterOfSecretaries_AD03 = New Global.System.Data.DataColumn("RegisterOfSecretaries_AD03", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegisterOfSecretaries_AD03)
            Me.columnRegisterOfSecretaries_AD04 = New Global.System.Data.DataColumn("RegisterOfSecretaries_AD04", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegisterOfSecretaries_AD04)
            Me.columnRecordsOfResolutions_AD03 = New Global.System.Data.DataColumn("RecordsOfResolutions_AD03", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecordsOfResolutions_AD03)
            Me.columnRecordsOfResolutions_AD04 = New Global.System.Data.DataColumn("RecordsOfResolutions_AD04", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecordsOfResolutions_AD04)
            Me.columnOwnSharesPurchase_AD03 = New Global.System.Data.DataColumn("OwnSharesPurchase_AD03", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOwnSharesPurchase_AD03)
            Me.columnOwnSharesPurchase_AD04 = New Global.System.Data.DataColumn("OwnSharesPurchase_AD04", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOwnSharesPurchase_AD04)
            Me.columnOwnSharesPrivateCapital_AD03 = New Global.System.Data.DataColumn("OwnSharesPrivateCapital_AD03", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOwnSharesPrivateCapital_AD03)
            Me.columnOwnSharesPrivateCapital_AD04 = New Global.System.Data.DataColumn("OwnSharesPrivateCapital_AD04", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOwnSharesPrivateCapital_AD04)
            Me.columnRegisterOfDebHolders_AD03 = New Global.System.Data.DataColumn("RegisterOfDebHolders_AD03", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegisterOfDebHolders_AD03)
            Me.columnRegisterOfDebHolders_AD04 = New Global.System.Data.DataColumn("RegisterOfDebHolders_AD04", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegisterOfDebHolders_AD04)
            Me.columnReportToMembers_AD03 = New Global.System.Data.DataColumn("ReportToMembers_AD03", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReportToMembers_AD03)
            Me.columnReportToMembers_AD04 = New Global.System.Data.DataColumn("ReportToMembers_AD04", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReportToMembers_AD04)
            Me.columnRegisterOfInterests_AD03 = New Global.System.Data.DataColumn("RegisterOfInterests_AD03", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegisterOfInterests_AD03)
            Me.columnRegisterOfInterests_AD04 = New Global.System.Data.DataColumn("RegisterOfInterests_AD04", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegisterOfInterests_AD04)
            Me.columnInstrOfCharges_EWI_AD03 = New Global.System.Data.DataColumn("InstrOfCharges_EWI_AD03", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInstrOfCharges_EWI_AD03)
            Me.columnInstrOfCharges_EWI_AD04 = New Global.System.Data.DataColumn("InstrOfCharges_EWI_AD04", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInstrOfCharges_EWI_AD04)
            Me.columnInstrOfCharges_SCO_AD03 = New Global.System.Data.DataColumn("InstrOfCharges_SCO_AD03", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInstrOfCharges_SCO_AD03)
            Me.columnInstrOfCharges_SCO_AD04 = New Global.System.Data.DataColumn("InstrOfCharges_SCO_AD04", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInstrOfCharges_SCO_AD04)
            Me.columnAddressType = New Global.System.Data.DataColumn("AddressType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAddressType)
            Me.columnPremise = New Global.System.Data.DataColumn("Premise", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPremise)
            Me.columnStreet = New Global.System.Data.DataColumn("Street", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStreet)
            Me.columnThoroughfare = New Global.System.Data.DataColumn("Thoroughfare", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThoroughfare)
            Me.columnPostTown = New Global.System.Data.DataColumn("PostTown", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPostTown)
            Me.columnCounty = New Global.System.Data.DataColumn("County", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCounty)
            Me.columnCountry = New Global.System.Data.DataColumn("Country", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCountry)
            Me.columnPostCode = New Global.System.Data.DataColumn("PostCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPostCode)
            Me.columnCareOfName = New Global.System.Data.DataColumn("CareOfName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCareOfName)
            Me.columnPoBox = New Global.System.Data.DataColumn("PoBox", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPoBox)
            Me.columnRegisterOfPSCs_Ind = New Global.System.Data.DataColumn("RegisterOfPSCs_Ind", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegisterOfPSCs_Ind)
            Me.columnRegisterOfPSCs_AD03 = New Global.System.Data.DataColumn("RegisterOfPSCs_AD03", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegisterOfPSCs_AD03)
            Me.columnRegisterOfPSCs_AD04 = New Global.System.Data.DataColumn("RegisterOfPSCs_AD04", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegisterOfPSCs_AD04)
            Me.columnHistoricRegisterOfPSCs_Ind = New Global.System.Data.DataColumn("HistoricRegisterOfPSCs_Ind", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHistoricRegisterOfPSCs_Ind)
            Me.columnHistoricRegisterOfPSCs_AD03 = New Global.System.Data.DataColumn("HistoricRegisterOfPSCs_AD03", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHistoricRegisterOfPSCs_AD03)
            Me.columnHistoricRegisterOfPSCs_AD04 = New Global.System.Data.DataColumn("HistoricRegisterOfPSCs_AD04", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHistoricRegisterOfPSCs_AD04)
            Me.columnHistoricRegisterOfMembers_Ind = New Global.System.Data.DataColumn("HistoricRegisterOfMembers_Ind", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHistoricRegisterOfMembers_Ind)
            Me.columnHistoricRegisterOfMembers_AD03 = New Global.System.Data.DataColumn("HistoricRegisterOfMembers_AD03", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHistoricRegisterOfMembers_AD03)
            Me.columnHistoricRegisterOfMembers_AD04 = New Global.System.Data.DataColumn("HistoricRegisterOfMembers_AD04", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHistoricRegisterOfMembers_AD04)
            Me.columnRegisterOfPSCs_CH_Ind = New Global.System.Data.DataColumn("RegisterOfPSCs_CH_Ind", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegisterOfPSCs_CH_Ind)
            Me.columnRegisterOfPSCs_CH_EH = New Global.System.Data.DataColumn("RegisterOfPSCs_CH_EH", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegisterOfPSCs_CH_EH)
            Me.columnRegisterOfPSCs_CH_EW = New Global.System.Data.DataColumn("RegisterOfPSCs_CH_EW", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegisterOfPSCs_CH_EW)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnId}, true))
            Me.columnId.AllowDBNull = false
            Me.columnId.Unique = true
            Me.columnId.MaxLength = 50
            Me.columnClient_Id.MaxLength = 50
            Me.columnAddress_Id.MaxLength = 50
            Me.columnAddressType.MaxLength = 50
            Me.columnPremise.MaxLength = 100
            Me.columnStreet.MaxLength = 100
            Me.columnThoroughfare.MaxLength = 100
            Me.columnPostTown.MaxLength = 100
            Me.columnCounty.MaxLength = 100
            Me.columnCountry.MaxLength = 100
            Me.columnPostCode.MaxLength = 50
            Me.columnCareOfName.MaxLength = 100
            Me.columnPoBox.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewSAILRow() As SAILRow
            Return CType(Me.NewRow,SAILRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SAILRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SAILRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SAILRowChangedEvent) Is Nothing) Then
                RaiseEvent SAILRowChanged(Me, New SAILRowChangeEvent(CType(e.Row,SAILRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SAILRowChangingEvent) Is Nothing) Then
                RaiseEvent SAILRowChanging(Me, New SAILRowChangeEvent(CType(e.Row,SAILRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SAILRowDeletedEvent) Is Nothing) Then
                RaiseEvent SAILRowDeleted(Me, New SAILRowChangeEvent(CType(e.Row,SAILRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SAILRowDeletingEvent) Is Nothing) Then
                RaiseEvent SAILRowDeleting(Me, New SAILRowChangeEvent(CType(e.Row,SAILRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveSAILRow(ByVal row As SAILRow)
            Me.Rows.Remove(row)
        End Sub
        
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
            attribute2.FixedValue = "SAILDataTable"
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
    Partial Public Class SICDataTable
        Inherits Global.System.Data.TypedTableBase(Of SICRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnSIC_Code As Global.System.Data.DataColumn
        
        Private columnSIC_Desc As Global.System.Data.DataColumn
        
        Private columnSIC_Section As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SIC"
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
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SIC_CodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSIC_Code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SIC_DescColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSIC_Desc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SIC_SectionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSIC_Section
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SICRow
            Get
                Return CType(Me.Rows(index),SICRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SICRowChanging As SICRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SICRowChanged As SICRowChangeEventHandler
        
        Private Sub SICDataTable_Initialized(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Initialized

        End Sub
    End Class
    
End Class
