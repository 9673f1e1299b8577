' Tests Downloader against a LocalHttpServer whose handler maps each request path to a canned
' reply. Each test first points the CM+\Paths\JSON setting at a fresh temp folder. Tests that
' build addresses from a company number or search text point CM+\Controls\CHApiUrl at the server
' and delete that setting in Finally, so later tests don't reach a stale address. Results are
' checked by the type of object returned and by the request paths the server recorded.
Imports System.IO
Imports System.Text
Imports CH_DownloadConverter

Public Class DownloaderTests

    ''' <summary>
    ''' Builds a UTF-8 JSON reply whose status defaults to 200, so the error tests pass 404 or 401.
    ''' </summary>
    Private Shared Function Json(text As String, Optional status As Integer = 200) As LocalHttpServer.Reply
        Return New LocalHttpServer.Reply With {.Status = status, .ContentType = "application/json", .Body = Encoding.UTF8.GetBytes(text)}
    End Function

    Private Shared Function NewJsonFolder() As String
        ' A new GUID per call gives each test its own folder, so no test sees another's saved
        ' files.
        Dim folder = Path.Combine(Path.GetTempPath(), "t007-" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(folder)
        SaveSetting("CM+", "Paths", "JSON", folder)
        Return folder
    End Function

    <Fact>
    Public Sub FetchesAFiledDocumentThroughItsMetaData()
        Dim folder = NewJsonFolder()
        Dim pdf = Encoding.ASCII.GetBytes("%PDF-1.4 filed document")
        ' The server is declared first so the handler can read server.BaseUrl; the metadata's
        ' document link then points back at this same server.
        Dim server As LocalHttpServer = Nothing
        server = New LocalHttpServer(Function(target)
                                         ' Paths ending in /content get the PDF bytes, and every
                                         ' other path gets the metadata JSON.
                                         If target.EndsWith("/content") Then Return New LocalHttpServer.Reply With {.ContentType = "application/pdf", .Body = pdf}
                                         Return Json("{""created_at"":""2016-04-05T10:20:30.000Z"",""links"":{""self"":""x"",""document"":""" & server.BaseUrl & "/document/abc/content""}}")
                                     End Function)
        Using server
            Dim target = Path.Combine(folder, "filed.pdf")
            Dim saved = New Downloader("key").FetchDocumentFromCHAsync(server.BaseUrl & "/document/abc", target)
            ' The saved name takes the created_at time as a suffix: "filed.pdf" with 10:20:30
            ' becomes "filed_102030.pdf".
            Assert.Equal(Path.Combine(folder, "filed_102030.pdf"), saved)
            ' The file can still be written after the call returns, so the test polls until it
            ' holds every byte of the PDF.
            Assert.True(LocalHttpServer.WaitFor(Function() File.Exists(saved) AndAlso New FileInfo(saved).Length = pdf.Length, 20))
            ' The metadata path is requested once, then the content path twice, in exactly this
            ' order.
            Assert.Equal(New String() {"/document/abc", "/document/abc/content", "/document/abc/content"}, server.Requests.ToArray())
            ' The metadata reply is kept as a readable copy in the JSON folder.
            Assert.NotEmpty(Directory.GetFiles(folder, "*.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub AnErrorReplyBecomesCHError()
        NewJsonFolder()
        Using server As New LocalHttpServer(Function(target) Json("{""errors"":[{""error"":""not-found""}]}", 404))
            ' Here the full address is passed in, so no CHApiUrl setting is needed.
            Dim answer = New Downloader("key").GetObjectFromCH(Downloader.DownloadType.DocumentMetaData, server.BaseUrl & "/document/none")
            Assert.IsType(Of CHError)(answer)
        End Using
    End Sub
    ' A refused page of the filing history (a wrong key) is an error, not an empty history.
    <Fact>
    Public Sub ARefusedFilingHistoryPageBecomesCHError()
        NewJsonFolder()
        Using server As New LocalHttpServer(Function(target) Json("{""error"":""Invalid Authorization"",""type"":""ch:service""}", 401))
            SaveSetting("CM+", "Controls", "CHApiUrl", server.BaseUrl)
            Try
                ' The 401 reply must come back as CHError even when paging starts at index 25.
                Assert.IsType(Of CHError)(New Downloader("key").GetObjectFromCompaniesHouseWithStartingIndex(Downloader.DownloadType.FilingHistory, "01234567", 25))
            Finally
                DeleteSetting("CM+", "Controls", "CHApiUrl")
            End Try
        End Using
    End Sub
    ' The PSCs of a company come from the API at the address CM+\Controls\CHApiUrl names.
    <Fact>
    Public Sub PersonsWithSignificantControlComeFromTheApi()
        NewJsonFolder()
        Using server As New LocalHttpServer(Function(target) Json("{""items"":[],""total_results"":0}"))
            SaveSetting("CM+", "Controls", "CHApiUrl", server.BaseUrl)
            Try
                Dim answer = New Downloader("key").GetObjectFromCH(Downloader.DownloadType.ListPSC, "01234567")
                Assert.IsType(Of PSC.ListOfPSC)(answer)
                ' The company number becomes a path segment under /company, with nothing else
                ' requested.
                Assert.Equal({"/company/01234567/persons-with-significant-control"}, server.Requests.ToArray())
            Finally
                DeleteSetting("CM+", "Controls", "CHApiUrl")
            End Try
        End Using
    End Sub
    ' An officer search and a disqualified officer search answer with their results, not as errors.
    <Fact>
    Public Sub OfficerSearchesBecomeTheirResults()
        NewJsonFolder()
        Using server As New LocalHttpServer(Function(target) Json("{""items"":[{""title"":""SMITH, John""}],""total_results"":1}"))
            SaveSetting("CM+", "Controls", "CHApiUrl", server.BaseUrl)
            Try
                Assert.IsType(Of SearchOfficer)(New Downloader("key").GetObjectFromCH(Downloader.DownloadType.SearchOfficer, "Smith"))
                ' Both search kinds share one handler reply, so each is checked only by the type
                ' it returns.
                Assert.IsType(Of SearchDisqOfficer)(New Downloader("key").GetObjectFromCH(Downloader.DownloadType.SearchDisqOfficer, "Smith"))
            Finally
                DeleteSetting("CM+", "Controls", "CHApiUrl")
            End Try
        End Using
    End Sub
End Class
