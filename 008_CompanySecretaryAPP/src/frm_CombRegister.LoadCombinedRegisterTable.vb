' Builds the combined register row that the form edits for the selected client. It fetches three
' tables by that client's reference number: company fields, contacts and the client store record.
' It then copies values from the first row of each into one new CombinedRegisterRow, turning nulls
' into blanks, False or an empty date mask. When a contact row exists, it supplies the contact
' details and the registered address; otherwise the contact details come from the client store
' record and the address is left blank. Along the way it sets the form caption, the lock button
' and two flags that record where the contact and address data came from.
Imports System.ServiceModel
Imports ClientManager_DAL
Imports ClientManager_BLL
Imports CompanySecretary_APP.General

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts True. Load_CombinedRegister_Table sets it to False once a contact row has supplied
    ''' the registered address, and to True when there was no contact row.
    ''' </summary>
    Protected Property NoCurrent_RegAddress As Boolean = True

    ''' <summary>
    ''' Returns True when nothing usable was loaded, which means no unique client store record or an
    ''' empty combined table. Returns False once the row has been added, so callers must read the
    ''' result that way round. All three fetches run before any row is built, and an exception from
    ''' any step is rethrown to the caller.
    ''' </summary>
    Private Function Load_CombinedRegister_Table() As Boolean
        Load_CombinedRegister_Table = False

        Try
            ' Contacts and company fields may come back empty, and both cases are handled below;
            ' only the client store record must be present.
            tbl_ClientCompanyFields = oClientCompanyFieldsBLL.GetBy_ClientRefNO(General_SelectedClient.RefNo)
        Catch ex As Exception
            Throw ex
        End Try

        Try
            tbl_Contact = oContactBLL.GetBy_ClientNo(General_SelectedClient.RefNo)
        Catch ex As Exception
            Throw ex
        End Try

        Try
            tbl_ClientStore = oClientStoreBLL.GetBy_RefNO(General_SelectedClient.RefNo)
            ' Exactly one client store record is required because every later field reads item 0.
            ' Zero or several matching records show a message and end the load with True before
            ' any row is added.
            If tbl_ClientStore.Count <> 1 Then
                MsgBox("There is no unique Client Record for Client ID:" & General_SelectedClient.RefNo)
                Return True
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Try
            Dim newCombinedRegisterRow As ds_ClientManager.CombinedRegisterRow
            ' NewRow only creates a detached row with the table's columns; it is not part of
            ' tbl_CombinedRegister until Rows.Add near the end.
            newCombinedRegisterRow = tbl_CombinedRegister.NewRow

            With newCombinedRegisterRow
                ' Every row built by this method gets the same fixed Id.
                .Id = "DummyValue"

                If tbl_ClientStore.Item(0).IsNAMENull Then
                    .CompanyName = ""
                Else
                    .CompanyName = tbl_ClientStore.Item(0).NAME
                    ' The window caption follows the company name only when one exists; with a
                    ' null name the caption keeps its previous text.
                    Me.Text = tbl_ClientStore.Item(0).NAME
                End If

                If tbl_ClientStore.Item(0).IsRegisteredNoNull Then
                    .RegisteredNo = ""
                Else
                    .RegisteredNo = tbl_ClientStore.Item(0).RegisteredNo
                End If

                If tbl_ClientStore.Item(0).IsCLIENTIDNull Then
                    .ClientRef = ""
                Else
                    ' The client reference is stored in upper case.
                    .ClientRef = tbl_ClientStore.Item(0).CLIENTID.ToUpper
                End If

                If tbl_ClientStore.Item(0).IsASSIGNEDTONull Then
                    .Manager = ""
                Else
                    .Manager = tbl_ClientStore.Item(0).ASSIGNEDTO
                End If

                ' Each date below follows the same rule: a null, or a value whose text equals
                ' General.UI.DBMinDate, becomes General.UI.EmptyDateMask, so both show as a blank
                ' date; any other value is copied. The test compares text, so it matches only when
                ' ToString yields exactly the DBMinDate string.
                If tbl_ClientStore.Item(0).IsLast_ACS_MadeUpToNull Then
                    .Last_ACS_MadeUpTo = General.UI.EmptyDateMask
                Else
                    If tbl_ClientStore.Item(0).Last_ACS_MadeUpTo.ToString = General.UI.DBMinDate Then
                        .Last_ACS_MadeUpTo = General.UI.EmptyDateMask
                    Else
                        .Last_ACS_MadeUpTo = tbl_ClientStore.Item(0).Last_ACS_MadeUpTo
                    End If

                End If

                '------------------------------
                If tbl_ClientStore.Item(0).IsNext_ACS_MadeUpToNull Then
                    .Next_ACS_MadeUpTo = General.UI.EmptyDateMask
                Else
                    If tbl_ClientStore.Item(0).Next_ACS_MadeUpTo.ToString = General.UI.DBMinDate Then
                        .Next_ACS_MadeUpTo = General.UI.EmptyDateMask
                    Else
                        .Next_ACS_MadeUpTo = tbl_ClientStore.Item(0).Next_ACS_MadeUpTo
                    End If

                End If
                '------------------------------
                If tbl_ClientStore.Item(0).IsLast_AR_MadeUpToNull Then
                    .Last_AR_MadeUpTo = General.UI.EmptyDateMask
                Else
                    If tbl_ClientStore.Item(0).Last_AR_MadeUpTo.ToString = General.UI.DBMinDate Then
                        .Last_AR_MadeUpTo = General.UI.EmptyDateMask
                    Else
                        .Last_AR_MadeUpTo = tbl_ClientStore.Item(0).Last_AR_MadeUpTo
                    End If

                End If
                '------------------------------
                If tbl_ClientStore.Item(0).IsNext_AR_MadeUpToNull Then
                    .Next_AR_MadeUpTo = General.UI.EmptyDateMask
                Else
                    If tbl_ClientStore.Item(0).Next_AR_MadeUpTo.ToString = General.UI.DBMinDate Then
                        .Next_AR_MadeUpTo = General.UI.EmptyDateMask
                    Else
                        .Next_AR_MadeUpTo = tbl_ClientStore.Item(0).Next_AR_MadeUpTo
                    End If

                End If
                '------------------------------
                If tbl_ClientStore.Item(0).IsNext_AR_DueNull Then
                    .Next_AR_Due = General.UI.EmptyDateMask
                Else
                    If tbl_ClientStore.Item(0).Next_AR_Due.ToString = General.UI.DBMinDate Then
                        .Next_AR_Due = General.UI.EmptyDateMask
                    Else
                        .Next_AR_Due = tbl_ClientStore.Item(0).Next_AR_Due
                    End If

                End If
                '------------------------------
                If tbl_ClientStore.Item(0).IsNext_ACS_DueNull Then
                    .Next_ACS_Due = General.UI.EmptyDateMask
                Else
                    If tbl_ClientStore.Item(0).Next_ACS_Due.ToString = General.UI.DBMinDate Then
                        .Next_ACS_Due = General.UI.EmptyDateMask
                    Else
                        .Next_ACS_Due = tbl_ClientStore.Item(0).Next_ACS_Due
                    End If

                End If
                '------------------------------
                If tbl_ClientStore.Item(0).IsLastFullMembersListNull Then
                    .LastFullMembersList = General.UI.EmptyDateMask
                Else
                    If tbl_ClientStore.Item(0).LastFullMembersList.ToString = General.UI.DBMinDate Then
                        .LastFullMembersList = General.UI.EmptyDateMask
                    Else
                        .LastFullMembersList = tbl_ClientStore.Item(0).LastFullMembersList
                    End If

                End If
                '------------------------------
                If tbl_ClientStore.Item(0).IsPSCRegisterStateNull Then
                    ' Unlike most fields, the PSC state and last-changed value keep their null
                    ' instead of being given a blank.
                    .SetPSCRegisterStateNull()
                Else
                    .PSCRegisterState = tbl_ClientStore.Item(0).PSCRegisterState
                End If

                If tbl_ClientStore.Item(0).IsPSCRegisterLastChangedNull Then
                    .SetPSCRegisterLastChangedNull()
                Else
                    ' Strips a midnight time part from the stored text, so only the date part
                    ' shows; a value carrying any other time keeps it.
                    .PSCRegisterLastChanged = tbl_ClientStore.Item(0).PSCRegisterLastChanged.Replace(" 00:00:00", "")
                End If

                ' The first contact row takes precedence over the client store's own PHONE,
                ' CONTACT, FAX and EMAIL columns. fContactDetailsLoaded records which source
                ' supplied these four fields.
                If Me.tbl_Contact.Rows.Count > 0 Then
                    fContactDetailsLoaded = True

                    If tbl_Contact.Item(0).Isitem3TelephoneNull Then
                        .ContactTelephone = ""
                    Else
                        .ContactTelephone = tbl_Contact.Item(0).item3Telephone
                    End If

                    If tbl_Contact.Item(0).Isitem3ContactNull Then
                        .ContactName = ""
                    Else
                        .ContactName = tbl_Contact.Item(0).item3Contact
                    End If

                    If tbl_Contact.Item(0).Isitem3FaxNull Then
                        .ContactFax = ""
                    Else
                        .ContactFax = tbl_Contact.Item(0).item3Fax
                    End If

                    If tbl_Contact.Item(0).Isitem3EmailNull Then
                        .ContactEmail = ""
                    Else
                        .ContactEmail = tbl_Contact.Item(0).item3Email
                    End If

                Else
                    fContactDetailsLoaded = False
                    If tbl_ClientStore.Item(0).IsPHONENull Then
                        .ContactTelephone = ""
                    Else
                        .ContactTelephone = tbl_ClientStore.Item(0).PHONE
                    End If

                    If tbl_ClientStore.Item(0).IsCONTACTNull Then
                        .ContactName = ""
                    Else
                        .ContactName = tbl_ClientStore.Item(0).CONTACT
                    End If

                    If tbl_ClientStore.Item(0).IsFAXNull Then
                        .ContactFax = ""
                    Else
                        .ContactFax = tbl_ClientStore.Item(0).FAX
                    End If

                    If tbl_ClientStore.Item(0).IsEMAILNull Then
                        .ContactEmail = ""
                    Else
                        .ContactEmail = tbl_ClientStore.Item(0).EMAIL
                    End If

                End If

                If tbl_ClientStore.Item(0).IsPrevName_SurnameNull Then
                    .PreviousCompanyName = ""
                Else
                    .PreviousCompanyName = tbl_ClientStore.Item(0).PrevName_Surname
                End If

                If tbl_ClientStore.Item(0).IsRegOfficeAtPresenterNull Then
                    ' Null flags on the client store record read as False rather than staying
                    ' null.
                    .RegOfficeAtPresenter = False
                Else
                    .RegOfficeAtPresenter = tbl_ClientStore.Item(0).RegOfficeAtPresenter
                End If

                If tbl_ClientStore.Item(0).IsCareOfPresenterNull Then
                    .CareOfPresenter = False
                Else
                    .CareOfPresenter = tbl_ClientStore.Item(0).CareOfPresenter
                End If

                If tbl_ClientStore.Item(0).IsCareOfNameNull Then
                    .CareOfName = ""
                Else
                    .CareOfName = tbl_ClientStore.Item(0).CareOfName
                End If

                If tbl_ClientStore.Item(0).IsCosecTypeNull Then
                    ' With no CosecType, the type is mapped from TYPE with True as the second
                    ' argument. With a CosecType, it is still mapped from TYPE, with False, when
                    ' TYPE is "charity incorporated" in any letter case; otherwise CosecType is
                    ' used as stored.
                    .CompanyType = MapCompanyTypeToClientManager(tbl_ClientStore.Item(0).TYPE, True)
                Else
                    If tbl_ClientStore.Item(0).TYPE.ToLower = "charity incorporated" Then
                        .CompanyType = MapCompanyTypeToClientManager(tbl_ClientStore.Item(0).TYPE, False)
                    Else
                        .CompanyType = tbl_ClientStore.Item(0).CosecType
                    End If
                End If

                If tbl_ClientStore.Item(0).IsSection60Null Then
                    ' A null Section60 defaults to "Not Exempt".
                    .Section60 = "Not Exempt"
                Else
                    .Section60 = tbl_ClientStore.Item(0).Section60
                End If

                ' This relies on the CompanyType set just above, so it must stay after that block.
                ' Charitable trusts and unincorporated charities get an empty place of
                ' registration; other types default to "England and Wales" when the stored value
                ' is null.
                If .CompanyType.ToLower = "charitable trust" Or .CompanyType.ToLower = "charity unincorporated" Then
                    .PlaceOfReg = ""
                Else
                    If tbl_ClientStore.Item(0).IsPlaceOfRegNull Then
                        .PlaceOfReg = "England and Wales"
                    Else
                        .PlaceOfReg = tbl_ClientStore.Item(0).PlaceOfReg
                    End If
                End If

                ' The lock state depends only on whether LockedTo holds a value; its content is
                ' not read here.
                If tbl_ClientStore.Item(0).IsLockedToNull Then
                    SetLocked(False)
                Else
                    SetLocked(True)
                End If

                If tbl_ClientStore.Item(0).IsSIC1Null Then
                    .SIC1 = ""
                Else
                    .SIC1 = tbl_ClientStore.Item(0).SIC1
                End If

                If tbl_ClientStore.Item(0).IsSIC2Null Then
                    .SIC2 = ""
                Else
                    .SIC2 = tbl_ClientStore.Item(0).SIC2
                End If

                If tbl_ClientStore.Item(0).IsSIC3Null Then
                    .SIC3 = ""
                Else
                    .SIC3 = tbl_ClientStore.Item(0).SIC3
                End If

                If tbl_ClientStore.Item(0).IsSIC4Null Then
                    .SIC4 = ""
                Else
                    .SIC4 = tbl_ClientStore.Item(0).SIC4
                End If

                If tbl_ClientStore.Item(0).IsDoormantCompanyNull Then
                    .DoormantCompany = False
                Else
                    .DoormantCompany = tbl_ClientStore.Item(0).DoormantCompany
                End If

                If tbl_ClientStore.Item(0).IsMemberOfPROOFNull Then
                    .MemberOfProof = False
                Else
                    .MemberOfProof = tbl_ClientStore.Item(0).MemberOfPROOF
                End If

                If tbl_ClientStore(0).IsCharityRegistrationNumberNull Then
                    .CharityRegistrationNumber = String.Empty
                Else
                    .CharityRegistrationNumber = tbl_ClientStore(0).CharityRegistrationNumber
                End If

                If tbl_ClientStore(0).IsCountryForLegislationNull Then
                    .CountryOfLegislation = String.Empty
                Else
                    .CountryOfLegislation = tbl_ClientStore(0).CountryForLegislation
                End If

                If tbl_ClientStore(0).IsOpenspaceUsernameNull Then
                    .OpenspaceUsername = String.Empty
                Else
                    .OpenspaceUsername = tbl_ClientStore(0).OpenspaceUsername
                End If

                If tbl_ClientStore(0).IsClientConsentGivenNull Then
                    .ClientConsentGiven = False
                Else
                    .ClientConsentGiven = tbl_ClientStore(0).ClientConsentGiven
                End If

                If tbl_ClientStore(0).IsClientCompanyGUIDNull Then
                    .ClientCompanyGUID = ""
                Else
                    .ClientCompanyGUID = tbl_ClientStore(0).ClientCompanyGUID
                End If

                ' Registered address parts come from the first contact row. Each text part except
                ' Postcode is cut to its first 50 characters, so a 62-character first address line
                ' keeps characters 1 to 50. A null country becomes the name of the UNDEF value of
                ' UKAddressTypeCountry.
                If Me.tbl_Contact.Rows.Count > 0 Then

                    If tbl_Contact(0).Is_3CountryNull Then
                        .Country = CHFilerClasses.UKAddressTypeCountry.UNDEF.ToString
                    Else
                        If tbl_Contact(0)._3Country.Length > 50 Then
                            .Country = tbl_Contact(0)._3Country.Substring(0, 50)
                        Else
                            .Country = tbl_Contact(0)._3Country
                        End If

                    End If

                    If tbl_Contact(0).Isitem3Address1Null Then
                        .Premise = ""
                    Else
                        If tbl_Contact(0).item3Address1.Length > 50 Then
                            .Premise = tbl_Contact(0).item3Address1.Substring(0, 50)
                        Else
                            .Premise = tbl_Contact(0).item3Address1
                        End If
                    End If

                    If tbl_Contact(0).Isitem3Address2Null() Then
                        .Street = ""
                    Else
                        If tbl_Contact(0).item3Address2.Length > 50 Then
                            .Street = tbl_Contact(0).item3Address2.Substring(0, 50)
                        Else
                            .Street = tbl_Contact(0).item3Address2
                        End If
                    End If

                    If tbl_Contact(0).Isitem3Address3Null() Then
                        .PostTown = ""
                    Else
                        If tbl_Contact(0).item3Address3.Length > 50 Then
                            .PostTown = tbl_Contact(0).item3Address3.Substring(0, 50)
                        Else
                            .PostTown = tbl_Contact(0).item3Address3
                        End If
                    End If

                    If tbl_Contact(0).Isitem3Address4Null() Then
                        .County = ""
                    Else
                        If tbl_Contact(0).item3Address4.Length > 50 Then
                            .County = tbl_Contact(0).item3Address4.Substring(0, 50)
                        Else
                            .County = tbl_Contact(0).item3Address4
                        End If
                    End If

                    If tbl_Contact(0).Isitem3PostcodeNull() Then
                        .Postcode = ""
                    Else
                        .Postcode = tbl_Contact(0).item3Postcode
                    End If
                    ' Tells the rest of the form that an address was loaded; the branch below sets
                    ' it True and blanks the address parts instead.
                    NoCurrent_RegAddress = False
                Else
                    NoCurrent_RegAddress = True
                    .Premise = ""
                    .Street = ""
                    .PostTown = ""
                    .County = ""
                    .Postcode = ""

                End If

                ' Only the first company-fields row is read. The reference date month and day are
                ' assigned only when there is no such row, to an empty string and two spaces; when
                ' a row exists they are not set here.
                If tbl_ClientCompanyFields.Rows.Count > 0 Then
                    If tbl_ClientCompanyFields(0).IsAuthenticationCodeNull Then
                        .CAC = ""
                    Else
                        .CAC = tbl_ClientCompanyFields(0).AuthenticationCode
                    End If
                    ' Dissolution and incorporation dates follow the same null and minimum-date
                    ' rule as the client store dates above.
                    If tbl_ClientCompanyFields(0).IsCessationDateNull Then
                        .DateDissolved = General.UI.EmptyDateMask
                    Else
                        If tbl_ClientCompanyFields(0).CessationDate.ToString = General.UI.DBMinDate Then
                            .DateDissolved = General.UI.EmptyDateMask
                        Else
                            .DateDissolved = tbl_ClientCompanyFields(0).CessationDate
                        End If

                    End If
                    If tbl_ClientCompanyFields(0).IsIncorporationDateNull Then
                        .DateOfIncorporation = General.UI.EmptyDateMask
                    Else
                        If tbl_ClientCompanyFields(0).IncorporationDate.ToString = General.UI.DBMinDate Then
                            .DateOfIncorporation = General.UI.EmptyDateMask
                        Else
                            .DateOfIncorporation = tbl_ClientCompanyFields(0).IncorporationDate
                        End If

                    End If
                    If tbl_ClientCompanyFields(0).IsPAYERefNull Then
                        .PAYE_Ref = ""
                    Else
                        ' The PAYE reference is stored in upper case.
                        .PAYE_Ref = tbl_ClientCompanyFields(0).PAYERef.ToUpper
                    End If
                Else
                    .CAC = ""
                    .AC_RefDate_Month = ""
                    .AC_RefDate_Day = "  "
                    .DateDissolved = General.UI.EmptyDateMask
                    .DateOfIncorporation = General.UI.EmptyDateMask
                    .PAYE_Ref = ""
                End If

            End With

            ' The new row joins any rows the table already holds; the table is not cleared here,
            ' so a second call adds a second row.
            tbl_CombinedRegister.Rows.Add(newCombinedRegisterRow)
            ' AcceptChanges marks the new row as Unchanged, so it is not treated as a pending
            ' insert, and later edits show as modifications of it.
            tbl_CombinedRegister.AcceptChanges()
            ' After a successful Add the row count is at least one, so this path normally returns
            ' False.
            If tbl_CombinedRegister Is Nothing Or tbl_CombinedRegister.Rows.Count < 1 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Switches the lock button between its two looks and disables the assigned-to control while
    ''' locked. Locking also makes the button visible, but unlocking changes only its text and image
    ''' and leaves visibility as it was. The load calls this with True when the client store record
    ''' has a LockedTo value and with False otherwise.
    ''' </summary>
    Public Sub SetLocked(ByVal bLock As Boolean)
        With cmdLocked
            If bLock Then
                .Text = "Locked"
                .Image = My.Resources.lock
                .Visible = True
            Else
                .Text = "Lock"
                .Image = My.Resources.unlock
            End If
        End With
        MAssignedTo.Enabled = (Not bLock)
    End Sub


End Class
