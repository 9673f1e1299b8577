' Builds a new, detached Person row from a client-store row, with one routine for individuals and
' one for corporate entities. Each nullable source column is copied across: most nulls become
' empty strings or False, while gender, date of birth and NINO stay null. Address and country come
' from the first row of tbl_Contact, using the item1 slot for individuals and the item3 slot for
' corporates. Each routine then branches on _OfficerKey: a nonzero key loads that officer's
' details, while zero applies per-mode setup. The individual routine reports errors in a message
' box and returns Nothing; the corporate routine rethrows them.
Imports CompanySecretary_APP.General
Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns a row built from _tbl_Person.NewRow that this code never adds to the table, so the
    ''' caller decides whether to keep it. If any step throws, the Catch shows the message and the
    ''' function falls through to return Nothing.
    ''' </summary>
    Public Function LoadPersonIndividual(ByVal crow As ClientManager_DAL.ds_ClientManager.CLIENTSTORERow) _
        As ClientManager_DAL.ds_ClientManager.PersonRow

        Dim prow1 As ClientManager_DAL.ds_ClientManager.PersonRow
        Try
            ' populate a Person Row.
            prow1 = _tbl_Person.NewRow
            With prow1
                ' Id is set to the literal "NEW" rather than a generated key.
                .Id = "NEW"
                ' Text columns map null to String.Empty, so these fields of the new row never hold
                ' DBNull.
                If crow.IsSurnameNull Then
                    .Surname = String.Empty
                Else
                    .Surname = crow.Surname
                End If
                If crow.IsForenameNull Then
                    .Forenames = String.Empty
                Else
                    .Forenames = crow.Forename
                End If
                If crow.IsTitleNull Then
                    .Title = String.Empty
                Else
                    .Title = crow.Title
                End If
                If crow.IsCLIENTIDNull Then
                    .Reference = String.Empty
                Else
                    ' The client id is upper-cased, so "ab12" becomes the reference "AB12".
                    .Reference = crow.CLIENTID.ToUpper
                End If
                If crow.IsOccupationNull Then
                    .DefaultOccupation = String.Empty
                Else
                    .DefaultOccupation = crow.Occupation
                End If
                If crow.IsNationalityNull Then
                    .Nationality = String.Empty
                Else
                    .Nationality = crow.Nationality
                End If
                ' Gender, DOB and NINO are the exceptions: a null source leaves the target null
                ' instead of giving it a default.
                If crow.IsGenderNull Then
                    .SetGenderNull()
                Else
                    .Gender = crow.Gender
                End If
                If crow.IsDateofBirthNull Then
                    .SetDOBNull()
                ElseIf crow.DateofBirth.ToString = DBMinDate Then
                    .SetDOBNull()
                Else
                    .DOB = crow.DateofBirth
                End If
                If crow.IsNINONull Then
                    .SetNINONull()
                Else
                    .NINO = crow.NINO
                End If
                If crow.IsEMAILNull Then
                    .EmailAddress = String.Empty
                Else
                    .EmailAddress = crow.EMAIL
                End If
                If crow.IsVisibleToClientManagerNull Then
                    .VisibleToClientManager = False
                Else
                    .VisibleToClientManager = crow.VisibleToClientManager
                End If
                ' TYPE is copied without a null check, so a null TYPE makes the typed accessor
                ' throw, and the Catch below reports it.
                .CompanyType = crow.TYPE
                If crow.IsPrevName_TitleNull Then
                    .PrevName_Title = String.Empty
                Else
                    .PrevName_Title = crow.PrevName_Title
                End If

                If crow.IsPrevName_ForenamesNull Then
                    .PrevName_Forenames = String.Empty
                Else
                    .PrevName_Forenames = crow.PrevName_Forenames
                End If
                If crow.IsPrevName_SurnameNull Then
                    .PrevName_Surname = String.Empty
                Else
                    .PrevName_Surname = crow.PrevName_Surname
                End If
                If crow.IsAuth1_TextNull Then
                    .Auth1_Text = String.Empty
                Else
                    .Auth1_Text = crow.Auth1_Text
                End If
                If crow.IsAuth2_TextNull Then
                    .Auth2_Text = String.Empty
                Else
                    .Auth2_Text = crow.Auth2_Text
                End If
                If crow.IsAuth3_TextNull Then
                    .Auth3_Text = String.Empty
                Else
                    .Auth3_Text = crow.Auth3_Text
                End If
                If crow.IsAuth1_ValueNull Then
                    .Auth1_Value = String.Empty
                Else
                    .Auth1_Value = crow.Auth1_Value
                End If
                If crow.IsAuth2_ValueNull Then
                    .Auth2_Value = String.Empty
                Else
                    .Auth2_Value = crow.Auth2_Value
                End If
                If crow.IsAuth3_ValueNull Then
                    .Auth3_Value = String.Empty
                Else
                    .Auth3_Value = crow.Auth3_Value
                End If
                ' Only the first contact row is read. Its email replaces the EMAIL value set
                ' earlier, even when it is null: with EMAIL "a@x" and a null item1Email,
                ' EmailAddress ends up empty.
                If tbl_Contact.Rows.Count > 0 Then
                    If tbl_Contact(0).Isitem1Address1Null Then
                        .Add1 = String.Empty
                    Else
                        .Add1 = tbl_Contact(0).item1Address1
                    End If
                    If tbl_Contact(0).Isitem1Address2Null Then
                        .Add2 = String.Empty
                    Else
                        .Add2 = tbl_Contact(0).item1Address2
                    End If
                    If tbl_Contact(0).Isitem1Address3Null Then
                        .Town = String.Empty
                    Else
                        .Town = tbl_Contact(0).item1Address3
                    End If
                    If tbl_Contact(0).Isitem1Address4Null Then
                        .County = String.Empty
                    Else
                        .County = tbl_Contact(0).item1Address4
                    End If
                    If tbl_Contact(0).Isitem1PostcodeNull Then
                        .Postcode = String.Empty
                    Else
                        .Postcode = tbl_Contact(0).item1Postcode
                    End If
                    If tbl_Contact(0).Isitem1EmailNull Then
                        .EmailAddress = String.Empty
                    Else
                        .EmailAddress = tbl_Contact(0).item1Email
                    End If
                    ' The country of residence comes only from the contact row; the client-store
                    ' row supplies no fallback.
                    If tbl_Contact(0).Is_1CountryNull Then
                        .CountryOfResidence = String.Empty
                    Else
                        .CountryOfResidence = tbl_Contact(0)._1Country
                    End If
                Else
                    ' With no contact row, all address fields are blanked, and this also clears
                    ' any EmailAddress copied from crow.EMAIL above.
                    .Add1 = String.Empty
                    .Add2 = String.Empty
                    .Town = String.Empty
                    .County = String.Empty
                    .Postcode = String.Empty
                    .EmailAddress = String.Empty
                    .CountryOfResidence = String.Empty
                End If
                ' A nonzero _OfficerKey makes LoadOfficerDetails fill the row. Otherwise
                ' LoadSingleInstanceOfficerDetails runs and a tab is chosen by _MyMode. Modes not
                ' listed, such as ALLROLES, leave the selected tab unchanged.
                If _OfficerKey <> 0 Then
                    Call LoadOfficerDetails(prow1)
                Else
                    Call LoadSingleInstanceOfficerDetails(prow1)
                    Select Case _MyMode
                        Case Modes.OFFICER
                            ' Officer mode opens the officer tab, shareholder and person modes
                            ' open the person tab, and PSC mode opens tp_PSC.
                            Me.UiLinks.SelectedTab = Me.UiTabOfficer
                        Case Modes.SHAREHOLDER, Modes.PERSON
                            Me.UiLinks.SelectedTab = Me.UiTabPerson
                        Case Modes.PSC
                            Me.UiLinks.SelectedTab = Me.tp_PSC
                    End Select
                End If
            End With
            Return prow1
        Catch ex As Exception
            ' After the message box the function returns Nothing, so a caller that uses the result
            ' must check for it.
            MsgBox(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Corporate counterpart of LoadPersonIndividual. The entity name goes into Surname, and the
    ''' contact's item3 fields supply the address. Unlike the individual version, errors are
    ''' rethrown to the caller.
    ''' </summary>
    Public Function LoadPersonCorporate(ByVal cRow As ClientManager_DAL.ds_ClientManager.CLIENTSTORERow) As ClientManager_DAL.ds_ClientManager.PersonRow
        Try
            Dim prow1 As ClientManager_DAL.ds_ClientManager.PersonRow
            ' populate a Person Row.
            prow1 = _tbl_Person.NewRow
            With prow1
                ' corporate officer details.
                .Id = "NEW"
                If cRow.IsNAMENull Then
                    .Surname = String.Empty
                Else
                    .Surname = cRow.NAME
                End If

                If cRow.IsCosecTypeNull Then
                    ' When CosecType is null, the company type is derived from TYPE through
                    ' ModGlobal.MapCompanyTypeToClientManager with the flag True. A stored
                    ' CosecType always takes precedence over this derivation.
                    .CompanyType = ModGlobal.MapCompanyTypeToClientManager(cRow.TYPE, True)
                Else
                    .CompanyType = cRow.CosecType
                End If
                If cRow.IsCLIENTIDNull Then
                    .Reference = String.Empty
                Else
                    .Reference = cRow.CLIENTID.ToUpper
                End If
                If cRow.IsPlaceOfRegNull Then
                    .PlaceOfRegistration = String.Empty
                Else
                    .PlaceOfRegistration = cRow.PlaceOfReg
                End If
                If cRow.IsEMAILNull Then
                    .EmailAddress = String.Empty
                Else
                    .EmailAddress = cRow.EMAIL
                End If
                If cRow.IsVisibleToClientManagerNull Then
                    .VisibleToClientManager = False
                Else
                    .VisibleToClientManager = cRow.VisibleToClientManager
                End If
                ' The names of the officer acting for the entity are kept separately from the
                ' entity name held in Surname.
                If cRow.IsOfficerSurnameNull Then
                    .OfficerSurname = String.Empty
                Else
                    .OfficerSurname = cRow.OfficerSurname
                End If
                If cRow.IsOfficerForenameNull Then
                    .OfficerForename = String.Empty
                Else
                    .OfficerForename = cRow.OfficerForename
                End If
                If cRow.IsRegisteredNoNull Then
                    .RegistrationNo = String.Empty
                Else
                    .RegistrationNo = cRow.RegisteredNo
                End If
                If cRow.IsGovLawNull Then
                    .GoverningLaw = String.Empty
                Else
                    .GoverningLaw = cRow.GovLaw
                End If
                If cRow.IsLegalFormNull Then
                    .LegalForm = String.Empty
                Else
                    .LegalForm = cRow.LegalForm
                End If
                ' A null EEA reads as False.
                If cRow.IsEEANull Then
                    .EEA = False
                Else
                    .EEA = cRow.EEA
                End If
                If cRow.IsAuth1_TextNull Then
                    .Auth1_Text = String.Empty
                Else
                    .Auth1_Text = cRow.Auth1_Text
                End If
                If cRow.IsAuth2_TextNull Then
                    .Auth2_Text = String.Empty
                Else
                    .Auth2_Text = cRow.Auth2_Text
                End If
                If cRow.IsAuth3_TextNull Then
                    .Auth3_Text = String.Empty
                Else
                    .Auth3_Text = cRow.Auth3_Text
                End If
                If cRow.IsAuth1_ValueNull Then
                    .Auth1_Value = String.Empty
                Else
                    .Auth1_Value = cRow.Auth1_Value
                End If
                If cRow.IsAuth2_ValueNull Then
                    .Auth2_Value = String.Empty
                Else
                    .Auth2_Value = cRow.Auth2_Value
                End If
                If cRow.IsAuth3_ValueNull Then
                    .Auth3_Value = String.Empty
                Else
                    .Auth3_Value = cRow.Auth3_Value
                End If
                ' Corporate addresses use the item3 slot of the first contact row. As in the
                ' individual routine, the contact email overwrites cRow.EMAIL, including with an
                ' empty string.
                If tbl_Contact.Rows.Count > 0 Then
                    If tbl_Contact(0).Isitem3Address1Null Then
                        .Add1 = String.Empty
                    Else
                        .Add1 = tbl_Contact(0).item3Address1
                    End If
                    If tbl_Contact(0).Isitem3Address2Null Then
                        .Add2 = String.Empty
                    Else
                        .Add2 = tbl_Contact(0).item3Address2
                    End If
                    If tbl_Contact(0).Isitem3Address3Null Then
                        .Town = String.Empty
                    Else
                        .Town = tbl_Contact(0).item3Address3
                    End If
                    If tbl_Contact(0).Isitem3Address4Null Then
                        .County = String.Empty
                    Else
                        .County = tbl_Contact(0).item3Address4
                    End If
                    If tbl_Contact(0).Isitem3PostcodeNull Then
                        .Postcode = String.Empty
                    Else
                        .Postcode = tbl_Contact(0).item3Postcode
                    End If
                    If tbl_Contact(0).Isitem3EmailNull Then
                        .EmailAddress = String.Empty
                    Else
                        .EmailAddress = tbl_Contact(0).item3Email
                    End If
                    If tbl_Contact(0).Is_3CountryNull Then
                        .CountryOfResidence = String.Empty
                    Else
                        .CountryOfResidence = tbl_Contact(0)._3Country
                    End If
                Else
                    ' When there is no contact row, every address field and the email are blank.
                    .Add1 = String.Empty
                    .Add2 = String.Empty
                    .Town = String.Empty
                    .County = String.Empty
                    .Postcode = String.Empty
                    .EmailAddress = String.Empty
                    .CountryOfResidence = String.Empty
                End If
                If _OfficerKey <> 0 Then
                    Call LoadOfficerDetails(prow1)
                    ' bFiled is set True only here, when an existing officer is loaded for a
                    ' corporate entity; the individual routine never sets it.
                    bFiled = True
                Else
                    ' In ALLROLES mode no defaults are applied. Every other mode gets the director
                    ' role, the officer tab and default authentication through
                    ' PopulateAdddefaults.
                    If _MyMode <> Modes.ALLROLES Then Me.PopulateAdddefaults()
                End If
            End With
            Return prow1
        Catch ex As Exception
            ' A bare Throw keeps the original stack trace and leaves handling to the caller, so no
            ' message is shown here.
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Only LoadPersonCorporate calls this here, when there is no officer key and the mode is not
    ''' ALLROLES. Checking rb_Is_Director unchecks the other radio buttons in its container, as
    ''' WinForms radio buttons do.
    ''' </summary>
    Public Sub PopulateAdddefaults()
        ' set the default officer to be a director, show the officer tab and use the default authentication.
        Me.rb_Is_Director.Checked = True
        Me.UiLinks.SelectedTab = Me.UiTabOfficer
        Me.cb_UseDefaultAuth.Checked = True
    End Sub
End Class
