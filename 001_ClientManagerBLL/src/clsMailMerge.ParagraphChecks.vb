' Decides which paragraphs of a Word mail-merge template belong to optional or repeating blocks of
' data, by reading merge field names and tracking start and end marker fields. Field names are
' read from simple fields, field code text or instruction strings with one shared MERGEFIELD
' pattern. addNewParagraphsForMultipleBlocksOfData walks every paragraph, reads each field's name
' and passes it to checkForAdditionOfParagraph, which uses RepeatOn and RepeatOff markers to
' collect paragraphs per block when that block has more than one entry.
' checkForRemovalofParagraphWithField uses Start and End markers the same way to collect
' paragraphs to remove when a block has no data. Both rely on class-level flags (bNoOffs, bNoAppts
' and the like, plus bSimpField and bFieldCd) that persist between calls, so paragraphs must be
' fed in document order.
Imports System.Text.RegularExpressions
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Wordprocessing

Partial Public Class clsMailMerge

    ''' <summary>
    ''' Reads the field's w:instr attribute and returns the name captured after MERGEFIELD, or an
    ''' empty string when the instruction is empty or the pattern does not match; unlike the string
    ''' and FieldCode overloads it has no MERGEFORMAT fallback.
    ''' </summary>
    Private Function GetFieldName(ByVal pField As SimpleField) As String
        Dim oTextAttrib As OpenXmlAttribute = pField.GetAttribute("instr", "http://schemas.openxmlformats.org/wordprocessingml/2006/main")
        Dim strMergeFld As String = String.Empty
        Dim sFieldInstruction As String = oTextAttrib.Value
        ' The pattern is anchored at the start and ignores case: optional spaces, MERGEFIELD, then
        ' a name of word characters and '#', followed by optional \* format, \b before-text and \f
        ' after-text switches. For " MERGEFIELD officerStart \* MERGEFORMAT " the name group is
        ' "officerStart". The name may be empty, so MERGEFIELD "Full Name" still matches and
        ' yields an empty string.
        Dim regex = New Regex("^[\s]*MERGEFIELD[\s]+(?<name>[#\w]*){1}[\s]*(\\\*[\s]+(?<Format>[\w]*){1})?[\s]*(\\b[\s]+[""]?(?<PreText>[^\\]*){1})?[\s]*(\\f[\s]+[""]?(?<PostText>[^\\]*){1})?", RegexOptions.CultureInvariant Or RegexOptions.Singleline Or RegexOptions.IgnoreCase Or RegexOptions.IgnorePatternWhitespace Or RegexOptions.ExplicitCapture Or RegexOptions.Compiled)
        If Not String.IsNullOrEmpty(sFieldInstruction) Then
            Dim matchResult = regex.Match(sFieldInstruction)
            If matchResult.Success Then
                strMergeFld = matchResult.Groups("name").ToString.Trim()
            End If
        End If
        Return strMergeFld
    End Function


    ''' <summary>
    ''' Applies the same pattern to an instruction that has already been extracted; a null or empty
    ''' instruction returns an empty string.
    ''' </summary>
    Private Function GetFieldName(ByVal instruction As String) As String
        Dim result = String.Empty
        Dim regex = New Regex("^[\s]*MERGEFIELD[\s]+(?<name>[#\w]*){1}[\s]*(\\\*[\s]+(?<Format>[\w]*){1})?[\s]*(\\b[\s]+[""]?(?<PreText>[^\\]*){1})?[\s]*(\\f[\s]+[""]?(?<PostText>[^\\]*){1})?", RegexOptions.CultureInvariant Or RegexOptions.Singleline Or RegexOptions.IgnoreCase Or RegexOptions.IgnorePatternWhitespace Or RegexOptions.ExplicitCapture Or RegexOptions.Compiled)

        If Not String.IsNullOrEmpty(instruction) Then
            Dim matchResult = regex.Match(instruction)

            ' Match the regular expression pattern against a text string.

            If matchResult.Success Then
                result = matchResult.Groups("name").ToString.Trim()
            Else
                ' Fallback when the pattern fails: the switch text is stripped and the rest is
                ' returned trimmed. Example: "officerStart \* MERGEFORMAT x" gives "officerStart
                ' x".
                If instruction.Contains("\* MERGEFORMAT ") Then
                    result = instruction.Replace("\* MERGEFORMAT ", "").Trim()
                End If
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Marks paragraphs for removal when a section has no data. A Start marker sets that section's
    ''' flag and an End marker clears it, and the marker paragraph itself goes to
    ''' lstParagraphsRemoved either way. Example: with OfficersPresent False, the "officerStart"
    ''' paragraph sets bNoOffs and is listed, paragraphs whose field has an ordinary name are then
    ''' listed through Case Else, and "officerEnd" clears bNoOffs and is listed too. Marker names
    ''' are matched exactly, so case matters.
    ''' </summary>
    Private Sub checkForRemovalofParagraphWithField(bMark As String, aPar As Paragraph, bField As Boolean, oDoc As MailMergeDocument)
        Try
            Select Case bMark
                Case "officerStart", "officerEnd"
                    If Not oDoc.OfficersPresent Then
                        If bMark = "officerEnd" Then
                            bNoOffs = False
                        Else
                            bNoOffs = True
                        End If

                        lstParagraphsRemoved.Add(aPar)
                    End If

                ' Same steps as the officers case, keyed on AppointedOfficers; each later case
                ' repeats them for its own flag and data check.
                Case "appointmentStart", "appointmentEnd"
                    If Not oDoc.AppointedOfficers Then
                        If bMark = "appointmentEnd" Then
                            bNoAppts = False
                        Else
                            bNoAppts = True
                        End If

                        lstParagraphsRemoved.Add(aPar)

                    End If
                Case "resignationStart", "resignationEnd"
                    If Not oDoc.ResignedOfficers Then
                        If bMark = "resignationEnd" Then
                            bNoResigs = False
                        Else
                            bNoResigs = True
                        End If

                        lstParagraphsRemoved.Add(aPar)

                    End If
                Case "dividendStart", "dividendEnd"
                    If Not oDoc.DividendsPaid Then
                        If bMark = "dividendEnd" Then
                            bNoDivs = False
                        Else
                            bNoDivs = True
                        End If

                        lstParagraphsRemoved.Add(aPar)

                    End If
                Case "shareStart", "shareEnd"
                    If Not oDoc.SharesAllocated Then
                        If bMark = "shareEnd" Then
                            bNoShars = False
                        Else
                            bNoShars = True
                        End If

                        lstParagraphsRemoved.Add(aPar)

                    End If
                Case "transferStart", "transferEnd"
                    If Not oDoc.SharesTransferred Then
                        If bMark = "transferEnd" Then
                            bNoTrans = False
                        Else
                            bNoTrans = True
                        End If
                        lstParagraphsRemoved.Add(aPar)

                    End If
                Case Else
                    ' A paragraph between markers is listed only while some section is open and
                    ' bSimpField and bFieldCd are both False; in
                    ' addNewParagraphsForMultipleBlocksOfData those flags become True once the
                    ' first field of a paragraph is handled, which keeps a paragraph with several
                    ' fields from being listed more than once.
                    If bNoAppts OrElse bNoResigs OrElse bNoDivs OrElse bNoShars OrElse bNoTrans OrElse bNoOffs Then

                        'This para has a field but not within
                        'Bookmarks.
                        If Not bSimpField Then
                            If Not bFieldCd Then
                                lstParagraphsRemoved.Add(aPar)
                                bField = True

                            End If
                        End If
                    End If
            End Select
        Catch ex As Exception
            ' Any exception is shown in a message box and not rethrown, so processing continues
            ' with the lists as they stood.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the element's text content and applies the same pattern and MERGEFORMAT fallback as
    ''' the string overload.
    ''' </summary>
    Private Function GetFieldName(pField As FieldCode) As String
        Dim result = String.Empty
        Dim fieldValue = pField.InnerText
        Dim regex = New Regex("^[\s]*MERGEFIELD[\s]+(?<name>[#\w]*){1}[\s]*(\\\*[\s]+(?<Format>[\w]*){1})?[\s]*(\\b[\s]+[""]?(?<PreText>[^\\]*){1})?[\s]*(\\f[\s]+[""]?(?<PostText>[^\\]*){1})?", RegexOptions.CultureInvariant Or RegexOptions.Singleline Or RegexOptions.IgnoreCase Or RegexOptions.IgnorePatternWhitespace Or RegexOptions.ExplicitCapture Or RegexOptions.Compiled)
        If Not String.IsNullOrEmpty(fieldValue) Then
            Dim matchResult = regex.Match(fieldValue)
            If matchResult.Success Then
                result = matchResult.Groups("name").ToString.Trim()
            Else
                ' The pattern fails when MERGEFIELD is not at the start; text holding the
                ' MERGEFORMAT switch is then returned without it, trimmed, and any other text
                ' gives an empty string.
                If fieldValue.Contains("\* MERGEFORMAT ") Then
                    result = fieldValue.Replace("\* MERGEFORMAT ", "").Trim()
                End If
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Collects the paragraphs that must be repeated when a block of data has more than one entry.
    ''' Every paragraph under the body, including those nested in tables, is visited in document
    ''' order, so RepeatOn and RepeatOff markers enclose the paragraphs between them.
    ''' </summary>
    Private Sub addNewParagraphsForMultipleBlocksOfData(oDoc As MailMergeDocument, docBody As Body)
        '******Section to add paragraphs in case there are multiple blocks of data*****************
        Dim strMergeFld As String = ""
        ' A simple field holds its whole instruction and is read on its own. A field code may be
        ' split over several FieldCode elements, so its text is joined until a "\* MERGEFORMAT "
        ' switch appears or the next run holds a field character, either of which shows the
        ' instruction is complete.
        Dim bTextFld As Boolean
        ' Holds either a simple field's instruction or the field code text joined so far.
        Dim sMailMrgFld As String
        For Each aPar As Paragraph In docBody.Descendants(Of Paragraph)()
            ' Reset for each paragraph; checkForAdditionOfParagraph reads them to tell whether the
            ' current field is the first one handled in this paragraph.
            bSimpField = False
            bFieldCd = False
            'Fields may also be of type simplefield
            For Each aSimpField As SimpleField In aPar.Descendants(Of SimpleField)()
                sMailMrgFld = aSimpField.Instruction.InnerText

                ' Simple fields with an empty instruction are skipped and leave the flags
                ' unchanged.
                If sMailMrgFld.Length > 0 Then
                    ' Ends any field code text being joined, so the field code loop below starts a
                    ' new instruction.
                    bTextFld = False
                    ' The instruction is preprocessed before its name is read; the marker
                    ' names matched below are compared case-sensitively.
                    sMailMrgFld = GlobalFunctions.PreProcessMergeField(sMailMrgFld)
                    strMergeFld = GetFieldName(sMailMrgFld)
                    checkForAdditionOfParagraph(strMergeFld, aPar, bSimpField, oDoc)
                    ' Set only after the call, so the first simple field in a paragraph reaches
                    ' checkForAdditionOfParagraph with bSimpField False and later ones see True.
                    bSimpField = True
                End If
            Next

            For Each aFld As FieldCode In aPar.Descendants(Of FieldCode)()
                ' bTextFld is not reset per paragraph, so field code text still incomplete at the
                ' end of one paragraph is joined with the field codes of the next.
                If Not bTextFld Then
                    ' InnerXml is read here and the joined text goes to the string overload of
                    ' GetFieldName, while the FieldCode overload reads InnerText.
                    sMailMrgFld = aFld.InnerXml
                    bTextFld = True
                Else
                    sMailMrgFld = sMailMrgFld + aFld.InnerXml
                End If

                If GlobalFunctions.IsFieldCodeComplete(sMailMrgFld, aFld) Then
                    bTextFld = False
                    sMailMrgFld = GlobalFunctions.PreProcessMergeField(sMailMrgFld)
                    strMergeFld = GetFieldName(sMailMrgFld)
                    ' bFieldCd is False only for the first completed field code in the paragraph;
                    ' bSimpField may already be True if the paragraph held a simple field.
                    checkForAdditionOfParagraph(strMergeFld, aPar, bFieldCd, oDoc)
                    bFieldCd = True
                End If
            Next

            ' Called once per paragraph after both loops with the last name read; strMergeFld is
            ' not cleared between paragraphs, so a paragraph without fields passes the name last
            ' seen in an earlier paragraph.
            addParagraphsAfterRepeatOffBookmark(strMergeFld, aPar, fParagraphType, oDoc)
        Next
        'end of section for paragraphs that need to be addded back in case there is more than one block of data reporting on the doc

    End Sub



    ''' <summary>
    ''' Collects paragraphs to be repeated for a block with more than one entry. A RepeatOn marker
    ''' sets the block's flag, RepeatOff clears it, and both marker paragraphs go into that block's
    ''' list. Example: with ListOfOfficers.Count = 3, the "officerRepeatOn" paragraph is added to
    ''' lstOfficerParasAdded, each later paragraph whose first field is not a marker is added too,
    ''' and "officerRepeatOff" is added and closes the block; with a count of 1 the markers are
    ''' ignored and nothing is collected.
    ''' </summary>
    Private Sub checkForAdditionOfParagraph(bMark As String, aPar As Paragraph, bField As Boolean, oDoc As MailMergeDocument)
        Select Case bMark
            Case "officerRepeatOn", "officerRepeatOff"

                If oDoc.OfficersPresent Then
                    If oDoc.ListOfOfficers.Count > 1 Then
                        If bMark = "officerRepeatOff" Then
                            bNoOffs = False
                            lstOfficerParasAdded.Add(aPar)
                        Else
                            bNoOffs = True
                            lstOfficerParasAdded.Add(aPar)
                        End If
                    End If
                End If

            Case "appointmentRepeatOn", "appointmentRepeatOff"
                If oDoc.AppointedOfficers Then
                    If oDoc.ListOfAppointedOfficers.Count > 1 Then
                        If bMark = "appointmentRepeatOff" Then
                            bNoAppts = False
                            lstApptParasAdded.Add(aPar)
                        Else
                            bNoAppts = True
                            lstApptParasAdded.Add(aPar)
                        End If

                    End If
                End If

            Case "resignationRepeatOn", "resignationRepeatOff"

                If oDoc.ResignedOfficers Then
                    If oDoc.ListOfResignedOfficers.Count > 1 Then

                        If bMark = "resignationRepeatOff" Then
                            bNoResigs = False
                            lstResignationsParasAdded.Add(aPar)
                        Else
                            bNoResigs = True
                            lstResignationsParasAdded.Add(aPar)
                        End If
                    End If
                End If

            Case "dividendRepeatOn", "dividendRepeatOff"
                If oDoc.DividendsPaid Then
                    If oDoc.ListOfDividendPaid.Count > 1 Then
                        If bMark = "dividendRepeatOff" Then
                            bNoDivs = False
                            lstDivsParasAdded.Add(aPar)
                        Else
                            bNoDivs = True
                            lstDivsParasAdded.Add(aPar)
                        End If
                    End If
                End If

            Case "shareRepeatOn", "shareRepeatOff"
                If oDoc.SharesAllocated Then
                    ' Shares and transfers are checked by the count of their dictionaries rather
                    ' than lists; the rule of more than one entry is the same.
                    If oDoc.DicOfAllottedShares.Count > 1 Then
                        If bMark = "shareRepeatOff" Then
                            bNoShars = False
                            lstShareAllotParasAdded.Add(aPar)
                        Else
                            bNoShars = True
                            lstShareAllotParasAdded.Add(aPar)
                        End If
                    End If
                End If
            Case "transferRepeatOn", "transferRepeatOff"
                If oDoc.SharesTransferred Then
                    If oDoc.DicOfTransferredShares.Count > 1 Then
                        If bMark = "transferRepeatOff" Then
                            bNoTrans = False
                            lstShareTransParasAdded.Add(aPar)
                        Else
                            bNoTrans = True
                            lstShareTransParasAdded.Add(aPar)
                        End If
                    End If
                End If
            ' Each open flag is tested separately, so while two blocks are open at once a
            ' paragraph is added to both lists. Only the first field handled in a paragraph can
            ' add it, because bSimpField or bFieldCd is True for the rest.
            Case Else
                If bNoOffs Then
                    If Not bSimpField Then
                        If Not bFieldCd Then
                            'This para has a field but not within
                            'Bookmarks. Populate these parabs.
                            lstOfficerParasAdded.Add(aPar)
                            bField = True
                        End If
                    End If
                End If

                If bNoAppts Then

                    If Not bSimpField Then
                        If Not bFieldCd Then
                            'This para has a field but not within
                            'Bookmarks. Populate these parabs.
                            lstApptParasAdded.Add(aPar)
                            bField = True
                        End If
                    End If
                End If

                If bNoResigs Then
                    If Not bSimpField Then
                        If Not bFieldCd Then
                            'This para has a field but not within
                            'Bookmarks. Populate these parabs.
                            lstResignationsParasAdded.Add(aPar)
                            bField = True
                        End If
                    End If
                End If
                If bNoDivs Then
                    If Not bSimpField Then
                        If Not bFieldCd Then
                            'This para has a field but not within
                            'Bookmarks. Populate these parabs.
                            lstDivsParasAdded.Add(aPar)
                            bField = True
                        End If
                    End If
                End If
                If bNoShars Then
                    If Not bSimpField Then
                        If Not bFieldCd Then
                            'This para has a field but not within
                            'Bookmarks. Populate these parabs.
                            lstShareAllotParasAdded.Add(aPar)
                            bField = True
                        End If
                    End If
                End If
                If bNoTrans Then
                    If Not bSimpField Then
                        If Not bFieldCd Then
                            'This para has a field but not within
                            'Bookmarks. Populate these parabs.
                            lstShareTransParasAdded.Add(aPar)
                            bField = True

                        End If
                    End If
                End If
        End Select
    End Sub


End Class
