' Shows a dialog of options for a company name change. The user can choose an NM04 instead of the
' default NM01 and can enter a resolution meeting date. The caller sets MyMode, NM04_PreSelected
' and Is_LLP before the form loads, because frm_Load reads them. After the form closes, the caller
' reads DoContinue, NM04_Selected and ResolutionDate. The Response flag links the Continue and
' Cancel buttons to the FormClosing handler, which blocks a user close until one of the buttons
' has run.
Imports system.ComponentModel
Imports ClientManager_BLL
Imports ClientManager_DAL
Public Class frm_NameChangeOptions

#Region "PROPERTIES"
    ''' <summary>
    ''' Only REPORT changes what frm_Load does; CHANGES leaves the controls in their designer state.
    ''' </summary>
    Public Enum Modes
        CHANGES
        REPORT
    End Enum
    Private _MyMode As Modes = Modes.CHANGES   'Drives the form Open/Save mode
    Public Property MyMode() As Modes
        Get
            Return _MyMode
        End Get
        Set(ByVal value As Modes)
            _MyMode = value
        End Set
    End Property
    Private _NM04_PreSelected As Boolean = False 'Send to form as either a preselect (just one client when called from clients tab) 
    Public Property NM04_PreSelected() As Boolean
        Get
            Return _NM04_PreSelected
        End Get
        Set(ByVal value As Boolean)
            _NM04_PreSelected = value
        End Set
    End Property
    Private _NM04_Selected As Boolean = False 'Send to form as a parameter
    Public Property NM04_Selected() As Boolean
        Get
            Return _NM04_Selected
        End Get
        Set(ByVal value As Boolean)
            _NM04_Selected = value
        End Set
    End Property
    ''' <summary>
    ''' Holds either a date the user entered or an empty string; it is never any other text.
    ''' </summary>
    Private _ResolutionDate As String = ""
    Public Property ResolutionDate() As String
        Get
            Return _ResolutionDate
        End Get
        Set(ByVal value As String)
            _ResolutionDate = value
        End Set
    End Property
    ''' <summary>
    ''' Is False until the form loads, so it stays False if the form is never shown.
    ''' </summary>
    Private _DoContinue As Boolean = False
    Public Property DoContinue() As Boolean
        Get
            Return _DoContinue
        End Get
        Set(ByVal value As Boolean)
            _DoContinue = value
        End Set
    End Property
    ''' <summary>
    ''' When True, frm_Load locks the NM04 choice off.
    ''' </summary>
    Private _Is_LLP As Boolean = False
    Public Property Is_LLP() As Boolean
        Get
            Return _Is_LLP
        End Get
        Set(ByVal value As Boolean)
            _Is_LLP = value
        End Set
    End Property

#End Region

