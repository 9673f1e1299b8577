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
            If (Id Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(0).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(0).Value = CType(Id,String)
            End If
            If (Client_Id Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(1).Value = CType(Client_Id,String)
            End If
            If (Address_Id Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(Address_Id,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(3).Value = CType(RegisterOfMembers_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(4).Value = CType(RegisterOfDirectors_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(5).Value = CType(DirectorsServiceContracts_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(6).Value = CType(DirectorsIndemnities_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(7).Value = CType(RegisterOfSecretaries_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(8).Value = CType(RecordsOfResolutions_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(9).Value = CType(OwnSharesPurchase_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(10).Value = CType(OwnSharesPrivateCapital_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(11).Value = CType(RegisterOfDebHolders_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(12).Value = CType(ReportToMembers_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(13).Value = CType(RegisterOfInterests_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(14).Value = CType(InstrOfCharges_EWI_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(15).Value = CType(InstrOfCharges_SCO_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(16).Value = CType(RegisterOfMembers_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(17).Value = CType(RegisterOfMembers_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(18).Value = CType(RegisterOfDirectors_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(19).Value = CType(RegisterOfDirectors_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(20).Value = CType(DirectorsServiceContracts_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(21).Value = CType(DirectorsServiceContracts_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(22).Value = CType(DirectorsIndemnities_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(23).Value = CType(DirectorsIndemnities_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(24).Value = CType(RegisterOfSecretaries_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(25).Value = CType(RegisterOfSecretaries_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(26).Value = CType(RecordsOfResolutions_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(27).Value = CType(RecordsOfResolutions_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(28).Value = CType(OwnSharesPurchase_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(29).Value = CType(OwnSharesPurchase_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(30).Value = CType(OwnSharesPrivateCapital_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(31).Value = CType(OwnSharesPrivateCapital_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(32).Value = CType(RegisterOfDebHolders_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(33).Value = CType(RegisterOfDebHolders_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(34).Value = CType(ReportToMembers_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(35).Value = CType(ReportToMembers_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(36).Value = CType(RegisterOfInterests_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(37).Value = CType(RegisterOfInterests_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(38).Value = CType(InstrOfCharges_EWI_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(39).Value = CType(InstrOfCharges_EWI_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(40).Value = CType(InstrOfCharges_SCO_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(41).Value = CType(InstrOfCharges_SCO_AD04,Boolean)
            If (AddressType Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(42).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(42).Value = CType(AddressType,String)
            End If
            If (Premise Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(43).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(43).Value = CType(Premise,String)
            End If
            If (Street Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(44).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(44).Value = CType(Street,String)
            End If
            If (Thoroughfare Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(45).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(45).Value = CType(Thoroughfare,String)
            End If
            If (PostTown Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(46).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(46).Value = CType(PostTown,String)
            End If
            If (County Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(47).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(47).Value = CType(County,String)
            End If
            If (Country Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(48).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(48).Value = CType(Country,String)
            End If
            If (PostCode Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(49).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(49).Value = CType(PostCode,String)
            End If
            If (CareOfName Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(50).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(50).Value = CType(CareOfName,String)
            End If
            If (PoBox Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(51).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(51).Value = CType(PoBox,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(52).Value = CType(RegisterOfPSCs_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(53).Value = CType(RegisterOfPSCs_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(54).Value = CType(RegisterOfPSCs_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(55).Value = CType(HistoricRegisterOfPSCs_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(56).Value = CType(HistoricRegisterOfPSCs_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(57).Value = CType(HistoricRegisterOfPSCs_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(58).Value = CType(HistoricRegisterOfMembers_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(59).Value = CType(HistoricRegisterOfMembers_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(60).Value = CType(HistoricRegisterOfMembers_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(61).Value = CType(RegisterOfPSCs_CH_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(62).Value = CType(RegisterOfPSCs_CH_EH,Boolean)
            Me.Adapter.UpdateCommand.Parameters(63).Value = CType(RegisterOfPSCs_CH_EW,Boolean)
            If (Original_Id Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(64).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(64).Value = CType(Original_Id,String)
            End If
            If (Original_Client_Id Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(65).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(66).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(65).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(66).Value = CType(Original_Client_Id,String)
            End If
            If (Original_Address_Id Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(67).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(68).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(67).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(68).Value = CType(Original_Address_Id,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(69).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(70).Value = CType(Original_RegisterOfMembers_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(71).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(72).Value = CType(Original_RegisterOfDirectors_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(73).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(74).Value = CType(Original_DirectorsServiceContracts_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(75).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(76).Value = CType(Original_DirectorsIndemnities_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(77).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(78).Value = CType(Original_RegisterOfSecretaries_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(79).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(80).Value = CType(Original_RecordsOfResolutions_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(81).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(82).Value = CType(Original_OwnSharesPurchase_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(83).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(84).Value = CType(Original_OwnSharesPrivateCapital_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(85).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(86).Value = CType(Original_RegisterOfDebHolders_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(87).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(88).Value = CType(Original_ReportToMembers_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(89).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(90).Value = CType(Original_RegisterOfInterests_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(91).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(92).Value = CType(Original_InstrOfCharges_EWI_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(93).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(94).Value = CType(Original_InstrOfCharges_SCO_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(95).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(96).Value = CType(Original_RegisterOfMembers_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(97).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(98).Value = CType(Original_RegisterOfMembers_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(99).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(100).Value = CType(Original_RegisterOfDirectors_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(101).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(102).Value = CType(Original_RegisterOfDirectors_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(103).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(104).Value = CType(Original_DirectorsServiceContracts_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(105).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(106).Value = CType(Original_DirectorsServiceContracts_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(107).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(108).Value = CType(Original_DirectorsIndemnities_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(109).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(110).Value = CType(Original_DirectorsIndemnities_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(111).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(112).Value = CType(Original_RegisterOfSecretaries_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(113).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(114).Value = CType(Original_RegisterOfSecretaries_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(115).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(116).Value = CType(Original_RecordsOfResolutions_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(117).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(118).Value = CType(Original_RecordsOfResolutions_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(119).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(120).Value = CType(Original_OwnSharesPurchase_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(121).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(122).Value = CType(Original_OwnSharesPurchase_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(123).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(124).Value = CType(Original_OwnSharesPrivateCapital_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(125).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(126).Value = CType(Original_OwnSharesPrivateCapital_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(127).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(128).Value = CType(Original_RegisterOfDebHolders_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(129).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(130).Value = CType(Original_RegisterOfDebHolders_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(131).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(132).Value = CType(Original_ReportToMembers_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(133).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(134).Value = CType(Original_ReportToMembers_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(135).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(136).Value = CType(Original_RegisterOfInterests_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(137).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(138).Value = CType(Original_RegisterOfInterests_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(139).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(140).Value = CType(Original_InstrOfCharges_EWI_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(141).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(142).Value = CType(Original_InstrOfCharges_EWI_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(143).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(144).Value = CType(Original_InstrOfCharges_SCO_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(145).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(146).Value = CType(Original_InstrOfCharges_SCO_AD04,Boolean)
            If (Original_AddressType Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(147).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(148).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(147).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(148).Value = CType(Original_AddressType,String)
            End If
            If (Original_Premise Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(149).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(150).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(149).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(150).Value = CType(Original_Premise,String)
            End If
            If (Original_Street Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(151).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(152).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(151).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(152).Value = CType(Original_Street,String)
            End If
            If (Original_Thoroughfare Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(153).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(154).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(153).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(154).Value = CType(Original_Thoroughfare,String)
            End If
            If (Original_PostTown Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(155).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(156).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(155).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(156).Value = CType(Original_PostTown,String)
            End If
            If (Original_County Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(157).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(158).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(157).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(158).Value = CType(Original_County,String)
            End If
            If (Original_Country Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(159).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(160).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(159).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(160).Value = CType(Original_Country,String)
            End If
            If (Original_PostCode Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(161).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(162).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(161).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(162).Value = CType(Original_PostCode,String)
            End If
            If (Original_CareOfName Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(163).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(164).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(163).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(164).Value = CType(Original_CareOfName,String)
            End If
            If (Original_PoBox Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(165).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(166).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(165).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(166).Value = CType(Original_PoBox,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(167).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(168).Value = CType(Original_RegisterOfPSCs_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(169).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(170).Value = CType(Original_RegisterOfPSCs_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(171).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(172).Value = CType(Original_RegisterOfPSCs_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(173).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(174).Value = CType(Original_HistoricRegisterOfPSCs_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(175).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(176).Value = CType(Original_HistoricRegisterOfPSCs_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(177).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(178).Value = CType(Original_HistoricRegisterOfPSCs_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(179).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(180).Value = CType(Original_HistoricRegisterOfMembers_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(181).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(182).Value = CType(Original_HistoricRegisterOfMembers_AD03,Boolean)
            Me.Adapter.UpdateCommand.Parameters(183).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(184).Value = CType(Original_HistoricRegisterOfMembers_AD04,Boolean)
            Me.Adapter.UpdateCommand.Parameters(185).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(186).Value = CType(Original_RegisterOfPSCs_CH_Ind,Boolean)
            Me.Adapter.UpdateCommand.Parameters(187).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(188).Value = CType(Original_RegisterOfPSCs_CH_EH,Boolean)
            Me.Adapter.UpdateCommand.Parameters(189).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(190).Value = CType(Original_RegisterOfPSCs_CH_EW,Boolean)
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.UpdateCommand.Connection.State
            If ((Me.Adapter.UpdateCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.UpdateCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.UpdateCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.UpdateCommand.Connection.Close
                End If
            End Try
        End Function
        
    End Class
    
End Namespace
