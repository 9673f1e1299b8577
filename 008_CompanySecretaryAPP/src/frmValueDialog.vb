Imports ClientManager_BLL

''' <summary>
''' Asks for one value (a name or description). OK checks the value against the list it belongs
''' to (ValidationType); ReturnValue then holds it. Cancel leaves ReturnValue empty.
''' </summary>
Public Class frmValueDialog

    Private m_ReturnValue As String = String.Empty

    Public Property RefNo As Long = 0
    Public Property ValidationType As eValidationType = eValidationType.Lookups

    ''' <summary>
    ''' The lookup type checked for duplicates when ValidationType is Lookups.
    ''' </summary>
    Public Property LookupType As String = String.Empty

    ''' <summary>
    ''' The folder a new file goes to when ValidationType is File.
    ''' </summary>
    Public Property Path As String = String.Empty

    Public Property LabelDisplay() As String
        Get
            Return lbl_Display.Text
        End Get
        Set(ByVal value As String)
            lbl_Display.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Set before showing to edit an existing value; read after closing.
    ''' </summary>
    Public Property ReturnValue() As String
        Get
            Return m_ReturnValue
        End Get
        Set(ByVal value As String)
            m_ReturnValue = value
            tb_Value.Text = value
        End Set
    End Property

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Dim sValue As String = tb_Value.Text.Trim
        Dim sError As String = String.Empty

        If sValue.Length = 0 Then
            sError = "Please enter a value."
        Else
            Select Case ValidationType
                Case eValidationType.Lookups
                    If clsOptionsManager.LookupExists(RefNo, sValue, LookupType) Then sError = "'" & sValue & "' already exists."
                Case eValidationType.DistributionGroups
                    If clsOptionsManager.DistributionGroupExists(RefNo, sValue) Then sError = "'" & sValue & "' already exists."
                Case eValidationType.SecurityGroups
                    If clsOptionsManager.GroupExists(RefNo, sValue) Then sError = "'" & sValue & "' already exists."
                Case eValidationType.TimeSheetDescription
                    If clsOptionsManager.TimesheetUserDescriptionExists(RefNo, sValue) Then sError = "'" & sValue & "' already exists."
                Case eValidationType.File
                    If Not FilenameIsValid(sValue) Then
                        sError = "'" & sValue & "' is not a valid file name."
                    ElseIf IO.File.Exists(IO.Path.Combine(Path, IO.Path.GetFileNameWithoutExtension(sValue) & ".docx")) Then
                        sError = "'" & sValue & "' already exists."
                    End If
            End Select
        End If

        If sError.Length > 0 Then
            MessageBox.Show(sError, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            tb_Value.Focus()
            Return
        End If

        m_ReturnValue = sValue
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        m_ReturnValue = String.Empty
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmValueDialog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing with the window's own close box is a cancel.
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then m_ReturnValue = String.Empty
    End Sub

End Class
