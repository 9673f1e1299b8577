' Locks address fields, validates reference inputs and drives the 64-8 authorisation commands for
' the person being maintained. Validating handlers set an ErrorProvider message and cancel the
' focus change on bad input, and their Validated partners clear it. Ribbon commands build a
' CHOutput_64_8Details through Create64_8Class and pass it to a Display64_8 dialog. After the
' dialog, Update64_8View reloads all submissions into m_LstR64_8s and resets which commands are
' enabled. The SA commands store the based-abroad answer in m_BasedAbroad and
' m_BasedAbroadQuestion, so after one answer later SA commands skip the question while that flag
' stays set.
Option Explicit On
Imports ClientManager_BLL
Imports ClientManager_DAL.PersonDALFactory
Imports CompanySecretary_APP.CHOutput

Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

#Region "Disable Address Boxes"
    ''' <summary>
    ''' Disables every address and contact control in all three groups: the unsuffixed set, the "2"
    ''' set and the "3" set. A disabled control cannot take focus. That differs from
    ''' ReadOnlyAddressBoxes, whose read-only text boxes can still be focused and their text
    ''' selected. A control added to any group must be added here too, or it stays editable.
    ''' </summary>
    Private Sub DisableTheAddressBoxes()
        tb_Premise.Enabled = False
        tb_Street.Enabled = False
        tb_Town.Enabled = False
        tb_County.Enabled = False
        tb_Postcode.Enabled = False
        MCountryCombo.Enabled = False
        tb_ContactName.Enabled = False
        tb_ContactTelephone.Enabled = False
        tb_ContactFax.Enabled = False
        tb_EmailAddress.Enabled = False
        tb_Mobile.Enabled = False
        tb_Salutation.Enabled = False

        tb_Premise2.Enabled = False
        tb_Street2.Enabled = False
        tb_Town2.Enabled = False
        tb_County2.Enabled = False
        tb_Postcode2.Enabled = False
        MCountryCombo2.Enabled = False
        tb_ContactName2.Enabled = False
        tb_ContactTelephone2.Enabled = False
        tb_ContactFax2.Enabled = False
        tb_EmailAddress2.Enabled = False
        tb_Mobile2.Enabled = False
        tb_Salutation2.Enabled = False

        tb_Premise3.Enabled = False
        tb_Street3.Enabled = False
        tb_Town3.Enabled = False
        tb_County3.Enabled = False
        tb_Postcode3.Enabled = False
        MCountryCombo3.Enabled = False
        tb_ContactName3.Enabled = False
        tb_ContactTelephone3.Enabled = False
        tb_ContactFax3.Enabled = False
        tb_EmailAddress3.Enabled = False
        tb_Mobile3.Enabled = False
        tb_Salutation3.Enabled = False
    End Sub
#End Region


