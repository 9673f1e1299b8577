' Joins several .docx files into one new file. Callers fill the shared DocumentPaths list and set
' StitchedDocumentPath, then call Stitch. Stitch copies the first document to a time-stamped name
' in that folder and embeds each later document as an altChunk, preceded by a page break. All
' state is Shared, so one list serves the whole process until Reset.
Imports DocumentFormat.OpenXml.Packaging

Public Class clsDocumentStitcher

#Region "Proprerty related vars"
    Private Shared m_DocumentPaths As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)
    Private Shared m_StichedPath As String = String.Empty
#End Region


#Region "Properties"
    Public Shared ReadOnly Property DocumentPaths As System.Collections.Generic.List(Of String)
        Get
            Return m_DocumentPaths
        End Get
    End Property

    Public Shared Property StitchedDocumentPath As String
        Get
            Return m_StichedPath
        End Get
        Set(value As String)
            m_StichedPath = value
        End Set
    End Property
#End Region

#Region "Shared methods"
    ''' <summary>
    ''' The list is replaced rather than cleared, so a reference taken earlier from DocumentPaths
    ''' keeps the old entries and no longer feeds Stitch.
    ''' </summary>
    Public Shared Sub Reset()
        m_DocumentPaths = Nothing

        m_DocumentPaths = New System.Collections.Generic.List(Of String)
        m_StichedPath = String.Empty
    End Sub

    Public Shared Function Stitch() As String
        Dim output As String = String.Empty

        Dim file_name As String
        Dim timeKey As String

        ' Slashes and colons become underscores so the text can be used in a file name. The parts
        ' follow the current culture's date and time patterns, so any other separators pass
        ' through unchanged.
        timeKey = CStr(Replace(Now.ToShortDateString, "/", "_")) & "_" + CStr(Replace(Now.ToLongTimeString, ":", "_")) + Now.Millisecond.ToString
        file_name = "Outputfile_" + timeKey + ".docx"

        Dim outputPath As String = System.IO.Path.Combine(m_StichedPath, file_name)

        ' With an empty list nothing is created, and Stitch returns an empty string.
        For i As Integer = 0 To (m_DocumentPaths.Count - 1)
            If i = 0 Then
                ' File.Copy without overwrite throws if a file with this name already exists.
                System.IO.File.Copy(m_DocumentPaths(i), outputPath)
            Else
                Using wordDocument As WordprocessingDocument = WordprocessingDocument.Open(outputPath, True)
                    ' Using i in the id makes each embedded part's relationship id distinct within
                    ' the document.
                    Dim altChunkId As String = "AltChunkId" & i.ToString()
                    Dim mainPart As DocumentFormat.OpenXml.Packaging.MainDocumentPart = wordDocument.MainDocumentPart
                    Dim chunk As AlternativeFormatImportPart = mainPart.AddAlternativeFormatImportPart(AlternativeFormatImportPartType.WordprocessingML, altChunkId)

                    Using fileStream As System.IO.FileStream = System.IO.File.Open(m_DocumentPaths(i), System.IO.FileMode.Open)
                        chunk.FeedData(fileStream)
                    End Using

                    Dim altChunk As New DocumentFormat.OpenXml.Wordprocessing.AltChunk()
                    altChunk.Id = altChunkId


                    Dim br As New DocumentFormat.OpenXml.Wordprocessing.Break
                    br.Type = New DocumentFormat.OpenXml.EnumValue(Of DocumentFormat.OpenXml.Wordprocessing.BreakValues)(DocumentFormat.OpenXml.Wordprocessing.BreakValues.Page)

                    Dim p As New DocumentFormat.OpenXml.Wordprocessing.Paragraph(New DocumentFormat.OpenXml.Wordprocessing.Run(br))

                    ' On the first append, the break follows the copied document's last paragraph;
                    ' later breaks follow the previous altChunk, so each break sits between two
                    ' documents.
                    If i = 1 Then
                        mainPart.Document.Body.InsertAfter(Of DocumentFormat.OpenXml.Wordprocessing.Paragraph)(p, mainPart.Document.Body.Elements(Of DocumentFormat.OpenXml.Wordprocessing.Paragraph).Last) 'Add a page break
                    Else
                        mainPart.Document.Body.InsertAfter(Of DocumentFormat.OpenXml.Wordprocessing.Paragraph)(p, mainPart.Document.Body.Elements(Of DocumentFormat.OpenXml.Wordprocessing.AltChunk).Last) 'Add a page break
                    End If
                    ' The last paragraph is now the break paragraph just inserted, so the chunk
                    ' lands directly after its page break.
                    mainPart.Document.Body.InsertAfter(Of DocumentFormat.OpenXml.Wordprocessing.AltChunk)(altChunk, mainPart.Document.Body.Elements(Of DocumentFormat.OpenXml.Wordprocessing.Paragraph).Last)
                    mainPart.Document.Save()

                    wordDocument.Close()
                End Using
            End If
        Next

        ' An empty string means no output file was produced.
        If System.IO.File.Exists(outputPath) Then
            output = outputPath
        End If

        Return output
    End Function
#End Region

End Class
