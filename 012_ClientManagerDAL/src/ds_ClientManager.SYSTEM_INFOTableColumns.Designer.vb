Option Strict Off
Option Explicit On

Partial Public Class ds_ClientManager
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SYSTEM_INFODataTable
        Inherits Global.System.Data.TypedTableBase(Of SYSTEM_INFORow)
        
        Private columnREFNO As Global.System.Data.DataColumn
        
        Private columnCOMPANY_NAME As Global.System.Data.DataColumn
        
        Private columnSERIAL_NO As Global.System.Data.DataColumn
        
        Private columnSTART_DATE As Global.System.Data.DataColumn
        
        Private columnACTIVATION_PASSWORD As Global.System.Data.DataColumn
        
        Private columnPASSWORD As Global.System.Data.DataColumn
        
        Private columnDISCLAIMER As Global.System.Data.DataColumn
        
        Private columnADDRESS1 As Global.System.Data.DataColumn
        
        Private columnADDRESS2 As Global.System.Data.DataColumn
        
        Private columnADDRESS3 As Global.System.Data.DataColumn
        
        Private columnADDRESS4 As Global.System.Data.DataColumn
        
        Private columnPOSTCODE As Global.System.Data.DataColumn
        
        Private columnTELNO As Global.System.Data.DataColumn
        
        Private columnFAXNO As Global.System.Data.DataColumn
        
        Private columnSigningName As Global.System.Data.DataColumn
        
        Private columnTAXYEAR As Global.System.Data.DataColumn
        
        Private _columnE_mail As Global.System.Data.DataColumn
        
        Private columnInformation As Global.System.Data.DataColumn
        
        Private columnForeName As Global.System.Data.DataColumn
        
        Private columnSurname As Global.System.Data.DataColumn
        
        Private columnUser As Global.System.Data.DataColumn
        
        Private columnBuildNumber As Global.System.Data.DataColumn
        
        Private columnDownloadingUpdate As Global.System.Data.DataColumn
        
        Private columnDownloadingMachine As Global.System.Data.DataColumn
        
        Private columnCheckNewCT As Global.System.Data.DataColumn
        
        Private columnCheckNewTax As Global.System.Data.DataColumn
        
        Private columnCheckNewPayroll As Global.System.Data.DataColumn
        
        Private columnCheckNewFA As Global.System.Data.DataColumn
        
        Private columnCheckNewP11 As Global.System.Data.DataColumn
        
        Private columnCheckPDFLink As Global.System.Data.DataColumn
        
        Private columnCheckNewTrusts As Global.System.Data.DataColumn
        
        Private columnFirstRun As Global.System.Data.DataColumn
        
        Private columnRegistered As Global.System.Data.DataColumn
        
        Private columnStaff As Global.System.Data.DataColumn
        
        Private columnDefaultLink As Global.System.Data.DataColumn
        
        Private columnNewJob As Global.System.Data.DataColumn
        
        Private columnNewGroup As Global.System.Data.DataColumn
        
        Private columnWorkflow As Global.System.Data.DataColumn
        
        Private columnGroup As Global.System.Data.DataColumn
        
        Private columnLetters As Global.System.Data.DataColumn
        
        Private columnCVUserName As Global.System.Data.DataColumn
        
        Private columnCVPassword As Global.System.Data.DataColumn
        
        Private columnCVCode As Global.System.Data.DataColumn
        
        Private columnLanviriaUserName As Global.System.Data.DataColumn
        
        Private columnLanviriaPassword As Global.System.Data.DataColumn
        
        Private columnURL As Global.System.Data.DataColumn
        
        Private columnMode As Global.System.Data.DataColumn
        
        Private columnVersion As Global.System.Data.DataColumn
        
        Private columnSigningName2 As Global.System.Data.DataColumn
        
        Private columnSigningName3 As Global.System.Data.DataColumn
        
        Private columnSigningName4 As Global.System.Data.DataColumn
        
        Private columnSigningName5 As Global.System.Data.DataColumn
        
        Private columnSAAgencyRef As Global.System.Data.DataColumn
        
        Private columnCTAgencyRef As Global.System.Data.DataColumn
        
        Private columnPAYEAgencyRef As Global.System.Data.DataColumn
        
        Private columnR64_8UserName As Global.System.Data.DataColumn
        
        Private columnR64_8Password As Global.System.Data.DataColumn
        
        Private columnR64_8CTUserName As Global.System.Data.DataColumn
        
        Private columnR64_8CTPassword As Global.System.Data.DataColumn
        
        Private columnR64_8PEUserName As Global.System.Data.DataColumn
        
        Private columnR64_8PEPassword As Global.System.Data.DataColumn
        
        Private columnR64_8Live As Global.System.Data.DataColumn
        
        Private columnTimesheetStartEndTimeColumns As Global.System.Data.DataColumn
        
        Private columnPromptUpdate As Global.System.Data.DataColumn
        
        Private columnMaxMailMergeEmail As Global.System.Data.DataColumn
        
        Private columnTC As Global.System.Data.DataColumn
        
        Private columnCosec_PresenterID As Global.System.Data.DataColumn
        
        Private columnCosec_AuthCode As Global.System.Data.DataColumn
        
        Private columnCH_Email As Global.System.Data.DataColumn
        
        Private columnCosec_Country As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SigningName3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSigningName3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SigningName4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSigningName4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SigningName5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSigningName5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SAAgencyRefColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSAAgencyRef
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CTAgencyRefColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCTAgencyRef
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PAYEAgencyRefColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPAYEAgencyRef
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property R64_8UserNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnR64_8UserName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property R64_8PasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnR64_8Password
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property R64_8CTUserNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnR64_8CTUserName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property R64_8CTPasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnR64_8CTPassword
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property R64_8PEUserNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnR64_8PEUserName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property R64_8PEPasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnR64_8PEPassword
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property R64_8LiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnR64_8Live
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TimesheetStartEndTimeColumnsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTimesheetStartEndTimeColumns
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PromptUpdateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPromptUpdate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MaxMailMergeEmailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMaxMailMergeEmail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Cosec_PresenterIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCosec_PresenterID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Cosec_AuthCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCosec_AuthCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CH_EmailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCH_Email
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Cosec_CountryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCosec_Country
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SYSTEM_INFORow
            Get
                Return CType(Me.Rows(index),SYSTEM_INFORow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SYSTEM_INFORowChanging As SYSTEM_INFORowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SYSTEM_INFORowChanged As SYSTEM_INFORowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SYSTEM_INFORowDeleting As SYSTEM_INFORowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SYSTEM_INFORowDeleted As SYSTEM_INFORowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddSYSTEM_INFORow(ByVal row As SYSTEM_INFORow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddSYSTEM_INFORow( _
                    ByVal COMPANY_NAME As String,  _
                    ByVal SERIAL_NO As String,  _
                    ByVal START_DATE As Date,  _
                    ByVal ACTIVATION_PASSWORD As String,  _
                    ByVal PASSWORD As String,  _
                    ByVal DISCLAIMER As Boolean,  _
                    ByVal ADDRESS1 As String,  _
                    ByVal ADDRESS2 As String,  _
                    ByVal ADDRESS3 As String,  _
                    ByVal ADDRESS4 As String,  _
                    ByVal POSTCODE As String,  _
                    ByVal TELNO As String,  _
                    ByVal FAXNO As String,  _
                    ByVal SigningName As String,  _
                    ByVal TAXYEAR As Short,  _
                    ByVal _E_mail As String,  _
                    ByVal Information As String,  _
                    ByVal ForeName As String,  _
                    ByVal Surname As String,  _
                    ByVal User As String,  _
                    ByVal BuildNumber As String,  _
                    ByVal DownloadingUpdate As Boolean,  _
                    ByVal DownloadingMachine As String,  _
                    ByVal CheckNewCT As Boolean,  _
                    ByVal CheckNewTax As Boolean,  _
                    ByVal CheckNewPayroll As Boolean,  _
                    ByVal CheckNewFA As Boolean,  _
                    ByVal CheckNewP11 As Boolean,  _
                    ByVal CheckPDFLink As Boolean,  _
                    ByVal CheckNewTrusts As Integer,  _
                    ByVal FirstRun As Boolean,  _
                    ByVal Registered As Boolean,  _
                    ByVal Staff As Boolean,  _
                    ByVal DefaultLink As Boolean,  _
                    ByVal NewJob As Boolean,  _
                    ByVal NewGroup As Boolean,  _
                    ByVal Workflow As Boolean,  _
                    ByVal Group As Boolean,  _
                    ByVal Letters As Boolean,  _
                    ByVal CVUserName As String,  _
                    ByVal CVPassword As String,  _
                    ByVal CVCode As String,  _
                    ByVal LanviriaUserName As String,  _
                    ByVal LanviriaPassword As String,  _
                    ByVal URL As String,  _
                    ByVal Mode As String,  _
                    ByVal Version As String,  _
                    ByVal SigningName2 As String,  _
                    ByVal SigningName3 As String,  _
                    ByVal SigningName4 As String,  _
                    ByVal SigningName5 As String,  _
                    ByVal SAAgencyRef As String,  _
                    ByVal CTAgencyRef As String,  _
                    ByVal PAYEAgencyRef As String,  _
                    ByVal R64_8UserName As String,  _
                    ByVal R64_8Password As String,  _
                    ByVal R64_8CTUserName As String,  _
                    ByVal R64_8CTPassword As String,  _
                    ByVal R64_8PEUserName As String,  _
                    ByVal R64_8PEPassword As String,  _
                    ByVal R64_8Live As Boolean,  _
                    ByVal TimesheetStartEndTimeColumns As Boolean,  _
                    ByVal PromptUpdate As Integer,  _
                    ByVal MaxMailMergeEmail As Integer,  _
                    ByVal TC As Boolean,  _
                    ByVal Cosec_PresenterID As String,  _
                    ByVal Cosec_AuthCode As String,  _
                    ByVal CH_Email As String,  _
                    ByVal Cosec_Country As String) As SYSTEM_INFORow
            Dim rowSYSTEM_INFORow As SYSTEM_INFORow = CType(Me.NewRow,SYSTEM_INFORow)
            Dim columnValuesArray() As Object = New Object() {Nothing, COMPANY_NAME, SERIAL_NO, START_DATE, ACTIVATION_PASSWORD, PASSWORD, DISCLAIMER, ADDRESS1, ADDRESS2, ADDRESS3, ADDRESS4, POSTCODE, TELNO, FAXNO, SigningName, TAXYEAR, _E_mail, Information, ForeName, Surname, User, BuildNumber, DownloadingUpdate, DownloadingMachine, CheckNewCT, CheckNewTax, CheckNewPayroll, CheckNewFA, CheckNewP11, CheckPDFLink, CheckNewTrusts, FirstRun, Registered, Staff, DefaultLink, NewJob, NewGroup, Workflow, Group, Letters, CVUserName, CVPassword, CVCode, LanviriaUserName, LanviriaPassword, URL, Mode, Version, SigningName2, SigningName3, SigningName4, SigningName5, SAAgencyRef, CTAgencyRef, PAYEAgencyRef, R64_8UserName, R64_8Password, R64_8CTUserName, R64_8CTPassword, R64_8PEUserName, R64_8PEPassword, R64_8Live, TimesheetStartEndTimeColumns, PromptUpdate, MaxMailMergeEmail, TC, Cosec_PresenterID, Cosec_AuthCode, CH_Email, Cosec_Country}
            rowSYSTEM_INFORow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSYSTEM_INFORow)
            Return rowSYSTEM_INFORow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByREFNO(ByVal REFNO As Integer) As SYSTEM_INFORow
            Return CType(Me.Rows.Find(New Object() {REFNO}),SYSTEM_INFORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SYSTEM_INFODataTable = CType(MyBase.Clone,SYSTEM_INFODataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SYSTEM_INFODataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnREFNO = MyBase.Columns("REFNO")
            Me.columnCOMPANY_NAME = MyBase.Columns("COMPANY_NAME")
            Me.columnSERIAL_NO = MyBase.Columns("SERIAL_NO")
            Me.columnSTART_DATE = MyBase.Columns("START_DATE")
            Me.columnACTIVATION_PASSWORD = MyBase.Columns("ACTIVATION_PASSWORD")
            Me.columnPASSWORD = MyBase.Columns("PASSWORD")
            Me.columnDISCLAIMER = MyBase.Columns("DISCLAIMER")
            Me.columnADDRESS1 = MyBase.Columns("ADDRESS1")
            Me.columnADDRESS2 = MyBase.Columns("ADDRESS2")
            Me.columnADDRESS3 = MyBase.Columns("ADDRESS3")
            Me.columnADDRESS4 = MyBase.Columns("ADDRESS4")
            Me.columnPOSTCODE = MyBase.Columns("POSTCODE")
            Me.columnTELNO = MyBase.Columns("TELNO")
            Me.columnFAXNO = MyBase.Columns("FAXNO")
            Me.columnSigningName = MyBase.Columns("SigningName")
            Me.columnTAXYEAR = MyBase.Columns("TAXYEAR")
            Me._columnE_mail = MyBase.Columns("E-mail")
            Me.columnInformation = MyBase.Columns("Information")
            Me.columnForeName = MyBase.Columns("ForeName")
            Me.columnSurname = MyBase.Columns("Surname")
            Me.columnUser = MyBase.Columns("User")
            Me.columnBuildNumber = MyBase.Columns("BuildNumber")
            Me.columnDownloadingUpdate = MyBase.Columns("DownloadingUpdate")
            Me.columnDownloadingMachine = MyBase.Columns("DownloadingMachine")
            Me.columnCheckNewCT = MyBase.Columns("CheckNewCT")
            Me.columnCheckNewTax = MyBase.Columns("CheckNewTax")
            Me.columnCheckNewPayroll = MyBase.Columns("CheckNewPayroll")
            Me.columnCheckNewFA = MyBase.Columns("CheckNewFA")
            Me.columnCheckNewP11 = MyBase.Columns("CheckNewP11")
            Me.columnCheckPDFLink = MyBase.Columns("CheckPDFLink")
            Me.columnCheckNewTrusts = MyBase.Columns("CheckNewTrusts")
            Me.columnFirstRun = MyBase.Columns("FirstRun")
            Me.columnRegistered = MyBase.Columns("Registered")
            Me.columnStaff = MyBase.Columns("Staff")
            Me.columnDefaultLink = MyBase.Columns("DefaultLink")
            Me.columnNewJob = MyBase.Columns("NewJob")
            Me.columnNewGroup = MyBase.Columns("NewGroup")
            Me.columnWorkflow = MyBase.Columns("Workflow")
            Me.columnGroup = MyBase.Columns("Group")
            Me.columnLetters = MyBase.Columns("Letters")
            Me.columnCVUserName = MyBase.Columns("CVUserName")
            Me.columnCVPassword = MyBase.Columns("CVPassword")
            Me.columnCVCode = MyBase.Columns("CVCode")
            Me.columnLanviriaUserName = MyBase.Columns("LanviriaUserName")
            Me.columnLanviriaPassword = MyBase.Columns("LanviriaPassword")
            Me.columnURL = MyBase.Columns("URL")
            Me.columnMode = MyBase.Columns("Mode")
            Me.columnVersion = MyBase.Columns("Version")
            Me.columnSigningName2 = MyBase.Columns("SigningName2")
            Me.columnSigningName3 = MyBase.Columns("SigningName3")
            Me.columnSigningName4 = MyBase.Columns("SigningName4")
            Me.columnSigningName5 = MyBase.Columns("SigningName5")
            Me.columnSAAgencyRef = MyBase.Columns("SAAgencyRef")
            Me.columnCTAgencyRef = MyBase.Columns("CTAgencyRef")
            Me.columnPAYEAgencyRef = MyBase.Columns("PAYEAgencyRef")
            Me.columnR64_8UserName = MyBase.Columns("R64_8UserName")
            Me.columnR64_8Password = MyBase.Columns("R64_8Password")
            Me.columnR64_8CTUserName = MyBase.Columns("R64_8CTUserName")
            Me.columnR64_8CTPassword = MyBase.Columns("R64_8CTPassword")
            Me.columnR64_8PEUserName = MyBase.Columns("R64_8PEUserName")
            Me.columnR64_8PEPassword = MyBase.Columns("R64_8PEPassword")
            Me.columnR64_8Live = MyBase.Columns("R64_8Live")
            Me.columnTimesheetStartEndTimeColumns = MyBase.Columns("TimesheetStartEndTimeColumns")
            Me.columnPromptUpdate = MyBase.Columns("PromptUpdate")
            Me.columnMaxMailMergeEmail = MyBase.Columns("MaxMailMergeEmail")
            Me.columnTC = MyBase.Columns("TC")
            Me.columnCosec_PresenterID = MyBase.Columns("Cosec_PresenterID")
            Me.columnCosec_AuthCode = MyBase.Columns("Cosec_AuthCode")
            Me.columnCH_Email = MyBase.Columns("CH_Email")
            Me.columnCosec_Country = MyBase.Columns("Cosec_Country")
        End Sub
        
    End Class
    
End Class
