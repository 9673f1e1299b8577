' Fills merge fields in a Word body from a MailMergeDocument and expands repeating sections so
' that one block of template paragraphs appears once per record. replaceBookmarkFieldsWithValues
' walks every paragraph and rebuilds field codes that Word may split over several elements. It
' also reads simple fields, hands each known bookmark's value to processRuns, and tracks RepeatOn,
' RepeatOff and End markers to list the field names inside a repeat region.
' addParagraphsAfterRepeatOffBookmark copies a section's collected paragraphs after the paragraph
' holding its RepeatOff marker. Both rely on class-level state: the per-section paragraph lists,
' fParagraphType, which marks a section as already expanded, and the two share flags, all reset
' together at an End marker.
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing

Partial Public Class clsMailMerge

    ''' <summary>
    ''' Every section follows one pattern: when bMark is its RepeatOff marker and sParagraphType
    ''' does not already name it, the paragraphs in its list are copied once for each record after
    ''' the first, right after theEndPar. The list is reversed first because each copy goes directly
    ''' after theEndPar and pushes earlier ones down. For example, [A,B,C] reversed is [C,B,A], and
    ''' inserting C, then B, then A leaves theEndPar, A, B, C. Setting fParagraphType blocks a
    ''' second expansion of the same section.
    ''' </summary>
    Private Sub addParagraphsAfterRepeatOffBookmark(ByVal bMark As String, ByVal theEndPar As Paragraph, ByVal sParagraphType As String, ByVal oDoc As MailMergeDocument)
        Dim sXML As String
        Dim theNewPara As Paragraph
        If bMark = "officerRepeatOff" And sParagraphType <> "officerpresent" Then
            ' With zero or one officer nothing is copied, and neither fParagraphType nor the list
            ' changes; the original paragraphs serve the single record.
            If oDoc.ListOfOfficers.Count > 1 Then
                lstOfficerParasAdded.Reverse()
                ' The loop keeps k = 0 only for the count. For 3 officers the body runs for k = 1
                ' and 2, giving two copies plus the original block.
                For k = 0 To oDoc.ListOfOfficers.Count - 1
                    If k <> 0 Then
                        For Each srcPara As Paragraph In lstOfficerParasAdded
                            sXML = srcPara.OuterXml
                            ' Each copy is built from the source's OuterXml, so it is a new
                            ' element and not the same node inserted twice.
                            theNewPara = New Paragraph(sXML)
                            theEndPar.InsertAfterSelf(theNewPara)
                        Next
                    End If
                Next
                fParagraphType = "officerpresent"
                lstOfficerParasAdded.Clear()
            End If
        End If
        If bMark = "appointmentRepeatOff" And sParagraphType <> "appointment" Then
            If oDoc.ListOfAppointedOfficers.Count > 1 Then
                lstApptParasAdded.Reverse()
                For k = 0 To oDoc.ListOfAppointedOfficers.Count - 1
                    If k <> 0 Then
                        For Each srcPara As Paragraph In lstApptParasAdded
                            sXML = srcPara.OuterXml
                            theNewPara = New Paragraph(sXML)
                            theEndPar.InsertAfterSelf(theNewPara)
                        Next
                    End If
                Next
                fParagraphType = "appointment"
                lstApptParasAdded.Clear()
            End If
        End If
        If bMark = "resignationRepeatOff" And sParagraphType <> "resignation" Then
            ' A Nothing resignation list is skipped here, while the officer and appointment lists
            ' have Count read directly.
            If oDoc.ListOfResignedOfficers IsNot Nothing Then
                If oDoc.ListOfResignedOfficers.Count > 1 Then
                    lstResignationsParasAdded.Reverse()
                    For k = 0 To oDoc.ListOfResignedOfficers.Count - 1
                        If k <> 0 Then
                            For Each srcPara As Paragraph In lstResignationsParasAdded
                                sXML = srcPara.OuterXml
                                theNewPara = New Paragraph(sXML)
                                theEndPar.InsertAfterSelf(theNewPara)
                            Next
                        End If
                    Next
                    fParagraphType = "resignation"
                    lstResignationsParasAdded.Clear()
                End If
            End If
        End If
        If bMark = "shareRepeatOff" And sParagraphType <> "shareallotment" Then
            If oDoc.DicOfAllottedShares IsNot Nothing Then
                ' Share sections count entries across all share classes, not the classes
                ' themselves, and run from one entry rather than two.
                If oDoc.DicOfAllottedShares.Count >= 1 Then
                    lstShareAllotParasAdded.Reverse()
                    For Each key As ClsShareList.ShareClass In oDoc.DicOfAllottedShares.Keys
                        For y = 0 To oDoc.DicOfAllottedShares.Item(key).Count - 1
                            ' The first entry of a class uses the original paragraphs only while
                            ' the flag is still False; later classes get a copy. For classes with
                            ' 2 and 1 entries, class one y=0 sets the flag, y=1 copies, and class
                            ' two y=0 copies, so 2 copies plus the original make 3 blocks.
                            If y = 0 Then
                                If bShareAllotmentParagraphUsed Then
                                    For Each srcPara As Paragraph In lstShareAllotParasAdded
                                        sXML = srcPara.OuterXml
                                        theNewPara = New Paragraph(sXML)
                                        theEndPar.InsertAfterSelf(theNewPara)
                                    Next
                                Else
                                    bShareAllotmentParagraphUsed = True
                                End If
                            Else
                                For Each srcPara As Paragraph In lstShareAllotParasAdded
                                    sXML = srcPara.OuterXml
                                    theNewPara = New Paragraph(sXML)
                                    theEndPar.InsertAfterSelf(theNewPara)
                                Next
                            End If
                        Next
                    Next
                    fParagraphType = "shareallotment"
                    lstShareAllotParasAdded.Clear()
                End If
            End If
        End If
        If bMark = "transferRepeatOff" And sParagraphType <> "sharetransfer" Then
            If oDoc.DicOfTransferredShares IsNot Nothing Then
                If oDoc.DicOfTransferredShares.Count >= 1 Then
                    lstShareTransParasAdded.Reverse()
                    For Each key As ClsShareList.ShareClass In oDoc.DicOfTransferredShares.Keys
                        For y = 0 To oDoc.DicOfTransferredShares.Item(key).Count - 1
                            If y = 0 Then
                                ' This uses the same flag logic as share allotments, kept in its
                                ' own flag so the two sections do not affect each other.
                                If bShareTransferParagraphUsed Then
                                    For Each srcPara As Paragraph In lstShareTransParasAdded
                                        sXML = srcPara.OuterXml
                                        theNewPara = New Paragraph(sXML)
                                        theEndPar.InsertAfterSelf(theNewPara)
                                    Next
                                Else
                                    bShareTransferParagraphUsed = True
                                End If
                            Else
                                For Each srcPara As Paragraph In lstShareTransParasAdded
                                    sXML = srcPara.OuterXml
                                    theNewPara = New Paragraph(sXML)
                                    theEndPar.InsertAfterSelf(theNewPara)
                                Next
                            End If
                        Next
                    Next
                    fParagraphType = "sharetransfer"
                    lstShareTransParasAdded.Clear()
                End If
            End If
        End If
        If bMark = "dividendRepeatOff" And sParagraphType <> "dividend" Then
            ' Dividend paragraphs are expanded only when DividendsPaid is True, whatever the list
            ' holds.
            If oDoc.DividendsPaid Then
                If oDoc.ListOfDividendPaid.Count > 1 Then
                    lstDivsParasAdded.Reverse()
                    For k = 0 To oDoc.ListOfDividendPaid.Count - 1
                        If k <> 0 Then
                            For Each srcPara As Paragraph In lstDivsParasAdded
                                sXML = srcPara.OuterXml
                                theNewPara = New Paragraph(sXML)
                                theEndPar.InsertAfterSelf(theNewPara)
                            Next
                        End If
                    Next
                    fParagraphType = "dividend"
                    lstDivsParasAdded.Clear()
                End If
            End If
        End If
        ' An End marker closes every section at once, resetting the type marker, all six paragraph
        ' lists and both share flags so the next repeat region starts clean.
        If bMark = "appointmentEnd" Or bMark = "resignationEnd" Or bMark = "dividendEnd" Or bMark = "shareEnd" Or bMark = "transferEnd" Or bMark = "officerEnd" Then
            fParagraphType = ""
            lstApptParasAdded.Clear()
            lstDivsParasAdded.Clear()
            lstResignationsParasAdded.Clear()
            lstShareAllotParasAdded.Clear()
            lstShareTransParasAdded.Clear()
            lstOfficerParasAdded.Clear()
            bShareAllotmentParagraphUsed = False
            bShareTransferParagraphUsed = False
        End If
    End Sub

    ''' <summary>
    ''' Walks paragraphs in document order and fills each field whose name is in oDoc.Bookmarks
    ''' through getFieldValue and processRuns. It also records which field names fall between a
    ''' RepeatOn and a RepeatOff marker. listOfCurrentFieldCounters and repeatingBookmark sit
    ''' outside the paragraph loop, so a repeat region can span many paragraphs.
    ''' </summary>
    Private Sub replaceBookmarkFieldsWithValues(ByVal docBody As Body, ByVal oDoc As MailMergeDocument)

        Dim fieldContent As String
        Dim fieldname As String
        Dim listOfCurrentFieldCounters As List(Of String)
        Dim lastRepeatMark As String
        Dim repeatingBookmark As Boolean

        Dim listOfSimpleFields As New List(Of Text)

        Try
            For Each para As Paragraph In docBody.Descendants(Of Paragraph)()
                ' lastRepeatMark is reset per paragraph. If one paragraph holds several markers,
                ' the last one read wins, and field codes are read before simple fields.
                lastRepeatMark = ""

                ' These have no initializer, so they keep their values from the previous
                ' paragraph. A field code not yet closed by its switch or a following field
                ' character keeps accumulating into the next paragraph.
                Dim _FieldCharacterCellFound As Boolean
                Dim FieldCharacterCellValue As String

                For Each fldCode As FieldCode In para.Descendants(Of FieldCode)()
                    If _FieldCharacterCellFound = False Then
                        FieldCharacterCellValue = fldCode.InnerXml
                        _FieldCharacterCellFound = True
                    Else
                        FieldCharacterCellValue &= fldCode.InnerXml
                    End If
                    ' Word can split one field code over several FieldCode elements. The text is
                    ' built up until the MERGEFORMAT switch appears (the match needs its trailing
                    ' space) or the next run holds a field character, which ends the code.
                    If GlobalFunctions.IsFieldCodeComplete(FieldCharacterCellValue, fldCode) Then
                        _FieldCharacterCellFound = False
                        ' The flag is cleared so the next FieldCode starts a new field. The
                        ' finished text is then cleaned up before GetFieldName pulls out the name.
                        FieldCharacterCellValue = GlobalFunctions.PreProcessMergeField(FieldCharacterCellValue)
                        fieldname = GetFieldName(FieldCharacterCellValue)

                        ' A RepeatOn marker starts a fresh counter list. Because repeatingBookmark
                        ' is set before the add below, the RepeatOn name itself becomes the list's
                        ' first entry.
                        If fieldname = "appointmentRepeatOn" Or fieldname = "resignationRepeatOn" Or fieldname = "dividendRepeatOn" _
                            Or fieldname = "shareRepeatOn" Or fieldname = "transferRepeatOn" Or fieldname = "officerRepeatOn" Then
                            listOfCurrentFieldCounters = New List(Of String)
                            repeatingBookmark = True
                        End If
                        If fieldname = "appointmentRepeatOff" Or fieldname = "resignationRepeatOff" Or fieldname = "dividendRepeatOff" _
                           Or fieldname = "shareRepeatOff" Or fieldname = "transferRepeatOff" Or fieldname = "officerRepeatOff" Then
                            ' repeatingBookmark is cleared before the add below, so the RepeatOff
                            ' name is never put into the list.
                            repeatingBookmark = False
                            lastRepeatMark = fieldname
                        End If
                        If fieldname = "appointmentEnd" Or fieldname = "resignationEnd" Or fieldname = "dividendEnd" _
                           Or fieldname = "shareEnd" Or fieldname = "transferEnd" Or fieldname = "officerEnd" Then
                            lastRepeatMark = fieldname
                        End If
                        If repeatingBookmark = True Then
                            ' Duplicates are dropped, so a field used twice in one region is
                            ' counted once.
                            If listOfCurrentFieldCounters.Contains(fieldname) = False Then
                                listOfCurrentFieldCounters.Add(fieldname)
                            End If
                        End If
                        ' Marker names reach processRuns only if they also appear in
                        ' oDoc.Bookmarks; names not in that list are never passed on.
                        If oDoc.Bookmarks.Contains(fieldname) Then
                            fieldContent = getFieldValue(fieldname, oDoc)
                            processRuns(para, fieldname, fieldContent, oDoc)
                        End If
                    End If
                Next

                ' A simple field holds its whole instruction in one element, so no accumulation is
                ' needed; the marker and fill logic matches the field-code loop above.
                For Each field As SimpleField In para.Descendants(Of SimpleField)()
                    fieldname = GetFieldName(field)
                    If fieldname = "appointmentRepeatOn" Or fieldname = "resignationRepeatOn" Or fieldname = "dividendRepeatOn" _
                            Or fieldname = "shareRepeatOn" Or fieldname = "transferRepeatOn" Or fieldname = "officerRepeatOn" Then
                        listOfCurrentFieldCounters = New List(Of String)
                        repeatingBookmark = True
                    End If

                    If fieldname = "appointmentRepeatOff" Or fieldname = "resignationRepeatOff" Or fieldname = "dividendRepeatOff" _
                       Or fieldname = "shareRepeatOff" Or fieldname = "transferRepeatOff" Or fieldname = "officerRepeatOff" Then
                        repeatingBookmark = False
                        lastRepeatMark = fieldname
                    End If

                    If fieldname = "appointmentEnd" Or fieldname = "resignationEnd" Or fieldname = "dividendEnd" _
                       Or fieldname = "shareEnd" Or fieldname = "transferEnd" Or fieldname = "officerEnd" Then
                        lastRepeatMark = fieldname
                    End If

                    If repeatingBookmark = True Then
                        If listOfCurrentFieldCounters.Contains(fieldname) = False Then
                            listOfCurrentFieldCounters.Add(fieldname)
                        End If
                    End If

                    If oDoc.Bookmarks.Contains(fieldname) Then
                        fieldContent = getFieldValue(fieldname, oDoc)
                        processRuns(para, fieldname, fieldContent, oDoc)
                    End If
                Next


                If lastRepeatMark = "appointmentRepeatOff" Or lastRepeatMark = "resignationRepeatOff" Or lastRepeatMark = "dividendRepeatOff" Or lastRepeatMark = "shareRepeatOff" _
                           Or lastRepeatMark = "transferRepeatOff" Or lastRepeatMark = "officerRepeatOff" Then

                    ' This runs after both field loops, so the list handed over holds every name
                    ' from the RepeatOn paragraph through this one.
                    addToFieldCountersAtRepeatOffBookmark(listOfCurrentFieldCounters, lastRepeatMark)
                    repeatingBookmark = False
                End If

                ' Called for every paragraph, with an empty lastRepeatMark when the paragraph
                ' holds no marker.
                resetCounters(lastRepeatMark)

            Next
        Catch ex As Exception
            ' The message is shown and the same exception is rethrown, so callers still see the
            ' failure with its original stack trace.
            MsgBox(ex.Message)
            Throw
        End Try
    End Sub

End Class
