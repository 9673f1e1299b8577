' Validates the person maintenance form when it is saved, across the personal, address, practice
' and officer tabs, and moves focus to the first field that failed. It also runs live checks on
' single fields and exchanges the three contact addresses with a separate editing dialog. IsValid
' calls the validator helpers in a fixed order. Each helper marks bad controls through
' ErrorProvider1 and, while m_FirstSet is False, records the first failing control in
' m_FirstErrorControl, with its tab, sub tab and page in m_MainErrorTab, m_SubErrorTab and
' m_SubErrorTabPage. SetFocusToFirstErrored reads those fields, so it is only useful after IsValid
' has run.
#Region "Imports Section"
Imports System.Net.Mail
Imports System.ServiceModel
Imports System.Text.RegularExpressions
Imports ClientManager_BLL
Imports ClientManager_DAL
Imports ClientManager_DAL.DataSetMaster
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.Dock
Imports Janus.Windows.UI.Tab
Imports Janus.Windows.UI
Imports Janus.Windows.CalendarCombo

#End Region

Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

#Region "All Code which handles events"

    ''' <summary>
    ''' Copies the main, second and (when shown) third contact blocks into an frmAllAddresses
    ''' dialog, shows it modally, and copies every field back only if the user confirms with OK.
    ''' Cancelling leaves this form untouched. The field names differ between the two forms, for
    ''' example tb_Town maps to tb_PostTown and tb_ContactTelephone maps to tb_Telephone, so any new
    ''' field must be mapped in both directions.
    ''' </summary>
    Private Sub rbtn_AllAddresses_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_AllAddresses.Click
        Dim holdingValues As New frmAllAddresses
        'add the countries
        With holdingValues
            ' Each of the three country combos is bound to the same shared country table, with
            ' "code" as the stored value and "country" as the displayed text. The dialog's combos
            ' show the same values as this form's combos.
            .MCountryCombo.DataSource = Utility.TableOfCountries
            .MCountryCombo.DataMember = "code"
            .MCountryCombo.DisplayMember = "country"
            .MCountryCombo.ValueMember = "code"
            .MCountryCombo.DropDownList.Columns.Add("code",
                     ColumnType.Text, EditType.NoEdit)
            .MCountryCombo.DropDownList.Columns.Add("country",
                     ColumnType.Text, EditType.NoEdit)


            ' The group caption is the tab caption up to its first space plus " Contact", so a tab
            ' titled "Home Address" gives "Home Contact". The tab text must contain a space,
            ' because IndexOf returns -1 when there is none and Substring would then throw.
            .grp1.Text = UiTab1.TabPages(0).Text.Substring(0, UiTab1.TabPages(0).Text.IndexOf(" ")) & " Contact"
            .tb_Premise.Text = Me.tb_Premise.Text
            .tb_Street.Text = Me.tb_Street.Text
            .tb_PostTown.Text = Me.tb_Town.Text
            .tb_County.Text = Me.tb_County.Text
            .tb_PostCode.Text = Me.tb_Postcode.Text
            .MCountryCombo.Value = Me.MCountryCombo.Value
            .tb_ContactName.Text = Me.tb_ContactName.Text
            .tb_Salutation.Text = Me.tb_Salutation.Text
            .tb_Telephone.Text = Me.tb_ContactTelephone.Text
            .tb_Fax.Text = Me.tb_ContactFax.Text
            .tb_Email.Text = Me.tb_EmailAddress.Text
            .tb_Mobile.Text = Me.tb_Mobile.Text

            .MCountryCombo2.DataSource = Utility.TableOfCountries
            .MCountryCombo2.DataMember = "code"
            .MCountryCombo2.DisplayMember = "country"
            .MCountryCombo2.ValueMember = "code"
            .MCountryCombo2.DropDownList.Columns.Add("code",
                     ColumnType.Text, EditType.NoEdit)
            .MCountryCombo2.DropDownList.Columns.Add("country",
                     ColumnType.Text, EditType.NoEdit)


            .grp2.Text = UiTab1.TabPages(1).Text.Substring(0, UiTab1.TabPages(1).Text.IndexOf(" ")) & " Contact"
            .tb_Premise2.Text = Me.tb_Premise2.Text
            .tb_Street2.Text = Me.tb_Street2.Text
            .tb_PostTown2.Text = Me.tb_Town2.Text
            .tb_County2.Text = Me.tb_County2.Text
            .tb_PostCode2.Text = Me.tb_Postcode2.Text
            .MCountryCombo2.Value = Me.MCountryCombo2.Value
            .tb_ContactName2.Text = Me.tb_ContactName2.Text
            .tb_Salutation2.Text = Me.tb_Salutation2.Text
            .tb_Telephone2.Text = Me.tb_ContactTelephone2.Text
            .tb_Fax2.Text = Me.tb_ContactFax2.Text
            .tb_Email2.Text = Me.tb_EmailAddress2.Text
            .tb_Mobile2.Text = Me.tb_Mobile2.Text

            .MCountryCombo3.DataSource = Utility.TableOfCountries
            .MCountryCombo3.DataMember = "code"
            .MCountryCombo3.DisplayMember = "country"
            .MCountryCombo3.ValueMember = "code"
            .MCountryCombo3.DropDownList.Columns.Add("code",
                     ColumnType.Text, EditType.NoEdit)
            .MCountryCombo3.DropDownList.Columns.Add("country",
                     ColumnType.Text, EditType.NoEdit)

            ' The third contact is only exchanged when its tab is visible here. Otherwise the
            ' dialog is narrowed to a fixed width, its third group is hidden, and every copy
            ' button that reads from or writes to block 3 is hidden.
            If UiTab1.TabPages(2).TabVisible Then
                .grp3.Text = UiTab1.TabPages(2).Text.Substring(0, UiTab1.TabPages(2).Text.IndexOf(" ")) & " Contact"
                .tb_Premise3.Text = Me.tb_Premise3.Text
                .tb_Street3.Text = Me.tb_Street3.Text
                .tb_PostTown3.Text = Me.tb_Town3.Text
                .tb_County3.Text = Me.tb_County3.Text
                .tb_PostCode3.Text = Me.tb_Postcode3.Text
                .MCountryCombo3.Value = Me.MCountryCombo3.Value
                .tb_ContactName3.Text = Me.tb_ContactName3.Text
                .tb_Salutation3.Text = Me.tb_Salutation3.Text
                .tb_Telephone3.Text = Me.tb_ContactTelephone3.Text
                .tb_Fax3.Text = Me.tb_ContactFax3.Text
                .tb_Email3.Text = Me.tb_EmailAddress3.Text
                .tb_Mobile3.Text = Me.tb_Mobile3.Text
            Else
                .Width = 612
                .grp3.Visible = False
                .btnCopy2to3.Visible = False
                .btnCopy3to2.Visible = False
                .btnCopy3to1.Visible = False
                .btnCopy1to3.Visible = False
                .btnCopyPracticeto3.Visible = False
            End If
        End With

        ' Values flow back only on DialogResult.OK. The same TabVisible test is repeated below so
        ' a hidden third contact is never overwritten with the dialog's blank fields.
        If holdingValues.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.tb_Premise.Text = holdingValues.tb_Premise.Text
            Me.tb_Street.Text = holdingValues.tb_Street.Text
            Me.tb_Town.Text = holdingValues.tb_PostTown.Text
            Me.tb_Postcode.Text = holdingValues.tb_PostCode.Text
            Me.tb_County.Text = holdingValues.tb_County.Text
            Me.MCountryCombo.Value = holdingValues.MCountryCombo.Value
            Me.tb_ContactName.Text = holdingValues.tb_ContactName.Text
            Me.tb_ContactTelephone.Text = holdingValues.tb_Telephone.Text
            Me.tb_Salutation.Text = holdingValues.tb_Salutation.Text
            Me.tb_EmailAddress.Text = holdingValues.tb_Email.Text
            Me.tb_ContactFax.Text = holdingValues.tb_Fax.Text
            Me.tb_Mobile.Text = holdingValues.tb_Mobile.Text

            Me.tb_Premise2.Text = holdingValues.tb_Premise2.Text
            Me.tb_Street2.Text = holdingValues.tb_Street2.Text
            Me.tb_Town2.Text = holdingValues.tb_PostTown2.Text
            Me.tb_Postcode2.Text = holdingValues.tb_PostCode2.Text
            Me.tb_County2.Text = holdingValues.tb_County2.Text
            Me.MCountryCombo2.Value = holdingValues.MCountryCombo2.Value
            Me.tb_ContactName2.Text = holdingValues.tb_ContactName2.Text
            Me.tb_ContactTelephone2.Text = holdingValues.tb_Telephone2.Text
            Me.tb_Salutation2.Text = holdingValues.tb_Salutation2.Text
            Me.tb_EmailAddress2.Text = holdingValues.tb_Email2.Text
            Me.tb_ContactFax2.Text = holdingValues.tb_Fax2.Text
            Me.tb_Mobile2.Text = holdingValues.tb_Mobile2.Text

            If UiTab1.TabPages(2).TabVisible Then
            Me.tb_Premise3.Text = holdingValues.tb_Premise3.Text
            Me.tb_Street3.Text = holdingValues.tb_Street3.Text
            Me.tb_Town3.Text = holdingValues.tb_PostTown3.Text
            Me.tb_Postcode3.Text = holdingValues.tb_PostCode3.Text
            Me.tb_County3.Text = holdingValues.tb_County3.Text
            Me.MCountryCombo3.Value = holdingValues.MCountryCombo3.Value
            Me.tb_ContactName3.Text = holdingValues.tb_ContactName3.Text
            Me.tb_ContactTelephone3.Text = holdingValues.tb_Telephone3.Text
            Me.tb_Salutation3.Text = holdingValues.tb_Salutation3.Text
            Me.tb_EmailAddress3.Text = holdingValues.tb_Email3.Text
            Me.tb_ContactFax3.Text = holdingValues.tb_Fax3.Text
            Me.tb_Mobile3.Text = holdingValues.tb_Mobile3.Text
            End If
        End If
        ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is disposed
        ' explicitly once its values have been read back.
        holdingValues.Dispose()
    End Sub
    ''' <summary>
    ''' Forces the reference to upper case as the user types. m_StopCascade stops recursion, because
    ''' assigning Text inside the handler raises TextChanged again.
    ''' </summary>
    Private Sub tb_Reference_TextChanged(ByVal sender As Object,
                                      ByVal e As System.EventArgs) Handles tb_Reference.TextChanged
        If m_StopCascade = False Then
            m_StopCascade = True
            If Not String.IsNullOrEmpty("Me.tb_ClientRef.Text") Then
                tb_Reference.Text = tb_Reference.Text.ToUpper
                ' Assigning Text resets the caret to the start, so it is moved back to the end to
                ' let typing continue naturally.
                tb_Reference.SelectionStart = tb_Reference.Text.Length
            End If
            m_StopCascade = False
        End If
    End Sub
#End Region


#Region "Control Events"
#Region "Errorchecking"
    ''' <summary>
    ''' Runs every validator that applies to the current mode and entity kind, and returns True only
    ''' if all of them pass. Every applicable validator runs even after one fails, so ErrorProvider1
    ''' shows all problems at once, while the first-error fields keep only the earliest one. Valid1
    ''' through Valid8 default to True, so any check skipped for this mode counts as passed.
    ''' </summary>
    Private Function IsValid() As Boolean

        Dim OverallValid As Boolean = True
        Dim Valid2 As Boolean = True
        Dim Valid3 As Boolean = True
        Dim Valid4 As Boolean = True
        Dim Valid5 As Boolean = True
        Dim Valid6 As Boolean = True
        Dim Valid7 As Boolean = True
        Dim Valid8 As Boolean = True

        '*************************************************************************************************************
        'Set flag for locating the first errored control.
        '*************************************************************************************************************
        m_FirstSet = False
        ' m_FirstSet is cleared just before this first validator, so errors it finds take the
        ' first-error slot ahead of those found later.
        Dim Valid1 As Boolean = ValidateAllModes()
        '*************************************************************************************************************
        'Validate fields common to all modes - will not be validated in shareholder or partnership member view
        '*************************************************************************************************************
        If _MyMode <> Modes.SHAREHOLDER And _MyMode <> Modes.PARTNERSHIPMEMBER And _MyMode <> Modes.TRUSTEE Then
            ' Skipped for shareholder, partnership member and trustee modes. Unlike
            ' ValidateAllModes and ValidateTheRest, the results of ValidateNonShareHolder and the
            ' two personal-tab helpers below are negated before being stored.
            Valid2 = Not ValidateNonShareHolder()
        End If

        '*************************************************************************************************************
        'Validate Personal tab
        '*************************************************************************************************************
        If _IsHuman Then
            ' Only one of the human and corporate personal-tab validators runs, chosen by
            ' _IsHuman. The other flag stays True.
            Valid3 = Not ValidateDataHuman()
        Else
            Valid4 = Not ValidateDataCorp()
        End If


        '*************************************************************************************************************
        'Validate the rest of the Practice client tab ... or only name in no practice mode
        '*************************************************************************************************************

        Valid5 = ValidateTheRest()

        '*************************************************************************************************************
        'Validate Is this a PSC
        '*************************************************************************************************************
        If (_MyMode = Modes.PSC AndAlso PersonKey <> 0) OrElse PSCKey <> 0 OrElse PSCAdditional Then
            ' PSC validation runs in PSC mode for a saved record (PersonKey non-zero), or in any
            ' mode when a PSC key exists or PSCAdditional is set.
            Valid6 = ValidatePSC()
        End If

        '*************************************************************************************************************
        'Validate Appointed and Ceased dates
        '*************************************************************************************************************
        If PersonKey <> 0 Then
            ' Date-range checks need a saved record. In PSC mode only appointed-versus-ceased is
            ' checked. In other modes that check runs only when PSC data is present, and
            ' appointed-versus-resigned runs only if it did not already fail, so at most one date
            ' error is reported from this block.
            If _MyMode = Modes.PSC Then
                Valid7 = ValidateAppointedVSCeased(False)
            Else
                If PSCAdditional OrElse PSCKey <> 0 Then
                    Valid7 = ValidateAppointedVSCeased(False)
                End If
                If Valid7 Then
                    Valid7 = ValidateAppointedVSResigned()
                End If
            End If
        End If
        '*************************************************************************************************************
        'Validate Withdrawal Reason
        '*************************************************************************************************************
        If m_RestrictionsSignal Then
            ' The withdrawal reason is checked only when m_RestrictionsSignal is set.
            Valid8 = ValidateWithdrawalReason(False)
        End If

        ' Folds the eight flags into one result: any single False makes the whole form invalid.
        If Valid1 = False OrElse Valid2 = False OrElse Valid3 = False OrElse Valid4 = False OrElse Valid5 = False OrElse Valid6 = False _
            OrElse Valid7 = False OrElse Valid8 = False Then
            OverallValid = False
        End If

        Return OverallValid

    End Function


    ''' <summary>
    ''' Checks email addresses, registration, tax, payroll, date, VAT and charity officer fields on
    ''' whichever panels are visible, and returns False if any of them fail. Before each group of
    ''' checks, while no error has been recorded, it sets the error tab fields to the location of
    ''' the next check. This way, whichever control fails first is already paired with the tab that
    ''' holds it.
    ''' </summary>
    Private Function ValidateTheRest() As Boolean
        '*************************************************************************************************************
        ' Validate Party, Address and Conatct Tab
        '*************************************************************************************************************
        Dim OverallValid As Boolean = True
        ' ValidCompany is used only by the PAYE reference check. It is set to True just before
        ' that check begins.
        Dim ValidCompany As Boolean = False

        If Not m_FirstSet Then
            'Set flag from where save cam be editedd,
            'which tab, sub tab and sub sub tab should be viewed

            m_MainErrorTab = ("UiPerson")
            m_SubErrorTab = ("UiTab1")
            m_SubErrorTabPage = "tp_Address1"
        End If
        ' Blank email addresses are allowed. Only non-empty text is passed to the shared email
        ' checker. The same pattern repeats for the second and third address tabs.
        If Not String.IsNullOrEmpty(tb_EmailAddress.Text) Then
            If Not General.Helpers.IsValidEmail(tb_EmailAddress.Text) Then
                Me.ErrorProvider1.SetError(Me.tb_EmailAddress, "Email address is not valid.")
                If Not m_FirstSet Then
                    m_FirstSet = True
                    m_FirstErrorControl = Me.tb_EmailAddress
                End If
                OverallValid = False
            End If
        End If

        If Not m_FirstSet Then
            'Set flag from where save cam be editedd,
            'which tab, sub tab and sub sub tab should be viewed

            m_MainErrorTab = ("UiPerson")
            m_SubErrorTab = ("UiTab1")
            m_SubErrorTabPage = "tp_Address2"
        End If
        If Not String.IsNullOrEmpty(tb_EmailAddress2.Text) Then
            If Not General.Helpers.IsValidEmail(tb_EmailAddress2.Text) Then
                Me.ErrorProvider1.SetError(Me.tb_EmailAddress2, "Email address is not valid.")
                If Not m_FirstSet Then
                    m_FirstSet = True
                    m_FirstErrorControl = Me.tb_EmailAddress2
                End If
                OverallValid = False
            End If
        End If

        If Not m_FirstSet Then
            'Set flag from where save cam be editedd,
            'which tab, sub tab and sub sub tab should be viewed

            m_MainErrorTab = ("UiPerson")
            m_SubErrorTab = ("UiTab1")
            m_SubErrorTabPage = "tp_Address3"
        End If
        If Not String.IsNullOrEmpty(tb_EmailAddress3.Text) Then
            If Not General.Helpers.IsValidEmail(tb_EmailAddress3.Text) Then
                Me.ErrorProvider1.SetError(Me.tb_EmailAddress3, "Email address is not valid.")
                If Not m_FirstSet Then
                    m_FirstSet = True
                    m_FirstErrorControl = Me.tb_EmailAddress3
                End If
                OverallValid = False
            End If
        End If

        If Not m_FirstSet Then
            'Set flag from where save cam be editedd,
            'which tab, sub tab and sub sub tab should be viewed
            m_MainErrorTab = ("UiPerson")
            m_SubErrorTab = ("UiPractice")
            m_SubErrorTabPage = "tp_Detail"
            ' Clears any control left over from earlier checks, so the practice-tab location is
            ' not paired with a control from another tab.
            m_FirstErrorControl = Nothing
        End If

        '******************************************************************************
        'Validations that apply to Corps or Both
        '******************************************************************************

        If PnlCorp.Visible = True Then

            If Not String.IsNullOrEmpty(tb_RegistrationNo.Text) Then
                ' Registration number rules are skipped when the entity type is "other" (in any
                ' letter case), and the length and pattern rules apply only when
                ' IsBritishRegistered returns True.
                If Not cboEntityType.Text.ToLower = "other" Then
                    If IsBritishRegistered() Then
                        ' A British registration number must be exactly 8 characters, for example
                        ' "SC123456". A 7-character entry fails here.
                        If tb_RegistrationNo.Text.Length <> 8 Then
                            If Not m_FirstSet Then
                                m_FirstSet = True
                                m_FirstErrorControl = Me.tb_RegistrationNo
                            End If
                            OverallValid = False
                            Me.ErrorProvider1.SetError(Me.tb_RegistrationNo, "Registration No. must be 8 characters in length")
                        End If
                    End If
                    ' Runs only if nothing checked so far in this method has failed, including the
                    ' email checks. After any earlier failure, the upper-casing, trimming and
                    ' pattern test are skipped.
                    If OverallValid Then
                        ' The normalised value is written back to the text box, so the user sees
                        ' the upper-case, trimmed form even when validation passes.
                        tb_RegistrationNo.Text = tb_RegistrationNo.Text.ToUpper.Trim
                        If IsBritishRegistered() Then
                            ' Two letters or digits followed by six digits. "SC123456" and
                            ' "01234567" match, while "S1C23456" fails because a letter appears
                            ' after the first two characters.
                            Dim p = New Regex("^[A-Z0-9]{2}[0-9]{6}$")
                            Dim m As Match = p.Match(tb_RegistrationNo.Text)
                            If Not m.Success Then
                                If Not m_FirstSet Then
                                    m_FirstSet = True
                                    m_FirstErrorControl = Me.tb_RegistrationNo
                                End If
                                OverallValid = False
                                Me.ErrorProvider1.SetError(Me.tb_RegistrationNo, "Illegal character(s) detected - Only alpha numeric input allowed for Registration No.")
                            End If
                        End If
                    End If
                End If
            End If

            If Not String.IsNullOrEmpty(tb_CAC.Text) Then
                ' A non-empty CAC code must be exactly 6 characters. Its content is not checked
                ' here.
                If tb_CAC.Text.Length <> 6 Then
                    If Not m_FirstSet Then
                        m_FirstSet = True
                        m_FirstErrorControl = Me.tb_CAC
                    End If
                    OverallValid = False
                    Me.ErrorProvider1.SetError(Me.tb_CAC, "CAC code must be 6 characters in length")
                End If
            End If
        End If

        '******************************************************************************
        'Validations that apply to both
        '******************************************************************************
        If pnlBoth.Visible = True Then

            'Tax service details validation
            If Not String.IsNullOrEmpty(tb_TaxDistrict.Text) Then
                ' Tax and PAYE districts may be blank. If filled in, they must pass IsNumeric,
                ' which also accepts forms such as "1.5" or " 12".
                If Not IsNumeric(tb_TaxDistrict.Text) Then
                    If Not m_FirstSet Then
                        m_FirstSet = True
                        m_FirstErrorControl = Me.tb_TaxDistrict
                    End If
                    OverallValid = False
                    Me.ErrorProvider1.SetError(Me.tb_TaxDistrict, "Tax district invalid")
                End If
            End If

            If Not String.IsNullOrEmpty(tb_UTR.Text) Then
                ' The UTR rule itself lives in GlobalFunctions.CheckUTR. This code only decides
                ' when to call it (non-empty text) and reports the failure.
                If Not GlobalFunctions.CheckUTR(tb_UTR.Text) Then
                    If Not m_FirstSet Then
                        m_FirstSet = True
                        m_FirstErrorControl = Me.tb_UTR
                    End If
                    OverallValid = False
                    Me.ErrorProvider1.SetError(Me.tb_UTR, "UTR invalid")
                End If
            End If


            'Payroll service details validation
            If Not String.IsNullOrEmpty(tb_PAYEDistrict.Text) Then
                If Not IsNumeric(tb_PAYEDistrict.Text) Then
                    If Not m_FirstSet Then
                        m_FirstSet = True
                        m_FirstErrorControl = Me.tb_PAYEDistrict
                    End If
                    OverallValid = False
                    Me.ErrorProvider1.SetError(Me.tb_PAYEDistrict, "PAYE district invalid")
                End If
            End If

            ValidCompany = True
            ' With a slash, the reference must be 5 to 11 characters long, with the slash at index
            ' 3 and three numeric characters before it. "123/AB456" passes, "12/AB" fails the
            ' start rule, and "123/" fails as too short. Without a slash, any entry of up to 10
            ' characters passes.
            If Not String.IsNullOrEmpty(tb_PAYERef.Text) Then
                If tb_PAYERef.Text.Contains("/") Then
                    If tb_PAYERef.Text.Length < 12 Then
                        ' When the slash is not at index 3, the "start with 3 numbers" message is
                        ' shown even if the first three characters are digits placed elsewhere.
                        If tb_PAYERef.Text.IndexOf("/") = 3 Then
                            'check that first 3 chars are numbers
                            If IsNumeric(tb_PAYERef.Text.Substring(0, 3)) Then
                                'The right length
                                If tb_PAYERef.Text.Length < 5 Then
                                    ValidCompany = False
                                    Me.ErrorProvider1.SetError(Me.tb_PAYERef, "PAYE reference containing a '/' must be 5 to 11 characters in length")
                                End If
                            Else
                                ValidCompany = False
                                Me.ErrorProvider1.SetError(Me.tb_PAYERef, "PAYE reference containing a '/' must start with 3 numbers")
                            End If
                        Else
                            ValidCompany = False
                            Me.ErrorProvider1.SetError(Me.tb_PAYERef, "PAYE reference containing a '/' must start with 3 numbers")
                        End If
                    Else
                        ValidCompany = False
                        Me.ErrorProvider1.SetError(Me.tb_PAYERef, "PAYE reference containing a '/' must be 5 to 11 characters in length")
                    End If
                Else
                    If tb_PAYERef.Text.Length > 10 Then
                        ValidCompany = False
                        Me.ErrorProvider1.SetError(Me.tb_PAYERef, "PAYE reference must be 1 to 10 characters in length")
                    End If
                End If

                ' The PAYE branches only set messages. Marking the first error and the overall
                ' result is done once here for all of them.
                If Not ValidCompany Then
                    If Not m_FirstSet Then
                        m_FirstSet = True
                        m_FirstErrorControl = Me.tb_PAYERef
                    End If
                    OverallValid = False
                End If
            End If

            If Not String.IsNullOrEmpty(tb_AccountsOfficeRef.Text) Then
                Dim RegEx As Regex = Nothing
                Dim ErrorMsg As String = String.Empty

                ' The reference is upper-cased and trimmed before any test, and the cleaned value
                ' is kept in the text box.
                tb_AccountsOfficeRef.Text = tb_AccountsOfficeRef.Text.ToUpper.Trim
                ' This exact value is accepted without further checks: RegEx stays Nothing and
                ' ErrorMsg stays empty, so no error is raised.
                If tb_AccountsOfficeRef.Text = "516PA45678" Then
                    'used by Companies House as an accounts reference. It is invalid 
                    'for use while submitting online and elsewhere in the service

                Else
                    ' The length selects the pattern. 10 characters means "P", a letter, seven
                    ' digits, then a digit or X. 13 characters means three digits followed by that
                    ' same 10-character form. Any other length is rejected with no pattern test.
                    Select Case tb_AccountsOfficeRef.Text.Length
                        Case 10 ' old format
                            RegEx = New Regex("P[A-Z][0-9]{7}[0-9X]")
                        Case 13 ' new 13 digit reference has come in   Mar 2019
                            RegEx = New Regex("[0-9]{3}P[A-Z][0-9]{7}[0-9X]")
                        Case Else
                            ErrorMsg = "Accounts office reference must be 10 or 13 characters in length"
                    End Select
                End If

                ' Each pattern is exactly as long as the string it is tested against, so Match
                ' succeeding means the whole value fits. For example, "123PA00123456" passes and
                ' "123PA0012345Y" fails.
                If RegEx IsNot Nothing Then
                    Dim m As Match = RegEx.Match(tb_AccountsOfficeRef.Text)
                    If Not m.Success Then
                        ErrorMsg = "Accounts office reference is the wrong format."
                    End If
                End If

                If Not String.IsNullOrEmpty(ErrorMsg) Then
                    If Not m_FirstSet Then
                        m_FirstSet = True
                        m_FirstErrorControl = Me.tb_AccountsOfficeRef
                    End If

                    OverallValid = False

                    Me.ErrorProvider1.SetError(Me.tb_AccountsOfficeRef, ErrorMsg)
                End If
            End If
        End If
        '******************************************************************************
        'Validations that apply to Human
        '******************************************************************************

        If pnlIndividual.Visible = True Then
            ' An empty masked date equals General.UI.EmptyDateMask and is accepted. Any other text
            ' that IsDate rejects, such as a partly filled mask, is flagged.
            If Not IsDate(tb_Dob.Text) Then
                If tb_Dob.Text <> General.UI.EmptyDateMask Then
                    If Not m_FirstSet Then
                        m_FirstSet = True
                        m_FirstErrorControl = Me.tb_Dob
                    End If
                    OverallValid = False
                    Me.ErrorProvider1.SetError(Me.tb_Dob, "Invalid Date")
                End If
            End If

            If Not IsDate(tb_DeceasedDate.Text) Then
                If tb_DeceasedDate.Text <> General.UI.EmptyDateMask Then
                    If Not m_FirstSet Then
                        m_FirstSet = True
                        m_FirstErrorControl = Me.tb_DeceasedDate
                    End If
                    OverallValid = False
                    Me.ErrorProvider1.SetError(Me.tb_DeceasedDate, "Invalid Date")
                End If
            End If

            'CR 15 validate NI No
            'If the text box is blank then it is OK 
            If Not String.IsNullOrEmpty(tb_NINO.Text) Then
                ' A blank NI number is allowed. Non-empty values are checked by bCheckNInumber.
                If Not bCheckNInumber(tb_NINO.Text) Then
                    If Not m_FirstSet Then
                        m_FirstSet = True
                        m_FirstErrorControl = Me.tb_NINO
                    End If
                    OverallValid = False
                    Me.ErrorProvider1.SetError(Me.tb_NINO, "Invalid NI Number")
                End If
            End If

        End If

        '******************************************************************************
        'Validations that apply to corp or both
        '******************************************************************************

        If pnlCorpBoth.Visible = True Then


            If Not IsDate(tb_Started.Text) Then
                If tb_Started.Text <> General.UI.EmptyDateMask Then
                    If Not m_FirstSet Then
                        m_FirstSet = True
                        m_FirstErrorControl = Me.tb_Started
                    End If
                    OverallValid = False
                    Me.ErrorProvider1.SetError(Me.tb_Started, "Invalid Date")
                End If
            End If

            If Not IsDate(tb_Ceased.Text) Then
                If tb_Ceased.Text <> General.UI.EmptyDateMask Then
                    If Not m_FirstSet Then
                        m_FirstSet = True
                        m_FirstErrorControl = Me.tb_Ceased
                    End If
                    OverallValid = False
                    Me.ErrorProvider1.SetError(Me.tb_Ceased, "Invalid Date")
                End If
            End If

            ' The year-end box is treated as empty when it shows only its mask, "  /". Anything
            ' else must parse with IsDate.
            If (Not tb_YearEnd.Text.Equals("  /") AndAlso (Not IsDate(tb_YearEnd.Text))) Then
                If Not m_FirstSet Then
                    m_FirstSet = True
                    m_FirstErrorControl = Me.tb_YearEnd
                End If
                OverallValid = False
                Me.ErrorProvider1.SetError(Me.tb_YearEnd, "Invalid year end date")
            End If

            ' A non-empty VAT number must be numeric and at most 17 characters long. These are the
            ' same rules the Validating handler below applies while the user types, but here they
            ' set the first-error fields.
            If Not String.IsNullOrEmpty(tb_VATNo.Text) Then
                If IsNumeric(tb_VATNo.Text) Then
                    If (tb_VATNo.Text.Length > 17) Then
                        If Not m_FirstSet Then
                            m_FirstSet = True
                            m_FirstErrorControl = Me.tb_VATNo
                        End If
                        OverallValid = False
                        Me.ErrorProvider1.SetError(Me.tb_VATNo, "VAT No. is too long")
                    End If
                Else
                    If Not m_FirstSet Then
                        m_FirstSet = True
                        m_FirstErrorControl = Me.tb_VATNo
                    End If
                    OverallValid = False
                    Me.ErrorProvider1.SetError(Me.tb_VATNo, "VAT must be a number")
                End If
            End If

        End If

        '******************************************************************************
        'Charity officer type must be selected for charitable entities
        '******************************************************************************

        If General_SelectedClient.Type.ToLower = "charitable trust" Or
            General_SelectedClient.Type.ToLower = "charity incorporated" Or
            General_SelectedClient.Type.ToLower = "charity unincorporated" Then
            ' Charity client types need an officer type only when the officer tab is visible. The
            ' error location is moved to that tab, which has no sub tab or page.
            If UiLinks.TabPages("UIOfficer").TabVisible Then
                If Not m_FirstSet Then
                    m_MainErrorTab = ("UiOfficer")
                    m_SubErrorTab = ("")
                    m_SubErrorTabPage = ""
                    m_FirstErrorControl = Nothing
                End If

                ' An empty selection leaves SelectedValue as Nothing, which counts as missing.
                If cbo_CharityOfficerType.SelectedValue Is Nothing Then
                    If Not m_FirstSet Then
                        m_FirstSet = True
                        m_FirstErrorControl = Me.cbo_CharityOfficerType
                    End If
                    OverallValid = False
                    Me.ErrorProvider1.SetError(Me.cbo_CharityOfficerType, "An officer type is required")
                End If
            End If
        End If

        '******************************************************************************
        Return OverallValid
    End Function

    ''' <summary>
    ''' Maps a stored address type code to the matching officer radio button: "RES" is residential,
    ''' "REG" is registered office, "OTH" is other. When DoThePSC is True, the PSC set is used,
    ''' which has no "other" button. Any other code leaves all buttons as they were.
    ''' </summary>
    Private Sub SetOfficerAddressRadioButtons(AddressType As String, Optional DoThePSC As Boolean = False)
        If DoThePSC = False Then
            Select Case AddressType
                Case "RES"
                    rb_ResidentailAddress.Checked = True
                Case "REG"
                    rb_RegisteredOfficeAddress.Checked = True
                Case "OTH"
                    rb_OtherAddress.Checked = True
            End Select
        Else
            Select Case AddressType
                Case "RES"
                    rb_ResidentialAddressPSC.Checked = True
                Case "REG"
                    rb_RegisteredOfficeAddressPSC.Checked = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Charity clients show the officer type in a combo. Secretary and trustee get their own
    ''' values, and every other type gets the value held in sDirector. Other clients use radio
    ''' buttons: secretary checks the secretary button, partner only unchecks director, and anything
    ''' else checks director.
    ''' </summary>
    Private Sub SetOfficerTypeRadiobuttons(OfficerType As OfficerType)
        Select Case General_SelectedClient.Type.ToLower
            Case "charity incorporated", "charity unincorporated", "charitable trust"
                'deal with the charitable combo
                Select Case OfficerType
                    Case OfficerType.SECRETARY
                        cbo_CharityOfficerType.SelectedValue = "Secretary"
                    Case OfficerType.TRUSTEE
                        cbo_CharityOfficerType.SelectedValue = "Trustee"
                    Case Else
                        cbo_CharityOfficerType.SelectedValue = sDirector
                End Select
            Case Else
                Select Case OfficerType
                    Case OfficerType.SECRETARY
                        rb_Is_Secretary.Checked = True
                    Case OfficerType.PARTNER
                        rb_Is_Director.Checked = False
                    Case Else
                        rb_Is_Director.Checked = True
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Uses the error location recorded during validation to bring the first failing control into
    ''' view. It does nothing if no main tab was recorded or no control was stored.
    ''' </summary>
    Private Sub SetFocusToFirstErrored()
        If Not String.IsNullOrEmpty(m_MainErrorTab) Then

            If Not m_FirstErrorControl Is Nothing Then


                'the error was found and the tabs, etc have been set. Here I select the tabs. Note that the 
                'subtabs follow the same format as the Maintab prefixed by T. So the first errored mainab is 
                'uiPerson so the first errored subtab is uitab1
                'Show the form
                'show the correct ribbon tab

                Me.UiLinks.SelectedTab = UiLinks.TabPages(m_MainErrorTab)

                ' Sub tabs are only switched for the person tab. The sub tab name picks between
                ' UiTab1 (address pages) and UiPractice (practice pages), and the page is looked
                ' up by its key.
                If m_MainErrorTab.ToLower.Equals("uiperson") Then
                    If Not String.IsNullOrEmpty(m_SubErrorTabPage) Then
                        If m_SubErrorTab.ToLower.Equals("uitab1") Then
                            UiTab1.SelectedTab = UiTab1.TabPages(m_SubErrorTabPage)
                        Else
                            UiPractice.SelectedTab = UiPractice.TabPages(m_SubErrorTabPage)
                        End If
                    End If
                End If

                '14378 if the errored text box is disabled then pu focus does not go there. Could be the errored datepicker in read only mode. e.g. DOB
                'this is an attempt to move the focus to the errored control

                If m_FirstErrorControl.enabled Then m_FirstErrorControl.focus()
            End If
        End If
    End Sub

#End Region
#Region "party control etc Handling change in entity type"

    ''' <summary>
    ''' Clears the error icon once the field has passed validation and focus has left it.
    ''' </summary>
    Private Sub tb_EmailAddress_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles tb_EmailAddress.Validated
        ErrorProvider1.SetError(tb_EmailAddress, String.Empty)
    End Sub

    ''' <summary>
    ''' A non-empty, invalid email cancels validation, which keeps focus in the box until it is
    ''' corrected or cleared. The second and third address boxes follow the same pattern below.
    ''' </summary>
    Private Sub tb_EmailAddress_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_EmailAddress.Validating
        If Not String.IsNullOrEmpty(tb_EmailAddress.Text) Then
            If Not General.Helpers.IsValidEmail(tb_EmailAddress.Text) Then
                ErrorProvider1.SetError(tb_EmailAddress, "Email address is not valid.")
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub tb_EmailAddress2_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles tb_EmailAddress2.Validated
        ErrorProvider1.SetError(tb_EmailAddress2, String.Empty)
    End Sub

    Private Sub tb_EmailAddress2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_EmailAddress2.Validating
        If Not String.IsNullOrEmpty(tb_EmailAddress2.Text) Then
            If Not General.Helpers.IsValidEmail(tb_EmailAddress2.Text) Then
                ErrorProvider1.SetError(tb_EmailAddress2, "Email address is not valid.")
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub tb_EmailAddress3_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles tb_EmailAddress3.Validated
        ErrorProvider1.SetError(tb_EmailAddress3, String.Empty)
    End Sub

    Private Sub tb_EmailAddress3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_EmailAddress3.Validating
        If Not String.IsNullOrEmpty(tb_EmailAddress3.Text) Then
            If Not General.Helpers.IsValidEmail(tb_EmailAddress3.Text) Then
                ErrorProvider1.SetError(tb_EmailAddress3, "Email address is not valid.")
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub tb_VATNo_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles tb_VATNo.Validated
        ErrorProvider1.SetError(tb_VATNo, String.Empty)
    End Sub

    ''' <summary>
    ''' Enforces the same numeric, at-most-17-character rule as the save-time check, while focus
    ''' leaves the box. Setting e.Cancel keeps the user in the field.
    ''' </summary>
    Private Sub tb_VATNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_VATNo.Validating
        If Not String.IsNullOrEmpty(tb_VATNo.Text) Then
            If IsNumeric(tb_VATNo.Text) Then
                If (tb_VATNo.Text.Length > 17) Then
                    e.Cancel = True
                    ErrorProvider1.SetError(tb_VATNo, "VAT No. is too long")
                End If
            Else
                e.Cancel = True
                ErrorProvider1.SetError(tb_VATNo, "VAT No must be a number")
            End If
        End If
    End Sub
