' Collects an old and a new accounting reference date, plus an optional extension reason, and
' turns them into one row in tbl_Crystal that the caller reads after the form closes. The caller
' sets MyMode, OldDate and NewDate before showing the form, and Load copies them into the boxes.
' Continue validates the enabled boxes, builds the row, sets DoContinue to True and closes. Cancel
' sets DoContinue to False. Both buttons set Response, and FormClosing refuses every close until
' it is set.
Imports System.ComponentModel
Imports CompanySecretary_APP.CHFilerClasses

Public Class frm_ACRefDateChangeOptions
    Inherits frm_Master_BottomSplit

    Public Enum Modes
        CHANGES = 0
        REPORT = 1
    End Enum
    ''' <summary>
    ''' Only the Continue and Cancel handlers set this flag, and FormClosing checks it before
    ''' letting the form close.
    ''' </summary>
    Private Response As Boolean = False
    Public Property MyMode As Modes = Modes.CHANGES
    Public Property DoContinue As Boolean = False
    Public Property OldDate As String = ""
    Public Property NewDate As String = ""
    ''' <summary>
    ''' Load clears this table, so after Continue it holds only the row built during this showing.
    ''' </summary>
    Public Property tbl_Crystal As New ds_Crystal.AA01_AC_RefDateDataTable

    Private Sub frm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ClearStatus()
        tbl_Crystal.Clear()
        tb_ExtReasonCode.Enabled = False
        cb_Update.Checked = True


        tb_ExtReasonCode.Text = ""
        rad_NA.Checked = True

        ' Validation is turned off while old errors are cleared, then set to
        ' EnableAllowFocusChange, so a failing box shows its error but focus can still leave it.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        ErrorProvider1.Clear()
        Me.AutoValidate = Windows.Forms.AutoValidate.EnableAllowFocusChange

        ' In REPORT mode the new date starts empty and cb_Update is hidden, so the user must enter
        ' a fresh date.
        Select Case MyMode
            Case Modes.CHANGES
                tb_OldDate.Text = Me.OldDate
                tb_NewDate.Text = Me.NewDate
                cb_Update.Visible = True
            Case Else
                tb_OldDate.Text = Me.OldDate
                tb_NewDate.Text = ""
                cb_Update.Visible = False
        End Select

    End Sub
   
  
    Private Sub bt_Continue_Click(sender As System.Object, e As System.EventArgs) Handles bt_Continue.Click
        ' ValidateChildren(Enabled) runs Validating only on enabled boxes, so tb_ExtReasonCode is
        ' checked only while rad_SecOfState has it enabled.
        If Me.ValidateChildren(ValidationConstraints.Enabled) = True Then

            Try
                Dim newRow As ds_Crystal.AA01_AC_RefDateRow = tbl_Crystal.NewRow
                With newRow
                    .Old_Date = CDate(tb_OldDate.Text)
                    .New_Date = CDate(tb_NewDate.Text)

                    ' Only the Date parts are compared, so times of day are ignored. A new date
                    ' later than the old one gives EXTEND, and an earlier one gives SHORT.
                    If .New_Date.Date > .Old_Date.Date Then
                        .ShortenOrExtend = ChangeAccountingReferenceDateChangeToPeriod.EXTEND.ToString
                    Else
                        .ShortenOrExtend = ChangeAccountingReferenceDateChangeToPeriod.SHORT.ToString
                    End If

                    'Determine criteria for radio selection
                    If rad_NA.Checked = True Then
                        .ExtendReason = ""
                        .RadioSelected = "NA"
                    End If
                    ' Overseas and Parent both send EEAPAR as the reason, and only RadioSelected
                    ' tells them apart.
                    If rad_Admin.Checked = True Then
                        .ExtendReason = ChangeAccountingReferenceDateFiveYearExtensionDetailsExtensionReason.ADMIN.ToString
                        .RadioSelected = "ADMIN"
                    End If
                    If rad_Overseas.Checked = True Then
                        .ExtendReason = ChangeAccountingReferenceDateFiveYearExtensionDetailsExtensionReason.EEAPAR.ToString
                        .RadioSelected = "OVERSEAS"
                    End If
                    If rad_Parent.Checked = True Then
                        .ExtendReason = ChangeAccountingReferenceDateFiveYearExtensionDetailsExtensionReason.EEAPAR.ToString
                        .RadioSelected = "PARENT"
                    End If
                    ' The typed code is kept only for the Secretary of State reason and is blanked
                    ' for every other choice.
                    If rad_SecOfState.Checked = True Then
                        .ExtendReason = ChangeAccountingReferenceDateFiveYearExtensionDetailsExtensionReason.STATE.ToString
                        .RadioSelected = "STATE"
                        .ExtendCode = tb_ExtReasonCode.Text
                    Else
                        .ExtendCode = ""
                    End If

                    ' A shortened period overrides any radio choice and resets the reason, code
                    ' and selection to the NA defaults.
                    If .ShortenOrExtend = ChangeAccountingReferenceDateChangeToPeriod.SHORT.ToString Then
                        .ExtendReason = ""
                        .ExtendCode = ""
                        .RadioSelected = "NA"
                    End If


                End With
                tbl_Crystal.Rows.Add(newRow)
                ' AcceptChanges marks the new row as unchanged rather than added.
                tbl_Crystal.AcceptChanges()


            Catch ex As Exception
                ' The full exception is shown and then rethrown, and Response stays False, so the
                ' form cannot close by this route.
                MsgBox(ex.ToString)
                Throw ex
            End Try
        Else
            MessageBox.Show("Please correct the highlighted validation errors before continuing.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Response and DoContinue are set only after the row is stored, so a caller that sees
        ' DoContinue True can read the row.
        Response = True
        DoContinue = True
        Me.Close()
    End Sub

    Private Sub bt_Cancel_Click(sender As System.Object, e As System.EventArgs) Handles bt_Cancel.Click
        Response = True
        DoContinue = False
        ' Cancel leaves the fields as they are: unvalidated (Mono's Close validates every child that causes validation,
        ' whatever AutoValidate says, and an empty or unchanged date kept it open).
        For Each box As Control In {tb_OldDate, tb_NewDate, tb_ExtReasonCode}
            box.CausesValidation = False
        Next
        Me.Close()
    End Sub
    Private Sub frm_ACRefDateChangeOptions_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing through the title bar or Alt+F4 is cancelled until one of the two buttons has
        ' run.
        If Response = False Then
            MsgBox("Please click 'Continue' or 'Cancel'", MsgBoxStyle.Exclamation)
            e.Cancel = True
        End If
    End Sub

    Private Sub tb_OldDate_TextChanged(sender As System.Object, e As System.EventArgs) Handles tb_NewDate.TextChanged, tb_OldDate.TextChanged

    End Sub

    Private Sub tb_OldDate_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles tb_OldDate.Validating
        If IsDate(tb_OldDate.Text) = False Then
            e.Cancel = True
            ErrorProvider1.SetError(tb_OldDate, "Invalid Date")
        Else
            Dim MyDate As Date = CDate(tb_OldDate.Text) 'take the date the user has entered and put into universally accepted form
            ' The text is rewritten in the current culture's short date format, so tb_NewDate's
            ' equality check compares two strings in the same format.
            tb_OldDate.Text = MyDate.ToShortDateString
        End If
    End Sub
    Private Sub tb_OldDate_Validated(sender As Object, e As System.EventArgs) Handles tb_OldDate.Validated
        ErrorProvider1.SetError(tb_OldDate, "")
    End Sub
    Private Sub tb_NewDate_Validating(sender As Object, e As CancelEventArgs) Handles tb_NewDate.Validating
        If IsDate(tb_NewDate.Text) = False Then
            e.Cancel = True
            ErrorProvider1.SetError(tb_NewDate, "Invalid Date")
        Else
            Dim MyDate As Date = CDate(tb_NewDate.Text) 'take the date the user has entered and put into universally accepted form
            tb_NewDate.Text = MyDate.ToShortDateString
        End If


        ' The two boxes are compared as text, so the same day in both boxes blocks the form with
        ' an error on tb_NewDate.
        If IsDate(tb_NewDate.Text) = True And IsDate(tb_OldDate.Text) = True Then
            If tb_NewDate.Text = tb_OldDate.Text Then
                ErrorProvider1.SetError(tb_NewDate, "Old date cannot be the same as new date.")
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub tb_NewDate_Validated(sender As Object, e As EventArgs) Handles tb_NewDate.Validated
        ErrorProvider1.SetError(tb_NewDate, "")
    End Sub
    Private Sub tb_ExtReasonCode_Validating(sender As Object, e As CancelEventArgs) Handles tb_ExtReasonCode.Validating
        If rad_SecOfState.Checked = True Then
            ' When Secretary of State is chosen, the code must be exactly four characters long, so
            ' three characters or five characters both fail.
            If tb_ExtReasonCode.TextLength <> 4 Then
                e.Cancel = True
                ErrorProvider1.SetError(tb_ExtReasonCode, "Code MUST be 4 chars in length.")
                Exit Sub
            End If

        End If
    End Sub

    Private Sub tb_ExtReasonCode_Validated(sender As Object, e As EventArgs) Handles tb_ExtReasonCode.Validated
        ErrorProvider1.SetError(tb_ExtReasonCode, "")

    End Sub


    Private Sub rad_SecOfState_CheckedChanged(sender As Object, e As EventArgs) Handles rad_SecOfState.CheckedChanged
        If rad_SecOfState.Checked = True Then
            tb_ExtReasonCode.Enabled = True
        Else
            tb_ExtReasonCode.Enabled = False
            ' Leaving the Secretary of State option clears the error and the text, so a stale code
            ' cannot fail validation while the box is disabled.
            ErrorProvider1.SetError(tb_ExtReasonCode, "")
            tb_ExtReasonCode.Text = ""
        End If

    End Sub


    Private Sub ln_NewDate_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ln_NewDate.LinkClicked
        ' The picker's result replaces the text directly, and the Validating handler reformats it
        ' later.
        tb_NewDate.Text = CompanySecretary_APP.General.Helpers.Invoke_DatePicker("Shortened / Extended Accounting Ref.Date", tb_NewDate.Text)
    End Sub
    Private Sub ln_OldDate_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ln_OldDate.LinkClicked
        tb_OldDate.Text = CompanySecretary_APP.General.Helpers.Invoke_DatePicker("Accounting Ref.Date Period Ending..", tb_OldDate.Text)
    End Sub
End Class
