' Shows a company's current name read-only beside an editable previous name, and lets the user
' apply a new previous name. The caller sets MyMode, CurrentNameString and PreviousNameString
' before showing the form, and Load copies them into the text boxes. Save stores the edited text
' back in PreviousNameString for the caller to read after close. Save is enabled only once the
' user clicks or types in the previous-name box, and it is disabled again after every save
' attempt. Validation runs through CHFormClasses.CompanyName.Validate, and any errors appear on
' ErrorProvider1.
Imports ClientManager_BLL
Imports ClientManager_DAL
Imports CompanySecretary_APP.General

Public Class frm_PreviousName
    Public Enum Modes
        CHANGES
        REPORT
    End Enum

    Private _MyMode As Modes = Modes.CHANGES
    ''' <summary>
    ''' These default captions are shown when the caller does not set the name properties.
    ''' </summary>
    Private _PreviousNameString As String = "Previous (Existing) Name:"
    Private _CurrentNameString As String = "New (Proposed) Name"

    Public Property MyMode() As frm_PreviousName.Modes
        Get
            Return _MyMode
        End Get

        Set(ByVal value As frm_PreviousName.Modes)
            _MyMode = value
        End Set
    End Property

    Public Property PreviousNameString() As String
        Get
            Return _PreviousNameString
        End Get

        Set(ByVal value As String)
            _PreviousNameString = value
        End Set
    End Property

    Public Property CurrentNameString() As String
        Get
            Return _CurrentNameString
        End Get

        Set(ByVal value As String)
            _CurrentNameString = value
        End Set
    End Property

    Private Sub frm_Comments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Init()
        Me.bt_Save.Enabled = False
        Me.tb_CurrentName.Enabled = False
        Me.tb_PreviousName.Enabled = True
        ' REPORT mode only relabels Cancel as "Continue"; the previous name can still be edited
        ' and saved.
        If MyMode = Modes.REPORT Then
            Me.bt_Cancel.Text = "Continue"
        End If
        Me.tb_CurrentName.Text = CurrentNameString
        Me.tb_PreviousName.Text = PreviousNameString
    End Sub

    Private Sub Init()
        ClearStatus()
        ' Errors are cleared with validation switched off. Validation is then re-enabled with
        ' EnableAllowFocusChange, so a failing field does not keep the focus.
        AutoValidate = System.Windows.Forms.AutoValidate.Disable
        ErrorProvider1.Clear()
        AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
    End Sub

    Private Sub bt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Cancel.Click
        Me.Close()
    End Sub

    Private Sub bt_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Save.Click
        ' ValidateChildren raises Validating only for enabled controls, so the disabled
        ' current-name box is never checked.
        If ValidateChildren(ValidationConstraints.Enabled) = False Then
            MessageBox.Show("Please correct the highlighted validation errors before continuing.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.bt_Save.Enabled = False
            Exit Sub
        End If

        Me.PreviousNameString = Me.tb_PreviousName.Text
        UpdateStatus("Applied Previous Name for update At: " + Now.ToString)
        Me.bt_Save.Enabled = False
    End Sub

    Private Sub tb_PreviousName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_PreviousName.Click
        Me.bt_Save.Enabled = True
    End Sub

    Private Sub tb_PreviousName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb_PreviousName.KeyPress
        Me.bt_Save.Enabled = True
    End Sub

    Private Sub tb_PreviousName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_PreviousName.Validating
        Dim oCompSecErrors As New List(Of CompSec_Errors)

        ' Validate returning True means it added errors to oCompSecErrors, so True cancels the
        ' focus change.
        If CHFormClasses.CompanyName.Validate(oCompSecErrors, tb_PreviousName.Text, "Previous Company Name") Then
            e.Cancel = True
            ' All collected errors are joined with line breaks into one ErrorProvider message.
            Me.ErrorProvider1.SetError(Me.tb_PreviousName, Helpers.DisplayErrors(oCompSecErrors, vbCrLf))
        End If
    End Sub

    Private Sub tb_PreviousName_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_PreviousName.Validated
        ' This runs only after validation passes, so the earlier error icon is removed.
        ErrorProvider1.SetError(tb_PreviousName, "")
    End Sub
End Class
