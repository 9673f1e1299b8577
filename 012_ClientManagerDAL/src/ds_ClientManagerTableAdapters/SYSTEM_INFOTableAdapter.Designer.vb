Namespace ds_ClientManagerTableAdapters
    
    Partial Public Class SYSTEM_INFOTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
        Public Overloads Overridable Function Insert(ByVal COMPANY_NAME As String, ByVal SERIAL_NO As String, ByVal START_DATE As Global.System.Nullable(Of Date), ByVal ACTIVATION_PASSWORD As String, ByVal PASSWORD As String, ByVal DISCLAIMER As Boolean, ByVal ADDRESS1 As String, ByVal ADDRESS2 As String, ByVal ADDRESS3 As String, ByVal ADDRESS4 As String, ByVal POSTCODE As String, ByVal TELNO As String, ByVal FAXNO As String, ByVal SigningName As String, ByVal TAXYEAR As Global.System.Nullable(Of Short), ByVal _E_mail As String, ByVal Information As String, ByVal ForeName As String, ByVal Surname As String, ByVal User As String, ByVal BuildNumber As String, ByVal DownloadingUpdate As Boolean, ByVal DownloadingMachine As String, ByVal CheckNewCT As Boolean, ByVal CheckNewTax As Boolean, ByVal CheckNewPayroll As Boolean, ByVal CheckNewFA As Boolean, ByVal CheckNewP11 As Boolean, ByVal CheckPDFLink As Boolean, ByVal CheckNewTrusts As Global.System.Nullable(Of Integer), ByVal FirstRun As Boolean, ByVal Registered As Boolean, ByVal Staff As Boolean, ByVal DefaultLink As Boolean, ByVal NewJob As Boolean, ByVal NewGroup As Boolean, ByVal Workflow As Boolean, ByVal Group As Boolean, ByVal Letters As Boolean, ByVal CVUserName As String, ByVal CVPassword As String, ByVal CVCode As String, ByVal LanviriaUserName As String, ByVal LanviriaPassword As String, ByVal URL As String, ByVal Mode As String, ByVal Version As String, ByVal SigningName2 As String, ByVal SigningName3 As String, ByVal SigningName4 As String, ByVal SigningName5 As String, ByVal SAAgencyRef As String, ByVal CTAgencyRef As String, ByVal PAYEAgencyRef As String, ByVal R64_8UserName As String, ByVal R64_8Password As String, ByVal R64_8CTUserName As String, ByVal R64_8CTPassword As String, ByVal R64_8PEUserName As String, ByVal R64_8PEPassword As String, ByVal R64_8Live As Boolean, ByVal TimesheetStartEndTimeColumns As Boolean, ByVal PromptUpdate As Global.System.Nullable(Of Integer), ByVal MaxMailMergeEmail As Global.System.Nullable(Of Integer), ByVal TC As Boolean, ByVal CH_Email As String, ByVal Cosec_AuthCode As String, ByVal Cosec_Country As String, ByVal Cosec_PresenterID As String) As Integer
            If (COMPANY_NAME Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(0).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(0).Value = CType(COMPANY_NAME,String)
            End If
            If (SERIAL_NO Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(1).Value = CType(SERIAL_NO,String)
            End If
            If (START_DATE.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(START_DATE.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            If (ACTIVATION_PASSWORD Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(3).Value = CType(ACTIVATION_PASSWORD,String)
            End If
            If (PASSWORD Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(4).Value = CType(PASSWORD,String)
            End If
            Me.Adapter.InsertCommand.Parameters(5).Value = CType(DISCLAIMER,Boolean)
            If (ADDRESS1 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(6).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(6).Value = CType(ADDRESS1,String)
            End If
            If (ADDRESS2 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(7).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(7).Value = CType(ADDRESS2,String)
            End If
            If (ADDRESS3 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(8).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(8).Value = CType(ADDRESS3,String)
            End If
            If (ADDRESS4 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(9).Value = CType(ADDRESS4,String)
            End If
            If (POSTCODE Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(10).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(10).Value = CType(POSTCODE,String)
            End If
            If (TELNO Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(11).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(11).Value = CType(TELNO,String)
            End If
            If (FAXNO Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(12).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(12).Value = CType(FAXNO,String)
            End If
            If (SigningName Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(13).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(13).Value = CType(SigningName,String)
            End If
            If (TAXYEAR.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(14).Value = CType(TAXYEAR.Value,Short)
            Else
                Me.Adapter.InsertCommand.Parameters(14).Value = Global.System.DBNull.Value
            End If
            If (_E_mail Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(15).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(15).Value = CType(_E_mail,String)
            End If
            If (Information Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(16).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(16).Value = CType(Information,String)
            End If
            If (ForeName Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(17).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(17).Value = CType(ForeName,String)
            End If
            If (Surname Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(18).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(18).Value = CType(Surname,String)
            End If
            If (User Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(19).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(19).Value = CType(User,String)
            End If
            If (BuildNumber Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(20).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(20).Value = CType(BuildNumber,String)
            End If
            Me.Adapter.InsertCommand.Parameters(21).Value = CType(DownloadingUpdate,Boolean)
            If (DownloadingMachine Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(22).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(22).Value = CType(DownloadingMachine,String)
            End If
            Me.Adapter.InsertCommand.Parameters(23).Value = CType(CheckNewCT,Boolean)
            Me.Adapter.InsertCommand.Parameters(24).Value = CType(CheckNewTax,Boolean)
            Me.Adapter.InsertCommand.Parameters(25).Value = CType(CheckNewPayroll,Boolean)
            Me.Adapter.InsertCommand.Parameters(26).Value = CType(CheckNewFA,Boolean)
            Me.Adapter.InsertCommand.Parameters(27).Value = CType(CheckNewP11,Boolean)
            Me.Adapter.InsertCommand.Parameters(28).Value = CType(CheckPDFLink,Boolean)
            If (CheckNewTrusts.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(29).Value = CType(CheckNewTrusts.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(29).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.InsertCommand.Parameters(30).Value = CType(FirstRun,Boolean)
            Me.Adapter.InsertCommand.Parameters(31).Value = CType(Registered,Boolean)
            Me.Adapter.InsertCommand.Parameters(32).Value = CType(Staff,Boolean)
            Me.Adapter.InsertCommand.Parameters(33).Value = CType(DefaultLink,Boolean)
            Me.Adapter.InsertCommand.Parameters(34).Value = CType(NewJob,Boolean)
            Me.Adapter.InsertCommand.Parameters(35).Value = CType(NewGroup,Boolean)
            Me.Adapter.InsertCommand.Parameters(36).Value = CType(Workflow,Boolean)
            Me.Adapter.InsertCommand.Parameters(37).Value = CType(Group,Boolean)
            Me.Adapter.InsertCommand.Parameters(38).Value = CType(Letters,Boolean)
            If (CVUserName Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(39).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(39).Value = CType(CVUserName,String)
            End If
            If (CVPassword Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(40).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(40).Value = CType(CVPassword,String)
            End If
            If (CVCode Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(41).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(41).Value = CType(CVCode,String)
            End If
            If (LanviriaUserName Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(42).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(42).Value = CType(LanviriaUserName,String)
            End If
            If (LanviriaPassword Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(43).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(43).Value = CType(LanviriaPassword,String)
            End If
            If (URL Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(44).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(44).Value = CType(URL,String)
            End If
            If (Mode Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(45).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(45).Value = CType(Mode,String)
            End If
            If (Version Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(46).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(46).Value = CType(Version,String)
            End If
            If (SigningName2 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(47).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(47).Value = CType(SigningName2,String)
            End If
            If (SigningName3 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(48).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(48).Value = CType(SigningName3,String)
            End If
            If (SigningName4 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(49).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(49).Value = CType(SigningName4,String)
            End If
            If (SigningName5 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(50).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(50).Value = CType(SigningName5,String)
            End If
            If (SAAgencyRef Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(51).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(51).Value = CType(SAAgencyRef,String)
            End If
            If (CTAgencyRef Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(52).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(52).Value = CType(CTAgencyRef,String)
            End If
            If (PAYEAgencyRef Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(53).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(53).Value = CType(PAYEAgencyRef,String)
            End If
            If (R64_8UserName Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(54).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(54).Value = CType(R64_8UserName,String)
            End If
            If (R64_8Password Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(55).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(55).Value = CType(R64_8Password,String)
            End If
            If (R64_8CTUserName Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(56).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(56).Value = CType(R64_8CTUserName,String)
            End If
            If (R64_8CTPassword Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(57).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(57).Value = CType(R64_8CTPassword,String)
            End If
            If (R64_8PEUserName Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(58).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(58).Value = CType(R64_8PEUserName,String)
            End If
            If (R64_8PEPassword Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(59).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(59).Value = CType(R64_8PEPassword,String)
            End If
            Me.Adapter.InsertCommand.Parameters(60).Value = CType(R64_8Live,Boolean)
            Me.Adapter.InsertCommand.Parameters(61).Value = CType(TimesheetStartEndTimeColumns,Boolean)
            If (PromptUpdate.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(62).Value = CType(PromptUpdate.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(62).Value = Global.System.DBNull.Value
            End If
            If (MaxMailMergeEmail.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(63).Value = CType(MaxMailMergeEmail.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(63).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.InsertCommand.Parameters(64).Value = CType(TC,Boolean)
            If (CH_Email Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(65).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(65).Value = CType(CH_Email,String)
            End If
            If (Cosec_AuthCode Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(66).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(66).Value = CType(Cosec_AuthCode,String)
            End If
            If (Cosec_Country Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(67).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(67).Value = CType(Cosec_Country,String)
            End If
            If (Cosec_PresenterID Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(68).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(68).Value = CType(Cosec_PresenterID,String)
            End If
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
