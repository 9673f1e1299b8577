Partial Public Class ds_ClientManager
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CVOfficersDataTable
        Inherits Global.System.Data.TypedTableBase(Of CVOfficersRow)
        
        Private columnCVOfficerID As Global.System.Data.DataColumn
        
        Private columnCompanyID As Global.System.Data.DataColumn
        
        Private columnOfficerRefno As Global.System.Data.DataColumn
        
        Private columnOfficerTypeID As Global.System.Data.DataColumn
        
        Private columnPersonName As Global.System.Data.DataColumn
        
        Private columnPersonCode As Global.System.Data.DataColumn
        
        Private columnIsCorporation As Global.System.Data.DataColumn
        
        Private columnNationality As Global.System.Data.DataColumn
        
        Private columnDateOfBirth As Global.System.Data.DataColumn
        
        Private columnOccupation As Global.System.Data.DataColumn
        
        Private columnOfficerAddressType As Global.System.Data.DataColumn
        
        Private columnDateAppointed As Global.System.Data.DataColumn
        
        Private columnDateAppointedFiled As Global.System.Data.DataColumn
        
        Private columnDateResigned As Global.System.Data.DataColumn
        
        Private columnDateResignedFiled As Global.System.Data.DataColumn
        
        Private columnLLP_CH_Member_Refno As Global.System.Data.DataColumn
        
        Private columnLLP_DesignatedMember As Global.System.Data.DataColumn
        
        Private columnAuth1_Text As Global.System.Data.DataColumn
        
        Private columnAuth1_Value As Global.System.Data.DataColumn
        
        Private columnAuth2_Text As Global.System.Data.DataColumn
        
        Private columnAuth2_Value As Global.System.Data.DataColumn
        
        Private columnAuth3_Text As Global.System.Data.DataColumn
        
        Private columnAuth3_Value As Global.System.Data.DataColumn
        
        Private columnUseDefaultAuth As Global.System.Data.DataColumn
        
        Private columnRepId As Global.System.Data.DataColumn
        
        Private columnName_Filed As Global.System.Data.DataColumn
        
        Private columnName_DateFiled As Global.System.Data.DataColumn
        
        Private columnRegOffice_Filed As Global.System.Data.DataColumn
        
        Private columnRegOffice_DateFiled As Global.System.Data.DataColumn
        
        Private columnServiceAddress_Filed As Global.System.Data.DataColumn
        
        Private columnServiceAddress_DateFiled As Global.System.Data.DataColumn
        
        Private columnCountryOfRes_Filed As Global.System.Data.DataColumn
        
        Private columnCountryOfRes_DateFiled As Global.System.Data.DataColumn
        
        Private columnPlaceOfReg_Filed As Global.System.Data.DataColumn
        
        Private columnPlaceOfReg_DateFiled As Global.System.Data.DataColumn
        
        Private columnOccupation_Filed As Global.System.Data.DataColumn
        
        Private columnOccupation_DateFiled As Global.System.Data.DataColumn
        
        Private columnNationality_Filed As Global.System.Data.DataColumn
        
        Private columnNationality_DateFiled As Global.System.Data.DataColumn
        
        Private columnRegNo_Filed As Global.System.Data.DataColumn
        
        Private columnRegNo_DateFiled As Global.System.Data.DataColumn
        
        Private columnLegalForm_Filed As Global.System.Data.DataColumn
        
        Private columnLegalForm_DateFiled As Global.System.Data.DataColumn
        
        Private columnGovLaw_Filed As Global.System.Data.DataColumn
        
        Private columnGovLaw_DateFiled As Global.System.Data.DataColumn
        
        Private columnLLPMemberStat_Filed As Global.System.Data.DataColumn
        
        Private columnLLPMemberStat_DateFiled As Global.System.Data.DataColumn
        
        Private columnRegOffice_DataChanged As Global.System.Data.DataColumn
        
        Private columnName_DataChanged As Global.System.Data.DataColumn
        
        Private columnServiceAddress_DataChanged As Global.System.Data.DataColumn
        
        Private columnResAddress_DataChanged As Global.System.Data.DataColumn
        
        Private columnResAddress_Filed As Global.System.Data.DataColumn
        
        Private columnResAddress_DateFiled As Global.System.Data.DataColumn
        
        Private columnCountryOfRes_DataChanged As Global.System.Data.DataColumn
        
        Private columnPlaceOfReg_DataChanged As Global.System.Data.DataColumn
        
        Private columnOccupation_DataChanged As Global.System.Data.DataColumn
        
        Private columnNationality_DataChanged As Global.System.Data.DataColumn
        
        Private columnRegNo_DataChanged As Global.System.Data.DataColumn
        
        Private columnLegalForm_DataChanged As Global.System.Data.DataColumn
        
        Private columnGovLaw_DataChanged As Global.System.Data.DataColumn
        
        Private columnLLPMemberStat_DataChanged As Global.System.Data.DataColumn
        
        Private columnAppointed_DataChanged As Global.System.Data.DataColumn
        
        Private columnAppointed_Filed As Global.System.Data.DataColumn
        
        Private columnAppointed_DateFiled As Global.System.Data.DataColumn
        
        Private columnResigned_DataChanged As Global.System.Data.DataColumn
        
        Private columnResigned_Filed As Global.System.Data.DataColumn
        
        Private columnResigned_DateFiled As Global.System.Data.DataColumn
        
        Private columnJointShareHolding As Global.System.Data.DataColumn
        
        Private columnConsentToAct As Global.System.Data.DataColumn
        
        Private columnPSCCondition1 As Global.System.Data.DataColumn
        
        Private columnPSCCondition2 As Global.System.Data.DataColumn
        
        Private columnPSCCondition3 As Global.System.Data.DataColumn
        
        Private columnPSCCondition4 As Global.System.Data.DataColumn
        
        Private columnPSCCondition5 As Global.System.Data.DataColumn
        
        Private columnPSCDateChanged As Global.System.Data.DataColumn
        
        Private columnPSCStatus As Global.System.Data.DataColumn
        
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As CVOfficersRow
            Get
                Return CType(Me.Rows(index),CVOfficersRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CVOfficersRowChanging As CVOfficersRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CVOfficersRowChanged As CVOfficersRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CVOfficersRowDeleting As CVOfficersRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CVOfficersRowDeleted As CVOfficersRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddCVOfficersRow(ByVal row As CVOfficersRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddCVOfficersRow( _
                    ByVal CompanyID As Integer,  _
                    ByVal OfficerRefno As Integer,  _
                    ByVal OfficerTypeID As Integer,  _
                    ByVal PersonName As String,  _
                    ByVal PersonCode As String,  _
                    ByVal IsCorporation As Boolean,  _
                    ByVal Nationality As String,  _
                    ByVal DateOfBirth As Date,  _
                    ByVal Occupation As String,  _
                    ByVal OfficerAddressType As String,  _
                    ByVal DateAppointed As Date,  _
                    ByVal DateAppointedFiled As Date,  _
                    ByVal DateResigned As Date,  _
                    ByVal DateResignedFiled As Date,  _
                    ByVal LLP_CH_Member_Refno As String,  _
                    ByVal LLP_DesignatedMember As Boolean,  _
                    ByVal Auth1_Text As String,  _
                    ByVal Auth1_Value As String,  _
                    ByVal Auth2_Text As String,  _
                    ByVal Auth2_Value As String,  _
                    ByVal Auth3_Text As String,  _
                    ByVal Auth3_Value As String,  _
                    ByVal UseDefaultAuth As Boolean,  _
                    ByVal RepId As String,  _
                    ByVal Name_Filed As Boolean,  _
                    ByVal Name_DateFiled As Date,  _
                    ByVal RegOffice_Filed As Boolean,  _
                    ByVal RegOffice_DateFiled As Date,  _
                    ByVal ServiceAddress_Filed As Boolean,  _
                    ByVal ServiceAddress_DateFiled As Date,  _
                    ByVal CountryOfRes_Filed As Boolean,  _
                    ByVal CountryOfRes_DateFiled As Date,  _
                    ByVal PlaceOfReg_Filed As Boolean,  _
                    ByVal PlaceOfReg_DateFiled As Date,  _
                    ByVal Occupation_Filed As Boolean,  _
                    ByVal Occupation_DateFiled As Date,  _
                    ByVal Nationality_Filed As Boolean,  _
                    ByVal Nationality_DateFiled As Date,  _
                    ByVal RegNo_Filed As Boolean,  _
                    ByVal RegNo_DateFiled As Date,  _
                    ByVal LegalForm_Filed As Boolean,  _
                    ByVal LegalForm_DateFiled As Date,  _
                    ByVal GovLaw_Filed As Boolean,  _
                    ByVal GovLaw_DateFiled As Date,  _
                    ByVal LLPMemberStat_Filed As Boolean,  _
                    ByVal LLPMemberStat_DateFiled As Date,  _
                    ByVal RegOffice_DataChanged As Boolean,  _
                    ByVal Name_DataChanged As Boolean,  _
                    ByVal ServiceAddress_DataChanged As Boolean,  _
                    ByVal ResAddress_DataChanged As Boolean,  _
                    ByVal ResAddress_Filed As Boolean,  _
                    ByVal ResAddress_DateFiled As Date,  _
                    ByVal CountryOfRes_DataChanged As Boolean,  _
                    ByVal PlaceOfReg_DataChanged As Boolean,  _
                    ByVal Occupation_DataChanged As Boolean,  _
                    ByVal Nationality_DataChanged As Boolean,  _
                    ByVal RegNo_DataChanged As Boolean,  _
                    ByVal LegalForm_DataChanged As Boolean,  _
                    ByVal GovLaw_DataChanged As Boolean,  _
                    ByVal LLPMemberStat_DataChanged As Boolean,  _
                    ByVal Appointed_DataChanged As Boolean,  _
                    ByVal Appointed_Filed As Boolean,  _
                    ByVal Appointed_DateFiled As Date,  _
                    ByVal Resigned_DataChanged As Boolean,  _
                    ByVal Resigned_Filed As Boolean,  _
                    ByVal Resigned_DateFiled As Date,  _
                    ByVal JointShareHolding As Boolean,  _
                    ByVal ConsentToAct As Boolean,  _
                    ByVal PSCCondition1 As Integer,  _
                    ByVal PSCCondition2 As Integer,  _
                    ByVal PSCCondition3 As Integer,  _
                    ByVal PSCCondition4 As Integer,  _
                    ByVal PSCCondition5 As Integer,  _
                    ByVal PSCDateChanged As Date,  _
                    ByVal PSCStatus As Integer) As CVOfficersRow
            Dim rowCVOfficersRow As CVOfficersRow = CType(Me.NewRow,CVOfficersRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, CompanyID, OfficerRefno, OfficerTypeID, PersonName, PersonCode, IsCorporation, Nationality, DateOfBirth, Occupation, OfficerAddressType, DateAppointed, DateAppointedFiled, DateResigned, DateResignedFiled, LLP_CH_Member_Refno, LLP_DesignatedMember, Auth1_Text, Auth1_Value, Auth2_Text, Auth2_Value, Auth3_Text, Auth3_Value, UseDefaultAuth, RepId, Name_Filed, Name_DateFiled, RegOffice_Filed, RegOffice_DateFiled, ServiceAddress_Filed, ServiceAddress_DateFiled, CountryOfRes_Filed, CountryOfRes_DateFiled, PlaceOfReg_Filed, PlaceOfReg_DateFiled, Occupation_Filed, Occupation_DateFiled, Nationality_Filed, Nationality_DateFiled, RegNo_Filed, RegNo_DateFiled, LegalForm_Filed, LegalForm_DateFiled, GovLaw_Filed, GovLaw_DateFiled, LLPMemberStat_Filed, LLPMemberStat_DateFiled, RegOffice_DataChanged, Name_DataChanged, ServiceAddress_DataChanged, ResAddress_DataChanged, ResAddress_Filed, ResAddress_DateFiled, CountryOfRes_DataChanged, PlaceOfReg_DataChanged, Occupation_DataChanged, Nationality_DataChanged, RegNo_DataChanged, LegalForm_DataChanged, GovLaw_DataChanged, LLPMemberStat_DataChanged, Appointed_DataChanged, Appointed_Filed, Appointed_DateFiled, Resigned_DataChanged, Resigned_Filed, Resigned_DateFiled, JointShareHolding, ConsentToAct, PSCCondition1, PSCCondition2, PSCCondition3, PSCCondition4, PSCCondition5, PSCDateChanged, PSCStatus}
            rowCVOfficersRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowCVOfficersRow)
            Return rowCVOfficersRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByCVOfficerID(ByVal CVOfficerID As Integer) As CVOfficersRow
            Return CType(Me.Rows.Find(New Object() {CVOfficerID}),CVOfficersRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CVOfficersDataTable = CType(MyBase.Clone,CVOfficersDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CVOfficersDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnCVOfficerID = MyBase.Columns("CVOfficerID")
            Me.columnCompanyID = MyBase.Columns("CompanyID")
            Me.columnOfficerRefno = MyBase.Columns("OfficerRefno")
            Me.columnOfficerTypeID = MyBase.Columns("OfficerTypeID")
            Me.columnPersonName = MyBase.Columns("PersonName")
            Me.columnPersonCode = MyBase.Columns("PersonCode")
            Me.columnIsCorporation = MyBase.Columns("IsCorporation")
            Me.columnNationality = MyBase.Columns("Nationality")
            Me.columnDateOfBirth = MyBase.Columns("DateOfBirth")
            Me.columnOccupation = MyBase.Columns("Occupation")
            Me.columnOfficerAddressType = MyBase.Columns("OfficerAddressType")
            Me.columnDateAppointed = MyBase.Columns("DateAppointed")
            Me.columnDateAppointedFiled = MyBase.Columns("DateAppointedFiled")
            Me.columnDateResigned = MyBase.Columns("DateResigned")
            Me.columnDateResignedFiled = MyBase.Columns("DateResignedFiled")
            Me.columnLLP_CH_Member_Refno = MyBase.Columns("LLP_CH_Member_Refno")
            Me.columnLLP_DesignatedMember = MyBase.Columns("LLP_DesignatedMember")
            Me.columnAuth1_Text = MyBase.Columns("Auth1_Text")
            Me.columnAuth1_Value = MyBase.Columns("Auth1_Value")
            Me.columnAuth2_Text = MyBase.Columns("Auth2_Text")
            Me.columnAuth2_Value = MyBase.Columns("Auth2_Value")
            Me.columnAuth3_Text = MyBase.Columns("Auth3_Text")
            Me.columnAuth3_Value = MyBase.Columns("Auth3_Value")
            Me.columnUseDefaultAuth = MyBase.Columns("UseDefaultAuth")
            Me.columnRepId = MyBase.Columns("RepId")
            Me.columnName_Filed = MyBase.Columns("Name_Filed")
            Me.columnName_DateFiled = MyBase.Columns("Name_DateFiled")
            Me.columnRegOffice_Filed = MyBase.Columns("RegOffice_Filed")
            Me.columnRegOffice_DateFiled = MyBase.Columns("RegOffice_DateFiled")
            Me.columnServiceAddress_Filed = MyBase.Columns("ServiceAddress_Filed")
            Me.columnServiceAddress_DateFiled = MyBase.Columns("ServiceAddress_DateFiled")
            Me.columnCountryOfRes_Filed = MyBase.Columns("CountryOfRes_Filed")
            Me.columnCountryOfRes_DateFiled = MyBase.Columns("CountryOfRes_DateFiled")
            Me.columnPlaceOfReg_Filed = MyBase.Columns("PlaceOfReg_Filed")
            Me.columnPlaceOfReg_DateFiled = MyBase.Columns("PlaceOfReg_DateFiled")
            Me.columnOccupation_Filed = MyBase.Columns("Occupation_Filed")
            Me.columnOccupation_DateFiled = MyBase.Columns("Occupation_DateFiled")
            Me.columnNationality_Filed = MyBase.Columns("Nationality_Filed")
            Me.columnNationality_DateFiled = MyBase.Columns("Nationality_DateFiled")
            Me.columnRegNo_Filed = MyBase.Columns("RegNo_Filed")
            Me.columnRegNo_DateFiled = MyBase.Columns("RegNo_DateFiled")
            Me.columnLegalForm_Filed = MyBase.Columns("LegalForm_Filed")
            Me.columnLegalForm_DateFiled = MyBase.Columns("LegalForm_DateFiled")
            Me.columnGovLaw_Filed = MyBase.Columns("GovLaw_Filed")
            Me.columnGovLaw_DateFiled = MyBase.Columns("GovLaw_DateFiled")
            Me.columnLLPMemberStat_Filed = MyBase.Columns("LLPMemberStat_Filed")
            Me.columnLLPMemberStat_DateFiled = MyBase.Columns("LLPMemberStat_DateFiled")
            Me.columnRegOffice_DataChanged = MyBase.Columns("RegOffice_DataChanged")
            Me.columnName_DataChanged = MyBase.Columns("Name_DataChanged")
            Me.columnServiceAddress_DataChanged = MyBase.Columns("ServiceAddress_DataChanged")
            Me.columnResAddress_DataChanged = MyBase.Columns("ResAddress_DataChanged")
            Me.columnResAddress_Filed = MyBase.Columns("ResAddress_Filed")
            Me.columnResAddress_DateFiled = MyBase.Columns("ResAddress_DateFiled")
            Me.columnCountryOfRes_DataChanged = MyBase.Columns("CountryOfRes_DataChanged")
            Me.columnPlaceOfReg_DataChanged = MyBase.Columns("PlaceOfReg_DataChanged")
            Me.columnOccupation_DataChanged = MyBase.Columns("Occupation_DataChanged")
            Me.columnNationality_DataChanged = MyBase.Columns("Nationality_DataChanged")
            Me.columnRegNo_DataChanged = MyBase.Columns("RegNo_DataChanged")
            Me.columnLegalForm_DataChanged = MyBase.Columns("LegalForm_DataChanged")
            Me.columnGovLaw_DataChanged = MyBase.Columns("GovLaw_DataChanged")
            Me.columnLLPMemberStat_DataChanged = MyBase.Columns("LLPMemberStat_DataChanged")
            Me.columnAppointed_DataChanged = MyBase.Columns("Appointed_DataChanged")
            Me.columnAppointed_Filed = MyBase.Columns("Appointed_Filed")
            Me.columnAppointed_DateFiled = MyBase.Columns("Appointed_DateFiled")
            Me.columnResigned_DataChanged = MyBase.Columns("Resigned_DataChanged")
            Me.columnResigned_Filed = MyBase.Columns("Resigned_Filed")
            Me.columnResigned_DateFiled = MyBase.Columns("Resigned_DateFiled")
            Me.columnJointShareHolding = MyBase.Columns("JointShareHolding")
            Me.columnConsentToAct = MyBase.Columns("ConsentToAct")
            Me.columnPSCCondition1 = MyBase.Columns("PSCCondition1")
            Me.columnPSCCondition2 = MyBase.Columns("PSCCondition2")
            Me.columnPSCCondition3 = MyBase.Columns("PSCCondition3")
            Me.columnPSCCondition4 = MyBase.Columns("PSCCondition4")
            Me.columnPSCCondition5 = MyBase.Columns("PSCCondition5")
            Me.columnPSCDateChanged = MyBase.Columns("PSCDateChanged")
            Me.columnPSCStatus = MyBase.Columns("PSCStatus")
        End Sub
        
    End Class
    
End Class
