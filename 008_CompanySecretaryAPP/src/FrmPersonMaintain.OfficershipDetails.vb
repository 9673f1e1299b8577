' Handles checks and officership details for the person maintenance form: checking the client
' reference, the previous-name dialog, keeping default authorisation and occupation values in step
' with the officer tab, service address choices, authorisation code rules, reloading the form, and
' flagging appointment-date changes. Validators share m_FirstSet and m_FirstErrorControl so that
' only the first failing control is recorded while ErrorProvider1 marks every failure. bLoading
' and bUpdate stop handlers from reacting to values the code writes itself. GotFocus handlers set
' bedit, and the matching Validating handlers read it and then clear it, so only dates the user
' has focused can raise a change flag.
Imports System.ComponentModel
Imports CompanySecretary_APP.General.CustomerGlobal
Imports ClientManager_BLL
Imports ClientManager_DAL.ds_ClientManager

Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

#Region "Validation"

    ''' <summary>
    ''' Returns False when the reference fails a check, and marks the failure on ErrorProvider1. A
    ''' blank or all-space reference skips every check and returns True.
    ''' </summary>
    Public Function ValidateAllModes() As Boolean
        Dim bValid As Boolean = True
        ' If an earlier check in the same pass has already set m_FirstSet, its tab and control are
        ' kept. Otherwise the tab is reset to UiPerson and the control to Nothing, so the first
        ' failure found here is the one recorded.
        If m_FirstSet Then
        Else
            m_MainErrorTab = "UiPerson"
            m_SubErrorTab = String.Empty
            m_SubErrorTabPage = String.Empty
            m_FirstErrorControl = Nothing
        End If
        'Reference
        If String.IsNullOrEmpty(tb_Reference.Text.Trim) = False Then
            ' A non-null cOrgRow means an existing record. Uniqueness is then only checked if the
            ' reference has changed, so a record does not clash with its own code. Example: stored
            ' "abc1" and typed " ABC1 " both become "ABC1", and the lookup is skipped.
            If Not (cOrgRow Is Nothing) Then
                'If they are the same then ignore uniqueness.
                If cOrgRow("Reference").ToString.ToUpper.Trim <> tb_Reference.Text.ToUpper.Trim Then
                    If clsOptionsManager.IsUniqueClientCode(tb_Reference.Text.Trim) = False Then
                        If m_FirstSet = False Then
                            m_FirstSet = True
                            m_FirstErrorControl = tb_Reference
                        End If
                        ErrorProvider1.SetError(tb_Reference, "The Client ID must be unique")
                        bValid = False
                    End If
                End If
            Else
                ' A new record has no stored code to compare with, so any non-blank reference is
                ' checked for uniqueness.
                If clsOptionsManager.IsUniqueClientCode(tb_Reference.Text.Trim) = False Then
                    If m_FirstSet = False Then
                        m_FirstSet = True
                        m_FirstErrorControl = tb_Reference
                    End If
                    ErrorProvider1.SetError(tb_Reference, "The Client ID must be unique")
                    bValid = False
                End If
            End If
            ' The length is measured before trimming, so surrounding spaces count. Because
            ' SetError keeps one message per control, this message replaces a uniqueness message
            ' set just above.
            If tb_Reference.Text.Length > 15 Then
                If m_FirstSet = False Then
                    m_FirstSet = True
                    m_FirstErrorControl = tb_Reference
                End If
                ErrorProvider1.SetError(tb_Reference, "The Client ID must not be greater than 15 characters")
                bValid = False
            End If
        End If
        Return bValid
    End Function

#End Region

#Region "Officership details"

#Region "Name"


    ''' <summary>
    ''' Opens the prev name form to add this officer's previous name
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub bt_PrevName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_PrevName.Click, bt_PreviousName.Click
        ' Uses the form's default instance. After the Dispose below, the next access to
        ' frm_PreviousOfficerName creates a new instance, so each click starts with a fresh dialog
        ' seeded from the stored values.
        Dim Showform As frm_PreviousOfficerName
        Showform = frm_PreviousOfficerName
        ' The dialog is filled with the previous name stored from the last time it was used, so
        ' reopening it shows what was entered before.
        Showform.dd_PrevName_Title.SelectedItem = StorePrevious_Title
        Showform.tb_PrevName_Forenames.Text = _StorePrevious_Forenames
        Showform.tb_PrevName_Surname.Text = _StorePrevious_Surname
        'Pass details to previous name form
        Showform.pTitle = MTitle.Value
        Showform.pForenames = tb_Forenames.Text
        Showform.pSurname = tb_Surname.Text
        'Pop up the form
        Showform.ShowDialog()

        ' The dialog result is not read, so the stored values follow whatever the three fields
        ' hold when the dialog closes. They are only written back when at least one of them
        ' differs.
        If _
        _StorePrevious_Title <> Showform.dd_PrevName_Title.SelectedItem OrElse _
        _StorePrevious_Forenames <> Showform.tb_PrevName_Forenames.Text OrElse _
        _StorePrevious_Surname <> Showform.tb_PrevName_Surname.Text Then
            _StorePrevious_Title = Showform.dd_PrevName_Title.SelectedItem
            _StorePrevious_Forenames = Showform.tb_PrevName_Forenames.Text
            _StorePrevious_Surname = Showform.tb_PrevName_Surname.Text
        End If

        'Tidy up
        Showform.Dispose()
        Showform = Nothing

    End Sub

