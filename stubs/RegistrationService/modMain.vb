' Stand-in for the registration and update web service (SOAP 1.1, .../wsregister/submitregistration.asmx), a server
' of the maker that can't be had here. The main program reaches it through its own client
' (CheckForUpdate.Service1SoapClient), sent here by http_proxy: this program is that proxy, on 127.0.0.1.
'   RegistrationService.exe <port> [product=build ...]
' It answers the calls the program makes: GetBuildNumbers with the latest build it is given of each product
' ("cm+^cosec|2001^7"), and GetRegistrationDetails always with a refusal (InvalidLogOnDetails): it registers
' nothing. Any other request gets 502, as a proxy that can't reach the host.

Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module modMain

    Private Const SoapNamespace As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private ReadOnly Builds As New Dictionary(Of String, Long)(StringComparer.OrdinalIgnoreCase)

    Public Sub Main(ByVal args() As String)
        For Each given As String In args.Skip(1)
            Dim parts() As String = given.Split("="c)
            Dim build As Long = CLng(parts(1))
            If Not Builds.ContainsKey(parts(0)) OrElse Builds(parts(0)) < build Then Builds(parts(0)) = build
        Next
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("Registration service stand-in on http://127.0.0.1:" & args(0))
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim worker As New Thread(Sub() Serve(client)) With {.IsBackground = True}
            worker.Start()
        Loop
    End Sub

    Private Sub Serve(ByVal client As TcpClient)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Dim requestLine As String = ReadLine(stream)
            Dim headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim line As String = ReadLine(stream)
            Do While line <> ""
                Dim colon As Integer = line.IndexOf(":"c)
                If colon > 0 Then headers(line.Substring(0, colon).Trim()) = line.Substring(colon + 1).Trim()
                line = ReadLine(stream)
            Loop
            If headers.ContainsKey("Expect") Then Send(stream, "HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
            Dim body(If(headers.ContainsKey("Content-Length"), CInt(headers("Content-Length")), 0) - 1) As Byte
            Dim read As Integer = 0
            Do While read < body.Length
                Dim n As Integer = stream.Read(body, read, body.Length - read)
                If n = 0 Then Exit Do
                read += n
            Loop
            Dim reply As String = Nothing
            If requestLine.StartsWith("POST ") AndAlso requestLine.ToLowerInvariant().Contains("/wsregister/submitregistration.asmx") Then
                reply = Answer(Encoding.UTF8.GetString(body))
            End If
            If reply Is Nothing Then
                Send(stream, "HTTP/1.1 502 Bad Gateway" & vbCrLf & "Content-Length: 0" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
            Else
                Dim bytes() As Byte = Encoding.UTF8.GetBytes(reply)
                Send(stream, "HTTP/1.1 200 OK" & vbCrLf & "Content-Type: text/xml; charset=utf-8" & vbCrLf & "Content-Length: " & bytes.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(bytes, 0, bytes.Length)
            End If
        End Using
    End Sub

    ''' <summary>The SOAP answer to the operation in the request's body, or Nothing for a call the program doesn't make.</summary>
    Private Function Answer(ByVal request As String) As String
        Dim operation As XElement = XDocument.Parse(request).Descendants(XName.Get("Body", SoapNamespace)).Elements().First()
        Dim result As String
        Select Case operation.Name.LocalName
            Case "GetBuildNumbers"
                result = String.Join("^", Builds.Keys) & "|" & String.Join("^", Builds.Values)
            Case "GetRegistrationDetails"
                result = "InvalidLogOnDetails"
            Case Else
                Return Nothing
        End Select
        Dim response As XName = XName.Get(operation.Name.LocalName & "Response", operation.Name.NamespaceName)
        Dim envelope As New XElement(XName.Get("Envelope", SoapNamespace), New XElement(XName.Get("Body", SoapNamespace),
            New XElement(response, New XElement(XName.Get(operation.Name.LocalName & "Result", operation.Name.NamespaceName), result))))
        Return "<?xml version=""1.0"" encoding=""utf-8""?>" & envelope.ToString(SaveOptions.DisableFormatting)
    End Function

    Private Function ReadLine(ByVal stream As Stream) As String
        Dim line As New StringBuilder
        Do
            Dim b As Integer = stream.ReadByte()
            If b < 0 OrElse b = 10 Then Exit Do
            If b <> 13 Then line.Append(ChrW(b))
        Loop
        Return line.ToString()
    End Function

    Private Sub Send(ByVal stream As Stream, ByVal text As String)
        Dim bytes() As Byte = Encoding.ASCII.GetBytes(text)
        stream.Write(bytes, 0, bytes.Length)
    End Sub

End Module
