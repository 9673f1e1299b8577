Option Strict Off
Option Explicit On

Partial Public Class ds_ClientManager
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class PersonDataTable
        Inherits Global.System.Data.TypedTableBase(Of PersonRow)
        
        Private columnId As Global.System.Data.DataColumn
        
        Private columnNationality As Global.System.Data.DataColumn
        
        Private columnDOB As Global.System.Data.DataColumn
        
        Private columnNINO As Global.System.Data.DataColumn
        
        Private columnAdd1 As Global.System.Data.DataColumn
        
        Private columnAdd2 As Global.System.Data.DataColumn
        
        Private columnTown As Global.System.Data.DataColumn
        
        Private columnCounty As Global.System.Data.DataColumn
        
        Private columnPostcode As Global.System.Data.DataColumn
        
        Private columnCountryOfResidence As Global.System.Data.DataColumn
        
        Private columnEmailAddress As Global.System.Data.DataColumn
        
        Private columnNotes As Global.System.Data.DataColumn
        
        Private columnVisibleToClientManager As Global.System.Data.DataColumn
        
        Private columnPlaceOfRegistration As Global.System.Data.DataColumn
        
        Private columnCompanyType As Global.System.Data.DataColumn
        
        Private columnRegistrationNo As Global.System.Data.DataColumn
        
        Private columnGoverningLaw As Global.System.Data.DataColumn
        
        Private columnLegalForm As Global.System.Data.DataColumn
        
        Private columnToBeFiledAs As Global.System.Data.DataColumn
        
        Private columnEEA As Global.System.Data.DataColumn
        
        Private columnOfficerSurname As Global.System.Data.DataColumn
        
        Private columnOfficerForename As Global.System.Data.DataColumn
        
        Private columnAuth1_Text As Global.System.Data.DataColumn
        
        Private columnAuth1_Value As Global.System.Data.DataColumn
        
        Private columnAuth2_Text As Global.System.Data.DataColumn
        
        Private columnAuth2_Value As Global.System.Data.DataColumn
        
        Private columnAuth3_Text As Global.System.Data.DataColumn
        
        Private columnAuth3_Value As Global.System.Data.DataColumn
        
        Private columnOfficerAddressType As Global.System.Data.DataColumn
        
        Private columnOfficerOccupation As Global.System.Data.DataColumn
        
        Private columnOfficerTypeID As Global.System.Data.DataColumn
        
        Private columnLLP_CH_Member_Refno As Global.System.Data.DataColumn
        
        Private columnLLP_DesignatedMember As Global.System.Data.DataColumn
        
        Private columnDateAppointed As Global.System.Data.DataColumn
        
        Private columnDateLeft As Global.System.Data.DataColumn
        
        Private columnOfficerAuth1_Text As Global.System.Data.DataColumn
        
        Private columnOfficerAuth2_Text As Global.System.Data.DataColumn
        
        Private columnOfficerAuth3_Text As Global.System.Data.DataColumn
        
        Private columnOfficerAuth1_Value As Global.System.Data.DataColumn
        
        Private columnOfficerAuth2_Value As Global.System.Data.DataColumn
        
        Private columnOfficerAuth3_Value As Global.System.Data.DataColumn
        
        Private columnServiceAdd1 As Global.System.Data.DataColumn
        
        Private columnServiceAdd2 As Global.System.Data.DataColumn
        
        Private columnServiceTown As Global.System.Data.DataColumn
        
        Private columnServiceCounty As Global.System.Data.DataColumn
        
        Private columnServicePostcode As Global.System.Data.DataColumn
        
        Private columnServiceCountry As Global.System.Data.DataColumn
        
        Private columnUseDefaultAuth As Global.System.Data.DataColumn
        
        Private columnName_DataChanged As Global.System.Data.DataColumn
        
        Private columnName_Filed As Global.System.Data.DataColumn
        
        Private columnName_DateFiled As Global.System.Data.DataColumn
        
        Private columnRegOffice_DataChanged As Global.System.Data.DataColumn
        
        Private columnRegOffice_Filed As Global.System.Data.DataColumn
        
        Private columnRegOffice_DateFiled As Global.System.Data.DataColumn
        
        Private columnServiceAddress_DataChanged As Global.System.Data.DataColumn
        
        Private columnServiceAddress_Filed As Global.System.Data.DataColumn
        
        Private columnServiceAddress_DateFiled As Global.System.Data.DataColumn
        
        Private columnCountryOfRes_DataChanged As Global.System.Data.DataColumn
        
        Private columnCountryOfRes_Filed As Global.System.Data.DataColumn
        
        Private columnCountryOfRes_DateFiled As Global.System.Data.DataColumn
        
        Private columnPlaceOfReg_DataChanged As Global.System.Data.DataColumn
        
        Private columnPlaceOfReg_Filed As Global.System.Data.DataColumn
        
        Private columnPlaceOfReg_DateFiled As Global.System.Data.DataColumn
        
        Private columnOccupation_DataChanged As Global.System.Data.DataColumn
        
        Private columnOccupation_Filed As Global.System.Data.DataColumn
        
        Private columnOccupation_DateFiled As Global.System.Data.DataColumn
        
        Private columnNationality_DataChanged As Global.System.Data.DataColumn
        
        Private columnNationality_Filed As Global.System.Data.DataColumn
        
        Private columnNationality_DateFiled As Global.System.Data.DataColumn
        
        Private columnRegNo_DataChanged As Global.System.Data.DataColumn
        
        Private columnRegNo_Filed As Global.System.Data.DataColumn
        
        Private columnRegNo_DateFiled As Global.System.Data.DataColumn
        
        Private columnLegalForm_DataChanged As Global.System.Data.DataColumn
        
        Private columnLegalForm_Filed As Global.System.Data.DataColumn
        
        Private columnLegalForm_DateFiled As Global.System.Data.DataColumn
        
        Private columnGovLaw_DataChanged As Global.System.Data.DataColumn
        
        Private columnGovLaw_Filed As Global.System.Data.DataColumn
        
        Private columnGovLaw_DateFiled As Global.System.Data.DataColumn
        
        Private columnLLPMemberStat_DataChanged As Global.System.Data.DataColumn
        
        Private columnLLPMemberStat_Filed As Global.System.Data.DataColumn
        
        Private columnLLPMemberStat_DateFiled As Global.System.Data.DataColumn
        
        Private columnResAddress_DataChanged As Global.System.Data.DataColumn
        
        Private columnResAddress_Filed As Global.System.Data.DataColumn
        
        Private columnResAddress_DateFiled As Global.System.Data.DataColumn
        
        Private columnAppointed_DataChanged As Global.System.Data.DataColumn
        
        Private columnAppointed_Filed As Global.System.Data.DataColumn
        
        Private columnAppointed_DateFiled As Global.System.Data.DataColumn
        
        Private columnResigned_DateFiled As Global.System.Data.DataColumn
        
        Private columnResigned_Filed As Global.System.Data.DataColumn
        
        Private columnResigned_DataChanged As Global.System.Data.DataColumn
        
        Private columnJointShareHolding As Global.System.Data.DataColumn
        
        Private columnConsentToAct As Global.System.Data.DataColumn
        
        Private columnPSCCondition1 As Global.System.Data.DataColumn
        
        Private columnPSCCondition2 As Global.System.Data.DataColumn
        
        Private columnPSCCondition3 As Global.System.Data.DataColumn
        
        Private columnPSCCondition4 As Global.System.Data.DataColumn
        
        Private columnPSCCondition5 As Global.System.Data.DataColumn
        
        Private columnPSCDateChanged As Global.System.Data.DataColumn
        
        Private columnPSCStatus As Global.System.Data.DataColumn
        
        Private columnGender As Global.System.Data.DataColumn
        
        Private columnPersonType As Global.System.Data.DataColumn
        
        Private columnSurname As Global.System.Data.DataColumn
        
        Private columnForenames As Global.System.Data.DataColumn
        
        Private columnTitle As Global.System.Data.DataColumn
        
        Private columnReference As Global.System.Data.DataColumn
        
        Private columnPrevName_Title As Global.System.Data.DataColumn
        
        Private columnPrevName_Surname As Global.System.Data.DataColumn
        
        Private columnPrevName_Forenames As Global.System.Data.DataColumn
        
        Private columnDefaultOccupation As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event PersonRowChanging As PersonRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event PersonRowChanged As PersonRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event PersonRowDeleting As PersonRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event PersonRowDeleted As PersonRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Person"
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
        Public ReadOnly Property NationalityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNationality
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DOBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDOB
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
        Public ReadOnly Property Add1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdd1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Add2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdd2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TownColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTown
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CountyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCounty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PostcodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPostcode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CountryOfResidenceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCountryOfResidence
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property EmailAddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailAddress
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NotesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNotes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property VisibleToClientManagerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVisibleToClientManager
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PlaceOfRegistrationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPlaceOfRegistration
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CompanyTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCompanyType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RegistrationNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegistrationNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property GoverningLawColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGoverningLaw
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LegalFormColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLegalForm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ToBeFiledAsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnToBeFiledAs
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property EEAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEEA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OfficerSurnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOfficerSurname
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OfficerForenameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOfficerForename
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Auth1_TextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuth1_Text
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Auth1_ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuth1_Value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Auth2_TextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuth2_Text
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Auth2_ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuth2_Value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Auth3_TextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuth3_Text
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Auth3_ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuth3_Value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OfficerAddressTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOfficerAddressType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OfficerOccupationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOfficerOccupation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OfficerTypeIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOfficerTypeID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LLP_CH_Member_RefnoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLLP_CH_Member_Refno
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LLP_DesignatedMemberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLLP_DesignatedMember
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DateAppointedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateAppointed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DateLeftColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateLeft
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OfficerAuth1_TextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOfficerAuth1_Text
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OfficerAuth2_TextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOfficerAuth2_Text
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OfficerAuth3_TextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOfficerAuth3_Text
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OfficerAuth1_ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOfficerAuth1_Value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OfficerAuth2_ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOfficerAuth2_Value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OfficerAuth3_ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOfficerAuth3_Value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ServiceAdd1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnServiceAdd1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ServiceAdd2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnServiceAdd2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ServiceTownColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnServiceTown
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ServiceCountyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnServiceCounty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ServicePostcodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnServicePostcode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ServiceCountryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnServiceCountry
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property UseDefaultAuthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUseDefaultAuth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Name_DataChangedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnName_DataChanged
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Name_FiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnName_Filed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Name_DateFiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnName_DateFiled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RegOffice_DataChangedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegOffice_DataChanged
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RegOffice_FiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegOffice_Filed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RegOffice_DateFiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegOffice_DateFiled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ServiceAddress_DataChangedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnServiceAddress_DataChanged
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ServiceAddress_FiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnServiceAddress_Filed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ServiceAddress_DateFiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnServiceAddress_DateFiled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CountryOfRes_DataChangedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCountryOfRes_DataChanged
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CountryOfRes_FiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCountryOfRes_Filed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CountryOfRes_DateFiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCountryOfRes_DateFiled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PlaceOfReg_DataChangedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPlaceOfReg_DataChanged
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PlaceOfReg_FiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPlaceOfReg_Filed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PlaceOfReg_DateFiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPlaceOfReg_DateFiled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Occupation_DataChangedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOccupation_DataChanged
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Occupation_FiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOccupation_Filed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Occupation_DateFiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOccupation_DateFiled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Nationality_DataChangedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNationality_DataChanged
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Nationality_FiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNationality_Filed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Nationality_DateFiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNationality_DateFiled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RegNo_DataChangedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegNo_DataChanged
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RegNo_FiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegNo_Filed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RegNo_DateFiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegNo_DateFiled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LegalForm_DataChangedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLegalForm_DataChanged
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LegalForm_FiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLegalForm_Filed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LegalForm_DateFiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLegalForm_DateFiled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property GovLaw_DataChangedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGovLaw_DataChanged
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property GovLaw_FiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGovLaw_Filed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property GovLaw_DateFiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGovLaw_DateFiled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LLPMemberStat_DataChangedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLLPMemberStat_DataChanged
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LLPMemberStat_FiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLLPMemberStat_Filed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LLPMemberStat_DateFiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLLPMemberStat_DateFiled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ResAddress_DataChangedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnResAddress_DataChanged
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ResAddress_FiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnResAddress_Filed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ResAddress_DateFiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnResAddress_DateFiled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Appointed_DataChangedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAppointed_DataChanged
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Appointed_FiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAppointed_Filed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Appointed_DateFiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAppointed_DateFiled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Resigned_DateFiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnResigned_DateFiled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Resigned_FiledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnResigned_Filed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Resigned_DataChangedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnResigned_DataChanged
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JointShareHoldingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJointShareHolding
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ConsentToActColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConsentToAct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PSCCondition1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPSCCondition1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PSCCondition2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPSCCondition2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PSCCondition3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPSCCondition3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PSCCondition4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPSCCondition4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PSCCondition5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPSCCondition5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PSCDateChangedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPSCDateChanged
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PSCStatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPSCStatus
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
        Public ReadOnly Property PersonTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPersonType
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
        Public ReadOnly Property ForenamesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnForenames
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
        Public ReadOnly Property ReferenceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReference
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PrevName_TitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrevName_Title
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PrevName_SurnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrevName_Surname
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PrevName_ForenamesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrevName_Forenames
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DefaultOccupationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDefaultOccupation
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As PersonRow
            Get
                Return CType(Me.Rows(index),PersonRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddPersonRow(ByVal row As PersonRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddPersonRow( _
                    ByVal Id As String,  _
                    ByVal Nationality As String,  _
                    ByVal DOB As String,  _
                    ByVal NINO As String,  _
                    ByVal Add1 As String,  _
                    ByVal Add2 As String,  _
                    ByVal Town As String,  _
                    ByVal County As String,  _
                    ByVal Postcode As String,  _
                    ByVal CountryOfResidence As String,  _
                    ByVal EmailAddress As String,  _
                    ByVal Notes As String,  _
                    ByVal VisibleToClientManager As Boolean,  _
                    ByVal PlaceOfRegistration As String,  _
                    ByVal CompanyType As String,  _
                    ByVal RegistrationNo As String,  _
                    ByVal GoverningLaw As String,  _
                    ByVal LegalForm As String,  _
                    ByVal ToBeFiledAs As String,  _
                    ByVal EEA As Boolean,  _
                    ByVal OfficerSurname As String,  _
                    ByVal OfficerForename As String,  _
                    ByVal Auth1_Text As String,  _
                    ByVal Auth1_Value As String,  _
                    ByVal Auth2_Text As String,  _
                    ByVal Auth2_Value As String,  _
                    ByVal Auth3_Text As String,  _
                    ByVal Auth3_Value As String,  _
                    ByVal OfficerAddressType As String,  _
                    ByVal OfficerOccupation As String,  _
                    ByVal OfficerTypeID As Integer,  _
                    ByVal LLP_CH_Member_Refno As String,  _
                    ByVal LLP_DesignatedMember As Boolean,  _
                    ByVal DateAppointed As String,  _
                    ByVal DateLeft As String,  _
                    ByVal OfficerAuth1_Text As String,  _
                    ByVal OfficerAuth2_Text As String,  _
                    ByVal OfficerAuth3_Text As String,  _
                    ByVal OfficerAuth1_Value As String,  _
                    ByVal OfficerAuth2_Value As String,  _
                    ByVal OfficerAuth3_Value As String,  _
                    ByVal ServiceAdd1 As String,  _
                    ByVal ServiceAdd2 As String,  _
                    ByVal ServiceTown As String,  _
                    ByVal ServiceCounty As String,  _
                    ByVal ServicePostcode As String,  _
                    ByVal ServiceCountry As String,  _
                    ByVal UseDefaultAuth As Boolean,  _
                    ByVal Name_DataChanged As Boolean,  _
                    ByVal Name_Filed As Boolean,  _
                    ByVal Name_DateFiled As String,  _
                    ByVal RegOffice_DataChanged As Boolean,  _
                    ByVal RegOffice_Filed As Boolean,  _
                    ByVal RegOffice_DateFiled As String,  _
                    ByVal ServiceAddress_DataChanged As Boolean,  _
                    ByVal ServiceAddress_Filed As Boolean,  _
                    ByVal ServiceAddress_DateFiled As String,  _
                    ByVal CountryOfRes_DataChanged As Boolean,  _
                    ByVal CountryOfRes_Filed As Boolean,  _
                    ByVal CountryOfRes_DateFiled As String,  _
                    ByVal PlaceOfReg_DataChanged As Boolean,  _
                    ByVal PlaceOfReg_Filed As Boolean,  _
                    ByVal PlaceOfReg_DateFiled As String,  _
                    ByVal Occupation_DataChanged As Boolean,  _
                    ByVal Occupation_Filed As Boolean,  _
                    ByVal Occupation_DateFiled As String,  _
                    ByVal Nationality_DataChanged As Boolean,  _
                    ByVal Nationality_Filed As Boolean,  _
                    ByVal Nationality_DateFiled As String,  _
                    ByVal RegNo_DataChanged As Boolean,  _
                    ByVal RegNo_Filed As Boolean,  _
                    ByVal RegNo_DateFiled As String,  _
                    ByVal LegalForm_DataChanged As Boolean,  _
                    ByVal LegalForm_Filed As Boolean,  _
                    ByVal LegalForm_DateFiled As String,  _
                    ByVal GovLaw_DataChanged As Boolean,  _
                    ByVal GovLaw_Filed As Boolean,  _
                    ByVal GovLaw_DateFiled As String,  _
                    ByVal LLPMemberStat_DataChanged As Boolean,  _
                    ByVal LLPMemberStat_Filed As Boolean,  _
                    ByVal LLPMemberStat_DateFiled As String,  _
                    ByVal ResAddress_DataChanged As Boolean,  _
                    ByVal ResAddress_Filed As Boolean,  _
                    ByVal ResAddress_DateFiled As String,  _
                    ByVal Appointed_DataChanged As Boolean,  _
                    ByVal Appointed_Filed As Boolean,  _
                    ByVal Appointed_DateFiled As String,  _
                    ByVal Resigned_DateFiled As String,  _
                    ByVal Resigned_Filed As Boolean,  _
                    ByVal Resigned_DataChanged As Boolean,  _
                    ByVal JointShareHolding As Boolean,  _
                    ByVal ConsentToAct As Boolean,  _
                    ByVal PSCCondition1 As Integer,  _
                    ByVal PSCCondition2 As Integer,  _
                    ByVal PSCCondition3 As Integer,  _
                    ByVal PSCCondition4 As Integer,  _
                    ByVal PSCCondition5 As Integer,  _
                    ByVal PSCDateChanged As Date,  _
                    ByVal PSCStatus As Integer,  _
                    ByVal Gender As String,  _
                    ByVal PersonType As String,  _
                    ByVal Surname As String,  _
                    ByVal Forenames As String,  _
                    ByVal Title As String,  _
                    ByVal Reference As String,  _
                    ByVal PrevName_Title As String,  _
                    ByVal PrevName_Surname As String,  _
                    ByVal PrevName_Forenames As String,  _
                    ByVal DefaultOccupation As String) As PersonRow
            Dim rowPersonRow As PersonRow = CType(Me.NewRow,PersonRow)
            Dim columnValuesArray() As Object = New Object() {Id, Nationality, DOB, NINO, Add1, Add2, Town, County, Postcode, CountryOfResidence, EmailAddress, Notes, VisibleToClientManager, PlaceOfRegistration, CompanyType, RegistrationNo, GoverningLaw, LegalForm, ToBeFiledAs, EEA, OfficerSurname, OfficerForename, Auth1_Text, Auth1_Value, Auth2_Text, Auth2_Value, Auth3_Text, Auth3_Value, OfficerAddressType, OfficerOccupation, OfficerTypeID, LLP_CH_Member_Refno, LLP_DesignatedMember, DateAppointed, DateLeft, OfficerAuth1_Text, OfficerAuth2_Text, OfficerAuth3_Text, OfficerAuth1_Value, OfficerAuth2_Value, OfficerAuth3_Value, ServiceAdd1, ServiceAdd2, ServiceTown, ServiceCounty, ServicePostcode, ServiceCountry, UseDefaultAuth, Name_DataChanged, Name_Filed, Name_DateFiled, RegOffice_DataChanged, RegOffice_Filed, RegOffice_DateFiled, ServiceAddress_DataChanged, ServiceAddress_Filed, ServiceAddress_DateFiled, CountryOfRes_DataChanged, CountryOfRes_Filed, CountryOfRes_DateFiled, PlaceOfReg_DataChanged, PlaceOfReg_Filed, PlaceOfReg_DateFiled, Occupation_DataChanged, Occupation_Filed, Occupation_DateFiled, Nationality_DataChanged, Nationality_Filed, Nationality_DateFiled, RegNo_DataChanged, RegNo_Filed, RegNo_DateFiled, LegalForm_DataChanged, LegalForm_Filed, LegalForm_DateFiled, GovLaw_DataChanged, GovLaw_Filed, GovLaw_DateFiled, LLPMemberStat_DataChanged, LLPMemberStat_Filed, LLPMemberStat_DateFiled, ResAddress_DataChanged, ResAddress_Filed, ResAddress_DateFiled, Appointed_DataChanged, Appointed_Filed, Appointed_DateFiled, Resigned_DateFiled, Resigned_Filed, Resigned_DataChanged, JointShareHolding, ConsentToAct, PSCCondition1, PSCCondition2, PSCCondition3, PSCCondition4, PSCCondition5, PSCDateChanged, PSCStatus, Gender, PersonType, Surname, Forenames, Title, Reference, PrevName_Title, PrevName_Surname, PrevName_Forenames, DefaultOccupation}
            rowPersonRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowPersonRow)
            Return rowPersonRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindById(ByVal Id As String) As PersonRow
            Return CType(Me.Rows.Find(New Object() {Id}),PersonRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PersonDataTable = CType(MyBase.Clone,PersonDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PersonDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnNationality = MyBase.Columns("Nationality")
            Me.columnDOB = MyBase.Columns("DOB")
            Me.columnNINO = MyBase.Columns("NINO")
            Me.columnAdd1 = MyBase.Columns("Add1")
            Me.columnAdd2 = MyBase.Columns("Add2")
            Me.columnTown = MyBase.Columns("Town")
            Me.columnCounty = MyBase.Columns("County")
            Me.columnPostcode = MyBase.Columns("Postcode")
            Me.columnCountryOfResidence = MyBase.Columns("CountryOfResidence")
            Me.columnEmailAddress = MyBase.Columns("EmailAddress")
            Me.columnNotes = MyBase.Columns("Notes")
            Me.columnVisibleToClientManager = MyBase.Columns("VisibleToClientManager")
            Me.columnPlaceOfRegistration = MyBase.Columns("PlaceOfRegistration")
            Me.columnCompanyType = MyBase.Columns("CompanyType")
            Me.columnRegistrationNo = MyBase.Columns("RegistrationNo")
            Me.columnGoverningLaw = MyBase.Columns("GoverningLaw")
            Me.columnLegalForm = MyBase.Columns("LegalForm")
            Me.columnToBeFiledAs = MyBase.Columns("ToBeFiledAs")
            Me.columnEEA = MyBase.Columns("EEA")
            Me.columnOfficerSurname = MyBase.Columns("OfficerSurname")
            Me.columnOfficerForename = MyBase.Columns("OfficerForename")
            Me.columnAuth1_Text = MyBase.Columns("Auth1_Text")
            Me.columnAuth1_Value = MyBase.Columns("Auth1_Value")
            Me.columnAuth2_Text = MyBase.Columns("Auth2_Text")
            Me.columnAuth2_Value = MyBase.Columns("Auth2_Value")
            Me.columnAuth3_Text = MyBase.Columns("Auth3_Text")
            Me.columnAuth3_Value = MyBase.Columns("Auth3_Value")
            Me.columnOfficerAddressType = MyBase.Columns("OfficerAddressType")
            Me.columnOfficerOccupation = MyBase.Columns("OfficerOccupation")
            Me.columnOfficerTypeID = MyBase.Columns("OfficerTypeID")
            Me.columnLLP_CH_Member_Refno = MyBase.Columns("LLP_CH_Member_Refno")
            Me.columnLLP_DesignatedMember = MyBase.Columns("LLP_DesignatedMember")
            Me.columnDateAppointed = MyBase.Columns("DateAppointed")
            Me.columnDateLeft = MyBase.Columns("DateLeft")
            Me.columnOfficerAuth1_Text = MyBase.Columns("OfficerAuth1_Text")
            Me.columnOfficerAuth2_Text = MyBase.Columns("OfficerAuth2_Text")
            Me.columnOfficerAuth3_Text = MyBase.Columns("OfficerAuth3_Text")
            Me.columnOfficerAuth1_Value = MyBase.Columns("OfficerAuth1_Value")
            Me.columnOfficerAuth2_Value = MyBase.Columns("OfficerAuth2_Value")
            Me.columnOfficerAuth3_Value = MyBase.Columns("OfficerAuth3_Value")
            Me.columnServiceAdd1 = MyBase.Columns("ServiceAdd1")
            Me.columnServiceAdd2 = MyBase.Columns("ServiceAdd2")
            Me.columnServiceTown = MyBase.Columns("ServiceTown")
            Me.columnServiceCounty = MyBase.Columns("ServiceCounty")
            Me.columnServicePostcode = MyBase.Columns("ServicePostcode")
            Me.columnServiceCountry = MyBase.Columns("ServiceCountry")
            Me.columnUseDefaultAuth = MyBase.Columns("UseDefaultAuth")
            Me.columnName_DataChanged = MyBase.Columns("Name_DataChanged")
            Me.columnName_Filed = MyBase.Columns("Name_Filed")
            Me.columnName_DateFiled = MyBase.Columns("Name_DateFiled")
            Me.columnRegOffice_DataChanged = MyBase.Columns("RegOffice_DataChanged")
            Me.columnRegOffice_Filed = MyBase.Columns("RegOffice_Filed")
            Me.columnRegOffice_DateFiled = MyBase.Columns("RegOffice_DateFiled")
            Me.columnServiceAddress_DataChanged = MyBase.Columns("ServiceAddress_DataChanged")
            Me.columnServiceAddress_Filed = MyBase.Columns("ServiceAddress_Filed")
            Me.columnServiceAddress_DateFiled = MyBase.Columns("ServiceAddress_DateFiled")
            Me.columnCountryOfRes_DataChanged = MyBase.Columns("CountryOfRes_DataChanged")
            Me.columnCountryOfRes_Filed = MyBase.Columns("CountryOfRes_Filed")
            Me.columnCountryOfRes_DateFiled = MyBase.Columns("CountryOfRes_DateFiled")
            Me.columnPlaceOfReg_DataChanged = MyBase.Columns("PlaceOfReg_DataChanged")
            Me.columnPlaceOfReg_Filed = MyBase.Columns("PlaceOfReg_Filed")
            Me.columnPlaceOfReg_DateFiled = MyBase.Columns("PlaceOfReg_DateFiled")
            Me.columnOccupation_DataChanged = MyBase.Columns("Occupation_DataChanged")
            Me.columnOccupation_Filed = MyBase.Columns("Occupation_Filed")
            Me.columnOccupation_DateFiled = MyBase.Columns("Occupation_DateFiled")
            Me.columnNationality_DataChanged = MyBase.Columns("Nationality_DataChanged")
            Me.columnNationality_Filed = MyBase.Columns("Nationality_Filed")
            Me.columnNationality_DateFiled = MyBase.Columns("Nationality_DateFiled")
            Me.columnRegNo_DataChanged = MyBase.Columns("RegNo_DataChanged")
            Me.columnRegNo_Filed = MyBase.Columns("RegNo_Filed")
            Me.columnRegNo_DateFiled = MyBase.Columns("RegNo_DateFiled")
            Me.columnLegalForm_DataChanged = MyBase.Columns("LegalForm_DataChanged")
            Me.columnLegalForm_Filed = MyBase.Columns("LegalForm_Filed")
            Me.columnLegalForm_DateFiled = MyBase.Columns("LegalForm_DateFiled")
            Me.columnGovLaw_DataChanged = MyBase.Columns("GovLaw_DataChanged")
            Me.columnGovLaw_Filed = MyBase.Columns("GovLaw_Filed")
            Me.columnGovLaw_DateFiled = MyBase.Columns("GovLaw_DateFiled")
            Me.columnLLPMemberStat_DataChanged = MyBase.Columns("LLPMemberStat_DataChanged")
            Me.columnLLPMemberStat_Filed = MyBase.Columns("LLPMemberStat_Filed")
            Me.columnLLPMemberStat_DateFiled = MyBase.Columns("LLPMemberStat_DateFiled")
            Me.columnResAddress_DataChanged = MyBase.Columns("ResAddress_DataChanged")
            Me.columnResAddress_Filed = MyBase.Columns("ResAddress_Filed")
            Me.columnResAddress_DateFiled = MyBase.Columns("ResAddress_DateFiled")
            Me.columnAppointed_DataChanged = MyBase.Columns("Appointed_DataChanged")
            Me.columnAppointed_Filed = MyBase.Columns("Appointed_Filed")
            Me.columnAppointed_DateFiled = MyBase.Columns("Appointed_DateFiled")
            Me.columnResigned_DateFiled = MyBase.Columns("Resigned_DateFiled")
            Me.columnResigned_Filed = MyBase.Columns("Resigned_Filed")
            Me.columnResigned_DataChanged = MyBase.Columns("Resigned_DataChanged")
            Me.columnJointShareHolding = MyBase.Columns("JointShareHolding")
            Me.columnConsentToAct = MyBase.Columns("ConsentToAct")
            Me.columnPSCCondition1 = MyBase.Columns("PSCCondition1")
            Me.columnPSCCondition2 = MyBase.Columns("PSCCondition2")
            Me.columnPSCCondition3 = MyBase.Columns("PSCCondition3")
            Me.columnPSCCondition4 = MyBase.Columns("PSCCondition4")
            Me.columnPSCCondition5 = MyBase.Columns("PSCCondition5")
            Me.columnPSCDateChanged = MyBase.Columns("PSCDateChanged")
            Me.columnPSCStatus = MyBase.Columns("PSCStatus")
            Me.columnGender = MyBase.Columns("Gender")
            Me.columnPersonType = MyBase.Columns("PersonType")
            Me.columnSurname = MyBase.Columns("Surname")
            Me.columnForenames = MyBase.Columns("Forenames")
            Me.columnTitle = MyBase.Columns("Title")
            Me.columnReference = MyBase.Columns("Reference")
            Me.columnPrevName_Title = MyBase.Columns("PrevName_Title")
            Me.columnPrevName_Surname = MyBase.Columns("PrevName_Surname")
            Me.columnPrevName_Forenames = MyBase.Columns("PrevName_Forenames")
            Me.columnDefaultOccupation = MyBase.Columns("DefaultOccupation")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnNationality = New Global.System.Data.DataColumn("Nationality", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNationality)
            Me.columnDOB = New Global.System.Data.DataColumn("DOB", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDOB)
            Me.columnNINO = New Global.System.Data.DataColumn("NINO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNINO)
            Me.columnAdd1 = New Global.System.Data.DataColumn("Add1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdd1)
            Me.columnAdd2 = New Global.System.Data.DataColumn("Add2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdd2)
            Me.columnTown = New Global.System.Data.DataColumn("Town", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTown)
            Me.columnCounty = New Global.System.Data.DataColumn("County", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCounty)
            Me.columnPostcode = New Global.System.Data.DataColumn("Postcode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPostcode)
            Me.columnCountryOfResidence = New Global.System.Data.DataColumn("CountryOfResidence", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCountryOfResidence)
            Me.columnEmailAddress = New Global.System.Data.DataColumn("EmailAddress", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmailAddress)
            Me.columnNotes = New Global.System.Data.DataColumn("Notes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNotes)
            Me.columnVisibleToClientManager = New Global.System.Data.DataColumn("VisibleToClientManager", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVisibleToClientManager)
            Me.columnPlaceOfRegistration = New Global.System.Data.DataColumn("PlaceOfRegistration", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlaceOfRegistration)
            Me.columnCompanyType = New Global.System.Data.DataColumn("CompanyType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCompanyType)
            Me.columnRegistrationNo = New Global.System.Data.DataColumn("RegistrationNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegistrationNo)
            Me.columnGoverningLaw = New Global.System.Data.DataColumn("GoverningLaw", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGoverningLaw)
            Me.columnLegalForm = New Global.System.Data.DataColumn("LegalForm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLegalForm)
            Me.columnToBeFiledAs = New Global.System.Data.DataColumn("ToBeFiledAs", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnToBeFiledAs)
            Me.columnEEA = New Global.System.Data.DataColumn("EEA", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEEA)
            Me.columnOfficerSurname = New Global.System.Data.DataColumn("OfficerSurname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOfficerSurname)
            Me.columnOfficerForename = New Global.System.Data.DataColumn("OfficerForename", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOfficerForename)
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
            Me.columnOfficerAddressType = New Global.System.Data.DataColumn("OfficerAddressType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOfficerAddressType)
            Me.columnOfficerOccupation = New Global.System.Data.DataColumn("OfficerOccupation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOfficerOccupation)
            Me.columnOfficerTypeID = New Global.System.Data.DataColumn("OfficerTypeID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOfficerTypeID)
            Me.columnLLP_CH_Member_Refno = New Global.System.Data.DataColumn("LLP_CH_Member_Refno", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLLP_CH_Member_Refno)
            Me.columnLLP_DesignatedMember = New Global.System.Data.DataColumn("LLP_DesignatedMember", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLLP_DesignatedMember)
            Me.columnDateAppointed = New Global.System.Data.DataColumn("DateAppointed", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateAppointed)
            Me.columnDateLeft = New Global.System.Data.DataColumn("DateLeft", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateLeft)
            Me.columnOfficerAuth1_Text = New Global.System.Data.DataColumn("OfficerAuth1_Text", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOfficerAuth1_Text)
            Me.columnOfficerAuth2_Text = New Global.System.Data.DataColumn("OfficerAuth2_Text", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOfficerAuth2_Text)
            Me.columnOfficerAuth3_Text = New Global.System.Data.DataColumn("OfficerAuth3_Text", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOfficerAuth3_Text)
            Me.columnOfficerAuth1_Value = New Global.System.Data.DataColumn("OfficerAuth1_Value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOfficerAuth1_Value)
            Me.columnOfficerAuth2_Value = New Global.System.Data.DataColumn("OfficerAuth2_Value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOfficerAuth2_Value)
            Me.columnOfficerAuth3_Value = New Global.System.Data.DataColumn("OfficerAuth3_Value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOfficerAuth3_Value)
            Me.columnServiceAdd1 = New Global.System.Data.DataColumn("ServiceAdd1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnServiceAdd1)
            Me.columnServiceAdd2 = New Global.System.Data.DataColumn("ServiceAdd2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnServiceAdd2)
            Me.columnServiceTown = New Global.System.Data.DataColumn("ServiceTown", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnServiceTown)
            Me.columnServiceCounty = New Global.System.Data.DataColumn("ServiceCounty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnServiceCounty)
            Me.columnServicePostcode = New Global.System.Data.DataColumn("ServicePostcode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnServicePostcode)
            Me.columnServiceCountry = New Global.System.Data.DataColumn("ServiceCountry", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnServiceCountry)
            Me.columnUseDefaultAuth = New Global.System.Data.DataColumn("UseDefaultAuth", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUseDefaultAuth)
            Me.columnName_DataChanged = New Global.System.Data.DataColumn("Name_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName_DataChanged)
            Me.columnName_Filed = New Global.System.Data.DataColumn("Name_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName_Filed)
            Me.columnName_DateFiled = New Global.System.Data.DataColumn("Name_DateFiled", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName_DateFiled)
            Me.columnRegOffice_DataChanged = New Global.System.Data.DataColumn("RegOffice_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegOffice_DataChanged)
            Me.columnRegOffice_Filed = New Global.System.Data.DataColumn("RegOffice_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegOffice_Filed)
            Me.columnRegOffice_DateFiled = New Global.System.Data.DataColumn("RegOffice_DateFiled", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegOffice_DateFiled)
            Me.columnServiceAddress_DataChanged = New Global.System.Data.DataColumn("ServiceAddress_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnServiceAddress_DataChanged)
            Me.columnServiceAddress_Filed = New Global.System.Data.DataColumn("ServiceAddress_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnServiceAddress_Filed)
            Me.columnServiceAddress_DateFiled = New Global.System.Data.DataColumn("ServiceAddress_DateFiled", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnServiceAddress_DateFiled)
            Me.columnCountryOfRes_DataChanged = New Global.System.Data.DataColumn("CountryOfRes_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCountryOfRes_DataChanged)
            Me.columnCountryOfRes_Filed = New Global.System.Data.DataColumn("CountryOfRes_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCountryOfRes_Filed)
            Me.columnCountryOfRes_DateFiled = New Global.System.Data.DataColumn("CountryOfRes_DateFiled", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCountryOfRes_DateFiled)
            Me.columnPlaceOfReg_DataChanged = New Global.System.Data.DataColumn("PlaceOfReg_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlaceOfReg_DataChanged)
            Me.columnPlaceOfReg_Filed = New Global.System.Data.DataColumn("PlaceOfReg_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlaceOfReg_Filed)
            Me.columnPlaceOfReg_DateFiled = New Global.System.Data.DataColumn("PlaceOfReg_DateFiled", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlaceOfReg_DateFiled)
            Me.columnOccupation_DataChanged = New Global.System.Data.DataColumn("Occupation_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOccupation_DataChanged)
            Me.columnOccupation_Filed = New Global.System.Data.DataColumn("Occupation_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOccupation_Filed)
            Me.columnOccupation_DateFiled = New Global.System.Data.DataColumn("Occupation_DateFiled", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOccupation_DateFiled)
            Me.columnNationality_DataChanged = New Global.System.Data.DataColumn("Nationality_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNationality_DataChanged)
            Me.columnNationality_Filed = New Global.System.Data.DataColumn("Nationality_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNationality_Filed)
            Me.columnNationality_DateFiled = New Global.System.Data.DataColumn("Nationality_DateFiled", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNationality_DateFiled)
            Me.columnRegNo_DataChanged = New Global.System.Data.DataColumn("RegNo_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegNo_DataChanged)
            Me.columnRegNo_Filed = New Global.System.Data.DataColumn("RegNo_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegNo_Filed)
            Me.columnRegNo_DateFiled = New Global.System.Data.DataColumn("RegNo_DateFiled", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegNo_DateFiled)
            Me.columnLegalForm_DataChanged = New Global.System.Data.DataColumn("LegalForm_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLegalForm_DataChanged)
            Me.columnLegalForm_Filed = New Global.System.Data.DataColumn("LegalForm_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLegalForm_Filed)
            Me.columnLegalForm_DateFiled = New Global.System.Data.DataColumn("LegalForm_DateFiled", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLegalForm_DateFiled)
            Me.columnGovLaw_DataChanged = New Global.System.Data.DataColumn("GovLaw_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGovLaw_DataChanged)
            Me.columnGovLaw_Filed = New Global.System.Data.DataColumn("GovLaw_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGovLaw_Filed)
            Me.columnGovLaw_DateFiled = New Global.System.Data.DataColumn("GovLaw_DateFiled", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGovLaw_DateFiled)
            Me.columnLLPMemberStat_DataChanged = New Global.System.Data.DataColumn("LLPMemberStat_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLLPMemberStat_DataChanged)
            Me.columnLLPMemberStat_Filed = New Global.System.Data.DataColumn("LLPMemberStat_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLLPMemberStat_Filed)
            Me.columnLLPMemberStat_DateFiled = New Global.System.Data.DataColumn("LLPMemberStat_DateFiled", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLLPMemberStat_DateFiled)
            Me.columnResAddress_DataChanged = New Global.System.Data.DataColumn("ResAddress_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnResAddress_DataChanged)
            Me.columnResAddress_Filed = New Global.System.Data.DataColumn("ResAddress_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnResAddress_Filed)
            Me.columnResAddress_DateFiled = New Global.System.Data.DataColumn("ResAddress_DateFiled", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnResAddress_DateFiled)
            Me.columnAppointed_DataChanged = New Global.System.Data.DataColumn("Appointed_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointed_DataChanged)
            Me.columnAppointed_Filed = New Global.System.Data.DataColumn("Appointed_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointed_Filed)
            Me.columnAppointed_DateFiled = New Global.System.Data.DataColumn("Appointed_DateFiled", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointed_DateFiled)
            Me.columnResigned_DateFiled = New Global.System.Data.DataColumn("Resigned_DateFiled", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnResigned_DateFiled)
            Me.columnResigned_Filed = New Global.System.Data.DataColumn("Resigned_Filed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnResigned_Filed)
            Me.columnResigned_DataChanged = New Global.System.Data.DataColumn("Resigned_DataChanged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnResigned_DataChanged)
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
            Me.columnGender = New Global.System.Data.DataColumn("Gender", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGender)
            Me.columnPersonType = New Global.System.Data.DataColumn("PersonType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPersonType)
            Me.columnSurname = New Global.System.Data.DataColumn("Surname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSurname)
            Me.columnForenames = New Global.System.Data.DataColumn("Forenames", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnForenames)
            Me.columnTitle = New Global.System.Data.DataColumn("Title", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTitle)
            Me.columnReference = New Global.System.Data.DataColumn("Reference", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReference)
            Me.columnPrevName_Title = New Global.System.Data.DataColumn("PrevName_Title", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrevName_Title)
            Me.columnPrevName_Surname = New Global.System.Data.DataColumn("PrevName_Surname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrevName_Surname)
            Me.columnPrevName_Forenames = New Global.System.Data.DataColumn("PrevName_Forenames", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrevName_Forenames)
            Me.columnDefaultOccupation = New Global.System.Data.DataColumn("DefaultOccupation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDefaultOccupation)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnId}, true))
            Me.columnId.AllowDBNull = false
            Me.columnId.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewPersonRow() As PersonRow
            Return CType(Me.NewRow,PersonRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PersonRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PersonRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.PersonRowChangedEvent) Is Nothing) Then
                RaiseEvent PersonRowChanged(Me, New PersonRowChangeEvent(CType(e.Row,PersonRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.PersonRowChangingEvent) Is Nothing) Then
                RaiseEvent PersonRowChanging(Me, New PersonRowChangeEvent(CType(e.Row,PersonRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.PersonRowDeletedEvent) Is Nothing) Then
                RaiseEvent PersonRowDeleted(Me, New PersonRowChangeEvent(CType(e.Row,PersonRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.PersonRowDeletingEvent) Is Nothing) Then
                RaiseEvent PersonRowDeleting(Me, New PersonRowChangeEvent(CType(e.Row,PersonRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemovePersonRow(ByVal row As PersonRow)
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
            attribute2.FixedValue = "PersonDataTable"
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
    
    Partial Public Class PersonRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePerson = CType(Me.Table,PersonDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Id() As String
            Get
                Return CType(Me(Me.tablePerson.IdColumn),String)
            End Get
            Set
                Me(Me.tablePerson.IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Gender() As String
            Get
                Try 
                    Return CType(Me(Me.tablePerson.GenderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Gender' in table 'Person' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePerson.GenderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PersonType() As String
            Get
                Try 
                    Return CType(Me(Me.tablePerson.PersonTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PersonType' in table 'Person' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePerson.PersonTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Surname() As String
            Get
                Try 
                    Return CType(Me(Me.tablePerson.SurnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Surname' in table 'Person' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePerson.SurnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Forenames() As String
            Get
                Try 
                    Return CType(Me(Me.tablePerson.ForenamesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Forenames' in table 'Person' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePerson.ForenamesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Title() As String
            Get
                Try 
                    Return CType(Me(Me.tablePerson.TitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Title' in table 'Person' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePerson.TitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Reference() As String
            Get
                Try 
                    Return CType(Me(Me.tablePerson.ReferenceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Reference' in table 'Person' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePerson.ReferenceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PrevName_Title() As String
            Get
                Try 
                    Return CType(Me(Me.tablePerson.PrevName_TitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrevName_Title' in table 'Person' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePerson.PrevName_TitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PrevName_Surname() As String
            Get
                Try 
                    Return CType(Me(Me.tablePerson.PrevName_SurnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrevName_Surname' in table 'Person' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePerson.PrevName_SurnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PrevName_Forenames() As String
            Get
                Try 
                    Return CType(Me(Me.tablePerson.PrevName_ForenamesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrevName_Forenames' in table 'Person' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePerson.PrevName_ForenamesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DefaultOccupation() As String
            Get
                Try 
                    Return CType(Me(Me.tablePerson.DefaultOccupationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DefaultOccupation' in table 'Person' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePerson.DefaultOccupationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetEmailAddressNull()
            Me(Me.tablePerson.EmailAddressColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNotesNull() As Boolean
            Return Me.IsNull(Me.tablePerson.NotesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNotesNull()
            Me(Me.tablePerson.NotesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsVisibleToClientManagerNull() As Boolean
            Return Me.IsNull(Me.tablePerson.VisibleToClientManagerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetVisibleToClientManagerNull()
            Me(Me.tablePerson.VisibleToClientManagerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPlaceOfRegistrationNull() As Boolean
            Return Me.IsNull(Me.tablePerson.PlaceOfRegistrationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPlaceOfRegistrationNull()
            Me(Me.tablePerson.PlaceOfRegistrationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCompanyTypeNull() As Boolean
            Return Me.IsNull(Me.tablePerson.CompanyTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCompanyTypeNull()
            Me(Me.tablePerson.CompanyTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRegistrationNoNull() As Boolean
            Return Me.IsNull(Me.tablePerson.RegistrationNoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRegistrationNoNull()
            Me(Me.tablePerson.RegistrationNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsGoverningLawNull() As Boolean
            Return Me.IsNull(Me.tablePerson.GoverningLawColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetGoverningLawNull()
            Me(Me.tablePerson.GoverningLawColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLegalFormNull() As Boolean
            Return Me.IsNull(Me.tablePerson.LegalFormColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLegalFormNull()
            Me(Me.tablePerson.LegalFormColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsToBeFiledAsNull() As Boolean
            Return Me.IsNull(Me.tablePerson.ToBeFiledAsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetToBeFiledAsNull()
            Me(Me.tablePerson.ToBeFiledAsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsEEANull() As Boolean
            Return Me.IsNull(Me.tablePerson.EEAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetEEANull()
            Me(Me.tablePerson.EEAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOfficerSurnameNull() As Boolean
            Return Me.IsNull(Me.tablePerson.OfficerSurnameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOfficerSurnameNull()
            Me(Me.tablePerson.OfficerSurnameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOfficerForenameNull() As Boolean
            Return Me.IsNull(Me.tablePerson.OfficerForenameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOfficerForenameNull()
            Me(Me.tablePerson.OfficerForenameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAuth1_TextNull() As Boolean
            Return Me.IsNull(Me.tablePerson.Auth1_TextColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAuth1_TextNull()
            Me(Me.tablePerson.Auth1_TextColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAuth1_ValueNull() As Boolean
            Return Me.IsNull(Me.tablePerson.Auth1_ValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAuth1_ValueNull()
            Me(Me.tablePerson.Auth1_ValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAuth2_TextNull() As Boolean
            Return Me.IsNull(Me.tablePerson.Auth2_TextColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAuth2_TextNull()
            Me(Me.tablePerson.Auth2_TextColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAuth2_ValueNull() As Boolean
            Return Me.IsNull(Me.tablePerson.Auth2_ValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAuth2_ValueNull()
            Me(Me.tablePerson.Auth2_ValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAuth3_TextNull() As Boolean
            Return Me.IsNull(Me.tablePerson.Auth3_TextColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAuth3_TextNull()
            Me(Me.tablePerson.Auth3_TextColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAuth3_ValueNull() As Boolean
            Return Me.IsNull(Me.tablePerson.Auth3_ValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAuth3_ValueNull()
            Me(Me.tablePerson.Auth3_ValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOfficerAddressTypeNull() As Boolean
            Return Me.IsNull(Me.tablePerson.OfficerAddressTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOfficerAddressTypeNull()
            Me(Me.tablePerson.OfficerAddressTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOfficerOccupationNull() As Boolean
            Return Me.IsNull(Me.tablePerson.OfficerOccupationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOfficerOccupationNull()
            Me(Me.tablePerson.OfficerOccupationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOfficerTypeIDNull() As Boolean
            Return Me.IsNull(Me.tablePerson.OfficerTypeIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOfficerTypeIDNull()
            Me(Me.tablePerson.OfficerTypeIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLLP_CH_Member_RefnoNull() As Boolean
            Return Me.IsNull(Me.tablePerson.LLP_CH_Member_RefnoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLLP_CH_Member_RefnoNull()
            Me(Me.tablePerson.LLP_CH_Member_RefnoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLLP_DesignatedMemberNull() As Boolean
            Return Me.IsNull(Me.tablePerson.LLP_DesignatedMemberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLLP_DesignatedMemberNull()
            Me(Me.tablePerson.LLP_DesignatedMemberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDateAppointedNull() As Boolean
            Return Me.IsNull(Me.tablePerson.DateAppointedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDateAppointedNull()
            Me(Me.tablePerson.DateAppointedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDateLeftNull() As Boolean
            Return Me.IsNull(Me.tablePerson.DateLeftColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDateLeftNull()
            Me(Me.tablePerson.DateLeftColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOfficerAuth1_TextNull() As Boolean
            Return Me.IsNull(Me.tablePerson.OfficerAuth1_TextColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOfficerAuth1_TextNull()
            Me(Me.tablePerson.OfficerAuth1_TextColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOfficerAuth2_TextNull() As Boolean
            Return Me.IsNull(Me.tablePerson.OfficerAuth2_TextColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOfficerAuth2_TextNull()
            Me(Me.tablePerson.OfficerAuth2_TextColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOfficerAuth3_TextNull() As Boolean
            Return Me.IsNull(Me.tablePerson.OfficerAuth3_TextColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOfficerAuth3_TextNull()
            Me(Me.tablePerson.OfficerAuth3_TextColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOfficerAuth1_ValueNull() As Boolean
            Return Me.IsNull(Me.tablePerson.OfficerAuth1_ValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOfficerAuth1_ValueNull()
            Me(Me.tablePerson.OfficerAuth1_ValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOfficerAuth2_ValueNull() As Boolean
            Return Me.IsNull(Me.tablePerson.OfficerAuth2_ValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOfficerAuth2_ValueNull()
            Me(Me.tablePerson.OfficerAuth2_ValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOfficerAuth3_ValueNull() As Boolean
            Return Me.IsNull(Me.tablePerson.OfficerAuth3_ValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOfficerAuth3_ValueNull()
            Me(Me.tablePerson.OfficerAuth3_ValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsServiceAdd1Null() As Boolean
            Return Me.IsNull(Me.tablePerson.ServiceAdd1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetServiceAdd1Null()
            Me(Me.tablePerson.ServiceAdd1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsServiceAdd2Null() As Boolean
            Return Me.IsNull(Me.tablePerson.ServiceAdd2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetServiceAdd2Null()
            Me(Me.tablePerson.ServiceAdd2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsServiceTownNull() As Boolean
            Return Me.IsNull(Me.tablePerson.ServiceTownColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetServiceTownNull()
            Me(Me.tablePerson.ServiceTownColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsServiceCountyNull() As Boolean
            Return Me.IsNull(Me.tablePerson.ServiceCountyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetServiceCountyNull()
            Me(Me.tablePerson.ServiceCountyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsServicePostcodeNull() As Boolean
            Return Me.IsNull(Me.tablePerson.ServicePostcodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetServicePostcodeNull()
            Me(Me.tablePerson.ServicePostcodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsServiceCountryNull() As Boolean
            Return Me.IsNull(Me.tablePerson.ServiceCountryColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetServiceCountryNull()
            Me(Me.tablePerson.ServiceCountryColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsUseDefaultAuthNull() As Boolean
            Return Me.IsNull(Me.tablePerson.UseDefaultAuthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetUseDefaultAuthNull()
            Me(Me.tablePerson.UseDefaultAuthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsName_DataChangedNull() As Boolean
            Return Me.IsNull(Me.tablePerson.Name_DataChangedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetName_DataChangedNull()
            Me(Me.tablePerson.Name_DataChangedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsName_FiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.Name_FiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetName_FiledNull()
            Me(Me.tablePerson.Name_FiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsName_DateFiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.Name_DateFiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetName_DateFiledNull()
            Me(Me.tablePerson.Name_DateFiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRegOffice_DataChangedNull() As Boolean
            Return Me.IsNull(Me.tablePerson.RegOffice_DataChangedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRegOffice_DataChangedNull()
            Me(Me.tablePerson.RegOffice_DataChangedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRegOffice_FiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.RegOffice_FiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRegOffice_FiledNull()
            Me(Me.tablePerson.RegOffice_FiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRegOffice_DateFiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.RegOffice_DateFiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRegOffice_DateFiledNull()
            Me(Me.tablePerson.RegOffice_DateFiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsServiceAddress_DataChangedNull() As Boolean
            Return Me.IsNull(Me.tablePerson.ServiceAddress_DataChangedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetServiceAddress_DataChangedNull()
            Me(Me.tablePerson.ServiceAddress_DataChangedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsServiceAddress_FiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.ServiceAddress_FiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetServiceAddress_FiledNull()
            Me(Me.tablePerson.ServiceAddress_FiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsServiceAddress_DateFiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.ServiceAddress_DateFiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetServiceAddress_DateFiledNull()
            Me(Me.tablePerson.ServiceAddress_DateFiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCountryOfRes_DataChangedNull() As Boolean
            Return Me.IsNull(Me.tablePerson.CountryOfRes_DataChangedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCountryOfRes_DataChangedNull()
            Me(Me.tablePerson.CountryOfRes_DataChangedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCountryOfRes_FiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.CountryOfRes_FiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCountryOfRes_FiledNull()
            Me(Me.tablePerson.CountryOfRes_FiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCountryOfRes_DateFiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.CountryOfRes_DateFiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCountryOfRes_DateFiledNull()
            Me(Me.tablePerson.CountryOfRes_DateFiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPlaceOfReg_DataChangedNull() As Boolean
            Return Me.IsNull(Me.tablePerson.PlaceOfReg_DataChangedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPlaceOfReg_DataChangedNull()
            Me(Me.tablePerson.PlaceOfReg_DataChangedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPlaceOfReg_FiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.PlaceOfReg_FiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPlaceOfReg_FiledNull()
            Me(Me.tablePerson.PlaceOfReg_FiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPlaceOfReg_DateFiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.PlaceOfReg_DateFiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPlaceOfReg_DateFiledNull()
            Me(Me.tablePerson.PlaceOfReg_DateFiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOccupation_DataChangedNull() As Boolean
            Return Me.IsNull(Me.tablePerson.Occupation_DataChangedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOccupation_DataChangedNull()
            Me(Me.tablePerson.Occupation_DataChangedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOccupation_FiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.Occupation_FiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOccupation_FiledNull()
            Me(Me.tablePerson.Occupation_FiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOccupation_DateFiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.Occupation_DateFiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOccupation_DateFiledNull()
            Me(Me.tablePerson.Occupation_DateFiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNationality_DataChangedNull() As Boolean
            Return Me.IsNull(Me.tablePerson.Nationality_DataChangedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNationality_DataChangedNull()
            Me(Me.tablePerson.Nationality_DataChangedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNationality_FiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.Nationality_FiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNationality_FiledNull()
            Me(Me.tablePerson.Nationality_FiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNationality_DateFiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.Nationality_DateFiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNationality_DateFiledNull()
            Me(Me.tablePerson.Nationality_DateFiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRegNo_DataChangedNull() As Boolean
            Return Me.IsNull(Me.tablePerson.RegNo_DataChangedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRegNo_DataChangedNull()
            Me(Me.tablePerson.RegNo_DataChangedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRegNo_FiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.RegNo_FiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRegNo_FiledNull()
            Me(Me.tablePerson.RegNo_FiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRegNo_DateFiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.RegNo_DateFiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRegNo_DateFiledNull()
            Me(Me.tablePerson.RegNo_DateFiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLegalForm_DataChangedNull() As Boolean
            Return Me.IsNull(Me.tablePerson.LegalForm_DataChangedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLegalForm_DataChangedNull()
            Me(Me.tablePerson.LegalForm_DataChangedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLegalForm_FiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.LegalForm_FiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLegalForm_FiledNull()
            Me(Me.tablePerson.LegalForm_FiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLegalForm_DateFiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.LegalForm_DateFiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLegalForm_DateFiledNull()
            Me(Me.tablePerson.LegalForm_DateFiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsGovLaw_DataChangedNull() As Boolean
            Return Me.IsNull(Me.tablePerson.GovLaw_DataChangedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetGovLaw_DataChangedNull()
            Me(Me.tablePerson.GovLaw_DataChangedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsGovLaw_FiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.GovLaw_FiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetGovLaw_FiledNull()
            Me(Me.tablePerson.GovLaw_FiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsGovLaw_DateFiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.GovLaw_DateFiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetGovLaw_DateFiledNull()
            Me(Me.tablePerson.GovLaw_DateFiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLLPMemberStat_DataChangedNull() As Boolean
            Return Me.IsNull(Me.tablePerson.LLPMemberStat_DataChangedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLLPMemberStat_DataChangedNull()
            Me(Me.tablePerson.LLPMemberStat_DataChangedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLLPMemberStat_FiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.LLPMemberStat_FiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLLPMemberStat_FiledNull()
            Me(Me.tablePerson.LLPMemberStat_FiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLLPMemberStat_DateFiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.LLPMemberStat_DateFiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLLPMemberStat_DateFiledNull()
            Me(Me.tablePerson.LLPMemberStat_DateFiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsResAddress_DataChangedNull() As Boolean
            Return Me.IsNull(Me.tablePerson.ResAddress_DataChangedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetResAddress_DataChangedNull()
            Me(Me.tablePerson.ResAddress_DataChangedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsResAddress_FiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.ResAddress_FiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetResAddress_FiledNull()
            Me(Me.tablePerson.ResAddress_FiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsResAddress_DateFiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.ResAddress_DateFiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetResAddress_DateFiledNull()
            Me(Me.tablePerson.ResAddress_DateFiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAppointed_DataChangedNull() As Boolean
            Return Me.IsNull(Me.tablePerson.Appointed_DataChangedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAppointed_DataChangedNull()
            Me(Me.tablePerson.Appointed_DataChangedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAppointed_FiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.Appointed_FiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAppointed_FiledNull()
            Me(Me.tablePerson.Appointed_FiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAppointed_DateFiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.Appointed_DateFiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAppointed_DateFiledNull()
            Me(Me.tablePerson.Appointed_DateFiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsResigned_DateFiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.Resigned_DateFiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetResigned_DateFiledNull()
            Me(Me.tablePerson.Resigned_DateFiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsResigned_FiledNull() As Boolean
            Return Me.IsNull(Me.tablePerson.Resigned_FiledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetResigned_FiledNull()
            Me(Me.tablePerson.Resigned_FiledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsResigned_DataChangedNull() As Boolean
            Return Me.IsNull(Me.tablePerson.Resigned_DataChangedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetResigned_DataChangedNull()
            Me(Me.tablePerson.Resigned_DataChangedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsJointShareHoldingNull() As Boolean
            Return Me.IsNull(Me.tablePerson.JointShareHoldingColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetJointShareHoldingNull()
            Me(Me.tablePerson.JointShareHoldingColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsConsentToActNull() As Boolean
            Return Me.IsNull(Me.tablePerson.ConsentToActColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetConsentToActNull()
            Me(Me.tablePerson.ConsentToActColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPSCCondition1Null() As Boolean
            Return Me.IsNull(Me.tablePerson.PSCCondition1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPSCCondition1Null()
            Me(Me.tablePerson.PSCCondition1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPSCCondition2Null() As Boolean
            Return Me.IsNull(Me.tablePerson.PSCCondition2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPSCCondition2Null()
            Me(Me.tablePerson.PSCCondition2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPSCCondition3Null() As Boolean
            Return Me.IsNull(Me.tablePerson.PSCCondition3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPSCCondition3Null()
            Me(Me.tablePerson.PSCCondition3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPSCCondition4Null() As Boolean
            Return Me.IsNull(Me.tablePerson.PSCCondition4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPSCCondition4Null()
            Me(Me.tablePerson.PSCCondition4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPSCCondition5Null() As Boolean
            Return Me.IsNull(Me.tablePerson.PSCCondition5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPSCCondition5Null()
            Me(Me.tablePerson.PSCCondition5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPSCDateChangedNull() As Boolean
            Return Me.IsNull(Me.tablePerson.PSCDateChangedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPSCDateChangedNull()
            Me(Me.tablePerson.PSCDateChangedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPSCStatusNull() As Boolean
            Return Me.IsNull(Me.tablePerson.PSCStatusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPSCStatusNull()
            Me(Me.tablePerson.PSCStatusColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
End Class
