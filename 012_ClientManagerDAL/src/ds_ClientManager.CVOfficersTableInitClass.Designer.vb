Option Strict Off
Option Explicit On

Partial Public Class ds_ClientManager
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CVOfficersDataTable
        Inherits Global.System.Data.TypedTableBase(Of CVOfficersRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnCVOfficerID = New Global.System.Data.DataColumn("CVOfficerID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCVOfficerID)
            Me.columnCompanyID = New Global.System.Data.DataColumn("CompanyID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCompanyID)
            Me.columnOfficerRefno = New Global.System.Data.DataColumn("OfficerRefno", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOfficerRefno)
            Me.columnOfficerTypeID = New Global.System.Data.DataColumn("OfficerTypeID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOfficerTypeID)
            Me.columnPersonName = New Global.System.Data.DataColumn("PersonName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPersonName)
            Me.columnPersonCode = New Global.System.Data.DataColumn("PersonCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPersonCode)
            Me.columnIsCorporation = New Global.System.Data.DataColumn("IsCorporation", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsCorporation)
            Me.columnNationality = New Global.System.Data.DataColumn("Nationality", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNationality)
            Me.columnDateOfBirth = New Global.System.Data.DataColumn("DateOfBirth", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateOfBirth)
            Me.columnOccupation = New Global.System.Data.DataColumn("Occupation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOccupation)
            Me.columnOfficerAddressType = New Global.System.Data.DataColumn("OfficerAddressType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOfficerAddressType)
            Me.columnDateAppointed = New Global.System.Data.DataColumn("DateAppointed", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateAppointed)
            Me.columnDateAppointedFiled = New Global.System.Data.DataColumn("DateAppointedFiled", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateAppointedFiled)
            Me.columnDateResigned = New Global.System.Data.DataColumn("DateResigned", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateResigned)
            Me.columnDateResignedFiled = New Global.System.Data.DataColumn("DateResignedFiled", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateResignedFiled)
            Me.columnLLP_CH_Member_Refno = New Global.System.Data.DataColumn("LLP_CH_Member_Refno", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLLP_CH_Member_Refno)
            Me.columnLLP_DesignatedMember = New Global.System.Data.DataColumn("LLP_DesignatedMember", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLLP_DesignatedMember)
            Me.columnAuth1_Text = New Global.System.Data.DataColumn("Auth1_Text", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuth1_Text)
            Me.columnAuth1_Value = New Global.System.Data.DataColumn("Auth1_Value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuth1_Value)
            Me.columnAuth2_Text = New Global.System.Data.DataColumn("Auth2_Text", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuth2_Text)
            Me.columnAuth2_Value = New Global.System.Data.DataColumn("Auth2_Value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuth2_Value)
            Me.columnAuth3_Text = New Global.System.Data.DataColumn("Auth3_Text", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuth3_Text)
            Me.columnAuth3_Value = New Global.System.Data.DataColumn("Auth3_Value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuth3_Value)
            Me.columnUseDefaultAuth = New Global.System.Data.DataColumn("UseDefaultAuth", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUseDefaultAuth)
            Me.columnRepId = New Global.System.Data.DataColumn("RepId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRepId)
            Me.columnName_Filed = New Global.System.Data.DataColumn("Name_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName_Filed)
            Me.columnName_DateFiled = New Global.System.Data.DataColumn("Name_DateFiled", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName_DateFiled)
            Me.columnRegOffice_Filed = New Global.System.Data.DataColumn("RegOffice_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegOffice_Filed)
            Me.columnRegOffice_DateFiled = New Global.System.Data.DataColumn("RegOffice_DateFiled", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegOffice_DateFiled)
            Me.columnServiceAddress_Filed = New Global.System.Data.DataColumn("ServiceAddress_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnServiceAddress_Filed)
            Me.columnServiceAddress_DateFiled = New Global.System.Data.DataColumn("ServiceAddress_DateFiled", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnServiceAddress_DateFiled)
            Me.columnCountryOfRes_Filed = New Global.System.Data.DataColumn("CountryOfRes_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCountryOfRes_Filed)
            Me.columnCountryOfRes_DateFiled = New Global.System.Data.DataColumn("CountryOfRes_DateFiled", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCountryOfRes_DateFiled)
            Me.columnPlaceOfReg_Filed = New Global.System.Data.DataColumn("PlaceOfReg_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlaceOfReg_Filed)
            Me.columnPlaceOfReg_DateFiled = New Global.System.Data.DataColumn("PlaceOfReg_DateFiled", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlaceOfReg_DateFiled)
            Me.columnOccupation_Filed = New Global.System.Data.DataColumn("Occupation_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOccupation_Filed)
            Me.columnOccupation_DateFiled = New Global.System.Data.DataColumn("Occupation_DateFiled", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOccupation_DateFiled)
            Me.columnNationality_Filed = New Global.System.Data.DataColumn("Nationality_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNationality_Filed)
            Me.columnNationality_DateFiled = New Global.System.Data.DataColumn("Nationality_DateFiled", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNationality_DateFiled)
            Me.columnRegNo_Filed = New Global.System.Data.DataColumn("RegNo_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegNo_Filed)
            Me.columnRegNo_DateFiled = New Global.System.Data.DataColumn("RegNo_DateFiled", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegNo_DateFiled)
            Me.columnLegalForm_Filed = New Global.System.Data.DataColumn("LegalForm_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLegalForm_Filed)
            Me.columnLegalForm_DateFiled = New Global.System.Data.DataColumn("LegalForm_DateFiled", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLegalForm_DateFiled)
            Me.columnGovLaw_Filed = New Global.System.Data.DataColumn("GovLaw_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGovLaw_Filed)
            Me.columnGovLaw_DateFiled = New Global.System.Data.DataColumn("GovLaw_DateFiled", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGovLaw_DateFiled)
            Me.columnLLPMemberStat_Filed = New Global.System.Data.DataColumn("LLPMemberStat_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLLPMemberStat_Filed)
            Me.columnLLPMemberStat_DateFiled = New Global.System.Data.DataColumn("LLPMemberStat_DateFiled", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLLPMemberStat_DateFiled)
            Me.columnRegOffice_DataChanged = New Global.System.Data.DataColumn("RegOffice_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegOffice_DataChanged)
            Me.columnName_DataChanged = New Global.System.Data.DataColumn("Name_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName_DataChanged)
            Me.columnServiceAddress_DataChanged = New Global.System.Data.DataColumn("ServiceAddress_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnServiceAddress_DataChanged)
            Me.columnResAddress_DataChanged = New Global.System.Data.DataColumn("ResAddress_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnResAddress_DataChanged)
            Me.columnResAddress_Filed = New Global.System.Data.DataColumn("ResAddress_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnResAddress_Filed)
            Me.columnResAddress_DateFiled = New Global.System.Data.DataColumn("ResAddress_DateFiled", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnResAddress_DateFiled)
            Me.columnCountryOfRes_DataChanged = New Global.System.Data.DataColumn("CountryOfRes_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCountryOfRes_DataChanged)
            Me.columnPlaceOfReg_DataChanged = New Global.System.Data.DataColumn("PlaceOfReg_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlaceOfReg_DataChanged)
            Me.columnOccupation_DataChanged = New Global.System.Data.DataColumn("Occupation_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOccupation_DataChanged)
            Me.columnNationality_DataChanged = New Global.System.Data.DataColumn("Nationality_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNationality_DataChanged)
            Me.columnRegNo_DataChanged = New Global.System.Data.DataColumn("RegNo_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegNo_DataChanged)
            Me.columnLegalForm_DataChanged = New Global.System.Data.DataColumn("LegalForm_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLegalForm_DataChanged)
            Me.columnGovLaw_DataChanged = New Global.System.Data.DataColumn("GovLaw_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGovLaw_DataChanged)
            Me.columnLLPMemberStat_DataChanged = New Global.System.Data.DataColumn("LLPMemberStat_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLLPMemberStat_DataChanged)
            Me.columnAppointed_DataChanged = New Global.System.Data.DataColumn("Appointed_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointed_DataChanged)
            Me.columnAppointed_Filed = New Global.System.Data.DataColumn("Appointed_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointed_Filed)
            Me.columnAppointed_DateFiled = New Global.System.Data.DataColumn("Appointed_DateFiled", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointed_DateFiled)
            Me.columnResigned_DataChanged = New Global.System.Data.DataColumn("Resigned_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnResigned_DataChanged)
            Me.columnResigned_Filed = New Global.System.Data.DataColumn("Resigned_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnResigned_Filed)
            Me.columnResigned_DateFiled = New Global.System.Data.DataColumn("Resigned_DateFiled", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnResigned_DateFiled)
            Me.columnJointShareHolding = New Global.System.Data.DataColumn("JointShareHolding", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJointShareHolding)
            Me.columnConsentToAct = New Global.System.Data.DataColumn("ConsentToAct", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConsentToAct)
            Me.columnPSCCondition1 = New Global.System.Data.DataColumn("PSCCondition1", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPSCCondition1)
            Me.columnPSCCondition2 = New Global.System.Data.DataColumn("PSCCondition2", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPSCCondition2)
            Me.columnPSCCondition3 = New Global.System.Data.DataColumn("PSCCondition3", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPSCCondition3)
            Me.columnPSCCondition4 = New Global.System.Data.DataColumn("PSCCondition4", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPSCCondition4)
            Me.columnPSCCondition5 = New Global.System.Data.DataColumn("PSCCondition5", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPSCCondition5)
            Me.columnPSCDateChanged = New Global.System.Data.DataColumn("PSCDateChanged", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPSCDateChanged)
            Me.columnPSCStatus = New Global.System.Data.DataColumn("PSCStatus", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPSCStatus)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnCVOfficerID}, true))
            Me.columnCVOfficerID.AutoIncrement = true
            Me.columnCVOfficerID.AutoIncrementSeed = -1
            Me.columnCVOfficerID.AutoIncrementStep = -1
            Me.columnCVOfficerID.AllowDBNull = false
            Me.columnCVOfficerID.Unique = true
            Me.columnPersonName.MaxLength = 100
            Me.columnPersonCode.MaxLength = 40
            Me.columnNationality.MaxLength = 30
            Me.columnOccupation.MaxLength = 50
            Me.columnOfficerAddressType.MaxLength = 3
            Me.columnLLP_CH_Member_Refno.MaxLength = 50
            Me.columnAuth1_Text.MaxLength = 50
            Me.columnAuth1_Value.MaxLength = 3
            Me.columnAuth2_Text.MaxLength = 50
            Me.columnAuth2_Value.MaxLength = 3
            Me.columnAuth3_Text.MaxLength = 50
            Me.columnAuth3_Value.MaxLength = 3
            Me.columnRepId.MaxLength = 50
            Me.columnJointShareHolding.DefaultValue = CType(false,Object)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewCVOfficersRow() As CVOfficersRow
            Return CType(Me.NewRow,CVOfficersRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CVOfficersRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CVOfficersRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.CVOfficersRowChangedEvent) Is Nothing) Then
                RaiseEvent CVOfficersRowChanged(Me, New CVOfficersRowChangeEvent(CType(e.Row,CVOfficersRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.CVOfficersRowChangingEvent) Is Nothing) Then
                RaiseEvent CVOfficersRowChanging(Me, New CVOfficersRowChangeEvent(CType(e.Row,CVOfficersRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.CVOfficersRowDeletedEvent) Is Nothing) Then
                RaiseEvent CVOfficersRowDeleted(Me, New CVOfficersRowChangeEvent(CType(e.Row,CVOfficersRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.CVOfficersRowDeletingEvent) Is Nothing) Then
                RaiseEvent CVOfficersRowDeleting(Me, New CVOfficersRowChangeEvent(CType(e.Row,CVOfficersRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveCVOfficersRow(ByVal row As CVOfficersRow)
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
            attribute2.FixedValue = "CVOfficersDataTable"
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
