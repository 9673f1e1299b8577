' Runs WebClientProgressForm against a LocalHttpServer that the http_proxy variable makes the
' proxy for its download. Reflection sets the two fields the command line would set, and a timer
' closes the message boxes the form shows. The first test checks where the file lands, its size,
' the URL asked for, the progress bar and the button text. The second serves an error first and
' then checks that the button downloads again.
Imports System.IO
Imports System.Reflection
Imports WebClientProgress

Public Class DownloadTests

    ''' <summary>
    ''' The program's command line "1|Setup" as Populatefromcmdargs reads it: the test host's own command line
    ''' can't carry it, so the two fields it sets are given the same values.
    ''' </summary>
    Private Shared Sub GiveCommandLine(form As WebClientProgressForm, version As Integer, name As String)
        ' The fields are private, so they are set by name; a renamed field makes GetField return
        ' Nothing and SetValue throw.
        Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic
        GetType(WebClientProgressForm).GetField("dVersion", flags).SetValue(form, version)
        GetType(WebClientProgressForm).GetField("sfilename", flags).SetValue(form, name)
    End Sub

    ''' <summary>A started timer that closes each message box the form shows, as a user would.</summary>
    Private Shared Function MessageBoxCloser() As Timer
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    ' The open forms are copied with ToList first, because closing
                                    ' a form while going through Application.OpenForms would
                                    ' change that collection mid-loop.
                                    For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If open.GetType().Name.Contains("MessageBox") Then open.Close()
                                    Next
                                End Sub
        closer.Start()
        Return closer
    End Function

    <Fact>
    Public Sub DownloadsTheUpdateIntoDataPathUpdateWithItsProgressShown()
        Dim root = Path.Combine(Path.GetTempPath(), "t011-" & Guid.NewGuid().ToString("N"))
        Dim dataPath = Path.Combine(root, "data")
        Directory.CreateDirectory(dataPath)
        Directory.CreateDirectory(Path.Combine(root, "temp"))
        ' New Byte(299999) holds 300000 bytes, all zero except the first, and the saved file's
        ' length is compared with this.
        Dim payload = New Byte(299999) {}
        payload(0) = AscW("M"c)
        ' The server answers every request with the whole payload, whatever its target.
        Using server As New LocalHttpServer(Function(target) New LocalHttpServer.Reply With {.Body = payload})
            Environment.SetEnvironmentVariable("http_proxy", server.BaseUrl)
            Environment.SetEnvironmentVariable("TEMP", Path.Combine(root, "temp"))
            SaveSetting("CM+", "controls", "Datapath", dataPath)
            ' The form tells "Download Complete" in a message box; close each box as a user would.
            Dim closer As Timer = MessageBoxCloser()
            Dim form As New WebClientProgressForm()
            GiveCommandLine(form, 1, "Setup")
            form.Show()
            ' Name "Setup" plus version 1 gives the file name Setup1.exe, in the Update folder
            ' under the DataPath saved above.
            Dim target = Path.Combine(dataPath, "Update", "Setup1.exe")
            Assert.True(LocalHttpServer.WaitFor(Function() File.Exists(target), 30), "no file in DataPath\Update")
            closer.Stop()
            Assert.Equal(payload.Length, New FileInfo(target).Length)
            ' The URL asked for has no version in it (Setup.exe), and it arrives whole because the
            ' server is reached as a proxy.
            Assert.Contains("http://updates.example/registrations/Docs/Setup.exe", server.Requests)
            Dim bar = CType(form.Controls.Find("downloadProgressBar", True)(0), ProgressBar)
            Assert.Equal(100, bar.Value)
            Assert.Equal("Run Update", form.Controls.Find("downloadButton", True)(0).Text)
            form.Close()
        End Using
    End Sub

    ' A download that fails leaves the button labelled Download: a click downloads again.
    <Fact>
    Public Sub AFailedDownloadIsTriedAgainByTheDownloadButton()
        Dim root = Path.Combine(Path.GetTempPath(), "t011-" & Guid.NewGuid().ToString("N"))
        Dim dataPath = Path.Combine(root, "data")
        Directory.CreateDirectory(dataPath)
        Directory.CreateDirectory(Path.Combine(root, "temp"))
        Dim payload = New Byte(999) {}
        Dim served As Integer = 0
        ' served counts requests: the first gets status 500 and every later one gets 200.
        Using server As New LocalHttpServer(Function(target)
                                                served += 1
                                                Return New LocalHttpServer.Reply With {.Status = If(served = 1, 500, 200), .Body = payload}
                                            End Function)
            Environment.SetEnvironmentVariable("http_proxy", server.BaseUrl)
            ' Mono keeps the proxy of the first request of the run: this one reads http_proxy at each request.
            Net.WebRequest.DefaultWebProxy = New ProxyOfTheEnvironment()
            Environment.SetEnvironmentVariable("TEMP", Path.Combine(root, "temp"))
            SaveSetting("CM+", "controls", "Datapath", dataPath)
            Dim closer As Timer = MessageBoxCloser()
            Dim form As New WebClientProgressForm()
            GiveCommandLine(form, 2, "Setup")
            form.Show()
            Dim button = CType(form.Controls.Find("downloadButton", True)(0), Button)
            ' The wait ends only once the failed first request has been served and the button
            ' reads Download again.
            Assert.True(LocalHttpServer.WaitFor(Function() served = 1 AndAlso button.Text = "Download", 30), "the first download did not end")
            button.PerformClick()
            ' Version 2 gives Setup2.exe, so this file can only come from the second request, made
            ' by the click.
            Dim target = Path.Combine(dataPath, "Update", "Setup2.exe")
            Assert.True(LocalHttpServer.WaitFor(Function() File.Exists(target), 30), "no second download")
            closer.Stop()
            form.Close()
        End Using
    End Sub

    ''' <summary>
    ''' GetProxy reads http_proxy again on every request, and IsBypassed returns False, so every
    ''' host goes through that proxy; if the variable is unset, New Uri throws.
    ''' </summary>
    Private Class ProxyOfTheEnvironment
        Implements Net.IWebProxy
        Public Property Credentials As Net.ICredentials Implements Net.IWebProxy.Credentials
        Public Function GetProxy(destination As Uri) As Uri Implements Net.IWebProxy.GetProxy
            Return New Uri(Environment.GetEnvironmentVariable("http_proxy"))
        End Function
        Public Function IsBypassed(host As Uri) As Boolean Implements Net.IWebProxy.IsBypassed
            Return False
        End Function
    End Class
End Class
