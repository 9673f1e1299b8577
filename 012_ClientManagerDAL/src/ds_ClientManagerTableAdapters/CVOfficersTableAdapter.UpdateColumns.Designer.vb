Namespace ds_ClientManagerTableAdapters
	
	Partial Public Class CVOfficersTableAdapter
		Inherits Global.System.ComponentModel.Component
		
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, True)> _
         Public Overloads Overridable Function Update(
                                                      ByVal CompanyID As System.Nullable(Of Integer),
                                                      ByVal OfficerRefno As System.Nullable(Of Integer),
                                                      ByVal OfficerTypeID As System.Nullable(Of Integer),
                                                      ByVal PersonName As String,
                                                      ByVal PersonCode As String,
                                                      ByVal IsCorporation As Boolean,
                                                      ByVal Nationality As String,
                                                      ByVal DateOfBirth As System.Nullable(Of Date),
                                                      ByVal Occupation As String,
                                                      ByVal OfficerAddressType As String,
                                                      ByVal DateAppointed As System.Nullable(Of Date),
                                                      ByVal DateAppointedFiled As System.Nullable(Of Date),
                                                      ByVal DateResigned As System.Nullable(Of Date),
                                                      ByVal DateResignedFiled As System.Nullable(Of Date),
                                                      ByVal LLP_CH_Member_Refno As String,
                                                      ByVal LLP_DesignatedMember As Boolean,
                                                      ByVal Auth1_Text As String, ByVal Auth1_Value As String,
                                                      ByVal Auth2_Text As String, ByVal Auth2_Value As String,
                                                      ByVal Auth3_Text As String, ByVal Auth3_Value As String,
                                                      ByVal UseDefaultAuth As Boolean,
                                                      ByVal RepId As String,
                                                      ByVal CountryOfRes_DateFiled As System.Nullable(Of Date),
                                                      ByVal CountryOfRes_Filed As Boolean,
                                                      ByVal GovLaw_DateFiled As System.Nullable(Of Date),
                                                      ByVal GovLaw_Filed As Boolean,
                                                      ByVal LLPMemberStat_DateFiled As System.Nullable(Of Date),
                                                      ByVal LLPMemberStat_Filed As Boolean,
                                                      ByVal LegalForm_DateFiled As System.Nullable(Of Date),
                                                      ByVal LegalForm_Filed As Boolean,
                                                      ByVal Name_DateFiled As System.Nullable(Of Date),
                                                      ByVal Name_Filed As Boolean,
                                                      ByVal Nationality_DateFiled As System.Nullable(Of Date),
                                                      ByVal Nationality_Filed As Boolean,
                                                      ByVal Occupation_DateFiled As System.Nullable(Of Date),
                                                      ByVal Occupation_Filed As Boolean,
                                                      ByVal PlaceOfReg_DateFiled As System.Nullable(Of Date),
                                                      ByVal PlaceOfReg_Filed As Boolean,
                                                      ByVal RegNo_DateFiled As System.Nullable(Of Date),
                                                      ByVal RegNo_Filed As Boolean,
                                                      ByVal RegOffice_DateFiled As System.Nullable(Of Date),
                                                      ByVal RegOffice_Filed As Boolean,
                                                      ByVal ServiceAddress_DateFiled As System.Nullable(Of Date),
                                                      ByVal ServiceAddress_Filed As Boolean,
                                                      ByVal CountryOfRes_DataChanged As Boolean,
                                                      ByVal GovLaw_DataChanged As Boolean,
                                                      ByVal LLPMemberStat_DataChanged As Boolean,
                                                      ByVal LegalForm_DataChanged As Boolean,
                                                      ByVal Name_DataChanged As Boolean,
                                                      ByVal Nationality_DataChanged As Boolean,
                                                      ByVal Occupation_DataChanged As Boolean,
                                                      ByVal PlaceOfReg_DataChanged As Boolean,
                                                      ByVal RegNo_DataChanged As Boolean,
                                                      ByVal RegOffice_DataChanged As Boolean,
                                                      ByVal ResAddress_DataChanged As Boolean,
                                                      ByVal ResAddress_DateFiled As System.Nullable(Of Date),
                                                      ByVal ResAddress_Filed As Boolean,
                                                      ByVal ServiceAddress_DataChanged As Boolean,
                                                      ByVal Appointed_DataChanged As Boolean,
                                                      ByVal Appointed_DateFiled As System.Nullable(Of Date),
                                                      ByVal Appointed_Filed As Boolean,
                                                      ByVal Resigned_DataChanged As Boolean,
                                                      ByVal Resigned_DateFiled As System.Nullable(Of Date),
                                                      ByVal Resigned_Filed As Boolean,
                                                      ByVal JointShareHolding As Boolean,
                                                      ByVal ConsentToAct As Boolean,
                                                      ByVal PSCCondition1 As System.Nullable(Of Integer),
                                                      ByVal PSCCondition2 As System.Nullable(Of Integer),
                                                      ByVal PSCCondition3 As System.Nullable(Of Integer),
                                                      ByVal PSCCondition4 As System.Nullable(Of Integer),
                                                      ByVal PSCCondition5 As System.Nullable(Of Integer),
                                                      ByVal PSCDateChanged As System.Nullable(Of Date),
                                                      ByVal PSCStatus As System.Nullable(Of Integer),
                                                      ByVal Original_CVOfficerID As Integer,
                                                      ByVal Original_CompanyID As System.Nullable(Of Integer),
                                                      ByVal Original_OfficerRefno As System.Nullable(Of Integer),
                                                      ByVal Original_OfficerTypeID As System.Nullable(Of Integer),
                                                      ByVal Original_PersonName As String,
                                                      ByVal Original_PersonCode As String,
                                                      ByVal Original_IsCorporation As Boolean,
                                                      ByVal Original_Nationality As String,
                                                      ByVal Original_DateOfBirth As System.Nullable(Of Date),
                                                      ByVal Original_Occupation As String,
                                                      ByVal Original_OfficerAddressType As String,
                                                      ByVal Original_DateAppointed As System.Nullable(Of Date),
                                                      ByVal Original_DateAppointedFiled As System.Nullable(Of Date),
                                                      ByVal Original_DateResigned As System.Nullable(Of Date),
                                                      ByVal Original_DateResignedFiled As System.Nullable(Of Date),
                                                      ByVal Original_LLP_CH_Member_Refno As String,
                                                      ByVal Original_LLP_DesignatedMember As Boolean,
                                                      ByVal Original_Auth1_Text As String, ByVal Original_Auth1_Value As String,
                                                      ByVal Original_Auth2_Text As String, ByVal Original_Auth2_Value As String,
                                                      ByVal Original_Auth3_Text As String, ByVal Original_Auth3_Value As String,
                                                      ByVal Original_UseDefaultAuth As Boolean,
                                                      ByVal Original_RepId As String,
                                                      ByVal Original_CountryOfRes_DateFiled As System.Nullable(Of Date),
                                                      ByVal Original_CountryOfRes_Filed As Boolean,
                                                      ByVal Original_GovLaw_DateFiled As System.Nullable(Of Date),
                                                      ByVal Original_GovLaw_Filed As Boolean,
                                                      ByVal Original_LLPMemberStat_DateFiled As System.Nullable(Of Date),
                                                      ByVal Original_LLPMemberStat_Filed As Boolean,
                                                      ByVal Original_LegalForm_DateFiled As System.Nullable(Of Date),
                                                      ByVal Original_LegalForm_Filed As Boolean,
                                                      ByVal Original_Name_DateFiled As System.Nullable(Of Date),
                                                      ByVal Original_Name_Filed As Boolean,
                                                      ByVal Original_Nationality_DateFiled As System.Nullable(Of Date),
                                                      ByVal Original_Nationality_Filed As Boolean,
                                                      ByVal Original_Occupation_DateFiled As System.Nullable(Of Date),
                                                      ByVal Original_Occupation_Filed As Boolean,
                                                      ByVal Original_PlaceOfReg_DateFiled As System.Nullable(Of Date),
                                                      ByVal Original_PlaceOfReg_Filed As Boolean,
                                                      ByVal Original_RegNo_DateFiled As System.Nullable(Of Date),
                                                      ByVal Original_RegNo_Filed As Boolean,
                                                      ByVal Original_RegOffice_DateFiled As System.Nullable(Of Date),
                                                      ByVal Original_RegOffice_Filed As Boolean,
                                                      ByVal Original_ServiceAddress_DateFiled As System.Nullable(Of Date),
                                                      ByVal Original_ServiceAddress_Filed As Boolean,
                                                      ByVal Original_CountryOfRes_DataChanged As Boolean,
                                                      ByVal Original_GovLaw_DataChanged As Boolean,
                                                      ByVal Original_LLPMemberStat_DataChanged As Boolean,
                                                      ByVal Original_LegalForm_DataChanged As Boolean,
                                                      ByVal Original_Name_DataChanged As Boolean,
                                                      ByVal Original_Nationality_DataChanged As Boolean,
                                                      ByVal Original_Occupation_DataChanged As Boolean,
                                                      ByVal Original_PlaceOfReg_DataChanged As Boolean,
                                                      ByVal Original_RegNo_DataChanged As Boolean,
                                                      ByVal Original_RegOffice_DataChanged As Boolean,
                                                      ByVal Original_ResAddress_DataChanged As Boolean,
                                                      ByVal Original_ResAddress_DateFiled As System.Nullable(Of Date),
                                                      ByVal Original_ResAddress_Filed As Boolean,
                                                      ByVal Original_ServiceAddress_DataChanged As Boolean,
                                                      ByVal Original_Appointed_DataChanged As Boolean,
                                                      ByVal Original_Appointed_DateFiled As System.Nullable(Of Date),
                                                      ByVal Original_Appointed_Filed As Boolean,
                                                      ByVal Original_Resigned_DataChanged As Boolean,
                                                      ByVal Original_Resigned_DateFiled As System.Nullable(Of Date),
                                                      ByVal Original_Resigned_Filed As Boolean,
                                                      ByVal Original_JointShareHolding As Boolean,
                                                      ByVal Original_ConsentToAct As Boolean,
                                                      ByVal Original_PSCCondition1 As System.Nullable(Of Integer),
                                                      ByVal Original_PSCCondition2 As System.Nullable(Of Integer),
                                                      ByVal Original_PSCCondition3 As System.Nullable(Of Integer),
                                                      ByVal Original_PSCCondition4 As System.Nullable(Of Integer),
                                                      ByVal Original_PSCCondition5 As System.Nullable(Of Integer),
                                                      ByVal Original_PSCDateChanged As System.Nullable(Of Date),
                                                      ByVal Original_PSCStatus As System.Nullable(Of Integer)
                                                      ) As Integer


            If (CompanyID.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(0).Value = CType(CompanyID.Value, Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(0).Value = Global.System.DBNull.Value
            End If
            If (OfficerRefno.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(1).Value = CType(OfficerRefno.Value, Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(1).Value = Global.System.DBNull.Value
            End If
            If (OfficerTypeID.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(OfficerTypeID.Value, Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            If (PersonName Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(3).Value = CType(PersonName, String)
            End If
            If (PersonCode Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(4).Value = CType(PersonCode, String)
            End If
            Me.Adapter.UpdateCommand.Parameters(5).Value = CType(IsCorporation, Boolean)
            If (Nationality Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(6).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(6).Value = CType(Nationality, String)
            End If
            If (DateOfBirth.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(7).Value = CType(DateOfBirth.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(7).Value = Global.System.DBNull.Value
            End If
            If (Occupation Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(8).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(8).Value = CType(Occupation, String)
            End If
            If (OfficerAddressType Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(OfficerAddressType, String)
            End If
            If (DateAppointed.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(DateAppointed.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(10).Value = Global.System.DBNull.Value
            End If
            If (DateAppointedFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(DateAppointedFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(11).Value = Global.System.DBNull.Value
            End If
            If (DateResigned.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(12).Value = CType(DateResigned.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(12).Value = Global.System.DBNull.Value
            End If
            If (DateResignedFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(13).Value = CType(DateResignedFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(13).Value = Global.System.DBNull.Value
            End If
            If (LLP_CH_Member_Refno Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(14).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(14).Value = CType(LLP_CH_Member_Refno, String)
            End If
            Me.Adapter.UpdateCommand.Parameters(15).Value = CType(LLP_DesignatedMember, Boolean)
            If (Auth1_Text Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(16).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(16).Value = CType(Auth1_Text, String)
            End If
            If (Auth1_Value Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(17).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(17).Value = CType(Auth1_Value, String)
            End If
            If (Auth2_Text Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(18).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(18).Value = CType(Auth2_Text, String)
            End If
            If (Auth2_Value Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(19).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(19).Value = CType(Auth2_Value, String)
            End If
            If (Auth3_Text Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(20).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(20).Value = CType(Auth3_Text, String)
            End If
            If (Auth3_Value Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(21).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(21).Value = CType(Auth3_Value, String)
            End If
            Me.Adapter.UpdateCommand.Parameters(22).Value = CType(UseDefaultAuth, Boolean)
            If (RepId Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(23).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(23).Value = CType(RepId, String)
            End If
            If (CountryOfRes_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(24).Value = CType(CountryOfRes_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(24).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(25).Value = CType(CountryOfRes_Filed, Boolean)
            If (GovLaw_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(26).Value = CType(GovLaw_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(26).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(27).Value = CType(GovLaw_Filed, Boolean)
            If (LLPMemberStat_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(28).Value = CType(LLPMemberStat_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(28).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(29).Value = CType(LLPMemberStat_Filed, Boolean)
            If (LegalForm_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(30).Value = CType(LegalForm_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(30).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(31).Value = CType(LegalForm_Filed, Boolean)
            If (Name_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(32).Value = CType(Name_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(32).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(33).Value = CType(Name_Filed, Boolean)
            If (Nationality_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(34).Value = CType(Nationality_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(34).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(35).Value = CType(Nationality_Filed, Boolean)
            If (Occupation_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(36).Value = CType(Occupation_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(36).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(37).Value = CType(Occupation_Filed, Boolean)
            If (PlaceOfReg_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(38).Value = CType(PlaceOfReg_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(38).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(39).Value = CType(PlaceOfReg_Filed, Boolean)
            If (RegNo_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(40).Value = CType(RegNo_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(40).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(41).Value = CType(RegNo_Filed, Boolean)
            If (RegOffice_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(42).Value = CType(RegOffice_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(42).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(43).Value = CType(RegOffice_Filed, Boolean)
            If (ServiceAddress_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(44).Value = CType(ServiceAddress_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(44).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(45).Value = CType(ServiceAddress_Filed, Boolean)
            Me.Adapter.UpdateCommand.Parameters(46).Value = CType(CountryOfRes_DataChanged, Boolean)
            Me.Adapter.UpdateCommand.Parameters(47).Value = CType(GovLaw_DataChanged, Boolean)
            Me.Adapter.UpdateCommand.Parameters(48).Value = CType(LLPMemberStat_DataChanged, Boolean)
            Me.Adapter.UpdateCommand.Parameters(49).Value = CType(LegalForm_DataChanged, Boolean)
            Me.Adapter.UpdateCommand.Parameters(50).Value = CType(Name_DataChanged, Boolean)
            Me.Adapter.UpdateCommand.Parameters(51).Value = CType(Nationality_DataChanged, Boolean)
            Me.Adapter.UpdateCommand.Parameters(52).Value = CType(Occupation_DataChanged, Boolean)
            Me.Adapter.UpdateCommand.Parameters(53).Value = CType(PlaceOfReg_DataChanged, Boolean)
            Me.Adapter.UpdateCommand.Parameters(54).Value = CType(RegNo_DataChanged, Boolean)
            Me.Adapter.UpdateCommand.Parameters(55).Value = CType(RegOffice_DataChanged, Boolean)
            Me.Adapter.UpdateCommand.Parameters(56).Value = CType(ResAddress_DataChanged, Boolean)
            If (ResAddress_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(57).Value = CType(ResAddress_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(57).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(58).Value = CType(ResAddress_Filed, Boolean)
            Me.Adapter.UpdateCommand.Parameters(59).Value = CType(ServiceAddress_DataChanged, Boolean)
            Me.Adapter.UpdateCommand.Parameters(60).Value = CType(Appointed_DataChanged, Boolean)
            If (Appointed_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(61).Value = CType(Appointed_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(61).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(62).Value = CType(Appointed_Filed, Boolean)
            Me.Adapter.UpdateCommand.Parameters(63).Value = CType(Resigned_DataChanged, Boolean)
            If (Resigned_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(64).Value = CType(Resigned_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(64).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(65).Value = CType(Resigned_Filed, Boolean)
            Me.Adapter.UpdateCommand.Parameters(66).Value = CType(JointShareHolding, Boolean)
            Me.Adapter.UpdateCommand.Parameters(67).Value = CType(ConsentToAct, Boolean)
            If (PSCCondition1.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(68).Value = CType(PSCCondition1.Value, Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(68).Value = Global.System.DBNull.Value
            End If
            If (PSCCondition2.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(69).Value = CType(PSCCondition2.Value, Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(69).Value = Global.System.DBNull.Value
            End If
            If (PSCCondition3.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(70).Value = CType(PSCCondition3.Value, Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(70).Value = Global.System.DBNull.Value
            End If
            If (PSCCondition4.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(71).Value = CType(PSCCondition4.Value, Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(71).Value = Global.System.DBNull.Value
            End If
            If (PSCCondition5.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(72).Value = CType(PSCCondition5.Value, Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(72).Value = Global.System.DBNull.Value
            End If
            If (PSCDateChanged.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(73).Value = CType(PSCDateChanged.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(73).Value = Global.System.DBNull.Value
            End If
            If (PSCStatus.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(74).Value = CType(PSCStatus.Value, Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(74).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(75).Value = CType(Original_CVOfficerID, Integer)
            If (Original_CompanyID.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(76).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(77).Value = CType(Original_CompanyID.Value, Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(76).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(77).Value = Global.System.DBNull.Value
            End If
            If (Original_OfficerRefno.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(78).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(79).Value = CType(Original_OfficerRefno.Value, Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(78).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(79).Value = Global.System.DBNull.Value
            End If
            If (Original_OfficerTypeID.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(80).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(81).Value = CType(Original_OfficerTypeID.Value, Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(80).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(81).Value = Global.System.DBNull.Value
            End If
            If (Original_PersonName Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(82).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(83).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(82).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(83).Value = CType(Original_PersonName, String)
            End If
            If (Original_PersonCode Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(84).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(85).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(84).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(85).Value = CType(Original_PersonCode, String)
            End If
            Me.Adapter.UpdateCommand.Parameters(86).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(87).Value = CType(Original_IsCorporation, Boolean)
            If (Original_Nationality Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(88).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(89).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(88).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(89).Value = CType(Original_Nationality, String)
            End If
            If (Original_DateOfBirth.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(90).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(91).Value = CType(Original_DateOfBirth.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(90).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(91).Value = Global.System.DBNull.Value
            End If
            If (Original_Occupation Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(92).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(93).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(92).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(93).Value = CType(Original_Occupation, String)
            End If
            If (Original_OfficerAddressType Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(94).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(95).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(94).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(95).Value = CType(Original_OfficerAddressType, String)
            End If
            If (Original_DateAppointed.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(96).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(97).Value = CType(Original_DateAppointed.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(96).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(97).Value = Global.System.DBNull.Value
            End If
            If (Original_DateAppointedFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(98).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(99).Value = CType(Original_DateAppointedFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(98).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(99).Value = Global.System.DBNull.Value
            End If
            If (Original_DateResigned.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(100).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(101).Value = CType(Original_DateResigned.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(100).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(101).Value = Global.System.DBNull.Value
            End If
            If (Original_DateResignedFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(102).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(103).Value = CType(Original_DateResignedFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(102).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(103).Value = Global.System.DBNull.Value
            End If
            If (Original_LLP_CH_Member_Refno Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(104).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(105).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(104).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(105).Value = CType(Original_LLP_CH_Member_Refno, String)
            End If
            Me.Adapter.UpdateCommand.Parameters(106).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(107).Value = CType(Original_LLP_DesignatedMember, Boolean)
            If (Original_Auth1_Text Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(108).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(109).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(108).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(109).Value = CType(Original_Auth1_Text, String)
            End If
            If (Original_Auth1_Value Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(110).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(111).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(110).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(111).Value = CType(Original_Auth1_Value, String)
            End If
            If (Original_Auth2_Text Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(112).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(113).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(112).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(113).Value = CType(Original_Auth2_Text, String)
            End If
            If (Original_Auth2_Value Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(114).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(115).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(114).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(115).Value = CType(Original_Auth2_Value, String)
            End If
            If (Original_Auth3_Text Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(116).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(117).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(116).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(117).Value = CType(Original_Auth3_Text, String)
            End If
            If (Original_Auth3_Value Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(118).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(119).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(118).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(119).Value = CType(Original_Auth3_Value, String)
            End If
            Me.Adapter.UpdateCommand.Parameters(120).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(121).Value = CType(Original_UseDefaultAuth, Boolean)
            If (Original_RepId Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(122).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(123).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(122).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(123).Value = CType(Original_RepId, String)
            End If
            If (Original_CountryOfRes_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(124).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(125).Value = CType(Original_CountryOfRes_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(124).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(125).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(126).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(127).Value = CType(Original_CountryOfRes_Filed, Boolean)
            If (Original_GovLaw_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(128).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(129).Value = CType(Original_GovLaw_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(128).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(129).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(130).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(131).Value = CType(Original_GovLaw_Filed, Boolean)
            If (Original_LLPMemberStat_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(132).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(133).Value = CType(Original_LLPMemberStat_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(132).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(133).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(134).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(135).Value = CType(Original_LLPMemberStat_Filed, Boolean)
            If (Original_LegalForm_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(136).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(137).Value = CType(Original_LegalForm_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(136).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(137).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(138).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(139).Value = CType(Original_LegalForm_Filed, Boolean)
            If (Original_Name_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(140).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(141).Value = CType(Original_Name_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(140).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(141).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(142).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(143).Value = CType(Original_Name_Filed, Boolean)
            If (Original_Nationality_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(144).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(145).Value = CType(Original_Nationality_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(144).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(145).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(146).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(147).Value = CType(Original_Nationality_Filed, Boolean)
            If (Original_Occupation_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(148).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(149).Value = CType(Original_Occupation_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(148).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(149).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(150).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(151).Value = CType(Original_Occupation_Filed, Boolean)
            If (Original_PlaceOfReg_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(152).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(153).Value = CType(Original_PlaceOfReg_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(152).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(153).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(154).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(155).Value = CType(Original_PlaceOfReg_Filed, Boolean)
            If (Original_RegNo_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(156).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(157).Value = CType(Original_RegNo_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(156).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(157).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(158).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(159).Value = CType(Original_RegNo_Filed, Boolean)
            If (Original_RegOffice_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(160).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(161).Value = CType(Original_RegOffice_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(160).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(161).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(162).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(163).Value = CType(Original_RegOffice_Filed, Boolean)
            If (Original_ServiceAddress_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(164).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(165).Value = CType(Original_ServiceAddress_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(164).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(165).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(166).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(167).Value = CType(Original_ServiceAddress_Filed, Boolean)
            Me.Adapter.UpdateCommand.Parameters(168).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(169).Value = CType(Original_CountryOfRes_DataChanged, Boolean)
            Me.Adapter.UpdateCommand.Parameters(170).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(171).Value = CType(Original_GovLaw_DataChanged, Boolean)
            Me.Adapter.UpdateCommand.Parameters(172).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(173).Value = CType(Original_LLPMemberStat_DataChanged, Boolean)
            Me.Adapter.UpdateCommand.Parameters(174).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(175).Value = CType(Original_LegalForm_DataChanged, Boolean)
            Me.Adapter.UpdateCommand.Parameters(176).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(177).Value = CType(Original_Name_DataChanged, Boolean)
            Me.Adapter.UpdateCommand.Parameters(178).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(179).Value = CType(Original_Nationality_DataChanged, Boolean)
            Me.Adapter.UpdateCommand.Parameters(180).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(181).Value = CType(Original_Occupation_DataChanged, Boolean)
            Me.Adapter.UpdateCommand.Parameters(182).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(183).Value = CType(Original_PlaceOfReg_DataChanged, Boolean)
            Me.Adapter.UpdateCommand.Parameters(184).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(185).Value = CType(Original_RegNo_DataChanged, Boolean)
            Me.Adapter.UpdateCommand.Parameters(186).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(187).Value = CType(Original_RegOffice_DataChanged, Boolean)
            Me.Adapter.UpdateCommand.Parameters(188).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(189).Value = CType(Original_ResAddress_DataChanged, Boolean)
            If (Original_ResAddress_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(190).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(191).Value = CType(Original_ResAddress_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(190).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(191).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(192).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(193).Value = CType(Original_ResAddress_Filed, Boolean)
            Me.Adapter.UpdateCommand.Parameters(194).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(195).Value = CType(Original_ServiceAddress_DataChanged, Boolean)
            Me.Adapter.UpdateCommand.Parameters(196).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(197).Value = CType(Original_Appointed_DataChanged, Boolean)
            If (Original_Appointed_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(198).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(199).Value = CType(Original_Appointed_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(198).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(199).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(200).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(201).Value = CType(Original_Appointed_Filed, Boolean)
            Me.Adapter.UpdateCommand.Parameters(202).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(203).Value = CType(Original_Resigned_DataChanged, Boolean)
            If (Original_Resigned_DateFiled.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(204).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(205).Value = CType(Original_Resigned_DateFiled.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(204).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(205).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(206).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(207).Value = CType(Original_Resigned_Filed, Boolean)
            Me.Adapter.UpdateCommand.Parameters(208).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(209).Value = CType(Original_JointShareHolding, Boolean)
            Me.Adapter.UpdateCommand.Parameters(210).Value = CType(0, Object)
            Me.Adapter.UpdateCommand.Parameters(211).Value = CType(Original_ConsentToAct, Boolean)
            If (Original_PSCCondition1.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(212).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(213).Value = CType(Original_PSCCondition1.Value, Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(212).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(213).Value = Global.System.DBNull.Value
            End If
            If (Original_PSCCondition2.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(214).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(215).Value = CType(Original_PSCCondition2.Value, Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(214).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(215).Value = Global.System.DBNull.Value
            End If
            If (Original_PSCCondition3.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(216).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(217).Value = CType(Original_PSCCondition3.Value, Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(216).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(217).Value = Global.System.DBNull.Value
            End If
            If (Original_PSCCondition4.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(218).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(219).Value = CType(Original_PSCCondition4.Value, Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(218).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(219).Value = Global.System.DBNull.Value
            End If
            If (Original_PSCCondition5.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(220).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(221).Value = CType(Original_PSCCondition5.Value, Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(220).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(221).Value = Global.System.DBNull.Value
            End If
            If (Original_PSCDateChanged.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(222).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(223).Value = CType(Original_PSCDateChanged.Value, Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(222).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(223).Value = Global.System.DBNull.Value
            End If
            If (Original_PSCStatus.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(224).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(225).Value = CType(Original_PSCStatus.Value, Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(224).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(225).Value = Global.System.DBNull.Value
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.UpdateCommand.Connection.State
            If ((Me.Adapter.UpdateCommand.Connection.State And Global.System.Data.ConnectionState.Open) _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.UpdateCommand.Connection.Open()
            End If
            Try
                Dim returnValue As Integer = Me.Adapter.UpdateCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.UpdateCommand.Connection.Close()
                End If
            End Try
        End Function

    End Class

End Namespace
