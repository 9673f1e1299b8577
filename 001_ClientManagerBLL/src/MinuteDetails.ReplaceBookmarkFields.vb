' Scans a Word document body paragraph by paragraph for merge fields, both complex fields made of
' FieldCode runs and SimpleField elements. Fields whose names are in Bookmarks are filled with
' values from getFieldValue through processRuns. A field ending in RepeatOn starts collecting
' field names. A RepeatOff field stops the collection, and the collected names go to
' addToFieldCountersAtRepeatOffBookmark once that paragraph is done. After each paragraph,
' resetCounters receives the last Off or End marker seen in it, which is an empty string when
' there was none.
Imports ClientManager_DAL
Imports DocumentFormat.OpenXml
Imports A = DocumentFormat.OpenXml.Drawing
Imports DW = DocumentFormat.OpenXml.Drawing.Wordprocessing
Imports PIC = DocumentFormat.OpenXml.Drawing.Pictures
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing
Imports DAC_DAL
Imports Janus.Windows.GridEX

Partial Public Class MinuteDetails
    ''' <summary>
    ''' Returns True when the paragraph's joined text contains any listed name as a case-sensitive
    ''' substring. A partial match counts, so text holding "shareTypeTransferred" matches both
    ''' "shareType" and "shareTypeTransferred".
    ''' </summary>
    Private Function DoesParagraphContainsValidFields(ByVal oPar As Paragraph) As Boolean
        Dim bHasValidFields As Boolean
        Dim sParText As String = oPar.InnerText
        ' The groups are checked one after another and none sets the flag back to False, so one
        ' match in any group is enough. Each group uses Or, which evaluates every Contains call.
        If sParText.Contains("appointmentDate") Or sParText.Contains("appointedName") Or _
              sParText.Contains("appointedRole") Or sParText.Contains("resignationDate") Or _
              sParText.Contains("resignedName") Or sParText.Contains("resignedRole") Then
            bHasValidFields = True
        End If
        If sParText.Contains("dividendPaymentDate") Or sParText.Contains("shareCurrency") Or _
          sParText.Contains("nominalShareValue") Or sParText.Contains("totalDividendAmount") Or sParText.Contains("shareholdersAsOfDate") Or _
          sParText.Contains("shareType") Or sParText.Contains("shareDesc") Or sParText.Contains("dividendRatePerShare") Or sParText.Contains("dividendDesc") Then
            bHasValidFields = True

        End If
        If sParText.Contains("officerName") Or sParText.Contains("officerRole") Then
            bHasValidFields = True
        End If
        If sParText.Contains("allotedShareDate") Or sParText.Contains("allottedShareholderName") Or sParText.Contains("allottedNumberOfShares") Or sParText.Contains("allottedAmountPayablePerShare") Or sParText.Contains("allottedShareType") _
            Or sParText.Contains("allottedShareDesc") Or sParText.Contains("allottedShareCurrency") Or sParText.Contains("allottedTotalPayable") Or sParText.Contains("allottedTotalPaid") Or sParText.Contains("allotedShareValue") Then
            bHasValidFields = True
        End If
        If sParText.Contains("dateTransferred") Or sParText.Contains("shareTypeTransferred") Or sParText.Contains("shareDescTransferred") Or sParText.Contains("numberOfSharesTransferred") Or sParText.Contains("currencyTransferred") _
            Or sParText.Contains("amountPerShareTransferred") Or sParText.Contains("totalPayableTransferred") Or sParText.Contains("totalPaidTransferred") Or sParText.Contains("transferredFrom") Or sParText.Contains("transferredTo") Then
            bHasValidFields = True
        End If
        sParText = Nothing
        Return bHasValidFields

    End Function

    ''' <summary>
    ''' Replaces the document's known merge fields in place and feeds repeat-section bookkeeping
    ''' through the class's counter methods.
    ''' </summary>
    Private Sub replaceBookmarkFieldsWithValues(ByVal docBody As Body)
        Try

            Dim lstofTexts As New List(Of Text)
            Dim sFieldValue As String
            Dim sFieldName As String
            ' The repeat flag and this list are declared outside the paragraph loop, so a repeat
            ' section can span several paragraphs.
            Dim lstFieldInEachRepeat As List(Of String)
            Dim bIsEachRepeatEnabled As Boolean
            Dim lastfound As String
            For Each par As Paragraph In docBody.Descendants(Of Paragraph)
                ' Cleared for each paragraph, so only Off or End markers in the current paragraph
                ' affect the counter calls after its fields are read.
                lastfound = ""
                Dim bIsFound As Boolean = False
                Dim fieldData As String
                ' A complex field's code can be split over several FieldCode elements. They are
                ' joined until the MERGEFORMAT switch or the next field character run marks the
                ' end of one field.
                For Each oFieldCode As FieldCode In par.Descendants(Of FieldCode)
                    If bIsFound = False Then
                        fieldData = oFieldCode.InnerXml
                        bIsFound = True
                    Else
                        fieldData = fieldData & oFieldCode.InnerXml
                    End If
                    ' Until the helper reports the field complete, fieldData keeps growing.
                    ' Clearing bIsFound makes the next FieldCode start a new field.
                    If GlobalFunctions.IsFieldCodeComplete(fieldData, oFieldCode) Then
                        bIsFound = False
                        fieldData = GlobalFunctions.PreProcessMergeField(fieldData)
                        sFieldName = GetFieldName(fieldData)
                        ' A RepeatOn marker starts a fresh list and drops names collected in any
                        ' earlier section.
                        If sFieldName = "appointmentRepeatOn" OrElse sFieldName = "resignationRepeatOn" OrElse sFieldName = "dividendRepeatOn" OrElse sFieldName = "shareRepeatOn" OrElse sFieldName = "transferRepeatOn" OrElse sFieldName = "officerRepeatOn" Then
                            lstFieldInEachRepeat = New List(Of String)
                            bIsEachRepeatEnabled = True
                        End If
                        If sFieldName = "appointmentRepeatOff" OrElse sFieldName = "resignationRepeatOff" OrElse sFieldName = "dividendRepeatOff" OrElse sFieldName = "shareRepeatOff" OrElse sFieldName = "transferRepeatOff" OrElse sFieldName = "officerRepeatOff" Then
                            bIsEachRepeatEnabled = False
                            lastfound = sFieldName
                        End If

                        If sFieldName = "appointmentEnd" OrElse sFieldName = "resignationEnd" OrElse sFieldName = "dividendEnd" OrElse sFieldName = "shareEnd" OrElse sFieldName = "transferEnd" OrElse sFieldName = "officerEnd" Then
                            lastfound = sFieldName
                        End If
                        ' The flag is set before this check for RepeatOn and cleared for
                        ' RepeatOff. So the RepeatOn marker's own name goes into the list, but the
                        ' RepeatOff name does not.
                        If bIsEachRepeatEnabled = True Then
                            ' Each name is kept once per section, even if the field occurs several
                            ' times.
                            If Not lstFieldInEachRepeat.Contains(sFieldName) Then
                                lstFieldInEachRepeat.Add(sFieldName)
                            End If
                        End If
                        ' Only names present in Bookmarks are replaced. processRuns works on the
                        ' whole paragraph, not just this field's runs.
                        If Bookmarks.Contains(sFieldName) Then
                            sFieldValue = getFieldValue(sFieldName)
                            processRuns(par, sFieldName, sFieldValue)
                        End If
                    End If
                Next
                ' Simple fields update the same repeat state as complex fields. In a paragraph
                ' holding both kinds, the complex fields are handled first.
                For Each fieldSimple As SimpleField In par.Descendants(Of SimpleField)()
                    sFieldName = GetFieldName(fieldSimple)
                    If sFieldName = "appointmentRepeatOn" OrElse sFieldName = "resignationRepeatOn" OrElse sFieldName = "dividendRepeatOn" OrElse sFieldName = "shareRepeatOn" OrElse sFieldName = "transferRepeatOn" OrElse sFieldName = "officerRepeatOn" Then
                        lstFieldInEachRepeat = New List(Of String)
                        bIsEachRepeatEnabled = True
                    End If
                    If sFieldName = "appointmentRepeatOff" OrElse sFieldName = "resignationRepeatOff" OrElse sFieldName = "dividendRepeatOff" OrElse sFieldName = "shareRepeatOff" OrElse sFieldName = "transferRepeatOff" OrElse sFieldName = "officerRepeatOff" Then
                        bIsEachRepeatEnabled = False
                        lastfound = sFieldName
                    End If

                    If sFieldName = "appointmentEnd" OrElse sFieldName = "resignationEnd" OrElse sFieldName = "dividendEnd" OrElse sFieldName = "shareEnd" OrElse sFieldName = "transferEnd" Or sFieldName = "officerEnd" Then
                        lastfound = sFieldName
                    End If
                    If bIsEachRepeatEnabled = True Then
                        If Not lstFieldInEachRepeat.Contains(sFieldName) Then
                            lstFieldInEachRepeat.Add(sFieldName)
                        End If
                    End If
                    If Bookmarks.Contains(sFieldName) Then
                        sFieldValue = getFieldValue(sFieldName)
                        processRuns(par, sFieldName, sFieldValue)
                    End If
                Next

                ' Only the marker recorded last in the paragraph counts. If an End marker follows
                ' a RepeatOff in the same paragraph, lastfound holds the End name and this call is
                ' skipped.
                If lastfound = "appointmentRepeatOff" OrElse lastfound = "resignationRepeatOff" OrElse lastfound = "dividendRepeatOff" OrElse lastfound = "shareRepeatOff" OrElse lastfound = "transferRepeatOff" OrElse lastfound = "officerRepeatOff" Then
                    addToFieldCountersAtRepeatOffBookmark(lstFieldInEachRepeat, lastfound)
                    bIsEachRepeatEnabled = False
                End If

                ' Runs for every paragraph, including those without markers, where lastfound is an
                ' empty string.
                resetCounters(lastfound)
            Next
        Catch ex As Exception
            ' Any exception ends the loop over the remaining paragraphs. It is only shown and not
            ' rethrown, so the caller carries on with a partly filled document.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
