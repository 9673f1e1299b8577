' Reads one person's client-store row, officer row and contact row, and copies name,
' authentication and address values into three places: a view dictionary of labelled strings, a
' Crystal report work row, and a CHFiler typed value that is returned. The Get_ methods all read
' the first row of the client-store table, turn null columns into empty strings, and add one or
' more keys to the dictionary. Dictionary.Add throws on a key that is already present, so
' Get_Name_Data and Get_PreviousName_Data cannot both run against the same dictionary, because
' both add "Previous Name". The two address methods look up the officer by key and the contact by
' the client's Refno, and return Nothing when either lookup finds no rows. Country codes are first
' matched against the AddressBaseTypeCountry enum and otherwise fall back to the country text
' helper.
Imports CompanySecretary_APP.CHFilerClasses

Partial Public Class General_ChangesFactory

    ''' <summary>
    ''' Fills the three attribute objects in place from the Auth1..Auth3 text and value columns of
    ''' the row, which must contain all six columns. Each attribute's kind comes from
    ''' Translate_AuthAttribute, and a null text column defaults to BIRTOWN.
    ''' </summary>
    Private Sub GetAuthenticationDetails(ByRef Attr1_In As CompanySecretary_APP.CHFilerClasses.PersonalAttributeType, _
    ByRef Attr2_In As CompanySecretary_APP.CHFilerClasses.PersonalAttributeType, _
    ByRef Attr3_In As CompanySecretary_APP.CHFilerClasses.PersonalAttributeType, _
    row_AllRoles_In As DataRow)

        With row_AllRoles_In
            ' A null question text is treated the same as text that Translate_AuthAttribute cannot
            ' match: both give BIRTOWN.
            If .IsNull("Auth1_Text") Then
                Attr1_In.PersonalAttribute = CHFilerClasses.PersonalAttributeTypePersonalAttribute.BIRTOWN
            Else
                Attr1_In.PersonalAttribute = Translate_AuthAttribute(CStr(.Item("Auth1_Text")))
            End If
            If .IsNull("Auth1_Value") Then
                Attr1_In.PersonalData = ""
            Else
                Attr1_In.PersonalData = CStr(.Item("Auth1_Value"))
            End If
            If .IsNull("Auth2_Text") Then
                Attr2_In.PersonalAttribute = CHFilerClasses.PersonalAttributeTypePersonalAttribute.BIRTOWN
            Else
                Attr2_In.PersonalAttribute = Translate_AuthAttribute(CStr(.Item("Auth2_Text")))
            End If
            If .IsNull("Auth2_Value") Then
                ' Unlike the first and third values, a null second value is stored as Nothing
                ' instead of an empty string.
                Attr2_In.PersonalData = Nothing
            Else
                Attr2_In.PersonalData = CStr(.Item("Auth2_Value"))
            End If
            If .IsNull("Auth3_Text") Then
                Attr3_In.PersonalAttribute = CHFilerClasses.PersonalAttributeTypePersonalAttribute.BIRTOWN
            Else
                Attr3_In.PersonalAttribute = Translate_AuthAttribute(CStr(.Item("Auth3_Text")))
            End If
            If .IsNull("Auth3_Value") Then
                Attr3_In.PersonalData = ""
            Else
                Attr3_In.PersonalData = CStr(.Item("Auth3_Value"))
            End If
        End With

    End Sub

    ''' <summary>
    ''' Returns the officer's consent flag as lower-case text, so a Boolean True from the lookup
    ''' becomes "true". Any exception is rethrown after the catch, so the method returns only when
    ''' the lookup succeeds.
    ''' </summary>
    Private Function getConsentToAct(pOfficerKey As Long) As String

        Dim res As String = "false"
        ' A fresh business-layer object is created on every call, and nothing is shared between
        ' calls.
        Dim daOfficer As New ClientManager_BLL.CVOfficersBLL

        Try
            res = daOfficer.GetConsentToAct(pOfficerKey).ToString.ToLower
        Catch ex As Exception
            res = "false"
            Throw
        End Try

        Return res

    End Function

    ''' <summary>
    ''' Maps free question text to an attribute by searching for the markers "1)" to "7)" in that
    ''' order, and the first marker found wins. For example, "2) Telephone number" gives TEL. Text
    ''' with no marker gives BIRTOWN, and so does "11)" because it contains "1)".
    ''' </summary>
    Private Function Translate_AuthAttribute(ByVal Auth_Text_In As String) As CompanySecretary_APP.CHFilerClasses.PersonalAttributeTypePersonalAttribute
        ' New on an enum gives its zero value, and every branch below overwrites it.
        Dim Attribute_Out As New CompanySecretary_APP.CHFilerClasses.PersonalAttributeTypePersonalAttribute

        If Auth_Text_In.Contains("1)") Then
            Attribute_Out = CHFilerClasses.PersonalAttributeTypePersonalAttribute.BIRTOWN
        ElseIf Auth_Text_In.Contains("2)") Then
            Attribute_Out = CHFilerClasses.PersonalAttributeTypePersonalAttribute.TEL
        ElseIf Auth_Text_In.Contains("3)") Then
            Attribute_Out = CHFilerClasses.PersonalAttributeTypePersonalAttribute.NATINS
        ElseIf Auth_Text_In.Contains("4)") Then
            Attribute_Out = CHFilerClasses.PersonalAttributeTypePersonalAttribute.PASSNO
        ElseIf Auth_Text_In.Contains("5)") Then
            Attribute_Out = CHFilerClasses.PersonalAttributeTypePersonalAttribute.MUM
        ElseIf Auth_Text_In.Contains("6)") Then
            Attribute_Out = CHFilerClasses.PersonalAttributeTypePersonalAttribute.EYE
        ElseIf Auth_Text_In.Contains("7)") Then
            Attribute_Out = CHFilerClasses.PersonalAttributeTypePersonalAttribute.DAD
        Else
            Attribute_Out = CHFilerClasses.PersonalAttributeTypePersonalAttribute.BIRTOWN
        End If

        Return Attribute_Out
    End Function

#Region "20.Name Changes & Ad-Drop"

    ''' <summary>
    ''' Treats the client's NAME as the new company name and PrevName_Surname as the old one. They
    ''' go into the report row's NewSurname and Surname fields, and the new name is returned.
    ''' </summary>
    Private Function Get_NewCorporate_Name_Data(ByRef ViewData_Fields_InOut As Dictionary(Of String, Object), _
    ByRef tbl_ThisPerson As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, _
    ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow) As String
        Dim NewName As String = ""
        Dim PrevName As String = ""

        ' Item(0) needs the table to hold at least one row, otherwise the indexer throws. The same
        ' holds for every method in this file.
        With tbl_ThisPerson.Item(0)
            If .IsNAMENull = False Then
                NewName = .NAME
            End If
            If Not .IsPrevName_SurnameNull Then
                PrevName = .PrevName_Surname
            End If
        End With

        ViewData_Fields_InOut.Add("New Company Name", CObj(NewName))
        ViewData_Fields_InOut.Add("Old Company Name", CObj(PrevName))

        With Crystal_WorkRow_InOut
            .NewSurname = NewName
            .Surname = PrevName
        End With


        Return NewName
    End Function

    ''' <summary>
    ''' Copies the client's NAME into the view as "Corporate Name" and into the report Surname,
    ''' using an empty string when NAME is null.
    ''' </summary>
    Private Function Get_Corporate_Name_Data(ByRef ViewData_Fields_InOut As Dictionary(Of String, Object), _
    ByRef tbl_ThisPerson As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, _
    ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow) As String
        Dim OfficerName As String = ""


        With tbl_ThisPerson.Item(0)
            If .IsNAMENull = False Then
                OfficerName = .NAME
            End If
        End With

        ViewData_Fields_InOut.Add("Corporate Name", CObj(OfficerName))

        Crystal_WorkRow_InOut.Surname = OfficerName


        Return OfficerName

    End Function

    ''' <summary>
    ''' Copies OfficerForename into the view and the report Forenames field, with null becoming an
    ''' empty string.
    ''' </summary>
    Private Function Get_OfficerForename_Data(ByRef ViewData_Fields_InOut As Dictionary(Of String, Object), _
    ByRef tbl_ThisPerson As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, _
    ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow) As String
        Dim OfficerForename As String = ""
        With tbl_ThisPerson.Item(0)
            If .IsOfficerForenameNull = False Then
                OfficerForename = .OfficerForename
            End If
        End With
        ViewData_Fields_InOut.Add("Officer Forename", CObj(OfficerForename))
        Crystal_WorkRow_InOut.Forenames = OfficerForename

        Return OfficerForename
    End Function

    ''' <summary>
    ''' Copies OfficerSurname into the view and the report Surname field, with null becoming an
    ''' empty string.
    ''' </summary>
    Private Function Get_OfficerSurname_Data(ByRef ViewData_Fields_InOut As Dictionary(Of String, Object), _
    ByRef tbl_ThisPerson As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, _
    ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow) As String
        Dim OfficerSurname As String = ""
        With tbl_ThisPerson.Item(0)
            If .IsOfficerSurnameNull = False Then
                OfficerSurname = .OfficerSurname
            End If
        End With
        ViewData_Fields_InOut.Add("Officer Surname", CObj(OfficerSurname))
        Crystal_WorkRow_InOut.Surname = OfficerSurname

        Return OfficerSurname
    End Function

''' <summary>
''' Builds the new and previous names from the current and PrevName_ columns. The returned
''' NewNameDetailsType only receives title, forename and surname when the column is not null, so
''' null parts keep the type's default value. The dictionary and the report row receive empty
''' strings instead.
''' </summary>
Private Function Get_Name_Data(ByRef ViewData_Fields_InOut As Dictionary(Of String, Object), _
    ByRef tbl_ThisPerson As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, _
    ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow) As CompanySecretary_APP.CHFilerClasses.NewNameDetailsType

        Dim NewNameType_Out As New CompanySecretary_APP.CHFilerClasses.NewNameDetailsType
        Dim NewTitle As String = ""
        Dim NewSurname As String = ""
        Dim NewForename As String = ""
        Dim PrevTitle As String = ""
        Dim PrevSurname As String = ""
        Dim PrevForename As String = ""

        With tbl_ThisPerson.Item(0)
            If .IsTitleNull = False Then
                NewTitle = .Title
                NewNameType_Out.Title = .Title
            End If
            If .IsForenameNull = False Then
                NewForename = .Forename
                NewNameType_Out.Forename = .Forename
            End If
            If .IsSurnameNull = False Then
                NewSurname = .Surname
                NewNameType_Out.Surname = .Surname
            End If
            If .IsPrevName_TitleNull = False Then
                PrevTitle = .PrevName_Title
            End If
            If .IsPrevName_ForenamesNull = False Then
                PrevForename = .PrevName_Forenames
            End If
            If .IsPrevName_SurnameNull = False Then
                PrevSurname = .PrevName_Surname
            End If
        End With

        ' Parts are joined with single spaces even when they are empty. For example, a null title
        ' with "Ann" and "Lee" gives " Ann Lee".
        ViewData_Fields_InOut.Add("New Name", CObj(NewTitle + " " + NewForename + " " + NewSurname))
        ViewData_Fields_InOut.Add("Previous Name", CObj(PrevTitle + " " + PrevForename + " " + PrevSurname))

        ' New parts go to the report's New* fields and previous parts go to its plain Title,
        ' Forenames and Surname fields.
        With Crystal_WorkRow_InOut
            .NewTitle = NewTitle
            .NewForenames = NewForename
            .NewSurname = NewSurname
            .Title = PrevTitle
            .Forenames = PrevForename
            .Surname = PrevSurname
        End With

        Return NewNameType_Out

    End Function

    ''' <summary>
    ''' Reads only the PrevName_ columns. The full previous name, title included, is written to the
    ''' report's NewSurname field, while the returned PreviousNameType only receives forename and
    ''' surname.
    ''' </summary>
    Private Function Get_PreviousName_Data(ByRef ViewData_Fields_InOut As Dictionary(Of String, Object), _
    ByRef tbl_ThisPerson As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, _
    ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow) As CompanySecretary_APP.CHFilerClasses.PreviousNameType

        Dim PrevNameType_Out As New CompanySecretary_APP.CHFilerClasses.PreviousNameType
        Dim PrevTitle As String = ""
        Dim PrevSurname As String = ""
        Dim PrevForename As String = ""

        With tbl_ThisPerson.Item(0)
            If .IsPrevName_TitleNull = False Then
                PrevTitle = .PrevName_Title
            End If
            If .IsPrevName_ForenamesNull = False Then
                PrevForename = .PrevName_Forenames
            End If
            If .IsPrevName_SurnameNull = False Then
                PrevSurname = .PrevName_Surname
            End If
        End With

        ' This is the same key that Get_Name_Data adds, so only one of the two may fill a given
        ' dictionary.
        ViewData_Fields_InOut.Add("Previous Name", CObj(PrevTitle + " " + PrevForename + " " + PrevSurname))

        Crystal_WorkRow_InOut.NewSurname = PrevTitle + " " + PrevForename + " " + PrevSurname

        PrevNameType_Out.Forename = PrevForename
        PrevNameType_Out.Surname = PrevSurname

        Return PrevNameType_Out

    End Function

