' Loads a stored person, with their client, contact and officer or PSC data, into the form's
' controls, keeps snapshots of the rows as loaded, writes changes back, and validates user input
' before a save. ProcessExistingPerson drives the load: it adds the person row, copies the
' original person and PSC rows, then calls PopulateControls and sets the address radio buttons,
' share grid, PSC status list and tab pins. UpdateOfficer sends name changes to the business
' layer, then updates the officer, the PSC and any other address. The validation functions share
' m_FirstSet, m_FirstErrorControl and the m_*ErrorTab fields, so the first failing control is
' recorded across calls, and each returns True when it finds an error.
Imports System.IO

Imports ClientManager_DAL
Imports ClientManager_BLL
Imports CHDownload
Imports CompanySecretary_APP.General
Imports System.ComponentModel.DataAnnotations
Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form
#Region "PSC"


    ''' <summary>
    ''' When the status shown is already Archived, the item is kept so the combo can still display
    ''' it. Otherwise the item is removed, and any exception from the lookup or the removal is
    ''' swallowed, leaving the list as it was.
    ''' </summary>
    Public Sub RemoveArchivedFromList()
        If cboStatus.Text = "Archived" Then
            Exit Sub
        End If
        'Remove saved Archived to avoid saving it back again.
        Try
            cboStatus.Items.Remove(cboStatus.Items("Archived"))
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Copies the first row of tbl_ClientStore and tbl_Contact into the controls. Each typed column
    ''' is tested with its Is...Null method before it is read, because reading a DBNull column
    ''' through a typed row property throws. A null gives empty text, an unchecked box or a
    ''' SelectedIndex of -1.
    ''' </summary>
    Public Sub PopulateControls()


        'CLIENTSTORE
        With tbl_ClientStore(0)


            If .IsASSIGNEDTONull Then
                mccAssignedTo.SelectedIndex = -1
            Else
                mccAssignedTo.Value = .ASSIGNEDTO
            End If

            If .IsUTYPENull Then
                cboUType.SelectedIndex = -1
            Else
                cboUType.SelectedValue = .UTYPE
            End If

            If .IsSTATUSNull Then
                cboStatus.SelectedIndex = -1
            Else
                cboStatus.SelectedValue = .STATUS
            End If


            ' A UTR whose first ten characters are underscores shows as blank, exactly like a null
            ' UTR. For example, "__________" displays as "".
            If .IsUTRNull Then
                tb_UTR.Text = String.Empty
            ElseIf Strings.Left(.UTR, 10) = "__________" Then
                tb_UTR.Text = String.Empty
            Else
                tb_UTR.Text = .UTR
            End If

            ' Same rule as the UTR, but only three leading underscores are needed to blank the tax
            ' district.
            If .IsTaxDistrictNull Then
                tb_TaxDistrict.Text = String.Empty
            ElseIf Strings.Left(.TaxDistrict, 3) = "___" Then
                tb_TaxDistrict.Text = String.Empty
            Else
                tb_TaxDistrict.Text = .TaxDistrict
            End If

            ' The PAYE reference is always shown in upper case, so a stored "abc" appears as
            ' "ABC".
            If .IsPAYERefNull Then
                tb_PAYERef.Text = String.Empty
            Else
                tb_PAYERef.Text = .PAYERef.ToUpper
            End If


            ' Uses the same three-underscore blanking rule as the tax district.
            If .IsPAYEDistrictNull Then
                tb_PAYEDistrict.Text = String.Empty
            ElseIf Strings.Left(.PAYEDistrict, 3) = "___" Then
                tb_PAYEDistrict.Text = String.Empty
            Else
                tb_PAYEDistrict.Text = .PAYEDistrict
            End If

            If .IsBNAMENull Then
                tb_BusinessName.Text = String.Empty
            Else
                tb_BusinessName.Text = .BNAME
            End If


            If .IsDESCRIPTIONNull Then
                tb_Info.Text = String.Empty
            Else
                tb_Info.Text = tbl_ClientStore(0).DESCRIPTION
            End If

            If .IsOpenspaceUsernameNull Then
                tb_OSUsername.Text = String.Empty
            Else
                tb_OSUsername.Text = .OpenspaceUsername
            End If

            ' The client company GUID has no visible control and travels in the Tag of the
            ' username box. A null GUID leaves an empty string there rather than Nothing.
            If .IsClientCompanyGUIDNull Then
                tb_OSUsername.Tag = String.Empty
            Else
                tb_OSUsername.Tag = .ClientCompanyGUID
            End If

            ' A null consent flag is shown as not given.
            If .IsClientConsentGivenNull Then
                cb_ConsentGiven.Checked = False
            Else
                cb_ConsentGiven.Checked = .ClientConsentGiven
            End If
        End With

        ' Address lines for all three addresses are cut to 50 characters with Strings.Left, which
        ' returns shorter strings unchanged. Postcodes, contact names and phone or email fields
        ' are copied at full length.
        With tbl_Contact(0)
            'ADDRESS 1
            If .Isitem1Address1Null Then tb_Premise.Text = String.Empty Else tb_Premise.Text = Strings.Left(.item1Address1(), 50)
            If .Isitem1Address2Null Then tb_Street.Text = String.Empty Else tb_Street.Text = Strings.Left(.item1Address2, 50)
            If .Isitem1Address3Null Then tb_Town.Text = String.Empty Else tb_Town.Text = Strings.Left(.item1Address3, 50)
            If .Isitem1Address4Null Then tb_County.Text = String.Empty Else tb_County.Text = Strings.Left(.item1Address4, 50)
            If .Isitem1PostcodeNull Then tb_Postcode.Text = String.Empty Else tb_Postcode.Text = .item1Postcode
            ' The country picker has three cases. Null selects the first list entry, an empty
            ' string selects the "UNDEF" value, and any other value is cut to 50 characters and
            ' selected by value.
            If .Is_1CountryNull Then
                MCountryCombo.SelectedIndex = 0
            ElseIf ._1Country = "" Then
                MCountryCombo.Value = "UNDEF"
            Else
                MCountryCombo.Value = Strings.Left(._1Country, 50)
            End If

            'CONTACT 1
            If .IsItem1ContactNull Then tb_ContactName.Text = String.Empty Else tb_ContactName.Text = .Item1Contact
            If .Isitem1SalutationNull Then tb_Salutation.Text = String.Empty Else tb_Salutation.Text = .item1Salutation
            If .Isitem1TelephoneNull Then tb_ContactTelephone.Text = String.Empty Else tb_ContactTelephone.Text = .item1Telephone
            If .Isitem1FaxNull Then tb_ContactFax.Text = String.Empty Else tb_ContactFax.Text = .item1Fax
            If .Isitem1EmailNull Then tb_EmailAddress.Text = String.Empty Else tb_EmailAddress.Text = .item1Email
            If .Isitem1MobileNull Then tb_Mobile.Text = String.Empty Else tb_Mobile.Text = .item1Mobile

            ' ADDRESS 2
            If .Isitem2Address1Null Then tb_Premise2.Text = String.Empty Else tb_Premise2.Text = Strings.Left(.item2Address1(), 50)
            If .Isitem2Address2Null Then tb_Street2.Text = String.Empty Else tb_Street2.Text = Strings.Left(.item2Address2, 50)
            If .Isitem2Address3Null Then tb_Town2.Text = String.Empty Else tb_Town2.Text = Strings.Left(.item2Address3, 50)
            If .Isitem2Address4Null Then tb_County2.Text = String.Empty Else tb_County2.Text = Strings.Left(.item2Address4, 50)
            If .Isitem2PostcodeNull Then tb_Postcode2.Text = String.Empty Else tb_Postcode2.Text = .item2Postcode
            ' Same three-way country rule as address 1, applied to the second address.
            If .Is_2CountryNull Then
                MCountryCombo2.SelectedIndex = 0
            ElseIf ._2Country = "" Then
                MCountryCombo2.Value = "UNDEF"
            Else
                MCountryCombo2.Value = Strings.Left(._2Country, 50)
            End If

            '  CONTACT 2
            If .Isitem2ContactNull Then tb_ContactName2.Text = String.Empty Else tb_ContactName2.Text = .item2Contact
            If .Isitem2SalutationNull Then tb_Salutation2.Text = String.Empty Else tb_Salutation2.Text = .item2Salutation
            If .Isitem2TelephoneNull Then tb_ContactTelephone2.Text = String.Empty Else tb_ContactTelephone2.Text = .item2Telephone
            If .Isitem2FaxNull Then tb_ContactFax2.Text = String.Empty Else tb_ContactFax2.Text = .item2Fax
            If .Isitem2EmailNull Then tb_EmailAddress2.Text = String.Empty Else tb_EmailAddress2.Text = .item2Email
            If .Isitem2MobileNull Then tb_Mobile2.Text = String.Empty Else tb_Mobile2.Text = .item2Mobile

            ' ADDRESS 3
            If .Isitem3Address1Null Then tb_Premise3.Text = String.Empty Else tb_Premise3.Text = Strings.Left(.item3Address1(), 50)
            If .Isitem3Address2Null Then tb_Street3.Text = String.Empty Else tb_Street3.Text = Strings.Left(.item3Address2, 50)
            If .Isitem3Address3Null Then tb_Town3.Text = String.Empty Else tb_Town3.Text = Strings.Left(.item3Address3, 50)
            If .Isitem3Address4Null Then tb_County3.Text = String.Empty Else tb_County3.Text = Strings.Left(.item3Address4, 50)
            If .Isitem3PostcodeNull Then tb_Postcode3.Text = String.Empty Else tb_Postcode3.Text = .item3Postcode
            ' Same three-way country rule as address 1, applied to the third address.
            If .Is_3CountryNull Then
                MCountryCombo3.SelectedIndex = 0
            ElseIf ._3Country = "" Then
                MCountryCombo3.Value = "UNDEF"
            Else
                MCountryCombo3.Value = Strings.Left(._3Country, 50)
            End If

            ' CONTACT 3
            If .Isitem3ContactNull Then tb_ContactName3.Text = String.Empty Else tb_ContactName3.Text = .item3Contact
            If .Isitem3SalutationNull Then tb_Salutation3.Text = String.Empty Else tb_Salutation3.Text = .item3Salutation
            If .Isitem3TelephoneNull Then tb_ContactTelephone3.Text = String.Empty Else tb_ContactTelephone3.Text = .item3Telephone
            If .Isitem3FaxNull Then tb_ContactFax3.Text = String.Empty Else tb_ContactFax3.Text = .item3Fax
            If .Isitem3EmailNull Then tb_EmailAddress3.Text = String.Empty Else tb_EmailAddress3.Text = .item3Email
            If .Isitem3MobileNull Then tb_Mobile3.Text = String.Empty Else tb_Mobile3.Text = .item3Mobile

            ' A null communication preference clears the selection instead of leaving the previous
            ' record's choice in place.
            If .Iscommunication_preferenceNull Then
                cbo_CommPreference.SelectedIndex = -1
            Else
                cbo_CommPreference.SelectedValue = .communication_preference
            End If

        End With


        ' Controls specific to an individual or to a company are filled after the shared ones,
        ' chosen by _IsHuman.
        If _IsHuman = True Then
            PopulateControlsIndi()
        Else
            PopulateControlsCorp()
        End If

        ' The download data is applied last, so whatever it writes to the controls is not
        ' overwritten by the stored values above.
        If Is_Download Then
            PopulateDataDownload(False)
        End If


    End Sub

    ''' <summary>
    ''' Loads an existing person into the form. The original snapshots are taken after the person
    ''' row is added but before the controls are filled, so later comparisons have the values as
    ''' loaded. Any exception is shown in a message box and focus always returns to the surname box.
    ''' </summary>
    Private Function ProcessExistingPerson() As Boolean
        Dim bReturn As Boolean
        Dim bErrorFound As Boolean = False
        Try

            ReportsGroup()

            ' Refresh_OriginalTable reads row 0 of _tbl_Person, so this row must be added before
            ' that call.
            _tbl_Person.Rows.Add(Load_Person_table())

            If bErrorFound = False Then
                Refresh_OriginalTable()
                Refresh_PSCOriginRow()
                cmdLocked.Enabled = True


                CheckAppointedStatusforRoles()

                'Accordingly populate the controls.
                PopulateControls()

                CheckForDuplicates()

                ' The default address radio buttons are only touched outside the all-roles and
                ' contact modes.
                If Not (_MyMode = Modes.ALLROLES) AndAlso Not (_MyMode = Modes.CONTACT) Then
                    'set the Radio Buttons depending on officer/psc.
                    If (_OfficerKey = 0) And (Is_Download) = False Then
                        rb_RegisteredOfficeAddress.Checked = True
                    End If

                    ' The PSC address defaults to the registered office in two cases: in PSC mode
                    ' when no key exists yet, or in other modes when an additional PSC is being
                    ' added with no PSC key.
                    If ((_MyMode = Modes.PSC) AndAlso _OfficerKey = 0) OrElse
                       ((_MyMode <> Modes.PSC) AndAlso PSCAdditional AndAlso PSCKey = 0) Then
                        rb_RegisteredOfficeAddressPSC.Checked = True
                    End If
                End If

                ' Comparing a numeric key with Nothing compares it with 0, so the share class grid
                ' only loads for an officer that already exists. A stored setting
                ' "pmdebugsharesfix" of 1 also passes SharesKey, and the setting defaults to 0
                ' when absent.
                If _OfficerKey <> Nothing Then
                    If GetSetting("cm+", "controls", "pmdebugsharesfix", 0) = 1 Then
                        LoadShareClassGrid(General_SelectedClient.RefNo, CLng(_RefNoIn), CInt(SharesKey))
                    Else
                        LoadShareClassGrid(General_SelectedClient.RefNo, CLng(_RefNoIn))
                    End If
                End If

                'Does this PSC have committed status (other than unconfirmed)? If so, then remove unconfirmed from the cbo_PSCStatus
                Dim ctmechangePSC As Long = 0
                ' Picks the key of the PSC record. In PSC mode the officer key is the PSC key,
                ' otherwise PSCKey is used, and 0 means there is no PSC to check.
                If _MyMode = Modes.PSC Then
                    If OfficerKey <> 0 Then
                        ctmechangePSC = OfficerKey
                    End If
                ElseIf PSCKey <> 0 Then
                    ctmechangePSC = PSCKey
                End If
                ' The flag is reset on every load, so it only stays True when the first status row
                ' is removed below.
                bSubmittedPSC = False
                If ctmechangePSC <> 0 Then
                    ' When the PSC already has a committed status other than unconfirmed, the
                    ' first row of the status list is dropped if its StatementOrdinal is 0. The
                    ' table is then assigned back as the data source so the combo rebinds without
                    ' that row.
                    If clsPSCChangeManager.PSCHasCommitedStatusOtherThanUnconfirmed(ctmechangePSC) Then
                        If Not (cbo_PSCStatus.DataSource Is Nothing) Then
                            Dim OrigDataTable As DataTable = cbo_PSCStatus.DataSource
                            If OrigDataTable(0)("StatementOrdinal") = 0 Then
                                OrigDataTable.Rows.Remove(OrigDataTable(0))
                                cbo_PSCStatus.DataSource = OrigDataTable
                                bSubmittedPSC = True
                            End If
                        End If
                    End If
                End If

                'colours pins for data status 
                SetTabPins()

                SetArchiveCaption()

            Else
                ' This branch only runs if bErrorFound is True at the check above. It shows the
                ' message and sets the flag.
                MsgBox("Error: Can't load Person data")
                bErrorFound = True
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.ActiveControl = tb_Surname
        End Try

    End Function

    ''' <summary>
    ''' The saved last updated original record saved
    ''' SO CAN CHNAGE ANY TIME SAVED and is update in Person table
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Refresh_OriginalTable()
        ' Merging into a new, empty table copies the rows. cOrgRow therefore keeps the person
        ' values as loaded, while ccheckrow points at the live row that the form edits. An empty
        ' _tbl_Person makes the row 0 lookup throw, and Throw passes that to the caller's handler.
        Try
            Dim tbl_PersonOrig As New ClientManager_DAL.ds_ClientManager.PersonDataTable

            tbl_PersonOrig.Merge(_tbl_Person)

            cOrgRow = tbl_PersonOrig(0)
            ccheckrow = _tbl_Person(0)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The saved last updated original record saved
    ''' SO CAN CHNAGE ANY TIME SAVED and is update in Person table
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Refresh_PSCOriginRow()
        ' The PSC snapshot comes from tbl_CVofficers in PSC mode, and otherwise from the whole
        ' table that holds PSCRow. PSCOrigin is the first row of that copy, or Nothing when no
        ' source rows exist.
        Try
            Dim tbl_CVOriginal As New ClientManager_DAL.ds_ClientManager.CVOfficersDataTable
            If _MyMode = Modes.PSC Then
                If tbl_CVofficers.Count > 0 Then
                    tbl_CVOriginal.Merge(tbl_CVofficers)
                End If
            Else
                If Not (PSCRow Is Nothing) Then
                    tbl_CVOriginal.Merge(PSCRow.Table)
                End If
            End If
            If tbl_CVOriginal.Count > 0 Then
                PSCOrigin = tbl_CVOriginal(0)
            Else
                PSCOrigin = Nothing
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' ''' Use setting new row tic to get the new row set up and to set the origin row so that can be copied into output file
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetDownloadRow()
        ' Builds a one-row person table whose only set value is Id "NEW". AcceptChanges marks the
        ' row unchanged so it can serve as the original row for downloaded data, in place of a
        ' stored record.
        Try
            Dim tbl_PersonOrig As New ClientManager_DAL.ds_ClientManager.PersonDataTable

            tbl_PersonOrig.Clear()


            Dim row As ds_ClientManager.PersonRow = tbl_PersonOrig.NewRow()
            row.Id = "NEW"
            'Add row into datatable
            tbl_PersonOrig.Rows.Add(row)
            tbl_PersonOrig.AcceptChanges()

            cOrgRow = tbl_PersonOrig(0)


        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Collects the person field changes as text and passes them, with the reference and officer
    ''' key, to the business layer. In PSC mode only the PSC changes against the first officer row
    ''' are used. Otherwise the officer changes come first, and PSC changes are added when a PSC key
    ''' or an additional PSC exists and PSCRow is set.
    ''' </summary>
    Private Sub UpdateOfficer()
        'if changed name in grid for officer then update commonally person and PSC so only change in one palce

        Dim bPSCPErrorFlag As Boolean = False
        Dim bError As Boolean = False

        Dim strPSCChanges As String

        'The below changes because Persons's weren't updating in the UI unless the PSC table was updated 
        'It now always checks for changes in the officers table (and updates if it exists) and ALSO in PSC (if it exists)

        If _MyMode = Modes.PSC Then
            ' Appending to an unassigned string works because VB treats Nothing as an empty string
            ' in concatenation.
            strPSCChanges &= CheckPersonChangesPSC(tbl_CVofficers(0))
        Else
            strPSCChanges = CheckPersonChanges(tbl_CVofficers(0))
            If PSCKey <> 0 OrElse PSCAdditional Then
                If Not PSCRow Is Nothing Then strPSCChanges &= CheckPersonChangesPSC(PSCRow)
            End If
        End If


        ' An empty change string skips the person update call entirely.
        If strPSCChanges <> String.Empty Then
            oCVofficersBLL.bo_Update_PersonChanges(_RefNoIn, strPSCChanges, _OfficerKey)
        End If

        Try
            'If it's a new OfficerRow already, bError will be set to True
            bError = Update_Officer()
            'Now updating the officer, the PSC needs to be updated too.
            If _MyMode <> Modes.PSC Then
                If PSCKey <> 0 OrElse PSCAdditional Then
                    ' When the PSC is updated, bError takes the result of Update_PSC in place of
                    ' the officer result.
                    If Not PSCRow Is Nothing Then bError = Update_PSC()
                End If
            End If
        Catch ex As Exception
            Throw
        End Try
        ' The other address is written only when no error was reported and the Other Address
        ' option is chosen. It is added when the officer key has no stored address and updated
        ' otherwise.
        If Not bError Then
            If rb_OtherAddress.Checked Then

                Try
                    tbl_CVCompanyAddresses = oCVCompanyAddressesBLL.GetBy_CompanyID(_OfficerKey)
                    If tbl_CVCompanyAddresses.Count = 0 Then
                        bError = Add_OtherAddress()
                    Else
                        bError = Update_OtherAddress()
                    End If
                Catch ex As Exception
                    Throw
                End Try

            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets the to-be-filed-as name. For an individual it is forenames, a space, then surname, so
    ''' forenames X and surname Y give "X Y". This happens when forenames are present or earlier
    ''' forenames were stored, so clearing the forenames still refreshes the name, giving " Y". For
    ''' a company the name in tb_Surname is copied when it is not empty.
    ''' </summary>
    Public Sub Settobefiledas()

        If _IsHuman Then
            If Not (String.IsNullOrEmpty(tb_Forenames.Text)) OrElse _
                _StorePrevious_Forenames <> String.Empty Then
                tb_Tobefiledas = tb_Forenames.Text & " " & tb_Surname.Text
            End If
        Else
            If Not (String.IsNullOrEmpty(tb_Surname.Text)) Then tb_Tobefiledas = tb_Surname.Text
        End If

    End Sub

    ''' <summary>
    ''' Returns True when any person detail fails. General.Helpers.Required adds a message to iTmp
    ''' and returns non-False when a value is missing, and iTmp is renewed after each check so
    ''' messages don't build up. Surname, forenames and gender always take focus, so the last of
    ''' them to fail ends up selected. Title and type only take focus when nothing failed before
    ''' them.
    ''' </summary>
    Public Function ValidateDataHuman() As Boolean
        Dim bError As Boolean
        Dim iTmp As New List(Of General.CompSec_Errors)
        Dim b_ReturnErrors As Boolean = False

        ' ------- SET FIRST ERROR INFO IF IT'S THE FIRST DETECTION OF AN ERROR ---------
        If Not (m_FirstSet) Then

            m_MainErrorTab = "UiPerson"
            m_SubErrorTab = "UiPractice"
            m_SubErrorTabPage = "tp_Detail"

            m_FirstErrorControl = Nothing

        End If

        ' ----------------------------------

        ' ---------- SURNAME --------------
        If General.Helpers.Required(iTmp, tb_Surname.Text, "Surname *") <> False Then
            If Not (m_FirstSet) Then
                m_FirstSet = True
                m_FirstErrorControl = tb_Surname
            End If

            ErrorProvider1.SetError(tb_Surname, General.Helpers.DisplayErrors(iTmp))
            tb_Surname.Select()
            bError = True
        End If
        iTmp = New List(Of General.CompSec_Errors)

        If General.Helpers.Required(iTmp, tb_Forenames.Text, "Forenames *") <> False Then
            If Not (m_FirstSet) Then
                m_FirstSet = True
                m_FirstErrorControl = tb_Forenames
            End If

            ErrorProvider1.SetError(tb_Forenames, General.Helpers.DisplayErrors(iTmp))
            tb_Forenames.Select()
            bError = True
        End If


        If String.IsNullOrEmpty(cboGender.Text.Trim) Then
            If Not m_FirstSet Then
                m_FirstSet = True
                m_FirstErrorControl = cboGender
            End If

            ErrorProvider1.SetError(cboGender, "Gender * is required")
            cboGender.Select()
            bError = True
        End If

        iTmp = New List(Of General.CompSec_Errors)
        ' Required is given an empty string on purpose. It always fails here, but only runs when
        ' MTitle is empty, and serves to build the standard message text.
        If (String.IsNullOrEmpty(MTitle.Value)) AndAlso
            General.Helpers.Required(iTmp, "", "Title *") <> False Then

            If Not (m_FirstSet) Then
                m_FirstSet = True
                m_FirstErrorControl = MTitle
            End If

            ErrorProvider1.SetError(MTitle, General.Helpers.DisplayErrors(iTmp))
            If bError = False Then
                MTitle.Select()
                bError = True

            End If
        End If

        If String.IsNullOrEmpty(cboEntityType.SelectedValue) Then
            If Not m_FirstSet Then
                m_FirstSet = True
                m_FirstErrorControl = cboEntityType
            End If

            ErrorProvider1.SetError(Me.cboEntityType, "A type is required")
            If bError = False Then
                cboEntityType.Select()
                bError = True

            End If

        End If
        'Checks for Gender and Title mis-match
        If Not bError Then
            If Not bTitle_Gender_Check(MTitle.Text, cboGender.Text) Then
                If MsgBox("The title does not match the gender of the client!" + vbNewLine + "Do you want to continue saving?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Gender Mis-Match") <> MsgBoxResult.Yes Then
                    OnlineMandatory.SetError(cboGender, "Gender * Gender and Title mis-match")
                    OnlineMandatory.SetError(MTitle, "Title * Gender and Title mis-match")
                    bError = True
                End If
            End If
        End If

        Return bError
    End Function

    ''' <summary>
    ''' Have to remove setting of botto left error control ( _boterrorcontrol to be set to nothing)
    ''' as done set to Nothing for the officer validation before this call
    ''' </summary>
    ''' <remarks></remarks>
    Public Function ValidateNonShareHolder() As Boolean
        Dim bError As Boolean

        If Not m_FirstSet Then

            m_MainErrorTab = "UiPerson"
            m_SubErrorTab = "UiPractice"
            m_SubErrorTabPage = "tp_Detail"

            m_FirstErrorControl = Nothing

        End If


        ' These three invalid-detail checks mark and select the textbox but do not record it as
        ' the first error.
        If AuthValidation(dd_Auth1, tb_Auth1) Then
            ErrorProvider1.SetError(tb_Auth1, "Please enter valid Authentication details")
            tb_Auth1.Select()
            bError = True
        End If


        If AuthValidation(dd_Auth2, tb_Auth2) Then
            ErrorProvider1.SetError(tb_Auth2, "Please enter valid Authentication details")
            tb_Auth2.Select()
            bError = True
        End If

        If AuthValidation(dd_Auth3, tb_Auth3) Then
            ErrorProvider1.SetError(tb_Auth3, "Please enter valid Authentication details")
            tb_Auth3.Select()
            bError = True
        End If

        If dd_Auth2.SelectedIndex > 0 AndAlso
            dd_Auth1.SelectedIndex > 0 AndAlso
              dd_Auth1.SelectedIndex = dd_Auth2.SelectedIndex Then

            If Not m_FirstSet Then
                m_FirstSet = True
                m_FirstErrorControl = dd_Auth1
            End If
            ErrorProvider1.SetError(tb_Auth1, "The Authenication details must be unique")
            ErrorProvider1.SetError(tb_Auth2, "The Authenication details must be unique")
            bError = True
        End If

        If dd_Auth3.SelectedIndex > 0 AndAlso
            dd_Auth1.SelectedIndex > 0 AndAlso
              dd_Auth1.SelectedIndex = dd_Auth3.SelectedIndex Then

            If Not m_FirstSet Then
                m_FirstSet = True
                m_FirstErrorControl = dd_Auth1
            End If
            ErrorProvider1.SetError(tb_Auth1, "The Authenication details must be unique")
            ErrorProvider1.SetError(tb_Auth3, "The Authenication details must be unique")
            bError = True
        End If

        If dd_Auth2.SelectedIndex > 0 AndAlso
            dd_Auth3.SelectedIndex > 0 AndAlso
              dd_Auth2.SelectedIndex = dd_Auth3.SelectedIndex Then

            If Not m_FirstSet Then
                m_FirstSet = True
                m_FirstErrorControl = dd_Auth2
            End If
            ErrorProvider1.SetError(tb_Auth2, "The Authenication details must be unique")
            ErrorProvider1.SetError(tb_Auth3, "The Authenication details must be unique")
            bError = True
        End If



        'this if statement is to avoid the screen modulating during the Addafterload sub - a probllem as UiLinks is not initialised when Addafterload runs
        Dim bSkipSelectTab As Boolean
        ' A person-tab error switches to the person tab straight away and stops the officer checks
        ' below from switching tabs again.
        If bError Then
            UiLinks.SelectedTab = UiTabPerson
            bSkipSelectTab = True
        End If

        'Officer Authentication checks.
        If Not m_FirstSet Then

            If MyMode = Modes.PSC Then
                m_MainErrorTab = "tp_PSC"
            Else
                m_MainErrorTab = "UiTabOfficer"
            End If
            m_SubErrorTab = String.Empty
            m_SubErrorTabPage = String.Empty

            m_FirstErrorControl = Nothing


        End If

        If AuthValidation(dd_OfficerAuth1, tb_OfficerAuth1) Then
            ErrorProvider1.SetError(tb_OfficerAuth1, "Please enter valid Authentication details")
            tb_OfficerAuth1.Select()
            bError = True
        End If


        If AuthValidation(dd_OfficerAuth2, tb_OfficerAuth2) Then
            ErrorProvider1.SetError(tb_OfficerAuth2, "Please enter valid Authentication details")
            tb_OfficerAuth2.Select()
            bError = True
        End If

        If AuthValidation(dd_OfficerAuth3, tb_OfficerAuth3) Then
            ErrorProvider1.SetError(tb_OfficerAuth3, "Please enter valid Authentication details")
            tb_OfficerAuth3.Select()
            bError = True
        End If

        If dd_OfficerAuth2.SelectedIndex > 0 AndAlso
            dd_OfficerAuth1.SelectedIndex > 0 AndAlso
              dd_OfficerAuth1.SelectedIndex = dd_OfficerAuth2.SelectedIndex Then

            If Not m_FirstSet Then
                m_FirstSet = True
                m_FirstErrorControl = dd_OfficerAuth1
            End If
            ErrorProvider1.SetError(tb_OfficerAuth1, "The Authenication details must be unique")
            ErrorProvider1.SetError(tb_OfficerAuth2, "The Authenication details must be unique")
            bError = True
        End If

        If dd_OfficerAuth3.SelectedIndex > 0 AndAlso
            dd_OfficerAuth1.SelectedIndex > 0 AndAlso
              dd_OfficerAuth1.SelectedIndex = dd_OfficerAuth3.SelectedIndex Then

            If Not m_FirstSet Then
                m_FirstSet = True
                m_FirstErrorControl = dd_OfficerAuth1
            End If
            ' For the officer pairs 1 and 3, and 2 and 3, the duplicate message is placed on the
            ' dropdowns rather than on the textboxes.
            ErrorProvider1.SetError(dd_OfficerAuth1, "The Authenication details must be unique")
            ErrorProvider1.SetError(dd_OfficerAuth3, "The Authenication details must be unique")
            bError = True
        End If

        If dd_OfficerAuth2.SelectedIndex > 0 AndAlso
            dd_OfficerAuth3.SelectedIndex > 0 AndAlso
              dd_OfficerAuth2.SelectedIndex = dd_OfficerAuth3.SelectedIndex Then

            If Not m_FirstSet Then
                m_FirstSet = True
                m_FirstErrorControl = dd_OfficerAuth2
            End If
            ErrorProvider1.SetError(dd_OfficerAuth2, "The Authenication details must be unique")
            ErrorProvider1.SetError(dd_OfficerAuth3, "The Authenication details must be unique")
            bError = True
        End If

        If Not (bSkipSelectTab) AndAlso (bError) Then
            If MyMode = Modes.PSC Then
                UiLinks.SelectedTab = tp_PSC
            Else
                UiLinks.SelectedTab = UiTabOfficer
            End If
        End If
        Return bError

    End Function

    ''' <summary>
    ''' Validates a company, where tb_Surname holds the company name. The name is checked twice with
    ''' the same input, so both checks give the same result and set the same message. Returns True
    ''' only when the name is missing.
    ''' </summary>
    Public Function ValidateDataCorp() As Boolean
        Dim bError As Boolean
        Dim iTmp As New List(Of General.CompSec_Errors)
        Dim b_ReturnErrors As Boolean = False

        ' ------- SET FIRST ERROR INFO IF IT'S THE FIRST DETECTION OF AN ERROR ---------
        If Not (m_FirstSet) Then

            m_MainErrorTab = "UiPerson"
            m_SubErrorTab = String.Empty
            m_SubErrorTabPage = String.Empty

            m_FirstErrorControl = Nothing

        End If

        ' ----------------------------------

        If General.Helpers.Required(iTmp, tb_Surname.Text, "Company Name *") <> False Then
            If Not (m_FirstSet) Then
                m_FirstSet = True
                m_FirstErrorControl = tb_Surname
            End If

            ErrorProvider1.SetError(tb_Surname, General.Helpers.DisplayErrors(iTmp))
            tb_Surname.Select()
            bError = True
        End If

        iTmp = New List(Of General.CompSec_Errors)
        ' ---------- NAME --------------
        If General.Helpers.Required(iTmp, tb_Surname.Text, "Company Name *") <> False Then
            If Not (m_FirstSet) Then
                m_FirstSet = True
                m_FirstErrorControl = tb_Surname
            End If

            ErrorProvider1.SetError(tb_Surname, General.Helpers.DisplayErrors(iTmp))
            tb_Surname.Select()
            bError = True
        End If

        ' ---------- COMPANY TYPE --------------
        If cboEntityType.SelectedValue = "" Then
            dd_CompanyType.SelectedItem = "Other"
            cboEntityType.SelectedValue = "Other"
        End If
        Return bError

    End Function

#End Region




End Class
