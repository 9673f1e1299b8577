' Checks the tax reference text boxes on the combined register form and runs the 64-8 ribbon
' commands for corporation tax, PAYE, CIS and SA. Each command calls Create64_8Class to build a
' CHOutput_64_8Details from the form's fields and the selected client. It then passes that object
' to one of three helpers: a submission viewer, an authorisation-ID dialog followed by the viewer,
' or an activation dialog followed by the viewer. Afterwards Update64_8View reloads every
' submission into m_LstR64_8s and resets which commands are enabled, and DisplayAllSubmisions
' shows that same list in a grid. Each Validating handler cancels the focus change and sets an
' ErrorProvider message, and the matching Validated handler clears it.
Imports ClientManager_BLL
Imports System.Drawing
Imports System.Text.RegularExpressions
Imports Janus.Windows.Ribbon
Imports CompanySecretary_APP.General
Imports CompanySecretary_APP.CHOutput
Imports Janus.Windows.CalendarCombo
Imports Janus.Windows.EditControls

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

#Region "Validation"
    ''' <summary>
    ''' An empty box passes; otherwise IsValidEmail decides, and setting e.Cancel keeps focus in the
    ''' box until the address passes.
    ''' </summary>
    Private Sub tb_ContactEmail2_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tb_ContactEmail2.Validating
        If Not String.IsNullOrEmpty(tb_ContactEmail2.Text) Then
            If Not IsValidEmail(tb_ContactEmail2.Text) Then
                ErrorProvider1.SetError(tb_ContactEmail2, "Email address is not valid.")
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validated only fires after Validating finished without cancelling, so this clears any
    ''' message left by an earlier failed attempt.
    ''' </summary>
    Private Sub tb_VATNo_Validated(sender As Object, e As System.EventArgs) Handles tb_VATNo.Validated
        ErrorProvider1.SetError(tb_VATNo, String.Empty)
    End Sub

    ''' <summary>
    ''' Empty text passes. Otherwise the text must pass IsNumeric and be at most 17 characters:
    ''' "123456789" passes, "GB123" fails as not a number, and eighteen digits fail as too long.
    ''' IsNumeric also accepts forms such as "12.5".
    ''' </summary>
    Private Sub tb_VATNo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tb_VATNo.Validating
        If Not String.IsNullOrEmpty(tb_VATNo.Text) Then
            If IsNumeric(tb_VATNo.Text) Then
                If tb_VATNo.Text.Length > 17 Then
                    e.Cancel = True
                    ErrorProvider1.SetError(tb_VATNo, "VAT No. is too long")
                End If
            Else
                e.Cancel = True
                ErrorProvider1.SetError(tb_VATNo, "VAT No. must be a number")
            End If
        End If
    End Sub

    Private Sub tb_AccountsOfficeRef_Validated(sender As Object, e As System.EventArgs) Handles tb_AccountsOfficeRef.Validated
        ErrorProvider1.SetError(tb_AccountsOfficeRef, String.Empty)
    End Sub

    ''' <summary>
    ''' Nothing is checked when the box is empty. Otherwise the text is normalised first, so the
    ''' pattern checks always see upper-case text without outer spaces.
    ''' </summary>
    Private Sub tb_AccountsOfficeRef_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tb_AccountsOfficeRef.Validating
        Dim oRegEx As Regex = Nothing
        Dim sError As String = String.Empty
        If Not String.IsNullOrEmpty(tb_AccountsOfficeRef.Text) Then
            ' Writing the normalised value back means the user sees the same text that was tested,
            ' e.g. " pb1234567x" becomes "PB1234567X".
            tb_AccountsOfficeRef.Text = tb_AccountsOfficeRef.Text.ToUpper.Trim

            If tb_AccountsOfficeRef.Text = "516PA45678" Then
                ' Exception for a specific client reference
                ' Issue #249
            Else

                ' The length picks the pattern. Ten characters must be P, a letter, seven digits,
                ' then a digit or X; thirteen add three leading digits. Each pattern is as long as
                ' the text it is used for, so a match must cover the whole string even without
                ' anchors. "PB1234567X" matches, and "PB12345678" matches too, because the last
                ' character may be a digit. Any other length sets the length error and leaves
                ' oRegEx as Nothing.
                Select Case tb_AccountsOfficeRef.Text.Length
                    Case 10 : oRegEx = New Regex("P[A-Z][0-9]{7}[0-9X]")
                    Case 13 : oRegEx = New Regex("[0-9]{3}P[A-Z][0-9]{7}[0-9X]")
                    Case Else : sError = "Accounts office reference must be 10 or 13 characters in length"
                End Select

                ' The match runs only when a length chose a pattern, so a wrong length reports the
                ' length message, never the format one.
                If oRegEx IsNot Nothing Then
                    If Not oRegEx.Match(tb_AccountsOfficeRef.Text).Success Then
                        sError = "Accounts office reference is the wrong format."
                    End If
                End If

                ' Both failure kinds meet here, so Cancel and the message are set in one place.
                If Not String.IsNullOrEmpty(sError) Then
                    e.Cancel = True
                    ErrorProvider1.SetError(tb_AccountsOfficeRef, sError)
                End If

            End If

        End If

    End Sub

    Private Sub tb_PAYERef_Validated(sender As Object, e As System.EventArgs) Handles tb_PAYERef.Validated
        ErrorProvider1.SetError(tb_PAYERef, String.Empty)
    End Sub

    ''' <summary>
    ''' With a '/', the text must be under 12 characters, its first '/' must be at index 3, and the
    ''' first three characters must be numeric, with at least 5 characters in total. Without a '/',
    ''' only a length of 1 to 10 is enforced. "123/AB456" passes. "12/ABC" fails because the slash
    ''' is at index 2, and "123/" fails as too short.
    ''' </summary>
    Private Sub tb_PAYERef_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tb_PAYERef.Validating
        Dim bValid As Boolean = True
        If Not String.IsNullOrEmpty(tb_PAYERef.Text) Then
            If tb_PAYERef.Text.Contains("/") Then
                ' Checks run in a fixed order: length cap, then slash position, then numeric
                ' prefix, then minimum length. Each input therefore reports the first rule it
                ' breaks.
                If tb_PAYERef.Text.Length < 12 Then
                    ' IndexOf finds the first '/', so "123/4/5" passes this test even though it
                    ' holds a second slash.
                    If tb_PAYERef.Text.IndexOf("/") = 3 Then
                        If IsNumeric(tb_PAYERef.Text.Substring(0, 3)) Then
                            ' Reached only with three digits before the slash, so "123/" (4
                            ' characters) fails and "123/A" (5) is the shortest that passes.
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
            ElseIf tb_PAYERef.Text.Length > 10 Then
                bValid = False
                ErrorProvider1.SetError(tb_PAYERef, "PAYE reference must be 1 to 10 characters in length")
            End If

            ' bValid gathers a failure from any branch, so Cancel is set once whatever message was
            ' chosen.
            If Not bValid Then
                e.Cancel = True
            End If

        End If
    End Sub

    Private Sub tb_PAYEDistrict_Validated(sender As Object, e As System.EventArgs) Handles tb_PAYEDistrict.Validated
        ErrorProvider1.SetError(tb_PAYEDistrict, String.Empty)
    End Sub

    Private Sub tb_PAYEDistrict_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tb_PAYEDistrict.Validating
        ' The only rule is IsNumeric. There is no length limit, and an empty box passes.
        If Not String.IsNullOrEmpty(tb_PAYEDistrict.Text) AndAlso Not IsNumeric(tb_PAYEDistrict.Text) Then
            e.Cancel = True
            ErrorProvider1.SetError(tb_PAYEDistrict, "PAYE district invalid")
        End If
    End Sub

    Private Sub tb_TaxDistrict_Validated(sender As Object, e As System.EventArgs) Handles tb_TaxDistrict.Validated
        ErrorProvider1.SetError(tb_TaxDistrict, String.Empty)
    End Sub

    Private Sub tb_TaxDistrict_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tb_TaxDistrict.Validating
        ' Same rule as the PAYE district: any non-empty value must pass IsNumeric.
        If Not String.IsNullOrEmpty(tb_TaxDistrict.Text) AndAlso Not IsNumeric(tb_TaxDistrict.Text) Then
            e.Cancel = True
            ErrorProvider1.SetError(tb_TaxDistrict, "Tax district invalid")
        End If
    End Sub

#End Region

#Region "64-8"
    ''' <summary>
    ''' Builds a corporation tax authorisation request from the current form values and shows it in
    ''' the submission viewer, which refreshes command states when it closes.
    ''' </summary>
    Private Sub ddc_64_8CTAuthorise_Click(ByVal sender As System.Object, ByVal e As CommandEventArgs) Handles ddc_64_8CTAuthorise.Click
        Dim o64_8 As New CHOutput.CHOutput_64_8Details(ClientManager_BLL.Utility.R64_8Types.CorporationTax)
        Dim f64_8View As New frmViewR648s

        o64_8 = Create64_8Class(Utility.R64_8Types.CorporationTax, Utility.SubmissionType.AuthorisationRequest)
        Display64_8SubmitForm(o64_8)
    End Sub

    ''' <summary>
    ''' Builds a corporation tax activation request. The activation dialog collects the
    ''' authorisation ID and code before the viewer runs.
    ''' </summary>
    Private Sub ddc_64_8CTActivate_Click(ByVal sender As System.Object, ByVal e As CommandEventArgs) Handles ddc_64_8CTActivate.Click
        Dim f64_8Activate As New frmR64_8Activation()
        Dim o64_8 As CHOutput_64_8Details

        o64_8 = Create64_8Class(Utility.R64_8Types.CorporationTax, Utility.SubmissionType.ActivationRequest)
        Display64_8ActivationForm(o64_8)
    End Sub

    ''' <summary>
    ''' Reloads every stored submission into m_LstR64_8s, which DisplayAllSubmisions later binds to
    ''' its grid, and sets the ribbon commands for each record's type. The rules are the same for
    ''' each type. If the record is deactivated, deactivate is disabled and authorise and activate
    ''' are enabled. Otherwise deactivate is enabled, authorise stays enabled until the record is
    ''' submitted, and activate stays enabled until it is activated. Records are visited in list
    ''' order, so a later record of a type overrides the settings made by an earlier one.
    ''' </summary>
    Private Sub Update64_8View()
        Dim o64_8 As New CHOutput_64_8Details
        Try
            m_LstR64_8s = o64_8.GetAllSubmissions()
            For Each oR64_8 As R64_8Submission In m_LstR64_8s

                ' Only CorporationTax, CIS and PAYE records change command states here. A type
                ' with no record leaves its commands as they were.
                Select Case oR64_8.Type

                    Case Utility.R64_8Types.CorporationTax
                        If oR64_8.HasDeActivated Then
                            ddc_64_8CTDeActivate.Enabled = False
                            ddc_64_8CTAuthorise.Enabled = True
                            ddc_64_8CTActivate.Enabled = True
                        Else
                            ddc_64_8CTDeActivate.Enabled = True
                            If oR64_8.HasSubmitted Then
                                ddc_64_8CTAuthorise.Enabled = False
                            Else
                                ddc_64_8CTAuthorise.Enabled = True
                            End If

                            If oR64_8.HasActivated Then
                                ddc_64_8CTActivate.Enabled = False
                            Else
                                ddc_64_8CTActivate.Enabled = True
                            End If
                        End If
                    Case Utility.R64_8Types.CIS
                        If oR64_8.HasDeActivated Then
                            ddc_CISDeActivate.Enabled = False
                            ddc_CISAuthorise.Enabled = True
                            ddc_CISActivate.Enabled = True
                        Else
                            ddc_CISDeActivate.Enabled = True
                            If oR64_8.HasSubmitted Then
                                ddc_CISAuthorise.Enabled = False
                            Else
                                ddc_CISAuthorise.Enabled = True
                            End If

                            If oR64_8.HasActivated Then
                                ddc_CISActivate.Enabled = False
                            Else
                                ddc_CISActivate.Enabled = True
                            End If
                        End If
                    Case Utility.R64_8Types.PAYE
                        If oR64_8.HasDeActivated Then
                            ddc_PAYEDeActivate.Enabled = False
                            ddc_PAYEAuthorise.Enabled = True
                            ddc_PAYEActivate.Enabled = True
                        Else
                            ddc_PAYEDeActivate.Enabled = True
                            If oR64_8.HasSubmitted Then
                                ddc_PAYEAuthorise.Enabled = False
                            Else
                                ddc_PAYEAuthorise.Enabled = True
                            End If

                            If oR64_8.HasActivated Then
                                ddc_PAYEActivate.Enabled = False
                            Else
                                ddc_PAYEActivate.Enabled = True
                            End If
                        End If
                End Select
            Next
        Catch ex As Exception
            ' If GetAllSubmissions throws, m_LstR64_8s keeps its previous list. A failure part-way
            ' through the loop leaves some commands updated and others not.
            MessageBox.Show("Error getting submissions")
        End Try

        ' Runs whether or not the load succeeded.
        MDIMain.SYNC()
    End Sub

    ''' <summary>
    ''' Trims and upper-cases on every keystroke. The caret position is saved first and restored
    ''' after, because assigning Text moves the caret to the start.
    ''' </summary>
    Private Sub tb_AccountsOfficeRef_TextChanged(sender As Object, e As System.EventArgs) Handles tb_AccountsOfficeRef.TextChanged
        If Not String.IsNullOrEmpty(tb_AccountsOfficeRef.Text) Then
            Dim lp As Long = tb_AccountsOfficeRef.SelectionStart
            tb_AccountsOfficeRef.Text = tb_AccountsOfficeRef.Text.Trim.ToUpper
            tb_AccountsOfficeRef.SelectionStart = lp
        End If
    End Sub

    ''' <summary>
    ''' Same normalisation and caret handling as the accounts office reference box.
    ''' </summary>
    Private Sub tb_PAYERef_TextChanged(sender As Object, e As System.EventArgs) Handles tb_PAYERef.TextChanged
        If Not String.IsNullOrEmpty(tb_PAYERef.Text) Then
            Dim lp As Long = tb_PAYERef.SelectionStart
            tb_PAYERef.Text = tb_PAYERef.Text.Trim.ToUpper
            tb_PAYERef.SelectionStart = lp
        End If
    End Sub

    ''' <summary>
    ''' PAYE authorisation request, shown in the submission viewer.
    ''' </summary>
    Private Sub ddc_PAYEAuthorise_Click(ByVal sender As System.Object, ByVal e As CommandEventArgs) Handles ddc_PAYEAuthorise.Click
        Dim o64_8 As CHOutput_64_8Details

        o64_8 = Create64_8Class(Utility.R64_8Types.PAYE, Utility.SubmissionType.AuthorisationRequest)
        Display64_8SubmitForm(o64_8)
    End Sub

    ''' <summary>
    ''' CIS authorisation request, shown in the submission viewer.
    ''' </summary>
    Private Sub ddc_CISAuthorise_Click(ByVal sender As System.Object, ByVal e As CommandEventArgs) Handles ddc_CISAuthorise.Click
        Dim o64_8 As CHOutput_64_8Details

        o64_8 = Create64_8Class(Utility.R64_8Types.CIS, Utility.SubmissionType.AuthorisationRequest)
        Display64_8SubmitForm(o64_8)
    End Sub

    ''' <summary>
    ''' Shows whatever list the last Update64_8View loaded; it does not reload.
    ''' </summary>
    Private Sub ddc_ViewAllSubmissions_Click(ByVal sender As System.Object, ByVal e As CommandEventArgs) Handles ddc_ViewAllSubmissions.Click
        DisplayAllSubmisions()
    End Sub

    ''' <summary>
    ''' Scans every stored submission for corporation tax records. Any submitted one counts as an
    ''' existing authorisation ID. Any activated and not deactivated one supplies an authorisation
    ''' code, and the last such record's code is kept.
    ''' </summary>
    Private Sub ddc_64_8CTReAuthorise_Click(ByVal sender As System.Object, ByVal e As CommandEventArgs) Handles ddc_64_8CTReAuthorise.Click
        Dim o64_8 As CHOutput_64_8Details
        Dim bHasAuthID, bHasAuthCode As Boolean
        Dim sAuthCode As String

        o64_8 = Create64_8Class(Utility.R64_8Types.CorporationTax, Utility.SubmissionType.ReAuthorisationRequest)
        For Each o64_8Detail As R64_8Submission In o64_8.GetAllSubmissions
            If o64_8Detail.Type = Utility.R64_8Types.CorporationTax And o64_8Detail.HasSubmitted Then bHasAuthID = True
            If o64_8Detail.Type = Utility.R64_8Types.CorporationTax And o64_8Detail.HasActivated AndAlso Not o64_8Detail.HasDeActivated Then bHasAuthCode = True : sAuthCode = o64_8Detail.AuthorisationCode
        Next

        ' With a live code the user must confirm before re-requesting. With only an ID the
        ' authorisation dialog opens directly. With neither, the user is told to request
        ' authorisation first and nothing is sent.
        If bHasAuthCode Then
            If MessageBox.Show("Our records show that the client already has a 64-8 authorisation code " & sAuthCode & ". Do you wish to re-request authorisation?", "64-8 Submission Query", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbYes Then Display64_8AuthorisationForm(o64_8, "Re-issue Request Authorisation")

        Else
            If bHasAuthID Then
                Display64_8AuthorisationForm(o64_8, "Re-issue Request Authorisation")
            Else
                MessageBox.Show("Our records show that the client does not have an exisiting Authorisation ID. Try requesting authorisation. ", "64-8 Re-Authorisation Problem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the submission object for one tax type and request kind. Form fields are copied
    ''' first, then SetDetailsFromDatabase runs. SubmissionType, ClientType and NINO are assigned
    ''' after that load, so these values are in place when SetDictionary runs last. Callers pass the
    ''' returned object straight to a display helper.
    ''' </summary>
    Private Function Create64_8Class(ByVal eType As ClientManager_BLL.Utility.R64_8Types, ByVal eSub As ClientManager_BLL.Utility.SubmissionType) As CHOutput.CHOutput_64_8Details
        Dim o64_8 As New CHOutput.CHOutput_64_8Details(eType, eSub, General_SelectedClient.RefNo)
        With o64_8
            ' The type is lower-cased before comparing, so "Charitable Trust" matches "charitable
            ' trust". All three charity types take the postcode from tb_PostCode3; every other
            ' client type uses tb_PostCode.
            If General_SelectedClient.Type.ToLower = "charity unincorporated" Or General_SelectedClient.Type.ToLower = "charity incorporated" Or General_SelectedClient.Type.ToLower = "charitable trust" Then
                .Postcode = tb_PostCode3.Text
            Else
                .Postcode = tb_PostCode.Text
            End If
            .CRN = tb_RegisteredNo.Text
            .PeriodEnd = "2007-04-05"
            .UTR = tb_UTR.Text
            .ClientID = tb_ClientRef.Text
            .TaxNumber = tb_PAYEDistrict.Text
            .TaxRef = tb_PAYERef.Text
            .AccRef = tb_AccountsOfficeRef.Text
            .SetDetailsFromDatabase()
            .SubmissionType = eSub
            .ClientType = General_SelectedClient.Type
            .NINO = ""

            .SetDictionary()

        End With
        Return o64_8
    End Function

    ''' <summary>
    ''' Corporation tax deactivation. It sets up the viewer inline exactly as Display64_8SubmitForm
    ''' does, then refreshes command states after the modal viewer closes and is disposed.
    ''' </summary>
    Private Sub ddc_64_8DeActivate_Click(ByVal sender As System.Object, ByVal e As CommandEventArgs) Handles ddc_64_8CTDeActivate.Click
        Dim f64_8View As New frmViewR648s
        Dim o64_8 As CHOutput_64_8Details

        o64_8 = Create64_8Class(Utility.R64_8Types.CorporationTax, Utility.SubmissionType.DeActivationRequest)
        f64_8View.View = frmViewR648s.R64_8View.Submissions
        f64_8View.oR64_8Details = o64_8
        f64_8View.grd_R64_8s.Visible = False
        f64_8View.rtbSubmissionStatus.Dock = DockStyle.Fill
        f64_8View.Text = "64-8 Submission"
        f64_8View.ShowDialog()
        f64_8View.Dispose()
        Update64_8View()

    End Sub

    ''' <summary>
    ''' PAYE re-authorisation. It uses the same scan and three-way choice as the corporation tax
    ''' version, with PAYE records only.
    ''' </summary>
    Private Sub ddc_PAYEReAuthorise_Click(ByVal sender As System.Object, ByVal e As CommandEventArgs) Handles ddc_PAYEReAuthorise.Click
        Dim o64_8 As CHOutput_64_8Details
        Dim bHasAuthID, bHasAuthCode As Boolean
        Dim sAuthCode As String

        o64_8 = Create64_8Class(Utility.R64_8Types.PAYE, Utility.SubmissionType.ReAuthorisationRequest)
        For Each o64_8Detail As R64_8Submission In o64_8.GetAllSubmissions
            If o64_8Detail.Type = Utility.R64_8Types.PAYE And o64_8Detail.HasSubmitted Then bHasAuthID = True
            If o64_8Detail.Type = Utility.R64_8Types.PAYE And o64_8Detail.HasActivated AndAlso Not o64_8Detail.HasDeActivated Then bHasAuthCode = True : sAuthCode = o64_8Detail.AuthorisationCode
        Next

        If bHasAuthCode Then
            If MessageBox.Show("Our records show that the client already has a 64-8 authorisation code " & sAuthCode & ". Do you wish to re-request authorisation?", "64-8 Submission Query", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbYes Then Display64_8AuthorisationForm(o64_8, "Re-issue Request Authorisation")

        Else
            If bHasAuthID Then
                Display64_8AuthorisationForm(o64_8, "Re-issue Request Authorisation")
            Else
                MessageBox.Show("Our records show that the client does not have an exisiting Authorisation ID. Try requesting authorisation. ", "64-8 Re-Authorisation Problem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If


    End Sub

    ''' <summary>
    ''' CIS re-authorisation. It uses the same scan and three-way choice as the corporation tax
    ''' version, with CIS records only.
    ''' </summary>
    Private Sub ddc_CISReAuthorise_Click(ByVal sender As System.Object, ByVal e As CommandEventArgs) Handles ddc_CISReAuthorise.Click
        Dim o64_8 As CHOutput_64_8Details
        Dim bHasAuthID, bHasAuthCode As Boolean
        Dim sAuthCode As String

        o64_8 = Create64_8Class(Utility.R64_8Types.CIS, Utility.SubmissionType.ReAuthorisationRequest)
        For Each o64_8Detail As R64_8Submission In o64_8.GetAllSubmissions
            If o64_8Detail.Type = Utility.R64_8Types.CIS And o64_8Detail.HasSubmitted Then bHasAuthID = True
            If o64_8Detail.Type = Utility.R64_8Types.CIS And o64_8Detail.HasActivated AndAlso Not o64_8Detail.HasDeActivated Then bHasAuthCode = True : sAuthCode = o64_8Detail.AuthorisationCode
        Next

        If bHasAuthCode Then
            If MessageBox.Show("Our records show that the client already has a 64-8 authorisation code " & sAuthCode & ". Do you wish to re-request authorisation?", "64-8 Submission Query", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbYes Then Display64_8AuthorisationForm(o64_8, "Re-issue Request Authorisation")

        Else
            If bHasAuthID Then
                Display64_8AuthorisationForm(o64_8, "Re-issue Request Authorisation")
            Else
                MessageBox.Show("Our records show that the client does not have an exisiting Authorisation ID. Try requesting authorisation. ", "64-8 Re-Authorisation Problem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If


    End Sub

    ''' <summary>
    ''' PAYE activation. The dialog collects the ID and code before the viewer runs.
    ''' </summary>
    Private Sub ddc_PAYEActivate_Click(ByVal sender As System.Object, ByVal e As CommandEventArgs) Handles ddc_PAYEActivate.Click
        Dim o64_8 As CHOutput_64_8Details

        o64_8 = Create64_8Class(Utility.R64_8Types.PAYE, Utility.SubmissionType.ActivationRequest)
        Display64_8ActivationForm(o64_8)
    End Sub

    ''' <summary>
    ''' CIS activation. The dialog collects the ID and code before the viewer runs.
    ''' </summary>
    Private Sub ddc_CISActivate_Click(ByVal sender As System.Object, ByVal e As CommandEventArgs) Handles ddc_CISActivate.Click
        Dim o64_8 As CHOutput_64_8Details

        o64_8 = Create64_8Class(Utility.R64_8Types.CIS, Utility.SubmissionType.ActivationRequest)
        Display64_8ActivationForm(o64_8)
    End Sub

    ''' <summary>
    ''' PAYE deactivation goes straight to the submission viewer, with no dialog.
    ''' </summary>
    Private Sub ddc_PAYEDeActivate_Click(ByVal sender As System.Object, ByVal e As CommandEventArgs) Handles ddc_PAYEDeActivate.Click
        Dim o64_8 As CHOutput_64_8Details
        o64_8 = Create64_8Class(Utility.R64_8Types.PAYE, Utility.SubmissionType.DeActivationRequest)
        Display64_8SubmitForm(o64_8)
    End Sub


    ''' <summary>
    ''' CIS deactivation goes straight to the submission viewer, with no dialog.
    ''' </summary>
    Private Sub ddc_CISDeActivate_Click(ByVal sender As System.Object, ByVal e As CommandEventArgs) Handles ddc_CISDeActivate.Click
        Dim o64_8 As CHOutput_64_8Details

        o64_8 = Create64_8Class(Utility.R64_8Types.CIS, Utility.SubmissionType.DeActivationRequest)
        Display64_8SubmitForm(o64_8)
    End Sub

    ''' <summary>
    ''' Opens a modeless viewer in Database view. The progress bar and status box are hidden, and
    ''' the grid fills the form, bound to m_LstR64_8s. Because Show does not block, the form is not
    ''' disposed here.
    ''' </summary>
    Private Sub DisplayAllSubmisions()
        Dim f64_8View As New frmViewR648s With {.Text = General_SelectedClient.ClientName & " 64-8 Submissions"}
        f64_8View.pbarR648.Visible = False
        f64_8View.rtbSubmissionStatus.Visible = False
        f64_8View.grd_R64_8s.Dock = DockStyle.Fill
        f64_8View.View = frmViewR648s.R64_8View.Database
        f64_8View.grd_R64_8s.DataSource = m_LstR64_8s
        f64_8View.Show()
    End Sub

    ''' <summary>
    ''' Opens the viewer modally in Submissions view, with the grid hidden and the status box
    ''' filling the form. The viewer is disposed once closed, and command states are refreshed after
    ''' it.
    ''' </summary>
    Private Sub Display64_8SubmitForm(ByVal o64_8 As CHOutput_64_8Details)
        Dim f64_8View As New frmViewR648s With {.View = frmViewR648s.R64_8View.Submissions}
        f64_8View.oR64_8Details = o64_8

        f64_8View.grd_R64_8s.Visible = False
        f64_8View.rtbSubmissionStatus.Dock = DockStyle.Fill
        f64_8View.Text = "64-8 Submission"
        f64_8View.ShowDialog()
        f64_8View.Dispose()
        Update64_8View()

    End Sub

    ''' <summary>
    ''' Reuses the activation dialog as an authorisation-ID prompt by hiding the code label and box,
    ''' and pre-fills the ID from o64_8. The ID is copied back, the viewer runs and commands are
    ''' refreshed only when the dialog returns OK. The dialog is disposed on either result.
    ''' </summary>
    Private Sub Display64_8AuthorisationForm(ByVal o64_8 As CHOutput_64_8Details, ByVal sTitle As String)
        Dim f64_8Activate As New frmR64_8Activation With {.Text = sTitle}
        With f64_8Activate
            .lbl_AuthCode.Visible = False
            .tb_AuthorisationCode.Visible = False
            .tb_AuthorisationRequestID.Text = o64_8.AuthorisationID

        End With
        If f64_8Activate.ShowDialog = DialogResult.OK Then
            o64_8.AuthorisationID = f64_8Activate.tb_AuthorisationRequestID.Text
            Dim f64_8View As New frmViewR648s With {.View = frmViewR648s.R64_8View.Submissions}
            f64_8View.oR64_8Details = o64_8

            f64_8View.grd_R64_8s.Visible = False
            f64_8View.rtbSubmissionStatus.Dock = DockStyle.Fill
            f64_8View.Text = "64-8 Submission"
            f64_8View.ShowDialog()
            f64_8View.Dispose()
            Update64_8View()
        End If
        f64_8Activate.Dispose()
    End Sub

    ''' <summary>
    ''' Pre-fills the ID and collects both code and ID. The viewer runs only on OK, but
    ''' Update64_8View runs on any result, including cancel.
    ''' </summary>
    Private Sub Display64_8ActivationForm(ByVal o64_8 As CHOutput_64_8Details)
        Dim f64_8Activate As New frmR64_8Activation()
        f64_8Activate.tb_AuthorisationRequestID.Text = o64_8.AuthorisationID
        If f64_8Activate.ShowDialog = DialogResult.OK Then
            o64_8.AuthorisationCode = f64_8Activate.tb_AuthorisationCode.Text
            o64_8.AuthorisationID = f64_8Activate.tb_AuthorisationRequestID.Text
            Dim f64_8View As New frmViewR648s With {.View = frmViewR648s.R64_8View.Submissions}
            f64_8View.oR64_8Details = o64_8

            f64_8View.grd_R64_8s.Visible = False
            f64_8View.rtbSubmissionStatus.Dock = DockStyle.Fill
            f64_8View.Text = "64-8 Submission"
            f64_8View.ShowDialog()
            f64_8View.Dispose()
        End If
        f64_8Activate.Dispose()
        Update64_8View()

    End Sub

#Region "Self Assessments"

    ''' <summary>
    ''' Self assessment uses the same helpers as the other types. Update64_8View does not change the
    ''' enabled state of these SA commands.
    ''' </summary>
    Private Sub ddc_SAAuthorise_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_SAAuthorise.Click
        Dim o64_8 As CHOutput_64_8Details

        o64_8 = Create64_8Class(Utility.R64_8Types.SA, Utility.SubmissionType.AuthorisationRequest)
        Display64_8SubmitForm(o64_8)
    End Sub

    ''' <summary>
    ''' SA re-authorisation. It uses the same scan and three-way choice as the corporation tax
    ''' version, with SA records only.
    ''' </summary>
    Private Sub ddc_SAReAuthorise_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_SAReAuthorise.Click
        Dim o64_8 As CHOutput_64_8Details
        Dim bHasAuthID, bHasAuthCode As Boolean
        Dim sAuthCode As String

        o64_8 = Create64_8Class(Utility.R64_8Types.SA, Utility.SubmissionType.ReAuthorisationRequest)
        For Each o64_8Detail As R64_8Submission In o64_8.GetAllSubmissions
            If o64_8Detail.Type = Utility.R64_8Types.SA And o64_8Detail.HasSubmitted Then bHasAuthID = True
            If o64_8Detail.Type = Utility.R64_8Types.SA And o64_8Detail.HasActivated AndAlso Not o64_8Detail.HasDeActivated Then bHasAuthCode = True : sAuthCode = o64_8Detail.AuthorisationCode
        Next

        If bHasAuthCode Then
            If MessageBox.Show("Our records show that the client already has a 64-8 authorisation code " & sAuthCode & ". Do you wish to re-request authorisation?", "64-8 Submission Query", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbYes Then Display64_8AuthorisationForm(o64_8, "Re-issue Request Authorisation")

        Else
            If bHasAuthID Then
                Display64_8AuthorisationForm(o64_8, "Re-issue Request Authorisation")
            Else
                MessageBox.Show("Our records show that the client does not have an exisiting Authorisation ID. Try requesting authorisation. ", "64-8 Re-Authorisation Problem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' SA activation, through the activation dialog.
    ''' </summary>
    Private Sub ddc_SAActivate_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_SAActivate.Click
        Dim o64_8 As CHOutput_64_8Details

        o64_8 = Create64_8Class(Utility.R64_8Types.SA, Utility.SubmissionType.ActivationRequest)
        Display64_8ActivationForm(o64_8)
    End Sub

    ''' <summary>
    ''' SA deactivation, straight to the submission viewer.
    ''' </summary>
    Private Sub ddc_SADeActivate_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_SADeActivate.Click
        Dim o64_8 As CHOutput_64_8Details
        o64_8 = Create64_8Class(Utility.R64_8Types.SA, Utility.SubmissionType.DeActivationRequest)
        Display64_8SubmitForm(o64_8)
    End Sub

    ''' <summary>
    ''' A status request goes through the authorisation-ID prompt, titled "Status Request", so the
    ''' user can confirm the ID before the viewer sends it.
    ''' </summary>
    Private Sub ddc_SAStatus_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_SAStatus.Click
        Dim o64_8 As CHOutput_64_8Details

        o64_8 = Create64_8Class(Utility.R64_8Types.SA, Utility.SubmissionType.StatusRequest)
        Display64_8AuthorisationForm(o64_8, "Status Request")
    End Sub

#End Region

    ''' <summary>
    ''' Corporation tax status request, through the same ID prompt.
    ''' </summary>
    Private Sub ddc_64_8Status_Click(ByVal sender As System.Object, ByVal e As CommandEventArgs) Handles ddc_64_8CTStatus.Click
        Dim o64_8 As CHOutput_64_8Details

        o64_8 = Create64_8Class(Utility.R64_8Types.CorporationTax, Utility.SubmissionType.StatusRequest)
        Display64_8AuthorisationForm(o64_8, "Status Request")
    End Sub

    ''' <summary>
    ''' PAYE status request, through the same ID prompt.
    ''' </summary>
    Private Sub ddc_PAYEStatus_Click(ByVal sender As System.Object, ByVal e As CommandEventArgs) Handles ddc_PAYEStatus.Click
        Dim o64_8 As CHOutput_64_8Details

        o64_8 = Create64_8Class(Utility.R64_8Types.PAYE, Utility.SubmissionType.StatusRequest)
        Display64_8AuthorisationForm(o64_8, "Status Request")
    End Sub

    ''' <summary>
    ''' CIS status request, through the same ID prompt.
    ''' </summary>
    Private Sub ddc_CISStatus_Click(ByVal sender As System.Object, ByVal e As CommandEventArgs) Handles ddc_CISStatus.Click
        Dim o64_8 As CHOutput_64_8Details
        o64_8 = Create64_8Class(Utility.R64_8Types.CIS, Utility.SubmissionType.StatusRequest)
        Display64_8AuthorisationForm(o64_8, "Status Request")
    End Sub

    ''' <summary>
    ''' Fills the print form with the agent detail from Presenter_BLL.bo_GetTop and the client
    ''' detail looked up by the selected client's RefNo. It then shows the form modally and disposes
    ''' it on close.
    ''' </summary>
    Private Sub ddc_PrintForm_Click(ByVal sender As System.Object, ByVal e As CommandEventArgs) Handles ddc_PrintForm.Click
        Dim oPrint As New frm_PrintR64_8
        Dim oAgent As Presenter_BO
        Dim oClient As IClient

        oAgent = (New Presenter_BLL).bo_GetTop()
        oClient = fCompanySecretary.GetClientDetail(General_SelectedClient.RefNo)

        oPrint.AgencyDetail = oAgent
        oPrint.ClientDetail = oClient
        oPrint.ShowDialog()
        oPrint.Dispose()

    End Sub

#End Region

End Class
