Imports System.IO
Imports System.Text

''' <summary>
''' An INI file read and written as text: [Section] headers and Key=Value lines. Section and key
''' names are matched without regard to case.
''' </summary>
Public Class INIFile

    Private m_Path As String = String.Empty

    Sub New(pPath As String)
        m_Path = pPath
    End Sub

    ''' <summary>
    ''' A missing file, section or key gives pDefault.
    ''' </summary>
    Public Function GetString(pSection As String, pKey As String, pDefault As String) As String
        Dim inSection As Boolean = False
        If Not File.Exists(m_Path) Then Return pDefault
        For Each sLine As String In File.ReadAllLines(m_Path, Encoding.Default)
            Dim sTrim As String = sLine.Trim
            If sTrim.StartsWith("[") AndAlso sTrim.EndsWith("]") Then
                inSection = String.Equals(sTrim.Substring(1, sTrim.Length - 2).Trim, pSection, StringComparison.OrdinalIgnoreCase)
            ElseIf inSection AndAlso sTrim.Contains("=") Then
                Dim iPos As Integer = sTrim.IndexOf("=")
                If String.Equals(sTrim.Substring(0, iPos).Trim, pKey, StringComparison.OrdinalIgnoreCase) Then
                    Return sTrim.Substring(iPos + 1).Trim
                End If
            End If
        Next
        Return pDefault
    End Function

    ''' <summary>
    ''' Replaces the key's value, adds the key at the end of its section, or adds the section at
    ''' the end of the file; the file is created when missing.
    ''' </summary>
    Public Sub WriteString(pSection As String, pKey As String, pValue As String)
        Dim lines As New List(Of String)
        Dim inSection As Boolean = False
        Dim iSectionEnd As Integer = -1
        If File.Exists(m_Path) Then lines.AddRange(File.ReadAllLines(m_Path, Encoding.Default))

        For i As Integer = 0 To lines.Count - 1
            Dim sTrim As String = lines(i).Trim
            If sTrim.StartsWith("[") AndAlso sTrim.EndsWith("]") Then
                inSection = String.Equals(sTrim.Substring(1, sTrim.Length - 2).Trim, pSection, StringComparison.OrdinalIgnoreCase)
                If inSection Then iSectionEnd = i + 1
            ElseIf inSection Then
                If sTrim.Contains("=") AndAlso String.Equals(sTrim.Substring(0, sTrim.IndexOf("=")).Trim, pKey, StringComparison.OrdinalIgnoreCase) Then
                    lines(i) = pKey & "=" & pValue
                    File.WriteAllLines(m_Path, lines, Encoding.Default)
                    Return
                End If
                If sTrim <> "" Then iSectionEnd = i + 1
            End If
        Next

        If iSectionEnd = -1 Then
            lines.Add("[" & pSection & "]")
            lines.Add(pKey & "=" & pValue)
        Else
            lines.Insert(iSectionEnd, pKey & "=" & pValue)
        End If
        File.WriteAllLines(m_Path, lines, Encoding.Default)
    End Sub

End Class
