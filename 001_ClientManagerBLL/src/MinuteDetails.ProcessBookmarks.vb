' Turns a Word template into a filled copy for a meeting's minutes. The public entry points first
' gather contact addresses and then call setBookmarks. processBookmarks then names and copies the
' template, and runs the paragraph, bookmark and tag passes on the copy in a fixed order, saving
' after each stage. The GetFieldName overloads pull a merge field's name from a SimpleField, a
' FieldCode or raw instruction text.
Imports ClientManager_DAL
Imports ClientManager_DAL.ds_ClientManager
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text.RegularExpressions
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing
Partial Public Class MinuteDetails


#Region "Methods For Extracting Company Bookmarks"
    Public Sub setBookmarksFromContactTable(ByVal tbl As ds_ClientManager.ContactDataTable)

        ' Addresses come from the given table, and setBookmarks runs after them;
        ' SetBookmarksForAClient keeps the same order using the overload without a table.
        GetContactStoreAddresses(tbl)

        setBookmarks()

    End Sub
    '
    Public Sub SetBookmarksForAClient()

        GetContactStoreAddresses()

        setBookmarks()

    End Sub
#End Region

#Region "Process Book Marks into Document"

    Private Function GetCurrecyfromChar(ByVal sCurrency As String) As Char

        ' Any code other than USD or EUR, including an empty string, gets the same character as
        ' GBP.
        Select Case sCurrency
            Case "GBP"
                GetCurrecyfromChar = Chr(163)
            Case "USD"
                GetCurrecyfromChar = "$"c
            Case "EUR"
                GetCurrecyfromChar = Chr(128)
            Case Else
                GetCurrecyfromChar = Chr(163)
        End Select

    End Function

    Public Function processBookmarks(ByVal ftemplate As String, Optional oPDFSec As clsDocumentSecure = Nothing) As String
        Dim body As Body
        Dim wordDoc As WordprocessingDocument
        Dim sCompany As String
        Dim sDocName As String


        ' With no subject, the document name comes from the template file name; otherwise it comes
        ' from the subject.
        If fMeeting.Subject = "" Then
            'if meeting is nothing then use the file name
            Dim i As Integer
            Dim fname As String

            ' A path may part its folders with "/" (Mono's) as well as "\".
            i = InStrRev(Replace(ftemplate, "/", "\"), "\")
            fname = Mid(ftemplate, i + 1, Len(ftemplate))

            ' The name needs a dot, and only the text before the first dot is kept, so
            ' "Minutes.v1.docx" gives "Minutes".
            sDocName = Left(fname, InStr(1, fname, ".") - 1)

        Else

            ' Every character the file system rejects in a file name, plus backslash, becomes "_",
            ' so "Board: Q1/2" gives "Board_ Q1_2" on Windows.
            sDocName = Regex.Replace(fMeeting.Subject, "[" & New String(Path.GetInvalidFileNameChars()) & "\\]", "_")

        End If

        Try

            ' Keeps only word characters and - _ . ( ) *. If the timeout is caught, sCompany stays
            ' Nothing and joins the path below as an empty string.
            sCompany = Regex.Replace(fMeeting.CompanyDetails.ClientName, "[^\w\-_.()*]", "")

        Catch ex As System.TimeoutException
            MsgBox(ex.Message)

        End Try

        ' The short date and time follow the current culture, so their "/" and ":" separators are
        ' swapped for "_" to keep the name valid.
        Dim sDatetime As String = Replace(Now.ToShortDateString, "/", "_") & "_" & Replace(Now.ToShortTimeString, ":", "_")

        ' A clsDocumentSecure supplies both folder and file name; otherwise the name is
        ' company_document_datetime.docx in the minutes folder.
        If Not oPDFSec Is Nothing Then
            fLocation = Utility.SetFilePath(oPDFSec.FileLocation, oPDFSec.FileName)
        Else
            fLocation = Utility.SetFilePath(System_InfoBLL.MinutesDocumentsPath, sCompany & "_" & sDocName & "_" & sDatetime & ".docx")
        End If

        Dim ict As Integer
        Dim sBaseLocation As String = fLocation

        'NB - the date/time is within the file name so this shuoldnt matter!!! - if it is okay then edit..
        Do While File.Exists(fLocation)
            ' file might exist if user is changing minutes - work out how to rename file 
            ict += 1
            ' Each suffix is built from sBaseLocation so they don't stack: "A.docx" becomes
            ' "A(1).docx", then "A(2).docx".
            fLocation = Path.Combine(Path.GetDirectoryName(sBaseLocation), Path.GetFileNameWithoutExtension(sBaseLocation) & "(" & ict & ")" & Path.GetExtension(sBaseLocation))
        Loop

        ' File.Copy does not overwrite, and the loop above ensures the target is new.
        File.Copy(ftemplate, fLocation)

        Try
            ' Opened for editing. On failure the message is shown and the exception rethrown, so
            ' nothing below runs.
            wordDoc = WordprocessingDocument.Open(fLocation, True)
            Dim doc As Document = wordDoc.MainDocumentPart.Document
            body = wordDoc.MainDocumentPart.Document.Body
        Catch ex As Exception
            MsgBox(ex.ToString())
            Throw
        End Try

        removeUnNeededParagraphs(body)
        wordDoc.MainDocumentPart.Document.Save()

        ' Listed paragraphs are detached only here, after the pass over body has finished.
        For Each paragraph In lstParagraphsRemoved
            paragraph.Remove()
        Next
        wordDoc.MainDocumentPart.Document.Save()
        addNewParagraphsForMultipleBlocksOfData(body)
        wordDoc.MainDocumentPart.Document.Save()
        'replace all text with bookmark values
        replaceBookmarkFieldsWithValues(body)
        removeStartEndAndRepeatTags(body)
        wordDoc.MainDocumentPart.Document.Save()

        'Close the handle explicitly.
        wordDoc.Close()

        ' Returns the path actually written, which may carry a "(n)" suffix.
        Return fLocation

    End Function

    Private Function GetFieldName(ByVal pField As SimpleField) As String
        Dim attribute As OpenXmlAttribute = pField.GetAttribute("instr", "http://schemas.openxmlformats.org/wordprocessingml/2006/main")
        Dim fieldName As String = String.Empty
        Dim instruction As String = attribute.Value

        ' Captures the word after MERGEFIELD, so " MERGEFIELD ClientName \* MERGEFORMAT " gives
        ' "ClientName"; no match leaves an empty string.
        Dim objMatchValue As Regex = New Regex("^[\s]*MERGEFIELD[\s]+(?<name>[#\w]*){1}[\s]*(\\\*[\s]+(?<Format>[\w]*){1})?[\s]*(\\b[\s]+[""]?(?<PreText>[^\\]*){1})?[\s]*(\\f[\s]+[""]?(?<PostText>[^\\]*){1})?", RegexOptions.IgnoreCase Or RegexOptions.ExplicitCapture Or RegexOptions.Compiled Or RegexOptions.Singleline Or RegexOptions.IgnorePatternWhitespace Or RegexOptions.CultureInvariant)

        If Not String.IsNullOrEmpty(instruction) Then
            Dim match As Match = objMatchValue.Match(instruction)
            If match.Success Then
                fieldName = match.Groups("name").ToString().Trim()

            End If

        End If

        Return fieldName

    End Function
    Private Function GetFieldName(ByVal pField As Wordprocessing.FieldCode) As String
        Dim fieldName As String = String.Empty
        Dim instruction As String = pField.InnerText

        Dim objMatchValue As Regex = New Regex("^[\s]*MERGEFIELD[\s]+(?<name>[#\w]*){1}[\s]*(\\\*[\s]+(?<Format>[\w]*){1})?[\s]*(\\b[\s]+[""]?(?<PreText>[^\\]*){1})?[\s]*(\\f[\s]+[""]?(?<PostText>[^\\]*){1})?", RegexOptions.IgnoreCase Or RegexOptions.ExplicitCapture Or RegexOptions.Compiled Or RegexOptions.Singleline Or RegexOptions.IgnorePatternWhitespace Or RegexOptions.CultureInvariant)

        If Not String.IsNullOrEmpty(instruction) Then
            Dim match As Match = objMatchValue.Match(instruction)
            If match.Success Then
                fieldName = match.Groups("name").ToString().Trim()
            ElseIf instruction.Contains("\* MERGEFORMAT ") Then
                fieldName = instruction.Replace("\* MERGEFORMAT ", "")
            End If

        End If

        Return fieldName

    End Function
    ''' <summary>
    ''' Same rules as the FieldCode overload, applied to instruction text the caller has already
    ''' extracted.
    ''' </summary>
    Private Function GetFieldName(ByVal instruction As String) As String
        Dim fieldName As String = String.Empty

        Dim objMatchValue As Regex = New Regex("^[\s]*MERGEFIELD[\s]+(?<name>[#\w]*){1}[\s]*(\\\*[\s]+(?<Format>[\w]*){1})?[\s]*(\\b[\s]+[""]?(?<PreText>[^\\]*){1})?[\s]*(\\f[\s]+[""]?(?<PostText>[^\\]*){1})?", RegexOptions.IgnoreCase Or RegexOptions.ExplicitCapture Or RegexOptions.Compiled Or RegexOptions.Singleline Or RegexOptions.IgnorePatternWhitespace Or RegexOptions.CultureInvariant)

        If Not String.IsNullOrEmpty(instruction) Then
            Dim match As Match = objMatchValue.Match(instruction)
            If match.Success Then
                fieldName = match.Groups("name").ToString().Trim()
            ElseIf instruction.Contains("\* MERGEFORMAT ") Then
                fieldName = instruction.Replace("\* MERGEFORMAT ", "")
            End If

        End If

        Return fieldName

    End Function

#End Region

End Class
