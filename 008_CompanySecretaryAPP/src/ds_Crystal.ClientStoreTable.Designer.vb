Option Strict Off
Option Explicit On

Partial Public Class ds_Crystal
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Client_StoreDataTable
        Inherits Global.System.Data.TypedTableBase(Of Client_StoreRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnRefno = MyBase.Columns("Refno")
            Me.columnCLIENTID = MyBase.Columns("CLIENTID")
            Me.columnNAME = MyBase.Columns("NAME")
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
            Me.columnToBeFiledAs = MyBase.Columns("ToBeFiledAs")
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
            Me.columnCosecType = MyBase.Columns("CosecType")
            Me.columnMemberOfPROOF = MyBase.Columns("MemberOfPROOF")
            Me.columnSection60 = MyBase.Columns("Section60")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnRefno = New Global.System.Data.DataColumn("Refno", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRefno)
            Me.columnCLIENTID = New Global.System.Data.DataColumn("CLIENTID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCLIENTID)
            Me.columnNAME = New Global.System.Data.DataColumn("NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNAME)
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
            Me.columnToBeFiledAs = New Global.System.Data.DataColumn("ToBeFiledAs", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnToBeFiledAs)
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
            Me.columnCosecType = New Global.System.Data.DataColumn("CosecType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCosecType)
            Me.columnMemberOfPROOF = New Global.System.Data.DataColumn("MemberOfPROOF", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMemberOfPROOF)
            Me.columnSection60 = New Global.System.Data.DataColumn("Section60", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSection60)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnRefno}, true))
            Me.columnRefno.AutoIncrement = true
            Me.columnRefno.AutoIncrementSeed = -1
            Me.columnRefno.AutoIncrementStep = -1
            Me.columnRefno.AllowDBNull = false
            Me.columnRefno.Unique = true
            Me.columnCLIENTID.MaxLength = 50
            Me.columnNAME.MaxLength = 160
            Me.columnTitle.MaxLength = 50
            Me.columnForename.MaxLength = 100
            Me.columnSurname.MaxLength = 50
            Me.columnTYPE.MaxLength = 50
            Me.columnGender.MaxLength = 50
            Me.columnUserCode.MaxLength = 50
            Me.columnCONTACT.MaxLength = 200
            Me.columnDESCRIPTION.MaxLength = 255
            Me.columnPHONE.MaxLength = 50
            Me.columnFAX.MaxLength = 50
            Me.columnEMAIL.MaxLength = 100
            Me.columnASSIGNEDTO.MaxLength = 150
            Me.columnRegisteredNo.MaxLength = 50
            Me.columnNINO.MaxLength = 50
            Me.columnBNAME.MaxLength = 200
            Me.columnSTATUS.MaxLength = 50
            Me.columnUTYPE.MaxLength = 100
            Me.columnUTR.MaxLength = 10
            Me.columnTaxDistrict.MaxLength = 50
            Me.columnEmployerReference.MaxLength = 20
            Me.columnLockedTo.MaxLength = 20
            Me.columnPAYERef.MaxLength = 20
            Me.columnPAYEDistrict.MaxLength = 20
            Me.columnREPID.MaxLength = 50
            Me.columnVATNo.MaxLength = 17
            Me.columnOccupation.MaxLength = 50
            Me.columnNationality.MaxLength = 50
            Me.columnGovLaw.MaxLength = 50
            Me.columnLegalForm.MaxLength = 50
            Me.columnToBeFiledAs.MaxLength = 50
            Me.columnOfficerSurname.MaxLength = 50
            Me.columnOfficerForename.MaxLength = 50
            Me.columnPrevName_Title.MaxLength = 160
            Me.columnPrevName_Surname.MaxLength = 160
            Me.columnPrevName_Forenames.MaxLength = 160
            Me.columnAuth1_Text.MaxLength = 50
            Me.columnAuth1_Value.MaxLength = 3
            Me.columnAuth2_Text.MaxLength = 50
            Me.columnAuth2_Value.MaxLength = 3
            Me.columnAuth3_Text.MaxLength = 50
            Me.columnAuth3_Value.MaxLength = 3
            Me.columnLatestStatus_Company.MaxLength = 50
            Me.columnLatestStatus_Detail.MaxLength = 50
            Me.columnCareOfName.MaxLength = 250
            Me.columnPlaceOfReg.MaxLength = 100
            Me.columnCAC.MaxLength = 100
            Me.columnSIC1.MaxLength = 10
            Me.columnSIC2.MaxLength = 10
            Me.columnSIC3.MaxLength = 10
            Me.columnSIC4.MaxLength = 10
            Me.columnCosecType.MaxLength = 100
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewClient_StoreRow() As Client_StoreRow
            Return CType(Me.NewRow,Client_StoreRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Client_StoreRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Client_StoreRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.Client_StoreRowChangedEvent) Is Nothing) Then
                RaiseEvent Client_StoreRowChanged(Me, New Client_StoreRowChangeEvent(CType(e.Row,Client_StoreRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.Client_StoreRowChangingEvent) Is Nothing) Then
                RaiseEvent Client_StoreRowChanging(Me, New Client_StoreRowChangeEvent(CType(e.Row,Client_StoreRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.Client_StoreRowDeletedEvent) Is Nothing) Then
                RaiseEvent Client_StoreRowDeleted(Me, New Client_StoreRowChangeEvent(CType(e.Row,Client_StoreRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.Client_StoreRowDeletingEvent) Is Nothing) Then
                RaiseEvent Client_StoreRowDeleting(Me, New Client_StoreRowChangeEvent(CType(e.Row,Client_StoreRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveClient_StoreRow(ByVal row As Client_StoreRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As ds_Crystal = New ds_Crystal
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "Client_StoreDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    Partial Public Class AR_SailRecordDataTable
        Inherits Global.System.Data.TypedTableBase(Of AR_SailRecordRow)
        
        Private columnId As Global.System.Data.DataColumn
        
        Private columnRefno As Global.System.Data.DataColumn
        
        Private columnRegisterOfMembers_Ind As Global.System.Data.DataColumn
        
        Private columnRegisterOfDirectors_Ind As Global.System.Data.DataColumn
        
        Private columnDirectorsServiceContracts_Ind As Global.System.Data.DataColumn
        
        Private columnDirectorsIndemnities_Ind As Global.System.Data.DataColumn
        
        Private columnRegisterOfSecretaries_Ind As Global.System.Data.DataColumn
        
        Private columnRecordsOfResolutions_Ind As Global.System.Data.DataColumn
        
        Private columnOwnSharesPurchase_Ind As Global.System.Data.DataColumn
        
        Private columnOwnSharesPrivateCapital_Ind As Global.System.Data.DataColumn
        
        Private columnRegisterOfDebHolders_Ind As Global.System.Data.DataColumn
        
        Private columnReportToMembers_Ind As Global.System.Data.DataColumn
        
        Private columnRegisterOfInterests_Ind As Global.System.Data.DataColumn
        
        Private columnInstrOfCharges_EWI_Ind As Global.System.Data.DataColumn
        
        Private columnInstrOfCharges_SCO_Ind As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AR_SailRecordRowChanging As AR_SailRecordRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AR_SailRecordRowChanged As AR_SailRecordRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AR_SailRecordRowDeleting As AR_SailRecordRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AR_SailRecordRowDeleted As AR_SailRecordRowChangeEventHandler
        
    End Class
    
End Class
