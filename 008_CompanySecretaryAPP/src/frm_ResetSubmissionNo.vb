' Lets the user view and reset the submission prefix and counter. On load the current record is
' fetched through the business layer into one business object, which fills the two text boxes.
' Save validates all child controls, writes the edited text back into that same object and passes
' it to bo_ResetSubmissionNumber. Validating handlers reject bad input and flag it with
' ErrorProvider1, and the matching Validated handlers clear the flag once the input passes.
Imports ClientManager_BLL

Public Class frm_ResetSubmissionNo

    Private oSubmissionNo_BO As SubmissionNo_BO = New SubmissionNo_BO()
    Private oSubmissionNo_BLL As SubmissionNo_BLL = New SubmissionNo_BLL()

    Private Sub frm_ResetSubmissionNo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()
        LoadControls()
    End Sub

    Private Sub LoadControls()
        ' Replaces the object created at field initialisation; Save later writes its edits into
        ' this fetched instance.
        oSubmissionNo_BO = oSubmissionNo_BLL.bo_GetCurrentSubNoRecord

        With oSubmissionNo_BO
            tb_Prefix.Text = .PrefixChars
            tb_SubmissionNo.Text = .SubmissionNo
            ' Shows the number with leading zeros, so 42 becomes "0042"; values of four or more
            ' digits are left unchanged.
            tb_SubmissionNo.Text = tb_SubmissionNo.Text.PadLeft(4, CType("0", Char))

        End With

    End Sub

    Private Sub Init()
        Me.Text = "Reset Submission Number"
        Me.CenterToScreen()

        Me.MaximizeBox = False
        Me.MinimizeBox = False

        ' Validation is switched off while old error icons are cleared, then switched back on in a
        ' mode that runs validation on leaving a field but still lets focus move on.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.ErrorProvider1.Clear()
        Me.AutoValidate = Windows.Forms.AutoValidate.EnableAllowFocusChange

        Me.tb_Prefix.Focus()

    End Sub

    Private Sub bt_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Save.Click
        ' Raises Validating on every enabled child, so any handler that sets Cancel makes this
        ' return False and stops the save.
        If ValidateChildren(ValidationConstraints.Enabled) = False Then
            MessageBox.Show("Please correct the highlighted validation errors before continuing.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        With oSubmissionNo_BO
            .PrefixChars = tb_Prefix.Text
            ' Turns the padded text back into a number, so "0007" becomes 7.
            .SubmissionNo = CType(Me.tb_SubmissionNo.Text, Integer)

        End With


        oSubmissionNo_BLL.bo_ResetSubmissionNumber(oSubmissionNo_BO)

        UpdateStatus("Submission number saved")

    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        ' Mono's Close validates every child that causes validation, so an emptied prefix kept the dialog open.
        tb_Prefix.CausesValidation = False
        tb_SubmissionNo.CausesValidation = False
        Me.Close()
    End Sub

    'Validation + interactivity code:

    Private Sub tb_Prefix_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles tb_Prefix.MaskInputRejected

        ' Both masked boxes share one helper that reports the rejected position and hint.
        MaskInputRejected_Hints(e)

    End Sub

    Private Sub tb_SubmissionNo_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles tb_SubmissionNo.MaskInputRejected
        MaskInputRejected_Hints(e)

    End Sub

    Private Sub MaskInputRejected_Hints(ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs)
        Dim errorMessage As New System.Text.StringBuilder()
        errorMessage.AppendFormat("{0} = {1}", "Position", e.Position)
        errorMessage.AppendLine()
        errorMessage.AppendFormat("{0} = {1}", "Rejection Hint", e.RejectionHint)
        errorMessage.AppendLine()

        MessageBox.Show(errorMessage.ToString(), "Input Help")

    End Sub

    Private Sub tb_Prefix_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_Prefix.Validating
        ' The length must be exactly two, so "A" and "ABC" are both rejected.
        If Me.tb_Prefix.Text.Length <> 2 Then
            e.Cancel = True
            Me.ErrorProvider1.SetError(Me.tb_Prefix, "A minimum of 2 Alphabetic Characters are required i.e. 'AA'")
        End If
    End Sub

    Private Sub tb_Prefix_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Prefix.Validated
        ' Runs only after Validating passed, removing any earlier error icon.
        Me.ErrorProvider1.SetError(Me.tb_Prefix, "")

    End Sub

    Private Sub tb_SubmissionNo_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_SubmissionNo.Validating
        ' Only empty text is rejected here; any single digit passes and is padded below.
        If Me.tb_SubmissionNo.Text.Length < 1 Then
            e.Cancel = True
            Me.ErrorProvider1.SetError(Me.tb_SubmissionNo, "A minimum of 1 numeric digit is required")
            Exit Sub
        End If

        ' Pads a short number, e.g. "7" becomes "0007". This runs only when the check above has
        ' passed.
        Me.tb_SubmissionNo.Text = Me.tb_SubmissionNo.Text.PadLeft(4, CType("0", Char))

    End Sub

    Private Sub tb_SubmissionNo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_SubmissionNo.Validated
        ' Clears the error icon once the number has passed validation.
        Me.ErrorProvider1.SetError(Me.tb_SubmissionNo, "")

    End Sub

End Class
