' Validates the company register form before it is saved and remembers where the first problem is
' so the form can jump to it. IsValid runs every field check in a fixed order and puts an
' ErrorProvider message on each failing control. It also records the tab path and control of the
' first failure in the form fields m_MainErrorTab, m_SubErrorTab, m_SubErrorTabPage and
' m_FirstErrorControl. SetFocusToFirstErrored reads those fields, so it is only meaningful after
' IsValid has run. The company type check may query the client's officers and, for charity types,
' update the stored client type or show a message. The event handlers uppercase the client
' reference and check e-mail fields when focus leaves them.
Imports ClientManager_DAL
Imports ClientManager_BLL
Imports ClientManager_BLL.GlobalFunctions
Imports CompanySecretary_APP.CHFormClasses
Imports CompanySecretary_APP.General
Imports CompanySecretary_APP.UI
Imports CompanySecretary_APP.Vat
Imports CompanySecretary_APP.Licence
Imports System.Xml.Serialization
Imports System.Text

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False if any check fails, but it does not stop at the first failure, so every bad
    ''' field gets its own message. The local m_hasError latches on the first failure, so later
    ''' failures never overwrite the first-error control or tab path.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim is_valid As Boolean = True
        Dim result As Boolean = True
        Dim errorList As New List(Of General.CompSec_Errors)
        Dim m_hasError As Boolean = False
        ' Resets the tab path for this run. The company name, client reference and company type
        ' checks report against the main company tab with no sub tab.
        m_MainErrorTab = "tp_Company"
        m_SubErrorTab = String.Empty
        m_SubErrorTabPage = String.Empty
        m_FirstErrorControl = Nothing

        ' The result of Validate is converted with CBool and negated, so a True result counts as
        ' an error. The Required check only runs when Validate passes. Both add entries to
        ' errorList, which are joined with CrLf to form the displayed message.
        result = Not CBool(CHFormClasses.CompanyName.Validate(errorList, tb_CompanyName.Text, "Company Name"))
        If result Then
            result = Not Helpers.Required(errorList, tb_CompanyName.Text, "Company Name")
        End If
        If Not result Then
            m_hasError = True
            m_FirstErrorControl = tb_CompanyName
            is_valid = False
            ErrorProvider1.SetError(tb_CompanyName, Helpers.DisplayErrors(errorList, vbCrLf))
        End If

        ' The client reference is only checked for length: 15 characters pass and 16 fail.
        If Not String.IsNullOrEmpty(tb_ClientRef.Text) AndAlso tb_ClientRef.Text.Length > 15 Then
            If Not m_hasError Then
                m_hasError = True
                m_FirstErrorControl = tb_ClientRef
            End If
            is_valid = False
            ErrorProvider1.SetError(tb_ClientRef, "Maximum length for Client ID is 15 characters")
        End If

        'TAG-2017
        'it has officers appointed


        Dim has_members As Boolean = False
        ' These flags are only filled when a company type is chosen and the client already exists
        ' (RefNo not 0). Otherwise they stay False and the type-change rules below are skipped.
        Dim hasOfficers As Boolean = False

        Dim oCVBLL As New CVOfficersBLL
        Dim dtCVOff As ds_ClientManager.CVOfficersDataTable


        ' An empty type is reported, and the officer lookup and type-change rules are skipped. A
        ' new client with RefNo 0 also skips them.
        If String.IsNullOrEmpty(MCompanyType.Value) Then
            If Not m_hasError Then
                m_hasError = True
                m_FirstErrorControl = MCompanyType
            End If
            is_valid = False
            ErrorProvider1.SetError(MCompanyType, "Company Type is required")
        ElseIf General_SelectedClient.RefNo <> 0 Then
            dtCVOff = oCVBLL.GetBy_CompanyID(General_SelectedClient.RefNo)


            If dtCVOff.Rows.Count > 0 Then
                ' When Is_LLP is set, the loop stops at the first secretary, director or alternate
                ' director. When it is not set, the loop stops at the first corporate member. Each
                ' exit stops as soon as the flag that case checks has been found.
                For Each cvOfficer As ds_ClientManager.CVOfficersRow In dtCVOff
                    If cvOfficer.IsOfficerTypeIDNull Then
                        ' A null officer type is overwritten with 100 in the fetched row, so the
                        ' comparisons below read a value instead of a null typed column, which
                        ' would throw.
                        cvOfficer.OfficerTypeID = 100 'set it to any other number as null is not default/null
                    End If

                    If cvOfficer.OfficerTypeID = OfficerType.Secretary OrElse _
                    cvOfficer.OfficerTypeID = OfficerType.Director OrElse _
                    cvOfficer.OfficerTypeID = OfficerType.AlternateDirector Then
                        hasOfficers = True
                        If Is_LLP Then
                            Exit For
                        End If


                    ElseIf cvOfficer.OfficerTypeID = OfficerType.CorporateMember Then
                        has_members = True
                        If Not Is_LLP Then
                            Exit For
                        End If
                    End If
                Next
            End If

            ' The check depends on the chosen type. LLP is refused once officers exist. Charity
            ' types go through the job-based rules. Any other type is refused once a corporate
            ' member exists.
            Select Case MCompanyType.Value.ToString
                Case "LLP"
                    'it has officers appointed then do not allow
                    If hasOfficers Then
                        If Not m_hasError Then
                            m_hasError = True
                            m_FirstErrorControl = MCompanyType
                        End If
                        is_valid = False
                        ErrorProvider1.SetError(MCompanyType, "You have already appointed  Officers - Change of type is therefore not permitted")
                    End If

                Case Else  'not llp
                    ' The prefix test is lower-cased, so any type starting with "charit" in any
                    ' case, such as "Charitable Trust", takes this path.
                    If MCompanyType.Value.ToString.ToLower.StartsWith("charit") Then
                        Dim blockOnDelete As Boolean = True
                        Dim deleteJobs As Boolean = False

                        Dim message As String = String.Empty
                        ' If the chosen type equals the client's stored type (ignoring case),
                        ' nothing else is done for the charity path.
                        If MCompanyType.Value.ToString.ToLower = General_SelectedClient.Type.ToLower Then
                        Else
                            ' The branches are tried in order and the first match wins. For
                            ' example, a client with both a CT600 and an SA900 switching to
                            ' "charitable trust" gets the CT600 message. When no branch matches,
                            ' deleteJobs stays False and the type is applied straight away below.
                            If General_SelectedClient.RefNo > 0 Then
                                If m_HasCT600 AndAlso MCompanyType.Value.ToString.ToLower = "charitable trust" Then
                                    blockOnDelete = True
                                    deleteJobs = True
                                    message = "Please remove the CT600 return in Tax after this change."
                                ElseIf m_HasSA900 AndAlso Not MCompanyType.Value.ToString.ToLower = "charitable trust" Then
                                    blockOnDelete = True
                                    deleteJobs = True
                                    message = "Please remove the SA900 return in CT600 after this change."
                                ElseIf _isCoSecAdded AndAlso Not MCompanyType.Value.ToString.ToLower = "charity incorporated" Then
                                    blockOnDelete = True
                                    deleteJobs = True
                                    message = "Please remove the Company Secretarial job after this change."

                                End If
                            End If
                            ' When blockOnDelete is False, the type change is refused and
                            ' m_APChange is cleared.
                            If Not blockOnDelete Then
                                m_APChange = False

                                If Not m_hasError Then
                                    m_hasError = True
                                    m_FirstErrorControl = MCompanyType
                                End If
                                is_valid = False
                                ErrorProvider1.SetError(MCompanyType, "You have jobs added that do not allow this change - Change of type is therefore not permitted")
                            Else
                                'set ctchange to true for delete processing
                                If deleteJobs Then
                                    If m_HasAP Then
                                        m_APChange = True
                                    End If
                                    MsgBox(message, MsgBoxStyle.Information, "Company Type Change")
                                    ' Lets the form process pending messages after the modal box
                                    ' closes, before validation carries on.
                                    Application.DoEvents()
                                Else
                                    'still allow update 
                                    General_SelectedClient.Update_Type(MCompanyType.Value.ToString)
                                    EntityType = MCompanyType.Value.ToString
                                    SetCharityView()
                                    If m_HasAP Then
                                        m_APChange = True
                                    Else

                                    End If
                                End If

                            End If
                        End If
                    Else
                        'If has members then throw error
                        If has_members Then
                            If Not m_hasError Then
                                m_hasError = True
                                m_FirstErrorControl = MCompanyType
                            End If
                            is_valid = False
                            ErrorProvider1.SetError(MCompanyType, "You have already appointed Members - Change of type is therefore not permitted")
                        End If

                    End If


            End Select
        End If


        'only move to error tab if we haven't done already
        If Not m_hasError Then
            m_MainErrorTab = "tp_Company"
            m_SubErrorTab = "UiTabAddress"
            m_SubErrorTabPage = "UITabAddress1"
        End If

        ' An empty e-mail is allowed. Only non-empty text is passed to IsValidEmail, the same rule
        ' the Validating handlers use.
        If Not String.IsNullOrEmpty(tb_ContactEmail3.Text) AndAlso Not Helpers.IsValidEmail(tb_ContactEmail3.Text) Then
            ErrorProvider1.SetError(tb_ContactEmail3, "Email address is not valid.")
            If Not m_hasError Then
                m_hasError = True
                m_FirstErrorControl = tb_ContactEmail3
            End If
            is_valid = False
        End If

        'only move to error tab if we haven't done already
        If Not m_hasError Then
            m_MainErrorTab = "tp_Company"
            m_SubErrorTab = "UiTabAddress"
            m_SubErrorTabPage = "UITabAddress2"
        End If

        If Not String.IsNullOrEmpty(tb_ContactEmail2.Text) AndAlso Not Helpers.IsValidEmail(tb_ContactEmail2.Text) Then
            ErrorProvider1.SetError(tb_ContactEmail2, "Email address is not valid.")
            If Not m_hasError Then
                m_hasError = True
                m_FirstErrorControl = tb_ContactEmail2
            End If
            is_valid = False
        End If


        'only move to error tab if we haven't done already
        If Not m_hasError Then
            m_MainErrorTab = "tp_Company"
            m_SubErrorTab = "UiTabAddress"
            m_SubErrorTabPage = "UITabAddress3"
        End If

        If Not String.IsNullOrEmpty(tb_ContactEmail.Text) AndAlso Not Helpers.IsValidEmail(tb_ContactEmail.Text) Then
            ErrorProvider1.SetError(tb_ContactEmail, "Email address is not valid.")
            If Not m_hasError Then
                m_hasError = True
                m_FirstErrorControl = tb_ContactEmail
            End If
            is_valid = False
        End If

        'only move to error tab if we haven't done already
        If Not m_hasError Then
            m_MainErrorTab = "tp_Company"
            m_SubErrorTab = "UITabDetails"
            m_SubErrorTabPage = "UITabPage2"
        End If

        ' The registration number is skipped when empty, or when the type text is "other". Note
        ' that this test uses MCompanyType.Text, not Value.
        result = True
        If String.IsNullOrEmpty(tb_RegisteredNo.Text) Then
        ElseIf MCompanyType.Text.ToLower = "other" Then
            '------------------------------------------------------------------------------------
            ' TFS 64251
            ' no validation of registration number for OTHER entity type
            '------------------------------------------------------------------------------------
        Else

            ' The length is tested before trimming. " SC12345" is 8 characters and passes here,
            ' but trims to 7 and then fails the pattern with the illegal-character message.
            If tb_RegisteredNo.Text.Length <> 8 Then
                If Not m_hasError Then
                    m_hasError = True
                    m_FirstErrorControl = tb_RegisteredNo
                End If
                is_valid = False
                result = False
                ErrorProvider1.SetError(tb_RegisteredNo, "Registration No. must be 8 characters in length")
            End If


            If result Then
                ' The uppercased, trimmed value is written back to the box before matching. For
                ' example, "sc123456" becomes "SC123456": two letters or digits, five digits, then
                ' one letter or digit.
                tb_RegisteredNo.Text = tb_RegisteredNo.Text.ToUpper.Trim
                Dim re As New Text.RegularExpressions.Regex("^[A-Z0-9]{2}[0-9]{5}[A-Z0-9]{1}$")
                If re.Match(tb_RegisteredNo.Text).Success = False Then
                    If Not m_hasError Then
                        m_hasError = True
                        m_FirstErrorControl = tb_RegisteredNo
                    End If
                    is_valid = False
                    ErrorProvider1.SetError(tb_RegisteredNo, "Illegal character(s) detected - Only alpha numeric input allowed for Registration No.")
                End If
            End If
        End If

        ' When a CAC code is present, it must be exactly 6 characters; its content is not checked.
        If Not String.IsNullOrEmpty(tb_CAC.Text) AndAlso tb_CAC.Text.Length <> 6 Then
            If Not m_hasError Then
                m_hasError = True
                m_FirstErrorControl = tb_CAC
            End If
            is_valid = False
            ErrorProvider1.SetError(tb_CAC, "CAC code must be 6 characters in length")
        End If

        If tb_UTR.Text.Length > 0 Then
            ' Any non-empty UTR text is passed to CheckUTR, and a False result is reported.
            Dim blnUTR As Boolean = CheckUTR(tb_UTR.Text)
            If Not blnUTR Then
                If Not m_hasError Then
                    m_hasError = True
                    m_FirstErrorControl = tb_UTR
                End If
                is_valid = False
                ErrorProvider1.SetError(tb_UTR, "UTR invalid")
            End If
        End If

        ' The VAT number is only checked when it is longer than 17 characters. The message then
        ' depends on IsNumeric: 18 digits gives "too long", while 18 characters with letters gives
        ' "must be a number". Shorter text of any content passes.
        If Not String.IsNullOrEmpty(tb_VATNo.Text) Then
            If tb_VATNo.Text.Length > 17 Then
                If IsNumeric(tb_VATNo.Text) Then
                    If Not m_hasError Then
                        m_hasError = True
                        m_FirstErrorControl = tb_VATNo
                    End If
                    is_valid = False
                    ErrorProvider1.SetError(tb_VATNo, "VAT No. is too long")
                Else
                    If Not m_hasError Then
                        m_hasError = True
                        m_FirstErrorControl = tb_VATNo
                    End If
                    is_valid = False
                    ErrorProvider1.SetError(tb_VATNo, "VAT No. must be a number")
                End If
            End If
        End If

        If Not String.IsNullOrEmpty(tb_AccountsOfficeRef.Text) Then
            Dim aor As Text.RegularExpressions.Regex = Nothing
            Dim aorMessage As String = String.Empty

            ' The uppercased, trimmed value is written back. The one fixed value tested next is
            ' accepted without any length or format check.
            tb_AccountsOfficeRef.Text = tb_AccountsOfficeRef.Text.ToUpper.Trim
            If tb_AccountsOfficeRef.Text = "516PA45678" Then
            Else

                Select Case tb_AccountsOfficeRef.Text.Length
                    Case 10
                        ' The pattern is unanchored, but it spans exactly 10 characters (P, a
                        ' letter, 7 digits, then a digit or X), so a 10-character input must match
                        ' it whole.
                        aor = New Text.RegularExpressions.Regex("P[A-Z][0-9]{7}[0-9X]")

                    Case 13
                        ' This is the 10-character form with a 3-digit prefix, spanning exactly 13
                        ' characters. For example, "123PA12345678" passes.
                        aor = New Text.RegularExpressions.Regex("[0-9]{3}P[A-Z][0-9]{7}[0-9X]")

                    Case Else
                        ' For other lengths, aor stays Nothing, so only the length message is
                        ' given and no format check runs.
                        aorMessage = "Accounts office reference must be 10 or 13 characters in length"

                End Select

                If aor IsNot Nothing AndAlso aor.Match(tb_AccountsOfficeRef.Text).Success = False Then
                    aorMessage = "Accounts office reference is the wrong format."
                End If

                If Not String.IsNullOrEmpty(aorMessage) Then
                    If Not m_hasError Then
                        m_hasError = True
                        m_FirstErrorControl = tb_AccountsOfficeRef
                    End If
                    is_valid = False
                    ErrorProvider1.SetError(tb_AccountsOfficeRef, aorMessage)
                End If
            End If
        End If

        result = True
        ' A reference with a slash must be under 12 characters, have its first slash at index 3
        ' after three numeric characters, and be at least 5 long. For example, "123/AB456" passes,
        ' "12/345" fails the start rule and "123/" fails the length rule. A reference without a
        ' slash may be up to 10 characters of anything.
        If Not String.IsNullOrEmpty(tb_PAYERef.Text) Then
            If tb_PAYERef.Text.Contains("/") Then
                If tb_PAYERef.Text.Length < 12 Then
                    If tb_PAYERef.Text.IndexOf("/") = 3 Then
                        If IsNumeric(tb_PAYERef.Text.Substring(0, 3)) Then
                            If tb_PAYERef.Text.Length < 5 Then
                                result = False
                                ErrorProvider1.SetError(tb_PAYERef, "PAYE reference containing a '/' must be 5 to 11 characters in length")
                            End If
                        Else
                            result = False
                            ErrorProvider1.SetError(tb_PAYERef, "PAYE reference containing a '/' must start with 3 numbers")
                        End If
                    Else
                        result = False
                        ErrorProvider1.SetError(tb_PAYERef, "PAYE reference containing a '/' must start with 3 numbers")
                    End If
                Else
                    result = False
                    ErrorProvider1.SetError(tb_PAYERef, "PAYE reference containing a '/' must be 5 to 11 characters in length")
                End If
            Else
                If tb_PAYERef.Text.Length > 10 Then
                    result = False
                    ErrorProvider1.SetError(tb_PAYERef, "PAYE reference must be 1 to 10 characters in length")
                End If
            End If
            ' The messages are set in the branches above. This step only records the first-error
            ' control and the overall result.
            If Not result Then
                If Not m_hasError Then
                    m_hasError = True
                    m_FirstErrorControl = tb_PAYERef
                End If
                is_valid = False
            End If
        End If

        If Not String.IsNullOrEmpty(tb_PAYEDistrict.Text) Then
            ' The district is tested with VB's IsNumeric, so any text IsNumeric accepts, such as
            ' "12.5", passes.
            If Not IsNumeric(tb_PAYEDistrict.Text) Then
                If Not m_hasError Then
                    m_hasError = True
                    m_FirstErrorControl = tb_PAYEDistrict
                End If
                is_valid = False
                ErrorProvider1.SetError(tb_PAYEDistrict, "PAYE district invalid")
            End If
        End If

        If Not String.IsNullOrEmpty(tb_TaxDistrict.Text) Then
            If Not IsNumeric(tb_TaxDistrict.Text) Then
                If Not m_hasError Then
                    m_hasError = True
                    m_FirstErrorControl = tb_TaxDistrict
                End If
                is_valid = False
                ErrorProvider1.SetError(tb_TaxDistrict, "Tax district invalid")
            End If
        End If

        ' The text "  /" is treated as no entry and skipped. Any other text must parse with
        ' IsDate, and the year-end warning label is hidden on failure.
        If Not tb_YearEndDate.Text.Equals("  /") Then
            If Not IsDate(tb_YearEndDate.Text) Then
                If Not m_hasError Then
                    m_hasError = True
                    m_FirstErrorControl = tb_YearEndDate
                End If
                is_valid = False
                ErrorProvider1.SetError(tb_YearEndDate, "Invalid year end date")
                lblYearEndWarn.Visible = False
            End If
        End If


        ' EmptyDateMask counts as no entry. Any other text that IsDate rejects is reported.
        If Not IsDate(tb_DateOfIncorporation.Text) AndAlso tb_DateOfIncorporation.Text <> EmptyDateMask Then
            If Not m_hasError Then
                m_hasError = True
                m_FirstErrorControl = tb_DateOfIncorporation
            End If
            is_valid = False
            ErrorProvider1.SetError(tb_DateOfIncorporation, "Invalid Date")
        End If

        ' These checks use MCompanyType.Text, so they follow the displayed type, not Value as the
        ' type-change rules do.
        If MCompanyType.Text.ToLower.StartsWith("charit") Then

            If String.IsNullOrEmpty(cboCountryOfLegislation.Text) Then
                If Not m_hasError Then
                    m_hasError = True
                    m_FirstErrorControl = cboCountryOfLegislation
                End If
                is_valid = False
                ErrorProvider1.SetError(cboCountryOfLegislation, "A charity must have a country for legislation.")
            End If

            ' Only the length of the charity registration number is limited, to 8 characters; its
            ' characters are not checked.
            If Not String.IsNullOrEmpty(tb_CharityRegno.Text) AndAlso tb_CharityRegno.Text.Length > 8 Then
                If Not m_hasError Then
                    m_hasError = True
                    m_FirstErrorControl = tb_CharityRegno
                End If
                is_valid = False
                ErrorProvider1.SetError(tb_CharityRegno, "The charity registration number cannot be greater than 8 digits.")
            End If

        End If

        'only do this if the cocurrent validation has not had an error
        'but, if the current validation has errored, select the correct tab and the current control.
        'so TYPE v's TYPE is still caught be followed event by validation on other tabs than this.
        If Not m_hasError Then
            m_MainErrorTab = "tp_Company"
            m_SubErrorTab = "UITabDetails"
            m_SubErrorTabPage = "UiTabView"
        End If

        ' An enabled combo needs a selected item. A disabled one only needs non-empty display
        ' text. The same rule is repeated for the type and status combos.
        If MAssignedTo.Enabled Then
            If MAssignedTo.SelectedIndex = -1 Then
                If Not m_hasError Then
                    m_hasError = True
                    m_FirstErrorControl = MAssignedTo
                End If
                is_valid = False
                ErrorProvider1.SetError(MAssignedTo, "Assigned to required")
            End If
        ElseIf String.IsNullOrEmpty(MAssignedTo.Text) Then
            If Not m_hasError Then
                m_hasError = True
                m_FirstErrorControl = MAssignedTo
            End If
            is_valid = False
            ErrorProvider1.SetError(MAssignedTo, "Assigned to required")
        End If

        If cboUType.Enabled Then
            If cboUType.SelectedIndex = -1 Then
                If Not m_hasError Then
                    m_hasError = True
                    m_FirstErrorControl = cboUType
                End If
                is_valid = False
                ErrorProvider1.SetError(cboUType, "Type required")
            End If
        ElseIf String.IsNullOrEmpty(cboUType.Text) Then
            If Not m_hasError Then
                m_hasError = True
                m_FirstErrorControl = cboUType
            End If
            is_valid = False
            ErrorProvider1.SetError(cboUType, "Type required")
        End If

        If cboStatus.Enabled Then
            If cboStatus.SelectedIndex = -1 Then
                If Not m_hasError Then
                    m_hasError = True
                    m_FirstErrorControl = cboStatus
                End If
                is_valid = False
                ErrorProvider1.SetError(cboStatus, "Status required")
            End If
        ElseIf String.IsNullOrEmpty(cboStatus.Text) Then
            If Not m_hasError Then
                m_hasError = True
                m_FirstErrorControl = cboStatus
            End If
            is_valid = False
            ErrorProvider1.SetError(cboStatus, "Status required")
        End If

        'only move to error tab if we haven't done already
        If Not m_hasError Then
            m_MainErrorTab = "tp_Company"
            m_SubErrorTab = "UITabDetails"
            m_SubErrorTabPage = "SICCODES"
        End If

        ' Each of the four SIC boxes runs the same chain: exact length 5, then no duplicate among
        ' the other three boxes, then a lookup through oSICBLL. result is reset before each box,
        ' so a failure in one box does not skip the next. Empty boxes never count as duplicates,
        ' because only non-empty values are compared.
        result = True
        '1
        If Not String.IsNullOrEmpty(tb_SIC1.Text) Then
            If tb_SIC1.Text.Length <> 5 Then
                If Not m_hasError Then
                    m_hasError = True
                    m_FirstErrorControl = tb_SIC1
                End If
                is_valid = False
                result = False
                ErrorProvider1.SetError(tb_SIC1, "SIC Code must be 5 digits in length")
            End If
            If result Then

                Dim sval As String = tb_SIC1.Text
                ' If SIC1 and SIC3 both hold "62020", each box gets "already entered", and tb_SIC1
                ' becomes the first-error control if nothing failed earlier.
                If tb_SIC2.Text = sval Or tb_SIC3.Text = sval Or tb_SIC4.Text = sval Then
                    If Not m_hasError Then
                        m_hasError = True
                        m_FirstErrorControl = tb_SIC1
                    End If
                    is_valid = False
                    result = False
                    ErrorProvider1.SetError(tb_SIC1, "SIC Code has already been entered")
                End If


                If result Then
                    ' The existence lookup runs only after the length and duplicate checks pass,
                    ' and it is given the code together with the text of its description box.
                    If Not oSICBLL.SIC_CodeExists(tb_SIC1.Text, tb_SIC1_DESC.Text) Then
                        If Not m_hasError Then
                            m_hasError = True
                            m_FirstErrorControl = tb_SIC1
                        End If
                        is_valid = False
                        ErrorProvider1.SetError(tb_SIC1, "That SIC Code does not exist")
                    End If
                End If

            End If
        End If
        '2
        result = True
        ' This chain repeats the SIC1 checks for the second box, comparing it against boxes 1, 3
        ' and 4.
        If Not String.IsNullOrEmpty(tb_SIC2.Text) Then
            If tb_SIC2.Text.Length <> 5 Then
                If Not m_hasError Then
                    m_hasError = True
                    m_FirstErrorControl = tb_SIC2
                End If
                is_valid = False
                result = False
                ErrorProvider1.SetError(tb_SIC2, "SIC Code must be 5 digits in length")
            End If
            If result Then
                Dim sval As String = tb_SIC2.Text
                If tb_SIC1.Text = sval Or tb_SIC3.Text = sval Or tb_SIC4.Text = sval Then
                    If Not m_hasError Then
                        m_hasError = True
                        m_FirstErrorControl = tb_SIC2
                    End If
                    is_valid = False
                    result = False
                    ErrorProvider1.SetError(tb_SIC2, "SIC Code has already been entered")
                End If
                If result Then
                    If Not oSICBLL.SIC_CodeExists(tb_SIC2.Text, tb_SIC2_DESC.Text) Then
                        If Not m_hasError Then
                            m_hasError = True
                            m_FirstErrorControl = tb_SIC2
                        End If
                        is_valid = False
                        ErrorProvider1.SetError(tb_SIC2, "That SIC Code does not exist")
                    End If
                End If

            End If
        End If
        '3

        result = True
        ' This chain repeats the checks for the third box, comparing it against boxes 1, 2 and 4.
        If Not String.IsNullOrEmpty(tb_SIC3.Text) Then
            If tb_SIC3.Text.Length <> 5 Then
                If Not m_hasError Then
                    m_hasError = True
                    m_FirstErrorControl = tb_SIC3
                End If
                is_valid = False
                result = False
                ErrorProvider1.SetError(tb_SIC3, "SIC Code must be 5 digits in length")
            End If
            If result Then
                Dim sval As String = tb_SIC3.Text
                If tb_SIC1.Text = sval Or tb_SIC2.Text = sval Or tb_SIC4.Text = sval Then
                    If Not m_hasError Then
                        m_hasError = True
                        m_FirstErrorControl = tb_SIC3
                    End If
                    is_valid = False
                    result = False
                    ErrorProvider1.SetError(tb_SIC3, "SIC Code has already been entered")
                End If

                If result Then
                    If Not oSICBLL.SIC_CodeExists(tb_SIC3.Text, tb_SIC3_DESC.Text) Then
                        If Not m_hasError Then
                            m_hasError = True
                            m_FirstErrorControl = tb_SIC3
                        End If
                        is_valid = False
                        ErrorProvider1.SetError(tb_SIC3, "That SIC Code does not exist")
                    End If
                End If

            End If
        End If
        '4
        result = True
        ' This chain repeats the checks for the fourth box, comparing it against boxes 1, 2 and 3.
        If Not String.IsNullOrEmpty(tb_SIC4.Text) Then
            If tb_SIC4.Text.Length <> 5 Then
                If Not m_hasError Then
                    m_hasError = True
                    m_FirstErrorControl = tb_SIC4
                End If
                is_valid = False
                result = False
                ErrorProvider1.SetError(tb_SIC4, "SIC Code must be 5 digits in length")
            End If
            If result Then
                Dim sval As String = tb_SIC4.Text
                If tb_SIC1.Text = sval Or tb_SIC2.Text = sval Or tb_SIC3.Text = sval Then
                    If Not m_hasError Then
                        m_hasError = True
                        m_FirstErrorControl = tb_SIC4
                    End If
                    is_valid = False
                    result = False
                    ErrorProvider1.SetError(tb_SIC4, "SIC Code has already been entered")
                End If

                If result Then
                    If Not oSICBLL.SIC_CodeExists(tb_SIC4.Text, tb_SIC4_DESC.Text) Then
                        If Not m_hasError Then
                            m_hasError = True
                            m_FirstErrorControl = tb_SIC4
                        End If
                        is_valid = False
                        ErrorProvider1.SetError(tb_SIC4, "That SIC Code does not exist")
                    End If
                End If
            End If
        End If

        ' The register-status rules apply only when _MyMode is 0, the licence is active,
        ' isCoSecAdded is set and the client has neither PSCs nor PSC statements. The condition
        ' uses And, so COSEC_License.Active and isCoSecAdded are both evaluated.
        If Me._MyMode = 0 AndAlso COSEC_License.Active And isCoSecAdded AndAlso Not HasPSCs() AndAlso Not HasPSCStatements() Then
            'only move to error tab if we haven't done already
            If Not m_hasError Then
                ' The PSC tab has no sub tabs, so the empty sub page makes SetFocusToFirstErrored
                ' select only the main tab.
                m_MainErrorTab = "tp_PSCs"
                m_SubErrorTab = ""
                m_SubErrorTabPage = ""
            End If
            ' The status and date are only required once the user has started on them (a date or a
            ' status is set) or the client's PSC register had entries before.
            If Not cc_DateFrom.IsNullDate OrElse cbo_CompanyStatement.SelectedIndex <> -1 OrElse ClientManager_BLL.clsConditionManager.PSCRegisterForCompanyHadEntries(General_SelectedClient.RefNo) Then
                If cbo_CompanyStatement.SelectedIndex = -1 Then
                    If Not m_hasError Then
                        m_hasError = True
                        m_FirstErrorControl = cbo_CompanyStatement
                    End If
                    ErrorProvider1.SetError(cbo_CompanyStatement, "Please set the register status.")
                    is_valid = False
                ElseIf cbo_CompanyStatement.SelectedValue = 1 Then
                    If HasPSCs() OrElse HasPSCStatements() Then
                        If Not m_hasError Then
                            m_hasError = True
                            m_FirstErrorControl = cbo_CompanyStatement
                        End If
                        ErrorProvider1.SetError(cbo_CompanyStatement, "This register status cannot be used if you have PSCs or PSC Statements.")
                        is_valid = False
                    End If

                End If
                If cc_DateFrom.IsNullDate Then
                    If Not m_hasError Then
                        m_hasError = True
                        m_FirstErrorControl = cc_DateFrom
                    End If
                    ErrorProvider1.SetError(cc_DateFrom, "Please set the date this statement is valid from.")
                    is_valid = False
                ElseIf cc_DateFrom.Value < CDate("2016-04-06") Then '17177
                    ErrorProvider1.SetError(cc_DateFrom, "The date this statement is valid from cannot be before 06/04/2016")
                    If Not m_hasError Then
                        m_hasError = True
                        m_FirstErrorControl = cc_DateFrom
                    End If
                    is_valid = False
                End If

            End If
        End If

        Return is_valid
    End Function
    ''' <summary>
    ''' Does nothing unless IsValid recorded both a main tab and a control. Pages are found by name
    ''' through TabPages, so the stored names must match the page names.
    ''' </summary>
    Private Sub SetFocusToFirstErrored()
        If Not String.IsNullOrEmpty(m_MainErrorTab) AndAlso Not m_FirstErrorControl Is Nothing Then
            TAB_CombinedRegister.SelectedTab = TAB_CombinedRegister.TabPages(m_MainErrorTab)
            ' Sub pages are only selected on the company tab. The sub tab name is compared
            ' ignoring case: "uitabaddress" routes to TABAddresses, and any other name routes to
            ' UITabDetails.
            If m_MainErrorTab.ToLower.Equals("tp_company") AndAlso Not String.IsNullOrEmpty(m_SubErrorTabPage) Then
                If m_SubErrorTab.ToLower.Equals("uitabaddress") Then
                    TABAddresses.SelectedTab = TABAddresses.TabPages(m_SubErrorTabPage)
                Else
                    UITabDetails.SelectedTab = UITabDetails.TabPages(m_SubErrorTabPage)
                End If
            End If
            ' Focus is only moved to an enabled control, so an error on a disabled combo just
            ' shows its tab.
            If m_FirstErrorControl.enabled Then m_FirstErrorControl.focus()
        End If
    End Sub

    Private Sub tb_ClientRef_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_ClientRef.TextChanged
        ' m_StopCascade stops re-entry. Writing Text below raises TextChanged again, and the guard
        ' makes that nested call do nothing.
        If Not m_StopCascade Then
            m_StopCascade = True
            If Not String.IsNullOrEmpty("Me.tb_ClientRef.Text") Then
                tb_ClientRef.Text = tb_ClientRef.Text.ToUpper
                ' Moves the caret to the end so typing carries on after the uppercased text,
                ' instead of jumping back to the start.
                tb_ClientRef.SelectionStart = tb_ClientRef.Text.Length
            End If
            m_StopCascade = False
        End If
    End Sub

    Private Sub tb_ContactEmail3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_ContactEmail3.Validated
        ErrorProvider1.SetError(Me.tb_ContactEmail3, String.Empty)
    End Sub

    ''' <summary>
    ''' Cancelling keeps focus in the box until the address is valid or cleared. Once it passes, the
    ''' Validated handler above removes the error icon.
    ''' </summary>
    Private Sub tb_ContactEmail3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_ContactEmail3.Validating
        If Not String.IsNullOrEmpty(tb_ContactEmail3.Text) AndAlso Not Helpers.IsValidEmail(tb_ContactEmail3.Text) Then
            ErrorProvider1.SetError(Me.tb_ContactEmail3, "Email address is not valid.")
            e.Cancel = True
        End If
    End Sub

    Private Sub tb_ContactEmail_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_ContactEmail.Validated
        ErrorProvider1.SetError(Me.tb_ContactEmail, String.Empty)
    End Sub

    ''' <summary>
    ''' This handler applies the same rule to the main contact e-mail; its Validated handler clears
    ''' the message once the box passes.
    ''' </summary>
    Private Sub tb_ContactEmail_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_ContactEmail.Validating
        If Not String.IsNullOrEmpty(tb_ContactEmail.Text) AndAlso Not Helpers.IsValidEmail(tb_ContactEmail.Text) Then
            ErrorProvider1.SetError(Me.tb_ContactEmail, "Email address is not valid.")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' This clears the error on the second contact e-mail once the box passes validation.
    ''' </summary>
    Private Sub tb_ContactEmail2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_ContactEmail2.Validated
        ErrorProvider1.SetError(Me.tb_ContactEmail2, String.Empty)
    End Sub
End Class
