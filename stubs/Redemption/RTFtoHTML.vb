' Stand-in for the RTF to HTML helper shipped as source beside Redemption (kept by the business
' layer under ClientManager_BLL.Redemption): turns the RTF memo of a communication into the HTML
' body of its mail. Text, paragraphs, line breaks, tabs, bold, italic and underline are carried
' over; font, colour and style tables and other destinations are left out.
Imports System.Text

Namespace ClientManager_BLL.Redemption

    Public Class RTFtoHTML

        Public Property rtf As String = String.Empty

        Public ReadOnly Property html As String
            Get
                Return ToHtml(rtf)
            End Get
        End Property

        Private Shared Function ToHtml(ByVal sRtf As String) As String
            Dim sb As New StringBuilder("<html><body><p>")
            ' One entry per open group: whether its text is skipped, and which styles it opened.
            Dim stkSkip As New Stack(Of Boolean)
            Dim stkStyles As New Stack(Of List(Of String))
            Dim bSkip As Boolean = False
            Dim lstStyles As New List(Of String)
            Dim i As Integer = 0
            If sRtf Is Nothing Then sRtf = String.Empty

            While i < sRtf.Length
                Dim c As Char = sRtf(i)
                Select Case c
                    Case "{"c
                        stkSkip.Push(bSkip)
                        stkStyles.Push(lstStyles)
                        lstStyles = New List(Of String)
                        i += 1
                    Case "}"c
                        For n As Integer = lstStyles.Count - 1 To 0 Step -1
                            If Not bSkip Then sb.Append("</" & lstStyles(n) & ">")
                        Next
                        If stkSkip.Count > 0 Then
                            bSkip = stkSkip.Pop()
                            lstStyles = stkStyles.Pop()
                        End If
                        i += 1
                    Case "\"c
                        i += 1
                        If i >= sRtf.Length Then Exit While
                        Dim cNext As Char = sRtf(i)
                        If cNext = "\"c OrElse cNext = "{"c OrElse cNext = "}"c Then
                            If Not bSkip Then sb.Append(Encode(cNext))
                            i += 1
                        ElseIf cNext = "'"c AndAlso i + 2 < sRtf.Length Then
                            If Not bSkip Then sb.Append(Encode(Encoding.GetEncoding(1252).GetString({Convert.ToByte(sRtf.Substring(i + 1, 2), 16)})(0)))
                            i += 3
                        ElseIf cNext = "*"c Then
                            bSkip = True
                            i += 1
                        ElseIf Char.IsLetter(cNext) Then
                            Dim iStart As Integer = i
                            While i < sRtf.Length AndAlso Char.IsLetter(sRtf(i))
                                i += 1
                            End While
                            Dim sWord As String = sRtf.Substring(iStart, i - iStart)
                            Dim iParamStart As Integer = i
                            If i < sRtf.Length AndAlso sRtf(i) = "-"c Then i += 1
                            While i < sRtf.Length AndAlso Char.IsDigit(sRtf(i))
                                i += 1
                            End While
                            Dim sParam As String = sRtf.Substring(iParamStart, i - iParamStart)
                            If i < sRtf.Length AndAlso sRtf(i) = " "c Then i += 1
                            ControlWord(sWord, sParam, sb, bSkip, lstStyles)
                        Else
                            i += 1
                        End If
                    Case vbCr(0), vbLf(0)
                        i += 1
                    Case Else
                        If Not bSkip Then sb.Append(Encode(c))
                        i += 1
                End Select
            End While
            sb.Append("</p></body></html>")
            Return sb.ToString
        End Function

        Private Shared Sub ControlWord(ByVal sWord As String, ByVal sParam As String, ByVal sb As StringBuilder,
                                       ByRef bSkip As Boolean, ByVal lstStyles As List(Of String))
            Select Case sWord
                Case "fonttbl", "colortbl", "stylesheet", "info", "pict", "header", "footer", "listtable", "listoverridetable", "generator"
                    bSkip = True
                Case "par"
                    If Not bSkip Then sb.Append("</p><p>")
                Case "line"
                    If Not bSkip Then sb.Append("<br>")
                Case "tab"
                    If Not bSkip Then sb.Append("&#9;")
                Case "u"
                    If Not bSkip AndAlso sParam <> "" Then sb.Append(Encode(ChrW(CInt(sParam) And &HFFFF)))
                Case "b", "i", "ul"
                    Dim sTag As String = If(sWord = "ul", "u", sWord)
                    If sParam = "0" Then
                        If lstStyles.Remove(sTag) AndAlso Not bSkip Then sb.Append("</" & sTag & ">")
                    ElseIf Not lstStyles.Contains(sTag) Then
                        lstStyles.Add(sTag)
                        If Not bSkip Then sb.Append("<" & sTag & ">")
                    End If
                Case "ulnone"
                    If lstStyles.Remove("u") AndAlso Not bSkip Then sb.Append("</u>")
            End Select
        End Sub

        Private Shared Function Encode(ByVal c As Char) As String
            Select Case c
                Case "<"c : Return "&lt;"
                Case ">"c : Return "&gt;"
                Case "&"c : Return "&amp;"
                Case """"c : Return "&quot;"
                Case Else : Return c.ToString
            End Select
        End Function

    End Class

End Namespace
