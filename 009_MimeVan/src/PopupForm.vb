''' <summary>
''' Shows the summary of the last status check. Close keeps the checker in the tray, Exit ends it
''' (OtherMethods.ShowDialog reads the Abort result) and History opens the history window.
''' </summary>
Public Class PopupForm
    ''' <summary>
    ''' The text UpdateHistory returned; an error message follows a ¬ separator.
    ''' </summary>
    Public Shared Property sMessage As String

    Private Sub PopupForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sParts() As String = Split(If(sMessage, ""), "¬", 2)
        lblMessage.Text = sParts(0)
        If sParts.Length > 1 Then
            lblError.Text = sParts(1)
        Else
            lblError.Text = ""
        End If
        ' Bottom right of the working area, above the tray.
        Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Right - Me.Width, Screen.PrimaryScreen.WorkingArea.Bottom - Me.Height)
    End Sub

    Private Sub btnHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHistory.Click
        ShowHistory()
    End Sub
End Class
