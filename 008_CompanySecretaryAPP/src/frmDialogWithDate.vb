''' <summary>
''' Asks a question together with a date. The date can't be earlier than the minimum date given.
''' Yes (or OK) returns the chosen date in TheDate; No and Remind (Ignore) are shown when asked for;
''' Cancel returns Cancel.
''' </summary>
Public Class frmDialogWithDate

    Private _MinDate As Date

    ''' <summary>
    ''' The date chosen; read it after the dialog returns Yes or OK.
    ''' </summary>
    Public Property TheDate() As Date
        Get
            Return dtp_Date.Value.Date
        End Get
        Set(ByVal value As Date)
            If value < dtp_Date.MinDate Then value = dtp_Date.MinDate
            dtp_Date.Value = value
        End Set
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager

    End Sub

    ''' <param name="pDate">date shown at first</param>
    ''' <param name="pMinDate">earliest date allowed</param>
    ''' <param name="pQuestion">the question</param>
    ''' <param name="pInformation">the text beside the date</param>
    ''' <param name="pTitle">the title of the dialog</param>
    ''' <param name="pIcon">the icon beside the question</param>
    ''' <param name="pShowNo">shows the No button (otherwise Yes is OK)</param>
    ''' <param name="pShowRemind">shows the Remind button, returning Ignore</param>
    Public Sub New(ByVal pDate As Date, ByVal pMinDate As Date, ByVal pQuestion As String, ByVal pInformation As String,
                   ByVal pTitle As String, ByVal pIcon As MessageBoxIcon, ByVal pShowNo As Boolean, ByVal pShowRemind As Boolean)
        Me.New()
        _MinDate = pMinDate.Date
        Me.Text = pTitle
        lbl_Question.Text = pQuestion
        lbl_Information.Text = pInformation
        TheDate = If(pDate = Nothing, Date.Today, pDate)
        btnNo.Visible = pShowNo
        btnRemind.Visible = pShowRemind
        If Not pShowNo Then btnOK.Text = "&OK"
        PictureBox1.Image = IconImage(pIcon)
    End Sub

    ''' <summary>
    ''' The picture a message box shows for the icon; None and unknown values show the warning.
    ''' </summary>
    Friend Shared Function IconImage(ByVal pIcon As MessageBoxIcon) As System.Drawing.Image
        Select Case pIcon
            Case MessageBoxIcon.Exclamation
                Return System.Drawing.SystemIcons.Exclamation.ToBitmap()
            Case MessageBoxIcon.Information
                Return System.Drawing.SystemIcons.Asterisk.ToBitmap()
            Case MessageBoxIcon.Error
                Return System.Drawing.SystemIcons.Error.ToBitmap()
            Case MessageBoxIcon.Question
                Return System.Drawing.SystemIcons.Question.ToBitmap()
            Case Else
                Return System.Drawing.SystemIcons.Warning.ToBitmap()
        End Select
    End Function

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If _MinDate <> Nothing AndAlso TheDate < _MinDate Then
            MessageBox.Show("The date can't be before " & _MinDate.ToShortDateString & ".", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Me.DialogResult = If(btnNo.Visible, DialogResult.Yes, DialogResult.OK)
        Me.Close()
    End Sub

End Class
