' Collects officer and company change details from client-manager tables and writes each value to
' three places: a display dictionary keyed by label, a report work row, and filing objects from
' CHFilerClasses. Each reader loads either the officer record by key or the first client store
' row, and uses an empty string or General.UI.DBMinDate when a column is null. The dictionary and
' work row are passed ByRef to every reader. Dictionary.Add throws on a repeated key, so most
' readers can run once per dictionary, while the registration readers skip keys already present.
' Get_CountryOfRes_Data depends on call order, and the Process methods write change strings back
' to officer records once forms are filed or kept unfiled.
Imports CompanySecretary_APP.ExtensionMethods
Imports ClientManager_DAL
Imports ClientManager_BLL
Imports CompanySecretary_APP.General
Partial Public Class General_ChangesFactory


#Region "Read from database"


  ''' <summary>
  ''' Builds the service address for the officer given by OfficerKey_In, choosing the source from
  ''' the record's OfficerAddressType. REG marks the address as the registered office, RES copies
  ''' the person's contact address, and OTH copies the first company address row. The address goes
  ''' into the dictionary under "New Service Address", into the work row's SA_ fields and
  ''' CountryOfRes, and into the returned filing object. The method returns Nothing when the
  ''' officer, contact or company address row is missing, and anything written before that point
  ''' stays written.
  ''' </summary>
  Private Function Get_ServiceAddress_Data(ByRef ViewData_Fields_InOut As System.Collections.Generic.Dictionary(Of String, Object), _
                                            ByRef tbl_ThisPerson As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, _
                                           ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow, _
                                           ByVal OfficerKey_In As Integer, ByVal ResidentialAddressChanged_In As Boolean, _
                                           Optional ByRef oServiceAddressType_InOut As CHFilerClasses.ServiceAddressType = Nothing) As CHFilerClasses.PersonChangeDetailsServiceAddress

    ' Address parts start empty so null columns join as blanks. For example, with only Add1 and a
    ' postcode, the display text is Add1, four spaces, the postcode, a space and the country text.
    Dim sItemAdd1 As String = ""
    Dim sItemAdd2 As String = ""
    Dim sItemAdd3 As String = ""
    Dim sItemAdd4 As String = ""
    Dim sItemPostCode As String = ""
    Dim sOutCode As String = ""

    ' oServiceAddress is the return value. oServiceAddressType holds the same choice and is handed
    ' back only through oServiceAddressType_InOut. oCompanyAddressType is filled by the RES and
    ' OTH branches.
    Dim oServiceAddress As New CHFilerClasses.PersonChangeDetailsServiceAddress
    Dim oServiceAddressType As New CHFilerClasses.ServiceAddressType
    Dim oCompanyAddressType As New CHFilerClasses.CompanyAddressType

    Dim tbl_CVOfficers_Officer As New ds_ClientManager.CVOfficersDataTable
    Dim bll_CVOfficers_Officer As New CVOfficersBLL
    Dim tbl_ServAdd As ds_ClientManager.ContactDataTable
    Dim bll_ServAdd As ContactBLL
    Dim Key_ClientNo As Integer
    Dim tbl_RegOffice As ds_ClientManager.CVCompanyAddressesDataTable
    Dim bll_RegOffice As CVCompanyAddressesBLL
    Dim Key_CompanyID As Integer

    ' A read failure is rethrown as a general exception that carries only the key; the original
    ' exception is not attached.
    Try
      tbl_CVOfficers_Officer = bll_CVOfficers_Officer.GetBy_CVOfficerID(OfficerKey_In)
    Catch ex As Exception
      Throw New Exception("Can't Read contact table for Key:" + OfficerKey_In.ToString)
    End Try

    ' Without an officer row there is no address type to choose from, so nothing has been written
    ' when Nothing is returned.
    If tbl_CVOfficers_Officer.Rows.Count < 1 Then
      Return Nothing
    End If


    tbl_ServAdd = New ds_ClientManager.ContactDataTable
    bll_ServAdd = New ContactBLL

    ' Expects tbl_ThisPerson to hold at least one row, because an empty table throws on this
    ' index. Refno is the key for the contact lookups below.
    Key_ClientNo = tbl_ThisPerson(0).Refno
    tbl_RegOffice = New ds_ClientManager.CVCompanyAddressesDataTable
    bll_RegOffice = New CVCompanyAddressesBLL

    ' The OTH branch reads company addresses using the same key value that was used for the
    ' officer lookup.
    Key_CompanyID = OfficerKey_In


    ' A type other than these three matches no branch. The returned object then has no Item and
    ' the dictionary gets no service address, but the residential indicator below is still set.
    Select Case tbl_CVOfficers_Officer(0).OfficerAddressType
      Case "REG"
        ' Get from REG office for this company
        'Find direct officer of this person and company in CVofficers
        ' Get role key and type
        ' If type is REG, next add 1 should be registered office, 
        '    And all details blank in remaining address boxes
        ' if type is OTH, 
        '       use supplied address details. Split these and park in correct box.
        ' IF type IS RES
        '       get details as for the individual)

        ViewData_Fields_InOut.Add("New Service Address", CustomerGlobal.RegOfficeText)
        ' REG writes only the placeholder text into the first service address line, and the other
        ' SA_ fields of the work row keep their earlier values.
        Crystal_WorkRow_InOut.SA_Add1 = CustomerGlobal.RegOfficeText

        ' Both filing objects carry the same-as-registered-office flag instead of address lines.
        oServiceAddress.Item = CHFilerClasses.ServiceAddressTypeSameAsRegisteredOffice.[true]
        oServiceAddressType.Item = CHFilerClasses.ServiceAddressTypeSameAsRegisteredOffice.[true]


        ' The contact row is read here only to fill CountryOfRes. If it is missing, Nothing is
        ' returned even though the REG entries above were already written.
        Try
          tbl_ServAdd = bll_ServAdd.GetBy_ClientNo(Key_ClientNo)
        Catch ex_SA As Exception
          Throw New Exception("Can't Read contact table for Key:" + Key_ClientNo.ToString)
        End Try

        If tbl_ServAdd.Rows.Count < 1 Then
          Return Nothing
        End If

        'Next To Check Officer's Contact , got it

        If tbl_CVOfficers_Officer(0).IsOfficerAddressTypeNull Then
          Throw New Exception("Officer Address Type is NULL for Key:" + Key_ClientNo.ToString)
        End If

        If Not tbl_ServAdd(0).Is_1CountryNull Then
          sOutCode = tbl_ServAdd(0)._1Country
        End If
        ' A null country leaves sOutCode empty, and that empty code is passed to get_CountryText.
        Crystal_WorkRow_InOut.CountryOfRes = General.Helpers.get_CountryText(sOutCode)



      Case "RES"
        ' Get from Individual details (a person can be a company rep and main contact)


        Try
          tbl_ServAdd = bll_ServAdd.GetBy_ClientNo(Key_ClientNo)
        Catch ex_SA As Exception
          Throw New Exception("Can't Read contact table for Key:" + Key_ClientNo.ToString)
        End Try

        If tbl_ServAdd.Rows.Count < 1 Then
          Return Nothing
        End If

        'Next To Check Officer's Contact , got it

        If tbl_CVOfficers_Officer(0).IsOfficerAddressTypeNull Then
          Throw New Exception("Officer Address Type is NULL for Key:" + Key_ClientNo.ToString)
        End If

        ' RES maps the contact's item1 lines in order: Address1 becomes the premise, Address2 the
        ' street, Address3 the post town and Address4 the county.
        With tbl_ServAdd(0)

          If Not .Isitem1Address1Null Then
            sItemAdd1 = .item1Address1
          End If
          If Not .Isitem1Address2Null Then
            sItemAdd2 = .item1Address2
          End If
          If Not .Isitem1Address3Null Then
            sItemAdd3 = .item1Address3
          End If
          If Not .Isitem1Address4Null Then
            sItemAdd4 = .item1Address4
          End If
          If Not .Isitem1PostcodeNull Then
            sItemPostCode = .item1Postcode
          End If
          If Not .Is_1CountryNull Then
            sOutCode = ._1Country
          End If
          ' Add throws if "New Service Address" already exists, so this method can only run once
          ' per dictionary.
          ViewData_Fields_InOut.Add("New Service Address", sItemAdd1 + " " + _
                                                              sItemAdd2 + " " + _
                                                              sItemAdd3 + " " + _
                                                              sItemAdd4 + " " + _
                                                              sItemPostCode + " " + _
                                                              General.Helpers.get_CountryText(sOutCode))
          With Crystal_WorkRow_InOut
            .SA_Add1 = sItemAdd1
            .SA_Street = sItemAdd2
            .SA_PostTown = sItemAdd3
            .SA_County = sItemAdd4
            .SA_PostCode = sItemPostCode
            ' The same country text serves as the service address country and as country of
            ' residence, and Get_CountryOfRes_Data later keeps this value over its own.
            .SA_Country = General.Helpers.get_CountryText(sOutCode)
            .CountryOfRes = General.Helpers.get_CountryText(sOutCode)
          End With


          With oCompanyAddressType
            .Premise = sItemAdd1
            .Street = sItemAdd2
            .PostTown = sItemAdd3
            .County = sItemAdd4
            .Postcode = sItemPostCode
            ' Countries list

            If String.IsNullOrEmpty(sOutCode) Then
              .Item = ""
            Else
              Dim sCountryCode As String = sOutCode
              ' Hyphens are removed before parsing, so a code written as "A-B" is tried as the
              ' member name "AB".
              sCountryCode = sCountryCode.Replace("-", "")

              Try
                ' Enum.Parse, called without ignoreCase, matches the code to an
                ' AddressBaseTypeCountry member by exact name. That member's numeric value is then
                ' used as a position in the GetValues array, and the member found there becomes
                ' Item. Any exception here, such as an unknown name or a position outside the
                ' array, switches to the fallback.
                Dim iEnumCountValue As Integer = DirectCast([Enum].Parse(GetType(CHFilerClasses.AddressBaseTypeCountry), sCountryCode), CHFilerClasses.AddressBaseTypeCountry)
                Dim currentEnumCountryValue = DirectCast([Enum].GetValues(GetType(CHFilerClasses.AddressBaseTypeCountry)).GetValue(iEnumCountValue), CHFilerClasses.AddressBaseTypeCountry)
                .Item = currentEnumCountryValue

              Catch ex As Exception

                Try
                  ' The fallback stores the country's display text in Item. Only a failure of this
                  ' lookup itself surfaces, as "Invalid country code" with the cause attached.
                  .Item = General.Helpers.get_CountryText(sOutCode)
                Catch ex2 As Exception
                  Throw New Exception("Invalid country code.", ex2)
                End Try
              End Try


            End If

          End With

          oServiceAddress.Item = oCompanyAddressType
          oServiceAddressType.Item = oCompanyAddressType


        End With

      ' OTH maps Address1, Address2, PostTown, County, Postcode and Country from the first company
      ' address row into the same slots that RES uses.
      Case "OTH"
        ' Other address is NOT IN SHORT FORM


        Try
          tbl_RegOffice = bll_RegOffice.GetBy_CompanyID(Key_CompanyID)
        Catch ex_SA As Exception
          Throw New Exception("Can't Read Company Addresses table for Key:" + Key_CompanyID.ToString)
        End Try

        ' A missing company address row returns Nothing before this branch writes anything.
        If tbl_RegOffice.Rows.Count < 1 Then
          Return Nothing
        End If

        With tbl_RegOffice(0)

          If Not .IsAddress1Null Then
            sItemAdd1 = .Address1
          End If
          If Not .IsAddress2Null Then
            sItemAdd2 = .Address2
          End If
          If Not .IsPostTownNull Then
            sItemAdd3 = .PostTown
          End If
          If Not .IsCountyNull Then
            sItemAdd4 = .County
          End If
          If Not .IsPostcodeNull Then
            sItemPostCode = .Postcode
          End If
          If Not .IsCountryNull Then
            sOutCode = .Country
          End If
          ViewData_Fields_InOut.Add("New Service Address", sItemAdd1 + " " + _
                                                              sItemAdd2 + " " + _
                                                              sItemAdd3 + " " + _
                                                              sItemAdd4 + " " + _
                                                              sItemPostCode + " " + _
                                                              General.Helpers.get_CountryText(sOutCode))
          With Crystal_WorkRow_InOut
            .SA_Add1 = sItemAdd1
            .SA_Street = sItemAdd2
            .SA_PostTown = sItemAdd3
            .SA_County = sItemAdd4
            .SA_PostCode = sItemPostCode
            .SA_Country = General.Helpers.get_CountryText(sOutCode)
            .CountryOfRes = General.Helpers.get_CountryText(sOutCode)
          End With


          With oCompanyAddressType
            .Premise = sItemAdd1
            .Street = sItemAdd2
            .PostTown = sItemAdd3
            .County = sItemAdd4
            .Postcode = sItemPostCode
            ' Countries list
            If String.IsNullOrEmpty(sOutCode) Then
              .Item = ""
            Else
              ' Country conversion repeats the RES branch: strip the hyphens, try the enum member,
              ' then fall back to display text.
              Dim sCountryCode As String = sOutCode
              sCountryCode = sCountryCode.Replace("-", "")

              Try
                Dim iEnumCountValue As Integer = DirectCast([Enum].Parse(GetType(CHFilerClasses.AddressBaseTypeCountry), sCountryCode), CHFilerClasses.AddressBaseTypeCountry)
                Dim currentEnumCountryValue = DirectCast([Enum].GetValues(GetType(CHFilerClasses.AddressBaseTypeCountry)).GetValue(iEnumCountValue), CHFilerClasses.AddressBaseTypeCountry)
                .Item = currentEnumCountryValue

              Catch ex As Exception

                Try
                  .Item = General.Helpers.get_CountryText(sOutCode)
                Catch ex2 As Exception
                  Throw New Exception("Invalid country code.", ex2)
                End Try
              End Try
            End If

          End With

          oServiceAddress.Item = oCompanyAddressType
          oServiceAddressType.Item = oCompanyAddressType

        End With

    End Select


    ' For every branch, the residential-unchanged indicator goes on the filing object only when
    ' the residential address did not change. Its Specified flag has to be set alongside it or
    ' XmlSerializer omits the value. The work row records the outcome either way.
    If Not ResidentialAddressChanged_In Then
      oServiceAddress.ResidentialAddressUnchangedInd = CHFilerClasses.PersonChangeDetailsServiceAddressResidentialAddressUnchangedInd.[true]
      oServiceAddress.ResidentialAddressUnchangedIndSpecified = True
      Crystal_WorkRow_InOut.ConfirmNoResAddressChange = True
    Else
      Crystal_WorkRow_InOut.ConfirmNoResAddressChange = False
    End If

    ' The optional ByRef argument is overwritten only when the caller passed an object, so a
    ' caller that omits it, or passes Nothing, gets nothing back.
    If Not oServiceAddressType_InOut Is Nothing Then
      oServiceAddressType_InOut = oServiceAddressType
    End If

    Return oServiceAddress
  End Function


  ''' <summary>
  ''' Reads Occupation from the officer record, using an empty string when it is null. If there is
  ''' no officer row, it returns "" and writes nothing. Otherwise it adds "New Occupation" to the
  ''' dictionary and sets it on the work row. tbl_ThisPerson is accepted but not read.
  ''' </summary>
  Private Function Get_Occupation_Data(ByRef ViewData_Fields_InOut As System.Collections.Generic.Dictionary(Of String, Object), _
                                       ByRef tbl_ThisPerson As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, _
                                      ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow, _
                                      ByVal OfficerKey_In As Integer) As String

    Dim sOccupation As String = ""
    Dim tbl_CVOfficers_Officer As New ds_ClientManager.CVOfficersDataTable
    Dim bll_CVOfficers_Officer As New CVOfficersBLL

    Try
      tbl_CVOfficers_Officer = bll_CVOfficers_Officer.GetBy_CVOfficerID(OfficerKey_In)
    Catch ex As Exception
      Throw New Exception("Can't Read contact table for Key:" + OfficerKey_In.ToString)
    End Try

    If tbl_CVOfficers_Officer.Rows.Count < 1 Then
      Return ""
    End If


    With tbl_CVOfficers_Officer(0)
      If Not .IsOccupationNull Then
        sOccupation = .Occupation
      End If
      ViewData_Fields_InOut.Add("New Occupation", sOccupation)
      Crystal_WorkRow_InOut.Occupation = sOccupation

    End With

    Return sOccupation

  End Function

  ''' <summary>
  ''' Reports whether the officer is an LLP designated member. The dictionary and the work row
  ''' receive a Boolean, while the caller receives the string "true" or "false". A missing officer
  ''' row returns "" and writes nothing.
  ''' </summary>
  Private Function Get_DesignatedInd_Data(ByRef ViewData_Fields_InOut As System.Collections.Generic.Dictionary(Of String, Object), _
                                          ByRef tbl_ThisPerson As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, _
                                          ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow, _
                                          ByVal OfficerKey_In As Integer) As String

    ' The value stays "false" unless LLP_DesignatedMember is non-null and True.
    Dim sDesignated As String = "false"

    Dim tbl_CVOfficers_Officer As New ds_ClientManager.CVOfficersDataTable
    Dim bll_CVOfficers_Officer As New CVOfficersBLL

    Try
      tbl_CVOfficers_Officer = bll_CVOfficers_Officer.GetBy_CVOfficerID(OfficerKey_In)
    Catch ex As Exception
      Throw New Exception("Can't Read contact table for Key:" + OfficerKey_In.ToString)
    End Try

    If tbl_CVOfficers_Officer.Rows.Count < 1 Then
      Return ""
    End If


    With tbl_CVOfficers_Officer(0)
      If Not .IsLLP_DesignatedMemberNull AndAlso .LLP_DesignatedMember = True Then
        sDesignated = "true"
      End If
      ViewData_Fields_InOut.Add("LLP Designated Member", sDesignated = "true")
      Crystal_WorkRow_InOut.LLP_DesignatedMemberInd = (sDesignated = "true")

    End With

    Return sDesignated

  End Function

  ''' <summary>
  ''' Reads the first client store row instead of the officer record, so it needs no officer key. An
  ''' empty table throws on the index, and a null nationality is shown and stored as an empty
  ''' string.
  ''' </summary>
  Private Function Get_Nationality_Data(ByRef ViewData_Fields_InOut As System.Collections.Generic.Dictionary(Of String, Object), _
                                        ByRef tbl_ThisPerson As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, _
                                        ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow) As String

    Dim sNationality As String = ""
    With tbl_ThisPerson(0)
      If Not .IsNationalityNull Then
        sNationality = .Nationality
      End If
      ViewData_Fields_InOut.Add("New Nationality", sNationality)
      Crystal_WorkRow_InOut.Nationality = sNationality

    End With


    Return sNationality
  End Function

  ''' <summary>
  ''' Takes the contact's country, converted to display text. If the work row already holds
  ''' CountryOfRes, for instance from Get_ServiceAddress_Data, that value replaces it. For example,
  ''' if the contact maps to X but the work row already holds Y, then Y is shown, stored and
  ''' returned. A missing contact row returns Nothing before anything is written.
  ''' </summary>
  Private Function Get_CountryOfRes_Data(ByRef ViewData_Fields_InOut As System.Collections.Generic.Dictionary(Of String, Object), _
                                         ByRef tbl_ThisPerson As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, _
                                         ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow) As String

    Dim sCountry As String = ""

    Dim tbl_ServAdd As ds_ClientManager.ContactDataTable
    Dim bll_ServAdd As ContactBLL
    Dim Key_ClientNo As Integer

    tbl_ServAdd = New ds_ClientManager.ContactDataTable
    bll_ServAdd = New ContactBLL

    Key_ClientNo = tbl_ThisPerson(0).Refno


    Try
      tbl_ServAdd = bll_ServAdd.GetBy_ClientNo(Key_ClientNo)
    Catch ex_SA As Exception
      Throw New Exception("Can't Read contact table for Key:" + Key_ClientNo.ToString)
    End Try

    If tbl_ServAdd.Rows.Count < 1 Then
      Return Nothing
    End If

    'Next To Check Officer's Contact , got it


    With tbl_ServAdd(0)


      If Not .Is_1CountryNull Then
        sCountry = ._1Country
        sCountry = General.Helpers.get_CountryText(sCountry)
      End If
    End With

    With Crystal_WorkRow_InOut
      ' The work row value wins over the contact value, so calling this after
      ' Get_ServiceAddress_Data keeps the service address country.
      If Not .IsCountryOfResNull() Then
        sCountry = .CountryOfRes
      End If
      ViewData_Fields_InOut.Add("New Country Of Residence", sCountry)
      Crystal_WorkRow_InOut.CountryOfRes = sCountry
    End With

    Return sCountry

  End Function

  ''' <summary>
  ''' Public lookup of a client's contact country as display text, keyed by a Long reference. It
  ''' writes to no shared state. It returns an empty string, not Nothing, when the table is Nothing
  ''' or has no rows, and also when the country column is null.
  ''' </summary>
  Public Function getCountryResData(ByVal refno As Long) As String
    Dim tbl_ServAdd As ds_ClientManager.ContactDataTable
    Dim bll_ServAdd As ContactBLL = New ContactBLL()
    Dim sCountry As String = ""

    Try
      tbl_ServAdd = bll_ServAdd.GetBy_ClientNo(refno)
    Catch ex_SA As Exception
      Throw New Exception("Can't Read contact table for Key:" + refno.ToString)
    End Try

    If tbl_ServAdd Is Nothing OrElse tbl_ServAdd.Rows.Count < 1 Then
      Return sCountry
    End If

    Dim drContactRow As ds_ClientManager.ContactRow
    drContactRow = tbl_ServAdd(0)
    If Not drContactRow.Is_1CountryNull Then
      sCountry = drContactRow._1Country
      sCountry = General.Helpers.get_CountryText(sCountry)
    End If

    Return sCountry
  End Function

  ''' <summary>
  ''' Copies the place of registration and registration number from the first client store row. Each
  ''' field is written only if its dictionary key is not already present. When a key exists, that
  ''' field is left untouched on both the work row and the returned object, so a second call with
  ''' the same dictionary returns an object with neither field set.
  ''' </summary>
  Private Function Get_EEA_Data(ByRef ViewData_Fields_InOut As System.Collections.Generic.Dictionary(Of String, Object), _
                                ByRef tbl_ThisPerson As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, _
                                ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow) As CHFilerClasses.CompanyIdentificationEEA

    Dim sPlaceOfReg As String = ""
    Dim sRegistrationNumber As String = ""

    Dim ItemObject As New CHFilerClasses.CompanyIdentificationEEA

    'Get from CLIENT STORE for the company record
    With tbl_ThisPerson(0)

      If Not .IsPlaceOfRegNull Then
        sPlaceOfReg = .PlaceOfReg
      End If
      If Not .IsRegisteredNoNull Then
        sRegistrationNumber = .RegisteredNo
      End If
    End With

    'Now add if not already added
    Dim vErrorCheck As New Object
    ' TryGetValue guards the following Add, which would throw on a duplicate key. vErrorCheck only
    ' receives the existing value and is not read.
    If ViewData_Fields_InOut.TryGetValue("New Place Of Registration", vErrorCheck) = False Then
      ViewData_Fields_InOut.Add("New Place Of Registration", sPlaceOfReg)
      Crystal_WorkRow_InOut.EEA_WhereReg = sPlaceOfReg
      ItemObject.PlaceRegistered = sPlaceOfReg
    End If
    If ViewData_Fields_InOut.TryGetValue("New Registration Number", vErrorCheck) = False Then
      ViewData_Fields_InOut.Add("New Registration Number", sRegistrationNumber)
      Crystal_WorkRow_InOut.EEA_NewRegNo = sRegistrationNumber
      ItemObject.RegistrationNumber = sRegistrationNumber
    End If

    Return ItemObject
  End Function

  ''' <summary>
  ''' Same pattern as Get_EEA_Data, applied to the non-EEA place of registration. The value read is
  ''' returned even when the key already existed and nothing was written.
  ''' </summary>
  Private Function Get_NonEEA_PlaceOfReg_Data(ByRef ViewData_Fields_InOut As System.Collections.Generic.Dictionary(Of String, Object), _
                                              ByRef tbl_ThisPerson As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, _
                                              ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow) As String
    'Get from CLIENT STORE for the company record
    Dim sPlaceOfReg As String = ""
    With tbl_ThisPerson(0)
      If Not .IsPlaceOfRegNull Then
        sPlaceOfReg = .PlaceOfReg
      End If
    End With


    'Now add if not already added
    Dim vErrorCheck As New Object
    If ViewData_Fields_InOut.TryGetValue("New Non EEA Place Of Registration", vErrorCheck) = False Then
      ViewData_Fields_InOut.Add("New Non EEA Place Of Registration", sPlaceOfReg)
      Crystal_WorkRow_InOut.NON_EEA_WhereReg = sPlaceOfReg
    End If

    Return sPlaceOfReg

  End Function

  ''' <summary>
  ''' Same pattern applied to the non-EEA registration number. RegisteredNo is read from the same
  ''' column that Get_EEA_Data uses.
  ''' </summary>
  Private Function Get_NonEEA_RegNo_Data(ByRef ViewData_Fields_InOut As System.Collections.Generic.Dictionary(Of String, Object), _
                                              ByRef tbl_ThisPerson As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, _
                                              ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow) As String

    'Get from CLIENT STORE for the company record
    Dim sRegNo As String = ""
    With tbl_ThisPerson(0)
      If Not .IsRegisteredNoNull Then
        sRegNo = .RegisteredNo
      End If
    End With



    'Now add if not already added
    Dim vErrorCheck As New Object
    If ViewData_Fields_InOut.TryGetValue("New Non EEA Registration Number", vErrorCheck) = False Then
      ViewData_Fields_InOut.Add("New Non EEA Registration Number", sRegNo)
      Crystal_WorkRow_InOut.NON_EEA_NewRegNo = sRegNo
    End If

    Return sRegNo

  End Function

  ''' <summary>
  ''' Reads the governing law and legal form from the first client store row. Each value is set on
  ''' the dictionary, the work row and the returned object only when its key was newly added.
  ''' </summary>
  Private Function Get_NonEEA_Mandatory_Data(ByRef ViewData_Fields_InOut As System.Collections.Generic.Dictionary(Of String, Object), _
                                             ByRef tbl_ThisPerson As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, _
                                             ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow) As CHFilerClasses.CompanyIdentificationNonEEA

    Dim sGovLaw As String = ""
    Dim sLegalForm As String = ""

    Dim ItemObject As New CHFilerClasses.CompanyIdentificationNonEEA

    With tbl_ThisPerson(0)

      If Not .IsGovLawNull Then
        sGovLaw = .GovLaw
      End If
      If Not .IsLegalFormNull Then
        sLegalForm = .LegalForm
      End If
    End With

    'Now add if not already added
    Dim vErrorCheck As New Object
    If ViewData_Fields_InOut.TryGetValue("New Governing Law", vErrorCheck) = False Then
      ViewData_Fields_InOut.Add("New Governing Law", sGovLaw)
      Crystal_WorkRow_InOut.NON_EEA_GovLaw = sGovLaw
      ItemObject.LawGoverned = sGovLaw
    End If

    If ViewData_Fields_InOut.TryGetValue("New Legal Form", vErrorCheck) = False Then
      ViewData_Fields_InOut.Add("New Legal Form", sLegalForm)
      Crystal_WorkRow_InOut.NON_EEA_LegalForm = sLegalForm
      ItemObject.LegalForm = sLegalForm
    End If

    Return ItemObject
  End Function


  ''' <summary>
  ''' Takes DateAppointed from the officer record, falling back to General.UI.DBMinDate when the
  ''' column is null or no row exists. Only a missing row skips the writes. The dictionary shows the
  ''' date as a short date string, which follows the current culture.
  ''' </summary>
  Private Function Get_DateAppointed_Data(ByRef ViewData_Fields_InOut As System.Collections.Generic.Dictionary(Of String, Object), _
                                          ByRef tbl_ThisPerson As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, _
                                          ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow, _
                                          ByVal OfficerKey_In As Integer) As System.DateTime

    ' Company changes -  Take this from tblCVOFFICERS

    Dim dtDate As Date = General.UI.DBMinDate

    Dim tbl_CVOfficers_Officer As New ds_ClientManager.CVOfficersDataTable
    Dim bll_CVOfficers_Officer As New CVOfficersBLL

    Try
      tbl_CVOfficers_Officer = bll_CVOfficers_Officer.GetBy_CVOfficerID(OfficerKey_In)
    Catch ex As Exception
      Throw New Exception("Can't Read contact table for Key:" + OfficerKey_In.ToString)
    End Try

    If tbl_CVOfficers_Officer.Rows.Count < 1 Then
      Return dtDate
    End If


    With tbl_CVOfficers_Officer(0)
      If Not .IsDateAppointedNull Then
        dtDate = .DateAppointed
      End If
      ViewData_Fields_InOut.Add("Date Appointed", dtDate.ToShortDateString)
      ' This method and Get_DateResigned_Data both write DateOfChange under different dictionary
      ' keys, so when both run, the later call's date stays on the work row.
      Crystal_WorkRow_InOut.DateOfChange = dtDate

    End With

    Return dtDate

  End Function

  ''' <summary>
  ''' Mirrors Get_DateAppointed_Data for DateResigned, shown under the key "Date Appointment
  ''' Terminated".
  ''' </summary>
  Private Function Get_DateResigned_Data(ByRef ViewData_Fields_InOut As System.Collections.Generic.Dictionary(Of String, Object), _
                                         ByRef tbl_ThisPerson As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, _
                                         ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow, _
                                         ByVal OfficerKey_In As Integer) As System.DateTime
    ' Company changes -  Take this from tblCVOFFICERS

    Dim dtDate As Date = General.UI.DBMinDate

    Dim tbl_CVOfficers_Officer As New ds_ClientManager.CVOfficersDataTable
    Dim bll_CVOfficers_Officer As New CVOfficersBLL

    Try
      tbl_CVOfficers_Officer = bll_CVOfficers_Officer.GetBy_CVOfficerID(OfficerKey_In)
    Catch ex As Exception
      Throw New Exception("Can't Read contact table for Key:" + OfficerKey_In.ToString)
    End Try

    If tbl_CVOfficers_Officer.Rows.Count < 1 Then
      Return dtDate
    End If


    With tbl_CVOfficers_Officer(0)
      If Not .IsDateResignedNull Then
        dtDate = .DateResigned
      End If
      ViewData_Fields_InOut.Add("Date Appointment Terminated", dtDate.ToShortDateString)
      Crystal_WorkRow_InOut.DateOfChange = dtDate

    End With

    Return dtDate

  End Function


