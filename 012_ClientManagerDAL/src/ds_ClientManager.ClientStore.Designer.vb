Option Strict Off
Option Explicit On

Partial Public Class ds_ClientManager
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ClientStoreDataTable
        Inherits Global.System.Data.TypedTableBase(Of CLIENTSTORERow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property EmployerReferenceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmployerReference
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LockedToColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLockedTo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property IsSelfAssessmentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsSelfAssessment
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
        Public ReadOnly Property REPIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREPID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property VATNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVATNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property invisibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninvisible
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OccupationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOccupation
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
        Public ReadOnly Property GovLawColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGovLaw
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
        Public ReadOnly Property VisibleToClientManagerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVisibleToClientManager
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
        Public ReadOnly Property Last_ACS_MadeUpToColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLast_ACS_MadeUpTo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Next_ACS_MadeUpToColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNext_ACS_MadeUpTo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Last_AR_MadeUpToColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLast_AR_MadeUpTo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Next_AR_MadeUpToColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNext_AR_MadeUpTo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Next_AR_DueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNext_AR_Due
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Next_ACS_DueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNext_ACS_Due
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LastFullMembersListColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLastFullMembersList
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property coname_cosec_changeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnconame_cosec_change
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DateLastChecked_CompanyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateLastChecked_Company
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DateLastChecked_DetailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateLastChecked_Detail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LatestStatus_CompanyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLatestStatus_Company
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LatestStatus_DetailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLatestStatus_Detail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RegOfficeAtPresenterColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegOfficeAtPresenter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CareOfPresenterColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCareOfPresenter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CareOfNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCareOfName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PlaceOfRegColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPlaceOfReg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CACColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCAC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DoormantCompanyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDoormantCompany
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SIC1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSIC1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SIC2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSIC2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SIC3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSIC3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SIC4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSIC4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MemberOfPROOFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMemberOfPROOF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property WEBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWEB
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MOBILEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMOBILE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CharityRegistrationNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCharityRegistrationNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CountryOfLegislationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCountryOfLegislation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CosecTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCosecType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CountryForLegislationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCountryForLegislation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OpenspaceUsernameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpenspaceUsername
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property BRAROZOVisibleIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBRAROZOVisibleID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property BRAROZOInternalIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBRAROZOInternalID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property BRAROZOClientTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBRAROZOClientType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ClientCompanyGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCompanyGUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ClientConsentGivenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientConsentGiven
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Section60Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSection60
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PSCRegisterStateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPSCRegisterState
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PSCRegisterLastChangedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPSCRegisterLastChanged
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As CLIENTSTORERow
            Get
                Return CType(Me.Rows(index),CLIENTSTORERow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddCLIENTSTORERow(ByVal row As CLIENTSTORERow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddCLIENTSTORERow( _
                    ByVal CLIENTID As String,  _
                    ByVal Title As String,  _
                    ByVal Forename As String,  _
                    ByVal Surname As String,  _
                    ByVal TYPE As String,  _
                    ByVal Gender As String,  _
                    ByVal UserCode As String,  _
                    ByVal CONTACT As String,  _
                    ByVal DESCRIPTION As String,  _
                    ByVal PHONE As String,  _
                    ByVal FAX As String,  _
                    ByVal EMAIL As String,  _
                    ByVal ASSIGNEDTO As String,  _
                    ByVal RegisteredNo As String,  _
                    ByVal DateCreated As Date,  _
                    ByVal NINO As String,  _
                    ByVal DateofBirth As Date,  _
                    ByVal BNAME As String,  _
                    ByVal STATUS As String,  _
                    ByVal UTYPE As String,  _
                    ByVal Associated As Integer,  _
                    ByVal UTR As String,  _
                    ByVal TaxDistrict As String,  _
                    ByVal EmployerReference As String,  _
                    ByVal LockedTo As String,  _
                    ByVal IsSelfAssessment As Boolean,  _
                    ByVal PAYERef As String,  _
                    ByVal PAYEDistrict As String,  _
                    ByVal REPID As String,  _
                    ByVal VATNo As String,  _
                    ByVal invisible As Boolean,  _
                    ByVal Occupation As String,  _
                    ByVal Nationality As String,  _
                    ByVal GovLaw As String,  _
                    ByVal LegalForm As String,  _
                    ByVal VisibleToClientManager As Boolean,  _
                    ByVal EEA As Boolean,  _
                    ByVal OfficerSurname As String,  _
                    ByVal OfficerForename As String,  _
                    ByVal PrevName_Title As String,  _
                    ByVal PrevName_Surname As String,  _
                    ByVal PrevName_Forenames As String,  _
                    ByVal Auth1_Text As String,  _
                    ByVal Auth1_Value As String,  _
                    ByVal Auth2_Text As String,  _
                    ByVal Auth2_Value As String,  _
                    ByVal Auth3_Text As String,  _
                    ByVal Auth3_Value As String,  _
                    ByVal Last_ACS_MadeUpTo As Date,  _
                    ByVal Next_ACS_MadeUpTo As Date,  _
                    ByVal Last_AR_MadeUpTo As Date,  _
                    ByVal Next_AR_MadeUpTo As Date,  _
                    ByVal Next_AR_Due As Date,  _
                    ByVal Next_ACS_Due As Date,  _
                    ByVal LastFullMembersList As Date,  _
                    ByVal coname_cosec_change As Boolean,  _
                    ByVal DateLastChecked_Company As Date,  _
                    ByVal DateLastChecked_Detail As Date,  _
                    ByVal LatestStatus_Company As String,  _
                    ByVal LatestStatus_Detail As String,  _
                    ByVal RegOfficeAtPresenter As Boolean,  _
                    ByVal CareOfPresenter As Boolean,  _
                    ByVal CareOfName As String,  _
                    ByVal PlaceOfReg As String,  _
                    ByVal CAC As String,  _
                    ByVal DoormantCompany As Boolean,  _
                    ByVal SIC1 As String,  _
                    ByVal SIC2 As String,  _
                    ByVal SIC3 As String,  _
                    ByVal SIC4 As String,  _
                    ByVal MemberOfPROOF As Boolean,  _
                    ByVal WEB As String,  _
                    ByVal MOBILE As String,  _
                    ByVal CharityRegistrationNumber As String,  _
                    ByVal CountryOfLegislation As String,  _
                    ByVal CosecType As String,  _
                    ByVal CountryForLegislation As String,  _
                    ByVal OpenspaceUsername As String,  _
                    ByVal BRAROZOVisibleID As String,  _
                    ByVal BRAROZOInternalID As String,  _
                    ByVal BRAROZOClientType As String,  _
                    ByVal ClientCompanyGUID As String,  _
                    ByVal ClientConsentGiven As Boolean,  _
                    ByVal NAME As String,  _
                    ByVal Section60 As String,  _
                    ByVal PSCRegisterState As String,  _
                    ByVal PSCRegisterLastChanged As String) As CLIENTSTORERow
            Dim rowCLIENTSTORERow As CLIENTSTORERow = CType(Me.NewRow,CLIENTSTORERow)
            Dim columnValuesArray() As Object = New Object() {Nothing, CLIENTID, Title, Forename, Surname, TYPE, Gender, UserCode, CONTACT, DESCRIPTION, PHONE, FAX, EMAIL, ASSIGNEDTO, RegisteredNo, DateCreated, NINO, DateofBirth, BNAME, STATUS, UTYPE, Associated, UTR, TaxDistrict, EmployerReference, LockedTo, IsSelfAssessment, PAYERef, PAYEDistrict, REPID, VATNo, invisible, Occupation, Nationality, GovLaw, LegalForm, VisibleToClientManager, EEA, OfficerSurname, OfficerForename, PrevName_Title, PrevName_Surname, PrevName_Forenames, Auth1_Text, Auth1_Value, Auth2_Text, Auth2_Value, Auth3_Text, Auth3_Value, Last_ACS_MadeUpTo, Next_ACS_MadeUpTo, Last_AR_MadeUpTo, Next_AR_MadeUpTo, Next_AR_Due, Next_ACS_Due, LastFullMembersList, coname_cosec_change, DateLastChecked_Company, DateLastChecked_Detail, LatestStatus_Company, LatestStatus_Detail, RegOfficeAtPresenter, CareOfPresenter, CareOfName, PlaceOfReg, CAC, DoormantCompany, SIC1, SIC2, SIC3, SIC4, MemberOfPROOF, WEB, MOBILE, CharityRegistrationNumber, CountryOfLegislation, CosecType, CountryForLegislation, OpenspaceUsername, BRAROZOVisibleID, BRAROZOInternalID, BRAROZOClientType, ClientCompanyGUID, ClientConsentGiven, NAME, Section60, PSCRegisterState, PSCRegisterLastChanged}
            rowCLIENTSTORERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowCLIENTSTORERow)
            Return rowCLIENTSTORERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByRefno(ByVal Refno As Integer) As CLIENTSTORERow
            Return CType(Me.Rows.Find(New Object() {Refno}),CLIENTSTORERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ClientStoreDataTable = CType(MyBase.Clone,ClientStoreDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ClientStoreDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnRefno = MyBase.Columns("Refno")
            Me.columnCLIENTID = MyBase.Columns("CLIENTID")
            Me.columnTitle = MyBase.Columns("Title")
            Me.columnForename = MyBase.Columns("Forename")
            Me.columnSurname = MyBase.Columns("Surname")
            Me.columnTYPE = MyBase.Columns("TYPE")
            Me.columnGender = MyBase.Columns("Gender")
            Me.columnUserCode = MyBase.Columns("UserCode")
            Me.columnCONTACT = MyBase.Columns("CONTACT")
            Me.columnDESCRIPTION = MyBase.Columns("DESCRIPTION")
            Me.columnPHONE = MyBase.Columns("PHONE")
            Me.columnFAX = MyBase.Columns("FAX")
            Me.columnEMAIL = MyBase.Columns("EMAIL")
            Me.columnASSIGNEDTO = MyBase.Columns("ASSIGNEDTO")
            Me.columnRegisteredNo = MyBase.Columns("RegisteredNo")
            Me.columnDateCreated = MyBase.Columns("DateCreated")
            Me.columnNINO = MyBase.Columns("NINO")
            Me.columnDateofBirth = MyBase.Columns("DateofBirth")
            Me.columnBNAME = MyBase.Columns("BNAME")
            Me.columnSTATUS = MyBase.Columns("STATUS")
            Me.columnUTYPE = MyBase.Columns("UTYPE")
            Me.columnAssociated = MyBase.Columns("Associated")
            Me.columnUTR = MyBase.Columns("UTR")
            Me.columnTaxDistrict = MyBase.Columns("TaxDistrict")
            Me.columnEmployerReference = MyBase.Columns("EmployerReference")
            Me.columnLockedTo = MyBase.Columns("LockedTo")
            Me.columnIsSelfAssessment = MyBase.Columns("IsSelfAssessment")
            Me.columnPAYERef = MyBase.Columns("PAYERef")
            Me.columnPAYEDistrict = MyBase.Columns("PAYEDistrict")
            Me.columnREPID = MyBase.Columns("REPID")
            Me.columnVATNo = MyBase.Columns("VATNo")
            Me.columninvisible = MyBase.Columns("invisible")
            Me.columnOccupation = MyBase.Columns("Occupation")
            Me.columnNationality = MyBase.Columns("Nationality")
            Me.columnGovLaw = MyBase.Columns("GovLaw")
            Me.columnLegalForm = MyBase.Columns("LegalForm")
            Me.columnVisibleToClientManager = MyBase.Columns("VisibleToClientManager")
            Me.columnEEA = MyBase.Columns("EEA")
            Me.columnOfficerSurname = MyBase.Columns("OfficerSurname")
            Me.columnOfficerForename = MyBase.Columns("OfficerForename")
            Me.columnPrevName_Title = MyBase.Columns("PrevName_Title")
            Me.columnPrevName_Surname = MyBase.Columns("PrevName_Surname")
            Me.columnPrevName_Forenames = MyBase.Columns("PrevName_Forenames")
            Me.columnAuth1_Text = MyBase.Columns("Auth1_Text")
            Me.columnAuth1_Value = MyBase.Columns("Auth1_Value")
            Me.columnAuth2_Text = MyBase.Columns("Auth2_Text")
            Me.columnAuth2_Value = MyBase.Columns("Auth2_Value")
            Me.columnAuth3_Text = MyBase.Columns("Auth3_Text")
            Me.columnAuth3_Value = MyBase.Columns("Auth3_Value")
            Me.columnLast_ACS_MadeUpTo = MyBase.Columns("Last_ACS_MadeUpTo")
            Me.columnNext_ACS_MadeUpTo = MyBase.Columns("Next_ACS_MadeUpTo")
            Me.columnLast_AR_MadeUpTo = MyBase.Columns("Last_AR_MadeUpTo")
            Me.columnNext_AR_MadeUpTo = MyBase.Columns("Next_AR_MadeUpTo")
            Me.columnNext_AR_Due = MyBase.Columns("Next_AR_Due")
            Me.columnNext_ACS_Due = MyBase.Columns("Next_ACS_Due")
            Me.columnLastFullMembersList = MyBase.Columns("LastFullMembersList")
            Me.columnconame_cosec_change = MyBase.Columns("coname_cosec_change")
            Me.columnDateLastChecked_Company = MyBase.Columns("DateLastChecked_Company")
            Me.columnDateLastChecked_Detail = MyBase.Columns("DateLastChecked_Detail")
            Me.columnLatestStatus_Company = MyBase.Columns("LatestStatus_Company")
            Me.columnLatestStatus_Detail = MyBase.Columns("LatestStatus_Detail")
            Me.columnRegOfficeAtPresenter = MyBase.Columns("RegOfficeAtPresenter")
            Me.columnCareOfPresenter = MyBase.Columns("CareOfPresenter")
            Me.columnCareOfName = MyBase.Columns("CareOfName")
            Me.columnPlaceOfReg = MyBase.Columns("PlaceOfReg")
            Me.columnCAC = MyBase.Columns("CAC")
            Me.columnDoormantCompany = MyBase.Columns("DoormantCompany")
            Me.columnSIC1 = MyBase.Columns("SIC1")
            Me.columnSIC2 = MyBase.Columns("SIC2")
            Me.columnSIC3 = MyBase.Columns("SIC3")
            Me.columnSIC4 = MyBase.Columns("SIC4")
            Me.columnMemberOfPROOF = MyBase.Columns("MemberOfPROOF")
            Me.columnWEB = MyBase.Columns("WEB")
            Me.columnMOBILE = MyBase.Columns("MOBILE")
            Me.columnCharityRegistrationNumber = MyBase.Columns("CharityRegistrationNumber")
            Me.columnCountryOfLegislation = MyBase.Columns("CountryOfLegislation")
            Me.columnCosecType = MyBase.Columns("CosecType")
            Me.columnCountryForLegislation = MyBase.Columns("CountryForLegislation")
            Me.columnOpenspaceUsername = MyBase.Columns("OpenspaceUsername")
            Me.columnBRAROZOVisibleID = MyBase.Columns("BRAROZOVisibleID")
            Me.columnBRAROZOInternalID = MyBase.Columns("BRAROZOInternalID")
            Me.columnBRAROZOClientType = MyBase.Columns("BRAROZOClientType")
            Me.columnClientCompanyGUID = MyBase.Columns("ClientCompanyGUID")
            Me.columnClientConsentGiven = MyBase.Columns("ClientConsentGiven")
            Me.columnNAME = MyBase.Columns("NAME")
            Me.columnSection60 = MyBase.Columns("Section60")
            Me.columnPSCRegisterState = MyBase.Columns("PSCRegisterState")
            Me.columnPSCRegisterLastChanged = MyBase.Columns("PSCRegisterLastChanged")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnRefno = New Global.System.Data.DataColumn("Refno", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRefno)
            Me.columnCLIENTID = New Global.System.Data.DataColumn("CLIENTID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCLIENTID)
            Me.columnTitle = New Global.System.Data.DataColumn("Title", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTitle)
            Me.columnForename = New Global.System.Data.DataColumn("Forename", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnForename)
            Me.columnSurname = New Global.System.Data.DataColumn("Surname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSurname)
            Me.columnTYPE = New Global.System.Data.DataColumn("TYPE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTYPE)
            Me.columnGender = New Global.System.Data.DataColumn("Gender", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGender)
            Me.columnUserCode = New Global.System.Data.DataColumn("UserCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserCode)
            Me.columnCONTACT = New Global.System.Data.DataColumn("CONTACT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONTACT)
            Me.columnDESCRIPTION = New Global.System.Data.DataColumn("DESCRIPTION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPTION)
            Me.columnPHONE = New Global.System.Data.DataColumn("PHONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPHONE)
            Me.columnFAX = New Global.System.Data.DataColumn("FAX", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFAX)
            Me.columnEMAIL = New Global.System.Data.DataColumn("EMAIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEMAIL)
            Me.columnASSIGNEDTO = New Global.System.Data.DataColumn("ASSIGNEDTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnASSIGNEDTO)
            Me.columnRegisteredNo = New Global.System.Data.DataColumn("RegisteredNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegisteredNo)
            Me.columnDateCreated = New Global.System.Data.DataColumn("DateCreated", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateCreated)
            Me.columnNINO = New Global.System.Data.DataColumn("NINO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNINO)
            Me.columnDateofBirth = New Global.System.Data.DataColumn("DateofBirth", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateofBirth)
            Me.columnBNAME = New Global.System.Data.DataColumn("BNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBNAME)
            Me.columnSTATUS = New Global.System.Data.DataColumn("STATUS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTATUS)
            Me.columnUTYPE = New Global.System.Data.DataColumn("UTYPE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUTYPE)
            Me.columnAssociated = New Global.System.Data.DataColumn("Associated", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssociated)
            Me.columnUTR = New Global.System.Data.DataColumn("UTR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUTR)
            Me.columnTaxDistrict = New Global.System.Data.DataColumn("TaxDistrict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTaxDistrict)
            Me.columnEmployerReference = New Global.System.Data.DataColumn("EmployerReference", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmployerReference)
            Me.columnLockedTo = New Global.System.Data.DataColumn("LockedTo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLockedTo)
            Me.columnIsSelfAssessment = New Global.System.Data.DataColumn("IsSelfAssessment", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsSelfAssessment)
            Me.columnPAYERef = New Global.System.Data.DataColumn("PAYERef", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPAYERef)
            Me.columnPAYEDistrict = New Global.System.Data.DataColumn("PAYEDistrict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPAYEDistrict)
            Me.columnREPID = New Global.System.Data.DataColumn("REPID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREPID)
            Me.columnVATNo = New Global.System.Data.DataColumn("VATNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVATNo)
            Me.columninvisible = New Global.System.Data.DataColumn("invisible", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninvisible)
            Me.columnOccupation = New Global.System.Data.DataColumn("Occupation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOccupation)
            Me.columnNationality = New Global.System.Data.DataColumn("Nationality", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNationality)
            Me.columnGovLaw = New Global.System.Data.DataColumn("GovLaw", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGovLaw)
            Me.columnLegalForm = New Global.System.Data.DataColumn("LegalForm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLegalForm)
            Me.columnVisibleToClientManager = New Global.System.Data.DataColumn("VisibleToClientManager", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVisibleToClientManager)
            Me.columnEEA = New Global.System.Data.DataColumn("EEA", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEEA)
            Me.columnOfficerSurname = New Global.System.Data.DataColumn("OfficerSurname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOfficerSurname)
            Me.columnOfficerForename = New Global.System.Data.DataColumn("OfficerForename", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOfficerForename)
            Me.columnPrevName_Title = New Global.System.Data.DataColumn("PrevName_Title", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrevName_Title)
            Me.columnPrevName_Surname = New Global.System.Data.DataColumn("PrevName_Surname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrevName_Surname)
            Me.columnPrevName_Forenames = New Global.System.Data.DataColumn("PrevName_Forenames", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrevName_Forenames)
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
            Me.columnLast_ACS_MadeUpTo = New Global.System.Data.DataColumn("Last_ACS_MadeUpTo", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLast_ACS_MadeUpTo)
            Me.columnNext_ACS_MadeUpTo = New Global.System.Data.DataColumn("Next_ACS_MadeUpTo", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNext_ACS_MadeUpTo)
            Me.columnLast_AR_MadeUpTo = New Global.System.Data.DataColumn("Last_AR_MadeUpTo", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLast_AR_MadeUpTo)
            Me.columnNext_AR_MadeUpTo = New Global.System.Data.DataColumn("Next_AR_MadeUpTo", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNext_AR_MadeUpTo)
            Me.columnNext_AR_Due = New Global.System.Data.DataColumn("Next_AR_Due", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNext_AR_Due)
            Me.columnNext_ACS_Due = New Global.System.Data.DataColumn("Next_ACS_Due", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNext_ACS_Due)
            Me.columnLastFullMembersList = New Global.System.Data.DataColumn("LastFullMembersList", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLastFullMembersList)
            Me.columnconame_cosec_change = New Global.System.Data.DataColumn("coname_cosec_change", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnconame_cosec_change)
            Me.columnDateLastChecked_Company = New Global.System.Data.DataColumn("DateLastChecked_Company", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateLastChecked_Company)
            Me.columnDateLastChecked_Detail = New Global.System.Data.DataColumn("DateLastChecked_Detail", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateLastChecked_Detail)
            Me.columnLatestStatus_Company = New Global.System.Data.DataColumn("LatestStatus_Company", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLatestStatus_Company)
            Me.columnLatestStatus_Detail = New Global.System.Data.DataColumn("LatestStatus_Detail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLatestStatus_Detail)
            Me.columnRegOfficeAtPresenter = New Global.System.Data.DataColumn("RegOfficeAtPresenter", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegOfficeAtPresenter)
            Me.columnCareOfPresenter = New Global.System.Data.DataColumn("CareOfPresenter", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCareOfPresenter)
            Me.columnCareOfName = New Global.System.Data.DataColumn("CareOfName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCareOfName)
            Me.columnPlaceOfReg = New Global.System.Data.DataColumn("PlaceOfReg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlaceOfReg)
            Me.columnCAC = New Global.System.Data.DataColumn("CAC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCAC)
            Me.columnDoormantCompany = New Global.System.Data.DataColumn("DoormantCompany", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDoormantCompany)
            Me.columnSIC1 = New Global.System.Data.DataColumn("SIC1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSIC1)
            Me.columnSIC2 = New Global.System.Data.DataColumn("SIC2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSIC2)
            Me.columnSIC3 = New Global.System.Data.DataColumn("SIC3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSIC3)
            Me.columnSIC4 = New Global.System.Data.DataColumn("SIC4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSIC4)
            Me.columnMemberOfPROOF = New Global.System.Data.DataColumn("MemberOfPROOF", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMemberOfPROOF)
            Me.columnWEB = New Global.System.Data.DataColumn("WEB", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWEB)
            Me.columnMOBILE = New Global.System.Data.DataColumn("MOBILE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMOBILE)
            Me.columnCharityRegistrationNumber = New Global.System.Data.DataColumn("CharityRegistrationNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCharityRegistrationNumber)
            Me.columnCountryOfLegislation = New Global.System.Data.DataColumn("CountryOfLegislation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCountryOfLegislation)
            Me.columnCosecType = New Global.System.Data.DataColumn("CosecType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCosecType)
            Me.columnCountryForLegislation = New Global.System.Data.DataColumn("CountryForLegislation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCountryForLegislation)
            Me.columnOpenspaceUsername = New Global.System.Data.DataColumn("OpenspaceUsername", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpenspaceUsername)
            Me.columnBRAROZOVisibleID = New Global.System.Data.DataColumn("BRAROZOVisibleID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBRAROZOVisibleID)
            Me.columnBRAROZOInternalID = New Global.System.Data.DataColumn("BRAROZOInternalID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBRAROZOInternalID)
            Me.columnBRAROZOClientType = New Global.System.Data.DataColumn("BRAROZOClientType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBRAROZOClientType)
            Me.columnClientCompanyGUID = New Global.System.Data.DataColumn("ClientCompanyGUID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientCompanyGUID)
            Me.columnClientConsentGiven = New Global.System.Data.DataColumn("ClientConsentGiven", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientConsentGiven)
            Me.columnNAME = New Global.System.Data.DataColumn("NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNAME)
            Me.columnSection60 = New Global.System.Data.DataColumn("Section60", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSection60)
            Me.columnPSCRegisterState = New Global.System.Data.DataColumn("PSCRegisterState", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPSCRegisterState)
            Me.columnPSCRegisterLastChanged = New Global.System.Data.DataColumn("PSCRegisterLastChanged", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPSCRegisterLastChanged)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnRefno}, true))
            Me.columnRefno.AutoIncrement = true
            Me.columnRefno.AutoIncrementSeed = -1
            Me.columnRefno.AutoIncrementStep = -1
            Me.columnRefno.AllowDBNull = false
            Me.columnRefno.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewCLIENTSTORERow() As CLIENTSTORERow
            Return CType(Me.NewRow,CLIENTSTORERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CLIENTSTORERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CLIENTSTORERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.CLIENTSTORERowChangedEvent) Is Nothing) Then
                RaiseEvent CLIENTSTORERowChanged(Me, New CLIENTSTORERowChangeEvent(CType(e.Row,CLIENTSTORERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.CLIENTSTORERowChangingEvent) Is Nothing) Then
                RaiseEvent CLIENTSTORERowChanging(Me, New CLIENTSTORERowChangeEvent(CType(e.Row,CLIENTSTORERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.CLIENTSTORERowDeletedEvent) Is Nothing) Then
                RaiseEvent CLIENTSTORERowDeleted(Me, New CLIENTSTORERowChangeEvent(CType(e.Row,CLIENTSTORERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.CLIENTSTORERowDeletingEvent) Is Nothing) Then
                RaiseEvent CLIENTSTORERowDeleting(Me, New CLIENTSTORERowChangeEvent(CType(e.Row,CLIENTSTORERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveCLIENTSTORERow(ByVal row As CLIENTSTORERow)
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
            attribute2.FixedValue = "ClientStoreDataTable"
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
    
    Partial Public Class CLIENTSTORERow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCLIENTSTORE = CType(Me.Table,ClientStoreDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Refno() As Integer
            Get
                Return CType(Me(Me.tableCLIENTSTORE.RefnoColumn),Integer)
            End Get
            Set
                Me(Me.tableCLIENTSTORE.RefnoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CLIENTID() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.CLIENTIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CLIENTID' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.CLIENTIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Title() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.TitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Title' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.TitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Forename() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.ForenameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Forename' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.ForenameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Surname() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.SurnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Surname' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.SurnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TYPE() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.TYPEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TYPE' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.TYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Gender() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.GenderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Gender' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.GenderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property UserCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.UserCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UserCode' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.UserCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CONTACT() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.CONTACTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CONTACT' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.CONTACTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DESCRIPTION() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.DESCRIPTIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DESCRIPTION' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.DESCRIPTIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PHONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.PHONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PHONE' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.PHONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FAX() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.FAXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FAX' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.FAXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EMAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.EMAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EMAIL' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.EMAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ASSIGNEDTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.ASSIGNEDTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ASSIGNEDTO' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.ASSIGNEDTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegisteredNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.RegisteredNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegisteredNo' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.RegisteredNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DateCreated() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.DateCreatedColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DateCreated' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.DateCreatedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NINO() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.NINOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NINO' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.NINOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DateofBirth() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.DateofBirthColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DateofBirth' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.DateofBirthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.BNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BNAME' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.BNAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property STATUS() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.STATUSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STATUS' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.STATUSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property UTYPE() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.UTYPEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UTYPE' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.UTYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Associated() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.AssociatedColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Associated' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.AssociatedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property UTR() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.UTRColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UTR' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.UTRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TaxDistrict() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.TaxDistrictColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TaxDistrict' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.TaxDistrictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EmployerReference() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.EmployerReferenceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmployerReference' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.EmployerReferenceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LockedTo() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.LockedToColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LockedTo' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.LockedToColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property IsSelfAssessment() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.IsSelfAssessmentColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsSelfAssessment' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.IsSelfAssessmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PAYERef() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.PAYERefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PAYERef' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.PAYERefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDateofBirthNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.DateofBirthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDateofBirthNull()
            Me(Me.tableCLIENTSTORE.DateofBirthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsBNAMENull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.BNAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetBNAMENull()
            Me(Me.tableCLIENTSTORE.BNAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSTATUSNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.STATUSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSTATUSNull()
            Me(Me.tableCLIENTSTORE.STATUSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsUTYPENull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.UTYPEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetUTYPENull()
            Me(Me.tableCLIENTSTORE.UTYPEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAssociatedNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.AssociatedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAssociatedNull()
            Me(Me.tableCLIENTSTORE.AssociatedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsUTRNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.UTRColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetUTRNull()
            Me(Me.tableCLIENTSTORE.UTRColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsTaxDistrictNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.TaxDistrictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetTaxDistrictNull()
            Me(Me.tableCLIENTSTORE.TaxDistrictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsEmployerReferenceNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.EmployerReferenceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetEmployerReferenceNull()
            Me(Me.tableCLIENTSTORE.EmployerReferenceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLockedToNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.LockedToColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLockedToNull()
            Me(Me.tableCLIENTSTORE.LockedToColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsIsSelfAssessmentNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.IsSelfAssessmentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetIsSelfAssessmentNull()
            Me(Me.tableCLIENTSTORE.IsSelfAssessmentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPAYERefNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.PAYERefColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPAYERefNull()
            Me(Me.tableCLIENTSTORE.PAYERefColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPAYEDistrictNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.PAYEDistrictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPAYEDistrictNull()
            Me(Me.tableCLIENTSTORE.PAYEDistrictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsREPIDNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.REPIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetREPIDNull()
            Me(Me.tableCLIENTSTORE.REPIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsVATNoNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.VATNoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetVATNoNull()
            Me(Me.tableCLIENTSTORE.VATNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsinvisibleNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.invisibleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetinvisibleNull()
            Me(Me.tableCLIENTSTORE.invisibleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOccupationNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.OccupationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOccupationNull()
            Me(Me.tableCLIENTSTORE.OccupationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNationalityNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.NationalityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNationalityNull()
            Me(Me.tableCLIENTSTORE.NationalityColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsGovLawNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.GovLawColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetGovLawNull()
            Me(Me.tableCLIENTSTORE.GovLawColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLegalFormNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.LegalFormColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLegalFormNull()
            Me(Me.tableCLIENTSTORE.LegalFormColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsVisibleToClientManagerNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.VisibleToClientManagerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetVisibleToClientManagerNull()
            Me(Me.tableCLIENTSTORE.VisibleToClientManagerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsEEANull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.EEAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetEEANull()
            Me(Me.tableCLIENTSTORE.EEAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOfficerSurnameNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.OfficerSurnameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOfficerSurnameNull()
            Me(Me.tableCLIENTSTORE.OfficerSurnameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOfficerForenameNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.OfficerForenameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOfficerForenameNull()
            Me(Me.tableCLIENTSTORE.OfficerForenameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPrevName_TitleNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.PrevName_TitleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPrevName_TitleNull()
            Me(Me.tableCLIENTSTORE.PrevName_TitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPrevName_SurnameNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.PrevName_SurnameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPrevName_SurnameNull()
            Me(Me.tableCLIENTSTORE.PrevName_SurnameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPrevName_ForenamesNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.PrevName_ForenamesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPrevName_ForenamesNull()
            Me(Me.tableCLIENTSTORE.PrevName_ForenamesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAuth1_TextNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.Auth1_TextColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAuth1_TextNull()
            Me(Me.tableCLIENTSTORE.Auth1_TextColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAuth1_ValueNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.Auth1_ValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAuth1_ValueNull()
            Me(Me.tableCLIENTSTORE.Auth1_ValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAuth2_TextNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.Auth2_TextColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAuth2_TextNull()
            Me(Me.tableCLIENTSTORE.Auth2_TextColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAuth2_ValueNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.Auth2_ValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAuth2_ValueNull()
            Me(Me.tableCLIENTSTORE.Auth2_ValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAuth3_TextNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.Auth3_TextColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAuth3_TextNull()
            Me(Me.tableCLIENTSTORE.Auth3_TextColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAuth3_ValueNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.Auth3_ValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAuth3_ValueNull()
            Me(Me.tableCLIENTSTORE.Auth3_ValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLast_ACS_MadeUpToNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.Last_ACS_MadeUpToColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLast_ACS_MadeUpToNull()
            Me(Me.tableCLIENTSTORE.Last_ACS_MadeUpToColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNext_ACS_MadeUpToNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.Next_ACS_MadeUpToColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNext_ACS_MadeUpToNull()
            Me(Me.tableCLIENTSTORE.Next_ACS_MadeUpToColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLast_AR_MadeUpToNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.Last_AR_MadeUpToColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLast_AR_MadeUpToNull()
            Me(Me.tableCLIENTSTORE.Last_AR_MadeUpToColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNext_AR_MadeUpToNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.Next_AR_MadeUpToColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNext_AR_MadeUpToNull()
            Me(Me.tableCLIENTSTORE.Next_AR_MadeUpToColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNext_AR_DueNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.Next_AR_DueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNext_AR_DueNull()
            Me(Me.tableCLIENTSTORE.Next_AR_DueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNext_ACS_DueNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.Next_ACS_DueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNext_ACS_DueNull()
            Me(Me.tableCLIENTSTORE.Next_ACS_DueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLastFullMembersListNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.LastFullMembersListColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLastFullMembersListNull()
            Me(Me.tableCLIENTSTORE.LastFullMembersListColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isconame_cosec_changeNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.coname_cosec_changeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setconame_cosec_changeNull()
            Me(Me.tableCLIENTSTORE.coname_cosec_changeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDateLastChecked_CompanyNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.DateLastChecked_CompanyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDateLastChecked_CompanyNull()
            Me(Me.tableCLIENTSTORE.DateLastChecked_CompanyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDateLastChecked_DetailNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.DateLastChecked_DetailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDateLastChecked_DetailNull()
            Me(Me.tableCLIENTSTORE.DateLastChecked_DetailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLatestStatus_CompanyNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.LatestStatus_CompanyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLatestStatus_CompanyNull()
            Me(Me.tableCLIENTSTORE.LatestStatus_CompanyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLatestStatus_DetailNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.LatestStatus_DetailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLatestStatus_DetailNull()
            Me(Me.tableCLIENTSTORE.LatestStatus_DetailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRegOfficeAtPresenterNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.RegOfficeAtPresenterColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRegOfficeAtPresenterNull()
            Me(Me.tableCLIENTSTORE.RegOfficeAtPresenterColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCareOfPresenterNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.CareOfPresenterColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCareOfPresenterNull()
            Me(Me.tableCLIENTSTORE.CareOfPresenterColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCareOfNameNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.CareOfNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCareOfNameNull()
            Me(Me.tableCLIENTSTORE.CareOfNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPlaceOfRegNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.PlaceOfRegColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPlaceOfRegNull()
            Me(Me.tableCLIENTSTORE.PlaceOfRegColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCACNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.CACColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCACNull()
            Me(Me.tableCLIENTSTORE.CACColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDoormantCompanyNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.DoormantCompanyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDoormantCompanyNull()
            Me(Me.tableCLIENTSTORE.DoormantCompanyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSIC1Null() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.SIC1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSIC1Null()
            Me(Me.tableCLIENTSTORE.SIC1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSIC2Null() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.SIC2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSIC2Null()
            Me(Me.tableCLIENTSTORE.SIC2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSIC3Null() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.SIC3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSIC3Null()
            Me(Me.tableCLIENTSTORE.SIC3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSIC4Null() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.SIC4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSIC4Null()
            Me(Me.tableCLIENTSTORE.SIC4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMemberOfPROOFNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.MemberOfPROOFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMemberOfPROOFNull()
            Me(Me.tableCLIENTSTORE.MemberOfPROOFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsWEBNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.WEBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetWEBNull()
            Me(Me.tableCLIENTSTORE.WEBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMOBILENull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.MOBILEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMOBILENull()
            Me(Me.tableCLIENTSTORE.MOBILEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCharityRegistrationNumberNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.CharityRegistrationNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCharityRegistrationNumberNull()
            Me(Me.tableCLIENTSTORE.CharityRegistrationNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCountryOfLegislationNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.CountryOfLegislationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCountryOfLegislationNull()
            Me(Me.tableCLIENTSTORE.CountryOfLegislationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCosecTypeNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.CosecTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCosecTypeNull()
            Me(Me.tableCLIENTSTORE.CosecTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCountryForLegislationNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.CountryForLegislationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCountryForLegislationNull()
            Me(Me.tableCLIENTSTORE.CountryForLegislationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOpenspaceUsernameNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.OpenspaceUsernameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOpenspaceUsernameNull()
            Me(Me.tableCLIENTSTORE.OpenspaceUsernameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsBRAROZOVisibleIDNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.BRAROZOVisibleIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetBRAROZOVisibleIDNull()
            Me(Me.tableCLIENTSTORE.BRAROZOVisibleIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsBRAROZOInternalIDNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.BRAROZOInternalIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetBRAROZOInternalIDNull()
            Me(Me.tableCLIENTSTORE.BRAROZOInternalIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsBRAROZOClientTypeNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.BRAROZOClientTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetBRAROZOClientTypeNull()
            Me(Me.tableCLIENTSTORE.BRAROZOClientTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsClientCompanyGUIDNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.ClientCompanyGUIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetClientCompanyGUIDNull()
            Me(Me.tableCLIENTSTORE.ClientCompanyGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsClientConsentGivenNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.ClientConsentGivenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetClientConsentGivenNull()
            Me(Me.tableCLIENTSTORE.ClientConsentGivenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNAMENull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.NAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNAMENull()
            Me(Me.tableCLIENTSTORE.NAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSection60Null() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.Section60Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSection60Null()
            Me(Me.tableCLIENTSTORE.Section60Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPSCRegisterStateNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.PSCRegisterStateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPSCRegisterStateNull()
            Me(Me.tableCLIENTSTORE.PSCRegisterStateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPSCRegisterLastChangedNull() As Boolean
            Return Me.IsNull(Me.tableCLIENTSTORE.PSCRegisterLastChangedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPSCRegisterLastChangedNull()
            Me(Me.tableCLIENTSTORE.PSCRegisterLastChangedColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
End Class
