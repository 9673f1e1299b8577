' Validates the combined-register form's fields as the user leaves each one, runs a Companies
' House data check, and shows and edits the share-capital grid. Each field's Validating handler
' sets e.Cancel and an ErrorProvider message to keep focus on bad input, and its Validated handler
' clears that message, since WinForms raises Validated only when Validating was not cancelled.
' MCompanyType_Validating sets the form-wide entity flags (Is_LLP, is_noshare, Is_Guarantee,
' m_APChange) that other code reads. BasicCheck loads a download into oCHDownload;
' SetDownloadViewShareCapital then compares the grid rows in m_lstCosecShareCapital, which
' ShowShareCapitalGrid fills, against m_lstSharesDownload and adds a breakdown record to that
' download for each class that differs.
Imports CompanySecretary_APP.General
Imports NoDBDataSet
Imports CompanySecretary_APP.Shares
Imports System.ComponentModel
Imports System.Data
Imports System.Text.RegularExpressions
Imports ClientManager_DAL
Imports ClientManager_DAL.ds_ClientManagerTableAdapters
Imports ClientManager_BLL
Imports CompanySecretary_APP.CHFiler

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Accepts either a parseable date or the untouched empty mask, so the field may be left blank.
    ''' Anything else cancels validation and keeps focus here until it is corrected or cleared.
    ''' </summary>
    Private Sub tb_Next_AR_Due_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_Next_AR_Due.Validating

        If Not IsDate(tb_Next_AR_Due.Text) Then
            If tb_Next_AR_Due.Text <> UI.EmptyDateMask Then
                e.Cancel = True
                ErrorProvider1.SetError(tb_Next_AR_Due, "Invalid Date")
                Exit Sub
            End If
        Else

            ' Valid input is rewritten in the current culture's short date form. Under a
            ' day/month/year culture, "5/3/2024" becomes "05/03/2024", so the stored text always
            ' has one layout.
            Dim holdDate As Date = CDate(tb_Next_AR_Due.Text)

            tb_Next_AR_Due.Text = holdDate.ToShortDateString
        End If
    End Sub

    ''' <summary>
    ''' Validated runs only when Validating did not cancel, so the error shown above is cleared once
    ''' the entry is acceptable.
    ''' </summary>
    Private Sub tb_Next_AR_Due_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Next_AR_Due.Validated
        ErrorProvider1.SetError(tb_Next_AR_Due, "")
    End Sub

    ''' <summary>
    ''' Works like the annual return due date check, but a valid date also calls SetARCSCaptions so
    ''' the captions that depend on the made-up-to date follow the new value.
    ''' </summary>
    Private Sub tb_Next_AR_MadeUpTo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_Next_AR_MadeUpTo.Validating
        If Not IsDate(tb_Next_AR_MadeUpTo.Text) Then
            If tb_Next_AR_MadeUpTo.Text <> UI.EmptyDateMask Then
                e.Cancel = True
                ErrorProvider1.SetError(tb_Next_AR_MadeUpTo, "Invalid Date")
                Exit Sub
            End If
        Else
            Dim holdDate As Date = CDate(tb_Next_AR_MadeUpTo.Text)
            tb_Next_AR_MadeUpTo.Text = holdDate.ToShortDateString
            SetARCSCaptions()
        End If
    End Sub

    Private Sub tb_Next_AR_MadeUpTo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Next_AR_MadeUpTo.Validated
        ErrorProvider1.SetError(tb_Next_AR_MadeUpTo, "")
    End Sub

    ''' <summary>
    ''' Same rule as the other date fields: a blank mask or a valid date passes, and a valid date is
    ''' normalised to the short date form.
    ''' </summary>
    Private Sub tb_NextAccountsDue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_NextAccountsDue.Validating
        If Not IsDate(tb_NextAccountsDue.Text) Then
            If tb_NextAccountsDue.Text <> UI.EmptyDateMask Then
                e.Cancel = True
                ErrorProvider1.SetError(tb_NextAccountsDue, "Invalid Date")
                Exit Sub
            End If
        Else
            Dim holdDate As Date = CDate(tb_NextAccountsDue.Text)
            tb_NextAccountsDue.Text = holdDate.ToShortDateString
        End If

    End Sub

    Private Sub tb_NextAccountsDue_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_NextAccountsDue.Validated
        ErrorProvider1.SetError(tb_NextAccountsDue, "")
    End Sub

    ''' <summary>
    ''' Checks the date and also whether it agrees with the year end field. The two warning labels
    ''' are set from bMadeUpToMismatch on every path, so an invalid date hides them while it
    ''' cancels.
    ''' </summary>
    Private Sub tb_NextAccountsMadeUpTo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_NextAccountsMadeUpTo.Validating
        Dim bMadeUpToMismatch As Boolean = False
        ' A blank made-up-to date is a mismatch only when the year end field holds something other
        ' than that literal text.
        If tb_NextAccountsMadeUpTo.Text.Equals(UI.EmptyDateMask) Then
            If Not tb_YearEndDate.Text.Equals("  /") Then
                bMadeUpToMismatch = True
            End If
        Else
            If IsDate(tb_NextAccountsMadeUpTo.Text) Then
                ' The year end field must equal the first five characters of the made-up-to date.
                ' For example, "31/03/2025" gives "31/03", so a year end of "31/03" matches and
                ' "30/06" raises both warnings.
                If tb_YearEndDate.Text.Equals(UI.EmptyDateMask) OrElse Not tb_YearEndDate.Text = Mid(tb_NextAccountsMadeUpTo.Text, 1, 5) Then
                    bMadeUpToMismatch = True
                End If
            Else
                ' An invalid date shows an error but does not exit, so the label update below
                ' still runs.
                e.Cancel = True
                ErrorProvider1.SetError(tb_NextAccountsMadeUpTo, "Invalid Date")
            End If
        End If
        lblNextAccWarning.Visible = bMadeUpToMismatch
        lblYearEndWarn.Visible = bMadeUpToMismatch
    End Sub

    Private Sub tb_NextAccountsMadeUpTo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_NextAccountsMadeUpTo.Validated
        ErrorProvider1.SetError(tb_NextAccountsMadeUpTo, "")

    End Sub
    ''' <summary>
    ''' Select Case True runs only the first case whose condition is true: first the length, then
    ''' duplicates, then the lookup. The database lookup therefore runs only for a five-character
    ''' code that no other SIC box holds. An empty box always passes and clears its description.
    ''' </summary>
    Private Sub tb_SIC1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_SIC1.Validating
        ErrorProvider1.RightToLeft = True
        If Not String.IsNullOrEmpty(tb_SIC1.Text) Then
            ' SIC Code cannot be longer than 5 characters
            ' cant match an existing SIC Code that has already been entered
            ' if it is not a general name then it must be a code from the lookup table
            ' if it is a number then it cant have more than 5 digits

            Select Case True
                Case tb_SIC1.Text.Length <> 5
                    e.Cancel = True
                    ErrorProvider1.SetError(sender, "SIC Code must be 5 digits in length")
                    Exit Sub

                ' The current box is known to be non-empty here, so empty sibling boxes can never
                ' count as a duplicate.
                Case tb_SIC1.Text = tb_SIC2.Text Or tb_SIC1.Text = tb_SIC3.Text Or tb_SIC1.Text = tb_SIC4.Text
                    e.Cancel = True
                    ErrorProvider1.SetError(sender, "SIC Code has already been entered")
                    Exit Sub
                ' The description textbox's text is passed along with the code to the lookup. A
                ' false result rejects the code.
                Case Not oSICBLL.SIC_CodeExists(tb_SIC1.Text, tb_SIC1_DESC.Text)
                    e.Cancel = True
                    ErrorProvider1.SetError(sender, "That SIC Code does not exist")
                    Exit Sub
            End Select

        Else
            ' Clearing the code also clears its description so the two cannot disagree.
            tb_SIC1_DESC.Text = ""
        End If
    End Sub

    Private Sub tb_SIC1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_SIC1.Validated
        ErrorProvider1.SetError(tb_SIC1, "")
    End Sub

    ''' <summary>
    ''' Same three ordered checks as the first SIC box, with the duplicate test run against boxes 1,
    ''' 3 and 4.
    ''' </summary>
    Private Sub tb_SIC2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_SIC2.Validating
        ErrorProvider1.RightToLeft = True
        If Not String.IsNullOrEmpty(tb_SIC2.Text) Then
            ' SIC Code cannot be longer than 5 characters
            ' cant match an existing SIC Code that has already been entered
            ' if it is not a general name then it must be a code from the lookup table
            ' if it is a number then it cant have more than 5 digits 
            Select Case True
                Case tb_SIC2.Text.Length <> 5
                    e.Cancel = True
                    ErrorProvider1.SetError(sender, "SIC Code must be 5 digits in length")
                    Exit Sub

                Case tb_SIC2.Text = tb_SIC1.Text Or tb_SIC2.Text = tb_SIC3.Text Or tb_SIC2.Text = tb_SIC4.Text
                    e.Cancel = True
                    ErrorProvider1.SetError(sender, "SIC Code has already been entered")
                    Exit Sub

                Case Not oSICBLL.SIC_CodeExists(tb_SIC2.Text, tb_SIC2_DESC.Text)
                    e.Cancel = True
                    ErrorProvider1.SetError(sender, "That SIC Code does not exist")
                    Exit Sub

            End Select

        Else
            tb_SIC2_DESC.Text = ""
        End If
    End Sub

    Private Sub tb_SIC2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_SIC2.Validated
        ErrorProvider1.SetError(tb_SIC2, "")
    End Sub

    ''' <summary>
    ''' Same checks as the other SIC boxes, with duplicates tested against boxes 1, 2 and 4.
    ''' </summary>
    Private Sub tb_SIC3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_SIC3.Validating
        ErrorProvider1.RightToLeft = True
        If Not String.IsNullOrEmpty(tb_SIC3.Text) Then
            ' SIC Code cannot be longer than 5 characters
            ' cant match an existing SIC Code that has already been entered
            ' if it is not a general name then it must be a code from the lookup table
            ' if it is a number then it cant have more than 5 digits 
            Select Case True
                Case tb_SIC3.Text.Length <> 5
                    e.Cancel = True
                    ErrorProvider1.SetError(sender, "SIC Code must be 5 digits in length")
                    Exit Sub

                Case tb_SIC3.Text = tb_SIC1.Text Or tb_SIC3.Text = tb_SIC2.Text Or tb_SIC3.Text = tb_SIC4.Text
                    e.Cancel = True
                    ErrorProvider1.SetError(sender, "SIC Code has already been entered")
                    Exit Sub

                Case Not oSICBLL.SIC_CodeExists(tb_SIC3.Text, tb_SIC3_DESC.Text)
                    e.Cancel = True
                    ErrorProvider1.SetError(sender, "That SIC Code does not exist")
                    Exit Sub

            End Select

        Else
            tb_SIC3_DESC.Text = ""
        End If
    End Sub


    Private Sub tb_SIC3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_SIC3.Validated
        ErrorProvider1.SetError(tb_SIC3, "")
    End Sub


    ''' <summary>
    ''' Same checks as the other SIC boxes, with duplicates tested against boxes 1, 2 and 3.
    ''' </summary>
    Private Sub tb_SIC4_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_SIC4.Validating
        ErrorProvider1.RightToLeft = True
        If Not String.IsNullOrEmpty(tb_SIC4.Text) Then
            ' SIC Code cannot be longer than 5 characters
            ' cant match an existing SIC Code that has already been entered
            ' if it is not a general name then it must be a code from the lookup table
            ' if it is a number then it cant have more than 5 digits 
            Select Case True
                Case tb_SIC4.Text.Length <> 5
                    e.Cancel = True
                    ErrorProvider1.SetError(sender, "SIC Code must be 5 digits in length")
                    Exit Sub

                Case tb_SIC4.Text = tb_SIC1.Text Or tb_SIC4.Text = tb_SIC2.Text Or tb_SIC4.Text = tb_SIC3.Text
                    e.Cancel = True
                    ErrorProvider1.SetError(sender, "SIC Code has already been entered")
                    Exit Sub

                Case Not oSICBLL.SIC_CodeExists(tb_SIC4.Text, tb_SIC4_DESC.Text)
                    e.Cancel = True
                    ErrorProvider1.SetError(sender, "That SIC Code does not exist")
                    Exit Sub

            End Select

        Else
            tb_SIC4_DESC.Text = ""
        End If
    End Sub
    Private Sub tb_SIC4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_SIC4.Validated
        ErrorProvider1.SetError(tb_SIC4, "")
    End Sub
    ''' <summary>
    ''' An empty reference passes. A non-empty one is limited to 15 characters, so 16 or more
    ''' cancels validation.
    ''' </summary>
    Private Sub tb_ClientRef_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_ClientRef.Validating
        ErrorProvider1.RightToLeft = True
        ' tb_ClientRef cant be more than 15 characters
        If Not String.IsNullOrEmpty(tb_ClientRef.Text) Then
            If tb_ClientRef.Text.Length > 15 Then
                e.Cancel = True
                ErrorProvider1.SetError(tb_ClientRef, "Maximum length for Client ID is 15 characters")
                Exit Sub
            End If
        End If
    End Sub

    Private Sub tb_ClientRef_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_ClientRef.Validated
        ErrorProvider1.SetError(tb_ClientRef, "")
    End Sub
    ''' <summary>
    ''' The CAC field is optional, but if it is filled it must be exactly 6 characters. Only the
    ''' length is checked, not the characters.
    ''' </summary>
    Private Sub tb_CAC_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_CAC.Validating
        ErrorProvider1.RightToLeft = True
        If Not String.IsNullOrEmpty(tb_CAC.Text) Then
            If tb_CAC.Text.Length <> 6 Then
                e.Cancel = True
                ErrorProvider1.SetError(tb_CAC, "CAC code must be 6 characters in length")
                Exit Sub
            End If
        End If
    End Sub

    Private Sub tb_CAC_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_CAC.Validated
        ErrorProvider1.SetError(tb_CAC, "")
    End Sub
    ''' <summary>
    ''' The registration number is optional. When the company type is "other", compared without
    ''' regard to case, no format is enforced.
    ''' </summary>
    Private Sub tb_RegisteredNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_RegisteredNo.Validating
        ErrorProvider1.RightToLeft = True
        ' CH_Reg_No must be 8 characters - must be AZ or numeric
        If Not String.IsNullOrEmpty(tb_RegisteredNo.Text) Then
            If Not MCompanyType.Text.ToLower = "other" Then
                ' The length is checked before the text is trimmed, so the raw input must be
                ' exactly 8 characters.
                If tb_RegisteredNo.Text.Length <> 8 Then
                    e.Cancel = True
                    ErrorProvider1.SetError(tb_RegisteredNo, "Registration No. must be 8 characters in length")
                    Exit Sub
                Else

                    ' Uppercasing is written back before the pattern test, so lowercase letters
                    ' are accepted and stored in upper case.
                    tb_RegisteredNo.Text = tb_RegisteredNo.Text.ToUpper.Trim
                    ' The pattern needs two letters or digits, then five digits, then one letter
                    ' or digit. For example, "SC123456" and "12345678" pass, but "AB12C456" fails
                    ' because its fifth character is not a digit.
                    Dim reg As New Regex("^[A-Z0-9]{2}[0-9]{5}[A-Z0-9]{1}$")
                    If Not reg.Match(tb_RegisteredNo.Text).Success Then
                        e.Cancel = True
                        ErrorProvider1.SetError(tb_RegisteredNo, "Illegal character(s) detected - Only alpha numeric input allowed for Registration No.")
                        Exit Sub
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub tb_RegisteredNo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_RegisteredNo.Validated
        ErrorProvider1.SetError(tb_RegisteredNo, "")
    End Sub

    ''' <summary>
    ''' Decides whether the chosen client type may replace the current one, given the officers and
    ''' jobs already recorded, and recomputes the type flags. Where the change is accepted, it is
    ''' saved at once through General_SelectedClient.Update_Type.
    ''' </summary>
    Private Sub MCompanyType_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MCompanyType.Validating
        ' if old control type is LLP and new one is not, then check for partners added. If they are, then dont allow the change

        ' if current type is not LLP and the new one is, then check for Directors added. If they are, then dont allow the change
        Dim Has_Members As Boolean = False
        Dim Has_Officers As Boolean = False
        ' The mapped type name is what gets saved through Update_Type in the accepted branches
        ' below.
        Dim sNewType As String = ModGlobal.MapCompanyTypeToClientManager(CStr(Me.MCompanyType.Value), False)
        ' All entity flags are reset first, so each one reflects only the type chosen now.
        Is_LLP = False
        is_noshare = False
        m_APChange = False
        m_HasAP = False
        Me.Is_Guarantee = False
        ErrorProvider1.RightToLeft = True


        Dim oCVOfficersBLL As New CVOfficersBLL
        ' A client type is mandatory, and validation stops before any officer lookup.
        If String.IsNullOrEmpty(Me.MCompanyType.Value) Then

            e.Cancel = True
            ErrorProvider1.SetError(MCompanyType, "Client Type is required")
            Exit Sub
        End If
        Dim tbl_CVOfficers As ds_ClientManager.CVOfficersDataTable
        Try

            ' check if records already exist

            If General_SelectedClient.RefNo <> 0 Then
                tbl_CVOfficers = oCVOfficersBLL.GetBy_CompanyID(General_SelectedClient.RefNo)

                ' if records to not exist - ignore


                ' if records exist, the check the OfficerType to see if it tallies with the current Entity Type being changed to
                If tbl_CVOfficers.Rows.Count > 0 Then
                    For Each cvofficer As ds_ClientManager.CVOfficersRow In tbl_CVOfficers
                        If cvofficer.IsOfficerTypeIDNull Then
                            ' A missing officer type is written into the row in memory as
                            ' Other_Officer, so the comparisons below do not hit a null value.
                            cvofficer.OfficerTypeID = ClientManager_BLL.CVOfficersBLL.OfficerType.Other_Officer
                        End If
                        ' Director, Secretary, Designated Member
                        If cvofficer.OfficerTypeID = ClientManager_BLL.CVOfficersBLL.OfficerType.Director OrElse
                            cvofficer.OfficerTypeID = ClientManager_BLL.CVOfficersBLL.OfficerType.Secretary OrElse
                            cvofficer.OfficerTypeID = ClientManager_BLL.CVOfficersBLL.OfficerType.Designated_Member Then
                            Has_Officers = True
                            ' Member
                        ElseIf cvofficer.OfficerTypeID = 4 Then
                            Has_Members = True
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            ' Lookup failures are reported but not fatal. The type decision below goes ahead with
            ' whatever flags were gathered before the error.
            MsgBox(ex.Message & vbCrLf & vbCrLf & ex.ToString)
        End Try


        ' Matches the exact text "LLP", which is case-sensitive. Every other value, including the
        ' charity types, goes to Case Else.
        Select Case Me.MCompanyType.Value.ToString()
            Case "LLP"
                ' An LLP may not have directors, secretaries or designated members. Any of these
                ' cancels the change.
                If Has_Officers Then
                    e.Cancel = True
                    ErrorProvider1.SetError(MCompanyType, "You have already appointed  Officers - Change of type is therefore not permitted")
                Else
                    Is_LLP = True
                    General_SelectedClient.Update_Type(sNewType)
                End If
                is_noshare = False

            Case Else

                ' Charity types are handled apart from the other types and only when the new type
                ' differs from the client's stored type, compared without case. Choosing the same
                ' type again changes nothing here.
                If Me.MCompanyType.Value.ToString().ToLower().StartsWith("charit") Then

                    Dim bIsOkToChangeEntity As Boolean = True
                    Dim bShowChangeEntityMessage As Boolean
                    Dim sMessageToDisplay As String

                    If Me.MCompanyType.Value.ToString().ToLower <> General_SelectedClient.Type.ToLower Then

                        If General_SelectedClient.RefNo > 0 Then
                            'check if you have made a change over to charitable trust/charitable incorporated
                            If m_HasCT600 = True AndAlso Me.MCompanyType.Value.ToString().ToLower = "charitable trust" Then
                                bIsOkToChangeEntity = True
                                bShowChangeEntityMessage = True
                                sMessageToDisplay = "Please remove the CT600 return in Tax after this change."
                            ElseIf (m_HasSA900 = True AndAlso Me.MCompanyType.Value.ToString().ToLower <> "charitable trust") Then
                                bIsOkToChangeEntity = True
                                bShowChangeEntityMessage = True
                                sMessageToDisplay = "Please remove the SA900 return in CT600 after this change."
                            Else
                                If _isCoSecAdded = True AndAlso Me.MCompanyType.Value.ToString().ToLower <> "charity incorporated" Then
                                    bIsOkToChangeEntity = True
                                    bShowChangeEntityMessage = True
                                    sMessageToDisplay = "Please remove the Company Secretarial job after this change."
                                End If
                            End If
                        End If
                        ' The message path shows the notice only and does not call Update_Type.
                        ' The final branch saves the type, records EntityType and switches the
                        ' form to the charity layout.
                        If bIsOkToChangeEntity = False Then
                            m_APChange = False
                            e.Cancel = True
                            ErrorProvider1.SetError(MCompanyType, "You have jobs added that do not allow this change - Change of type is therefore not permitted")
                        ElseIf bShowChangeEntityMessage = True Then
                            If m_HasAP = True Then
                                m_APChange = True
                            End If
                            MsgBox(sMessageToDisplay, MsgBoxStyle.Information, "Company Type Change")
                        Else
                            General_SelectedClient.Update_Type(sNewType)
                            EntityType = Me.MCompanyType.Value.ToString()
                            SetCharityView()
                            If m_HasAP Then
                                m_APChange = True

                            End If

                        End If

                    End If

                Else

                    ' A non-LLP, non-charity type may not keep members appointed under an LLP.
                    If Has_Members Then
                        e.Cancel = True
                        ErrorProvider1.SetError(MCompanyType, "You have already appointed Members - Change of type is therefore not permitted")
                    Else
                        Is_LLP = False
                        General_SelectedClient.Update_Type(sNewType)
                    End If
                    'added for the charitable incorporation entity type
                    If Me.MCompanyType.Value.ToString.ToLower.Contains("guarantee") OrElse Me.MCompanyType.Value.ToString().ToLower.StartsWith("charit") Then
                        Me.Is_Guarantee = True
                    Else
                        Me.Is_Guarantee = False
                    End If


                    ' Only a type name containing this exact phrase marks the client as having no
                    ' share capital.
                    If (Me.MCompanyType.Value.ToString.ToLower.Contains("private unlimited company without share capital")) Then
                        is_noshare = True
                    Else

                        is_noshare = False
                    End If
                End If
        End Select


    End Sub


    Private Sub MCompanyType_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MCompanyType.Validated
        ErrorProvider1.SetError(MCompanyType, "")

    End Sub
    ''' <summary>
    ''' Runs a Companies House download for the client. bSilent takes the registration number and
    ''' CAC from the stored register row and shows no prompts. Otherwise they are read from the
    ''' on-screen fields, and a missing registration number stops the check with a message.
    ''' </summary>
    Private Sub BasicCheck(bSilent As Boolean)
        Dim temp_RegNo, temp_CAC, temp_madeUpto As String
        If bSilent Then

            ' Null columns become empty strings, so the download call below never gets a null
            ' argument.
            If tbl_CombinedRegister.Item(0).IsRegisteredNoNull Then
                temp_RegNo = ""
            Else
                temp_RegNo = tbl_CombinedRegister.Item(0).RegisteredNo
            End If
            If tbl_CombinedRegister.Item(0).IsCACNull Then
                temp_CAC = ""
            Else
                temp_CAC = tbl_CombinedRegister.Item(0).CAC
            End If
            If tbl_CombinedRegister.Item(0).IsLast_AR_MadeUpToNull Then
                temp_madeUpto = ""
            Else
                temp_madeUpto = tbl_CombinedRegister.Item(0).Last_AR_MadeUpTo
            End If
            ' In both modes, the made-up-to date used for the change log comes from the on-screen
            ' field.
            temp_madeUpto = Me.tb_Last_AR_MadeUpTo.Text
        Else
            temp_RegNo = Me.tb_RegisteredNo.Text
            temp_CAC = Me.tb_CAC.Text
            temp_madeUpto = Me.tb_Last_AR_MadeUpTo.Text
        End If
        If Not bSilent AndAlso String.IsNullOrEmpty(temp_RegNo) Then

            MessageBox.Show("A valid Registration Number is required to run the  Data Check", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        End If
        ' These flags and the button caption mark a download in progress. They are set before the
        ' connection test, so they stay set if there is no connection.
        Is_Download = True
        Is_New = True
        bt_Check.Text = "Cancel Download"
        Cursor.Current = Cursors.WaitCursor
        Dim comp_errs As New List(Of CompSec_Errors)


        If Utility.CheckForInternetConnection() Then

            Try

                ' Loading errors are reported through pLoadErrors instead of an exception. In that
                ' case the download object is dropped and the button caption is restored.
                oCHDownload = New CHDownload(temp_CAC, temp_RegNo, False)

                If oCHDownload.pLoadErrors Then
                    oCHDownload = Nothing
                    Is_Download = False
                    bt_Check.Text = "Data Check"
                    Exit Sub
                End If


                ' Four slots, indexes 0 to 3. Codes are copied in order, and slots with no
                ' downloaded code remain Nothing when the history is saved.
                Dim sicCodes(3) As String

                With oCHDownload
                    If .pCompanyData IsNot Nothing Then
                        With .pCompanyData
                            If .SICCodes IsNot Nothing Then
                                If .SICCodes.Count > 0 Then
                                    For iSIC As Int64 = 0 To .SICCodes.Count - 1
                                        sicCodes(iSIC) = .SICCodes(iSIC)
                                    Next

                                    oClientStoreBLL.SIC_History_Save(General_SelectedClient.RefNo, sicCodes(0), sicCodes(1), sicCodes(2), sicCodes(3))
                                End If
                            End If
                        End With

                        ' The downloaded company data is passed to the PSC download manager.
                        ' Change-log rows are written only when that manager then holds a
                        ' non-empty PSCTable.
                        CHFiler.CHFiler_PSCCompanyDownloadManager.Download = .pCompanyData


                        If CHFiler.CHFiler_PSCCompanyDownloadManager.PSCTable IsNot Nothing AndAlso CHFiler.CHFiler_PSCCompanyDownloadManager.PSCTable.Rows.Count > 0 Then
                            ' The log is dated by the last made-up-to date when it parses,
                            ' otherwise by today. For example, "30/06/2024" dates the rows 30 June
                            ' 2024, and an empty field uses today's date.
                            If String.IsNullOrEmpty(Me.tb_Last_AR_MadeUpTo.Text) OrElse Not IsDate(temp_madeUpto) Then
                                CHFiler.CHFiler_PSCCompanyDownloadManager.InsertCompaniesHouseChangeLogRows(Today.Date)
                            Else
                                CHFiler.CHFiler_PSCCompanyDownloadManager.InsertCompaniesHouseChangeLogRows(CDate(temp_madeUpto))

                            End If

                        End If
                    End If
                End With

                bt_CopyPresenterAddress.Visible = False ' for full downloads (from scratch) we cant copy account item values to presenter fields as SaveRecord will delete the download and reload it..

                ' The original register table is copied before PopulateControls refreshes the
                ' screen from the download. The CAC returned by the download then replaces
                ' whatever was typed.
                tbl_CombinedRegister_OrgCopy = tbl_CombinedRegister_Orig.Copy
                PopulateControls()

                tb_CAC.Text = oCHDownload.pCAC

            Catch ex As Exception
                ' Could be a connection/service problem.
                Helpers.LoadSysErrors(comp_errs, ex)
                ' All exceptions from the download are gathered into comp_errs and shown as one
                ' system error message.
                MsgBox("SYSTEM ERROR:   Companies House Download " & vbCrLf & vbCrLf & Helpers.DisplayErrors(comp_errs, vbCrLf))

            End Try

        Else
            ' A missing connection is reported only in interactive mode. A silent check just
            ' returns.
            If Not bSilent Then
                MessageBox.Show("Practice Manager could not connect to the internet.", "Internet Connection Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Despite its name, the argument goes straight to Enabled: True enables the share type grid
    ''' and False disables it.
    ''' </summary>
    Private Sub setShareButtonsDisable(ByVal Benable As Boolean)


        GrdShareType.Enabled = Benable


    End Sub
    ''' <summary>
    ''' The client and share class reference are set on the form before ShowDialog, which blocks
    ''' until the user closes it. The form is disposed afterwards, so each opening starts fresh.
    ''' </summary>
    Private Sub LoadShareClass(lRefno As Int64)
        Frm_ShareClassNew.lClientId = General_SelectedClient.RefNo
        Frm_ShareClassNew.lRefno = lRefno
        Frm_ShareClassNew.ShowDialog()
        Frm_ShareClassNew.Dispose()
    End Sub
    ''' <summary>
    ''' Opens the share class form for a new entry without setting lClientId or lRefno first.
    ''' </summary>
    Private Sub AddNewShare()
        Frm_ShareClassNew.ShowDialog()
        Frm_ShareClassNew.Dispose()
    End Sub
    ''' <summary>
    ''' Loads the client's share capital, keeps the parsed list in m_lstCosecShareCapital for
    ''' SetDownloadViewShareCapital to compare, and binds the table to the grid. The grid is enabled
    ''' only when it has at least one row.
    ''' </summary>
    Private Sub ShowShareCapitalGrid(ByVal lClientId As Int64)
        Dim Shares As New ClsAllocationofShares
        Dim bHasError As Boolean = False
        Dim tblShares As DataTable = Shares.getShareCapitalDetailsByClient(lClientId, bHasError)
        m_lstCosecShareCapital = Shares.GetExistingShareCapitals(tblShares)
        Me.GrdShareType.DataSource = tblShares
        If Me.GrdShareType.RowCount >= 1 Then
            Me.setShareButtonsDisable(True)
        Else
            Me.setShareButtonsDisable(False)
        End If
        ' A failed fetch still binds whatever table came back, and shows a warning label instead
        ' of raising an error.
        If bHasError Then
            Me.lblShareTypesWarn.Text = "Practice Manager was unable to retrieve the share type information. If this problem persists please call support!"
            Me.lblShareTypesWarn.Visible = True
        End If


    End Sub
    ''' <summary>
    ''' Colours each share grid row against the download. A stored class that matches a downloaded
    ''' one stays white. One that differs turns light blue and gets a breakdown record added to
    ''' oCHDownload. One missing from the download gets an image in its OUTSTATUS cell.
    ''' </summary>
    Private Sub SetDownloadViewShareCapital()
        Dim style_existing As New Janus.Windows.GridEX.GridEXFormatStyle
        Dim style_new As New Janus.Windows.GridEX.GridEXFormatStyle()
        Dim bFound As Boolean
        style_new.BackColor = Color.LightSteelBlue
        style_existing.BackColor = Color.White

        For Each row As Janus.Windows.GridEX.GridEXRow In GrdShareType.GetDataRows

            bFound = False

            For Each share As ClsShareList.ShareClass In m_lstCosecShareCapital
                ' Grid rows are tied to stored share classes only through MatchingRowIndex, so the
                ' list must come from the same table that is bound to the grid.
                If row.RowIndex = share.MatchingRowIndex Then
                    If m_lstSharesDownload IsNot Nothing AndAlso m_lstSharesDownload.Count > 0 Then
                        For Each cosecShare As ClsShareList.ShareClass In m_lstSharesDownload

                            ' Class names are compared in upper case with spaces trimmed, so " ord
                            ' " matches "ORD".
                            If share.sClass.ToUpper.Trim = cosecShare.sClass.ToUpper.Trim Then
                                bFound = True
                                If share.Equals(cosecShare) Then
                                    row.RowStyle = style_existing
                                Else
                                    'update name and capital
                                    row.RowStyle = style_new
                                    ' The breakdown record holds the downloaded share as its
                                    ' associated object, and the stored class name, authorised
                                    ' capital and computed differences for the edit form to show.
                                    Dim cur_shareRecord As New CH_ShareCapitalDownload_Breakdown With {.Section = "Existing Share", .AssociatedObject = cosecShare, .ShareClass = share.sClass}

                                    With cur_shareRecord
                                        .ShareCapital = share.AuthSharecapital.ToString
                                        .DownloadChanges = share.DownloadDifferences
                                    End With


                                    oCHDownload.AddDownloadBreakdown(cur_shareRecord)
                                End If
                                Exit For
                            End If
                        Next
                    End If

                    ' Once the matching stored share is handled, the inner loop ends. If the
                    ' download list is empty or has no such class, bFound stays False and the row
                    ' gets the image.
                    If bFound Then
                        Exit For
                    Else
                        row.Cells.Item("OUTSTATUS").ImageIndex = 17
                        Exit For
                    End If
                End If

            Next
        Next


    End Sub
    ''' <summary>
    ''' Acts only on record rows, not group or header rows. When a download breakdown is available
    ''' it opens the download-aware share form; otherwise it opens the plain share class editor for
    ''' a saved row (Ref_no above 0). A row with no breakdown and Ref_no 0 opens nothing.
    ''' </summary>
    Private Sub GrdShareType_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrdShareType.DoubleClick
        Dim lstDownloadBreakdown As New List(Of CHDownloadBreakdown)
        With GrdShareType.CurrentRow
            If sender.currentrow.RowType = Janus.Windows.GridEX.RowType.Record Then
                Dim rowID As Int64 = CLng(.Cells.Item("Ref_no").Value)
                ' get capital and give it to the shareclass setting form...
                Dim sharedownload As CH_ShareCapitalDownload_Breakdown = Me.GetShareCapital_DownloadDifferences
                If sharedownload IsNot Nothing Then
                    lstDownloadBreakdown.Add(sharedownload)
                End If

                If lstDownloadBreakdown.Count > 0 Then
                    LoadShareForm(lstDownloadBreakdown, rowID)

                ElseIf rowID > 0 Then
                    LoadShareClass(rowID)
                End If
            End If
        End With

        ' The person-based grids are refreshed after every double-click, whether or not a form was
        ' opened.
        Me.RefreshPersonBasedGrids(False, False, False)

    End Sub

End Class