#End Region

#Region "Registered Office Address"
    ''' <summary>
    ''' Builds the registered office address from the contact's item3 columns. The officer row for
    ''' OfficerKey_In must exist, then the contact row for the client's Refno must exist; if either
    ''' lookup returns no rows the result is Nothing. A failed lookup is replaced by a new exception
    ''' whose message carries the key.
    ''' </summary>
    Private Function Get_CompanyAddress_Data(ByRef ViewData_Fields_InOut As Dictionary(Of String, Object), _
ByRef tbl_ThisPerson As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, _
    ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow, _
    ByVal OfficerKey_In As Integer) As CompanySecretary_APP.CHFilerClasses.CompanyAddressType
        Dim Add1_Text As String = ""
        Dim Add2_Text As String = ""
        Dim Add3_Text As String = ""
        Dim Add4_Text As String = ""
        Dim Postcode_Text As String = ""
        Dim Country_Text As String = ""

        Dim CompanyAddress_Out As New CompanySecretary_APP.CHFilerClasses.CompanyAddressType

        Dim OfficerTbl As New ClientManager_DAL.ds_ClientManager.CVOfficersDataTable
        Dim daOfficers As New ClientManager_BLL.CVOfficersBLL
        'Get contact address type
        Try
            OfficerTbl = daOfficers.GetBy_CVOfficerID(OfficerKey_In)
        Catch ex As Exception
            Throw New Exception("Can't Read contact table for Key:" & OfficerKey_In.ToString)
        End Try
        'Check contact exists
        If OfficerTbl.Rows.Count < 1 Then Return Nothing

        Dim tblContact As New ClientManager_DAL.ds_ClientManager.ContactDataTable
        Dim contactDa As New ClientManager_BLL.ContactBLL
        ' Refno of the first client-store row is the client number used to find the contact
        ' record.
        Dim _ClientKey As Integer = tbl_ThisPerson(0).Refno
        Try
            tblContact = contactDa.GetBy_ClientNo(_ClientKey)
        Catch ex As Exception
            Throw New Exception("Can't Read contact table for Key:" & _ClientKey.ToString)
        End Try
        If tblContact.Rows.Count < 1 Then Return Nothing

        ' A null OfficerAddressType stops the method with an exception even after both rows were
        ' found. The message reports the client key, not the officer key.
        If OfficerTbl.Item(0).IsOfficerAddressTypeNull Then Throw New Exception("Officer Address Type is NULL for Key:" & _ClientKey.ToString)
        With tblContact.Item(0)
            If .Isitem3Address1Null = False Then
                Add1_Text = .item3Address1
            End If

            If .Isitem3Address2Null = False Then
                Add2_Text = .item3Address2
            End If

            If .Isitem3Address3Null = False Then
                Add3_Text = .item3Address3
            End If

            If .Isitem3Address4Null = False Then
                Add4_Text = .item3Address4
            End If

            If .Isitem3PostcodeNull = False Then
                Postcode_Text = .item3Postcode
            End If

            If .Is_3CountryNull = False Then
                Country_Text = ._3Country
            End If

            ' The view text carries the raw stored country value, whereas the report row below
            ' gets the text returned by get_CountryText.
            ViewData_Fields_InOut.Add("New Registered Office Address", CObj( _
                                        Add1_Text + " " + Add2_Text + " " + Add3_Text + " " + _
                                        Add4_Text + " " + Postcode_Text + " " + Country_Text))

            With Crystal_WorkRow_InOut
                .RO_Add1 = Add1_Text
                .RO_Street = Add2_Text
                .RO_PostTown = Add3_Text
                .RO_County = Add4_Text
                .RO_PostCode = Postcode_Text
                .RO_Country = CompanySecretary_APP.General.Helpers.get_CountryText(Country_Text)
            End With

            With CompanyAddress_Out
                .Premise = Add1_Text
                .Street = Add2_Text
                .PostTown = Add3_Text
                .County = Add4_Text
                .Postcode = Postcode_Text
                If String.IsNullOrEmpty(Country_Text) Then
                    .Item = ""
                Else
                    Dim CountryCode = Country_Text
                    ' Hyphens are removed before matching enum names. For example, "IE-" becomes
                    ' "IE".
                    CountryCode = CountryCode.Replace("-", "") 'replace potential IE- with IE
                    Try
                        ' Enum.Parse matches member names case-sensitively and also accepts
                        ' numeric strings; anything unmatched throws and falls to the text
                        ' fallback. The member's numeric value is then used as a position in
                        ' GetValues, which is sorted by value. That returns the same member when
                        ' the values run 0, 1, 2 and so on, and a position past the end throws
                        ' into the fallback.
                        Dim val_index As Integer = DirectCast([Enum].Parse(GetType(CompanySecretary_APP.CHFilerClasses.AddressBaseTypeCountry), CountryCode), CompanySecretary_APP.CHFilerClasses.AddressBaseTypeCountry)
                        Dim enum_value As CompanySecretary_APP.CHFilerClasses.AddressBaseTypeCountry = DirectCast([Enum].GetValues(GetType(CompanySecretary_APP.CHFilerClasses.AddressBaseTypeCountry)).GetValue(val_index), CompanySecretary_APP.CHFilerClasses.AddressBaseTypeCountry)
                        .Item = enum_value
                    Catch ex As Exception
                        Try
                            ' On the fallback path Item holds country text instead of an enum
                            ' value. The only exception raised to the caller is the one thrown
                            ' when the helper itself fails.
                            .Item = CompanySecretary_APP.General.Helpers.get_CountryText(Country_Text)
                        Catch ex_1 As Exception
                            Throw New Exception("Invalid country code.", ex_1)
                        End Try
                    End Try
                End If


            End With

        End With

        'We have this address, default the confirm no change to false  
        Crystal_WorkRow_InOut.ConfirmNoResAddressChange = False

        Return CompanyAddress_Out

    End Function


