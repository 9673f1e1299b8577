' A dialog for editing one code and description pair, with the kind of record chosen by Type. The
' caller sets RefNo, Type, both label captions and any starting ReturnCode and ReturnDescripton
' before showing it. Load copies these into the form, with tb_Value1 holding the description and
' tb_Value2 the code. Leaving either box copies both trimmed texts back into the return fields. OK
' runs Valid and marks the result saved, and any other close blanks both return values, so the
' caller reads them as empty.
Imports System.Windows.Forms
Imports System.Linq
Imports System.ComponentModel
Imports ClientManager_BLL

Public Class frmCodeAndDescriptionDialog

#Region "General Variables"

    Private m_Hide As Boolean = False
    Private m_Label1text As String = String.Empty
    Private m_Label2text As String = String.Empty
    Private m_ReturnCode As String = String.Empty
    Private m_ReturnDescription As String = String.Empty
    ''' <summary>
    ''' Passed with each entered value to the clsOptionsManager existence checks in Valid.
    ''' </summary>
    Private m_RefNo As Long = 0
    Private m_Type As String
    ''' <summary>
    ''' Set only by btn_Ok_Click after Valid succeeds; FormClosing reads it to decide whether the
    ''' return values survive the close.
    ''' </summary>
    Private m_Saved As Boolean = False


#End Region

#Region "General Properties"

    Public Property RefNo() As Long
        Get
            Return m_RefNo
        End Get
        Set(ByVal value As Long)
            m_RefNo = value

        End Set
    End Property

    Public Property Type() As String
        Get
            Return m_Type
        End Get
        Set(ByVal value As String)
            m_Type = value
        End Set
    End Property

    ''' <summary>
    ''' The getter trims, so the caller gets a trimmed code even if an untrimmed value was set; the
    ''' field itself keeps whatever was assigned.
    ''' </summary>
    Public Property ReturnCode() As String
        Get
            Return m_ReturnCode.Trim
        End Get
        Set(ByVal strValue As String)
            m_ReturnCode = strValue
        End Set
    End Property

    Public Property ReturnDescripton() As String
        Get
            Return m_ReturnDescription.Trim
        End Get
        Set(ByVal strValue As String)
            m_ReturnDescription = strValue
        End Set
    End Property

    Public Property LabelDisplay1() As String
        Get
            Return m_Label1text
        End Get
        Set(ByVal strValue As String)
            m_Label1text = strValue
        End Set
    End Property

    Public Property LabelDisplay2() As String
        Get
            Return m_Label2text
        End Get
        Set(ByVal strValue As String)
            m_Label2text = strValue
        End Set
    End Property


#End Region

#Region "Button / Link Events"

    ''' <summary>
    ''' Blanks the return pair before closing; FormClosing would also blank it here, because m_Saved
    ''' is still False whenever this button can be clicked.
    ''' </summary>
    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        'Avoid Selection From Base Table
        If Not String.IsNullOrEmpty(m_ReturnCode) Then m_ReturnCode = String.Empty
        If Not String.IsNullOrEmpty(m_ReturnDescription) Then m_ReturnDescription = String.Empty
        Me.Close()

    End Sub

#End Region

#Region "Form Events"

    ''' <summary>
    ''' Runs on every close path, including the title bar, so only a close that follows a successful
    ''' OK hands values back.
    ''' </summary>
    Private Sub frmCodeAndDescriptionDialog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If m_Saved = False Then
            'Avoid Selection From Base Table
            m_ReturnCode = String.Empty
            m_ReturnDescription = String.Empty

        End If

    End Sub

    Private Sub frmCodeAndDescriptionDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblDisplay1.Text = m_Label1text
        lblDisplay2.Text = m_Label2text
        ' The description goes to the first box and the code to the second, matching the order
        ' Valid checks them in.
        tb_Value1.Text = m_ReturnDescription.Trim
        tb_Value2.Text = m_ReturnCode.Trim

    End Sub

#End Region

#Region "TextBox Events"

    Private Sub tb_Value1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb_Value1.KeyPress
        ' Typing in the box clears any error that Valid placed on it.
        ep_CANDD.SetError(tb_Value1, String.Empty)
    End Sub

    Private Sub tb_Value1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Value1.Leave
        ' Both Leave handlers refresh both fields, so the return pair always reflects the two
        ' boxes together whichever one lost focus last.
        m_ReturnCode = tb_Value2.Text.Trim
        m_ReturnDescription = tb_Value1.Text.Trim
    End Sub

    Private Sub tb_Value2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb_Value2.KeyPress
        ep_CANDD.SetError(tb_Value2, String.Empty)
    End Sub

    Private Sub tb_Value2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Value2.Leave
        m_ReturnCode = tb_Value2.Text.Trim
        m_ReturnDescription = tb_Value1.Text.Trim
    End Sub

#End Region

    Private Sub btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Ok.Click

        If Valid() Then
            ' The flag must be set before Close, because FormClosing checks it during that call.
            m_Saved = True
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Checks both boxes without stopping at the first failure, so both can show errors at once.
    ''' For each box the existence check runs first, and the empty check runs only if that one
    ''' passes, so a box gets at most one error message.
    ''' </summary>
    Private Function Valid() As Boolean
        Valid = True
        ' Matching ignores case, so a Type of "Relationship" takes the relationship branch. Any
        ' unrecognised Type falls to Case Else and is checked as a non-chargeable job.
        Select Case (m_Type.ToLower)
            Case "timesheet"
                If clsOptionsManager.TimesheetDisbursmentDescriptionExists(m_RefNo, tb_Value1.Text.Trim) Then
                    Valid = False
                    ep_CANDD.SetError(tb_Value1, lblDisplay1.Text.Trim & " must be unique.")
                ElseIf String.IsNullOrEmpty(tb_Value1.Text.Trim) Then
                    Valid = False
                    ep_CANDD.SetError(tb_Value1, "Requires a " & lblDisplay1.Text.Trim & ".")
                End If
                If clsOptionsManager.TimesheetDisbursementCodeExists(m_RefNo, tb_Value2.Text.Trim) Then
                    Valid = False
                    ep_CANDD.SetError(tb_Value2, lblDisplay2.Text.Trim & " must be unique.")
                ElseIf String.IsNullOrEmpty(tb_Value2.Text.Trim) Then
                    Valid = False
                    ep_CANDD.SetError(tb_Value2, "Requires a " & lblDisplay2.Text.Trim & ".")
                End If
            Case "relationship"
                ' In this branch the first box is only required, not checked for uniqueness; only
                ' the second box is checked against RelationshipNameExists.
                If String.IsNullOrEmpty(tb_Value1.Text.Trim) Then
                    Valid = False
                    ep_CANDD.SetError(tb_Value1, "Requires a " & lblDisplay1.Text.Trim & ".")
                End If

                If clsOptionsManager.RelationshipNameExists(m_RefNo, tb_Value2.Text.Trim) Then
                    Valid = False
                    ep_CANDD.SetError(tb_Value2, lblDisplay2.Text.Trim & " must be unique.")
                ElseIf String.IsNullOrEmpty(tb_Value2.Text.Trim) Then
                    Valid = False
                    ep_CANDD.SetError(tb_Value2, "Requires a " & lblDisplay2.Text.Trim & ".")
                End If
            Case Else
                If clsOptionsManager.NonChargeableJobDescriptionExists(m_RefNo, tb_Value1.Text.Trim) Then
                    Valid = False
                    ep_CANDD.SetError(tb_Value1, lblDisplay1.Text.Trim & " must be unique.")
                ElseIf String.IsNullOrEmpty(tb_Value1.Text.Trim) Then
                    Valid = False
                    ep_CANDD.SetError(tb_Value1, "Requires a " & lblDisplay1.Text.Trim & ".")
                End If
                If clsOptionsManager.NonChargeableJobCodeExists(m_RefNo, tb_Value2.Text.Trim) Then
                    Valid = False
                    ep_CANDD.SetError(tb_Value2, lblDisplay2.Text.Trim & " must be unique.")
                ElseIf String.IsNullOrEmpty(tb_Value2.Text.Trim) Then
                    Valid = False
                    ep_CANDD.SetError(tb_Value2, "Requires a " & lblDisplay2.Text.Trim & ".")
                End If
        End Select

    End Function

    ''' <summary>
    ''' Sets the window icon from the project resources after the designer controls are built.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager
    End Sub
End Class