#End Region

    ''' <summary>
    ''' Checks to see if the 'Use Default Auth' checkbox is checked, if so it updates the Auth fiels in the Officer Tab
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cb_UseDefaultAuth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_UseDefaultAuth.CheckedChanged, cb_Name_DataChanged.CheckedChanged
        ' Ignores the change while the form is loading, so values that are bound or reloaded do
        ' not trigger the default copy or the download difference logic.
        If Not bLoading Then
            ' Runs whether the box is being checked or cleared. SetupDefaultsAuths either copies
            ' the defaults and locks the officer panel, or unlocks it.
            SetupDefaultsAuths(cb_UseDefaultAuth.Checked)

            If cb_UseDefaultAuth.Checked Then
                If IsHuman Then
                    ' The occupation difference logic below only applies to a download where a
                    ' Companies House officer was matched and _pOfficer is loaded.
                    If Is_Download AndAlso CHOfficerFound Then
                        If (_pOfficer IsNot Nothing) Then
                            'Check the occupation
                            If PersonKey = 0 Then
                                ' For a new person (PersonKey = 0), both occupation boxes and
                                ' their tooltips are cleared first, so Set_CHView fills the
                                ' default box from the downloaded occupation, which is trimmed and
                                ' in proper case, and not from stale text.
                                tb_DefaultOccupation.Text = String.Empty
                                tb_OfficerOccupation.Text = String.Empty
                                ToolTip1.SetToolTip(tb_DefaultOccupation, String.Empty)
                                ToolTip1.SetToolTip(tb_OfficerOccupation, String.Empty)
                                General.DownloadView.Set_CHView(tb_DefaultOccupation, ToolTip1, StrConv(_pOfficer.OfficerOccupation, vbProperCase).Trim, False, PersonKey = 0, 0, Nothing)
                            End If
                            'Install Download Functionality for the officer occupation - checks for differences between CH and Client Manager
                            If General.DownloadView.Set_CHView(tb_OfficerOccupation, ToolTip1, StrConv(_pOfficer.OfficerOccupation, vbProperCase).Trim, False, PersonKey = 0, 0, Nothing) Then
                                ' Looks for an existing occupation difference by field name. A new
                                ' difference is only built when none is found, so repeated
                                ' toggling does not add duplicates through this path.
                                If m_bindlstOfficerDDiffs IsNot Nothing Then
                                    Dim listDDiffs = m_bindlstOfficerDDiffs.ToList()
                                    Dim CFDiff = listDDiffs.Find(Function(x) x.FieldName = Utility.OfficerFields.OfficerOccupation.ToString())
                                    If CFDiff Is Nothing Then
                                        CFDiff = New DownloadDifference("Officer",
                                                                        Utility.OfficerFields.OfficerOccupation,
                                                                        tb_OfficerOccupation.Text,
                                                                        _pOfficer.OfficerOccupation,
                                                                        0)

                                        ' Contains uses the list's equality for
                                        ' DownloadDifference. An equal entry is removed and marked
                                        ' Dirty; otherwise the new entry is added with Dirty
                                        ' cleared. DDiffBindListRefetch then rebinds the list so
                                        ' the difference display shows the change.
                                        If (m_bindlstOfficerDDiffs.Contains(CFDiff)) Then
                                            CFDiff.Dirty = True
                                            m_bindlstOfficerDDiffs.Remove(CFDiff)
                                        Else
                                            CFDiff.Dirty = False
                                            m_bindlstOfficerDDiffs.Add(CFDiff)
                                        End If

                                        DDiffBindListRefetch()
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' Runs after every change made while the form is not loading, whether the box was
            ' checked or cleared, so later occupation handling sees the values just set.
            OfficerOccupationChanges()
        End If
    End Sub

    ''' <summary>
    ''' Sets up details within the default authorisation fields. This is useful when some data is inherited from a parent client.
    ''' This sub also allows for setting the 'Use Default Auth' checkbox ON or OFF, hence the boolean parameter.
    ''' </summary>
    ''' <param name="bChecked">Represents whether the 'Use Default Auth' check box should be checked.</param>
    ''' <remarks>Based on the bChecked parameter, the visiblity and the check box state of the 'Use Default Auth' checkbox is set.
    ''' Ensures auth drop down/ dependencies are initially bypassed which updates the OfficerTab Auth Items with the changes.</remarks>
    Private Sub SetupDefaultsAuths(ByVal bChecked As Boolean)
        ' When checked, the officer tab copies the default fields and its panel is disabled so the
        ' two cannot diverge. A corporate officer copies forename and surname; an individual
        ' copies occupation.
        If bChecked Then 'Default behaviour
            If Not _IsHuman Then 'Default Corporate Auth setup
                Me.PnlOfficerNames.Enabled = False
                tb_officerforname.Text = tb_DefaultOfficerForename.Text
                tb_officersurname.Text = tb_DefaultOfficerSurname.Text
            Else 'Default Individual Auth setup
                Me.PnlOcc.Enabled = False
                tb_OfficerOccupation.Text = tb_DefaultOccupation.Text
            End If
        Else 'Non-Default Behaviour
            ' When cleared, the auth group is hidden, the matching officer panel is unlocked for
            ' its own values, and the default occupation box is tinted.
            gp_Auth.Visible = False
            If Not _IsHuman Then
                Me.PnlOfficerNames.Enabled = True
            Else 'Individual
                Me.PnlOcc.Enabled = True
            End If
            tb_DefaultOccupation.BackColor = ColorTranslator.FromHtml("#FFE9E3")
        End If
    End Sub

#End Region

#Region "Address"
#Region "Service Address"
    ''' <summary>
    ''' this might need to become the Officership Details Address PNL
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rb_ResidentailAddress_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_ResidentailAddress.CheckedChanged
        ' CheckedChanged fires on both check and uncheck, so this only acts when the button
        ' becomes checked, and not while bUpdate shows another address write is in progress.
        If (rb_ResidentailAddress.Checked = True And bUpdate = False) Then
            If (Is_Download AndAlso CHOfficerFound) Then
                ' The Companies House view and differences for the service address radio are set
                ' before the fields are overwritten. OfficerKey = 0 tells that call the officer
                ' record is new.
                SetOfficerServiceAddressRadioCHViewAndDifferences(Me._pOfficer, (OfficerKey = 0))
            End If
            ' Holding bUpdate True during the copy makes handlers that test it, such as the other
            ' address radio handlers here, ignore these writes.
            bUpdate = True
            tb_ServiceAdd1.Text = tb_Premise.Text
            tb_ServiceAdd2.Text = tb_Street.Text
            tb_ServiceTown.Text = tb_Town.Text
            tb_ServiceCounty.Text = tb_County.Text
            tb_ServicePostcode.Text = tb_Postcode.Text
            ' Both SelectedItem and Value are copied so the service country combo shows and stores
            ' the same country as the residential one.
            MServiceCountry.SelectedItem = MCountryCombo.SelectedItem
            MServiceCountry.Value = MCountryCombo.Value
            bUpdate = False

            ' For a matched download, the move-address group is hidden because the service address
            ' now just mirrors the residential address.
            If (Is_Download AndAlso CHOfficerFound) Then
                gp_MoveAddress.Visible = False
                'Remove the blueish color gradient.
                SetServiceAddressColorBG(Color.White)
            End If

            ' The service fields are disabled because they now copy the residential address.
            EnableandDisableServiceAddress(False)
            bedit = True
            CheckServiceAddress(False)
        End If
    End Sub


    Private Sub rb_RegisteredOfficeAddress_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_RegisteredOfficeAddress.CheckedChanged
        ' Three guards: not loading, no address write in progress, and the button has just become
        ' checked. Only a user's choice applies the registered office detail.
        If Not bLoading Then
            If Not bUpdate Then
                If (rb_RegisteredOfficeAddress.Checked = True) Then
                    If (Is_Download AndAlso CHOfficerFound) Then
                        SetOfficerServiceAddressRadioCHViewAndDifferences(Me._pOfficer, (OfficerKey = 0))
                    End If
                    SetRegisteredOfficeAddressDetail(False)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes the registered office wording into the service address. Client type "llp", in any
    ''' case, gets the LLP wording; every other type gets the Company wording.
    ''' </summary>
    Public Sub SetDefaultRegOffice(Optional ByVal DoThePSC As Boolean = False)
        If General_SelectedClient.Type.ToLower = "llp" Then
            RegOfficeText = "The LLP's Registered Office"
        Else
            RegOfficeText = "The Company's Registered Office"
        End If
        ' With DoThePSC False, only the officer service address is set. The PSC fields below are
        ' left untouched because of the Exit Sub.
        If DoThePSC = False Then
            'Add service Address
            bUpdate = True
            tb_ServiceAdd1.Text = RegOfficeText
            tb_ServiceAdd2.Text = String.Empty
            tb_ServiceTown.Text = String.Empty
            tb_ServiceCounty.Text = String.Empty
            tb_ServicePostcode.Text = String.Empty
            MServiceCountry.SelectedItem = Nothing
            MServiceCountry.Value = String.Empty
            bUpdate = False
            ' On any download the move-address group is hidden, whether or not a Companies House
            ' officer was matched.
            If (Is_Download) Then
                gp_MoveAddress.Visible = False
            End If

            EnableandDisableServiceAddress(False)
            Exit Sub

        End If
        ' The PSC branch writes the PSC service fields without setting bUpdate and does not change
        ' whether they are enabled.
        tb_ServiceAdd1PSC.Text = RegOfficeText
        tb_ServiceAdd2PSC.Text = String.Empty
        tb_ServiceTownPSC.Text = String.Empty
        tb_ServiceCountyPSC.Text = String.Empty
        tb_ServicePostcodePSC.Text = String.Empty
        MServiceCountryPSC.SelectedItem = Nothing
        MServiceCountryPSC.Value = String.Empty

    End Sub

    Private Sub rb_OtherAddress_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_OtherAddress.CheckedChanged
        ' Runs only for a user change outside loading and outside another address write. The
        ' checks inside then act only when the button became checked.
        If (bLoading = False And bUpdate = False) Then
            If rb_OtherAddress.Checked Then
                'add record in 'address' table in database and bind required fields
                bedit = True
                bUpdate = True
                If (Is_Download AndAlso CHOfficerFound) Then
                    ' Reads the pOfficer property, unlike the other radio handlers, which read the
                    ' _pOfficer field. For a matched download the fields get the radio button's
                    ' background colour.
                    SetOfficerServiceAddressRadioCHViewAndDifferences(Me.pOfficer, (OfficerKey = 0))
                    SetServiceAddressColorBG(rb_OtherAddress.BackColor)

                End If
                bUpdate = False
                Dim check As Integer = Person_Key
                EnableandDisableServiceAddress(True)

                ' bLoading is held True while the stored service address is written in, so
                ' loading-guarded handlers, including this one and the registered office one,
                ' ignore those writes.
                bLoading = True
                PopulateServiceAddressFields()
                bLoading = False

                ' Runs after the guard is released, then CheckServiceAddress(False) runs with the
                ' fields already filled.
                PopulateDownloadServiceAddressBlock()
                CheckServiceAddress(False)
                ' For a matched download, the move-address group is shown only while Other Address
                ' is still checked.
                If (Is_Download AndAlso CHOfficerFound) Then
                    If rb_OtherAddress.Checked Then
                        gp_MoveAddress.Visible = True
                    Else
                        gp_MoveAddress.Visible = False
                    End If
                End If
            End If
            bedit = False
        End If
    End Sub

    ''' <summary>
    ''' Disables the Service Address Textfields when the Residential Address radio button is selected
    ''' </summary>
    ''' <param name="Benable">indicates if the Service Address textfields should be enabled or disabled</param>
    ''' <remarks></remarks>
    Public Sub EnableandDisableServiceAddress(ByVal Benable As Boolean)
        ' Affects only the officer service address controls. The PSC service fields have their own
        ' controls and are not touched.
        tb_ServiceAdd1.Enabled = Benable
        tb_ServiceAdd2.Enabled = Benable
        tb_ServiceTown.Enabled = Benable
        tb_ServiceCounty.Enabled = Benable
        tb_ServicePostcode.Enabled = Benable
        MServiceCountry.Enabled = Benable
    End Sub