#Region "Set Address Properties ReadOnly"
    ''' <summary>
    ''' Makes the same three groups of address and contact controls read-only instead of disabling
    ''' them. Keep the control list in step with DisableTheAddressBoxes so both lock the same
    ''' fields.
    ''' </summary>
    Private Sub ReadOnlyAddressBoxes()
        tb_Premise.ReadOnly = True
        tb_Street.ReadOnly = True
        tb_Town.ReadOnly = True
        tb_County.ReadOnly = True
        tb_Postcode.ReadOnly = True
        MCountryCombo.ReadOnly = True
        tb_ContactName.ReadOnly = True
        tb_ContactTelephone.ReadOnly = True
        tb_ContactFax.ReadOnly = True
        tb_EmailAddress.ReadOnly = True
        tb_Mobile.ReadOnly = True
        tb_Salutation.ReadOnly = True

        tb_Premise2.ReadOnly = True
        tb_Street2.ReadOnly = True
        tb_Town2.ReadOnly = True
        tb_County2.ReadOnly = True
        tb_Postcode2.ReadOnly = True
        MCountryCombo2.ReadOnly = True
        tb_ContactName2.ReadOnly = True
        tb_ContactTelephone2.ReadOnly = True
        tb_ContactFax2.ReadOnly = True
        tb_EmailAddress2.ReadOnly = True
        tb_Mobile2.ReadOnly = True
        tb_Salutation2.ReadOnly = True

        tb_Premise3.ReadOnly = True
        tb_Street3.ReadOnly = True
        tb_Town3.ReadOnly = True
        tb_County3.ReadOnly = True
        tb_Postcode3.ReadOnly = True
        MCountryCombo3.ReadOnly = True
        tb_ContactName3.ReadOnly = True
        tb_ContactTelephone3.ReadOnly = True
        tb_ContactFax3.ReadOnly = True
        tb_EmailAddress3.ReadOnly = True
        tb_Mobile3.ReadOnly = True
        tb_Salutation3.ReadOnly = True
    End Sub
#End Region


    ''' <summary>
    ''' A SelectedIndex below zero means no list entry is chosen, for example after free text that
    ''' matches nothing. Cancelling keeps focus on the control until a valid entry is picked.
    ''' </summary>
    Private Sub mccAssignedTo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mccAssignedTo.Validating
        If mccAssignedTo.SelectedIndex < 0 Then
            ErrorProvider1.SetError(mccAssignedTo, "Invalid Selection")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Validated fires only when Validating did not cancel, so the error marker is cleared only
    ''' once a valid entry is selected.
    ''' </summary>
    Private Sub mccAssignedTo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccAssignedTo.Validated
        ErrorProvider1.SetError(mccAssignedTo, String.Empty)
    End Sub

    ''' <summary>
    ''' Compares the whole place-of-registration text, lowercased, with four names. "SCOTLAND"
    ''' matches, while "Scotland " with a trailing space or "Wales" alone do not, because nothing is
    ''' trimmed or partly matched.
    ''' </summary>
    Private Function IsBritishRegistered() As Boolean
        Dim bBritish As Boolean = False

        With tb_PlaceOfRegistration
            If .Text.ToLower() = "england and wales" Or _
                .Text.ToLower() = "scotland" Or _
                .Text.ToLower() = "northern ireland" Or _
                .Text.ToLower() = "isle of man" Then
                bBritish = True
            End If
        End With

        Return bBritish
    End Function


    ''' <summary>
    ''' Skipped while bLoading is set, so filling the form from data raises no prompts. The
    ''' reference box is hidden only in OFFICER mode with the box unchecked. The UK check then
    ''' applies when there is no person row, or the stored row is not yet marked visible. Clearing
    ''' Checked at the end raises this handler again; on that pass Checked is False, so the message
    ''' is not repeated and the reference box visibility is recomputed.
    ''' </summary>
    Private Sub cb_VisibleToClientManager_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_VisibleToClientManager.CheckedChanged
        If Not bLoading Then
            If MyMode = Modes.OFFICER AndAlso Not cb_VisibleToClientManager.Checked Then
                tb_Reference.Visible = False
                lb_Reference.Visible = False
            Else
                tb_Reference.Visible = True
                lb_Reference.Visible = True
            End If
            If Not DoesPersonTableExist() OrElse IsClientVisibleToPracticeManager() Then
                ' The selected entity type is mapped to a type name and compared in lowercase.
                ' Only the two "company limited by" types need a British place of registration;
                ' other types pass whatever the place.
                Dim sType As String = MapCompanyTypeToClientManager(CStr(cboEntityType.SelectedValue), False)
                If cb_VisibleToClientManager.Checked = True AndAlso (sType.ToLower() = "company limited by shares" Or sType.ToLower() = "company limited by guarantee") And Not IsBritishRegistered() Then
                    MessageBox.Show("Only UK registered companies can be viewed as Paractice Manager clients. Change the Place Registered field value (to England and Wales, Scotland, Northern Ireland or Isle of Man), or this client can only be viewed as an officer. ", "Practice Manager Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    cb_VisibleToClientManager.Checked = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when tbl_Person is set and holds at least one row. This guards the Item(0)
    ''' access in IsClientVisibleToPracticeManager.
    ''' </summary>
    Private Function DoesPersonTableExist() As Boolean
        Dim bExist As Boolean = False
        If Not tbl_Person Is Nothing AndAlso tbl_Person.Count > 0 Then
            bExist = True
        End If
        Return bExist
    End Function

    ''' <summary>
    ''' Returns True when the stored VisibleToClientManager is null or False, which means the client
    ''' is not yet saved as visible. The caller uses that to decide whether the UK registration rule
    ''' still applies. Returns False when there is no row.
    ''' </summary>
    Private Function IsClientVisibleToPracticeManager() As Boolean
        If DoesPersonTableExist() Then
            If tbl_Person.Item(0).IsVisibleToClientManagerNull Then
                Return True
            Else
                Return Not tbl_Person.Item(0).VisibleToClientManager
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Assigning Text moves the caret to the start, so the caret position is saved first and
    ''' restored afterwards. Typing "ab" becomes "AB" with the caret still after the B. Trimming
    ''' drops a leading or trailing space as soon as it is typed, while inner spaces stay.
    ''' </summary>
    Private Sub tb_PAYERef_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_PAYERef.TextChanged
        If Not String.IsNullOrEmpty(tb_PAYERef.Text) Then
            Dim selStart As Long = tb_PAYERef.SelectionStart
            tb_PAYERef.Text = tb_PAYERef.Text.Trim.ToUpper
            tb_PAYERef.SelectionStart = CInt(selStart)
        End If
    End Sub

    ''' <summary>
    ''' Clears the marker only after a successful Validating, because a cancelled Validating
    ''' suppresses Validated.
    ''' </summary>
    Private Sub tb_PAYERef_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_PAYERef.Validated
        ErrorProvider1.SetError(tb_PAYERef, String.Empty)
    End Sub

    ''' <summary>
    ''' An empty box is allowed. With a '/', the text must be under 12 characters and at least 5,
    ''' and the first '/' must sit at index 3 after three characters IsNumeric accepts; later
    ''' slashes are not checked. "123/AB456" (9 chars, slash at 3) passes, and "12/345" fails the
    ''' three-number rule. Without a '/', up to 10 characters pass.
    ''' </summary>
    Private Sub tb_PAYERef_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_PAYERef.Validating
        Dim bValid As Boolean = True
        If Not String.IsNullOrEmpty(tb_PAYERef.Text) Then
            If tb_PAYERef.Text.Contains("/") Then
                If tb_PAYERef.Text.Length < 12 Then
                    If tb_PAYERef.Text.IndexOf("/") = 3 Then
                        If IsNumeric(tb_PAYERef.Text.Substring(0, 3)) Then
                            ' Since the slash is at index 3 the length is at least 4, so only a
                            ' four-character value such as "123/" reaches this error.
                            If tb_PAYERef.Text.Length < 5 Then
                                bValid = False
                                ErrorProvider1.SetError(tb_PAYERef, "PAYE reference containing a '/' must be 5 to 11 characters in length")
                            End If
                        Else
                            bValid = False
                            ErrorProvider1.SetError(tb_PAYERef, "PAYE reference containing a '/' must start with 3 numbers")
                        End If
                    Else
                        bValid = False
                        ErrorProvider1.SetError(tb_PAYERef, "PAYE reference containing a '/' must start with 3 numbers")
                    End If
                Else
                    bValid = False
                    ErrorProvider1.SetError(tb_PAYERef, "PAYE reference containing a '/' must be 5 to 11 characters in length")
                End If
            Else
                If tb_PAYERef.Text.Length > 10 Then
                    bValid = False
                    ErrorProvider1.SetError(tb_PAYERef, "PAYE reference must be 1 to 10 characters in length")
                End If
            End If
            If Not bValid Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same caret-preserving trim and uppercase as the PAYE reference box.
    ''' </summary>
    Private Sub tb_AccountsOfficeRef_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_AccountsOfficeRef.TextChanged
        If Not String.IsNullOrEmpty(tb_AccountsOfficeRef.Text) Then
            Dim selStart As Long = tb_AccountsOfficeRef.SelectionStart
            tb_AccountsOfficeRef.Text = tb_AccountsOfficeRef.Text.Trim.ToUpper
            tb_AccountsOfficeRef.SelectionStart = CInt(selStart)
        End If
    End Sub

    ''' <summary>
    ''' Removes the error marker once the accounts office reference has passed Validating.
    ''' </summary>
    Private Sub tb_AccountsOfficeRef_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_AccountsOfficeRef.Validated
        ErrorProvider1.SetError(tb_AccountsOfficeRef, String.Empty)
    End Sub

    ''' <summary>
    ''' An empty box is allowed. Otherwise the text is normalised before checking, so case and
    ''' surrounding spaces never decide the result. The one literal value compared next is accepted
    ''' without any length or format check.
    ''' </summary>
    Private Sub tb_AccountsOfficeRef_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_AccountsOfficeRef.Validating
        If Not String.IsNullOrEmpty(tb_AccountsOfficeRef.Text) Then
            Dim regex As Text.RegularExpressions.Regex = Nothing
            Dim errMsg As String = String.Empty

            tb_AccountsOfficeRef.Text = tb_AccountsOfficeRef.Text.ToUpper.Trim
            If tb_AccountsOfficeRef.Text <> "516PA45678" Then
                ' The length picks the pattern. Ten characters means P, a letter, seven digits,
                ' then a digit or X. Thirteen means the same with three leading digits. Any other
                ' length fails with the length message, and regex stays Nothing.
                Select Case tb_AccountsOfficeRef.Text.Length
                    Case 10
                        regex = New Text.RegularExpressions.Regex("P[A-Z][0-9]{7}[0-9X]")
                    Case 13
                        regex = New Text.RegularExpressions.Regex("[0-9]{3}P[A-Z][0-9]{7}[0-9X]")
                    Case Else
                        errMsg = "Accounts office reference must be 10 or 13 characters in length"
                End Select

                ' Match is not anchored, but each pattern is exactly as long as the text it is
                ' used for, so a match must cover the whole value. For example, "PB0000001X"
                ' passes, and "PB000000XX" fails because X is only allowed last.
                If Not regex Is Nothing AndAlso Not regex.Match(tb_AccountsOfficeRef.Text).Success Then
                    errMsg = "Accounts office reference is the wrong format."
                End If

                If Not String.IsNullOrEmpty(errMsg) Then
                    e.Cancel = True
                    ErrorProvider1.SetError(tb_AccountsOfficeRef, errMsg)
                End If
            End If
        End If
    End Sub