#Region "EVENTD & METHODS"
    'EVENTS DSs'
    Dim tbl_Events As New ds_ClientManager.Log_EventsDataTable
    Dim oLog_EventsBLL As New Log_EventsBLL
    ''' <summary>
    ''' Set by Continue and Cancel just before Close, so FormClosing can tell a button close from
    ''' any other close.
    ''' </summary>
    Dim Response As Boolean = False
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ClearStatus()
        ' Validation is disabled while the error icons are cleared. EnableAllowFocusChange then
        ' lets focus leave a bad date, and Continue enforces the date instead.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        ErrorProvider1.Clear()
        Me.AutoValidate = Windows.Forms.AutoValidate.EnableAllowFocusChange
        ' Callers read DoContinue after the form closes. Only Cancel or a close by the system sets it back to False.
        DoContinue = True

        If MyMode = Modes.REPORT Then
            gp_AD04.Enabled = False
            ' Ticking the box raises cb_NM04_CheckedChanged when the value changes, which also
            ' clears the date text.
            If NM04_PreSelected Then
                cb_NM04.Checked = True
                gp_ResolutionDate.Enabled = False
            Else
                cb_NM04.Checked = False
                gp_ResolutionDate.Enabled = True
            End If
        End If

        cb_SameDay.Checked = False

        lb_AD04.Text = "By default NM01 (Notice of change of name by resolution) forms are produced for a name change. " & _
                       "Tick the box below if you wish to produce an NM04 (Notice of change of name by means provided for in articles) instead." & vbCrLf & _
                       "instead of the default NM01 (Notice of change of name by resolution)."
        lb_SameDay.Text = "Companies House offers a same day service for (e-file only) name changes. The charge for this is usually more. " & _
                          "Please check with the Companies House website for pricing details and turn-around times."

        ' Unticking here raises CheckedChanged if the box was ticked. That turns the date group
        ' back on even in REPORT mode with a preselection.
        If Is_LLP Then
            cb_NM04.Enabled = False
            cb_NM04.Checked = False
        End If

    End Sub
    Private Sub bt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Cancel.Click
        Response = True
        DoContinue = False
        ' Cancel leaves the fields as they are: unvalidated (Mono's Close validates every child that causes validation,
        ' whatever AutoValidate says, and an empty date kept it open).
        tb_ResolutionDate.CausesValidation = False
        Me.Close()
    End Sub
    Private Sub cb_NM04_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_NM04.CheckedChanged
        ' The NM04 route uses no resolution date. The date is blanked and its group disabled, so
        ' Continue neither validates it nor returns it.
        If cb_NM04.Checked Then
            tb_ResolutionDate.Text = ""
            gp_ResolutionDate.Enabled = False
        Else
            gp_ResolutionDate.Enabled = True
        End If
    End Sub
    Private Sub bt_Continue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Continue.Click
        ' With the Enabled constraint, the date box is skipped while its group is disabled. So an
        ' empty date only blocks Continue when NM01 applies.
        If Not ValidateChildren(Windows.Forms.ValidationConstraints.Enabled) Then
            MessageBox.Show("Please correct the highlighted validation errors before continuing.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Unchecked (0) gives False; Checked (1) and Indeterminate (2) both give True.
        NM04_Selected = CBool(cb_NM04.CheckState)
        ' An empty box reaches this point only when the date group was disabled. In that case
        ' ResolutionDate becomes an empty string rather than unparsable text.
        If Not IsDate(tb_ResolutionDate.Text) Then
            ResolutionDate = ""
        Else
            ResolutionDate = tb_ResolutionDate.Text
        End If
        ' Setting Response first lets FormClosing allow the close and leave DoContinue True.
        Response = True
        Me.Close()
    End Sub
    Private Sub tb_ResolutionDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_ResolutionDate.Validating
        If Not IsDate(tb_ResolutionDate.Text) Then
            e.Cancel = True
            ErrorProvider1.SetError(tb_ResolutionDate, "Invalid Date")
        Else
            ' A valid entry is rewritten in the current culture's short date format before the
            ' future check. Today has no time part, so today's date itself passes.
            Dim dt As Date = CDate(tb_ResolutionDate.Text)
            tb_ResolutionDate.Text = dt.ToShortDateString
            If dt > Today Then
                ErrorProvider1.SetError(tb_ResolutionDate, "Resolution Meeting Date cannot be in the future.")
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub tb_ResolutionDate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_ResolutionDate.Validated
        ' Clears the error icon once the date passes validation.
        ErrorProvider1.SetError(tb_ResolutionDate, "")
    End Sub
    Private Sub ln_ResolutionDate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ln_ResolutionDate.LinkClicked
        ' The picker is given the current text and its result replaces the box contents. The date
        ' is then checked by Validating when focus leaves or Continue runs.
        tb_ResolutionDate.Text = General.Helpers.Invoke_DatePicker("Resolution Meeting Date", tb_ResolutionDate.Text)
    End Sub
    Private Sub frm_ACRefDateChangeOptions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A user close is refused unless Continue or Cancel has set Response first. The form has no
        ' control box.
        If Not Response AndAlso e.CloseReason = Windows.Forms.CloseReason.UserClosing Then
            MsgBox("Please click 'Continue' or 'Cancel'", MsgBoxStyle.Exclamation)
            e.Cancel = True
        ElseIf Not Response Then
            ' Closed by the system or the application: the caller reads it as Cancel.
            DoContinue = False
        End If
    End Sub
#End Region

End Class
