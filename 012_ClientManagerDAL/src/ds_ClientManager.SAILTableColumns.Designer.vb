Option Strict Off
Option Explicit On

Partial Public Class ds_ClientManager
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SAILDataTable
        Inherits Global.System.Data.TypedTableBase(Of SAILRow)
        
        Private columnId As Global.System.Data.DataColumn
        
        Private columnClient_Id As Global.System.Data.DataColumn
        
        Private columnAddress_Id As Global.System.Data.DataColumn
        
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
        
        Private columnRegisterOfMembers_AD03 As Global.System.Data.DataColumn
        
        Private columnRegisterOfMembers_AD04 As Global.System.Data.DataColumn
        
        Private columnRegisterOfDirectors_AD03 As Global.System.Data.DataColumn
        
        Private columnRegisterOfDirectors_AD04 As Global.System.Data.DataColumn
        
        Private columnDirectorsServiceContracts_AD03 As Global.System.Data.DataColumn
        
        Private columnDirectorsServiceContracts_AD04 As Global.System.Data.DataColumn
        
        Private columnDirectorsIndemnities_AD03 As Global.System.Data.DataColumn
        
        Private columnDirectorsIndemnities_AD04 As Global.System.Data.DataColumn
        
        Private columnRegisterOfSecretaries_AD03 As Global.System.Data.DataColumn
        
        Private columnRegisterOfSecretaries_AD04 As Global.System.Data.DataColumn
        
        Private columnRecordsOfResolutions_AD03 As Global.System.Data.DataColumn
        
        Private columnRecordsOfResolutions_AD04 As Global.System.Data.DataColumn
        
        Private columnOwnSharesPurchase_AD03 As Global.System.Data.DataColumn
        
        Private columnOwnSharesPurchase_AD04 As Global.System.Data.DataColumn
        
        Private columnOwnSharesPrivateCapital_AD03 As Global.System.Data.DataColumn
        
        Private columnOwnSharesPrivateCapital_AD04 As Global.System.Data.DataColumn
        
        Private columnRegisterOfDebHolders_AD03 As Global.System.Data.DataColumn
        
        Private columnRegisterOfDebHolders_AD04 As Global.System.Data.DataColumn
        
        Private columnReportToMembers_AD03 As Global.System.Data.DataColumn
        
        Private columnReportToMembers_AD04 As Global.System.Data.DataColumn
        
        Private columnRegisterOfInterests_AD03 As Global.System.Data.DataColumn
        
        Private columnRegisterOfInterests_AD04 As Global.System.Data.DataColumn
        
        Private columnInstrOfCharges_EWI_AD03 As Global.System.Data.DataColumn
        
        Private columnInstrOfCharges_EWI_AD04 As Global.System.Data.DataColumn
        
        Private columnInstrOfCharges_SCO_AD03 As Global.System.Data.DataColumn
        
        Private columnInstrOfCharges_SCO_AD04 As Global.System.Data.DataColumn
        
        Private columnAddressType As Global.System.Data.DataColumn
        
        Private columnPremise As Global.System.Data.DataColumn
        
        Private columnStreet As Global.System.Data.DataColumn
        
        Private columnThoroughfare As Global.System.Data.DataColumn
        
        Private columnPostTown As Global.System.Data.DataColumn
        
        Private columnCounty As Global.System.Data.DataColumn
        
        Private columnCountry As Global.System.Data.DataColumn
        
        Private columnPostCode As Global.System.Data.DataColumn
        
        Private columnCareOfName As Global.System.Data.DataColumn
        
        Private columnPoBox As Global.System.Data.DataColumn
        
        Private columnRegisterOfPSCs_Ind As Global.System.Data.DataColumn
        
        Private columnRegisterOfPSCs_AD03 As Global.System.Data.DataColumn
        
        Private columnRegisterOfPSCs_AD04 As Global.System.Data.DataColumn
        
        Private columnHistoricRegisterOfPSCs_Ind As Global.System.Data.DataColumn
        
        Private columnHistoricRegisterOfPSCs_AD03 As Global.System.Data.DataColumn
        
        Private columnHistoricRegisterOfPSCs_AD04 As Global.System.Data.DataColumn
        
        Private columnHistoricRegisterOfMembers_Ind As Global.System.Data.DataColumn
        
        Private columnHistoricRegisterOfMembers_AD03 As Global.System.Data.DataColumn
        
        Private columnHistoricRegisterOfMembers_AD04 As Global.System.Data.DataColumn
        
        Private columnRegisterOfPSCs_CH_Ind As Global.System.Data.DataColumn
        
        Private columnRegisterOfPSCs_CH_EH As Global.System.Data.DataColumn
        
        Private columnRegisterOfPSCs_CH_EW As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HistoricRegisterOfPSCs_IndColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHistoricRegisterOfPSCs_Ind
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HistoricRegisterOfPSCs_AD03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHistoricRegisterOfPSCs_AD03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HistoricRegisterOfPSCs_AD04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHistoricRegisterOfPSCs_AD04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HistoricRegisterOfMembers_IndColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHistoricRegisterOfMembers_Ind
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HistoricRegisterOfMembers_AD03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHistoricRegisterOfMembers_AD03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HistoricRegisterOfMembers_AD04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHistoricRegisterOfMembers_AD04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RegisterOfPSCs_CH_IndColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegisterOfPSCs_CH_Ind
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RegisterOfPSCs_CH_EHColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegisterOfPSCs_CH_EH
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RegisterOfPSCs_CH_EWColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegisterOfPSCs_CH_EW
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SAILRow
            Get
                Return CType(Me.Rows(index),SAILRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SAILRowChanging As SAILRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SAILRowChanged As SAILRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SAILRowDeleting As SAILRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SAILRowDeleted As SAILRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddSAILRow(ByVal row As SAILRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddSAILRow( _
                    ByVal Id As String,  _
                    ByVal Client_Id As String,  _
                    ByVal Address_Id As String,  _
                    ByVal RegisterOfMembers_Ind As Boolean,  _
                    ByVal RegisterOfDirectors_Ind As Boolean,  _
                    ByVal DirectorsServiceContracts_Ind As Boolean,  _
                    ByVal DirectorsIndemnities_Ind As Boolean,  _
                    ByVal RegisterOfSecretaries_Ind As Boolean,  _
                    ByVal RecordsOfResolutions_Ind As Boolean,  _
                    ByVal OwnSharesPurchase_Ind As Boolean,  _
                    ByVal OwnSharesPrivateCapital_Ind As Boolean,  _
                    ByVal RegisterOfDebHolders_Ind As Boolean,  _
                    ByVal ReportToMembers_Ind As Boolean,  _
                    ByVal RegisterOfInterests_Ind As Boolean,  _
                    ByVal InstrOfCharges_EWI_Ind As Boolean,  _
                    ByVal InstrOfCharges_SCO_Ind As Boolean,  _
                    ByVal RegisterOfMembers_AD03 As Boolean,  _
                    ByVal RegisterOfMembers_AD04 As Boolean,  _
                    ByVal RegisterOfDirectors_AD03 As Boolean,  _
                    ByVal RegisterOfDirectors_AD04 As Boolean,  _
                    ByVal DirectorsServiceContracts_AD03 As Boolean,  _
                    ByVal DirectorsServiceContracts_AD04 As Boolean,  _
                    ByVal DirectorsIndemnities_AD03 As Boolean,  _
                    ByVal DirectorsIndemnities_AD04 As Boolean,  _
                    ByVal RegisterOfSecretaries_AD03 As Boolean,  _
                    ByVal RegisterOfSecretaries_AD04 As Boolean,  _
                    ByVal RecordsOfResolutions_AD03 As Boolean,  _
                    ByVal RecordsOfResolutions_AD04 As Boolean,  _
                    ByVal OwnSharesPurchase_AD03 As Boolean,  _
                    ByVal OwnSharesPurchase_AD04 As Boolean,  _
                    ByVal OwnSharesPrivateCapital_AD03 As Boolean,  _
                    ByVal OwnSharesPrivateCapital_AD04 As Boolean,  _
                    ByVal RegisterOfDebHolders_AD03 As Boolean,  _
                    ByVal RegisterOfDebHolders_AD04 As Boolean,  _
                    ByVal ReportToMembers_AD03 As Boolean,  _
                    ByVal ReportToMembers_AD04 As Boolean,  _
                    ByVal RegisterOfInterests_AD03 As Boolean,  _
                    ByVal RegisterOfInterests_AD04 As Boolean,  _
                    ByVal InstrOfCharges_EWI_AD03 As Boolean,  _
                    ByVal InstrOfCharges_EWI_AD04 As Boolean,  _
                    ByVal InstrOfCharges_SCO_AD03 As Boolean,  _
                    ByVal InstrOfCharges_SCO_AD04 As Boolean,  _
                    ByVal AddressType As String,  _
                    ByVal Premise As String,  _
                    ByVal Street As String,  _
                    ByVal Thoroughfare As String,  _
                    ByVal PostTown As String,  _
                    ByVal County As String,  _
                    ByVal Country As String,  _
                    ByVal PostCode As String,  _
                    ByVal CareOfName As String,  _
                    ByVal PoBox As String,  _
                    ByVal RegisterOfPSCs_Ind As Boolean,  _
                    ByVal RegisterOfPSCs_AD03 As Boolean,  _
                    ByVal RegisterOfPSCs_AD04 As Boolean,  _
                    ByVal HistoricRegisterOfPSCs_Ind As Boolean,  _
                    ByVal HistoricRegisterOfPSCs_AD03 As Boolean,  _
                    ByVal HistoricRegisterOfPSCs_AD04 As Boolean,  _
                    ByVal HistoricRegisterOfMembers_Ind As Boolean,  _
                    ByVal HistoricRegisterOfMembers_AD03 As Boolean,  _
                    ByVal HistoricRegisterOfMembers_AD04 As Boolean,  _
                    ByVal RegisterOfPSCs_CH_Ind As Boolean,  _
                    ByVal RegisterOfPSCs_CH_EH As Boolean,  _
                    ByVal RegisterOfPSCs_CH_EW As Boolean) As SAILRow
            Dim rowSAILRow As SAILRow = CType(Me.NewRow,SAILRow)
            Dim columnValuesArray() As Object = New Object() {Id, Client_Id, Address_Id, RegisterOfMembers_Ind, RegisterOfDirectors_Ind, DirectorsServiceContracts_Ind, DirectorsIndemnities_Ind, RegisterOfSecretaries_Ind, RecordsOfResolutions_Ind, OwnSharesPurchase_Ind, OwnSharesPrivateCapital_Ind, RegisterOfDebHolders_Ind, ReportToMembers_Ind, RegisterOfInterests_Ind, InstrOfCharges_EWI_Ind, InstrOfCharges_SCO_Ind, RegisterOfMembers_AD03, RegisterOfMembers_AD04, RegisterOfDirectors_AD03, RegisterOfDirectors_AD04, DirectorsServiceContracts_AD03, DirectorsServiceContracts_AD04, DirectorsIndemnities_AD03, DirectorsIndemnities_AD04, RegisterOfSecretaries_AD03, RegisterOfSecretaries_AD04, RecordsOfResolutions_AD03, RecordsOfResolutions_AD04, OwnSharesPurchase_AD03, OwnSharesPurchase_AD04, OwnSharesPrivateCapital_AD03, OwnSharesPrivateCapital_AD04, RegisterOfDebHolders_AD03, RegisterOfDebHolders_AD04, ReportToMembers_AD03, ReportToMembers_AD04, RegisterOfInterests_AD03, RegisterOfInterests_AD04, InstrOfCharges_EWI_AD03, InstrOfCharges_EWI_AD04, InstrOfCharges_SCO_AD03, InstrOfCharges_SCO_AD04, AddressType, Premise, Street, Thoroughfare, PostTown, County, Country, PostCode, CareOfName, PoBox, RegisterOfPSCs_Ind, RegisterOfPSCs_AD03, RegisterOfPSCs_AD04, HistoricRegisterOfPSCs_Ind, HistoricRegisterOfPSCs_AD03, HistoricRegisterOfPSCs_AD04, HistoricRegisterOfMembers_Ind, HistoricRegisterOfMembers_AD03, HistoricRegisterOfMembers_AD04, RegisterOfPSCs_CH_Ind, RegisterOfPSCs_CH_EH, RegisterOfPSCs_CH_EW}
            rowSAILRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSAILRow)
            Return rowSAILRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindById(ByVal Id As String) As SAILRow
            Return CType(Me.Rows.Find(New Object() {Id}),SAILRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SAILDataTable = CType(MyBase.Clone,SAILDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SAILDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnClient_Id = MyBase.Columns("Client_Id")
            Me.columnAddress_Id = MyBase.Columns("Address_Id")
            Me.columnRegisterOfMembers_Ind = MyBase.Columns("RegisterOfMembers_Ind")
            Me.columnRegisterOfDirectors_Ind = MyBase.Columns("RegisterOfDirectors_Ind")
            Me.columnDirectorsServiceContracts_Ind = MyBase.Columns("DirectorsServiceContracts_Ind")
            Me.columnDirectorsIndemnities_Ind = MyBase.Columns("DirectorsIndemnities_Ind")
            Me.columnRegisterOfSecretaries_Ind = MyBase.Columns("RegisterOfSecretaries_Ind")
            Me.columnRecordsOfResolutions_Ind = MyBase.Columns("RecordsOfResolutions_Ind")
            Me.columnOwnSharesPurchase_Ind = MyBase.Columns("OwnSharesPurchase_Ind")
            Me.columnOwnSharesPrivateCapital_Ind = MyBase.Columns("OwnSharesPrivateCapital_Ind")
            Me.columnRegisterOfDebHolders_Ind = MyBase.Columns("RegisterOfDebHolders_Ind")
            Me.columnReportToMembers_Ind = MyBase.Columns("ReportToMembers_Ind")
            Me.columnRegisterOfInterests_Ind = MyBase.Columns("RegisterOfInterests_Ind")
            Me.columnInstrOfCharges_EWI_Ind = MyBase.Columns("InstrOfCharges_EWI_Ind")
            Me.columnInstrOfCharges_SCO_Ind = MyBase.Columns("InstrOfCharges_SCO_Ind")
            Me.columnRegisterOfMembers_AD03 = MyBase.Columns("RegisterOfMembers_AD03")
            Me.columnRegisterOfMembers_AD04 = MyBase.Columns("RegisterOfMembers_AD04")
            Me.columnRegisterOfDirectors_AD03 = MyBase.Columns("RegisterOfDirectors_AD03")
            Me.columnRegisterOfDirectors_AD04 = MyBase.Columns("RegisterOfDirectors_AD04")
            Me.columnDirectorsServiceContracts_AD03 = MyBase.Columns("DirectorsServiceContracts_AD03")
            Me.columnDirectorsServiceContracts_AD04 = MyBase.Columns("DirectorsServiceContracts_AD04")
            Me.columnDirectorsIndemnities_AD03 = MyBase.Columns("DirectorsIndemnities_AD03")
            Me.columnDirectorsIndemnities_AD04 = MyBase.Columns("DirectorsIndemnities_AD04")
            Me.columnRegisterOfSecretaries_AD03 = MyBase.Columns("RegisterOfSecretaries_AD03")
            Me.columnRegisterOfSecretaries_AD04 = MyBase.Columns("RegisterOfSecretaries_AD04")
            Me.columnRecordsOfResolutions_AD03 = MyBase.Columns("RecordsOfResolutions_AD03")
            Me.columnRecordsOfResolutions_AD04 = MyBase.Columns("RecordsOfResolutions_AD04")
            Me.columnOwnSharesPurchase_AD03 = MyBase.Columns("OwnSharesPurchase_AD03")
            Me.columnOwnSharesPurchase_AD04 = MyBase.Columns("OwnSharesPurchase_AD04")
            Me.columnOwnSharesPrivateCapital_AD03 = MyBase.Columns("OwnSharesPrivateCapital_AD03")
            Me.columnOwnSharesPrivateCapital_AD04 = MyBase.Columns("OwnSharesPrivateCapital_AD04")
            Me.columnRegisterOfDebHolders_AD03 = MyBase.Columns("RegisterOfDebHolders_AD03")
            Me.columnRegisterOfDebHolders_AD04 = MyBase.Columns("RegisterOfDebHolders_AD04")
            Me.columnReportToMembers_AD03 = MyBase.Columns("ReportToMembers_AD03")
            Me.columnReportToMembers_AD04 = MyBase.Columns("ReportToMembers_AD04")
            Me.columnRegisterOfInterests_AD03 = MyBase.Columns("RegisterOfInterests_AD03")
            Me.columnRegisterOfInterests_AD04 = MyBase.Columns("RegisterOfInterests_AD04")
            Me.columnInstrOfCharges_EWI_AD03 = MyBase.Columns("InstrOfCharges_EWI_AD03")
            Me.columnInstrOfCharges_EWI_AD04 = MyBase.Columns("InstrOfCharges_EWI_AD04")
            Me.columnInstrOfCharges_SCO_AD03 = MyBase.Columns("InstrOfCharges_SCO_AD03")
            Me.columnInstrOfCharges_SCO_AD04 = MyBase.Columns("InstrOfCharges_SCO_AD04")
            Me.columnAddressType = MyBase.Columns("AddressType")
            Me.columnPremise = MyBase.Columns("Premise")
            Me.columnStreet = MyBase.Columns("Street")
            Me.columnThoroughfare = MyBase.Columns("Thoroughfare")
            Me.columnPostTown = MyBase.Columns("PostTown")
            Me.columnCounty = MyBase.Columns("County")
            Me.columnCountry = MyBase.Columns("Country")
            Me.columnPostCode = MyBase.Columns("PostCode")
            Me.columnCareOfName = MyBase.Columns("CareOfName")
            Me.columnPoBox = MyBase.Columns("PoBox")
            Me.columnRegisterOfPSCs_Ind = MyBase.Columns("RegisterOfPSCs_Ind")
            Me.columnRegisterOfPSCs_AD03 = MyBase.Columns("RegisterOfPSCs_AD03")
            Me.columnRegisterOfPSCs_AD04 = MyBase.Columns("RegisterOfPSCs_AD04")
            Me.columnHistoricRegisterOfPSCs_Ind = MyBase.Columns("HistoricRegisterOfPSCs_Ind")
            Me.columnHistoricRegisterOfPSCs_AD03 = MyBase.Columns("HistoricRegisterOfPSCs_AD03")
            Me.columnHistoricRegisterOfPSCs_AD04 = MyBase.Columns("HistoricRegisterOfPSCs_AD04")
            Me.columnHistoricRegisterOfMembers_Ind = MyBase.Columns("HistoricRegisterOfMembers_Ind")
            Me.columnHistoricRegisterOfMembers_AD03 = MyBase.Columns("HistoricRegisterOfMembers_AD03")
            Me.columnHistoricRegisterOfMembers_AD04 = MyBase.Columns("HistoricRegisterOfMembers_AD04")
            Me.columnRegisterOfPSCs_CH_Ind = MyBase.Columns("RegisterOfPSCs_CH_Ind")
            Me.columnRegisterOfPSCs_CH_EH = MyBase.Columns("RegisterOfPSCs_CH_EH")
            Me.columnRegisterOfPSCs_CH_EW = MyBase.Columns("RegisterOfPSCs_CH_EW")
        End Sub
        
    End Class
    
End Class
