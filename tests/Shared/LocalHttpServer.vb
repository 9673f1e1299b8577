' A one-connection-at-a-time HTTP server on the loopback address for tests. A background thread
' accepts each client in turn, reads the request line, skips the headers, and records the target.
' It then asks the responder for a Reply and writes it back with Connection: close. Requests is
' shared between that thread and the test, so it is written under a lock. Dispose stops the
' listener, and the resulting exception ends Serve quietly.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' Test helper: a small HTTP server on 127.0.0.1 that answers each request through the given responder and keeps
''' the request lines it was sent (a proxy request carries the whole URL, so the test sees what the code asked for).
''' </summary>
Public Class LocalHttpServer
    Implements IDisposable

    Public Class Reply
        Public Status As Integer = 200
        Public ContentType As String = "application/octet-stream"
        ''' <summary>
        ''' Body has no default; Serve reads its Length, so every responder sets it, using an empty
        ''' array for no body.
        ''' </summary>
        Public Body As Byte()
        Public Location As String
    End Class

    Private ReadOnly m_listener As TcpListener
    Private ReadOnly m_responder As Func(Of String, Reply)
    Private ReadOnly m_thread As Thread
    Public ReadOnly Requests As New List(Of String)

    Public Sub New(responder As Func(Of String, Reply))
        m_responder = responder
        ' Port 0 lets the system choose a free port, which Port reads back after Start.
        m_listener = New TcpListener(IPAddress.Loopback, 0)
        m_listener.Start()
        ' A background thread does not keep the test process alive after the tests end.
        m_thread = New Thread(AddressOf Serve) With {.IsBackground = True}
        m_thread.Start()
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return CType(m_listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Public ReadOnly Property BaseUrl As String
        Get
            Return "http://127.0.0.1:" & Port
        End Get
    End Property

    Private Sub Serve()
        Try
            Do
                Using client = m_listener.AcceptTcpClient()
                    Dim stream = client.GetStream()
                    Dim reader As New StreamReader(stream, Encoding.ASCII)
                    Dim requestLine = reader.ReadLine()
                    ' Headers are read up to the blank line and thrown away; any request body is
                    ' never read.
                    Do While Not String.IsNullOrEmpty(reader.ReadLine())
                    Loop
                    ' The second token of the request line is the target: a path, a full URL when
                    ' the client sends the request through a proxy, or host:port for a CONNECT.
                    Dim target = requestLine.Split(" "c)(1)
                    SyncLock Requests
                        Requests.Add(target)
                    End SyncLock
                    Dim answer = m_responder(target)
                    Dim head As New StringBuilder()
                    ' The reason phrase is a fixed "X"; clients act on the status code.
                    head.Append("HTTP/1.1 " & answer.Status & " X" & vbCrLf)
                    head.Append("Content-Type: " & answer.ContentType & vbCrLf)
                    head.Append("Content-Length: " & answer.Body.Length & vbCrLf)
                    If answer.Location IsNot Nothing Then head.Append("Location: " & answer.Location & vbCrLf)
                    ' Connection: close together with Content-Length tells the client where the
                    ' reply ends, and the socket closes when the Using ends.
                    head.Append("Connection: close" & vbCrLf & vbCrLf)
                    Dim bytes = Encoding.ASCII.GetBytes(head.ToString())
                    stream.Write(bytes, 0, bytes.Length)
                    stream.Write(answer.Body, 0, answer.Body.Length)
                    stream.Flush()
                End Using
            Loop
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    ''' <summary>Pumps the message loop until the condition holds or the time runs out.</summary>
    Public Shared Function WaitFor(condition As Func(Of Boolean), seconds As Integer) As Boolean
        ' The condition is checked first, so one that already holds returns True at once;
        ' otherwise the loop polls every 20 ms, pumping Windows Forms messages so work on this
        ' thread can go on, and returns False once the time is up.
        Dim until = DateTime.Now.AddSeconds(seconds)
        Do Until condition()
            If DateTime.Now > until Then Return False
            System.Windows.Forms.Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return True
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stopping the listener makes the blocked AcceptTcpClient throw, and Serve catches that to
        ' end its thread.
        m_listener.Stop()
    End Sub
End Class
