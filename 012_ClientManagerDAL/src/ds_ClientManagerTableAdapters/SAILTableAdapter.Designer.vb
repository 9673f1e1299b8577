Option Strict Off
Option Explicit On

Namespace ds_ClientManagerTableAdapters
    
    Partial Public Class SAILTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
        Public Overloads Overridable Function Insert(ByVal Id As String, ByVal Client_Id As String, ByVal Address_Id As String, ByVal RegisterOfMembers_Ind As Boolean, ByVal RegisterOfDirectors_Ind As Boolean, ByVal DirectorsServiceContracts_Ind As Boolean, ByVal DirectorsIndemnities_Ind As Boolean, ByVal RegisterOfSecretaries_Ind As Boolean, ByVal RecordsOfResolutions_Ind As Boolean, ByVal OwnSharesPurchase_Ind As Boolean, ByVal OwnSharesPrivateCapital_Ind As Boolean, ByVal RegisterOfDebHolders_Ind As Boolean, ByVal ReportToMembers_Ind As Boolean, ByVal RegisterOfInterests_Ind As Boolean, ByVal InstrOfCharges_EWI_Ind As Boolean, ByVal InstrOfCharges_SCO_Ind As Boolean, ByVal RegisterOfMembers_AD03 As Boolean, ByVal RegisterOfMembers_AD04 As Boolean, ByVal RegisterOfDirectors_AD03 As Boolean, ByVal RegisterOfDirectors_AD04 As Boolean, ByVal DirectorsServiceContracts_AD03 As Boolean, ByVal DirectorsServiceContracts_AD04 As Boolean, ByVal DirectorsIndemnities_AD03 As Boolean, ByVal DirectorsIndemnities_AD04 As Boolean, ByVal RegisterOfSecretaries_AD03 As Boolean, ByVal RegisterOfSecretaries_AD04 As Boolean, ByVal RecordsOfResolutions_AD03 As Boolean, ByVal RecordsOfResolutions_AD04 As Boolean, ByVal OwnSharesPurchase_AD03 As Boolean, ByVal OwnSharesPurchase_AD04 As Boolean, ByVal OwnSharesPrivateCapital_AD03 As Boolean, ByVal OwnSharesPrivateCapital_AD04 As Boolean, ByVal RegisterOfDebHolders_AD03 As Boolean, ByVal RegisterOfDebHolders_AD04 As Boolean, ByVal ReportToMembers_AD03 As Boolean, ByVal ReportToMembers_AD04 As Boolean, ByVal RegisterOfInterests_AD03 As Boolean, ByVal RegisterOfInterests_AD04 As Boolean, ByVal InstrOfCharges_EWI_AD03 As Boolean, ByVal InstrOfCharges_EWI_AD04 As Boolean, ByVal InstrOfCharges_SCO_AD03 As Boolean, ByVal InstrOfCharges_SCO_AD04 As Boolean, ByVal AddressType As String, ByVal Premise As String, ByVal Street As String, ByVal Thoroughfare As String, ByVal PostTown As String, ByVal County As String, ByVal Country As String, ByVal PostCode As String, ByVal CareOfName As String, ByVal PoBox As String, ByVal RegisterOfPSCs_Ind As Boolean, ByVal RegisterOfPSCs_AD03 As Boolean, ByVal RegisterOfPSCs_AD04 As Boolean, ByVal HistoricRegisterOfPSCs_Ind As Boolean, ByVal HistoricRegisterOfPSCs_AD03 As Boolean, ByVal HistoricRegisterOfPSCs_AD04 As Boolean, ByVal HistoricRegisterOfMembers_Ind As Boolean, ByVal HistoricRegisterOfMembers_AD03 As Boolean, ByVal HistoricRegisterOfMembers_AD04 As Boolean, ByVal RegisterOfPSCs_CH_Ind As Boolean, ByVal RegisterOfPSCs_CH_EH As Boolean, ByVal RegisterOfPSCs_CH_EW As Boolean) As Integer
            If (Id Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(0).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(0).Value = CType(Id,String)
            End If
            If (Client_Id Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(1).Value = CType(Client_Id,String)
            End If
            If (Address_Id Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(Address_Id,String)
            End If
            Me.Adapter.InsertCommand.Parameters(3).Value = CType(RegisterOfMembers_Ind,Boolean)
            Me.Adapter.InsertCommand.Parameters(4).Value = CType(RegisterOfDirectors_Ind,Boolean)
            Me.Adapter.InsertCommand.Parameters(5).Value = CType(DirectorsServiceContracts_Ind,Boolean)
            Me.Adapter.InsertCommand.Parameters(6).Value = CType(DirectorsIndemnities_Ind,Boolean)
            Me.Adapter.InsertCommand.Parameters(7).Value = CType(RegisterOfSecretaries_Ind,Boolean)
            Me.Adapter.InsertCommand.Parameters(8).Value = CType(RecordsOfResolutions_Ind,Boolean)
            Me.Adapter.InsertCommand.Parameters(9).Value = CType(OwnSharesPurchase_Ind,Boolean)
            Me.Adapter.InsertCommand.Parameters(10).Value = CType(OwnSharesPrivateCapital_Ind,Boolean)
            Me.Adapter.InsertCommand.Parameters(11).Value = CType(RegisterOfDebHolders_Ind,Boolean)
            Me.Adapter.InsertCommand.Parameters(12).Value = CType(ReportToMembers_Ind,Boolean)
            Me.Adapter.InsertCommand.Parameters(13).Value = CType(RegisterOfInterests_Ind,Boolean)
            Me.Adapter.InsertCommand.Parameters(14).Value = CType(InstrOfCharges_EWI_Ind,Boolean)
            Me.Adapter.InsertCommand.Parameters(15).Value = CType(InstrOfCharges_SCO_Ind,Boolean)
            Me.Adapter.InsertCommand.Parameters(16).Value = CType(RegisterOfMembers_AD03,Boolean)
            Me.Adapter.InsertCommand.Parameters(17).Value = CType(RegisterOfMembers_AD04,Boolean)
            Me.Adapter.InsertCommand.Parameters(18).Value = CType(RegisterOfDirectors_AD03,Boolean)
            Me.Adapter.InsertCommand.Parameters(19).Value = CType(RegisterOfDirectors_AD04,Boolean)
            Me.Adapter.InsertCommand.Parameters(20).Value = CType(DirectorsServiceContracts_AD03,Boolean)
            Me.Adapter.InsertCommand.Parameters(21).Value = CType(DirectorsServiceContracts_AD04,Boolean)
            Me.Adapter.InsertCommand.Parameters(22).Value = CType(DirectorsIndemnities_AD03,Boolean)
            Me.Adapter.InsertCommand.Parameters(23).Value = CType(DirectorsIndemnities_AD04,Boolean)
            Me.Adapter.InsertCommand.Parameters(24).Value = CType(RegisterOfSecretaries_AD03,Boolean)
            Me.Adapter.InsertCommand.Parameters(25).Value = CType(RegisterOfSecretaries_AD04,Boolean)
            Me.Adapter.InsertCommand.Parameters(26).Value = CType(RecordsOfResolutions_AD03,Boolean)
            Me.Adapter.InsertCommand.Parameters(27).Value = CType(RecordsOfResolutions_AD04,Boolean)
            Me.Adapter.InsertCommand.Parameters(28).Value = CType(OwnSharesPurchase_AD03,Boolean)
            Me.Adapter.InsertCommand.Parameters(29).Value = CType(OwnSharesPurchase_AD04,Boolean)
            Me.Adapter.InsertCommand.Parameters(30).Value = CType(OwnSharesPrivateCapital_AD03,Boolean)
            Me.Adapter.InsertCommand.Parameters(31).Value = CType(OwnSharesPrivateCapital_AD04,Boolean)
            Me.Adapter.InsertCommand.Parameters(32).Value = CType(RegisterOfDebHolders_AD03,Boolean)
            Me.Adapter.InsertCommand.Parameters(33).Value = CType(RegisterOfDebHolders_AD04,Boolean)
            Me.Adapter.InsertCommand.Parameters(34).Value = CType(ReportToMembers_AD03,Boolean)
            Me.Adapter.InsertCommand.Parameters(35).Value = CType(ReportToMembers_AD04,Boolean)
            Me.Adapter.InsertCommand.Parameters(36).Value = CType(RegisterOfInterests_AD03,Boolean)
            Me.Adapter.InsertCommand.Parameters(37).Value = CType(RegisterOfInterests_AD04,Boolean)
            Me.Adapter.InsertCommand.Parameters(38).Value = CType(InstrOfCharges_EWI_AD03,Boolean)
            Me.Adapter.InsertCommand.Parameters(39).Value = CType(InstrOfCharges_EWI_AD04,Boolean)
            Me.Adapter.InsertCommand.Parameters(40).Value = CType(InstrOfCharges_SCO_AD03,Boolean)
            Me.Adapter.InsertCommand.Parameters(41).Value = CType(InstrOfCharges_SCO_AD04,Boolean)
            If (AddressType Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(42).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(42).Value = CType(AddressType,String)
            End If
            If (Premise Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(43).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(43).Value = CType(Premise,String)
            End If
            If (Street Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(44).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(44).Value = CType(Street,String)
            End If
            If (Thoroughfare Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(45).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(45).Value = CType(Thoroughfare,String)
            End If
            If (PostTown Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(46).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(46).Value = CType(PostTown,String)
            End If
            If (County Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(47).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(47).Value = CType(County,String)
            End If
            If (Country Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(48).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(48).Value = CType(Country,String)
            End If
            If (PostCode Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(49).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(49).Value = CType(PostCode,String)
            End If
            If (CareOfName Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(50).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(50).Value = CType(CareOfName,String)
            End If
            If (PoBox Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(51).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(51).Value = CType(PoBox,String)
            End If
            Me.Adapter.InsertCommand.Parameters(52).Value = CType(RegisterOfPSCs_Ind,Boolean)
            Me.Adapter.InsertCommand.Parameters(53).Value = CType(RegisterOfPSCs_AD03,Boolean)
            Me.Adapter.InsertCommand.Parameters(54).Value = CType(RegisterOfPSCs_AD04,Boolean)
            Me.Adapter.InsertCommand.Parameters(55).Value = CType(HistoricRegisterOfPSCs_Ind,Boolean)
            Me.Adapter.InsertCommand.Parameters(56).Value = CType(HistoricRegisterOfPSCs_AD03,Boolean)
            Me.Adapter.InsertCommand.Parameters(57).Value = CType(HistoricRegisterOfPSCs_AD04,Boolean)
            Me.Adapter.InsertCommand.Parameters(58).Value = CType(HistoricRegisterOfMembers_Ind,Boolean)
            Me.Adapter.InsertCommand.Parameters(59).Value = CType(HistoricRegisterOfMembers_AD03,Boolean)
            Me.Adapter.InsertCommand.Parameters(60).Value = CType(HistoricRegisterOfMembers_AD04,Boolean)
            Me.Adapter.InsertCommand.Parameters(61).Value = CType(RegisterOfPSCs_CH_Ind,Boolean)
            Me.Adapter.InsertCommand.Parameters(62).Value = CType(RegisterOfPSCs_CH_EH,Boolean)
            Me.Adapter.InsertCommand.Parameters(63).Value = CType(RegisterOfPSCs_CH_EW,Boolean)
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
            If ((Me.Adapter.InsertCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.InsertCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.InsertCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.InsertCommand.Connection.Close
                End If
            End Try
        End Function
    End Class
    
End Namespace