#End Region
    ''' <summary>
    ''' Writes any amends to current address
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Update_OtherAddress() As Boolean
        ' Returns True when the save failed, which is the opposite of a success flag.
        Dim bErrorFound As Boolean = False
        Try
            Dim AddressBLL As New CVCompanyAddressesBLL
            Dim oAddressRow As CVCompanyAddressesRow
            Dim ID As Integer

            ' Expects tbl_CVCompanyAddresses to hold at least one row and edits the first. An
            ' empty table raises an exception, which is rethrown to the caller.
            oAddressRow = tbl_CVCompanyAddresses(0)

            With oAddressRow
                .CompanyID = _OfficerKey
                .AddressTypeID = 2
                ' Each value is trimmed and then cut to its column size: 50, 50, 50, 30 and 10
                ' characters. A 60-character first line keeps its first 50 characters.
                .Address1 = Strings.Left(tb_ServiceAdd1.Text.Trim, 50)
                .Address2 = Strings.Left(tb_ServiceAdd2.Text.Trim, 50)
                .PostTown = Strings.Left(tb_ServiceTown.Text.Trim, 50)
                .County = Strings.Left(tb_ServiceCounty.Text.Trim, 30)
                .Postcode = Strings.Left(tb_ServicePostcode.Text.Trim, 10)
                .Country = MServiceCountry.Value
            End With

            ' Any value other than exactly 1 from Update is treated as a failure.
            ID = AddressBLL.Update(tbl_CVCompanyAddresses)
            If ID <> 1 Then
                bErrorFound = True
            End If
        Catch ex As Exception
            ' Rethrows with the original stack, so callers get the exception and not a True
            ' result.
            Throw
        End Try
        Return bErrorFound
    End Function
