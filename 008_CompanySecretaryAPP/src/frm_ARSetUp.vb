' Collects the date of an annual return and the last return date, checks both, and picks which
' members-list print option applies: full list, changes only or no changes. On load, Is_LLP and
' pCompanyType decide which controls are enabled and whether shareholder checks apply.
' Setup_Checkboxes then suggests an option, and it runs again from either date's Validating
' handler whenever the text changed since the last scan. On Select, the form checks for
' outstanding officer changes and closes, reporting its outcome through pCancelMe and
' pPreviewOnly. One shared handler keeps the three option checkboxes mutually exclusive.
Imports CompanySecretary_APP.General

Public Class frm_ARSetUp


    ''' <summary>
    ''' Passed in to indicate whether this Form should activate.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property pCancelMe() As Boolean = True

    ''' <summary>
    ''' Passed By Calling Routine to indicate whether this Company is a LLP.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Is_LLP() As Boolean = False

    ''' <summary>
    ''' Passed out by Calling Routine to indicate whether this is a Preview-Only
    ''' </summary>
    ''' <remarks></remarks>
    Public Property pPreviewOnly As Boolean = False

    ''' <summary>
    ''' The current company type.
    ''' </summary>
    ''' <remarks>Localised to manage differences between AR between different types of company.</remarks>
    Public Property pCompanyType() As String = ""

    ''' <summary>
    ''' Internal flag to indicated that the form has completed loading.
    ''' </summary>
    ''' <remarks></remarks>
    Private bLoad As Boolean

    ''' <summary>
    ''' Dynamically set true, if on this form the checkboxes relating to 
    ''' Shareholder information are not applicable.
    ''' </summary>
    ''' <remarks>Used to adapt the display according to the incoming CompanyType.</remarks>
    Private ShareholdersNotApplicable As Boolean = False


    ''' <summary>
    ''' Order matters here: Init runs after the LLP branch, so for company types in Init's list it
    ''' disables gp_MembersList even where the non-LLP branch just enabled it. bLoad is set only
    ''' after Init and the focus call, so Setup_Checkboxes does nothing before that point.
    ''' </summary>
    Private Sub frm_ARSetUp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.CenterToScreen()

        ' For an LLP the return details and members list groups are disabled, while the date of
        ' return and presenter details stay usable.
        If Is_LLP = True Then
            gp_ReturnDetails.Enabled = False
            gp_MembersList.Enabled = False
            tb_DateOfReturn.Enabled = True
            cb_PresenterDetails.Enabled = True
        Else
            gp_ReturnDetails.Enabled = True
            gp_MembersList.Enabled = True
        End If
        Init()

        tb_DateOfReturn.Focus()

        bLoad = True

        Setup_Checkboxes()

    End Sub

    ''' <summary>
    ''' Sets up checkbox visibility/check status according to the incoming data
    ''' in this AR..
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Setup_Checkboxes()
        'AUTOSELECT PRINT OPTIONS
        If Not Is_LLP Then
            'Dynamically set full list checkbox, based on entries in the form
            If bLoad = True Then
                ' If either date is not a valid date (for example the empty mask), the code only
                ' checks No changes and leaves visibility alone. cb_FullMembersList is made
                ' visible only on the other branch.
                If Not IsDate(tb_LastReturnDate.Text) Or Not IsDate(tb_DateOfReturn.Text) Then
                    cb_NoChanges.Checked = True
                Else
                    Cursor.Current = Cursors.WaitCursor

                    cb_FullMembersList.Visible = True

                    ' A full list takes precedence: once it is checked here, neither of the other
                    ' two options is auto-checked below, although one of them is still shown.
                    If IsaFullListNeeded() Then
                        cb_FullMembersList.Checked = True
                    End If

                    ' The result is kept in the field bChanges. The lookup covers the range from
                    ' the last return date to the date of return.
                    bChanges = oARChanges.AR_ChangesExist(CDate(tb_LastReturnDate.Text), CDate(tb_DateOfReturn.Text))

                    If bChanges Then 'Changes outstanding
                        If Not cb_FullMembersList.Checked Then
                            cb_ChangesOnly.Checked = True
                        End If
                        cb_ChangesOnly.Visible = True
                        cb_NoChanges.Visible = False
                    Else
                        cb_ChangesOnly.Visible = False
                        cb_NoChanges.Visible = True
                        If Not cb_FullMembersList.Checked Then
                            cb_NoChanges.Checked = True
                        End If

                    End If

                    Cursor.Current = Cursors.Default
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Dynamically set full list checkbox, based on entries in the form
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsaFullListNeeded() As Boolean

        ' Returns True when the date of return is at least three years after the date in
        ' tb_FullMembersDisp. Example: 01/04/2020 gives a required date of 01/04/2023, so a return
        ' dated 31/03/2023 gives False and one dated 01/04/2023 gives True. When
        ' tb_FullMembersDisp holds no valid date, the result is False. A non-date in
        ' tb_DateOfReturn makes CDate throw, and the Catch passes that on to the caller.
        Dim DissolvedDate As Date
        Dim ARThreshold As Date


        Try
            ARThreshold = CDate(tb_DateOfReturn.Text)

            'Assume current member list, based on dissolved date
            If IsDate(tb_FullMembersDisp.Text) Then
                DissolvedDate = CDate(tb_FullMembersDisp.Text)

                'Calculate Date of required full list
                Dim RequiredFullListDate As Date = DissolvedDate.AddYears(3)

                If ARThreshold >= RequiredFullListDate Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Sets initial states.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Init()

        ' Turning AutoValidate off while clearing errors and then back on as
        ' EnableAllowFocusChange means Validating still runs, but a cancelled field does not trap
        ' focus, so the user can move between the two dates while one is invalid.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        ErrorProvider1.Clear()
        Me.AutoValidate = Windows.Forms.AutoValidate.EnableAllowFocusChange

        cb_ChangesOnly.Checked = False
        cb_FullMembersList.Checked = False
        cb_FullyPaid.Checked = False
        cb_PresenterDetails.Checked = True

        Select Case pCompanyType

            ' Company types are matched by exact string. Any other value, including an empty
            ' pCompanyType, takes Case Else, which re-enables gp_MembersList even when Is_LLP
            ' disabled it. ShareholdersNotApplicable later lifts the option requirement in
            ' bt_Select_Click and the range check in IncorrectRange.
            Case "Charity Incorporated", "Private Company Limited by Guarantee (Exempt)", "Private Unlimited Company without Share Capital", "Private Company Limited by Guarantee (no share cap)", "LLP"
                'These types of company do not need shareholder information:
                gp_MembersList.Enabled = False
                cb_FullyPaid.Enabled = False

                'Dates of last AR and transfers are not applicable in these cases:
                tb_LastReturnDate.Enabled = False
                ' Hides the link that opens the date picker for tb_LastReturnDate.
                ln_LastFullMembersListDate.Visible = False
                ShareholdersNotApplicable = True
            Case Else
                ShareholdersNotApplicable = False
                gp_MembersList.Enabled = True
                cb_FullyPaid.Enabled = True
        End Select

    End Sub

    Private Sub bt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Cancel.Click
        'Provide mechanism to close Form prematurely
        Me.Close()
    End Sub

    Private Sub bt_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Select.Click

        'ENSURE THAT VALID INPUTS WERE SELECTED

        'If shareholder information is applicable, then exactly one value needs to be selected
        If Not cb_ChangesOnly.Checked And Not cb_FullMembersList.Checked And Not cb_NoChanges.Checked And Not Is_LLP And Not ShareholdersNotApplicable Then
            ErrorProvider1.SetError(cb_ChangesOnly, "Please make a selection")
            ErrorProvider1.SetError(cb_FullMembersList, "Please make a selection")
            ErrorProvider1.SetError(cb_NoChanges, "Please make a selection")
        Else
            ' Runs Validating on every enabled control. If any handler cancels, a message is shown
            ' and nothing is filed or closed.
            If Not Me.ValidateChildren(ValidationConstraints.Enabled) Then
                MessageBox.Show("Please correct the highlighted validation errors before continuing.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            'Check Outstanding Officer Changes
            Select Case Unfiled_Officers(True)
                Case -1

                    'Diagnose future date submission
                    If CDate(tb_DateOfReturn.Text).Date > Today.Date Then
                        MessageBox.Show("This date of this Annual Return is in the future, therefore, filing option will be disabled.", "Annual Return Future Date", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        pPreviewOnly = True
                        pCancelMe = False
                        Me.Close()
                    Else
                        pCancelMe = False
                        Me.Close()
                    End If

                Case -30

                    pCancelMe = True
                    Me.Close()

                Case -20

                    pPreviewOnly = True
                    pCancelMe = False
                    Me.Close()
                Case Else 'Other Error
                    Exit Sub
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Passes the same count, action list and two tables to ProcessAllOutstandingOfficerChanges and
    ''' then to ShowFormGenerator, limited to the selected client's RefNo, and returns
    ''' ShowFormGenerator's value. bt_Select_Click calls it only with TestMode_In True, so the
    ''' messages below are skipped on that path.
    ''' </summary>
    Private Function Unfiled_Officers(ByVal TestMode_In As Boolean) As Integer

        Cursor.Current = Cursors.WaitCursor

        Dim ReturnVal As Integer = 0
        Dim cCF As New General_ChangesFactory

        Try

            'Allow recorded set of changes to drive this process too.
            Dim iCount As Integer = 0
            Dim oData As New DataTable
            Dim oData2 As New DataTable
            Dim oFormActions As New List(Of General.FormAction)

            cCF.ProcessAllOutstandingOfficerChanges(iCount, oFormActions, oData, oData2, "THIS_COMPANY_ONLY", CInt(General_SelectedClient.RefNo), -10, TestMode_In, Nothing, False, False)
            ReturnVal = cCF.ShowFormGenerator(iCount, oFormActions, oData, oData2, "THIS_COMPANY_ONLY", CInt(General_SelectedClient.RefNo), -10, TestMode_In, Nothing, False, False, False, False, 1L)

        Catch ex As Exception
            Throw ex
        End Try

        ' Outside test mode, the results -1 and 0 report a status and leave through Exit Function.
        ' That returns the Integer default 0 rather than ReturnVal and skips resetting the cursor.
        If Not TestMode_In Then
            If ReturnVal = -1 Then
                MsgBox("There are no outstanding Officer Changes for this Client.")
                UpdateStatus("No outstanding Changes - No Action Taken")
                Exit Function
            ElseIf ReturnVal = 0 Then
                UpdateStatus("Nothing filed.")
                Exit Function
            End If
        End If

        Cursor.Current = Cursors.Default

        Return ReturnVal

    End Function

    Private Sub ln_DateOfReturn_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ln_DateOfReturn.LinkClicked
        ' The picker starts from the current text and its result replaces that text. The change
        ' sets bEdited, so the next validation rescans the options.
        tb_DateOfReturn.Text = General.Helpers.Invoke_DatePicker("Date of Annual Return", tb_DateOfReturn.Text)
    End Sub

    Private Sub ln_LastFullMembersListDate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ln_LastFullMembersListDate.LinkClicked
        tb_LastReturnDate.Text = General.Helpers.Invoke_DatePicker("Last full members list data", tb_LastReturnDate.Text)
    End Sub

    ''' <summary>
    ''' True means the two dates cannot form a usable range, and the check is skipped (False) for
    ''' LLPs and for types without shareholders. Either text not being a date gives True, as does a
    ''' start after the end. Example: 01/05/2023 to 30/04/2023 gives True, and equal dates give
    ''' False.
    ''' </summary>
    Private Function IncorrectRange(ByVal FromDateIn As String, ByVal TodateIn As String) As Boolean

        If Is_LLP Or ShareholdersNotApplicable Then
            Return False
        End If
        If Not IsDate(FromDateIn) Or Not IsDate(TodateIn) Then
            Return True
        End If

        Dim FromDate As Date = Nothing
        Dim ToDate As Date = Nothing

        FromDate = CDate(FromDateIn)
        ToDate = CDate(TodateIn)

        Try
            If FromDate > ToDate Then
                Return True
            End If

        Catch ex As Exception
            Return True
        End Try
        Return False

    End Function

    ''' <summary>
    ''' oARChanges supplies AR_ChangesExist, bChanges holds its last result, and bEdited marks that
    ''' a date changed since the last option scan.
    ''' </summary>
    Dim oARChanges As New General_AnnualReturn
    Private bChanges As Boolean = False
    Private bEdited As Boolean = False

    ''' <summary>
    ''' Any edit, including one from the date picker or from reformatting in Validating, flags a
    ''' rescan.
    ''' </summary>
    Private Sub tb_LastReturnDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_LastReturnDate.TextChanged
        bEdited = True
    End Sub

    Private Sub tb_DateOfReturn_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_DateOfReturn.TextChanged
        bEdited = True
    End Sub

    ''' <summary>
    ''' Checks in order: the empty mask means the date is required, a non-date is invalid, and a
    ''' valid date is rewritten in short date form. The range check then uses the other field too,
    ''' so a bad last return date also stops this field. The inner mask test is always true, since
    ''' the equal case has already exited.
    ''' </summary>
    Private Sub tb_DateOfReturn_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_DateOfReturn.Validating

        Dim AR_ThresholdDate As Date = Nothing

        If tb_DateOfReturn.Text = UI.EmptyDateMask Then
            e.Cancel = True
            ErrorProvider1.SetError(tb_DateOfReturn, "Date is required")
            Exit Sub
        End If

        If Not IsDate(tb_DateOfReturn.Text) Then
            If tb_DateOfReturn.Text <> UI.EmptyDateMask Then

                e.Cancel = True
                ErrorProvider1.SetError(tb_DateOfReturn, "Invalid Date")
                Exit Sub
            End If
        Else
            AR_ThresholdDate = CDate(tb_DateOfReturn.Text)
            tb_DateOfReturn.Text = AR_ThresholdDate.ToShortDateString
        End If

        ' Options are rescanned only after both the format and range checks pass, so
        ' AR_ChangesExist always receives valid dates.
        If IncorrectRange(tb_LastReturnDate.Text, tb_DateOfReturn.Text) Then
            e.Cancel = True
            ErrorProvider1.SetError(tb_DateOfReturn, "Invalid date range")
            Exit Sub
        End If

        'Scan for changes in the AR Date range.
        If bEdited Then
            Setup_Checkboxes()
            bEdited = False
        End If


    End Sub

    ''' <summary>
    ''' Follows the same rules as tb_DateOfReturn_Validating, applied to the last return date.
    ''' </summary>
    Private Sub tb_LastReturnDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_LastReturnDate.Validating

        If tb_LastReturnDate.Text = UI.EmptyDateMask Then
            e.Cancel = True
            ErrorProvider1.SetError(tb_LastReturnDate, "Date is required")
            Exit Sub
        End If

        If Not IsDate(tb_LastReturnDate.Text) Then
            If tb_LastReturnDate.Text <> UI.EmptyDateMask Then
                e.Cancel = True
                ErrorProvider1.SetError(tb_LastReturnDate, "Invalid Date")
                Exit Sub
            End If
        Else
            Dim AR_ThresholdDate As Date
            AR_ThresholdDate = CDate(tb_LastReturnDate.Text)
            tb_LastReturnDate.Text = AR_ThresholdDate.ToShortDateString
        End If

        If IncorrectRange(tb_LastReturnDate.Text, tb_DateOfReturn.Text) Then
            e.Cancel = True
            ErrorProvider1.SetError(tb_LastReturnDate, "Invalid date range")
            Exit Sub
        End If

        'Scan for changes in the AR Date range.
        If bEdited Then
            Setup_Checkboxes()
            bEdited = False
        End If
    End Sub

    ''' <summary>
    ''' Validated runs only when Validating was not cancelled, so any earlier message for this field
    ''' is cleared once it passes.
    ''' </summary>
    Private Sub tb_LastReturnDate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_LastReturnDate.Validated
        ErrorProvider1.SetError(tb_LastReturnDate, ("")) 'Clear all errors for this control.
    End Sub
    Private Sub tb_DateOfReturn_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_DateOfReturn.Validated
        ErrorProvider1.SetError(tb_DateOfReturn, ("")) 'Clear all errors for this control.
    End Sub


    ''' <summary>
    ''' One handler serves all three option checkboxes. It clears their selection errors, and when
    ''' the raising box becomes checked it unchecks the other two. Those unchecks raise this handler
    ''' again, but an unchecked box changes nothing else, so the cascade stops there.
    ''' </summary>
    Private Sub cb_NoChanges_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_NoChanges.CheckedChanged, cb_FullMembersList.CheckedChanged, cb_ChangesOnly.CheckedChanged

        ErrorProvider1.SetError(cb_NoChanges, ("")) 'Clear all errors for this control.
        ErrorProvider1.SetError(cb_FullMembersList, ("")) 'Clear all errors for this control.
        ErrorProvider1.SetError(cb_ChangesOnly, ("")) 'Clear all errors for this control.

        If TypeOf sender Is CheckBox Then

            Select Case CType(sender, CheckBox).Name
                Case "cb_NoChanges"
                    If cb_NoChanges.Checked Then
                        cb_FullMembersList.Checked = False
                        cb_ChangesOnly.Checked = False
                    End If
                    Exit Sub
                Case "cb_FullMembersList"
                    If cb_FullMembersList.Checked Then
                        cb_ChangesOnly.Checked = False
                        cb_NoChanges.Checked = False
                    End If
                    Exit Sub
            End Select

            If CType(sender, CheckBox).Name = "cb_ChangesOnly" Then
                If cb_ChangesOnly.Checked Then
                    cb_FullMembersList.Checked = False
                    cb_NoChanges.Checked = False
                End If
            End If

        Else
            ' Any sender that is not a CheckBox throws an exception here.
            Throw New ArgumentException("The event was raised by an invalid object.")
        End If

    End Sub
End Class
