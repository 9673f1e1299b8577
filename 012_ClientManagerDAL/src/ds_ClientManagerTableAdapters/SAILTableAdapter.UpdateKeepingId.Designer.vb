Option Strict Off
Option Explicit On

Namespace ds_ClientManagerTableAdapters
    
    Partial Public Class SAILTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update( _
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
                    ByVal RegisterOfPSCs_CH_EW As Boolean,  _
                    ByVal Original_Id As String,  _
                    ByVal Original_Client_Id As String,  _
                    ByVal Original_Address_Id As String,  _
                    ByVal Original_RegisterOfMembers_Ind As Boolean,  _
                    ByVal Original_RegisterOfDirectors_Ind As Boolean,  _
                    ByVal Original_DirectorsServiceContracts_Ind As Boolean,  _
                    ByVal Original_DirectorsIndemnities_Ind As Boolean,  _
                    ByVal Original_RegisterOfSecretaries_Ind As Boolean,  _
                    ByVal Original_RecordsOfResolutions_Ind As Boolean,  _
                    ByVal Original_OwnSharesPurchase_Ind As Boolean,  _
                    ByVal Original_OwnSharesPrivateCapital_Ind As Boolean,  _
                    ByVal Original_RegisterOfDebHolders_Ind As Boolean,  _
                    ByVal Original_ReportToMembers_Ind As Boolean,  _
                    ByVal Original_RegisterOfInterests_Ind As Boolean,  _
                    ByVal Original_InstrOfCharges_EWI_Ind As Boolean,  _
                    ByVal Original_InstrOfCharges_SCO_Ind As Boolean,  _
                    ByVal Original_RegisterOfMembers_AD03 As Boolean,  _
                    ByVal Original_RegisterOfMembers_AD04 As Boolean,  _
                    ByVal Original_RegisterOfDirectors_AD03 As Boolean,  _
                    ByVal Original_RegisterOfDirectors_AD04 As Boolean,  _
                    ByVal Original_DirectorsServiceContracts_AD03 As Boolean,  _
                    ByVal Original_DirectorsServiceContracts_AD04 As Boolean,  _
                    ByVal Original_DirectorsIndemnities_AD03 As Boolean,  _
                    ByVal Original_DirectorsIndemnities_AD04 As Boolean,  _
                    ByVal Original_RegisterOfSecretaries_AD03 As Boolean,  _
                    ByVal Original_RegisterOfSecretaries_AD04 As Boolean,  _
                    ByVal Original_RecordsOfResolutions_AD03 As Boolean,  _
                    ByVal Original_RecordsOfResolutions_AD04 As Boolean,  _
                    ByVal Original_OwnSharesPurchase_AD03 As Boolean,  _
                    ByVal Original_OwnSharesPurchase_AD04 As Boolean,  _
                    ByVal Original_OwnSharesPrivateCapital_AD03 As Boolean,  _
                    ByVal Original_OwnSharesPrivateCapital_AD04 As Boolean,  _
                    ByVal Original_RegisterOfDebHolders_AD03 As Boolean,  _
                    ByVal Original_RegisterOfDebHolders_AD04 As Boolean,  _
                    ByVal Original_ReportToMembers_AD03 As Boolean,  _
                    ByVal Original_ReportToMembers_AD04 As Boolean,  _
                    ByVal Original_RegisterOfInterests_AD03 As Boolean,  _
                    ByVal Original_RegisterOfInterests_AD04 As Boolean,  _
                    ByVal Original_InstrOfCharges_EWI_AD03 As Boolean,  _
                    ByVal Original_InstrOfCharges_EWI_AD04 As Boolean,  _
                    ByVal Original_InstrOfCharges_SCO_AD03 As Boolean,  _
                    ByVal Original_InstrOfCharges_SCO_AD04 As Boolean,  _
                    ByVal Original_AddressType As String,  _
                    ByVal Original_Premise As String,  _
                    ByVal Original_Street As String,  _
                    ByVal Original_Thoroughfare As String,  _
                    ByVal Original_PostTown As String,  _
                    ByVal Original_County As String,  _
                    ByVal Original_Country As String,  _
                    ByVal Original_PostCode As String,  _
                    ByVal Original_CareOfName As String,  _
                    ByVal Original_PoBox As String,  _
                    ByVal Original_RegisterOfPSCs_Ind As Boolean,  _
                    ByVal Original_RegisterOfPSCs_AD03 As Boolean,  _
                    ByVal Original_RegisterOfPSCs_AD04 As Boolean,  _
                    ByVal Original_HistoricRegisterOfPSCs_Ind As Boolean,  _
                    ByVal Original_HistoricRegisterOfPSCs_AD03 As Boolean,  _
                    ByVal Original_HistoricRegisterOfPSCs_AD04 As Boolean,  _
                    ByVal Original_HistoricRegisterOfMembers_Ind As Boolean,  _
                    ByVal Original_HistoricRegisterOfMembers_AD03 As Boolean,  _
                    ByVal Original_HistoricRegisterOfMembers_AD04 As Boolean,  _
                    ByVal Original_RegisterOfPSCs_CH_Ind As Boolean,  _
                    ByVal Original_RegisterOfPSCs_CH_EH As Boolean,  _
                    ByVal Original_RegisterOfPSCs_CH_EW As Boolean) As Integer
            Return Me.Update(Original_Id, Client_Id, Address_Id, RegisterOfMembers_Ind, RegisterOfDirectors_Ind, DirectorsServiceContracts_Ind, DirectorsIndemnities_Ind, RegisterOfSecretaries_Ind, RecordsOfResolutions_Ind, OwnSharesPurchase_Ind, OwnSharesPrivateCapital_Ind, RegisterOfDebHolders_Ind, ReportToMembers_Ind, RegisterOfInterests_Ind, InstrOfCharges_EWI_Ind, InstrOfCharges_SCO_Ind, RegisterOfMembers_AD03, RegisterOfMembers_AD04, RegisterOfDirectors_AD03, RegisterOfDirectors_AD04, DirectorsServiceContracts_AD03, DirectorsServiceContracts_AD04, DirectorsIndemnities_AD03, DirectorsIndemnities_AD04, RegisterOfSecretaries_AD03, RegisterOfSecretaries_AD04, RecordsOfResolutions_AD03, RecordsOfResolutions_AD04, OwnSharesPurchase_AD03, OwnSharesPurchase_AD04, OwnSharesPrivateCapital_AD03, OwnSharesPrivateCapital_AD04, RegisterOfDebHolders_AD03, RegisterOfDebHolders_AD04, ReportToMembers_AD03, ReportToMembers_AD04, RegisterOfInterests_AD03, RegisterOfInterests_AD04, InstrOfCharges_EWI_AD03, InstrOfCharges_EWI_AD04, InstrOfCharges_SCO_AD03, InstrOfCharges_SCO_AD04, AddressType, Premise, Street, Thoroughfare, PostTown, County, Country, PostCode, CareOfName, PoBox, RegisterOfPSCs_Ind, RegisterOfPSCs_AD03, RegisterOfPSCs_AD04, HistoricRegisterOfPSCs_Ind, HistoricRegisterOfPSCs_AD03, HistoricRegisterOfPSCs_AD04, HistoricRegisterOfMembers_Ind, HistoricRegisterOfMembers_AD03, HistoricRegisterOfMembers_AD04, RegisterOfPSCs_CH_Ind, RegisterOfPSCs_CH_EH, RegisterOfPSCs_CH_EW, Original_Id, Original_Client_Id, Original_Address_Id, Original_RegisterOfMembers_Ind, Original_RegisterOfDirectors_Ind, Original_DirectorsServiceContracts_Ind, Original_DirectorsIndemnities_Ind, Original_RegisterOfSecretaries_Ind, Original_RecordsOfResolutions_Ind, Original_OwnSharesPurchase_Ind, Original_OwnSharesPrivateCapital_Ind, Original_RegisterOfDebHolders_Ind, Original_ReportToMembers_Ind, Original_RegisterOfInterests_Ind, Original_InstrOfCharges_EWI_Ind, Original_InstrOfCharges_SCO_Ind, Original_RegisterOfMembers_AD03, Original_RegisterOfMembers_AD04, Original_RegisterOfDirectors_AD03, Original_RegisterOfDirectors_AD04, Original_DirectorsServiceContracts_AD03, Original_DirectorsServiceContracts_AD04, Original_DirectorsIndemnities_AD03, Original_DirectorsIndemnities_AD04, Original_RegisterOfSecretaries_AD03, Original_RegisterOfSecretaries_AD04, Original_RecordsOfResolutions_AD03, Original_RecordsOfResolutions_AD04, Original_OwnSharesPurchase_AD03, Original_OwnSharesPurchase_AD04, Original_OwnSharesPrivateCapital_AD03, Original_OwnSharesPrivateCapital_AD04, Original_RegisterOfDebHolders_AD03, Original_RegisterOfDebHolders_AD04, Original_ReportToMembers_AD03, Original_ReportToMembers_AD04, Original_RegisterOfInterests_AD03, Original_RegisterOfInterests_AD04, Original_InstrOfCharges_EWI_AD03, Original_InstrOfCharges_EWI_AD04, Original_InstrOfCharges_SCO_AD03, Original_InstrOfCharges_SCO_AD04, Original_AddressType, Original_Premise, Original_Street, Original_Thoroughfare, Original_PostTown, Original_County, Original_Country, Original_PostCode, Original_CareOfName, Original_PoBox, Original_RegisterOfPSCs_Ind, Original_RegisterOfPSCs_AD03, Original_RegisterOfPSCs_AD04, Original_HistoricRegisterOfPSCs_Ind, Original_HistoricRegisterOfPSCs_AD03, Original_HistoricRegisterOfPSCs_AD04, Original_HistoricRegisterOfMembers_Ind, Original_HistoricRegisterOfMembers_AD03, Original_HistoricRegisterOfMembers_AD04, Original_RegisterOfPSCs_CH_Ind, Original_RegisterOfPSCs_CH_EH, Original_RegisterOfPSCs_CH_EW)
        End Function
    End Class
End Namespace
