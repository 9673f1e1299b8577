' Hosts the embedded browser for the sign-in step: the caller sets sNavigate and shows the form
' modally, and Load opens that address. When a navigation reaches a URL containing realmId, the
' page is hidden and state, code and realmId are copied from its query into the public properties
' before the form closes, so the caller reads them after ShowDialog returns.
Imports System.Web

Public Class FrmWebBrowser
    Public Property scode As String
    Public Property sRealm As String
    Public Property sState As String
    Public Property sNavigate As String

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        WBrowser.Navigate(sNavigate)
    End Sub
    Public Function Extractcodefrompage()
        ' ParseQueryString decodes the query; a key that is absent yields Nothing.
        Dim dm As Collections.Specialized.NameValueCollection = HttpUtility.ParseQueryString(WBrowser.Url.Query)
        sState = dm.Get("state")
        scode = dm.Get("code")
        sRealm = dm.Get("realmId")
        Close()
    End Function

    Private Sub wBrowser_Navigated(sender As Object, e As WebBrowserNavigatedEventArgs) Handles WBrowser.Navigated
        If InStr(WBrowser.Url.ToString(), "realmId") <> 0 Then
            WBrowser.Visible = False
            Extractcodefrompage()
        End If
        ' An access_denied redirect ends the whole process through End, so ShowDialog never
        ' returns to the caller.
        If InStr(WBrowser.Url.ToString(), "access_denied") <> 0 Then
            End
        End If
    End Sub

    Private Sub test(sender As Object, e As WebBrowserDocumentCompletedEventArgs)
        sender.document.InvokeScript("execScript",
                                                  New Object() {"document.body.style.overflow ='hidden'"})

    End Sub

    Private Sub WBrowser_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles WBrowser.Navigating
        If Not IsNothing(WBrowser.Url) Then
            If WBrowser.Url.ToString.Contains("redirect_uri=https:%2F%2Fwww.vendor.example%2Fintegration#/Authorize/") Then
                WBrowser.Visible = False
            End If

        End If

    End Sub
End Class
