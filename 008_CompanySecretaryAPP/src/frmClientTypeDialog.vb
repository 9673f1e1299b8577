''' <summary>
''' Modal picker for a client's legal type: the load handler fills the cbo_ClientTypes drop-down
''' with two-column rows, and each selection change copies the combo's Text into DisplayType and its
''' Value into ProperType for the caller to read after the dialog closes. Both properties stay
''' Nothing until a selection has fired ValueChanged at least once. The messageIcon setter draws a
''' matching system icon into PictureBox1, so it needs the designer controls created by the
''' constructor first. CreateParams removes the window's close button, so the form's own controls
''' must end it.
''' </summary>
Public Class frmClientTypeDialog
    Private _Choice As String
    Private _DisplayChoice As String
    Private _ICON As MessageBoxIcon

    ''' <summary>
    ''' Declared without As, so it returns Object.
    ''' </summary>
    Public ReadOnly Property ProperType
        Get
            Return _Choice
        End Get
    End Property
    Public ReadOnly Property DisplayType
        Get
            Return _DisplayChoice
        End Get
    End Property
    Public Property messageIcon() As System.Windows.Forms.MessageBoxIcon
        Get
            Return _ICON
        End Get
        Set(ByVal value As System.Windows.Forms.MessageBoxIcon)
            _ICON = value

            ' Warning shares Exclamation's value and Hand/Stop share Error's, so Case Else is
            ' reached mainly by None, which still shows the warning icon.
            Select Case _ICON
                Case MessageBoxIcon.Exclamation
                    PictureBox1.Image = System.Drawing.SystemIcons.Exclamation.ToBitmap()
                Case MessageBoxIcon.Information
                    PictureBox1.Image = System.Drawing.SystemIcons.Asterisk.ToBitmap()
                Case MessageBoxIcon.Error
                    PictureBox1.Image = System.Drawing.SystemIcons.Error.ToBitmap()
                Case MessageBoxIcon.Question
                    PictureBox1.Image = System.Drawing.SystemIcons.Question.ToBitmap()
                Case Else
                    PictureBox1.Image = System.Drawing.SystemIcons.Warning.ToBitmap()
            End Select
        End Set
    End Property

    Private Const CP_NOCLOSE_BUTTON As Integer = &H200
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim myCp As CreateParams = MyBase.CreateParams
            ' Or keeps existing class styles while adding the no-close flag.
            myCp.ClassStyle = myCp.ClassStyle Or CP_NOCLOSE_BUTTON
            Return myCp
        End Get
    End Property

    ''' <summary>
    ''' Both fields are overwritten on each change, so only the last selection counts.
    ''' </summary>
    Private Sub cbo_ClientTypes_ValueChanged(sender As Object, e As EventArgs) Handles cbo_ClientTypes.ValueChanged
        _DisplayChoice = cbo_ClientTypes.Text
        _Choice = cbo_ClientTypes.Value
    End Sub

    Private Sub frmClientTypeDialog_Load(sender As Object, e As EventArgs) Handles Me.Load
        With Me.cbo_ClientTypes.DropDownList
            .ClearItems()

            ' Rows 59 and 61 share the same second column, so two different picks can produce the
            ' same value.
            .AddItem(New Object() {"Individual", "Individual"})
            .AddItem(New Object() {"Sole Trader", "Sole Trader"})
            .AddItem(New Object() {"Private Company Limited by Shares", "Company Limited by Shares"})
            .AddItem(New Object() {"Private Company Limited by Guarantee (no share cap)", "Company Limited by Guarantee"})
            .AddItem(New Object() {"Private Company Limited by Shares (Exempt)", "Company Limited by Shares"})
            .AddItem(New Object() {"Private Company Limited by Guarantee (Exempt)", "Company Limited by Guarantee"})
            .AddItem(New Object() {"Private Unlimited Company with Share Capital", "Unlimited Company with Share Capital"})
            .AddItem(New Object() {"Private Unlimited Company without Share Capital", "Unlimited Company without Share Capital"})
            .AddItem(New Object() {"Charity Incorporated", "Charity Incorporated"})
            .AddItem(New Object() {"Charity Unincorporated", "Charity Unincorporated"})
            .AddItem(New Object() {"Charitable Trust", "Charitable Trust"})
            .AddItem(New Object() {"LLP", "LLP"})
            .AddItem(New Object() {"Trust", "Trust"})
            .AddItem(New Object() {"Partnership", "Partnership"})
            .AddItem(New Object() {"Other", "Other"})

        End With
    End Sub

    ''' <summary>
    ''' The icon is assigned only after InitializeComponent has built the form.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager

    End Sub
End Class