#End Region

#Region "25.Residential Address (No Filing Fee)"
''' <summary>
''' Builds the residential address. When the officer's address type is "RES", no contact lookup is
''' made and the result is just the SameAsServiceAddress = true marker. Otherwise the address comes
''' from the contact's item1 columns and is converted in the same way as the registered office
''' address.
''' </summary>
Private Function Get_ResAddress_Data(ByRef ViewData_Fields_InOut As Dictionary(Of String, Object), _
    ByRef tbl_ThisPerson As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, _
        ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow, _
        ByVal OfficerKey_In As Integer, Optional ByRef oDirectorAppointmentTypePersonResidentialAddress_InOut As CompanySecretary_APP.CHFilerClasses.DirectorAppointmentTypePersonResidentialAddress = Nothing) As CompanySecretary_APP.CHFilerClasses.ResidentialAddressType
        Dim Add1_Text As String = ""
        Dim Add2_Text As String = ""
        Dim Add3_Text As String = ""
        Dim Add4_Text As String = ""
        Dim Postcode_Text As String = ""
        Dim Country_Text As String = ""

        Dim AddressType_Out As New CompanySecretary_APP.CHFilerClasses.ResidentialAddressType
        Dim AddressBaseType_Out As New CompanySecretary_APP.CHFilerClasses.AddressBaseType
        Dim DirectorAppointmentTypePersonResidentialAddress_Out As New CompanySecretary_APP.CHFilerClasses.DirectorAppointmentTypePersonResidentialAddress


        Dim OfficerTbl As New ClientManager_DAL.ds_ClientManager.CVOfficersDataTable
        Dim daOfficers As New ClientManager_BLL.CVOfficersBLL
        'Get contact address type
        Try
            OfficerTbl = daOfficers.GetBy_CVOfficerID(OfficerKey_In)
        Catch ex As Exception
            Throw New Exception("Can't Read contact table for Key:" & OfficerKey_In.ToString)
        End Try
        'Check contact exists
        If OfficerTbl.Rows.Count < 1 Then Return Nothing

        Dim tblContact As New ClientManager_DAL.ds_ClientManager.ContactDataTable
        Dim contactDa As New ClientManager_BLL.ContactBLL

        ' Refno is read before the branch, so the client-store table needs a row even on the "RES"
        ' path.
        Dim _ClientKey As Integer = tbl_ThisPerson(0).Refno

        ' AndAlso keeps OfficerAddressType from being read when it is null. A null type therefore
        ' takes the contact-address branch.
        If Not OfficerTbl.Item(0).IsOfficerAddressTypeNull AndAlso OfficerTbl.Item(0).OfficerAddressType = "RES" Then
            ViewData_Fields_InOut.Add("New Residential Address", CObj("Same as Service Address"))
            Crystal_WorkRow_InOut.RA_Add1 = "Same as Service Address"
            ' The view, the report row and both returned objects all carry only the
            ' same-as-service marker, with no address lines.
            AddressType_Out.Items = New Object() {CHFilerClasses.ResidentialAddressTypeSameAsServiceAddress.[true]}
            DirectorAppointmentTypePersonResidentialAddress_Out.Items = New Object() {CHFilerClasses.ResidentialAddressTypeSameAsServiceAddress.[true]}
            If Not oDirectorAppointmentTypePersonResidentialAddress_InOut Is Nothing Then oDirectorAppointmentTypePersonResidentialAddress_InOut = DirectorAppointmentTypePersonResidentialAddress_Out
            Return AddressType_Out
        Else

            Try
                ' The contact lookup happens only on this branch, so its failure message can
                ' appear only for non-"RES" officers.
                tblContact = contactDa.GetBy_ClientNo(_ClientKey)
            Catch ex As Exception
                Throw New Exception("Can't Read contact table for Key:" & _ClientKey.ToString)
            End Try
            'Check contact exists
            If tblContact.Rows.Count < 1 Then Return Nothing

            If OfficerTbl.Item(0).IsOfficerAddressTypeNull Then
                ' Unlike Get_CompanyAddress_Data, a null address type does not throw. It is set to
                ' "OTH" on the in-memory officer row.
                OfficerTbl.Item(0).OfficerAddressType = "OTH"
            End If

            With tblContact.Item(0)

                If .Isitem1Address1Null = False Then
                    Add1_Text = .item1Address1
                End If

                If .Isitem1Address2Null = False Then
                    Add2_Text = .item1Address2
                End If

                If .Isitem1Address3Null = False Then
                    Add3_Text = .item1Address3
                End If

                If .Isitem1Address4Null = False Then
                    Add4_Text = .item1Address4
                End If

                If .Isitem1PostcodeNull = False Then
                    Postcode_Text = .item1Postcode
                End If

                If .Is_1CountryNull = False Then
                    Country_Text = ._1Country
                End If

                ' Here the view text uses the helper's country text, not the raw stored value.
                ViewData_Fields_InOut.Add("New Residential Address", CObj( _
                                            Add1_Text + " " + Add2_Text + " " + Add3_Text + " " + _
                                            Add4_Text + " " + Postcode_Text + " " + CompanySecretary_APP.General.Helpers.get_CountryText(Country_Text)))

                With Crystal_WorkRow_InOut
                    .RA_Add1 = Add1_Text
                    .RA_Street = Add2_Text
                    .RA_PostTown = Add3_Text
                    .RA_County = Add4_Text
                    .RA_PostCode = Postcode_Text
                    .RA_Country = CompanySecretary_APP.General.Helpers.get_CountryText(Country_Text)
                End With
                With AddressBaseType_Out
                    .Premise = Add1_Text
                    .Street = Add2_Text
                    .PostTown = Add3_Text
                    .County = Add4_Text
                    .Postcode = Postcode_Text
                    If String.IsNullOrEmpty(Country_Text) Then
                        .Item = ""
                        .Item = ""
                    Else
                        Dim CountryCode = Country_Text
                        CountryCode = CountryCode.Replace("-", "") 'replace potential IE- with IE
                        Try
                            ' The same parse-then-index lookup as the registered office address. A
                            ' name that does not parse, or a value outside the GetValues range,
                            ' goes to the text fallback.
                            Dim val_index As Integer = DirectCast([Enum].Parse(GetType(CompanySecretary_APP.CHFilerClasses.AddressBaseTypeCountry), CountryCode), CompanySecretary_APP.CHFilerClasses.AddressBaseTypeCountry)
                            Dim enum_value As CompanySecretary_APP.CHFilerClasses.AddressBaseTypeCountry = DirectCast([Enum].GetValues(GetType(CompanySecretary_APP.CHFilerClasses.AddressBaseTypeCountry)).GetValue(val_index), CompanySecretary_APP.CHFilerClasses.AddressBaseTypeCountry)
                            .Item = enum_value
                        Catch ex As Exception
                            Try
                                .Item = CompanySecretary_APP.General.Helpers.get_CountryText(Country_Text)
                                If .Item = "" Then
                                    .Item = ""
                                End If
                            Catch ex_1 As Exception
                                Throw New Exception("Invalid country code.", ex_1)
                            End Try
                        End Try
                    End If
                End With

                'Assign to return object
                AddressType_Out.Items = New Object() {AddressBaseType_Out}
                ' Both returned wrappers hold the same AddressBaseType instance, so a later change
                ' to one wrapper's address is seen through the other.
                DirectorAppointmentTypePersonResidentialAddress_Out.Items = New Object() {AddressBaseType_Out}

            End With

            'We have processed this address, default the confirm no change to false  
            Crystal_WorkRow_InOut.ConfirmNoResAddressChange = False


            ' The caller's object is replaced by the new appointment wrapper, not filled in; the
            ' same rule as the "RES" branch applies.
            If Not oDirectorAppointmentTypePersonResidentialAddress_InOut Is Nothing Then oDirectorAppointmentTypePersonResidentialAddress_InOut = DirectorAppointmentTypePersonResidentialAddress_Out

            ' Success on this branch always returns an address wrapper, never Nothing.
            Return AddressType_Out

        End If

    End Function

#End Region


End Class
