' Wraps the kernel32 INI profile functions as shared helpers that read or write one key, or a
' whole section, of a file given by path. Each helper makes its own native call and no state is
' shared between calls. The readers copy a character buffer into a String, and the writers return
' the API result widened to Long, where zero means failure. Any exception is rethrown after the
' local result is cleared.
Imports System.Runtime.InteropServices


Public Class clsINI

    ''' <summary>
    ''' Auto lets the marshaller choose the ANSI or Unicode entry point, so strings and Char buffers
    ''' pass in the platform's native width.
    ''' </summary>
    Private Declare Auto Function WritePrivateProfileSection Lib "kernel32" Alias "WritePrivateProfileSection" _
        (ByVal lpAppName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Private Declare Auto Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileString" _
        (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Private Declare Auto Function GetPrivateProfileSection Lib "kernel32" Alias "GetPrivateProfileSection" _
        (ByVal lpAppName As String, <Out()> ByVal lpReturnedString As Char(), ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Auto Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileString" _
        (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ' Singular 
    Public Shared Function Write(ByVal filename As String, ByVal Section As String, ByVal Key As String, ByVal Value As String) As Long
        Dim result As Integer
        Try
            result = WritePrivateProfileString(Section, Key, Value, filename)
        Catch ex As Exception
            result = 0
            Throw
        End Try
        Return result
    End Function

    Public Shared Function Read(ByVal filename As String, ByVal Section As String, ByVal Key As String) As String
        Dim sb As New System.Text.StringBuilder(128)
        Try
            ' Values longer than 127 characters are cut to fit the 128-character buffer. A zero
            ' return, for a missing key or an empty value, yields an empty string.
            If GetPrivateProfileString(Section, Key, "", sb, sb.Capacity, filename) = 0 Then
                sb.Clear()
            End If
        Catch ex As Exception
            sb.Clear()
            Throw
        End Try
        Return sb.ToString()
    End Function

    ' for Sections
    Public Shared Function WriteSection(ByVal filename As String, ByVal Section As String, ByVal Value As String) As Long
        Dim result As Integer
        Try
            ' Section data is key=value entries separated by nulls and ended by two nulls, and
            ' this null plus the one the marshaller adds forms that ending. The section's existing
            ' keys are replaced.
            If Not Value.EndsWith(vbNullChar) Then
                Value = Value & vbNullChar
            End If
            result = WritePrivateProfileSection(Section, Value, filename)
        Catch ex As Exception
            result = 0
            Throw
        End Try
        Return result
    End Function

    Public Shared Function ReadSection(ByVal filename As String, ByVal Section As String) As String
        Dim sb As New System.Text.StringBuilder(128)
        Try
            Dim buf(sb.Capacity - 1) As Char
            Dim n As Integer = GetPrivateProfileSection(Section, buf, buf.Length, filename)
            ' The API returns the buffer length minus two when the data did not fit, so the buffer
            ' doubles and the read repeats: a return of 126 from 128 retries with 256, then 512,
            ' and so on.
            Do While n = buf.Length - 2
                buf = New Char(buf.Length * 2 - 1) {}
                n = GetPrivateProfileSection(Section, buf, buf.Length, filename)
            Loop
            sb.Clear()
            sb.Append(buf, 0, n)
        Catch ex As Exception
            sb.Clear()
            Throw
        End Try
        Return sb.ToString()
    End Function

End Class
