' Stand-in for the document portal's file web service, the SOAP service (.../fileservices.svc) that
' 003 QuasaZa's DFFileServiceClient calls, which can't be had here. A small server on 127.0.0.1 over
' TLS for the one partner log-in it is given: it answers the calls the program makes (site status,
' log-in token, client list, client search, create client, add client users, upload request, the
' upload itself by PUT to the address it hands out, upload complete, file information) from what it
' keeps in its data folder (Portal.vb). A wrong user name or password gets the service's fault.
'
' Usage: mono OpenspacePortal.exe <data folder> <port, 0 for any> <partner username> <partner password>
' It serves with the certificate portal.pfx in the data folder (start.sh beside it makes one for
' localhost and trusts it) and writes the service's address as its first line.
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Threading

Module modPortal

    Private m_Certificate As X509Certificate2
    Private m_Portal As Portal

    Sub Main(ByVal args As String())
        m_Certificate = New X509Certificate2(Path.Combine(args(0), "portal.pfx"), "")
        m_Portal = New Portal(args(0), args(2), args(3))
        Dim lListener As New TcpListener(IPAddress.Loopback, CInt(args(1)))
        lListener.Start()
        Console.WriteLine("https://localhost:{0}/fileservices.svc", CType(lListener.LocalEndpoint, IPEndPoint).Port)
        Console.Out.Flush()
        Do
            Dim lClient As TcpClient = lListener.AcceptTcpClient()
            ThreadPool.QueueUserWorkItem(Sub(state) Serve(lClient))
        Loop
    End Sub

    ''' <summary>One HTTP request a connection: a SOAP call (POST) or an upload (PUT).</summary>
    Private Sub Serve(ByVal pClient As TcpClient)
        Try
            Using lStream As New SslStream(pClient.GetStream())
                lStream.AuthenticateAsServer(m_Certificate)
                Dim lLines As String() = ReadHead(lStream)
                Dim lRequest As String() = lLines(0).Split(" "c)
                Dim lHeaders As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                For Each lLine As String In lLines.Skip(1)
                    lHeaders(lLine.Substring(0, lLine.IndexOf(":"c))) = lLine.Substring(lLine.IndexOf(":"c) + 1).Trim()
                Next
                If lHeaders.ContainsKey("Expect") Then Send(lStream, "HTTP/1.1 100 Continue" & vbCrLf & vbCrLf, {})
                Dim lBody(If(lHeaders.ContainsKey("Content-Length"), CInt(lHeaders("Content-Length")), 0) - 1) As Byte
                Dim lRead As Integer = 0
                Do While lRead < lBody.Length
                    lRead += lStream.Read(lBody, lRead, lBody.Length - lRead)
                Loop

                Dim lStatus As Integer
                Dim lAnswer As Byte() = {}
                If lRequest(0) = "PUT" Then
                    lStatus = If(m_Portal.Upload(lRequest(1), lBody), 200, 404)
                Else
                    Dim lReply As XDocument = Nothing
                    lStatus = m_Portal.Answer(lHeaders("SOAPAction").Trim(""""c), XDocument.Load(New MemoryStream(lBody)), "https://" & lHeaders("Host"), lReply)
                    lAnswer = Encoding.UTF8.GetBytes(lReply.ToString(SaveOptions.DisableFormatting))
                End If
                Send(lStream, String.Format("HTTP/1.1 {0} {1}{2}Content-Type: text/xml; charset=utf-8{2}Content-Length: {3}{2}Connection: close{2}{2}",
                                           lStatus, If(lStatus = 200, "OK", "Error"), vbCrLf, lAnswer.Length), lAnswer)
            End Using
        Catch ex As Exception
            Console.Error.WriteLine(ex.ToString())
        Finally
            pClient.Close()
        End Try
    End Sub

    ''' <summary>The request line and header lines, up to the empty line.</summary>
    Private Function ReadHead(ByVal pStream As Stream) As String()
        Dim lHead As New List(Of Byte)
        Do Until lHead.Count >= 4 AndAlso lHead(lHead.Count - 1) = 10 AndAlso lHead(lHead.Count - 3) = 10
            Dim lByte As Integer = pStream.ReadByte()
            If lByte < 0 Then Throw New EndOfStreamException()
            lHead.Add(CByte(lByte))
        Loop
        Return Encoding.ASCII.GetString(lHead.ToArray()).Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    Private Sub Send(ByVal pStream As Stream, ByVal pHead As String, ByVal pBody As Byte())
        Dim lHead As Byte() = Encoding.ASCII.GetBytes(pHead)
        pStream.Write(lHead, 0, lHead.Length)
        pStream.Write(pBody, 0, pBody.Length)
        pStream.Flush()
    End Sub

End Module
