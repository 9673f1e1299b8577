Public Class FrmWebBrowser
    Public Property scode As String
    Public Property sNavigate As String
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        wBrowser.Navigate(sNavigate)
    End Sub

    Private Sub Form1_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Extractcodefrompage()
    End Sub
    Function Extractcodefrompage() As Object
        Dim stitle As String = ""
        stitle = wBrowser.DocumentTitle

        If InStr(stitle, "Success code") Then
            scode = Replace(stitle, "Success code=", "")
            Dim i As Integer = InStr(scode, "&state") - 1
            scode = scode.Substring(0, i)

        Else
            scode = ""
        End If

    End Function

    Private Sub wBrowser_Navigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles wBrowser.Navigated

    End Sub
End Class
