'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("ds_Crystal"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class ds_Crystal
    Inherits Global.System.Data.DataSet
    
    Private tableAA01_AC_RefDate As AA01_AC_RefDateDataTable
    
    Private tableOfficer_Changes As Officer_ChangesDataTable
    
    Private tableAR_RegOffice As AR_RegOfficeDataTable
    
    Private tableAR_SailAddress As AR_SailAddressDataTable
    
    Private tableAR_Secretarys As AR_SecretarysDataTable
    
    Private tableAR_CorporateSecretarys As AR_CorporateSecretarysDataTable
    
    Private tableAR_Directors As AR_DirectorsDataTable
    
    Private tableAR_CorporateDirectors As AR_CorporateDirectorsDataTable
    
    Private tableClient_Store As Client_StoreDataTable
    
    Private tableAR_SailRecord As AR_SailRecordDataTable
    
    Private tableUKAddressLLP As UKAddressLLPDataTable
    
    Private tableNM01_Name_Change As NM01_Name_ChangeDataTable
    
    Private tableAR_StatementOfCap As AR_StatementOfCapDataTable
    
    Private tableAR_SCAP_Suppress As AR_SCAP_SuppressDataTable
    
    Private tableAR_VotingRights As AR_VotingRightsDataTable
    
    Private tableAR_ShareHolders As AR_ShareHoldersDataTable
    
    Private tableAR_VotingRightsCont As AR_VotingRightsContDataTable
    
    Private tableClientAndErrorString As ClientAndErrorStringDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("AA01_AC_RefDate")) Is Nothing) Then
                MyBase.Tables.Add(New AA01_AC_RefDateDataTable(ds.Tables("AA01_AC_RefDate")))
            End If
            If (Not (ds.Tables("Officer_Changes")) Is Nothing) Then
                MyBase.Tables.Add(New Officer_ChangesDataTable(ds.Tables("Officer_Changes")))
            End If
            If (Not (ds.Tables("AR_RegOffice")) Is Nothing) Then
                MyBase.Tables.Add(New AR_RegOfficeDataTable(ds.Tables("AR_RegOffice")))
            End If
            If (Not (ds.Tables("AR_SailAddress")) Is Nothing) Then
                MyBase.Tables.Add(New AR_SailAddressDataTable(ds.Tables("AR_SailAddress")))
            End If
            If (Not (ds.Tables("AR_Secretarys")) Is Nothing) Then
                MyBase.Tables.Add(New AR_SecretarysDataTable(ds.Tables("AR_Secretarys")))
            End If
            If (Not (ds.Tables("AR_CorporateSecretarys")) Is Nothing) Then
                MyBase.Tables.Add(New AR_CorporateSecretarysDataTable(ds.Tables("AR_CorporateSecretarys")))
            End If
            If (Not (ds.Tables("AR_Directors")) Is Nothing) Then
                MyBase.Tables.Add(New AR_DirectorsDataTable(ds.Tables("AR_Directors")))
            End If
            If (Not (ds.Tables("AR_CorporateDirectors")) Is Nothing) Then
                MyBase.Tables.Add(New AR_CorporateDirectorsDataTable(ds.Tables("AR_CorporateDirectors")))
            End If
            If (Not (ds.Tables("Client_Store")) Is Nothing) Then
                MyBase.Tables.Add(New Client_StoreDataTable(ds.Tables("Client_Store")))
            End If
            If (Not (ds.Tables("AR_SailRecord")) Is Nothing) Then
                MyBase.Tables.Add(New AR_SailRecordDataTable(ds.Tables("AR_SailRecord")))
            End If
            If (Not (ds.Tables("UKAddressLLP")) Is Nothing) Then
                MyBase.Tables.Add(New UKAddressLLPDataTable(ds.Tables("UKAddressLLP")))
            End If
            If (Not (ds.Tables("NM01_Name_Change")) Is Nothing) Then
                MyBase.Tables.Add(New NM01_Name_ChangeDataTable(ds.Tables("NM01_Name_Change")))
            End If
            If (Not (ds.Tables("AR_StatementOfCap")) Is Nothing) Then
                MyBase.Tables.Add(New AR_StatementOfCapDataTable(ds.Tables("AR_StatementOfCap")))
            End If
            If (Not (ds.Tables("AR_SCAP_Suppress")) Is Nothing) Then
                MyBase.Tables.Add(New AR_SCAP_SuppressDataTable(ds.Tables("AR_SCAP_Suppress")))
            End If
            If (Not (ds.Tables("AR_VotingRights")) Is Nothing) Then
                MyBase.Tables.Add(New AR_VotingRightsDataTable(ds.Tables("AR_VotingRights")))
            End If
            If (Not (ds.Tables("AR_ShareHolders")) Is Nothing) Then
                MyBase.Tables.Add(New AR_ShareHoldersDataTable(ds.Tables("AR_ShareHolders")))
            End If
            If (Not (ds.Tables("AR_VotingRightsCont")) Is Nothing) Then
                MyBase.Tables.Add(New AR_VotingRightsContDataTable(ds.Tables("AR_VotingRightsCont")))
            End If
            If (Not (ds.Tables("ClientAndErrorString")) Is Nothing) Then
                MyBase.Tables.Add(New ClientAndErrorStringDataTable(ds.Tables("ClientAndErrorString")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AA01_AC_RefDate() As AA01_AC_RefDateDataTable
        Get
            Return Me.tableAA01_AC_RefDate
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Officer_Changes() As Officer_ChangesDataTable
        Get
            Return Me.tableOfficer_Changes
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AR_RegOffice() As AR_RegOfficeDataTable
        Get
            Return Me.tableAR_RegOffice
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AR_SailAddress() As AR_SailAddressDataTable
        Get
            Return Me.tableAR_SailAddress
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AR_Secretarys() As AR_SecretarysDataTable
        Get
            Return Me.tableAR_Secretarys
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AR_CorporateSecretarys() As AR_CorporateSecretarysDataTable
        Get
            Return Me.tableAR_CorporateSecretarys
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AR_Directors() As AR_DirectorsDataTable
        Get
            Return Me.tableAR_Directors
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AR_CorporateDirectors() As AR_CorporateDirectorsDataTable
        Get
            Return Me.tableAR_CorporateDirectors
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Client_Store() As Client_StoreDataTable
        Get
            Return Me.tableClient_Store
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AR_SailRecord() As AR_SailRecordDataTable
        Get
            Return Me.tableAR_SailRecord
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property UKAddressLLP() As UKAddressLLPDataTable
        Get
            Return Me.tableUKAddressLLP
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property NM01_Name_Change() As NM01_Name_ChangeDataTable
        Get
            Return Me.tableNM01_Name_Change
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AR_StatementOfCap() As AR_StatementOfCapDataTable
        Get
            Return Me.tableAR_StatementOfCap
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AR_SCAP_Suppress() As AR_SCAP_SuppressDataTable
        Get
            Return Me.tableAR_SCAP_Suppress
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AR_VotingRights() As AR_VotingRightsDataTable
        Get
            Return Me.tableAR_VotingRights
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AR_ShareHolders() As AR_ShareHoldersDataTable
        Get
            Return Me.tableAR_ShareHolders
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AR_VotingRightsCont() As AR_VotingRightsContDataTable
        Get
            Return Me.tableAR_VotingRightsCont
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ClientAndErrorString() As ClientAndErrorStringDataTable
        Get
            Return Me.tableClientAndErrorString
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As ds_Crystal = CType(MyBase.Clone,ds_Crystal)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("AA01_AC_RefDate")) Is Nothing) Then
                MyBase.Tables.Add(New AA01_AC_RefDateDataTable(ds.Tables("AA01_AC_RefDate")))
            End If
            If (Not (ds.Tables("Officer_Changes")) Is Nothing) Then
                MyBase.Tables.Add(New Officer_ChangesDataTable(ds.Tables("Officer_Changes")))
            End If
            If (Not (ds.Tables("AR_RegOffice")) Is Nothing) Then
                MyBase.Tables.Add(New AR_RegOfficeDataTable(ds.Tables("AR_RegOffice")))
            End If
            If (Not (ds.Tables("AR_SailAddress")) Is Nothing) Then
                MyBase.Tables.Add(New AR_SailAddressDataTable(ds.Tables("AR_SailAddress")))
            End If
            If (Not (ds.Tables("AR_Secretarys")) Is Nothing) Then
                MyBase.Tables.Add(New AR_SecretarysDataTable(ds.Tables("AR_Secretarys")))
            End If
            If (Not (ds.Tables("AR_CorporateSecretarys")) Is Nothing) Then
                MyBase.Tables.Add(New AR_CorporateSecretarysDataTable(ds.Tables("AR_CorporateSecretarys")))
            End If
            If (Not (ds.Tables("AR_Directors")) Is Nothing) Then
                MyBase.Tables.Add(New AR_DirectorsDataTable(ds.Tables("AR_Directors")))
            End If
            If (Not (ds.Tables("AR_CorporateDirectors")) Is Nothing) Then
                MyBase.Tables.Add(New AR_CorporateDirectorsDataTable(ds.Tables("AR_CorporateDirectors")))
            End If
            If (Not (ds.Tables("Client_Store")) Is Nothing) Then
                MyBase.Tables.Add(New Client_StoreDataTable(ds.Tables("Client_Store")))
            End If
            If (Not (ds.Tables("AR_SailRecord")) Is Nothing) Then
                MyBase.Tables.Add(New AR_SailRecordDataTable(ds.Tables("AR_SailRecord")))
            End If
            If (Not (ds.Tables("UKAddressLLP")) Is Nothing) Then
                MyBase.Tables.Add(New UKAddressLLPDataTable(ds.Tables("UKAddressLLP")))
            End If
            If (Not (ds.Tables("NM01_Name_Change")) Is Nothing) Then
                MyBase.Tables.Add(New NM01_Name_ChangeDataTable(ds.Tables("NM01_Name_Change")))
            End If
            If (Not (ds.Tables("AR_StatementOfCap")) Is Nothing) Then
                MyBase.Tables.Add(New AR_StatementOfCapDataTable(ds.Tables("AR_StatementOfCap")))
            End If
            If (Not (ds.Tables("AR_SCAP_Suppress")) Is Nothing) Then
                MyBase.Tables.Add(New AR_SCAP_SuppressDataTable(ds.Tables("AR_SCAP_Suppress")))
            End If
            If (Not (ds.Tables("AR_VotingRights")) Is Nothing) Then
                MyBase.Tables.Add(New AR_VotingRightsDataTable(ds.Tables("AR_VotingRights")))
            End If
            If (Not (ds.Tables("AR_ShareHolders")) Is Nothing) Then
                MyBase.Tables.Add(New AR_ShareHoldersDataTable(ds.Tables("AR_ShareHolders")))
            End If
            If (Not (ds.Tables("AR_VotingRightsCont")) Is Nothing) Then
                MyBase.Tables.Add(New AR_VotingRightsContDataTable(ds.Tables("AR_VotingRightsCont")))
            End If
            If (Not (ds.Tables("ClientAndErrorString")) Is Nothing) Then
                MyBase.Tables.Add(New ClientAndErrorStringDataTable(ds.Tables("ClientAndErrorString")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableAA01_AC_RefDate = CType(MyBase.Tables("AA01_AC_RefDate"),AA01_AC_RefDateDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAA01_AC_RefDate) Is Nothing) Then
                Me.tableAA01_AC_RefDate.InitVars
            End If
        End If
        Me.tableOfficer_Changes = CType(MyBase.Tables("Officer_Changes"),Officer_ChangesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableOfficer_Changes) Is Nothing) Then
                Me.tableOfficer_Changes.InitVars
            End If
        End If
        Me.tableAR_RegOffice = CType(MyBase.Tables("AR_RegOffice"),AR_RegOfficeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAR_RegOffice) Is Nothing) Then
                Me.tableAR_RegOffice.InitVars
            End If
        End If
        Me.tableAR_SailAddress = CType(MyBase.Tables("AR_SailAddress"),AR_SailAddressDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAR_SailAddress) Is Nothing) Then
                Me.tableAR_SailAddress.InitVars
            End If
        End If
        Me.tableAR_Secretarys = CType(MyBase.Tables("AR_Secretarys"),AR_SecretarysDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAR_Secretarys) Is Nothing) Then
                Me.tableAR_Secretarys.InitVars
            End If
        End If
        Me.tableAR_CorporateSecretarys = CType(MyBase.Tables("AR_CorporateSecretarys"),AR_CorporateSecretarysDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAR_CorporateSecretarys) Is Nothing) Then
                Me.tableAR_CorporateSecretarys.InitVars
            End If
        End If
        Me.tableAR_Directors = CType(MyBase.Tables("AR_Directors"),AR_DirectorsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAR_Directors) Is Nothing) Then
                Me.tableAR_Directors.InitVars
            End If
        End If
        Me.tableAR_CorporateDirectors = CType(MyBase.Tables("AR_CorporateDirectors"),AR_CorporateDirectorsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAR_CorporateDirectors) Is Nothing) Then
                Me.tableAR_CorporateDirectors.InitVars
            End If
        End If
        Me.tableClient_Store = CType(MyBase.Tables("Client_Store"),Client_StoreDataTable)
        If (initTable = true) Then
            If (Not (Me.tableClient_Store) Is Nothing) Then
                Me.tableClient_Store.InitVars
            End If
        End If
        Me.tableAR_SailRecord = CType(MyBase.Tables("AR_SailRecord"),AR_SailRecordDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAR_SailRecord) Is Nothing) Then
                Me.tableAR_SailRecord.InitVars
            End If
        End If
        Me.tableUKAddressLLP = CType(MyBase.Tables("UKAddressLLP"),UKAddressLLPDataTable)
        If (initTable = true) Then
            If (Not (Me.tableUKAddressLLP) Is Nothing) Then
                Me.tableUKAddressLLP.InitVars
            End If
        End If
        Me.tableNM01_Name_Change = CType(MyBase.Tables("NM01_Name_Change"),NM01_Name_ChangeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableNM01_Name_Change) Is Nothing) Then
                Me.tableNM01_Name_Change.InitVars
            End If
        End If
        Me.tableAR_StatementOfCap = CType(MyBase.Tables("AR_StatementOfCap"),AR_StatementOfCapDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAR_StatementOfCap) Is Nothing) Then
                Me.tableAR_StatementOfCap.InitVars
            End If
        End If
        Me.tableAR_SCAP_Suppress = CType(MyBase.Tables("AR_SCAP_Suppress"),AR_SCAP_SuppressDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAR_SCAP_Suppress) Is Nothing) Then
                Me.tableAR_SCAP_Suppress.InitVars
            End If
        End If
        Me.tableAR_VotingRights = CType(MyBase.Tables("AR_VotingRights"),AR_VotingRightsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAR_VotingRights) Is Nothing) Then
                Me.tableAR_VotingRights.InitVars
            End If
        End If
        Me.tableAR_ShareHolders = CType(MyBase.Tables("AR_ShareHolders"),AR_ShareHoldersDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAR_ShareHolders) Is Nothing) Then
                Me.tableAR_ShareHolders.InitVars
            End If
        End If
        Me.tableAR_VotingRightsCont = CType(MyBase.Tables("AR_VotingRightsCont"),AR_VotingRightsContDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAR_VotingRightsCont) Is Nothing) Then
                Me.tableAR_VotingRightsCont.InitVars
            End If
        End If
        Me.tableClientAndErrorString = CType(MyBase.Tables("ClientAndErrorString"),ClientAndErrorStringDataTable)
        If (initTable = true) Then
            If (Not (Me.tableClientAndErrorString) Is Nothing) Then
                Me.tableClientAndErrorString.InitVars
            End If
        End If
    End Sub
End Class
