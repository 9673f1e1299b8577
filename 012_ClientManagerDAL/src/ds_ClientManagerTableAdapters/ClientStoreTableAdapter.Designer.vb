Option Strict Off
Option Explicit On

Namespace ds_ClientManagerTableAdapters
    
    Partial Public Class ClientStoreTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update( _
                    ByVal CLIENTID As String,  _
                    ByVal Name As String,  _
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
                    ByVal DateCreated As Global.System.Nullable(Of Date),  _
                    ByVal NINO As String,  _
                    ByVal DateofBirth As Global.System.Nullable(Of Date),  _
                    ByVal BNAME As String,  _
                    ByVal STATUS As String,  _
                    ByVal UTYPE As String,  _
                    ByVal Associated As Global.System.Nullable(Of Integer),  _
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
                    ByVal Last_ACS_MadeUpTo As Global.System.Nullable(Of Date),  _
                    ByVal Next_ACS_MadeUpTo As Global.System.Nullable(Of Date),  _
                    ByVal Last_AR_MadeUpTo As Global.System.Nullable(Of Date),  _
                    ByVal Next_AR_MadeUpTo As Global.System.Nullable(Of Date),  _
                    ByVal Next_AR_Due As Global.System.Nullable(Of Date),  _
                    ByVal Next_ACS_Due As Global.System.Nullable(Of Date),  _
                    ByVal LastFullMembersList As Global.System.Nullable(Of Date),  _
                    ByVal coname_cosec_change As Boolean,  _
                    ByVal DateLastChecked_Company As Global.System.Nullable(Of Date),  _
                    ByVal DateLastChecked_Detail As Global.System.Nullable(Of Date),  _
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
                    ByVal CosecType As String,  _
                    ByVal MemberOfPROOF As Boolean,  _
                    ByVal MOBILE As String,  _
                    ByVal WEB As String,  _
                    ByVal CharityRegistrationNumber As String,  _
                    ByVal CountryForLegislation As String,  _
                    ByVal OpenspaceUsername As String,  _
                    ByVal BRAROZOVisibleID As String,  _
                    ByVal BRAROZOInternalID As String,  _
                    ByVal BRAROZOClientType As String,  _
                    ByVal ClientCompanyGUID As String,  _
                    ByVal ClientConsentGiven As Boolean,  _
                    ByVal Section60 As String,  _
                    ByVal PSCRegisterState As Global.System.Nullable(Of Integer),  _
                    ByVal PSCRegisterLastChanged As Global.System.Nullable(Of Date),  _
                    ByVal Original_Refno As Integer,  _
                    ByVal Original_CLIENTID As String,  _
                    ByVal Original_Name As String,  _
                    ByVal Original_Title As String,  _
                    ByVal Original_Forename As String,  _
                    ByVal Original_Surname As String,  _
                    ByVal Original_TYPE As String,  _
                    ByVal Original_Gender As String,  _
                    ByVal Original_UserCode As String,  _
                    ByVal Original_CONTACT As String,  _
                    ByVal Original_DESCRIPTION As String,  _
                    ByVal Original_PHONE As String,  _
                    ByVal Original_FAX As String,  _
                    ByVal Original_EMAIL As String,  _
                    ByVal Original_ASSIGNEDTO As String,  _
                    ByVal Original_RegisteredNo As String,  _
                    ByVal Original_DateCreated As Global.System.Nullable(Of Date),  _
                    ByVal Original_NINO As String,  _
                    ByVal Original_DateofBirth As Global.System.Nullable(Of Date),  _
                    ByVal Original_BNAME As String,  _
                    ByVal Original_STATUS As String,  _
                    ByVal Original_UTYPE As String,  _
                    ByVal Original_Associated As Global.System.Nullable(Of Integer),  _
                    ByVal Original_UTR As String,  _
                    ByVal Original_TaxDistrict As String,  _
                    ByVal Original_EmployerReference As String,  _
                    ByVal Original_LockedTo As String,  _
                    ByVal Original_IsSelfAssessment As Boolean,  _
                    ByVal Original_PAYERef As String,  _
                    ByVal Original_PAYEDistrict As String,  _
                    ByVal Original_REPID As String,  _
                    ByVal Original_VATNo As String,  _
                    ByVal Original_invisible As Boolean,  _
                    ByVal Original_Occupation As String,  _
                    ByVal Original_Nationality As String,  _
                    ByVal Original_GovLaw As String,  _
                    ByVal Original_LegalForm As String,  _
                    ByVal Original_VisibleToClientManager As Boolean,  _
                    ByVal Original_EEA As Boolean,  _
                    ByVal Original_OfficerSurname As String,  _
                    ByVal Original_OfficerForename As String,  _
                    ByVal Original_PrevName_Title As String,  _
                    ByVal Original_PrevName_Surname As String,  _
                    ByVal Original_PrevName_Forenames As String,  _
                    ByVal Original_Auth1_Text As String,  _
                    ByVal Original_Auth1_Value As String,  _
                    ByVal Original_Auth2_Text As String,  _
                    ByVal Original_Auth2_Value As String,  _
                    ByVal Original_Auth3_Text As String,  _
                    ByVal Original_Auth3_Value As String,  _
                    ByVal Original_Last_ACS_MadeUpTo As Global.System.Nullable(Of Date),  _
                    ByVal Original_Next_ACS_MadeUpTo As Global.System.Nullable(Of Date),  _
                    ByVal Original_Last_AR_MadeUpTo As Global.System.Nullable(Of Date),  _
                    ByVal Original_Next_AR_MadeUpTo As Global.System.Nullable(Of Date),  _
                    ByVal Original_Next_AR_Due As Global.System.Nullable(Of Date),  _
                    ByVal Original_Next_ACS_Due As Global.System.Nullable(Of Date),  _
                    ByVal Original_LastFullMembersList As Global.System.Nullable(Of Date),  _
                    ByVal Original_coname_cosec_change As Boolean,  _
                    ByVal Original_DateLastChecked_Company As Global.System.Nullable(Of Date),  _
                    ByVal Original_DateLastChecked_Detail As Global.System.Nullable(Of Date),  _
                    ByVal Original_LatestStatus_Company As String,  _
                    ByVal Original_LatestStatus_Detail As String,  _
                    ByVal Original_RegOfficeAtPresenter As Boolean,  _
                    ByVal Original_CareOfPresenter As Boolean,  _
                    ByVal Original_CareOfName As String,  _
                    ByVal Original_PlaceOfReg As String,  _
                    ByVal Original_CAC As String,  _
                    ByVal Original_DoormantCompany As Boolean,  _
                    ByVal Original_SIC1 As String,  _
                    ByVal Original_SIC2 As String,  _
                    ByVal Original_SIC3 As String,  _
                    ByVal Original_SIC4 As String,  _
                    ByVal Original_CosecType As String,  _
                    ByVal Original_MemberOfPROOF As Boolean,  _
                    ByVal Original_MOBILE As String,  _
                    ByVal Original_WEB As String,  _
                    ByVal Original_CharityRegistrationNumber As String,  _
                    ByVal Original_CountryForLegislation As String,  _
                    ByVal Original_OpenspaceUsername As String,  _
                    ByVal Original_BRAROZOVisibleID As String,  _
                    ByVal Original_BRAROZOInternalID As String,  _
                    ByVal Original_BRAROZOClientType As String,  _
                    ByVal Original_ClientCompanyGUID As String,  _
                    ByVal Original_ClientConsentGiven As Boolean,  _
                    ByVal Original_Section60 As String,  _
                    ByVal Original_PSCRegisterState As Global.System.Nullable(Of Integer),  _
                    ByVal Original_PSCRegisterLastChanged As Global.System.Nullable(Of Date)) As Integer
            If (CLIENTID Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(0).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(0).Value = CType(CLIENTID,String)
            End If
            If (Name Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(1).Value = CType(Name,String)
            End If
            If (Title Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(Title,String)
            End If
            If (Forename Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(3).Value = CType(Forename,String)
            End If
            If (Surname Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(4).Value = CType(Surname,String)
            End If
            If (TYPE Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(5).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(5).Value = CType(TYPE,String)
            End If
            If (Gender Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(6).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(6).Value = CType(Gender,String)
            End If
            If (UserCode Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(7).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(7).Value = CType(UserCode,String)
            End If
            If (CONTACT Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(8).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(8).Value = CType(CONTACT,String)
            End If
            If (DESCRIPTION Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(DESCRIPTION,String)
            End If
            If (PHONE Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(10).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(PHONE,String)
            End If
            If (FAX Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(11).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(FAX,String)
            End If
            If (EMAIL Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(12).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(12).Value = CType(EMAIL,String)
            End If
            If (ASSIGNEDTO Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(13).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(13).Value = CType(ASSIGNEDTO,String)
            End If
            If (RegisteredNo Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(14).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(14).Value = CType(RegisteredNo,String)
            End If
            If (DateCreated.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(15).Value = CType(DateCreated.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(15).Value = Global.System.DBNull.Value
            End If
            If (NINO Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(16).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(16).Value = CType(NINO,String)
            End If
            If (DateofBirth.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(17).Value = CType(DateofBirth.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(17).Value = Global.System.DBNull.Value
            End If
            If (BNAME Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(18).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(18).Value = CType(BNAME,String)
            End If
            If (STATUS Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(19).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(19).Value = CType(STATUS,String)
            End If
            If (UTYPE Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(20).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(20).Value = CType(UTYPE,String)
            End If
            If (Associated.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(21).Value = CType(Associated.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(21).Value = Global.System.DBNull.Value
            End If
            If (UTR Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(22).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(22).Value = CType(UTR,String)
            End If
            If (TaxDistrict Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(23).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(23).Value = CType(TaxDistrict,String)
            End If
            If (EmployerReference Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(24).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(24).Value = CType(EmployerReference,String)
            End If
            If (LockedTo Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(25).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(25).Value = CType(LockedTo,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(26).Value = CType(IsSelfAssessment,Boolean)
            If (PAYERef Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(27).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(27).Value = CType(PAYERef,String)
            End If
            If (PAYEDistrict Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(28).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(28).Value = CType(PAYEDistrict,String)
            End If
            If (REPID Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(29).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(29).Value = CType(REPID,String)
            End If
            If (VATNo Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(30).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(30).Value = CType(VATNo,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(31).Value = CType(invisible,Boolean)
            If (Occupation Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(32).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(32).Value = CType(Occupation,String)
            End If
            If (Nationality Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(33).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(33).Value = CType(Nationality,String)
            End If
            If (GovLaw Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(34).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(34).Value = CType(GovLaw,String)
            End If
            If (LegalForm Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(35).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(35).Value = CType(LegalForm,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(36).Value = CType(VisibleToClientManager,Boolean)
            Me.Adapter.UpdateCommand.Parameters(37).Value = CType(EEA,Boolean)
            If (OfficerSurname Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(38).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(38).Value = CType(OfficerSurname,String)
            End If
            If (OfficerForename Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(39).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(39).Value = CType(OfficerForename,String)
            End If
            If (PrevName_Title Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(40).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(40).Value = CType(PrevName_Title,String)
            End If
            If (PrevName_Surname Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(41).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(41).Value = CType(PrevName_Surname,String)
            End If
            If (PrevName_Forenames Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(42).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(42).Value = CType(PrevName_Forenames,String)
            End If
            If (Auth1_Text Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(43).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(43).Value = CType(Auth1_Text,String)
            End If
            If (Auth1_Value Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(44).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(44).Value = CType(Auth1_Value,String)
            End If
            If (Auth2_Text Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(45).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(45).Value = CType(Auth2_Text,String)
            End If
            If (Auth2_Value Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(46).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(46).Value = CType(Auth2_Value,String)
            End If
            If (Auth3_Text Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(47).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(47).Value = CType(Auth3_Text,String)
            End If
            If (Auth3_Value Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(48).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(48).Value = CType(Auth3_Value,String)
            End If
            If (Last_ACS_MadeUpTo.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(49).Value = CType(Last_ACS_MadeUpTo.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(49).Value = Global.System.DBNull.Value
            End If
            If (Next_ACS_MadeUpTo.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(50).Value = CType(Next_ACS_MadeUpTo.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(50).Value = Global.System.DBNull.Value
            End If
            If (Last_AR_MadeUpTo.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(51).Value = CType(Last_AR_MadeUpTo.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(51).Value = Global.System.DBNull.Value
            End If
            If (Next_AR_MadeUpTo.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(52).Value = CType(Next_AR_MadeUpTo.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(52).Value = Global.System.DBNull.Value
            End If
            If (Next_AR_Due.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(53).Value = CType(Next_AR_Due.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(53).Value = Global.System.DBNull.Value
            End If
            If (Next_ACS_Due.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(54).Value = CType(Next_ACS_Due.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(54).Value = Global.System.DBNull.Value
            End If
            If (LastFullMembersList.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(55).Value = CType(LastFullMembersList.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(55).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(56).Value = CType(coname_cosec_change,Boolean)
            If (DateLastChecked_Company.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(57).Value = CType(DateLastChecked_Company.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(57).Value = Global.System.DBNull.Value
            End If
            If (DateLastChecked_Detail.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(58).Value = CType(DateLastChecked_Detail.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(58).Value = Global.System.DBNull.Value
            End If
            If (LatestStatus_Company Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(59).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(59).Value = CType(LatestStatus_Company,String)
            End If
            If (LatestStatus_Detail Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(60).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(60).Value = CType(LatestStatus_Detail,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(61).Value = CType(RegOfficeAtPresenter,Boolean)
            Me.Adapter.UpdateCommand.Parameters(62).Value = CType(CareOfPresenter,Boolean)
            If (CareOfName Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(63).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(63).Value = CType(CareOfName,String)
            End If
            If (PlaceOfReg Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(64).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(64).Value = CType(PlaceOfReg,String)
            End If
            If (CAC Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(65).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(65).Value = CType(CAC,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(66).Value = CType(DoormantCompany,Boolean)
            If (SIC1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(67).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(67).Value = CType(SIC1,String)
            End If
            If (SIC2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(68).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(68).Value = CType(SIC2,String)
            End If
            If (SIC3 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(69).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(69).Value = CType(SIC3,String)
            End If
            If (SIC4 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(70).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(70).Value = CType(SIC4,String)
            End If
            If (CosecType Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(71).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(71).Value = CType(CosecType,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(72).Value = CType(MemberOfPROOF,Boolean)
            If (MOBILE Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(73).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(73).Value = CType(MOBILE,String)
            End If
            If (WEB Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(74).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(74).Value = CType(WEB,String)
            End If
            If (CharityRegistrationNumber Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(75).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(75).Value = CType(CharityRegistrationNumber,String)
            End If
            If (CountryForLegislation Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(76).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(76).Value = CType(CountryForLegislation,String)
            End If
            If (OpenspaceUsername Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(77).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(77).Value = CType(OpenspaceUsername,String)
            End If
            If (BRAROZOVisibleID Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(78).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(78).Value = CType(BRAROZOVisibleID,String)
            End If
            If (BRAROZOInternalID Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(79).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(79).Value = CType(BRAROZOInternalID,String)
            End If
            If (BRAROZOClientType Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(80).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(80).Value = CType(BRAROZOClientType,String)
            End If
            If (ClientCompanyGUID Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(81).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(81).Value = CType(ClientCompanyGUID,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(82).Value = CType(ClientConsentGiven,Boolean)
            If (Section60 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(83).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(83).Value = CType(Section60,String)
            End If
            If (PSCRegisterState.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(84).Value = CType(PSCRegisterState.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(84).Value = Global.System.DBNull.Value
            End If
            If (PSCRegisterLastChanged.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(85).Value = CType(PSCRegisterLastChanged.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(85).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(86).Value = CType(Original_Refno,Integer)
            If (Original_CLIENTID Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(87).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(88).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(87).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(88).Value = CType(Original_CLIENTID,String)
            End If
            If (Original_Name Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(89).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(90).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(89).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(90).Value = CType(Original_Name,String)
            End If
            If (Original_Title Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(91).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(92).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(91).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(92).Value = CType(Original_Title,String)
            End If
            If (Original_Forename Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(93).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(94).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(93).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(94).Value = CType(Original_Forename,String)
            End If
            If (Original_Surname Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(95).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(96).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(95).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(96).Value = CType(Original_Surname,String)
            End If
            If (Original_TYPE Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(97).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(98).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(97).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(98).Value = CType(Original_TYPE,String)
            End If
            If (Original_Gender Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(99).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(100).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(99).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(100).Value = CType(Original_Gender,String)
            End If
            If (Original_UserCode Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(101).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(102).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(101).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(102).Value = CType(Original_UserCode,String)
            End If
            If (Original_CONTACT Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(103).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(104).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(103).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(104).Value = CType(Original_CONTACT,String)
            End If
            If (Original_DESCRIPTION Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(105).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(106).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(105).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(106).Value = CType(Original_DESCRIPTION,String)
            End If
            If (Original_PHONE Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(107).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(108).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(107).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(108).Value = CType(Original_PHONE,String)
            End If
            If (Original_FAX Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(109).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(110).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(109).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(110).Value = CType(Original_FAX,String)
            End If
            If (Original_EMAIL Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(111).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(112).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(111).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(112).Value = CType(Original_EMAIL,String)
            End If
            If (Original_ASSIGNEDTO Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(113).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(114).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(113).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(114).Value = CType(Original_ASSIGNEDTO,String)
            End If
            If (Original_RegisteredNo Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(115).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(116).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(115).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(116).Value = CType(Original_RegisteredNo,String)
            End If
            If (Original_DateCreated.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(117).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(118).Value = CType(Original_DateCreated.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(117).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(118).Value = Global.System.DBNull.Value
            End If
            If (Original_NINO Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(119).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(120).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(119).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(120).Value = CType(Original_NINO,String)
            End If
            If (Original_DateofBirth.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(121).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(122).Value = CType(Original_DateofBirth.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(121).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(122).Value = Global.System.DBNull.Value
            End If
            If (Original_BNAME Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(123).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(124).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(123).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(124).Value = CType(Original_BNAME,String)
            End If
            If (Original_STATUS Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(125).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(126).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(125).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(126).Value = CType(Original_STATUS,String)
            End If
            If (Original_UTYPE Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(127).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(128).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(127).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(128).Value = CType(Original_UTYPE,String)
            End If
            If (Original_Associated.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(129).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(130).Value = CType(Original_Associated.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(129).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(130).Value = Global.System.DBNull.Value
            End If
            If (Original_UTR Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(131).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(132).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(131).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(132).Value = CType(Original_UTR,String)
            End If
            If (Original_TaxDistrict Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(133).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(134).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(133).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(134).Value = CType(Original_TaxDistrict,String)
            End If
            If (Original_EmployerReference Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(135).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(136).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(135).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(136).Value = CType(Original_EmployerReference,String)
            End If
            If (Original_LockedTo Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(137).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(138).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(137).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(138).Value = CType(Original_LockedTo,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(139).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(140).Value = CType(Original_IsSelfAssessment,Boolean)
            If (Original_PAYERef Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(141).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(142).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(141).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(142).Value = CType(Original_PAYERef,String)
            End If
            If (Original_PAYEDistrict Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(143).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(144).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(143).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(144).Value = CType(Original_PAYEDistrict,String)
            End If
            If (Original_REPID Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(145).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(146).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(145).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(146).Value = CType(Original_REPID,String)
            End If
            If (Original_VATNo Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(147).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(148).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(147).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(148).Value = CType(Original_VATNo,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(149).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(150).Value = CType(Original_invisible,Boolean)
            If (Original_Occupation Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(151).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(152).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(151).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(152).Value = CType(Original_Occupation,String)
            End If
            If (Original_Nationality Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(153).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(154).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(153).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(154).Value = CType(Original_Nationality,String)
            End If
            If (Original_GovLaw Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(155).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(156).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(155).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(156).Value = CType(Original_GovLaw,String)
            End If
            If (Original_LegalForm Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(157).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(158).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(157).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(158).Value = CType(Original_LegalForm,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(159).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(160).Value = CType(Original_VisibleToClientManager,Boolean)
            Me.Adapter.UpdateCommand.Parameters(161).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(162).Value = CType(Original_EEA,Boolean)
            If (Original_OfficerSurname Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(163).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(164).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(163).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(164).Value = CType(Original_OfficerSurname,String)
            End If
            If (Original_OfficerForename Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(165).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(166).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(165).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(166).Value = CType(Original_OfficerForename,String)
            End If
            If (Original_PrevName_Title Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(167).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(168).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(167).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(168).Value = CType(Original_PrevName_Title,String)
            End If
            If (Original_PrevName_Surname Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(169).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(170).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(169).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(170).Value = CType(Original_PrevName_Surname,String)
            End If
            If (Original_PrevName_Forenames Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(171).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(172).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(171).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(172).Value = CType(Original_PrevName_Forenames,String)
            End If
            If (Original_Auth1_Text Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(173).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(174).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(173).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(174).Value = CType(Original_Auth1_Text,String)
            End If
            If (Original_Auth1_Value Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(175).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(176).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(175).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(176).Value = CType(Original_Auth1_Value,String)
            End If
            If (Original_Auth2_Text Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(177).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(178).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(177).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(178).Value = CType(Original_Auth2_Text,String)
            End If
            If (Original_Auth2_Value Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(179).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(180).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(179).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(180).Value = CType(Original_Auth2_Value,String)
            End If
            If (Original_Auth3_Text Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(181).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(182).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(181).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(182).Value = CType(Original_Auth3_Text,String)
            End If
            If (Original_Auth3_Value Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(183).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(184).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(183).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(184).Value = CType(Original_Auth3_Value,String)
            End If
            If (Original_Last_ACS_MadeUpTo.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(185).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(186).Value = CType(Original_Last_ACS_MadeUpTo.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(185).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(186).Value = Global.System.DBNull.Value
            End If
            If (Original_Next_ACS_MadeUpTo.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(187).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(188).Value = CType(Original_Next_ACS_MadeUpTo.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(187).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(188).Value = Global.System.DBNull.Value
            End If
            If (Original_Last_AR_MadeUpTo.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(189).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(190).Value = CType(Original_Last_AR_MadeUpTo.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(189).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(190).Value = Global.System.DBNull.Value
            End If
            If (Original_Next_AR_MadeUpTo.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(191).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(192).Value = CType(Original_Next_AR_MadeUpTo.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(191).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(192).Value = Global.System.DBNull.Value
            End If
            If (Original_Next_AR_Due.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(193).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(194).Value = CType(Original_Next_AR_Due.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(193).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(194).Value = Global.System.DBNull.Value
            End If
            If (Original_Next_ACS_Due.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(195).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(196).Value = CType(Original_Next_ACS_Due.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(195).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(196).Value = Global.System.DBNull.Value
            End If
            If (Original_LastFullMembersList.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(197).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(198).Value = CType(Original_LastFullMembersList.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(197).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(198).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(199).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(200).Value = CType(Original_coname_cosec_change,Boolean)
            If (Original_DateLastChecked_Company.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(201).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(202).Value = CType(Original_DateLastChecked_Company.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(201).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(202).Value = Global.System.DBNull.Value
            End If
            If (Original_DateLastChecked_Detail.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(203).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(204).Value = CType(Original_DateLastChecked_Detail.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(203).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(204).Value = Global.System.DBNull.Value
            End If
            If (Original_LatestStatus_Company Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(205).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(206).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(205).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(206).Value = CType(Original_LatestStatus_Company,String)
            End If
            If (Original_LatestStatus_Detail Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(207).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(208).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(207).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(208).Value = CType(Original_LatestStatus_Detail,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(209).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(210).Value = CType(Original_RegOfficeAtPresenter,Boolean)
            Me.Adapter.UpdateCommand.Parameters(211).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(212).Value = CType(Original_CareOfPresenter,Boolean)
            If (Original_CareOfName Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(213).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(214).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(213).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(214).Value = CType(Original_CareOfName,String)
            End If
            If (Original_PlaceOfReg Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(215).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(216).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(215).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(216).Value = CType(Original_PlaceOfReg,String)
            End If
            If (Original_CAC Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(217).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(218).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(217).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(218).Value = CType(Original_CAC,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(219).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(220).Value = CType(Original_DoormantCompany,Boolean)
            If (Original_SIC1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(221).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(222).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(221).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(222).Value = CType(Original_SIC1,String)
            End If
            If (Original_SIC2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(223).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(224).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(223).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(224).Value = CType(Original_SIC2,String)
            End If
            If (Original_SIC3 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(225).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(226).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(225).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(226).Value = CType(Original_SIC3,String)
            End If
            If (Original_SIC4 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(227).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(228).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(227).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(228).Value = CType(Original_SIC4,String)
            End If
            If (Original_CosecType Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(229).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(230).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(229).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(230).Value = CType(Original_CosecType,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(231).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(232).Value = CType(Original_MemberOfPROOF,Boolean)
            If (Original_MOBILE Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(233).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(234).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(233).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(234).Value = CType(Original_MOBILE,String)
            End If
            If (Original_WEB Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(235).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(236).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(235).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(236).Value = CType(Original_WEB,String)
            End If
            If (Original_CharityRegistrationNumber Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(237).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(238).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(237).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(238).Value = CType(Original_CharityRegistrationNumber,String)
            End If
            If (Original_CountryForLegislation Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(239).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(240).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(239).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(240).Value = CType(Original_CountryForLegislation,String)
            End If
            If (Original_OpenspaceUsername Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(241).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(242).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(241).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(242).Value = CType(Original_OpenspaceUsername,String)
            End If
            If (Original_BRAROZOVisibleID Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(243).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(244).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(243).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(244).Value = CType(Original_BRAROZOVisibleID,String)
            End If
            If (Original_BRAROZOInternalID Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(245).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(246).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(245).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(246).Value = CType(Original_BRAROZOInternalID,String)
            End If
            If (Original_BRAROZOClientType Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(247).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(248).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(247).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(248).Value = CType(Original_BRAROZOClientType,String)
            End If
            If (Original_ClientCompanyGUID Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(249).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(250).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(249).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(250).Value = CType(Original_ClientCompanyGUID,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(251).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(252).Value = CType(Original_ClientConsentGiven,Boolean)
            If (Original_Section60 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(253).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(254).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(253).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(254).Value = CType(Original_Section60,String)
            End If
            If (Original_PSCRegisterState.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(255).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(256).Value = CType(Original_PSCRegisterState.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(255).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(256).Value = Global.System.DBNull.Value
            End If
            If (Original_PSCRegisterLastChanged.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(257).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(258).Value = CType(Original_PSCRegisterLastChanged.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(257).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(258).Value = Global.System.DBNull.Value
            End If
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