#End Region


#Region "Process Forms"

  ''' <summary>
  ''' Goes through every role row and, for those the FormActions list marks as sent to CH, stores
  ''' the row's change string on the officer record. It returns True if at least one marked row was
  ''' updated, and False if no row was marked.
  ''' </summary>
  Private Function Process_FiledForms(ByVal FormActions_In As System.Collections.Generic.List(Of General.FormAction), _
                                      ByVal tbl_AllRoles_In As System.Data.DataTable) As Boolean
    ' Return variable 
    Dim bReturn As Boolean = False

    ' add form to aoa disk and add action lines linking client to the form
    For i_rows As Integer = 0 To tbl_AllRoles_In.Rows.Count - 1

      'Check if this form is marked in session for sending to CH
      If General.Helpers.Get_CH01_FormsMarkedAsSentToCH(FormActions_In, tbl_AllRoles_In(i_rows)("CVOfficerId").ToString) Then

        'Register that we actually have added one to the disk(s) in use

        bReturn = True

        'update the relavent CVOfficers table record to show changes are filed
        Dim officerId As Integer = tbl_AllRoles_In(i_rows)("CVOfficerId")
        ' The CVOfficerId value is converted implicitly to Integer, so a DBNull there throws. The
        ' change string from Get_ColumnChangesForSelectedItem is stored with that officer id.
        Dim ChangesChar As String = Get_ColumnChangesForSelectedItem(tbl_AllRoles_In(i_rows))

        Dim bll_CVOfficer_Update As New ClientManager_BLL.CVOfficersBLL

        Try
          ' A result of -10 shows a message box and returns False at once, leaving earlier rows
          ' updated and later rows unvisited.
          If bll_CVOfficer_Update.bo_Update_OfficerChanges(officerId, ChangesChar) = -10 Then
            MsgBox("Error - Could not update officer's Unfiled changes flag for this form")
            Return False
          End If
        Catch ex As Exception
          Throw ex
        End Try

      End If
    Next

    Return bReturn
  End Function

  ''' <summary>
  ''' Updates every role row through the no-file update with the session change list, without
  ''' checking FormActions. It returns True when the table has any row and False when it is empty.
  ''' An exception stops the loop partway and propagates.
  ''' </summary>
  Private Function Process_UnFiledForms(ByVal FormActions_In As System.Collections.Generic.List(Of General.FormAction), _
                                        ByVal tbl_AllRoles_In As System.Data.DataTable, _
                                        ByVal SessChngs As List(Of String)) As Boolean

    Dim bReturn As Boolean = False

    For i_rows As Integer = 0 To tbl_AllRoles_In.Rows.Count - 1

      'Register that we actually have edited one on the disk(s)

      bReturn = True

      'update the relavent CVOfficers table record to show changes are filed
      Dim officerId As Integer = tbl_AllRoles_In(i_rows)("CVOfficerId")
      ' Each row's change string is built the same way as in Process_FiledForms, so both paths
      ' store it in the same format.
      Dim ChangesChar As String = Get_ColumnChangesForSelectedItem(tbl_AllRoles_In(i_rows))

      Dim bll_CVOfficer_Update As New ClientManager_BLL.CVOfficersBLL

      Try
        bll_CVOfficer_Update.bo_Update_OfficerChanges_NoFile(officerId, ChangesChar, SessChngs)

      Catch ex As Exception
        Throw ex
      End Try

    Next

    Return bReturn

  End Function

  ''' <summary>
  ''' For each action with a positive FormKey, runs the no-file update keyed by form, which returns
  ''' an officer id. Actions with a FormKey of zero or less are skipped. The result is True when at
  ''' least one update returned a positive id. An exception ends the loop and propagates.
  ''' </summary>
  Private Function Process_UnFiledForms(ByVal FormActions_In As System.Collections.Generic.List(Of General.FormAction), _
                                                         ByVal SessChngs As List(Of String)) As Boolean

    Dim bReturn As Boolean = False
    ' A single BLL instance serves every form action in the loop.
    Dim bll_CVOfficer_Update As New ClientManager_BLL.CVOfficersBLL

    For Each formInfo As General.FormAction In FormActions_In

      Dim formId As Long
      Dim OfficerId As Integer

      Try
        formId = formInfo.FormKey
        OfficerId = 0

        If formId > 0 Then
          OfficerId = bll_CVOfficer_Update.bo_Update_OfficerChanges_NoFile(formId, SessChngs)
        End If

        ' A zero or negative id from the update leaves the result as it was, so one earlier
        ' success is enough to return True.
        If OfficerId > 0 Then bReturn = True

      Catch ex As Exception
        bReturn = False
        Throw ex
      End Try

    Next

    Return bReturn

  End Function


#End Region


End Class
