Partial Public Class ds_ClientManager
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CombinedRegisterDataTable
        Inherits Global.System.Data.TypedTableBase(Of CombinedRegisterRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CountryOfLegislationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCountryOfLegislation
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As CombinedRegisterRow
            Get
                Return CType(Me.Rows(index),CombinedRegisterRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CombinedRegisterRowChanging As CombinedRegisterRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CombinedRegisterRowChanged As CombinedRegisterRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CombinedRegisterRowDeleting As CombinedRegisterRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CombinedRegisterRowDeleted As CombinedRegisterRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddCombinedRegisterRow(ByVal row As CombinedRegisterRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddCombinedRegisterRow( _
                    ByVal Id As String,  _
                    ByVal CompanyName As String,  _
                    ByVal ProposedCompanyName As String,  _
                    ByVal PreviousCompanyName As String,  _
                    ByVal RegisteredNo As String,  _
                    ByVal RegOfficeAtPresenter As Boolean,  _
                    ByVal CareOfPresenter As Boolean,  _
                    ByVal Premise As String,  _
                    ByVal Street As String,  _
                    ByVal County As String,  _
                    ByVal Country As String,  _
                    ByVal CareOfName As String,  _
                    ByVal PostTown As String,  _
                    ByVal Postcode As String,  _
                    ByVal AC_RefDate_Day As String,  _
                    ByVal AC_RefDate_Month As String,  _
                    ByVal ClientRef As String,  _
                    ByVal Manager As String,  _
                    ByVal CompanyType As String,  _
                    ByVal PlaceOfReg As String,  _
                    ByVal DateOfIncorporation As String,  _
                    ByVal CAC As String,  _
                    ByVal Last_ACS_MadeUpTo As String,  _
                    ByVal Next_ACS_MadeUpTo As String,  _
                    ByVal Next_ACS_Due As String,  _
                    ByVal Last_AR_MadeUpTo As String,  _
                    ByVal Next_AR_MadeUpTo As String,  _
                    ByVal Next_AR_Due As String,  _
                    ByVal LastFullMembersList As String,  _
                    ByVal ContactName As String,  _
                    ByVal ContactTelephone As String,  _
                    ByVal ContactFax As String,  _
                    ByVal ContactEmail As String,  _
                    ByVal PAYE_Ref As String,  _
                    ByVal DoormantCompany As Boolean,  _
                    ByVal DateDissolved As String,  _
                    ByVal SIC1 As String,  _
                    ByVal SIC2 As String,  _
                    ByVal SIC3 As String,  _
                    ByVal SIC4 As String,  _
                    ByVal DateLastChecked_Company As String,  _
                    ByVal DateLastChecked_Detail As String,  _
                    ByVal LatestStatus_Company As String,  _
                    ByVal LatestStatus_Detail As String,  _
                    ByVal MemberOfProof As Boolean,  _
                    ByVal CharityRegistrationNumber As String,  _
                    ByVal CountryOfLegislation As String,  _
                    ByVal OpenspaceUsername As String,  _
                    ByVal BRAROZOVisibleID As String,  _
                    ByVal BRAROZOInternalID As String,  _
                    ByVal BRAROZOClientType As String,  _
                    ByVal ClientCompanyGUID As String,  _
                    ByVal ClientConsentGiven As Boolean,  _
                    ByVal Section60 As String,  _
                    ByVal PSCRegisterState As String,  _
                    ByVal PSCRegisterLastChanged As String) As CombinedRegisterRow
            Dim rowCombinedRegisterRow As CombinedRegisterRow = CType(Me.NewRow,CombinedRegisterRow)
            Dim columnValuesArray() As Object = New Object() {Id, CompanyName, ProposedCompanyName, PreviousCompanyName, RegisteredNo, RegOfficeAtPresenter, CareOfPresenter, Premise, Street, County, Country, CareOfName, PostTown, Postcode, AC_RefDate_Day, AC_RefDate_Month, ClientRef, Manager, CompanyType, PlaceOfReg, DateOfIncorporation, CAC, Last_ACS_MadeUpTo, Next_ACS_MadeUpTo, Next_ACS_Due, Last_AR_MadeUpTo, Next_AR_MadeUpTo, Next_AR_Due, LastFullMembersList, ContactName, ContactTelephone, ContactFax, ContactEmail, PAYE_Ref, DoormantCompany, DateDissolved, SIC1, SIC2, SIC3, SIC4, DateLastChecked_Company, DateLastChecked_Detail, LatestStatus_Company, LatestStatus_Detail, MemberOfProof, CharityRegistrationNumber, CountryOfLegislation, OpenspaceUsername, BRAROZOVisibleID, BRAROZOInternalID, BRAROZOClientType, ClientCompanyGUID, ClientConsentGiven, Section60, PSCRegisterState, PSCRegisterLastChanged}
            rowCombinedRegisterRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowCombinedRegisterRow)
            Return rowCombinedRegisterRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindById(ByVal Id As String) As CombinedRegisterRow
            Return CType(Me.Rows.Find(New Object() {Id}),CombinedRegisterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CombinedRegisterDataTable = CType(MyBase.Clone,CombinedRegisterDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CombinedRegisterDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnCompanyName = MyBase.Columns("CompanyName")
            Me.columnProposedCompanyName = MyBase.Columns("ProposedCompanyName")
            Me.columnPreviousCompanyName = MyBase.Columns("PreviousCompanyName")
            Me.columnRegisteredNo = MyBase.Columns("RegisteredNo")
            Me.columnRegOfficeAtPresenter = MyBase.Columns("RegOfficeAtPresenter")
            Me.columnCareOfPresenter = MyBase.Columns("CareOfPresenter")
            Me.columnPremise = MyBase.Columns("Premise")
            Me.columnStreet = MyBase.Columns("Street")
            Me.columnCounty = MyBase.Columns("County")
            Me.columnCountry = MyBase.Columns("Country")
            Me.columnCareOfName = MyBase.Columns("CareOfName")
            Me.columnPostTown = MyBase.Columns("PostTown")
            Me.columnPostcode = MyBase.Columns("Postcode")
            Me.columnAC_RefDate_Day = MyBase.Columns("AC_RefDate_Day")
            Me.columnAC_RefDate_Month = MyBase.Columns("AC_RefDate_Month")
            Me.columnClientRef = MyBase.Columns("ClientRef")
            Me.columnManager = MyBase.Columns("Manager")
            Me.columnCompanyType = MyBase.Columns("CompanyType")
            Me.columnPlaceOfReg = MyBase.Columns("PlaceOfReg")
            Me.columnDateOfIncorporation = MyBase.Columns("DateOfIncorporation")
            Me.columnCAC = MyBase.Columns("CAC")
            Me.columnLast_ACS_MadeUpTo = MyBase.Columns("Last_ACS_MadeUpTo")
            Me.columnNext_ACS_MadeUpTo = MyBase.Columns("Next_ACS_MadeUpTo")
            Me.columnNext_ACS_Due = MyBase.Columns("Next_ACS_Due")
            Me.columnLast_AR_MadeUpTo = MyBase.Columns("Last_AR_MadeUpTo")
            Me.columnNext_AR_MadeUpTo = MyBase.Columns("Next_AR_MadeUpTo")
            Me.columnNext_AR_Due = MyBase.Columns("Next_AR_Due")
            Me.columnLastFullMembersList = MyBase.Columns("LastFullMembersList")
            Me.columnContactName = MyBase.Columns("ContactName")
            Me.columnContactTelephone = MyBase.Columns("ContactTelephone")
            Me.columnContactFax = MyBase.Columns("ContactFax")
            Me.columnContactEmail = MyBase.Columns("ContactEmail")
            Me.columnPAYE_Ref = MyBase.Columns("PAYE_Ref")
            Me.columnDoormantCompany = MyBase.Columns("DoormantCompany")
            Me.columnDateDissolved = MyBase.Columns("DateDissolved")
            Me.columnSIC1 = MyBase.Columns("SIC1")
            Me.columnSIC2 = MyBase.Columns("SIC2")
            Me.columnSIC3 = MyBase.Columns("SIC3")
            Me.columnSIC4 = MyBase.Columns("SIC4")
            Me.columnDateLastChecked_Company = MyBase.Columns("DateLastChecked_Company")
            Me.columnDateLastChecked_Detail = MyBase.Columns("DateLastChecked_Detail")
            Me.columnLatestStatus_Company = MyBase.Columns("LatestStatus_Company")
            Me.columnLatestStatus_Detail = MyBase.Columns("LatestStatus_Detail")
            Me.columnMemberOfProof = MyBase.Columns("MemberOfProof")
            Me.columnCharityRegistrationNumber = MyBase.Columns("CharityRegistrationNumber")
            Me.columnCountryOfLegislation = MyBase.Columns("CountryOfLegislation")
            Me.columnOpenspaceUsername = MyBase.Columns("OpenspaceUsername")
            Me.columnBRAROZOVisibleID = MyBase.Columns("BRAROZOVisibleID")
            Me.columnBRAROZOInternalID = MyBase.Columns("BRAROZOInternalID")
            Me.columnBRAROZOClientType = MyBase.Columns("BRAROZOClientType")
            Me.columnClientCompanyGUID = MyBase.Columns("ClientCompanyGUID")
            Me.columnClientConsentGiven = MyBase.Columns("ClientConsentGiven")
            Me.columnSection60 = MyBase.Columns("Section60")
            Me.columnPSCRegisterState = MyBase.Columns("PSCRegisterState")
            Me.columnPSCRegisterLastChanged = MyBase.Columns("PSCRegisterLastChanged")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnCompanyName = New Global.System.Data.DataColumn("CompanyName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCompanyName)
            Me.columnProposedCompanyName = New Global.System.Data.DataColumn("ProposedCompanyName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProposedCompanyName)
            Me.columnPreviousCompanyName = New Global.System.Data.DataColumn("PreviousCompanyName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPreviousCompanyName)
            Me.columnRegisteredNo = New Global.System.Data.DataColumn("RegisteredNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegisteredNo)
            Me.columnRegOfficeAtPresenter = New Global.System.Data.DataColumn("RegOfficeAtPresenter", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegOfficeAtPresenter)
            Me.columnCareOfPresenter = New Global.System.Data.DataColumn("CareOfPresenter", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCareOfPresenter)
            Me.columnPremise = New Global.System.Data.DataColumn("Premise", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPremise)
            Me.columnStreet = New Global.System.Data.DataColumn("Street", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStreet)
            Me.columnCounty = New Global.System.Data.DataColumn("County", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCounty)
            Me.columnCountry = New Global.System.Data.DataColumn("Country", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCountry)
            Me.columnCareOfName = New Global.System.Data.DataColumn("CareOfName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCareOfName)
            Me.columnPostTown = New Global.System.Data.DataColumn("PostTown", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPostTown)
            Me.columnPostcode = New Global.System.Data.DataColumn("Postcode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPostcode)
            Me.columnAC_RefDate_Day = New Global.System.Data.DataColumn("AC_RefDate_Day", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAC_RefDate_Day)
            Me.columnAC_RefDate_Month = New Global.System.Data.DataColumn("AC_RefDate_Month", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAC_RefDate_Month)
            Me.columnClientRef = New Global.System.Data.DataColumn("ClientRef", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientRef)
            Me.columnManager = New Global.System.Data.DataColumn("Manager", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnManager)
            Me.columnCompanyType = New Global.System.Data.DataColumn("CompanyType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCompanyType)
            Me.columnPlaceOfReg = New Global.System.Data.DataColumn("PlaceOfReg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlaceOfReg)
            Me.columnDateOfIncorporation = New Global.System.Data.DataColumn("DateOfIncorporation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateOfIncorporation)
            Me.columnCAC = New Global.System.Data.DataColumn("CAC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCAC)
            Me.columnLast_ACS_MadeUpTo = New Global.System.Data.DataColumn("Last_ACS_MadeUpTo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLast_ACS_MadeUpTo)
            Me.columnNext_ACS_MadeUpTo = New Global.System.Data.DataColumn("Next_ACS_MadeUpTo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNext_ACS_MadeUpTo)
            Me.columnNext_ACS_Due = New Global.System.Data.DataColumn("Next_ACS_Due", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNext_ACS_Due)
            Me.columnLast_AR_MadeUpTo = New Global.System.Data.DataColumn("Last_AR_MadeUpTo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLast_AR_MadeUpTo)
            Me.columnNext_AR_MadeUpTo = New Global.System.Data.DataColumn("Next_AR_MadeUpTo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNext_AR_MadeUpTo)
            Me.columnNext_AR_Due = New Global.System.Data.DataColumn("Next_AR_Due", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNext_AR_Due)
            Me.columnLastFullMembersList = New Global.System.Data.DataColumn("LastFullMembersList", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLastFullMembersList)
            Me.columnContactName = New Global.System.Data.DataColumn("ContactName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnContactName)
            Me.columnContactTelephone = New Global.System.Data.DataColumn("ContactTelephone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnContactTelephone)
            Me.columnContactFax = New Global.System.Data.DataColumn("ContactFax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnContactFax)
            Me.columnContactEmail = New Global.System.Data.DataColumn("ContactEmail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnContactEmail)
            Me.columnPAYE_Ref = New Global.System.Data.DataColumn("PAYE_Ref", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPAYE_Ref)
            Me.columnDoormantCompany = New Global.System.Data.DataColumn("DoormantCompany", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDoormantCompany)
            Me.columnDateDissolved = New Global.System.Data.DataColumn("DateDissolved", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateDissolved)
            Me.columnSIC1 = New Global.System.Data.DataColumn("SIC1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSIC1)
            Me.columnSIC2 = New Global.System.Data.DataColumn("SIC2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSIC2)
            Me.columnSIC3 = New Global.System.Data.DataColumn("SIC3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSIC3)
            Me.columnSIC4 = New Global.System.Data.DataColumn("SIC4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSIC4)
            Me.columnDateLastChecked_Company = New Global.System.Data.DataColumn("DateLastChecked_Company", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateLastChecked_Company)
            Me.columnDateLastChecked_Detail = New Global.System.Data.DataColumn("DateLastChecked_Detail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateLastChecked_Detail)
            Me.columnLatestStatus_Company = New Global.System.Data.DataColumn("LatestStatus_Company", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLatestStatus_Company)
            Me.columnLatestStatus_Detail = New Global.System.Data.DataColumn("LatestStatus_Detail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLatestStatus_Detail)
            Me.columnMemberOfProof = New Global.System.Data.DataColumn("MemberOfProof", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMemberOfProof)
            Me.columnCharityRegistrationNumber = New Global.System.Data.DataColumn("CharityRegistrationNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCharityRegistrationNumber)
            Me.columnCountryOfLegislation = New Global.System.Data.DataColumn("CountryOfLegislation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCountryOfLegislation)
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
            Me.columnSection60 = New Global.System.Data.DataColumn("Section60", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSection60)
            Me.columnPSCRegisterState = New Global.System.Data.DataColumn("PSCRegisterState", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPSCRegisterState)
            Me.columnPSCRegisterLastChanged = New Global.System.Data.DataColumn("PSCRegisterLastChanged", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPSCRegisterLastChanged)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnId}, true))
            Me.columnId.AllowDBNull = false
            Me.columnId.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewCombinedRegisterRow() As CombinedRegisterRow
            Return CType(Me.NewRow,CombinedRegisterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CombinedRegisterRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CombinedRegisterRow)
        End Function
        
    End Class
    
End Class
