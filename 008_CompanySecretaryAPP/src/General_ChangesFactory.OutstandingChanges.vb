' Builds the filing data for one officer's outstanding change from a row of officer-role data and
' a form code. First it loads the officer's client-store record by OfficerRefno and writes company
' header values into the view dictionary and the Crystal report row. Appointment and termination
' codes are handed to the File_* helpers of this partial class. Change codes (CH01–CH04, LLCH01,
' LLCH02) are assembled here from the row's *_DataChanged flags, calling one Get_*_Data helper per
' changed item. The return value reports whether any change was found; the three ByRef arguments
' carry the view fields, the report row and the e-filing object back to the caller.
Imports ClientManager_BLL.GlobalFunctions
Imports CompanySecretary_APP.General
Imports CompanySecretary_APP.CHFilerClasses
Imports ClientManager_BLL

Partial Public Class General_ChangesFactory

#Region "General7 Forms"


    ''' <summary>
    ''' Returns True when the chosen form has something to file, and False when the client store has
    ''' no row or no change is flagged. The caller's dictionary and Crystal row are filled in place.
    ''' For the CH and LLCH codes, eFileData_InOut is replaced with a new OfficerChangeDetailsType.
    ''' For the AP, LLAP, TM and LLTM codes it is passed on ByRef to the matching File_* helper.
    ''' </summary>
    Private Function ProcessOutstanding_Changes(ByVal row_AllRoles_In As DataRow _
                                               , ByVal Form_NameIn As String _
                                               , ByRef ViewData_Fields_InOut As Dictionary(Of String, Object) _
                                               , ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow _
                                               , ByRef eFileData_InOut As CompanySecretary_APP.CHFilerClasses.ITransportable _
                                               ) As Boolean
        '-----
        Dim found As Boolean = False

        ' The value is converted implicitly to Integer, so a DBNull or non-numeric CVOfficerID
        ' throws before anything is written. This id, not OfficerRefno, is what the helpers and
        ' getConsentToAct receive.
        Dim officerID As Integer = row_AllRoles_In.Item("CVOfficerID")

        Dim Companyname As String = ""
        Dim RegNo As String = ""

        ' Every change branch below reads only Item(0) of this table, for the identity, the EEA
        ' flag and the date of birth. The whole table is also handed to each File_* and Get_*_Data
        ' helper.
        Dim Client_Store_Table As New ClientManager_DAL.ds_ClientManager.ClientStoreDataTable
        Dim Client_Store_BLL As New ClientManager_BLL.ClientStoreBLL
        ' OfficerRefno is the key for the client-store lookup. Like CVOfficerID, it is converted
        ' implicitly, so a null or non-numeric value throws here.
        Dim SearchRef As Integer = row_AllRoles_In.Item("OfficerRefno")
        Dim Res_Address_found As Boolean = False  ' if Res Address has been done, then don't process the Serv Address

        ' A single change-details object is created per call. Only the CH and LLCH branches fill
        ' it and assign it to eFileData_InOut; the appointment and termination helpers never see
        ' it.
        Dim BoardChangeDetailsType1 As New CompanySecretary_APP.CHFilerClasses.OfficerChangeDetailsType


        ' Any failure from GetBy_RefNO is replaced by a new Exception whose message carries the
        ' key. For example, key 1234 gives "Cant read Client Store for key:1234". Nothing has been
        ' written to the outputs at this point.
        Try
            Client_Store_Table = Client_Store_BLL.GetBy_RefNO(SearchRef)
        Catch ex As Exception
            Throw New Exception("Cant read Client Store for key:" + SearchRef.ToString)
        End Try

        ' An empty result returns False before the dictionary, the Crystal row or eFileData are
        ' touched. Every later Client_Store_Table.Item(0) depends on this check to have a row to
        ' read.
        If Client_Store_Table.Rows.Count < 1 Then
            Return False
        End If

        '-----
        Companyname = NzString((row_AllRoles_In.Item("Client")), "")
        ' Both values are read with "" passed as the fallback argument. The same two strings go to
        ' the view dictionary and to the Crystal company fields below.
        RegNo = NzString((row_AllRoles_In.Item("RegisteredNo")), "")


        'Merge the fields for the view
        ViewData_Fields_InOut.Add("Officer Id", officerID.ToString)
        ' Dictionary.Add throws ArgumentException on a key that is already present. The caller
        ' must therefore pass a dictionary that does not yet contain "Officer Id", "Client Name",
        ' "Client RegNo." or "". In practice that means a fresh dictionary for each officer.
        ViewData_Fields_InOut.Add("Client Name", Companyname)
        ViewData_Fields_InOut.Add("Client RegNo.", RegNo)
        ' This empty key and value separate the header from the form-specific entries. Because the
        ' key is "", any second Add of "" to the same dictionary would throw.
        ViewData_Fields_InOut.Add("", "")
        '

        'push to Crystal Report - Same as Submited data here
        Crystal_WorkRow_InOut.CompanyName = Companyname
        ' The Crystal company fields and ConfirmNoResAddressChange are set for every form code
        ' before dispatch. This includes codes that end in Case Else with found still False.
        Crystal_WorkRow_InOut.CompanyNumber = RegNo

        'ALL Forms
        Crystal_WorkRow_InOut.ConfirmNoResAddressChange = True

        ' This is a second reference to the same DataRow, not a copy. The change branches read
        ' flags through row and row_AllRoles_In interchangeably.
        Dim row As DataRow = row_AllRoles_In

        ' Form codes are matched as exact strings. Appointment and termination codes delegate to
        ' File_* helpers, which receive the same ByRef outputs plus the store table and officerID,
        ' and their Boolean result becomes found. Change codes build the filing object inline. Any
        ' other code falls through to Case Else and returns False, although the header values have
        ' already been written.
        Select Case Form_NameIn
            ' For AP01 to LLAP02, found is whatever the helper returns. Any eFileData payload is
            ' decided inside the helper, because the argument is passed ByRef.
            Case "AP01" ' Apointment of a Director
                found = File_AP01(row_AllRoles_In, Form_NameIn _
                              , ViewData_Fields_InOut, Crystal_WorkRow_InOut, eFileData_InOut _
                              , Client_Store_Table, officerID)

            Case "AP02"
                found = File_AP02(row_AllRoles_In, Form_NameIn _
                              , ViewData_Fields_InOut, Crystal_WorkRow_InOut, eFileData_InOut _
                              , Client_Store_Table, officerID)

            Case "AP03" ' Apointment of a Secretary
                found = File_AP03(row_AllRoles_In, Form_NameIn _
                              , ViewData_Fields_InOut, Crystal_WorkRow_InOut, eFileData_InOut _
                              , Client_Store_Table, officerID)

            Case "AP04"
                found = File_AP04(row_AllRoles_In, Form_NameIn _
                              , ViewData_Fields_InOut, Crystal_WorkRow_InOut, eFileData_InOut _
                              , Client_Store_Table, officerID)

            Case "LLAP01" ' Apointment of a LLP Member
                found = File_LLAP01(row_AllRoles_In, Form_NameIn _
                              , ViewData_Fields_InOut, Crystal_WorkRow_InOut, eFileData_InOut _
                              , Client_Store_Table, officerID)

            Case "LLAP02" ' Apointment of a LLP Member Corp
                found = File_LLAP02(row_AllRoles_In, Form_NameIn _
                              , ViewData_Fields_InOut, Crystal_WorkRow_InOut, eFileData_InOut _
                              , Client_Store_Table, officerID)

            ' The termination forms follow the same pattern as the appointments. The helper alone
            ' decides found and the payload.
            Case "TM01" ' termination of a Director
                found = File_TM01(row_AllRoles_In, Form_NameIn _
                              , ViewData_Fields_InOut, Crystal_WorkRow_InOut, eFileData_InOut _
                              , Client_Store_Table, officerID)

            Case "TM02"
                found = File_TM02(row_AllRoles_In, Form_NameIn _
                              , ViewData_Fields_InOut, Crystal_WorkRow_InOut, eFileData_InOut _
                              , Client_Store_Table, officerID)

            Case "LLTM01" ' termination of a LLP Member
                found = File_LLTM01(row_AllRoles_In, Form_NameIn _
                              , ViewData_Fields_InOut, Crystal_WorkRow_InOut, eFileData_InOut _
                              , Client_Store_Table, officerID)

                '---------------------------------------

            Case "CH01" ' Change in a Director's Particular

                ' CH01 nests its objects as follows. Each flagged item goes into the PersonChange
                ' object. The primary identity from the client store goes into the Person object.
                ' The Person becomes the Director's Item, and the Director becomes
                ' BoardChangeDetailsType1.Item.
                Dim Officer_Director_type1 As New CompanySecretary_APP.CHFilerClasses.OfficerChangeDetailsTypeDirector

                Dim Officer_Director_Person_type1 As New CompanySecretary_APP.CHFilerClasses.OfficerChangeDetailsTypeDirectorPerson
                Dim Officer_Director_Person_Change_type1 As New CompanySecretary_APP.CHFilerClasses.OfficerChangeDetailsTypeDirectorPersonChange


                '--
                Dim NewName_DirectorPerson_type As CompanySecretary_APP.CHFilerClasses.NewNameDetailsType
                ' Each flag is read through CBool, so a DBNull in any *_DataChanged column used by
                ' the chosen form throws InvalidCastException. If no flag is set, found stays
                ' False, yet eFileData still receives a change object with an empty Change.
                If CBool(row("Name_DataChanged")) = True Then '---------------------------------------------------N
                    found = True
                    NewName_DirectorPerson_type = New CompanySecretary_APP.CHFilerClasses.NewNameDetailsType

                    ' The new name comes from Get_Name_Data. That helper also receives the view
                    ' dictionary and the Crystal row, so it can add its own display values for the
                    ' name.
                    NewName_DirectorPerson_type = Get_Name_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut)

                    Officer_Director_Person_Change_type1.Name = NewName_DirectorPerson_type
                End If


                'Find the Res Address for Director
                Dim ResidentialAddress_DirectorPerson_type As CompanySecretary_APP.CHFilerClasses.ResidentialAddressType

                Dim ServiceAddress_DirectorPerson_type As CompanySecretary_APP.CHFilerClasses.DirectorAppointmentTypePersonResidentialAddress

                ' The residential block must run before the service-address block. When
                ' ResAddress_DataChanged is True, Res_Address_found is already True by the time it
                ' is passed to Get_ServiceAddress_Data at 159. Moving this block lower would
                ' change what that helper receives.
                If CBool(row("ResAddress_DataChanged")) = True Then '---------------------------------Y
                    found = True
                    Res_Address_found = True
                    ''----Residential Address
                    ResidentialAddress_DirectorPerson_type = New CompanySecretary_APP.CHFilerClasses.ResidentialAddressType
                    ResidentialAddress_DirectorPerson_type = Get_ResAddress_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut, officerID, ServiceAddress_DirectorPerson_type)
                    Officer_Director_Person_Change_type1.ResidentialAddress = ResidentialAddress_DirectorPerson_type

                End If


                Dim ServiceAddress_DirectorPerson1_type As CompanySecretary_APP.CHFilerClasses.PersonChangeDetailsServiceAddress

                Dim ServiceAddress_DirectorPerson_type2 As CompanySecretary_APP.CHFilerClasses.ServiceAddressType
                ' The ServiceAddressType variable is reset to Nothing before every call, so
                ' nothing left over from an earlier branch is passed in.
                If CBool(row("ServiceAddress_DataChanged")) = True Then '------------------------ServiceAddress_DataChanged

                    ServiceAddress_DirectorPerson1_type = New CompanySecretary_APP.CHFilerClasses.PersonChangeDetailsServiceAddress
                    found = True

                    ServiceAddress_DirectorPerson_type2 = Nothing

                    ' Worked flags: ResAddress True and ServiceAddress True pass True for
                    ' Res_Address_found; ResAddress False and ServiceAddress True pass False. The
                    ' returned PersonChangeDetailsServiceAddress becomes the change's service
                    ' address.
                    ServiceAddress_DirectorPerson1_type = Get_ServiceAddress_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut, officerID, Res_Address_found, ServiceAddress_DirectorPerson_type2)

                    Officer_Director_Person_Change_type1.ServiceAddress = ServiceAddress_DirectorPerson1_type

                End If


                Dim CountryOfResType_DirectorPerson1_type As CompanySecretary_APP.CHFilerClasses.PersonChangeDetailsServiceAddress
                ' When the country of residence changes, the new country is always set at 179. A
                ' service address is also fetched when neither address flag is set.
                If CBool(row("CountryOfRes_DataChanged")) = True Then  '------------------CountryOfRes_DataChanged

                    CountryOfResType_DirectorPerson1_type = New CompanySecretary_APP.CHFilerClasses.PersonChangeDetailsServiceAddress
                    found = True
                    '-----If this is True then we must add its address as Primary - that may be blank;;; BUT not same as Res Address
                    If CBool(Not row("ServiceAddress_DataChanged") And Not row("ResAddress_DataChanged")) Then '---------------------------------------------

                        ServiceAddress_DirectorPerson_type2 = Nothing
                        CountryOfResType_DirectorPerson1_type = Get_ServiceAddress_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut, officerID, Res_Address_found, ServiceAddress_DirectorPerson_type2)
                        Officer_Director_Person_Change_type1.ServiceAddress = CountryOfResType_DirectorPerson1_type
                    End If
                    '-------------
                    Officer_Director_Person_Change_type1.CountryOfResidence = Get_CountryOfRes_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut)
                End If


                '---------------------------------------------Nationality_DataChanged
                If CBool(row("Nationality_DataChanged")) = True Then
                    found = True

                    ' Nationality and occupation are independent single-field changes. Each one
                    ' sets found and fills one property of the change object. Only occupation also
                    ' passes officerID to its helper.
                    Officer_Director_Person_Change_type1.Nationality = Get_Nationality_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut)

                End If

                '---------------------------------------------Occupation_DataChanged
                If CBool(row("Occupation_DataChanged")) = True Then
                    found = True

                    Officer_Director_Person_Change_type1.Occupation = Get_Occupation_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut, officerID)

                End If

                ' The change object is attached only after all flags have been processed. From
                ' here on, the primary identity is filled from the client store.
                Officer_Director_Person_type1.Change = Officer_Director_Person_Change_type1
                '-------------------Officer_Director_Person_type1
                ''--#Primary Values - only ONE - These must be from the client Store
                Dim clientStoreRow As ClientManager_DAL.ds_ClientManager.CLIENTSTORERow
                ' Item(0) exists because of the row-count check near the top. When several store
                ' rows match the reference number, only the first is used.
                clientStoreRow = Client_Store_Table.Item(0)

                ' When the name has changed, the PrevName_* columns supply the identifying title,
                ' forename and surname, while Change.Name carries the new name from Get_Name_Data.
                ' Otherwise the current Title, Forename and Surname columns are used.
                If CBool(row_AllRoles_In.Item("Name_DataChanged")) = True Then '---------------------N
                    ' In this single-line If, everything after Else runs only when the column is
                    ' not null. A null PrevName_Title therefore sets the filing Title to "" and
                    ' leaves the Crystal Title as it was.
                    If clientStoreRow.IsPrevName_TitleNull Then Officer_Director_Person_type1.Title = "" : Else Officer_Director_Person_type1.Title = clientStoreRow.PrevName_Title : Crystal_WorkRow_InOut.Title = clientStoreRow.PrevName_Title
                    If clientStoreRow.IsPrevName_ForenamesNull Then Officer_Director_Person_type1.Forename = "" : Else Officer_Director_Person_type1.Forename = clientStoreRow.PrevName_Forenames : Crystal_WorkRow_InOut.Forenames = clientStoreRow.PrevName_Forenames
                    If clientStoreRow.IsPrevName_SurnameNull Then Officer_Director_Person_type1.Surname = "" : Else Officer_Director_Person_type1.Surname = clientStoreRow.PrevName_Surname : Crystal_WorkRow_InOut.Surname = clientStoreRow.PrevName_Surname
                Else

                    If clientStoreRow.IsTitleNull Then Officer_Director_Person_type1.Title = "" : Else Officer_Director_Person_type1.Title = clientStoreRow.Title : Crystal_WorkRow_InOut.Title = clientStoreRow.Title
                    If clientStoreRow.IsForenameNull Then Officer_Director_Person_type1.Forename = "" : Else Officer_Director_Person_type1.Forename = clientStoreRow.Forename : Crystal_WorkRow_InOut.Forenames = clientStoreRow.Forename
                    If clientStoreRow.IsSurnameNull Then Officer_Director_Person_type1.Surname = "" : Else Officer_Director_Person_type1.Surname = clientStoreRow.Surname : Crystal_WorkRow_InOut.Surname = clientStoreRow.Surname
                End If


                'Mandatory items
                If clientStoreRow.IsDateofBirthNull Then
                    ' The date of birth is required on the person object. A null DateofBirth
                    ' becomes CDate(DBMinDate) for the filing only, and the Crystal DOB is not
                    ' written. LLCH01 uses Date.MinValue in the same situation.
                    Officer_Director_Person_type1.DOB = CDate(DBMinDate)
                Else
                    Officer_Director_Person_type1.DOB = clientStoreRow.DateofBirth : Crystal_WorkRow_InOut.DOB = clientStoreRow.DateofBirth
                End If
                ' Setting the local reference to Nothing affects only this variable. The row
                ' itself stays in Client_Store_Table.
                clientStoreRow = Nothing

                '---assign
                '----------------------------------------------------------
                Officer_Director_type1.Item = Officer_Director_Person_type1
                ''-

                BoardChangeDetailsType1.DateOfChange = Today
                ' The date of change is the processing day (Today, with no time part), not a date
                ' stored with the change. The filing and the Crystal row get the same value.
                Crystal_WorkRow_InOut.DateOfChange = Today


                BoardChangeDetailsType1.Item = Officer_Director_type1

                ' eFileData is replaced whether or not found is True. The caller should therefore
                ' check the return value before submitting.
                eFileData_InOut = BoardChangeDetailsType1

            ' CH02 identifies a corporate director by CorporateName on the CorporateChangeType.
            ' Changes go into its Change object: a new name, a registered-office address, and EEA
            ' or non-EEA identification.
            Case "CH02" ' Change in a Director's Particular CORP

                Dim Officer_Director_type2 As New CompanySecretary_APP.CHFilerClasses.OfficerChangeDetailsTypeDirector
                Dim Corporate_Officer_Director_type2 As New CompanySecretary_APP.CHFilerClasses.CorporateChangeType
                Dim Corporate_Officer_Director_Change_type2 As New CompanySecretary_APP.CHFilerClasses.CorporateChangeTypeChange
                '---------Address
                '-Identification
                Dim Corporate_CompanyIdentification_type2 As New CompanySecretary_APP.CHFilerClasses.CompanyIdentification
                Dim Corporate_CompanyIdentificationNonEEA_type2 As New CompanySecretary_APP.CHFilerClasses.CompanyIdentificationNonEEA


                ' A null EEA column leaves eea False, so such a record takes the non-EEA branch
                ' below.
                Dim eea As Boolean = False
                If Not Client_Store_Table.Item(0).IsEEANull Then
                    eea = Client_Store_Table.Item(0).EEA
                End If
                If CBool(row("Name_DataChanged")) = True Then '--------------------------------------------------------------Corporate Name
                    found = True
                    Corporate_Officer_Director_Change_type2.CorporateName = Get_NewCorporate_Name_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut)
                End If


                '----
                ''----Directors-Address
                If CBool(row("RegOffice_DataChanged")) = True Then '--------------------------------------------------------------Address Changed
                    ' A registered-office change sets found and sends a company address from
                    ' Get_CompanyAddress_Data, which is called with officerID, as the corporate
                    ' address.
                    found = True
                    Res_Address_found = True

                    '---find Address
                    Dim Corporate_Address_type2 As New CompanySecretary_APP.CHFilerClasses.CompanyAddressType
                    Corporate_Address_type2 = Get_CompanyAddress_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut, officerID)
                    Corporate_Officer_Director_Change_type2.Address = Corporate_Address_type2

                End If


                '-EEA Options
                ''---------------------------------------------------------------EEA
                If eea = True Then
                    ' For EEA bodies, only PlaceOfReg and RegNo trigger identification data, built
                    ' wholly by Get_EEA_Data. LegalForm_DataChanged and GovLaw_DataChanged are not
                    ' consulted in this branch.
                    If CBool(row("PlaceOfReg_DataChanged") Or row("RegNo_DataChanged")) Then
                        found = True
                        Corporate_CompanyIdentification_type2.Item = Get_EEA_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut)

                        Corporate_Officer_Director_Change_type2.CompanyIdentification = Corporate_CompanyIdentification_type2
                    End If
                End If
                ''

                ''---------NON-EEA----------------
                If eea = False Then
                    Dim NonEEA_PlaceRegistered As String
                    Dim NonEEA_RegistrationNumber As String

                    ' Any one of the four flags builds non-EEA identification.
                    ' Get_NonEEA_Mandatory_Data supplies the base object, replacing the instance
                    ' created above. Place and registration number are then overwritten only when
                    ' their own flag is set. For example, with only GovLaw changed, found becomes
                    ' True at 295 and the place and number stay as the mandatory helper returned
                    ' them.
                    If CBool(row("PlaceOfReg_DataChanged") Or
                              row("RegNo_DataChanged") Or
                              row("LegalForm_DataChanged") Or
                              row("GovLaw_DataChanged")) Then
                        Corporate_CompanyIdentificationNonEEA_type2 = Get_NonEEA_Mandatory_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut)
                        If CBool(row("LegalForm_DataChanged") Or row("GovLaw_DataChanged")) Then found = True
                        '------------------------------------------------------------------------------------------------------
                        If CBool(row("PlaceOfReg_DataChanged")) = True Then
                            found = True
                            NonEEA_PlaceRegistered = Get_NonEEA_PlaceOfReg_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut)
                            ' An empty or null result is stored as Nothing rather than "". For
                            ' example, PlaceOfReg True with the helper returning "" leaves
                            ' PlaceRegistered as Nothing.
                            If String.IsNullOrEmpty(NonEEA_PlaceRegistered) = True Then
                                Corporate_CompanyIdentificationNonEEA_type2.PlaceRegistered = Nothing
                            Else
                                Corporate_CompanyIdentificationNonEEA_type2.PlaceRegistered = NonEEA_PlaceRegistered
                            End If
                        End If

                        If CBool(row("RegNo_DataChanged")) = True Then
                            found = True
                            NonEEA_RegistrationNumber = Get_NonEEA_RegNo_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut)
                            If String.IsNullOrEmpty(NonEEA_RegistrationNumber) = True Then
                                Corporate_CompanyIdentificationNonEEA_type2.RegistrationNumber = Nothing
                            Else
                                Corporate_CompanyIdentificationNonEEA_type2.RegistrationNumber = NonEEA_RegistrationNumber
                            End If
                        End If


                        ' The same CompanyIdentification class carries either the EEA object or
                        ' this non-EEA object in its Item property.
                        Corporate_CompanyIdentification_type2.Item = Corporate_CompanyIdentificationNonEEA_type2

                        Corporate_Officer_Director_Change_type2.CompanyIdentification = Corporate_CompanyIdentification_type2
                    End If
                End If

                ''------------------------------------------Client Store
                '---Officer_Director_type2
                Dim ClientStoreRow As ClientManager_DAL.ds_ClientManager.CLIENTSTORERow
                ClientStoreRow = Client_Store_Table.Item(0)

                '----------------------------------------------------------
                If CBool(row_AllRoles_In.Item("Name_DataChanged")) = True Then
                    ' For a corporate officer, PrevName_Surname holds the previous corporate name
                    ' and NAME the current one. Whichever is used is also written to the Crystal
                    ' Surname field. As in CH01, a null column gives "" and leaves Crystal
                    ' untouched.
                    If ClientStoreRow.IsPrevName_SurnameNull Then Corporate_Officer_Director_type2.CorporateName = "" : Else Corporate_Officer_Director_type2.CorporateName = ClientStoreRow.PrevName_Surname : Crystal_WorkRow_InOut.Surname = ClientStoreRow.PrevName_Surname
                Else
                    If ClientStoreRow.IsNAMENull Then Corporate_Officer_Director_type2.CorporateName = "" : Else Corporate_Officer_Director_type2.CorporateName = ClientStoreRow.NAME : Crystal_WorkRow_InOut.Surname = ClientStoreRow.NAME
                End If

                'Add in changes - Primary & Extra changes  ===================IMPORTANT===========================
                Corporate_Officer_Director_type2.Change = Corporate_Officer_Director_Change_type2

                ' The Change object is attached first, then the corporate body becomes the
                ' director's Item and finally the board change's Item.
                Officer_Director_type2.Item = Corporate_Officer_Director_type2

                '------------------------------------------------------------------------------------------
                BoardChangeDetailsType1.DateOfChange = Today
                ' The date of change is Today for both the filing and the report, as in CH01.
                Crystal_WorkRow_InOut.DateOfChange = Today
                BoardChangeDetailsType1.Item = Officer_Director_type2
                eFileData_InOut = BoardChangeDetailsType1
                ClientStoreRow = Nothing


            ' CH03 handles a person secretary. Only the Name and ServiceAddress flags are
            ' considered here, and no residential address, country, nationality, occupation or
            ' date of birth is filed.
            Case "CH03" ' Change in a Sec Particular

                Dim Officer_Secretary_type3 As New CompanySecretary_APP.CHFilerClasses.OfficerChangeDetailsTypeSecretary
                Dim Officer_Secretary_Person_type3 As New CompanySecretary_APP.CHFilerClasses.OfficerChangeDetailsTypeSecretaryPerson
                Dim Officer_Secretary_Person_Change_type3 As New CompanySecretary_APP.CHFilerClasses.PersonChangeDetails

                If CBool(row("Name_DataChanged")) = True Then
                    found = True

                    Officer_Secretary_Person_Change_type3.Name = Get_Name_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut)

                End If

                If CBool(row("ServiceAddress_DataChanged")) = True Then '--------------------------------------------------------------Service Address     
                    found = True
                    If CBool(row("ServiceAddress_DataChanged")) = True Then
                        found = True
                        ' The service address is requested with True passed as Res_Address_found
                        ' and Nothing as the last argument, whatever the residential flag holds.
                        Officer_Secretary_Person_Change_type3.ServiceAddress = Get_ServiceAddress_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut, officerID, True, Nothing)
                    End If

                End If

                ' The change object is attached before the identity fields are filled, matching
                ' the director branch.
                Officer_Secretary_Person_type3.Change = Officer_Secretary_Person_Change_type3
                '-----------------------------------------------------ClientStore
                ''-Primary Data-------ONE Must Change---------------------------------------------------------
                Dim clientStoreRow As ClientManager_DAL.ds_ClientManager.CLIENTSTORERow
                clientStoreRow = Client_Store_Table.Item(0)

                ' The identity follows the same rule as CH01: the previous name when the name
                ' changed, otherwise the current columns, with "" for nulls in the filing.
                If CBool(row_AllRoles_In.Item("Name_DataChanged")) = True Then
                    If clientStoreRow.IsPrevName_TitleNull Then Officer_Secretary_Person_type3.Title = "" : Else Officer_Secretary_Person_type3.Title = clientStoreRow.PrevName_Title : Crystal_WorkRow_InOut.Title = clientStoreRow.PrevName_Title
                    If clientStoreRow.IsPrevName_ForenamesNull Then Officer_Secretary_Person_type3.Forename = "" : Else Officer_Secretary_Person_type3.Forename = clientStoreRow.PrevName_Forenames : Crystal_WorkRow_InOut.Forenames = clientStoreRow.PrevName_Forenames
                    If clientStoreRow.IsPrevName_SurnameNull Then Officer_Secretary_Person_type3.Surname = "" : Else Officer_Secretary_Person_type3.Surname = clientStoreRow.PrevName_Surname : Crystal_WorkRow_InOut.Surname = clientStoreRow.PrevName_Surname
                Else
                    If clientStoreRow.IsTitleNull Then Officer_Secretary_Person_type3.Title = "" : Else Officer_Secretary_Person_type3.Title = clientStoreRow.Title : Crystal_WorkRow_InOut.Title = clientStoreRow.Title
                    If clientStoreRow.IsForenameNull Then Officer_Secretary_Person_type3.Forename = "" : Else Officer_Secretary_Person_type3.Forename = clientStoreRow.Forename : Crystal_WorkRow_InOut.Forenames = clientStoreRow.Forename
                    If clientStoreRow.IsSurnameNull Then Officer_Secretary_Person_type3.Surname = "" : Else Officer_Secretary_Person_type3.Surname = clientStoreRow.Surname : Crystal_WorkRow_InOut.Surname = clientStoreRow.Surname
                End If
                clientStoreRow = Nothing

                '-------------------------------------------------------ClientStore


                ''#Mandatory------------------------------------------------------------------------
                Officer_Secretary_type3.Item = Officer_Secretary_Person_type3


                '----------------
                BoardChangeDetailsType1.DateOfChange = Today
                Crystal_WorkRow_InOut.DateOfChange = Today


                '---------------------------------------------
                BoardChangeDetailsType1.Item = Officer_Secretary_type3
                '-------------------------------------------------------------------------
                eFileData_InOut = BoardChangeDetailsType1


            ' CH04 mirrors CH02 for a corporate secretary, differing only in the
            ' OfficerChangeDetailsTypeSecretary wrapper.
            Case "CH04" ' Change in a Sec Particular CORP

                Dim Officer_Corp_Secretary_type4 As New CompanySecretary_APP.CHFilerClasses.OfficerChangeDetailsTypeSecretary

                Dim Corporate_Officer_Secretary_type4 As New CompanySecretary_APP.CHFilerClasses.CorporateChangeType
                Dim Corporate_Officer_Secretary_Change_type4 As New CompanySecretary_APP.CHFilerClasses.CorporateChangeTypeChange
                '---------Address
                '-Identification
                Dim Corporate_CompanyIdentification_type4 As New CompanySecretary_APP.CHFilerClasses.CompanyIdentification
                Dim Corporate_CompanyIdentificationNonEEA_type4 As New CompanySecretary_APP.CHFilerClasses.CompanyIdentificationNonEEA


                '-EEA Options
                Dim eea As Boolean = False
                ' As in CH02, a null EEA value means non-EEA.
                If Not Client_Store_Table.Item(0).IsEEANull Then
                    eea = Client_Store_Table.Item(0).EEA
                End If


                If CBool(row("Name_DataChanged")) = True Then '--------------------------------------------------------------Corporate Name
                    found = True
                    Corporate_Officer_Secretary_Change_type4.CorporateName = Get_NewCorporate_Name_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut)
                End If


                ' As in CH02, a registered-office change files a CompanyAddressType from
                ' Get_CompanyAddress_Data.
                If CBool(row("RegOffice_DataChanged")) = True Then '--------------------------------------------------------------Address Changed
                    found = True
                    Res_Address_found = True

                    '---find Address
                    Dim Corporate_Address_type4 As New CompanySecretary_APP.CHFilerClasses.CompanyAddressType
                    Corporate_Address_type4 = Get_CompanyAddress_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut, officerID)
                    Corporate_Officer_Secretary_Change_type4.Address = Corporate_Address_type4

                End If


                '-EEA Options - "<Item xsi:type="EEA">" OR "<Item xsi:type="NonEEA">"
                ''---------------------------------------------------------------EEA
                If eea = True Then
                    ' EEA identification depends only on PlaceOfReg and RegNo, as in CH02.
                    If CBool(row("PlaceOfReg_DataChanged") Or row("RegNo_DataChanged")) Then
                        found = True
                        Corporate_CompanyIdentification_type4.Item = Get_EEA_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut)

                        Corporate_Officer_Secretary_Change_type4.CompanyIdentification = Corporate_CompanyIdentification_type4

                    End If
                End If
                ''---------NON-EEA----------------
                ''<Item xsi:type="NonEEA">
                ''<PlaceRegistered />
                ''<RegistrationNumber />
                ''<LegalForm />
                ''<GoverningLaw />
                If eea = False Then
                    Dim NonEEA_PlaceRegistered As String
                    Dim NonEEA_RegistrationNumber As String

                    ' The non-EEA rules match CH02: any of the four flags builds the base object,
                    ' and place and number are overwritten only under their own flags, with empty
                    ' values stored as Nothing.
                    If CBool(row("PlaceOfReg_DataChanged") Or
                              row("RegNo_DataChanged") Or
                              row("LegalForm_DataChanged") Or
                              row("GovLaw_DataChanged")) Then
                        Corporate_CompanyIdentificationNonEEA_type4 = Get_NonEEA_Mandatory_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut)
                        If CBool(row("LegalForm_DataChanged") Or row("GovLaw_DataChanged")) Then found = True
                        '------------------------------------------------------------------------------------------------------
                        If CBool(row("PlaceOfReg_DataChanged")) = True Then
                            found = True
                            NonEEA_PlaceRegistered = Get_NonEEA_PlaceOfReg_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut)
                            If String.IsNullOrEmpty(NonEEA_PlaceRegistered) = True Then
                                Corporate_CompanyIdentificationNonEEA_type4.PlaceRegistered = Nothing
                            Else
                                Corporate_CompanyIdentificationNonEEA_type4.PlaceRegistered = NonEEA_PlaceRegistered
                            End If
                        End If

                        If CBool(row("RegNo_DataChanged")) = True Then
                            found = True
                            NonEEA_RegistrationNumber = Get_NonEEA_RegNo_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut)
                            If String.IsNullOrEmpty(NonEEA_RegistrationNumber) = True Then
                                Corporate_CompanyIdentificationNonEEA_type4.RegistrationNumber = Nothing
                            Else
                                Corporate_CompanyIdentificationNonEEA_type4.RegistrationNumber = NonEEA_RegistrationNumber
                            End If
                        End If

                        Corporate_CompanyIdentification_type4.Item = Corporate_CompanyIdentificationNonEEA_type4

                        Corporate_Officer_Secretary_Change_type4.CompanyIdentification = Corporate_CompanyIdentification_type4
                    End If
                End If
                ''------------------------------------------Client Store
                Dim ClientStoreRow As ClientManager_DAL.ds_ClientManager.CLIENTSTORERow
                ClientStoreRow = Client_Store_Table.Item(0)

                '----------------------------------------------------------
                If CBool(row_AllRoles_In.Item("Name_DataChanged")) = True Then
                    ' The corporate name identity comes from PrevName_Surname when the name
                    ' changed, otherwise from NAME, and is copied to the Crystal Surname.
                    If ClientStoreRow.IsPrevName_SurnameNull Then Corporate_Officer_Secretary_type4.CorporateName = "" : Else Corporate_Officer_Secretary_type4.CorporateName = ClientStoreRow.PrevName_Surname : Crystal_WorkRow_InOut.Surname = ClientStoreRow.PrevName_Surname
                Else
                    If ClientStoreRow.IsNAMENull Then Corporate_Officer_Secretary_type4.CorporateName = "" : Else Corporate_Officer_Secretary_type4.CorporateName = ClientStoreRow.NAME : Crystal_WorkRow_InOut.Surname = ClientStoreRow.NAME
                End If


                '---------------
                Corporate_Officer_Secretary_type4.Change = Corporate_Officer_Secretary_Change_type4

                '------------------
                Officer_Corp_Secretary_type4.Item = Corporate_Officer_Secretary_type4


                '------------------------------------------------------------------------------------------
                BoardChangeDetailsType1.DateOfChange = Today
                Crystal_WorkRow_InOut.DateOfChange = Today

                '-------

                BoardChangeDetailsType1.Item = Officer_Corp_Secretary_type4
                '------------------------------------------------------------------------------------------
                eFileData_InOut = BoardChangeDetailsType1
                ClientStoreRow = Nothing

            ' LLCH01 handles a person LLP member. It considers Name, ResAddress, ServiceAddress,
            ' CountryOfRes and LLPMemberStat. Unlike CH01, a country change here does not also
            ' fetch a service address, and nationality and occupation are not checked.
            Case "LLCH01" ' Change in a LLP Member Particular
                Dim Officer_Director_type5 As New CompanySecretary_APP.CHFilerClasses.OfficerChangeDetailsTypeMember

                Dim Officer_Director_Person_type5 As New CompanySecretary_APP.CHFilerClasses.OfficerChangeDetailsTypeMemberPerson
                Dim Officer_Director_Person_Change_type5 As New CompanySecretary_APP.CHFilerClasses.OfficerChangeDetailsTypeMemberPersonChange

                '-------Changed
                Dim NewName_DirectorPerson_type As CompanySecretary_APP.CHFilerClasses.NewNameDetailsType
                If CBool(row("Name_DataChanged")) = True Then '---------------------------------------------------N
                    found = True
                    NewName_DirectorPerson_type = New CompanySecretary_APP.CHFilerClasses.NewNameDetailsType
                    NewName_DirectorPerson_type = Get_Name_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut)
                    Officer_Director_Person_Change_type5.Name = NewName_DirectorPerson_type

                End If
                '------------------Name

                '---------------------------------------------Residential Address
                Dim ResidentialAddress_DirectorPerson_type As CompanySecretary_APP.CHFilerClasses.ResidentialAddressType
                Dim ServiceAddress_DirectorPerson_type As CompanySecretary_APP.CHFilerClasses.DirectorAppointmentTypePersonResidentialAddress

                ' This block runs before the service-address block for the same reason as in CH01,
                ' so Res_Address_found is current when it is passed at 567.
                If CBool(row("ResAddress_DataChanged")) = True Then '---------------------------------Y
                    found = True
                    Res_Address_found = True
                    ''----Residential Address
                    ResidentialAddress_DirectorPerson_type = New CompanySecretary_APP.CHFilerClasses.ResidentialAddressType
                    ResidentialAddress_DirectorPerson_type = Get_ResAddress_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut, officerID, ServiceAddress_DirectorPerson_type)
                    Officer_Director_Person_Change_type5.ResidentialAddress = ResidentialAddress_DirectorPerson_type

                End If
                '---------------------------------------------Residential Address

                '---------------------------------------------Service Address
                Dim ServiceAddress_DirectorPerson1_type As CompanySecretary_APP.CHFilerClasses.PersonChangeDetailsServiceAddress
                Dim ServiceAddress_DirectorPerson_type2 As CompanySecretary_APP.CHFilerClasses.ServiceAddressType
                If CBool(row("ServiceAddress_DataChanged")) = True Then '------------------------ServiceAddress_DataChanged

                    ServiceAddress_DirectorPerson1_type = New CompanySecretary_APP.CHFilerClasses.PersonChangeDetailsServiceAddress
                    found = True

                    ServiceAddress_DirectorPerson_type2 = Nothing
                    ServiceAddress_DirectorPerson1_type = Get_ServiceAddress_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut, officerID, Res_Address_found, ServiceAddress_DirectorPerson_type2)
                    Officer_Director_Person_Change_type5.ServiceAddress = ServiceAddress_DirectorPerson1_type
                End If

                If CBool(row("CountryOfRes_DataChanged")) = True Then '------------------CountryOfRes_DataChanged
                    found = True
                    Officer_Director_Person_Change_type5.CountryOfResidence = Get_CountryOfRes_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut)
                End If


                ' A member-status change sets DesignatedInd from Get_DesignatedInd_Data. The
                ' matching ConsentToAct is added further down.
                If CBool(row("LLPMemberStat_DataChanged")) = True Then
                    found = True

                    Officer_Director_Person_Change_type5.DesignatedInd = Get_DesignatedInd_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut, officerID)

                End If
                ' This is the same change object that later lines reach through
                ' Officer_Director_Person_type5.Change, so the later consent settings land in the
                ' filed data.
                Officer_Director_Person_type5.Change = Officer_Director_Person_Change_type5
                '-------------------------------------------------------
                Dim clientStoreRow As ClientManager_DAL.ds_ClientManager.CLIENTSTORERow
                clientStoreRow = Client_Store_Table.Item(0)

                ' The identity rule is the same as CH01: the previous name when the name changed,
                ' otherwise the current columns.
                If CBool(row_AllRoles_In.Item("Name_DataChanged")) = True Then '---------------------N
                    If clientStoreRow.IsPrevName_TitleNull Then Officer_Director_Person_type5.Title = "" : Else Officer_Director_Person_type5.Title = clientStoreRow.PrevName_Title : Crystal_WorkRow_InOut.Title = clientStoreRow.PrevName_Title
                    If clientStoreRow.IsPrevName_ForenamesNull Then Officer_Director_Person_type5.Forename = "" : Else Officer_Director_Person_type5.Forename = clientStoreRow.PrevName_Forenames : Crystal_WorkRow_InOut.Forenames = clientStoreRow.PrevName_Forenames
                    If clientStoreRow.IsPrevName_SurnameNull Then Officer_Director_Person_type5.Surname = "" : Else Officer_Director_Person_type5.Surname = clientStoreRow.PrevName_Surname : Crystal_WorkRow_InOut.Surname = clientStoreRow.PrevName_Surname
                Else

                    If clientStoreRow.IsTitleNull Then Officer_Director_Person_type5.Title = "" : Else Officer_Director_Person_type5.Title = clientStoreRow.Title : Crystal_WorkRow_InOut.Title = clientStoreRow.Title
                    If clientStoreRow.IsForenameNull Then Officer_Director_Person_type5.Forename = "" : Else Officer_Director_Person_type5.Forename = clientStoreRow.Forename : Crystal_WorkRow_InOut.Forenames = clientStoreRow.Forename
                    If clientStoreRow.IsSurnameNull Then Officer_Director_Person_type5.Surname = "" : Else Officer_Director_Person_type5.Surname = clientStoreRow.Surname : Crystal_WorkRow_InOut.Surname = clientStoreRow.Surname
                End If

                'Mandatory items
                If clientStoreRow.IsDateofBirthNull Then
                    ' A null birth date becomes Date.MinValue here, and the Crystal DOB is not
                    ' written.
                    Officer_Director_Person_type5.DOB = Date.MinValue
                Else
                    Officer_Director_Person_type5.DOB = clientStoreRow.DateofBirth : Crystal_WorkRow_InOut.DOB = clientStoreRow.DateofBirth
                End If


                '----
                If CBool(row_AllRoles_In("LLPMemberStat_DataChanged")) = True Then
                    ' Consent is added only when member status changed. It is looked up by
                    ' officerID, not by the client-store reference.
                    Officer_Director_Person_type5.Change.ConsentToAct = getConsentToAct(officerID)
                Else
                    ' Without a status change, both DesignatedInd and ConsentToAct are set to
                    ' Nothing, and any exception from those setters is ignored.
                    Try
                        Officer_Director_Person_type5.Change.DesignatedInd = Nothing
                        Officer_Director_Person_type5.Change.ConsentToAct = Nothing
                    Catch ex2 As Exception

                    End Try
                End If
                clientStoreRow = Nothing


                Officer_Director_type5.Item = Officer_Director_Person_type5

                ' The date of change is Today for the filing and the report, and the member object
                ' becomes the board change's Item.
                BoardChangeDetailsType1.DateOfChange = Today
                Crystal_WorkRow_InOut.DateOfChange = Today

                BoardChangeDetailsType1.Item = Officer_Director_type5
                eFileData_InOut = BoardChangeDetailsType1

            ' LLCH02 handles a corporate LLP member. It combines the CH02 name, address and EEA or
            ' non-EEA logic with the LLCH01 member-status and consent handling.
            Case "LLCH02"
                Dim Officer_Corp_type6 As New CompanySecretary_APP.CHFilerClasses.OfficerChangeDetailsTypeMember
                Dim Corporate_Officer_Person_Change_type6 As New CompanySecretary_APP.CHFilerClasses.CorporateMemberChangeType
                Dim Corporate_Officer_Change_type6 As New CompanySecretary_APP.CHFilerClasses.CorporateMemberChangeTypeChange
                Dim Corporate_CompanyIdentification_type6 As New CompanySecretary_APP.CHFilerClasses.CompanyIdentification
                Dim Corporate_CompanyIdentificationNonEEA_type6 As New CompanySecretary_APP.CHFilerClasses.CompanyIdentificationNonEEA

                Dim Corporate_Officer_ChangeSupportingInformation_type6 As New CompanySecretary_APP.CHFilerClasses.CorporateMemberChangeTypeChangeSupportingInformation
                Dim eea As Boolean = False

                '-EEA Options
                If Not Client_Store_Table.Item(0).IsEEANull Then
                    eea = Client_Store_Table.Item(0).EEA
                End If

                If CBool(row("Name_DataChanged")) = True Then '--------------------------------------------------------------Corporate Name
                    found = True
                    Corporate_Officer_Change_type6.CorporateName = Get_NewCorporate_Name_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut)
                End If

                ' As in CH02, a registered-office change files a company address from
                ' Get_CompanyAddress_Data.
                If CBool(row("RegOffice_DataChanged")) = True Then '--------------------------------------------------------------Address Changed
                    found = True
                    Res_Address_found = True

                    '---find Address
                    Dim Corporate_Address_type6 As New CompanySecretary_APP.CHFilerClasses.CompanyAddressType
                    Corporate_Address_type6 = Get_CompanyAddress_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut, officerID)
                    Corporate_Officer_Change_type6.Address = Corporate_Address_type6
                End If


                ' A member-status change sets DesignatedInd on the corporate change object.
                ' Consent is decided further down.
                If CBool(row("LLPMemberStat_DataChanged")) = True Then

                    found = True
                    Corporate_Officer_Change_type6.DesignatedInd = Get_DesignatedInd_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut, officerID)
                End If


                '-EEA Options - "<Item xsi:type="EEA">" OR "<Item xsi:type="NonEEA">"
                ''---------------------------------------------------------------EEA
                If eea = True Then
                    ' EEA identification depends only on PlaceOfReg and RegNo.
                    If CBool(row("PlaceOfReg_DataChanged") Or row("RegNo_DataChanged")) Then
                        found = True
                        Corporate_CompanyIdentification_type6.Item = Get_EEA_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut)
                        Corporate_Officer_Change_type6.CompanyIdentification = Corporate_CompanyIdentification_type6
                    End If
                End If
                ''---------NON-EEA----------------
                ''<Item xsi:type="NonEEA">
                ''<PlaceRegistered />
                ''<RegistrationNumber />
                ''<LegalForm />
                ''<GoverningLaw />
                If eea = False Then
                    Dim NonEEA_PlaceRegistered As String
                    Dim NonEEA_RegistrationNumber As String

                    ' The non-EEA handling matches CH02: a base object from the mandatory helper,
                    ' with place and number replaced only under their own flags.
                    If CBool(row("PlaceOfReg_DataChanged") Or
                              row("RegNo_DataChanged") Or
                              row("LegalForm_DataChanged") Or
                              row("GovLaw_DataChanged")) Then
                        Corporate_CompanyIdentificationNonEEA_type6 = Get_NonEEA_Mandatory_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut)
                        If CBool(row("LegalForm_DataChanged") Or row("GovLaw_DataChanged")) Then found = True
                        '------------------------------------------------------------------------------------------------------
                        If CBool(row("PlaceOfReg_DataChanged")) = True Then
                            found = True
                            NonEEA_PlaceRegistered = Get_NonEEA_PlaceOfReg_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut)
                            If String.IsNullOrEmpty(NonEEA_PlaceRegistered) = True Then
                                Corporate_CompanyIdentificationNonEEA_type6.PlaceRegistered = Nothing
                            Else
                                Corporate_CompanyIdentificationNonEEA_type6.PlaceRegistered = NonEEA_PlaceRegistered
                            End If
                        End If

                        If CBool(row("RegNo_DataChanged")) = True Then
                            found = True
                            NonEEA_RegistrationNumber = Get_NonEEA_RegNo_Data(ViewData_Fields_InOut, Client_Store_Table, Crystal_WorkRow_InOut)
                            If String.IsNullOrEmpty(NonEEA_RegistrationNumber) = True Then
                                Corporate_CompanyIdentificationNonEEA_type6.RegistrationNumber = Nothing
                            Else
                                Corporate_CompanyIdentificationNonEEA_type6.RegistrationNumber = NonEEA_RegistrationNumber
                            End If
                        End If

                        Corporate_CompanyIdentification_type6.Item = Corporate_CompanyIdentificationNonEEA_type6

                        Corporate_Officer_Change_type6.CompanyIdentification = Corporate_CompanyIdentification_type6
                    End If
                End If
                ''------------------------------------------Client Store
                Dim ClientStoreRow As ClientManager_DAL.ds_ClientManager.CLIENTSTORERow
                ClientStoreRow = Client_Store_Table.Item(0)

                If CBool(row_AllRoles_In.Item("Name_DataChanged")) = True Then
                    ' The corporate identity is the previous name (PrevName_Surname) when the name
                    ' changed, otherwise NAME. It is also copied to the Crystal Surname field.
                    If ClientStoreRow.IsPrevName_SurnameNull Then Corporate_Officer_Person_Change_type6.CorporateName = "" : Else Corporate_Officer_Person_Change_type6.CorporateName = ClientStoreRow.PrevName_Surname : Crystal_WorkRow_InOut.Surname = ClientStoreRow.PrevName_Surname
                Else
                    If ClientStoreRow.IsNAMENull Then Corporate_Officer_Person_Change_type6.CorporateName = "" : Else Corporate_Officer_Person_Change_type6.CorporateName = ClientStoreRow.NAME : Crystal_WorkRow_InOut.Surname = ClientStoreRow.NAME
                End If

                ' Consent follows the LLCH01 rule. It is set from getConsentToAct when member
                ' status changed; otherwise DesignatedInd and ConsentToAct are cleared and errors
                ' from the setters are ignored.
                If CBool(row_AllRoles_In("LLPMemberStat_DataChanged")) = True Then
                    Corporate_Officer_Change_type6.ConsentToAct = getConsentToAct(officerID)
                Else
                    Try
                        Corporate_Officer_Change_type6.DesignatedInd = Nothing
                        Corporate_Officer_Change_type6.ConsentToAct = Nothing
                    Catch ex2 As Exception

                    End Try
                End If


                'Add in changes - Primary & Extra changes  ===================IMPORTANT===========================

                Corporate_Officer_Person_Change_type6.Change = Corporate_Officer_Change_type6
                '------------------------------------------------------------------------------------------
                Officer_Corp_type6.Item = Corporate_Officer_Person_Change_type6

                ' The date is Today, and the corporate member is wrapped into the board change
                ' before it replaces eFileData.
                BoardChangeDetailsType1.DateOfChange = Today
                Crystal_WorkRow_InOut.DateOfChange = Today

                BoardChangeDetailsType1.Item = Officer_Corp_type6
                '-------------------------------------------------------------------------
                eFileData_InOut = BoardChangeDetailsType1
                ClientStoreRow = Nothing

            ' Unknown form codes leave found False and eFileData unchanged. The header entries
            ' already written to the view dictionary and the Crystal row stay as they are.
            Case Else

        End Select

        ' This clears only the local alias. The caller's DataRow is not affected.
        row = Nothing

        '----------Outstanding CHanges


        Return found
    End Function

#End Region

End Class