#End Region

#Region "Auth"

    ''' <summary>
    ''' If the 'USE Default Auth' checkbox is checked user selecyts an Auth from the dropdown
    ''' and leaves it, the OfficerTab updates with the same value
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dd_Auth1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dd_Auth1.Leave
        ' When defaults are on, the chosen item is copied to the officer tab. Leaving the dropdown
        ' with an empty code skips validation, so no "Auth details are required" error appears
        ' before the user has typed.
        If cb_UseDefaultAuth.Checked Then
            dd_OfficerAuth1.SelectedItem = dd_Auth1.SelectedItem
        End If
        If tb_Auth1.Text = String.Empty Then Exit Sub
        ' AuthValidation returns True when it sets an error. A False result means the pair is
        ' valid, so any earlier error marks on both controls are cleared.
        If Not AuthValidation(dd_Auth1, tb_Auth1) Then
            ErrorProvider1.SetError(tb_Auth1, String.Empty)
            ErrorProvider1.SetError(dd_Auth1, String.Empty)
        End If
    End Sub

    Private Sub dd_Auth2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dd_Auth2.Leave
        If cb_UseDefaultAuth.Checked Then
            dd_OfficerAuth2.SelectedItem = dd_Auth2.SelectedItem
        End If
        If tb_Auth2.Text = String.Empty Then Exit Sub
        If Not AuthValidation(dd_Auth2, tb_Auth2) Then
            ErrorProvider1.SetError(tb_Auth2, String.Empty)
            ErrorProvider1.SetError(dd_Auth2, String.Empty)
        End If
    End Sub

    Private Sub dd_Auth3_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dd_Auth3.Leave
        If cb_UseDefaultAuth.Checked Then
            dd_OfficerAuth3.SelectedItem = dd_Auth3.SelectedItem
        End If
        If tb_Auth3.Text = String.Empty Then Exit Sub
        If Not AuthValidation(dd_Auth3, tb_Auth3) Then
            ErrorProvider1.SetError(tb_Auth3, String.Empty)
            ErrorProvider1.SetError(dd_Auth3, String.Empty)
        End If
    End Sub

    Private Sub tb_Auth1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_Auth1.Leave
        ' The code is upper-cased before it is copied, so the default and officer tabs hold the
        ' same case.
        tb_Auth1.Text = tb_Auth1.Text.ToUpper
        If cb_UseDefaultAuth.Checked Then
            tb_OfficerAuth1.Text = tb_Auth1.Text.ToUpper
        End If
        If Not AuthValidation(dd_Auth1, tb_Auth1) Then
            ErrorProvider1.SetError(tb_Auth1, String.Empty)
            ErrorProvider1.SetError(dd_Auth1, String.Empty)
        End If
    End Sub

    Private Sub tb_Auth2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_Auth2.Leave
        tb_Auth2.Text = tb_Auth2.Text.ToUpper
        If cb_UseDefaultAuth.Checked Then
            tb_OfficerAuth2.Text = tb_Auth2.Text.ToUpper
        End If
        If Not AuthValidation(dd_Auth2, tb_Auth2) Then
            ErrorProvider1.SetError(tb_Auth2, String.Empty)
            ErrorProvider1.SetError(dd_Auth2, String.Empty)
        End If
    End Sub

    Private Sub tb_Auth3_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_Auth3.Leave
        tb_Auth3.Text = tb_Auth3.Text.ToUpper
        If cb_UseDefaultAuth.Checked Then
            tb_OfficerAuth3.Text = tb_Auth3.Text.ToUpper
        End If
        If Not AuthValidation(dd_Auth3, tb_Auth3) Then
            ErrorProvider1.SetError(tb_Auth3, String.Empty)
            ErrorProvider1.SetError(dd_Auth3, String.Empty)
        End If
    End Sub

    ''' <summary>
    ''' The officer tab fields only validate themselves. Nothing is copied back to the default
    ''' fields.
    ''' </summary>
    Private Sub tb_OfficerAuth1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_OfficerAuth1.Leave
        tb_OfficerAuth1.Text = tb_OfficerAuth1.Text.ToUpper
        If Not AuthValidation(dd_OfficerAuth1, tb_OfficerAuth1) Then
            ErrorProvider1.SetError(tb_OfficerAuth1, String.Empty)
            ErrorProvider1.SetError(dd_OfficerAuth1, String.Empty)
        End If
    End Sub

    Private Sub tb_OfficerAuth2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_OfficerAuth2.Leave
        tb_OfficerAuth2.Text = tb_OfficerAuth2.Text.ToUpper
        If Not AuthValidation(dd_OfficerAuth2, tb_OfficerAuth2) Then
            ErrorProvider1.SetError(tb_OfficerAuth2, String.Empty)
            ErrorProvider1.SetError(dd_OfficerAuth2, String.Empty)
        End If
    End Sub

    Private Sub tb_OfficerAuth3_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_OfficerAuth3.Leave
        tb_OfficerAuth3.Text = tb_OfficerAuth3.Text.ToUpper
        If Not AuthValidation(dd_OfficerAuth3, tb_OfficerAuth3) Then
            ErrorProvider1.SetError(tb_OfficerAuth3, String.Empty)
            ErrorProvider1.SetError(dd_OfficerAuth3, String.Empty)
        End If
    End Sub

    Private Sub dd_OfficerAuth1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dd_OfficerAuth1.Leave
        ' As with the default dropdowns, an empty officer code skips validation when the dropdown
        ' loses focus.
        If tb_OfficerAuth1.Text = String.Empty Then Exit Sub
        If Not AuthValidation(dd_OfficerAuth1, tb_OfficerAuth1) Then
            ErrorProvider1.SetError(tb_OfficerAuth1, String.Empty)
            ErrorProvider1.SetError(dd_OfficerAuth1, String.Empty)
        End If
    End Sub

    Private Sub dd_OfficerAuth2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dd_OfficerAuth2.Leave
        If tb_OfficerAuth2.Text = String.Empty Then Exit Sub
        If Not AuthValidation(dd_OfficerAuth2, tb_OfficerAuth2) Then
            ErrorProvider1.SetError(tb_OfficerAuth2, String.Empty)
            ErrorProvider1.SetError(dd_OfficerAuth2, String.Empty)
        End If
    End Sub

    Private Sub dd_OfficerAuth3_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dd_OfficerAuth3.Leave
        If tb_OfficerAuth3.Text = String.Empty Then Exit Sub
        If Not AuthValidation(dd_OfficerAuth3, tb_OfficerAuth3) Then
            ErrorProvider1.SetError(tb_OfficerAuth3, String.Empty)
            ErrorProvider1.SetError(dd_OfficerAuth3, String.Empty)
        End If
    End Sub

    ''' <summary>
    ''' The Validating handlers repeat the Leave checks but never set e.Cancel, so an invalid code
    ''' marks the control and does not hold focus.
    ''' </summary>
    Private Sub tb_Auth1_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_Auth1.Validating
        If Not AuthValidation(dd_Auth1, tb_Auth1) Then
            ErrorProvider1.SetError(tb_Auth1, String.Empty)
            ErrorProvider1.SetError(dd_Auth1, String.Empty)
        End If
    End Sub

    Private Sub tb_Auth2_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_Auth2.Validating
        If Not AuthValidation(dd_Auth2, tb_Auth2) Then
            ErrorProvider1.SetError(tb_Auth2, String.Empty)
            ErrorProvider1.SetError(dd_Auth2, String.Empty)
        End If
    End Sub

    Private Sub tb_Auth3_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_Auth3.Validating
        If Not AuthValidation(dd_Auth3, tb_Auth3) Then
            ErrorProvider1.SetError(tb_Auth3, String.Empty)
            ErrorProvider1.SetError(dd_Auth3, String.Empty)
        End If
    End Sub

    Private Sub tb_OfficerAuth1_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_OfficerAuth1.Validating
        If Not AuthValidation(dd_OfficerAuth1, tb_OfficerAuth1) Then
            ErrorProvider1.SetError(tb_OfficerAuth1, String.Empty)
            ErrorProvider1.SetError(dd_OfficerAuth1, String.Empty)
        End If
    End Sub

    Private Sub tb_OfficerAuth2_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_OfficerAuth2.Validating
        If Not AuthValidation(dd_OfficerAuth2, tb_OfficerAuth2) Then
            ErrorProvider1.SetError(tb_OfficerAuth2, String.Empty)
            ErrorProvider1.SetError(dd_OfficerAuth2, String.Empty)
        End If
    End Sub

    Private Sub tb_OfficerAuth3_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_OfficerAuth3.Validating
        If Not AuthValidation(dd_OfficerAuth3, tb_OfficerAuth3) Then
            ErrorProvider1.SetError(tb_OfficerAuth3, String.Empty)
            ErrorProvider1.SetError(dd_OfficerAuth3, String.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Returns True when it set an error and False when the pair is valid, because the function
    ''' value is never set on the passing paths. Error case one: an item is selected but no code is
    ''' entered. Error case two: a code is entered but no item is selected. A selected item with a
    ''' code goes through AuthText_Validation. A pair with both empty is valid.
    ''' </summary>
    Public Function AuthValidation(ByVal ddControl As ComboBox, ByVal tbcontrol As Control) As Boolean
        If String.IsNullOrEmpty(ddControl.SelectedItem) = False Then
            If String.IsNullOrEmpty(tbcontrol.Text) Then
                If m_FirstSet = False Then
                    m_FirstSet = True
                    m_FirstErrorControl = tbcontrol
                End If
                ErrorProvider1.SetError(tbcontrol, "Auth details are required")
                AuthValidation = True
                Exit Function
            Else
                Dim validationMsg As String
                ' Text is passed ByRef, so VB writes the upper-cased text back to the control
                ' after the call.
                validationMsg = AuthText_Validation(ddControl.SelectedIndex, tbcontrol.Text)
                If validationMsg <> "OK" Then
                    If m_FirstSet = False Then
                        m_FirstSet = True
                        m_FirstErrorControl = tbcontrol
                    End If
                    ErrorProvider1.SetError(tbcontrol, validationMsg)
                    AuthValidation = True
                    Exit Function
                End If
            End If
        ElseIf String.IsNullOrEmpty(tbcontrol.Text) = False Then
            If m_FirstSet = False Then
                m_FirstSet = True
                m_FirstErrorControl = ddControl
            End If
            ErrorProvider1.SetError(ddControl, "Authorisation item is required from the dropdown")
            AuthValidation = True
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' Picks a character rule from the dropdown index, then requires exactly 3 characters. Indices
    ''' outside the listed cases, such as 0 or -1, get only the length rule.
    ''' </summary>
    Private Function AuthText_Validation(ByVal SelectedIndex_In As Integer, ByRef Text_In As String) As String
        Dim Message_Out As String = "OK"

        Select Case SelectedIndex_In
            Case 3 'Alphanumeric
                ' The patterns use *, so an empty string passes the character rule but still fails
                ' the length rule.
                If Not General.Helpers.IsValidPattern(Text_In, "^[a-zA-Z0-9]*$") Then
                    Message_Out = "Only alphanumeric charactres allowed for this authorisation item"
                End If
                ' Letters are upper-cased after the check, so the caller's text comes back in
                ' capitals. Number items are not changed.
                Text_In = Text_In.ToUpper

            Case 1, 5, 6, 7 'String
                If Not General.Helpers.IsValidPattern(Text_In, "^[a-zA-Z]*$") Then
                    Message_Out = "Only Letters allowed for this Authorisation item"
                End If
                Text_In = Text_In.ToUpper

            Case 2, 4 'Number
                If Not General.Helpers.IsValidPattern(Text_In, "^[0-9]*$") Then
                    Message_Out = "Only numbers are allowed for this Authorisation item"
                End If
        End Select
        ' The length message replaces any character message. Example: index 2 with "12A" gives the
        ' numbers-only message, but with "1A34" it gives the 3-character message.
        If Text_In.Length <> 3 Then
            Message_Out = "All Authorisation items must be exactly 3 characters in length"
        End If

        AuthText_Validation = Message_Out
    End Function

#End Region

    ''' <summary>
    ''' Replaces the business objects and data tables with new instances, clears cached rows,
    ''' changes and signals, then reloads the person while bLoading suppresses handlers.
    ''' </summary>
    Public Sub RefreshData()
        oClientStoreBLL = New ClientStoreBLL
        tbl_ClientStore = New ClientManager_DAL.ds_ClientManager.ClientStoreDataTable

        oContactBLL = New ContactBLL
        tbl_Contact = New ClientManager_DAL.ds_ClientManager.ContactDataTable

        oCVofficersBLL = New CVOfficersBLL
        tbl_CVofficers = New ClientManager_DAL.ds_ClientManager.CVOfficersDataTable

        oCVCompanyAddressesBLL = New CVCompanyAddressesBLL
        tbl_CVCompanyAddresses = New ClientManager_DAL.ds_ClientManager.CVCompanyAddressesDataTable

        ' _tbl_Person is cleared in place rather than replaced, so anything bound to it keeps the
        ' same table.
        _tbl_Person.Clear()
        tbl_ClientStore.Clear()
        tbl_Contact.Clear()
        tbl_CVofficers.Clear()
        tbl_CVCompanyAddresses.Clear()
        ' Pending officer changes, change-action marks and the four signals are reset, so the
        ' reload does not report earlier edits.
        m_AllOfficerChanges = Nothing
        ChangeAction.Clear()
        m_NameSignal = False
        m_NationalitySignal = False
        m_ResAddressSignal = False
        m_CountryOfResSignal = False

        'Reload
        bLoading = True
        ProcessExistingPerson()

        'If the officer has been archived, keep the archived status in the list.
        If Me.cboStatus.NotInList AndAlso Me.cboStatus.Text = "Archived" Then
            ' The archived entry is added and selected so the combo can show a status that is not
            ' otherwise in its list.
            Me.cboStatus.Items.Add("Archived")
            Me.cboStatus.SelectedValue = "Archived"
        Else
            ' Any other status gets the archived entry removed, and the view is reset to the
            ' ribbon tab currently selected.
            RemoveArchivedFromList()



            'Reset to view.
            If _IsHuman Then
                SetIndividualview(Me.rib_Person.SelectedTab.Index)
            Else
                SetCorporateview(rib_Person.SelectedTab.Index)
            End If
        End If
        ' CS features are active only when the COSEC licence is active and the person has a CS
        ' job.
        bCSActive = (ModGlobal.COSEC_License.Active AndAlso _HasCSJob)

        ' bLoading is cleared last so handlers only react once the whole reload has finished.
        bLoading = False
    End Sub

#Region "DateAppointed"

    ''' <summary>
    ''' Marks that the user entered the date. cDateAppointed_Validating only flags a change when
    ''' this is set.
    ''' </summary>
    Private Sub cDateAppointed_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cDateAppointed.GotFocus
        bedit = True
    End Sub

    Private Sub cc_PSCFrom_GotFocus(sender As Object, e As EventArgs) Handles cc_PSCFrom.GotFocus
        bedit = True
    End Sub

    Private Sub cDateAppointed_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cDateAppointed.Validating
        ' No flag is raised once the appointment is filed, or when there is no CS job.
        If bFiled Then Exit Sub
        If Not _HasCSJob Then Exit Sub
        If bedit Then
            If cOrgRow Is Nothing Then Exit Sub
            ' A change is flagged only when the stored row has no appointment date and the control
            ' now has text. The data-changed box is then ticked and enabled, marked with
            ' sCHmessage, and the tab pins are refreshed.
            If cOrgRow.IsDateAppointedNull() AndAlso sender.text <> String.Empty Then
                cb_Appointed_DataChanged.Checked = True
                ChangeAction.SetError(cb_Appointed_DataChanged, sCHmessage)
                cb_Appointed_DataChanged.Enabled = True
                SetTabPins()
            End If
            ' bedit is reset whether or not a change was flagged, so later validation without
            ' refocusing does nothing.
            bedit = False
        End If
    End Sub

    Private Sub cc_PSCFrom_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cc_PSCFrom.Validating
        If bPSCFiled Then Exit Sub
        If Not _HasCSJob Then Exit Sub
        If bedit Then
            ' In PSC mode the original officer row is compared, and a flag also needs a non-zero
            ' PSC status. Outside PSC mode PSCOrigin is compared instead.
            If _MyMode = Modes.PSC Then
                If cOrgRow Is Nothing Then
                    Exit Sub
                End If

                If cOrgRow.IsDateAppointedNull() AndAlso sender.text <> String.Empty Then
                    If Me.cbo_PSCStatus.SelectedValue <> 0 Then
                        cb_Appointed_DataChangedPSC.Checked = True
                        ChangeAction.SetError(cb_Appointed_DataChangedPSC, sCHmessage)
                        cb_Appointed_DataChangedPSC.Enabled = True
                        SetTabPins()
                    End If
                End If
                bedit = False

            Else
                If PSCOrigin Is Nothing Then Exit Sub

                If PSCOrigin.IsDateAppointedNull() AndAlso sender.text <> String.Empty Then
                    cb_Appointed_DataChangedPSC.Checked = True
                    ChangeAction.SetError(cb_Appointed_DataChangedPSC, sCHmessage)
                    cb_Appointed_DataChangedPSC.Enabled = True
                    SetTabPins()
                End If
                bedit = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Image 0 of ImageList1 marks pending changes on the status tab. When CH tabs are shown, the
    ''' officer and PSC tabs are marked only when their keys are non-zero, meaning the record
    ''' exists.
    ''' </summary>
    Public Sub SetChangedIcon(ByVal bShow As Boolean)
        If bShow Then
            Me.UiStatus.Image = Me.ImageList1.Images(0)
            If (UiCHData.ShowTabs) Then

                If (Me.OfficerKey <> 0) Then
                    Me.tp_CHOfficer.Image = Me.ImageList1.Images(0)
                End If
                If (Me.PSCKey <> 0) Then
                    Me.tp_CHPSC.Image = Me.ImageList1.Images(0)
                End If
            End If
        Else
            ' Clearing follows the same conditions, so a tab whose key is 0 keeps its current
            ' image.
            Me.UiStatus.Image = Nothing
            If (UiCHData.ShowTabs) Then

                If (Me.OfficerKey <> 0) Then
                    Me.tp_CHOfficer.Image = Nothing
                End If
                If (Me.PSCKey <> 0) Then
                    Me.tp_CHPSC.Image = Nothing
                End If
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Sets bedit on focus, in the same way as the appointment date handlers.
    ''' </summary>
    Private Sub cdateLeft_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cdateLeft.GotFocus
        bedit = True
    End Sub
    ''' <summary>
    ''' Sets bedit on focus for the PSC end date, in the same way as the PSC start date handler.
    ''' </summary>
    Private Sub cc_PSCTo_GotFocus(ByVal send As Object, ByVal e As System.EventArgs) Handles cc_PSCTo.GotFocus
        bedit = True

    End Sub

End Class
