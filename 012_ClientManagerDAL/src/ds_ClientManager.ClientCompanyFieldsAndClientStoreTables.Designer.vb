Option Strict Off
Option Explicit On

Partial Public Class ds_ClientManager
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ClientCompanyFieldsDataTable
        Inherits Global.System.Data.TypedTableBase(Of ClientCompanyFieldsRow)
        
        Private columnClientCompanyFieldID As Global.System.Data.DataColumn
        
        Private columnClientRefno As Global.System.Data.DataColumn
        
        Private columnIncorporationDate As Global.System.Data.DataColumn
        
        Private columnStartedTradingDate As Global.System.Data.DataColumn
        
        Private columnCessationDate As Global.System.Data.DataColumn
        
        Private columnTaxRef As Global.System.Data.DataColumn
        
        Private columnAccountsOfficeRef As Global.System.Data.DataColumn
        
        Private columnPAYERef As Global.System.Data.DataColumn
        
        Private columnPAYEDistrict As Global.System.Data.DataColumn
        
        Private columnYearEnd As Global.System.Data.DataColumn
        
        Private columnAuthenticationCode As Global.System.Data.DataColumn
        
        Private columnDateOfDeath As Global.System.Data.DataColumn
        
        Private columnEmployerRef As Global.System.Data.DataColumn
        
        Private columnconame_filed As Global.System.Data.DataColumn
        
        Private columnconame_datefiled As Global.System.Data.DataColumn
        
        Private columnregoffice_address_filed As Global.System.Data.DataColumn
        
        Private columnregoffice_address_datefiled As Global.System.Data.DataColumn
        
        Private columnannual_return_datachanged As Global.System.Data.DataColumn
        
        Private columnannual_return_filed As Global.System.Data.DataColumn
        
        Private columnannual_return_datefiled As Global.System.Data.DataColumn
        
        Private columnaccounts_refdate_datachanged As Global.System.Data.DataColumn
        
        Private columnaccounts_refdate_filed As Global.System.Data.DataColumn
        
        Private columnaccounts_refdate_datefiled As Global.System.Data.DataColumn
        
        Private columnPSCEvent_datachanged As Global.System.Data.DataColumn
        
        Private columnPSCEvent_datefiled As Global.System.Data.DataColumn
        
        Private columnPSCEvent_filed As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ClientCompanyFieldsRowChanging As ClientCompanyFieldsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ClientCompanyFieldsRowChanged As ClientCompanyFieldsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ClientCompanyFieldsRowDeleting As ClientCompanyFieldsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ClientCompanyFieldsRowDeleted As ClientCompanyFieldsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnClientCompanyFieldID = MyBase.Columns("ClientCompanyFieldID")
            Me.columnClientRefno = MyBase.Columns("ClientRefno")
            Me.columnIncorporationDate = MyBase.Columns("IncorporationDate")
            Me.columnStartedTradingDate = MyBase.Columns("StartedTradingDate")
            Me.columnCessationDate = MyBase.Columns("CessationDate")
            Me.columnTaxRef = MyBase.Columns("TaxRef")
            Me.columnAccountsOfficeRef = MyBase.Columns("AccountsOfficeRef")
            Me.columnPAYERef = MyBase.Columns("PAYERef")
            Me.columnPAYEDistrict = MyBase.Columns("PAYEDistrict")
            Me.columnYearEnd = MyBase.Columns("YearEnd")
            Me.columnAuthenticationCode = MyBase.Columns("AuthenticationCode")
            Me.columnDateOfDeath = MyBase.Columns("DateOfDeath")
            Me.columnEmployerRef = MyBase.Columns("EmployerRef")
            Me.columnconame_filed = MyBase.Columns("coname_filed")
            Me.columnconame_datefiled = MyBase.Columns("coname_datefiled")
            Me.columnregoffice_address_filed = MyBase.Columns("regoffice_address_filed")
            Me.columnregoffice_address_datefiled = MyBase.Columns("regoffice_address_datefiled")
            Me.columnannual_return_datachanged = MyBase.Columns("annual_return_datachanged")
            Me.columnannual_return_filed = MyBase.Columns("annual_return_filed")
            Me.columnannual_return_datefiled = MyBase.Columns("annual_return_datefiled")
            Me.columnaccounts_refdate_datachanged = MyBase.Columns("accounts_refdate_datachanged")
            Me.columnaccounts_refdate_filed = MyBase.Columns("accounts_refdate_filed")
            Me.columnaccounts_refdate_datefiled = MyBase.Columns("accounts_refdate_datefiled")
            Me.columnPSCEvent_datachanged = MyBase.Columns("PSCEvent_datachanged")
            Me.columnPSCEvent_datefiled = MyBase.Columns("PSCEvent_datefiled")
            Me.columnPSCEvent_filed = MyBase.Columns("PSCEvent_filed")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnClientCompanyFieldID = New Global.System.Data.DataColumn("ClientCompanyFieldID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientCompanyFieldID)
            Me.columnClientRefno = New Global.System.Data.DataColumn("ClientRefno", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientRefno)
            Me.columnIncorporationDate = New Global.System.Data.DataColumn("IncorporationDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIncorporationDate)
            Me.columnStartedTradingDate = New Global.System.Data.DataColumn("StartedTradingDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStartedTradingDate)
            Me.columnCessationDate = New Global.System.Data.DataColumn("CessationDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCessationDate)
            Me.columnTaxRef = New Global.System.Data.DataColumn("TaxRef", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTaxRef)
            Me.columnAccountsOfficeRef = New Global.System.Data.DataColumn("AccountsOfficeRef", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountsOfficeRef)
            Me.columnPAYERef = New Global.System.Data.DataColumn("PAYERef", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPAYERef)
            Me.columnPAYEDistrict = New Global.System.Data.DataColumn("PAYEDistrict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPAYEDistrict)
            Me.columnYearEnd = New Global.System.Data.DataColumn("YearEnd", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnYearEnd)
            Me.columnAuthenticationCode = New Global.System.Data.DataColumn("AuthenticationCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuthenticationCode)
            Me.columnDateOfDeath = New Global.System.Data.DataColumn("DateOfDeath", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateOfDeath)
            Me.columnEmployerRef = New Global.System.Data.DataColumn("EmployerRef", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmployerRef)
            Me.columnconame_filed = New Global.System.Data.DataColumn("coname_filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnconame_filed)
            Me.columnconame_datefiled = New Global.System.Data.DataColumn("coname_datefiled", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnconame_datefiled)
            Me.columnregoffice_address_filed = New Global.System.Data.DataColumn("regoffice_address_filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnregoffice_address_filed)
            Me.columnregoffice_address_datefiled = New Global.System.Data.DataColumn("regoffice_address_datefiled", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnregoffice_address_datefiled)
            Me.columnannual_return_datachanged = New Global.System.Data.DataColumn("annual_return_datachanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannual_return_datachanged)
            Me.columnannual_return_filed = New Global.System.Data.DataColumn("annual_return_filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannual_return_filed)
            Me.columnannual_return_datefiled = New Global.System.Data.DataColumn("annual_return_datefiled", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannual_return_datefiled)
            Me.columnaccounts_refdate_datachanged = New Global.System.Data.DataColumn("accounts_refdate_datachanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccounts_refdate_datachanged)
            Me.columnaccounts_refdate_filed = New Global.System.Data.DataColumn("accounts_refdate_filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccounts_refdate_filed)
            Me.columnaccounts_refdate_datefiled = New Global.System.Data.DataColumn("accounts_refdate_datefiled", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccounts_refdate_datefiled)
            Me.columnPSCEvent_datachanged = New Global.System.Data.DataColumn("PSCEvent_datachanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPSCEvent_datachanged)
            Me.columnPSCEvent_datefiled = New Global.System.Data.DataColumn("PSCEvent_datefiled", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPSCEvent_datefiled)
            Me.columnPSCEvent_filed = New Global.System.Data.DataColumn("PSCEvent_filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPSCEvent_filed)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnClientCompanyFieldID}, true))
            Me.columnClientCompanyFieldID.AutoIncrement = true
            Me.columnClientCompanyFieldID.AutoIncrementSeed = -1
            Me.columnClientCompanyFieldID.AutoIncrementStep = -1
            Me.columnClientCompanyFieldID.AllowDBNull = false
            Me.columnClientCompanyFieldID.Unique = true
            Me.columnTaxRef.MaxLength = 20
            Me.columnAccountsOfficeRef.MaxLength = 20
            Me.columnPAYERef.MaxLength = 20
            Me.columnPAYEDistrict.MaxLength = 50
            Me.columnAuthenticationCode.MaxLength = 20
            Me.columnEmployerRef.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewClientCompanyFieldsRow() As ClientCompanyFieldsRow
            Return CType(Me.NewRow,ClientCompanyFieldsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ClientCompanyFieldsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ClientCompanyFieldsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ClientCompanyFieldsRowChangedEvent) Is Nothing) Then
                RaiseEvent ClientCompanyFieldsRowChanged(Me, New ClientCompanyFieldsRowChangeEvent(CType(e.Row,ClientCompanyFieldsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ClientCompanyFieldsRowChangingEvent) Is Nothing) Then
                RaiseEvent ClientCompanyFieldsRowChanging(Me, New ClientCompanyFieldsRowChangeEvent(CType(e.Row,ClientCompanyFieldsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ClientCompanyFieldsRowDeletedEvent) Is Nothing) Then
                RaiseEvent ClientCompanyFieldsRowDeleted(Me, New ClientCompanyFieldsRowChangeEvent(CType(e.Row,ClientCompanyFieldsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ClientCompanyFieldsRowDeletingEvent) Is Nothing) Then
                RaiseEvent ClientCompanyFieldsRowDeleting(Me, New ClientCompanyFieldsRowChangeEvent(CType(e.Row,ClientCompanyFieldsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveClientCompanyFieldsRow(ByVal row As ClientCompanyFieldsRow)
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
            attribute2.FixedValue = "ClientCompanyFieldsDataTable"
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
                            
                            Do While ((s1.Position <> s1.Length) _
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
    Partial Public Class ClientStoreDataTable
        Inherits Global.System.Data.TypedTableBase(Of CLIENTSTORERow)
        
        Private columnRefno As Global.System.Data.DataColumn
        
        Private columnCLIENTID As Global.System.Data.DataColumn
        
        Private columnTitle As Global.System.Data.DataColumn
        
        Private columnForename As Global.System.Data.DataColumn
        
        Private columnSurname As Global.System.Data.DataColumn
        
        Private columnTYPE As Global.System.Data.DataColumn
        
        Private columnGender As Global.System.Data.DataColumn
        
        Private columnUserCode As Global.System.Data.DataColumn
        
        Private columnCONTACT As Global.System.Data.DataColumn
        
        Private columnDESCRIPTION As Global.System.Data.DataColumn
        
        Private columnPHONE As Global.System.Data.DataColumn
        
        Private columnFAX As Global.System.Data.DataColumn
        
        Private columnEMAIL As Global.System.Data.DataColumn
        
        Private columnASSIGNEDTO As Global.System.Data.DataColumn
        
        Private columnRegisteredNo As Global.System.Data.DataColumn
        
        Private columnDateCreated As Global.System.Data.DataColumn
        
        Private columnNINO As Global.System.Data.DataColumn
        
        Private columnDateofBirth As Global.System.Data.DataColumn
        
        Private columnBNAME As Global.System.Data.DataColumn
        
        Private columnSTATUS As Global.System.Data.DataColumn
        
        Private columnUTYPE As Global.System.Data.DataColumn
        
        Private columnAssociated As Global.System.Data.DataColumn
        
        Private columnUTR As Global.System.Data.DataColumn
        
        Private columnTaxDistrict As Global.System.Data.DataColumn
        
        Private columnEmployerReference As Global.System.Data.DataColumn
        
        Private columnLockedTo As Global.System.Data.DataColumn
        
        Private columnIsSelfAssessment As Global.System.Data.DataColumn
        
        Private columnPAYERef As Global.System.Data.DataColumn
        
        Private columnPAYEDistrict As Global.System.Data.DataColumn
        
        Private columnREPID As Global.System.Data.DataColumn
        
        Private columnVATNo As Global.System.Data.DataColumn
        
        Private columninvisible As Global.System.Data.DataColumn
        
        Private columnOccupation As Global.System.Data.DataColumn
        
        Private columnNationality As Global.System.Data.DataColumn
        
        Private columnGovLaw As Global.System.Data.DataColumn
        
        Private columnLegalForm As Global.System.Data.DataColumn
        
        Private columnVisibleToClientManager As Global.System.Data.DataColumn
        
        Private columnEEA As Global.System.Data.DataColumn
        
        Private columnOfficerSurname As Global.System.Data.DataColumn
        
        Private columnOfficerForename As Global.System.Data.DataColumn
        
        Private columnPrevName_Title As Global.System.Data.DataColumn
        
        Private columnPrevName_Surname As Global.System.Data.DataColumn
        
        Private columnPrevName_Forenames As Global.System.Data.DataColumn
        
        Private columnAuth1_Text As Global.System.Data.DataColumn
        
        Private columnAuth1_Value As Global.System.Data.DataColumn
        
        Private columnAuth2_Text As Global.System.Data.DataColumn
        
        Private columnAuth2_Value As Global.System.Data.DataColumn
        
        Private columnAuth3_Text As Global.System.Data.DataColumn
        
        Private columnAuth3_Value As Global.System.Data.DataColumn
        
        Private columnLast_ACS_MadeUpTo As Global.System.Data.DataColumn
        
        Private columnNext_ACS_MadeUpTo As Global.System.Data.DataColumn
        
        Private columnLast_AR_MadeUpTo As Global.System.Data.DataColumn
        
        Private columnNext_AR_MadeUpTo As Global.System.Data.DataColumn
        
        Private columnNext_AR_Due As Global.System.Data.DataColumn
        
        Private columnNext_ACS_Due As Global.System.Data.DataColumn
        
        Private columnLastFullMembersList As Global.System.Data.DataColumn
        
        Private columnconame_cosec_change As Global.System.Data.DataColumn
        
        Private columnDateLastChecked_Company As Global.System.Data.DataColumn
        
        Private columnDateLastChecked_Detail As Global.System.Data.DataColumn
        
        Private columnLatestStatus_Company As Global.System.Data.DataColumn
        
        Private columnLatestStatus_Detail As Global.System.Data.DataColumn
        
        Private columnRegOfficeAtPresenter As Global.System.Data.DataColumn
        
        Private columnCareOfPresenter As Global.System.Data.DataColumn
        
        Private columnCareOfName As Global.System.Data.DataColumn
        
        Private columnPlaceOfReg As Global.System.Data.DataColumn
        
        Private columnCAC As Global.System.Data.DataColumn
        
        Private columnDoormantCompany As Global.System.Data.DataColumn
        
        Private columnSIC1 As Global.System.Data.DataColumn
        
        Private columnSIC2 As Global.System.Data.DataColumn
        
        Private columnSIC3 As Global.System.Data.DataColumn
        
        Private columnSIC4 As Global.System.Data.DataColumn
        
        Private columnMemberOfPROOF As Global.System.Data.DataColumn
        
        Private columnWEB As Global.System.Data.DataColumn
        
        Private columnMOBILE As Global.System.Data.DataColumn
        
        Private columnCharityRegistrationNumber As Global.System.Data.DataColumn
        
        Private columnCountryOfLegislation As Global.System.Data.DataColumn
        
        Private columnCosecType As Global.System.Data.DataColumn
        
        Private columnCountryForLegislation As Global.System.Data.DataColumn
        
        Private columnOpenspaceUsername As Global.System.Data.DataColumn
        
        Private columnBRAROZOVisibleID As Global.System.Data.DataColumn
        
        Private columnBRAROZOInternalID As Global.System.Data.DataColumn
        
        Private columnBRAROZOClientType As Global.System.Data.DataColumn
        
        Private columnClientCompanyGUID As Global.System.Data.DataColumn
        
        Private columnClientConsentGiven As Global.System.Data.DataColumn
        
        Private columnNAME As Global.System.Data.DataColumn
        
        Private columnSection60 As Global.System.Data.DataColumn
        
        Private columnPSCRegisterState As Global.System.Data.DataColumn
        
        Private columnPSCRegisterLastChanged As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CLIENTSTORERowChanging As CLIENTSTORERowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CLIENTSTORERowChanged As CLIENTSTORERowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CLIENTSTORERowDeleting As CLIENTSTORERowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CLIENTSTORERowDeleted As CLIENTSTORERowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "CLIENTSTORE"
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
        Public ReadOnly Property RefnoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRefno
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CLIENTIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCLIENTID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTitle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ForenameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnForename
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SurnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSurname
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TYPEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTYPE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property GenderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGender
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property UserCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CONTACTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONTACT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DESCRIPTIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPTION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PHONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPHONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FAXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAX
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property EMAILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEMAIL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ASSIGNEDTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnASSIGNEDTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RegisteredNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegisteredNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DateCreatedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateCreated
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NINOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNINO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DateofBirthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateofBirth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property BNAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property STATUSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTATUS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property UTYPEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUTYPE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AssociatedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssociated
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property UTRColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUTR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TaxDistrictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTaxDistrict
            End Get
        End Property
        
        Private Sub ClientStoreDataTable_Initialized(ByVal sender As Object, ByVal e As Global.System.EventArgs) Handles Me.Initialized
            
        End Sub
    End Class
    
End Class
