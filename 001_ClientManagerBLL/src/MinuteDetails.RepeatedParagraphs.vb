Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Validation
Imports DTO
Partial Public Class MinuteDetails

    ''' <summary>
    ''' First pass: repeats each template paragraph once per data row for appointments,
    ''' resignations, officers present, allotments, transfers and dividends.
    ''' </summary>
    Private Sub addNewParagraphsForMultipleInstancesOfData(docBody As Wordprocessing.Body)
        Try
            ' Copies go in before the template paragraph, so the original stays last in its group.
            ' The forward walk carries on from the original and does not revisit the copies, which
            ' hold the same fields.
            For Each docParagraph In docBody.Descendants(Of Wordprocessing.Paragraph)()
                ' These flags are re-created False for every paragraph. Each template paragraph is
                ' therefore expanded at most once per section, even when it holds several matching
                ' fields such as appointedName and appointedRole.
                Dim bAppointmentProcessed As Boolean = False
                Dim bResignationProcessed As Boolean = False
                Dim bOfficerPresent As Boolean = False
                Dim bshareAllotmentInfo As Boolean = False
                Dim bDividendInfo As Boolean = False
                Dim bShareTransferInfo As Boolean = False
                Dim mergeFieldName As String
                Dim sHTML As String
                Dim newPara As Wordprocessing.Paragraph
                Dim iShareClassCount As Integer
                Dim sMergeFieldText As String
                ' Reset for every paragraph, so instruction text that never completed in one
                ' paragraph is not carried into the next.
                Dim bMergeFieldFound As Boolean = False

                ' A field code's instruction can be split over several instrText runs. The pieces
                ' are joined until the text reads as a complete MERGEFIELD.
                For Each fldCode In docParagraph.Descendants(Of Wordprocessing.FieldCode)()
                    'For locating fields represented as field codes (' MERGEFIELD fieldName \* MERGEFORMAT ')
                    If fldCode.LocalName = "instrText" Then
                        'Only get the merge field name after concatenating possible split nodes containing field information.
                        If Not bMergeFieldFound Then
                            sMergeFieldText = fldCode.InnerXml
                            bMergeFieldFound = True
                        Else
                            sMergeFieldText = sMergeFieldText & fldCode.InnerXml
                        End If

                        ' The leading " MERGEFIELD" is required; the code ends at the MERGEFORMAT
                        ' switch or where the next run holds a field character.
                        If sMergeFieldText.StartsWith(" MERGEFIELD") AndAlso GlobalFunctions.IsFieldCodeComplete(sMergeFieldText, fldCode) Then
                            bMergeFieldFound = False
                            mergeFieldName = GetFieldName(sMergeFieldText)
                            If Not bAppointmentProcessed Then
                                If mergeFieldName = "appointmentDate" OrElse mergeFieldName = "appointedName" OrElse mergeFieldName = "appointedRole" Then
                                    ' N appointments give N-1 copies plus the original; for
                                    ' example, 3 appointments make 2 copies and 3 paragraphs. With
                                    ' 0 the loop does not run, the flag stays False and the
                                    ' paragraph is left single.
                                    For i As Integer = 0 To fMeeting.AppointedOfficers.Count - 1 'loop through the number of appointments for meeting.
                                        If i >= 1 Then 'get the current OUTER XML and save this as a new paragraph to copy to main word doc.
                                            sHTML = docParagraph.OuterXml
                                            newPara = New Wordprocessing.Paragraph(sHTML)
                                            docParagraph.InsertBeforeSelf(newPara)
                                        End If
                                        If i >= fMeeting.AppointedOfficers.Count - 1 Then
                                            bAppointmentProcessed = True
                                        End If
                                    Next
                                End If
                            End If

                            If Not bResignationProcessed Then
                                If mergeFieldName = "resignationDate" OrElse mergeFieldName = "resignedName" OrElse mergeFieldName = "resignedRole" Then
                                    ' Same N-1 copies rule as appointments.
                                    For i As Integer = 0 To fMeeting.ResignedOfficers.Count - 1 'loop through the number of resignations for meeting.
                                        If i >= 1 Then 'get the current OUTER XML and save this as a new paragraph to copy to main word doc.
                                            sHTML = docParagraph.OuterXml
                                            newPara = New Wordprocessing.Paragraph(sHTML)
                                            docParagraph.InsertBeforeSelf(newPara)
                                        End If
                                        If i >= fMeeting.ResignedOfficers.Count - 1 Then
                                            bResignationProcessed = True
                                        End If
                                    Next
                                End If
                            End If

                            If Not bOfficerPresent Then
                                If mergeFieldName = "officerName" OrElse mergeFieldName = "officerRole" Then
                                    ' Same N-1 copies rule as appointments.
                                    For i As Integer = 0 To fMeeting.OfficersPresent.Count - 1 'loop through the number of officers for meeting.
                                        If i >= 1 Then 'get the current OUTER XML and save this as a new paragraph to copy to main word doc.
                                            sHTML = docParagraph.OuterXml
                                            newPara = New Wordprocessing.Paragraph(sHTML)
                                            docParagraph.InsertBeforeSelf(newPara)
                                        End If
                                        If i >= fMeeting.OfficersPresent.Count - 1 Then
                                            bOfficerPresent = True
                                        End If
                                    Next
                                End If
                            End If

                            iShareClassCount = 0
                            If Not bshareAllotmentInfo Then
                                If mergeFieldName = "allottedShareDate" OrElse mergeFieldName = "allottedShareholderName" OrElse mergeFieldName = "allottedNumberOfShares" OrElse mergeFieldName = "allottedAmountPayablePerShare" OrElse mergeFieldName = "allottedShareType" OrElse mergeFieldName = "allottedShareCurrency" OrElse mergeFieldName = "allottedTotalPayable" OrElse mergeFieldName = "allottedTotalPaid" OrElse mergeFieldName = "allottedNominalShareValue" OrElse mergeFieldName = "allottedShareDesc" Then
                                    ' When ShareDetails is Nothing the paragraph stays single and
                                    ' unexpanded.
                                    If fMeeting.ShareDetails IsNot Nothing Then
                                        ' The first shareholder of the first share class takes the
                                        ' original paragraph, and every other shareholder in every
                                        ' class gets a copy. For example, class A with 2 holders
                                        ' and class B with 3 give 4 copies and 5 paragraphs in
                                        ' all.
                                        For Each shareClass In fMeeting.ShareDetails.Keys 'loop through the number of different shares for this meeting.
                                            iShareClassCount += 1
                                            For j As Integer = 0 To fMeeting.ShareDetails(shareClass).Count - 1 'loop through the number of shareholders for this different "share" on the same meeting.
                                                'First shareholder - only add paragraph if paragraph block used more than once
                                                If j = 0 AndAlso bShareAllotmentParagraphUsed Then
                                                    sHTML = docParagraph.OuterXml
                                                    newPara = New Wordprocessing.Paragraph(sHTML)
                                                    docParagraph.InsertBeforeSelf(newPara)
                                                    bshareAllotmentInfo = True
                                                ElseIf j = 0 AndAlso Not bShareAllotmentParagraphUsed Then
                                                    bShareAllotmentParagraphUsed = True
                                                    bshareAllotmentInfo = True
                                                Else
                                                    sHTML = docParagraph.OuterXml
                                                    newPara = New Wordprocessing.Paragraph(sHTML)
                                                    docParagraph.InsertBeforeSelf(newPara)
                                                    bshareAllotmentInfo = True
                                                End If
                                            Next
                                        Next
                                    End If
                                End If
                            End If

                            iShareClassCount = 0
                            If Not bShareTransferInfo Then
                                If mergeFieldName = "dateTransferred" OrElse mergeFieldName = "shareTypeTransferred" OrElse
                                   mergeFieldName = "numberOfSharesTransferred" OrElse mergeFieldName = "nominalShareValueTransferred" OrElse
                                   mergeFieldName = "currencyTransferred" OrElse mergeFieldName = "amountPerShareTransferred" OrElse
                                   mergeFieldName = "totalPayableTransferred" OrElse mergeFieldName = "totalPaidTransferred" OrElse
                                   mergeFieldName = "transferredFrom" OrElse mergeFieldName = "transferredTo" OrElse
                                   mergeFieldName = "shareDescTransferred" Then
                                    If fMeeting.ShareTransferDetails IsNot Nothing Then
                                        ' Same rule as allotments: one paragraph per transfer
                                        ' across all classes, with the first transfer reusing the
                                        ' original.
                                        For Each shareClass In fMeeting.ShareTransferDetails.Keys 'loop through the number of different share transfers for this meeting.
                                            iShareClassCount += 1
                                            For j As Integer = 0 To fMeeting.ShareTransferDetails(shareClass).Count - 1 'loop through the number of transfers for these shares on the meeting.
                                                If j = 0 AndAlso bShareTransferParagraphUsed Then
                                                    sHTML = docParagraph.OuterXml
                                                    newPara = New Wordprocessing.Paragraph(sHTML)
                                                    docParagraph.InsertBeforeSelf(newPara)
                                                    bShareTransferInfo = True
                                                ElseIf j = 0 AndAlso Not bShareTransferParagraphUsed Then
                                                    bShareTransferInfo = True
                                                    bShareTransferParagraphUsed = True
                                                Else
                                                    sHTML = docParagraph.OuterXml
                                                    newPara = New Wordprocessing.Paragraph(sHTML)
                                                    docParagraph.InsertBeforeSelf(newPara)
                                                    bShareTransferInfo = True
                                                End If
                                            Next
                                        Next
                                    End If
                                End If
                            End If

                            ' Dividend paragraphs are repeated only when DividendSelect is
                            ' Nothing; otherwise the template paragraph stays single.
                            If fMeeting.DividendSelect Is Nothing AndAlso Not bDividendInfo Then
                                If mergeFieldName = "dividendPaymentDate" OrElse mergeFieldName = "shareCurrency" OrElse mergeFieldName = "totalDividendAmount" OrElse mergeFieldName = "shareholdersAsOfDate" OrElse mergeFieldName = "shareType" OrElse mergeFieldName = "shareDesc" OrElse mergeFieldName = "nominalShareValue" OrElse mergeFieldName = "dividendRatePerShare" OrElse mergeFieldName = "dividendDesc" Then
                                    ' DividendsPaid must not be Nothing when a dividend field is
                                    ' found here.
                                    For i As Integer = 0 To fMeeting.DividendsPaid.Count - 1 'loop through the number of dividends for the meeting.
                                        If i >= 1 Then 'get the current OUTER XML and save this as a new paragraph to copy to main word doc.
                                            sHTML = docParagraph.OuterXml
                                            newPara = New Wordprocessing.Paragraph(sHTML)
                                            docParagraph.InsertBeforeSelf(newPara)
                                        End If
                                        bDividendInfo = True
                                    Next
                                End If
                            End If
                        End If
                    End If
                Next

                ' Simple fields share the per-paragraph flags with the field codes above, so a
                ' paragraph already expanded through a field code is not expanded again.
                For Each simpleField In docParagraph.Descendants(Of Wordprocessing.SimpleField)()
                    mergeFieldName = GetFieldName(simpleField)
                    If Not bAppointmentProcessed Then
                        If mergeFieldName = "appointmentDate" OrElse mergeFieldName = "appointedName" OrElse mergeFieldName = "appointedRole" Then
                            For i As Integer = 0 To fMeeting.AppointedOfficers.Count - 1 'loop through the number of appointments for meeting.
                                If i >= 1 Then 'get the current OUTER XML and save this as a new paragraph to copy to main word doc.
                                    sHTML = docParagraph.OuterXml
                                    newPara = New Wordprocessing.Paragraph(sHTML)
                                    docParagraph.InsertBeforeSelf(newPara)
                                End If
                                If i >= fMeeting.AppointedOfficers.Count - 1 Then
                                    bAppointmentProcessed = True
                                End If
                            Next
                        End If
                    End If

                    If Not bResignationProcessed Then
                        If mergeFieldName = "resignationDate" OrElse mergeFieldName = "resignedName" OrElse mergeFieldName = "resignedRole" Then
                            For i As Integer = 0 To fMeeting.ResignedOfficers.Count - 1 'loop through the number of resignations for meeting.
                                If i >= 1 Then 'get the current OUTER XML and save this as a new paragraph to copy to main word doc.
                                    sHTML = docParagraph.OuterXml
                                    newPara = New Wordprocessing.Paragraph(sHTML)
                                    docParagraph.InsertBeforeSelf(newPara)
                                End If
                                If i >= fMeeting.ResignedOfficers.Count - 1 Then
                                    bResignationProcessed = True
                                End If
                            Next
                        End If
                    End If

                    If Not bOfficerPresent Then
                        If mergeFieldName = "officerName" OrElse mergeFieldName = "officerRole" Then
                            For i As Integer = 0 To fMeeting.OfficersPresent.Count - 1 'loop through the number of officers for meeting.
                                If i >= 1 Then 'get the current OUTER XML and save this as a new paragraph to copy to main word doc.
                                    sHTML = docParagraph.OuterXml
                                    newPara = New Wordprocessing.Paragraph(sHTML)
                                    docParagraph.InsertBeforeSelf(newPara)
                                End If
                                bOfficerPresent = True
                            Next
                        End If
                    End If

                    iShareClassCount = 0
                    If Not bshareAllotmentInfo Then
                        ' This list also matches allottedNominalValue, unlike the field-code
                        ' list. A name in only one list expands only in that field form.
                        If mergeFieldName = "allottedShareDate" OrElse mergeFieldName = "allottedShareholderName" OrElse mergeFieldName = "allottedNumberOfShares" OrElse mergeFieldName = "allottedAmountPayablePerShare" OrElse mergeFieldName = "allottedShareType" OrElse mergeFieldName = "allottedShareCurrency" OrElse mergeFieldName = "allottedTotalPayable" OrElse mergeFieldName = "allottedTotalPaid" OrElse mergeFieldName = "allottedNominalValue" OrElse mergeFieldName = "allottedNominalShareValue" OrElse mergeFieldName = "allottedShareDesc" Then
                            If fMeeting.ShareDetails IsNot Nothing Then
                                For Each shareClass In fMeeting.ShareDetails.Keys
                                    For j As Integer = 0 To fMeeting.ShareDetails(shareClass).Count - 1 'loop through the number of shareholders for this different "share" on the same meeting.
                                        'First shareholder - only add paragraph if paragraph block used more than once
                                        If j = 0 AndAlso bShareAllotmentParagraphUsed Then
                                            sHTML = docParagraph.OuterXml
                                            newPara = New Wordprocessing.Paragraph(sHTML)
                                            docParagraph.InsertBeforeSelf(newPara)
                                            bshareAllotmentInfo = True
                                        ElseIf j = 0 AndAlso Not bShareAllotmentParagraphUsed Then
                                            bShareAllotmentParagraphUsed = True
                                            bshareAllotmentInfo = True
                                        Else
                                            sHTML = docParagraph.OuterXml
                                            newPara = New Wordprocessing.Paragraph(sHTML)
                                            docParagraph.InsertBeforeSelf(newPara)
                                            bshareAllotmentInfo = True
                                        End If
                                    Next
                                Next
                            End If
                        End If
                    End If

                    If Not bShareTransferInfo Then
                        ' This list matches the field-code list.
                        If mergeFieldName = "dateTransferred" OrElse mergeFieldName = "shareTypeTransferred" OrElse mergeFieldName = "numberOfSharesTransferred" OrElse mergeFieldName = "currencyTransferred" OrElse mergeFieldName = "amountPerShareTransferred" OrElse mergeFieldName = "transferredFrom" OrElse mergeFieldName = "transferredTo" OrElse mergeFieldName = "nominalShareValueTransferred" OrElse mergeFieldName = "totalPayableTransferred" OrElse mergeFieldName = "totalPaidTransferred" OrElse mergeFieldName = "shareDescTransferred" Then
                            If fMeeting.ShareTransferDetails IsNot Nothing Then
                                For Each shareClass In fMeeting.ShareTransferDetails.Keys

                                    For j As Integer = 0 To fMeeting.ShareTransferDetails(shareClass).Count - 1 'loop through the number of transfers for these shares on the meeting.
                                        If j = 0 AndAlso bShareTransferParagraphUsed Then
                                            sHTML = docParagraph.OuterXml
                                            newPara = New Wordprocessing.Paragraph(sHTML)
                                            docParagraph.InsertBeforeSelf(newPara)
                                            bShareTransferInfo = True
                                        ElseIf j = 0 AndAlso Not bShareTransferParagraphUsed Then
                                            bShareTransferInfo = True
                                            bShareTransferParagraphUsed = True
                                        Else
                                            sHTML = docParagraph.OuterXml
                                            newPara = New Wordprocessing.Paragraph(sHTML)
                                            docParagraph.InsertBeforeSelf(newPara)
                                            bShareTransferInfo = True
                                        End If
                                    Next
                                Next
                            End If
                        End If
                    End If

                    If fMeeting.DividendSelect Is Nothing Then
                        If Not bDividendInfo Then
                            If mergeFieldName = "dividendPaymentDate" OrElse mergeFieldName = "shareCurrency" OrElse mergeFieldName = "totalDividendAmount" OrElse mergeFieldName = "shareholdersAsOfDate" OrElse mergeFieldName = "shareType" OrElse mergeFieldName = "shareDesc" OrElse mergeFieldName = "nominalShareValue" OrElse mergeFieldName = "dividendRatePerShare" OrElse mergeFieldName = "dividendDesc" Then
                                If fMeeting.DividendsPaid IsNot Nothing Then
                                    For i As Integer = 0 To fMeeting.DividendsPaid.Count - 1 'loop through the number of dividends for this minute.

                                        If i >= 1 Then 'get the current OUTER XML and save this as a new paragraph to copy to main word doc.
                                            sHTML = docParagraph.OuterXml
                                            newPara = New Wordprocessing.Paragraph(sHTML)
                                            docParagraph.InsertBeforeSelf(newPara)
                                        End If
                                        bDividendInfo = True
                                    Next
                                End If
                            End If
                        End If
                    End If
                Next
                ' These flags are reset after every paragraph, so in each template paragraph with
                ' share fields the first shareholder or transfer again reuses the paragraph
                ' itself.
                bShareTransferParagraphUsed = False
                bShareAllotmentParagraphUsed = False
            Next
        Catch ex As Exception
            ' Any exception stops the walk after its message is shown, and copies inserted so far
            ' stay in the body.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Second pass: each complete merge field's name goes to checkForAdditionOfParagraph, then
    ''' addParagraphsAfterRepeatOffBookmark gets the last name seen.
    ''' </summary>
    Private Sub addNewParagraphsForMultipleBlocksOfData(docBody As Wordprocessing.Body)
        Dim sParaText As String = ""
        Dim sMergeFieldName As String
        ' Declared once for the whole body, so an unfinished field code carries across paragraphs.
        ' A simple field holds its whole instruction and is read on its own.
        Dim bMergeFieldFound As Boolean = False

        For Each docParagraph In docBody.Descendants(Of Wordprocessing.Paragraph)()
            ' bSimpField and bFieldCd are False only for the first complete field of each kind in
            ' a paragraph; the callee receives True for every later one.
            bSimpField = False
            bFieldCd = False
            For Each simpleField In docParagraph.Descendants(Of Wordprocessing.SimpleField)()
                sMergeFieldName = simpleField.Instruction.InnerText
                If sMergeFieldName.Length > 0 Then
                    bMergeFieldFound = False
                    sMergeFieldName = GlobalFunctions.PreProcessMergeField(sMergeFieldName)
                    sParaText = GetFieldName(sMergeFieldName)

                    checkForAdditionOfParagraph(sParaText, docParagraph, bSimpField)
                    bSimpField = True

                End If
            Next
            For Each fldCode In docParagraph.Descendants(Of Wordprocessing.FieldCode)()
                'For locating fields represented as field codes (' MERGEFIELD fieldName \* MERGEFORMAT ')
                If Not bMergeFieldFound Then
                    sMergeFieldName = fldCode.InnerXml
                    bMergeFieldFound = True
                Else
                    sMergeFieldName = sMergeFieldName & fldCode.InnerXml
                End If
                ' Unlike the instance pass, any complete field code counts here, not only
                ' MERGEFIELD.
                If GlobalFunctions.IsFieldCodeComplete(sMergeFieldName, fldCode) Then
                    bMergeFieldFound = False
                    sMergeFieldName = GlobalFunctions.PreProcessMergeField(sMergeFieldName)
                    sParaText = GetFieldName(sMergeFieldName)

                    checkForAdditionOfParagraph(sParaText, docParagraph, bFieldCd)
                    bFieldCd = True

                End If
            Next
            ' sParaText is not cleared per paragraph. A paragraph without a complete field passes
            ' the last name found in an earlier paragraph, or the initial text if none was found
            ' yet.
            addParagraphsAfterRepeatOffBookmark(sParaText, docParagraph, fParagraphType)
        Next

    End Sub

    ''' <summary>
    ''' Finds paragraphs to drop. Each complete merge field goes to
    ''' checkForRemovalofParagraphWithField, and paragraphs with no complete field are queued in
    ''' lstParagraphsRemoved; nothing is deleted from the body here.
    ''' </summary>
    Private Sub removeUnNeededParagraphs(docBody As Wordprocessing.Body)
        Dim fieldName As Object 'Can be a string or integer.
        Dim fieldText As String
        ' No initializer and declared once, so it starts False and carries an unfinished field
        ' code across paragraphs.
        Dim bMergeFieldFound As Boolean

        For Each docParagraph In docBody.Descendants(Of Wordprocessing.Paragraph)()
            bSimpField = False
            bFieldCd = False
            For Each simpleField In docParagraph.Descendants(Of Wordprocessing.SimpleField)()
                ' Replaced once the instruction completes; until then it holds only the name read
                ' from this single simple field.
                fieldName = GetFieldName(simpleField)
                fieldText = simpleField.Instruction.InnerText
                If fieldText.Length > 0 Then
                    bMergeFieldFound = False
                    fieldText = GlobalFunctions.PreProcessMergeField(fieldText)
                    fieldName = GetFieldName(fieldText)
                    checkForRemovalofParagraphWithField(fieldName, docParagraph, bSimpField)
                    bSimpField = True
                End If
            Next
            bFieldCd = False
            For Each fldCode In docParagraph.Descendants(Of Wordprocessing.FieldCode)()
                'For locating fields represented as field codes (' MERGEFIELD fieldName \* MERGEFORMAT ')
                fieldName = GetFieldName(fldCode)
                If Not bMergeFieldFound Then
                    fieldText = fldCode.InnerXml
                    bMergeFieldFound = True
                Else
                    fieldText = fieldText & fldCode.InnerXml
                End If
                If GlobalFunctions.IsFieldCodeComplete(fieldText, fldCode) Then
                    bMergeFieldFound = False
                    fieldText = GlobalFunctions.PreProcessMergeField(fieldText)
                    fieldName = GetFieldName(fieldText)
                    checkForRemovalofParagraphWithField(fieldName, docParagraph, bFieldCd)
                    bFieldCd = True
                End If
            Next
            ' True only when neither loop completed a field. A field whose text completes in a
            ' later paragraph leaves this one counted as field-less.
            If Not bSimpField AndAlso Not bFieldCd Then
                ' Any one empty section queues every paragraph without a complete field, including
                ' headings and blank lines, not only the paragraphs of that section.
                If bNoAppts OrElse bNoResigs OrElse bNoDivs OrElse bNoShars OrElse bNoTrans Then
                    ' lstParagraphsRemoved must be assigned before this runs, because its
                    ' declaration has no New.
                    lstParagraphsRemoved.Add(docParagraph)
                End If
            End If
        Next

    End Sub

End Class
