' Part of the gateway stand-in (see Gateway.vb): one HTTP/1.1 request read from a connection on 127.0.0.1 and its
' answer. A request sent through the stand-in as a proxy names its whole URL; its host is kept apart.

Imports System.Collections.Specialized
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

Public Class HttpRequest

    Private ReadOnly m_Stream As NetworkStream

    Public ReadOnly Property Method As String
    Public ReadOnly Property Path As String
    Public ReadOnly Property Query As New NameValueCollection
    Public ReadOnly Property Headers As New NameValueCollection(StringComparer.OrdinalIgnoreCase)
    Public ReadOnly Property Body As Byte() = {}
    ''' <summary>The host a proxied request is for; Nothing for a request to the stand-in itself.</summary>
    Public ReadOnly Property ProxiedHost As String

    Public Sub New(ByVal stream As NetworkStream)
        m_Stream = stream
        Dim parts() As String = ReadLine().Split(" "c)
        _Method = parts(0)
        Dim target As String = parts(1)
        Do
            Dim line As String = ReadLine()
            If line = "" Then Exit Do
            Dim colon As Integer = line.IndexOf(":"c)
            Headers(line.Substring(0, colon).Trim()) = line.Substring(colon + 1).Trim()
        Loop
        If Method = "CONNECT" Then
            _ProxiedHost = target
            target = "/"
        ElseIf target.StartsWith("http://") Then
            Dim url As New Uri(target)
            If Not target.StartsWith(BaseUrl & "/") Then _ProxiedHost = url.Host
            target = url.PathAndQuery
        End If
        Dim mark As Integer = target.IndexOf("?"c)
        _Path = If(mark < 0, target, target.Substring(0, mark))
        If mark >= 0 Then
            For Each pair As String In target.Substring(mark + 1).Split("&"c)
                Dim kv() As String = pair.Split({"="c}, 2)
                Query(Uri.UnescapeDataString(kv(0))) = If(kv.Length > 1, Uri.UnescapeDataString(kv(1)), "")
            Next
        End If
        If String.Equals(Headers("Expect"), "100-continue", StringComparison.OrdinalIgnoreCase) Then Write("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
        If Headers("Content-Length") IsNot Nothing Then
            _Body = New Byte(CInt(Headers("Content-Length")) - 1) {}
            Dim read As Integer = 0
            Do While read < _Body.Length
                Dim n As Integer = stream.Read(_Body, read, _Body.Length - read)
                If n = 0 Then Exit Do
                read += n
            Loop
        End If
    End Sub

    ''' <summary>A header line, read byte by byte so that the body stays in the stream.</summary>
    Private Function ReadLine() As String
        Dim line As New StringBuilder
        Do
            Dim b As Integer = m_Stream.ReadByte()
            If b < 0 OrElse b = 10 Then Exit Do
            If b <> 13 Then line.Append(ChrW(b))
        Loop
        Return line.ToString()
    End Function

    Private Sub Write(ByVal text As String)
        Dim bytes() As Byte = Encoding.ASCII.GetBytes(text)
        m_Stream.Write(bytes, 0, bytes.Length)
    End Sub

    Public Sub Send(ByVal status As Integer, ByVal contentType As String, ByVal content() As Byte)
        Write("HTTP/1.1 " & status & " " & If(status < 400, "OK", "Error") & vbCrLf & "Content-Type: " & contentType & vbCrLf &
              "Content-Length: " & content.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        m_Stream.Write(content, 0, content.Length)
        m_Stream.Flush()
    End Sub

End Class