#End Region
#Region "Things that happen when form is shown"
    ''' <summary>
    ''' DoEvents lets the form finish painting before the grid loads below, which can take a while.
    ''' Role and distribution grids are loaded only for a saved record (PersonKey non-zero).
    ''' </summary>
    Private Sub FrmPersonMaintain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Application.DoEvents()

        If PersonKey <> 0 Then
            Show_dg_AllRoles(True)
            ShowDistributionsGridClient() ' In Rows
        End If

        ' While m_AllLoaded is False, the background worker is started, and for a saved record the
        ' service, communication, link, document and partnership member grids are then loaded on
        ' this thread.
        If Not m_AllLoaded Then
            'Explicitly tun the grids as these do not get covered in checkforchangedata during runtime.
            'thinking about this probably do not have to do any grids

            bw_SetGrids.RunWorkerAsync()

            If PersonKey <> 0 Then
                ShowServicesAndJobsGrid(False)
                ShowCommunicationDataGrid()
                ShowLinks()
                ShowDocuments()
                ShowPartnershipMembers()
            End If
        End If
        ' The download side panel is closed and the status label reset on every show, whatever was
        ' loaded.
        OpenCloseDownloadSidePanel(False)
        SetStatusLabelText("", False, " ", Nothing)
    End Sub

    ''' <summary>
    ''' Switches the layout when the user picks a new entity type. bLoading suppresses this while
    ''' the form is being filled, so loading data does not rebuild the view.
    ''' </summary>
    Private Sub cboEntityType_SelectedValueChanged(ByVal sender As Object,
                                                   ByVal e As EventArgs) Handles cboEntityType.SelectedValueChanged
        If bLoading = False Then
            ' fEntityType is assigned before IsHuman is read, then the individual or corporate
            ' view is set up with argument 0.
            fEntityType = cboEntityType.Text
            If IsHuman Then
                SetIndividualview(0)
            Else
                SetCorporateview(0)
            End If
        End If

    End Sub
#End Region
#End Region

End Class