#Region "Keep 64-8 information updated"
    ''' <summary>
    ''' A parameterless CHOutput_64_8Details is used only to fetch every submission, and the list is
    ''' kept in m_LstR64_8s for DisplayAllSubmisions. For each type, a deactivated submission allows
    ''' authorise and activate again but not deactivate. Otherwise deactivate is on, authorise is on
    ''' only if not yet submitted, and activate is on only if not yet activated. CT entries drive
    ''' the CIS commands.
    ''' </summary>
    Private Sub Update64_8View()
        Dim tblR64_8 As New CHOutput.CHOutput_64_8Details

        Try
            m_LstR64_8s = tblR64_8.GetAllSubmissions()
            ' Entries of the same type overwrite one another's settings, so the last entry of each
            ' type in the list decides. An empty list leaves every command as it was. For example,
            ' an SA entry that is submitted, not activated and not deactivated enables DeActivate
            ' and Activate and disables Authorise.
            For Each oSub As R64_8Submission In m_LstR64_8s
                Select Case oSub.Type
                    Case Utility.R64_8Types.SA
                        If oSub.HasDeActivated Then
                            ddc_SA_DeActivate.Enabled = False
                            ddc_SA_Authorise.Enabled = True
                            ddc_SA_Activate.Enabled = True
                        Else
                            ddc_SA_DeActivate.Enabled = True
                            If oSub.HasSubmitted Then
                                ddc_SA_Authorise.Enabled = False
                            Else
                                ddc_SA_Authorise.Enabled = True
                            End If
                            If oSub.HasActivated Then
                                ddc_SA_Activate.Enabled = False
                            Else
                                ddc_SA_Activate.Enabled = True
                            End If
                        End If
                    Case Utility.R64_8Types.CT
                        If oSub.HasDeActivated Then
                            ddc_CISDeActivate.Enabled = False
                            ddc_CISAuthorise.Enabled = True
                            ddc_CISActivate.Enabled = True
                        Else
                            ddc_CISDeActivate.Enabled = True
                            If oSub.HasSubmitted Then
                                ddc_CISAuthorise.Enabled = False
                            Else
                                ddc_CISAuthorise.Enabled = True
                            End If
                            If oSub.HasActivated Then
                                ddc_CISActivate.Enabled = False
                            Else
                                ddc_CISActivate.Enabled = True
                            End If
                        End If
                    Case Utility.R64_8Types.PAYE
                        If oSub.HasDeActivated Then
                            ddc_PAYEDeActivate.Enabled = False
                            ddc_PAYEAuthorise.Enabled = True
                            ddc_PAYEActivate.Enabled = True
                        Else
                            ddc_PAYEDeActivate.Enabled = True
                            If oSub.HasSubmitted Then
                                ddc_PAYEAuthorise.Enabled = False
                            Else
                                ddc_PAYEAuthorise.Enabled = True
                            End If
                            If oSub.HasActivated Then
                                ddc_PAYEActivate.Enabled = False
                            Else
                                ddc_PAYEActivate.Enabled = True
                            End If
                        End If
                End Select
            Next
        Catch ex As Exception
            ' On any failure the commands keep their previous state, and execution continues to
            ' MDIMain.SYNC below.
            MessageBox.Show("Error getting submissions")
        End Try
        MDIMain.SYNC()
    End Sub
#End Region

#Region "Self Assessment"
    ''' <summary>
    ''' The based-abroad question is asked only when it has not been asked before, the country and
    ''' postcode fail the UK address check, and the client is not already marked abroad. Answering
    ''' No still sets m_BasedAbroadQuestion, so the question is skipped next time and m_BasedAbroad
    ''' stays False.
    ''' </summary>
    Private Sub ddc_SA_Authorise_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_SA_Authorise.Click
        Dim oR64_8Details As CHOutput.CHOutput_64_8Details

        oR64_8Details = Create64_8Class(Utility.R64_8Types.SA, Utility.SubmissionType.Authorise)

        If Not m_BasedAbroadQuestion AndAlso oR64_8Details.CheckForValidUKAddress(CStr(MCountryCombo.Value), tb_Postcode.Text) = False And m_BasedAbroad = False Then
            If MessageBox.Show("The country is not recognised as being part of the UK. Is the client based abroad? ", "64-8 Query", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                m_BasedAbroad = True
            End If
            m_BasedAbroadQuestion = True
        End If

        ' Reassigned because Create64_8Class copied m_BasedAbroad before the question could change
        ' it.
        oR64_8Details.BasedAbroad = m_BasedAbroad
        Display64_8SubmitForm(oR64_8Details)
    End Sub

    Private Sub ddc_ViewAllSubmissions_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_ViewAllSubmissions.Click
        DisplayAllSubmisions()
    End Sub

    ''' <summary>
    ''' The constructor takes the submission type, the kind of request and the selected client's
    ''' RefNo. The initialiser copies the form's tax fields, with CRN blank and a fixed PeriodEnd.
    ''' The database load runs after those values are set. SubmissionType is assigned again
    ''' afterwards although the constructor already had it. SetDictionary is called last, after
    ''' every property the form supplies has been set.
    ''' </summary>
    Private Function Create64_8Class(ByVal eType As Utility.R64_8Types, ByVal eSub As Utility.SubmissionType) As CHOutput.CHOutput_64_8Details
        Dim oR64_8 As CHOutput.CHOutput_64_8Details

        oR64_8 = New CHOutput.CHOutput_64_8Details(eType, eSub, General_SelectedClient.RefNo) With _
                {.Postcode = tb_Postcode.Text, .CRN = "", .UTR = tb_UTR.Text, .ClientID = tb_Reference.Text, .TaxNumber = tb_PAYEDistrict.Text, _
                .TaxRef = tb_PAYERef.Text, .AccRef = tb_AccountsOfficeRef.Text, _
                .NINO = tb_NINO.Text, .PeriodEnd = "2007-04-05"}
        oR64_8.SetDetailsFromDatabase()
        oR64_8.SubmissionType = eSub
        oR64_8.BasedAbroad = m_BasedAbroad
        oR64_8.ClientType = General_SelectedClient.Type
        oR64_8.SetDictionary()
        Return oR64_8
    End Function

    ''' <summary>
    ''' Same based-abroad handling as SA authorise, but the details go to the activation dialog,
    ''' where the user enters the authorisation code.
    ''' </summary>
    Private Sub ddc_SA_Activate_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_SA_Activate.Click
        Dim oR64_8Details As CHOutput.CHOutput_64_8Details

        oR64_8Details = Create64_8Class(Utility.R64_8Types.SA, Utility.SubmissionType.Activate)

        If Not m_BasedAbroadQuestion AndAlso oR64_8Details.CheckForValidUKAddress(CStr(MCountryCombo.Value), tb_Postcode.Text) = False And m_BasedAbroad = False Then
            If MessageBox.Show("The country is not recognised as being part of the UK. Is the client based abroad? ", "64-8 Query", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                m_BasedAbroad = True
            End If
            m_BasedAbroadQuestion = True
        End If

        oR64_8Details.BasedAbroad = m_BasedAbroad
        Display64_8ActivationForm(oR64_8Details)
    End Sub

    ''' <summary>
    ''' After the based-abroad step, a fresh submission list is fetched rather than using
    ''' m_LstR64_8s. An SA entry that was submitted marks an earlier request. An SA entry activated
    ''' and not deactivated marks a live code, and the last such entry supplies sAuthCode.
    ''' </summary>
    Private Sub ddc_SA_ReAuthorise_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_SA_ReAuthorise.Click
        Dim oR64_8Details As CHOutput.CHOutput_64_8Details
        oR64_8Details = Create64_8Class(Utility.R64_8Types.SA, Utility.SubmissionType.ReAuthorise)

        If Not m_BasedAbroadQuestion AndAlso oR64_8Details.CheckForValidUKAddress(CStr(MCountryCombo.Value), tb_Postcode.Text) = False And m_BasedAbroad = False Then
            If MessageBox.Show("The country is not recognised as being part of the UK. Is the client based abroad? ", "64-8 Query", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                m_BasedAbroad = True
            End If
            m_BasedAbroadQuestion = True
        End If
        oR64_8Details.BasedAbroad = m_BasedAbroad

        Dim bIsPreviousAuthSub As Boolean = False
        Dim bIsActivatedAndNotDeActivated As Boolean = False
        Dim sAuthCode As String = Nothing
        Dim lstR64_8 As List(Of R64_8Submission) = oR64_8Details.GetAllSubmissions
        For Each oSub As R64_8Submission In lstR64_8
            If oSub.Type = Utility.R64_8Types.SA And oSub.HasSubmitted Then
                bIsPreviousAuthSub = True
            End If
            If oSub.Type = Utility.R64_8Types.SA And oSub.HasActivated AndAlso Not oSub.HasDeActivated Then
                bIsActivatedAndNotDeActivated = True
                sAuthCode = oSub.AuthorisationCode
            End If
        Next
        ' There are three outcomes. With a live code, the user must confirm before re-requesting;
        ' for example, an SA entry activated with code "ABC" and never deactivated shows "ABC" in
        ' the prompt. With only an earlier request, the dialog opens directly. With neither, only
        ' a warning is shown and nothing is sent.
        If bIsActivatedAndNotDeActivated Then
            If MessageBox.Show("Our records show that the client already has a 64-8 authorisation code " & sAuthCode & ". Do you wish to re-request authorisation?", "64-8 Submission Query", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Display64_8AuthorisationForm(oR64_8Details, "Re-issue Request Authorisation")
            End If
        Else
            If bIsPreviousAuthSub Then
                Display64_8AuthorisationForm(oR64_8Details, "Re-issue Request Authorisation")
            Else
                ' they have not authorised before - they probably shouldn't be reauth'ing then - maybe they 
                ' deleted the xml file - give them the option to authorise
                MessageBox.Show("Our records show that the client does not have an exisiting Authorisation ID. Try requesting authorisation. ", "64-8 Re-Authorisation Problem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End If
    End Sub

    ''' <summary>
    ''' A deactivation uses the same submission dialog as authorise, so it is sent directly with no
    ''' code entry, and the commands are refreshed afterwards.
    ''' </summary>
    Private Sub ddc_SA_DeActivate_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_SA_DeActivate.Click
        Dim oR64_8Details As CHOutput.CHOutput_64_8Details

        oR64_8Details = Create64_8Class(Utility.R64_8Types.SA, Utility.SubmissionType.DeActivate)

        If Not m_BasedAbroadQuestion AndAlso oR64_8Details.CheckForValidUKAddress(CStr(MCountryCombo.Value), tb_Postcode.Text) = False And m_BasedAbroad = False Then
            If MessageBox.Show("The country is not recognised as being part of the UK. Is the client based abroad? ", "64-8 Query", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                m_BasedAbroad = True
            End If
            m_BasedAbroadQuestion = True
        End If

        oR64_8Details.BasedAbroad = m_BasedAbroad
        Display64_8SubmitForm(oR64_8Details)
    End Sub

    ''' <summary>
    ''' Applies only to data rows. A non-null BFwdDate is copied as text into the Date cell unless
    ''' it equals the date literal below, in which case the cell shows blank. A null BFwdDate leaves
    ''' the Date cell's text untouched.
    ''' </summary>
    Private Sub GrdAllocated_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GrdAllocated.FormattingRow
        If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
            If Not IsDBNull(e.Row.Cells("BFwdDate").Value) Then
                If e.Row.Cells("BFwdDate").Value <> #11/11/1918# Then
                    e.Row.Cells("Date").Text = CStr(e.Row.Cells("BFwdDate").Value)
                Else
                    e.Row.Cells("Date").Text = String.Empty
                End If
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Shows the results window in Submissions view with the grid hidden and the status box filling
    ''' it. The window is modal, so this method waits, disposes it itself, then calls Update64_8View
    ''' to reflect the new submission state.
    ''' </summary>
    Private Sub Display64_8SubmitForm(ByVal o64_8 As CHOutput.CHOutput_64_8Details)
        Dim oForm As New frmViewR648s With {.View = frmViewR648s.R64_8View.Submissions, .oR64_8Details = o64_8}

        oForm.grd_R64_8s.Visible = False
        oForm.rtbSubmissionStatus.Dock = DockStyle.Fill
        oForm.Text = "64-8 Submission"
        oForm.ShowDialog()
        oForm.Dispose()
        Update64_8View()
    End Sub

    ''' <summary>
    ''' Shows the list held in m_LstR64_8s, as last loaded by Update64_8View, in the Database view
    ''' with progress bar and status box hidden. It is shown modeless, so it is not disposed here,
    ''' and the list is not refreshed before display.
    ''' </summary>
    Private Sub DisplayAllSubmisions()
        Dim oForm As New frmViewR648s With {.Text = General_SelectedClient.ClientName & " 64-8 Submissions"}
        oForm.pbarR648.Visible = False
        oForm.rtbSubmissionStatus.Visible = False
        oForm.grd_R64_8s.Dock = DockStyle.Fill
        oForm.View = frmViewR648s.R64_8View.Database
        oForm.grd_R64_8s.DataSource = m_LstR64_8s
        oForm.Show()
    End Sub

    ''' <summary>
    ''' Reuses the activation dialog with the code label and box hidden, so only the request ID is
    ''' shown, prefilled from the details. Only on OK is the edited ID copied back and the results
    ''' window shown, followed by a refresh. Cancel sends nothing and leaves the commands unchanged.
    ''' </summary>
    Private Sub Display64_8AuthorisationForm(ByVal o64_8 As CHOutput.CHOutput_64_8Details, ByVal sTitle As String)
        Dim oForm As New frmR64_8Activation

        oForm.Text = sTitle
        With oForm
            .lbl_AuthCode.Visible = False
            .tb_AuthorisationCode.Visible = False
            .tb_AuthorisationRequestID.Text = o64_8.AuthorisationID
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                o64_8.AuthorisationID = oForm.tb_AuthorisationRequestID.Text
                Dim oResultsForm As New frmViewR648s With {.View = frmViewR648s.R64_8View.Submissions, .oR64_8Details = o64_8}
                oResultsForm.grd_R64_8s.Visible = False
                oResultsForm.rtbSubmissionStatus.Dock = DockStyle.Fill
                oResultsForm.Text = "64-8 Submission"
                oResultsForm.ShowDialog()
                oResultsForm.Dispose()
                Update64_8View()
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Both the entered code and the request ID are copied back before the results window opens.
    ''' The refresh below runs whether the dialog returned OK or not.
    ''' </summary>
    Private Sub Display64_8ActivationForm(ByVal o64_8 As CHOutput.CHOutput_64_8Details)
        Dim oForm As New frmR64_8Activation

        With oForm
            .tb_AuthorisationRequestID.Text = o64_8.AuthorisationID
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                o64_8.AuthorisationCode = oForm.tb_AuthorisationCode.Text
                o64_8.AuthorisationID = oForm.tb_AuthorisationRequestID.Text
                Dim oResultsForm As New frmViewR648s With {.View = frmViewR648s.R64_8View.Submissions, .oR64_8Details = o64_8}
                oResultsForm.grd_R64_8s.Visible = False
                oResultsForm.rtbSubmissionStatus.Dock = DockStyle.Fill
                oResultsForm.Text = "64-8 Submission"
                oResultsForm.ShowDialog()
                oResultsForm.Dispose()
            End If
            .Dispose()
        End With
        Update64_8View()
    End Sub

#Region "PAYE"
    ''' <summary>
    ''' Unlike the SA commands, the PAYE commands ask no based-abroad question. The details carry
    ''' whatever m_BasedAbroad currently holds.
    ''' </summary>
    Private Sub ddc_PAYEAuthorise_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_PAYEAuthorise.Click
        Dim oR64_8 As CHOutput.CHOutput_64_8Details

        oR64_8 = Create64_8Class(Utility.R64_8Types.PAYE, Utility.SubmissionType.Authorise)
        Display64_8SubmitForm(oR64_8)
    End Sub

    ''' <summary>
    ''' Same decision as SA re-authorise, but only PAYE entries in the freshly fetched list count,
    ''' and there is no based-abroad step.
    ''' </summary>
    Private Sub ddc_PAYEReAuthorise_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_PAYEReAuthorise.Click
        Dim oR64_8Details As CHOutput.CHOutput_64_8Details

        oR64_8Details = Create64_8Class(Utility.R64_8Types.PAYE, Utility.SubmissionType.ReAuthorise)

        Dim bIsPreviousAuthSub As Boolean = False
        Dim bIsActivatedAndNotDeActivated As Boolean = False
        Dim sAuthCode As String = Nothing
        Dim lstR64_8 As List(Of R64_8Submission) = oR64_8Details.GetAllSubmissions
        For Each oSub As R64_8Submission In lstR64_8
            If oSub.Type = Utility.R64_8Types.PAYE And oSub.HasSubmitted Then
                bIsPreviousAuthSub = True
            End If
            If oSub.Type = Utility.R64_8Types.PAYE And oSub.HasActivated AndAlso Not oSub.HasDeActivated Then
                bIsActivatedAndNotDeActivated = True
                sAuthCode = oSub.AuthorisationCode
            End If
        Next
        If bIsActivatedAndNotDeActivated Then
            If MessageBox.Show("Our records show that the client already has a 64-8 authorisation code " & sAuthCode & ". Do you wish to re-request authorisation?", "64-8 Submission Query", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Display64_8AuthorisationForm(oR64_8Details, "Re-issue Request Authorisation")
            End If
        Else
            If bIsPreviousAuthSub Then
                Display64_8AuthorisationForm(oR64_8Details, "Re-issue Request Authorisation")
            Else
                ' they have not authorised before - they probably shouldn't be reauth'ing then - maybe they 
                ' deleted the xml file - give them the option to authorise
                MessageBox.Show("Our records show that the client does not have an exisiting Authorisation ID. Try requesting authorisation. ", "64-8 Re-Authorisation Problem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Opens the activation dialog for a PAYE code without the based-abroad check.
    ''' </summary>
    Private Sub ddc_PAYEActivate_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_PAYEActivate.Click
        Dim oR64_8 As CHOutput.CHOutput_64_8Details

        oR64_8 = Create64_8Class(Utility.R64_8Types.PAYE, Utility.SubmissionType.Activate)
        Display64_8ActivationForm(oR64_8)
    End Sub

    ''' <summary>
    ''' Sends a PAYE deactivation through the submission dialog, which refreshes the commands
    ''' afterwards.
    ''' </summary>
    Private Sub ddc_PAYEDeActivate_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_PAYEDeActivate.Click
        Dim oR64_8 As CHOutput.CHOutput_64_8Details

        oR64_8 = Create64_8Class(Utility.R64_8Types.PAYE, Utility.SubmissionType.DeActivate)
        Display64_8SubmitForm(oR64_8)
    End Sub
#End Region

#Region "CIS"
    ''' <summary>
    ''' The CIS command submits with the CT type, the same type Update64_8View maps back onto the
    ''' CIS commands.
    ''' </summary>
    Private Sub ddc_CISAuthorise_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_CISAuthorise.Click
        Dim oR64_8 As CHOutput.CHOutput_64_8Details

        oR64_8 = Create64_8Class(Utility.R64_8Types.CT, Utility.SubmissionType.Authorise)
        Display64_8SubmitForm(oR64_8)
    End Sub
#End Region

End Class
