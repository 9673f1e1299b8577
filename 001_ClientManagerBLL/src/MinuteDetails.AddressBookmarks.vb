' Builds merge values for a minutes document held in the partial MinuteDetails class: address
' parts are packed into five consecutive slots of the shared fBookMarkValues array, country codes
' are turned into names by a database query, and «field» placeholders in Word paragraphs are
' replaced with values. A family of per-field counters is zeroed by resetCounters when an "...End"
' mark is met and increased by addToFieldCountersAtRepeatOffBookmark when a "...RepeatOff" mark is
' met, so the two calls must be paired by the caller around each group. processRuns rebuilds
' placeholder text across Text elements, because one placeholder can be split over several runs.
Imports DAC_DAL

Partial Public Class MinuteDetails

    ''' <summary>
    ''' Fills the five slots fBookMarkValues(bCount) to fBookMarkValues(bCount + 4), compacting the
    ''' address so empty parts leave no gaps. bCount is ByVal, so the caller's index is not advanced
    ''' here.
    ''' </summary>
    Private Sub setAddressBookmarks(ByVal add As Address, ByVal bCount As Integer)
        ' Index order is premise, street, town, county, country, postcode; a flag is True when
        ' that part is non-empty, and each flag is cleared once its value has been placed in a
        ' slot.
        Dim addressComponents(5) As Boolean
        Dim addressValues(5) As String
        ' Upper bound 4 gives five elements, one per output slot; the array is untyped, hence the
        ' CInt when its contents are used as indices.
        Dim bookmarkCounters(4)
        Dim i As Integer

        ' The flag for country is taken from the code, but the stored value is the looked-up name,
        ' so a code with no match still occupies a slot with an empty string.
        For i = 0 To 5
            Select Case i
                Case 0
                    If add.Premise <> "" Then
                        addressComponents(i) = True
                    Else
                        addressComponents(i) = False
                    End If
                    addressValues(i) = add.Premise
                Case 1
                    If add.Street <> "" Then
                        addressComponents(i) = True
                    Else
                        addressComponents(i) = False
                    End If
                    addressValues(i) = add.Street
                Case 2
                    If add.Town <> "" Then
                        addressComponents(i) = True
                    Else
                        addressComponents(i) = False
                    End If
                    addressValues(i) = add.Town
                Case 3
                    If add.County <> "" Then
                        addressComponents(i) = True
                    Else
                        addressComponents(i) = False
                    End If
                    addressValues(i) = add.County
                Case 4
                    If add.Country <> "" Then
                        addressComponents(i) = True
                    Else
                        addressComponents(i) = False
                    End If
                    ' Runs the database lookup every time an address is processed, even when the
                    ' country flag is False because the code is empty.
                    addressValues(i) = getCountryFromCode(add.Country)
                Case 5
                    If add.Postcode <> "" Then
                        addressComponents(i) = True
                    Else
                        addressComponents(i) = False
                    End If
                    addressValues(i) = add.Postcode
            End Select
        Next

        ' Clears the five target slots first, so any slot left unfilled below ends up empty rather
        ' than keeping an earlier value.
        For i = 0 To bookmarkCounters.Length - 1
            fBookMarkValues(bCount) = ""
            bookmarkCounters(i) = bCount
            bCount += 1
        Next

        ' Each slot takes the first part still flagged, in index order. Example: all six present
        ' gives premise, street, town, county, then postcode in slot 4, and the country is
        ' dropped.
        For i = 0 To bookmarkCounters.Length - 1
            For j As Integer = 0 To addressComponents.Length - 1
                If addressComponents(j) = True Then
                    ' A country name of "Undefined" is replaced by the postcode value, even when
                    ' the postcode is empty, and both parts are consumed.
                    If (j = 4) And (Trim(addressValues(j)) = "Undefined") Then
                        fBookMarkValues(CInt(bookmarkCounters(i))) = addressValues(j + 1)
                        addressComponents(j) = False
                        addressComponents(j + 1) = False
                        Exit For
                    ElseIf j = 4 Then
                        ' In the first three slots the country is placed alone, leaving the
                        ' postcode for the next slot.
                        If i < 3 Then
                            fBookMarkValues(CInt(bookmarkCounters(i))) = addressValues(j)
                            addressComponents(j) = False
                            Exit For
                        Else
                            ' From the fourth slot on, a present postcode wins over the country
                            ' and both are consumed. Example: premise, street, town and country
                            ' with a postcode gives slot 3 = postcode, and slot 4 stays empty.
                            If addressComponents(j + 1) = False Then
                                fBookMarkValues(CInt(bookmarkCounters(i))) = addressValues(j)
                                addressComponents(j) = False
                                Exit For
                            Else
                                fBookMarkValues(CInt(bookmarkCounters(i))) = addressValues(j + 1)
                                addressComponents(j) = False
                                addressComponents(j + 1) = False
                                Exit For
                            End If
                        End If
                    Else
                        ' Covers premise, street, town, county, and a postcode reached on its own
                        ' after its country was already placed.
                        fBookMarkValues(CInt(bookmarkCounters(i))) = addressValues(j)
                        addressComponents(j) = False
                        Exit For
                    End If
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Returns an empty string for an empty code, for a code with no matching row, or when the
    ''' query fails; if several rows match, the last one read wins.
    ''' </summary>
    Private Function getCountryFromCode(ByVal aCode As String) As String
        Dim sql As String
        Dim data As IDataReader = Nothing
        Dim CountryName As String = ""

        If aCode <> "" Then
            ' Single quotes are doubled so the code stays inside the SQL string literal.
            sql = "SELECT country FROM countrycodes WHERE code = '" & aCode.Replace("'", "''") & "' "
            Try
                data = Dac.ExecReader(sql)

                While data.Read
                    CountryName = data("country")
                End While
            Catch ex As Exception
                ' The error is only shown to the user, and the function goes on to return whatever
                ' name was read before the failure.
                MsgBox(ex.Message)
            Finally
                ' Runs on both success and failure so the reader is released even after an
                ' exception.
                If data IsNot Nothing Then data.Dispose()
            End Try
        End If

        Return CountryName
    End Function

    ''' <summary>
    ''' Zeroes every counter of the group named by the end mark; a mark that matches none of the six
    ''' names leaves all counters unchanged.
    ''' </summary>
    Public Sub resetCounters(ByVal bMark As String)
        Select Case bMark
            Case "resignationEnd"
                resDateCtr = 0
                resNameCtr = 0
                resRoleCtr = 0
            Case "appointmentEnd"
                apptDateCtr = 0
                apptNameCtr = 0
                apptRoleCtr = 0
            Case "dividendEnd"
                divPaidCtr = 0
                divAmtCtr = 0
                divValCtr = 0
                divCurCtr = 0
                divHoldCtr = 0
                divSharCtr = 0
                divSharDescCtr = 0
                divRateShareCtr = 0
                divDescCtr = 0
            Case "shareEnd"
                shrCurCtr = 0
                shrDateCtr = 0
                shrNameCtr = 0
                shrDescCtr = 0
                shrNoCtr = 0
                shrPaidCtr = 0
                shrPayableCtr = 0
                shrTotPayableCtr = 0
                shrNomCtr = 0
                shrTypeCtr = 0
            Case "transferEnd"
                shrTranCurCtr = 0
                shrTranDateCtr = 0
                shrTranFromCtr = 0
                shrTranNumCtr = 0
                shrTranPayableCtr = 0
                shrTranToCtr = 0
                shrTranTotPaidCtr = 0
                shrTranTotPayableCtr = 0
                shrTranTypCtr = 0
                shrTranDescCtr = 0
                shrTranNomValCtr = 0
            Case "officerEnd"
                offNameCtr = 0
                offRoleCtr = 0
        End Select
    End Sub

    ''' <summary>
    ''' Increments a counter once for each entry in aList that names a field of the group selected
    ''' by bMark. Names from other groups are ignored, and a name listed twice counts twice.
    ''' </summary>
    Private Sub addToFieldCountersAtRepeatOffBookmark(aList As List(Of String), ByVal bMark As String)
        ' The group Select is re-evaluated for each entry, but bMark does not change, so every
        ' entry is checked against the same group.
        For Each s As String In aList
            Select Case bMark
                Case "appointmentRepeatOff"
                    Select Case s
                        Case "appointmentDate"
                            apptDateCtr += 1
                        Case "appointedName"
                            apptNameCtr += 1
                        Case "appointedRole"
                            apptRoleCtr += 1
                    End Select
                Case "resignationRepeatOff"
                    Select Case s
                        Case "resignationDate"
                            resDateCtr += 1
                        Case "resignedName"
                            resNameCtr += 1
                        Case "resignedRole"
                            resRoleCtr += 1
                    End Select
                Case "dividendRepeatOff"
                    Select Case s
                        Case "dividendPaymentDate"
                            divPaidCtr += 1
                        Case "totalDividendAmount"
                            divAmtCtr += 1
                        Case "nominalShareValue"
                            divValCtr += 1
                        Case "shareCurrency"
                            divCurCtr += 1
                        Case "shareholdersAsOfDate"
                            divHoldCtr += 1
                        Case "shareType"
                            divSharCtr += 1
                        Case "shareDesc"
                            divSharDescCtr += 1
                        Case "dividendRatePerShare"
                            divRateShareCtr += 1
                        Case "dividendDesc"
                            divDescCtr += 1
                    End Select
                Case "shareRepeatOff"
                    Select Case s
                        Case "allottedShareCurrency"
                            shrCurCtr += 1
                        Case "allottedShareDate"
                            shrDateCtr += 1
                        Case "allottedShareholderName"
                            shrNameCtr += 1
                        Case "allottedShareDesc"
                            shrDescCtr += 1
                        Case "allottedNumberOfShares"
                            shrNoCtr += 1
                        Case "allottedTotalPaid"
                            shrPaidCtr += 1
                        Case "allottedAmountPayablePerShare"
                            shrPayableCtr += 1
                        Case "allottedTotalPayable"
                            shrTotPayableCtr += 1
                        Case "allottedNominalShareValue"
                            shrNomCtr += 1
                        Case "allottedShareType"
                            shrTypeCtr += 1
                    End Select
                Case "transferRepeatOff"
                    Select Case s
                        Case "currencyTransferred"
                            shrTranCurCtr += 1
                        Case "dateTransferred"
                            shrTranDateCtr += 1
                        Case "transferredFrom"
                            shrTranFromCtr += 1
                        Case "numberOfSharesTransferred"
                            shrTranNumCtr += 1
                        Case "amountPerShareTransferred"
                            shrTranPayableCtr += 1
                        Case "transferredTo"
                            shrTranToCtr += 1
                        Case "totalPaidTransferred"
                            shrTranTotPaidCtr += 1
                        Case "totalPayableTransferred"
                            shrTranTotPayableCtr += 1
                        Case "shareTypeTransferred"
                            shrTranTypCtr += 1
                        Case "shareDescTransferred"
                            shrTranDescCtr += 1
                        Case "nominalShareValueTransferred"
                            shrTranNomValCtr += 1
                    End Select
                Case "officerRepeatOff"
                    Select Case s
                        Case "officerName"
                            offNameCtr += 1
                        Case "officerRole"
                            offRoleCtr += 1
                    End Select
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Replaces the placeholder «sFieldName» with sFieldValue, even when its text is split over
    ''' several Text elements. The accumulated text must equal the placeholder exactly; any other
    ''' text that builds up with it in the same pieces prevents a match, and the text is left as it
    ''' is.
    ''' </summary>
    Private Sub processRuns(aPar As DocumentFormat.OpenXml.Wordprocessing.Paragraph, sFieldName As String, sFieldValue As String)
        Dim tempString As String
        Dim breakList As New List(Of DocumentFormat.OpenXml.Wordprocessing.Text)
        Dim placeholderText As DocumentFormat.OpenXml.Wordprocessing.Text
        For Each childRun As DocumentFormat.OpenXml.Wordprocessing.Run In aPar.Descendants(Of DocumentFormat.OpenXml.Wordprocessing.Run)()
            For Each childText As DocumentFormat.OpenXml.Wordprocessing.Text In childRun.Descendants(Of DocumentFormat.OpenXml.Wordprocessing.Text)()
                ' tempString starts as Nothing, which the & operator treats as an empty string.
                tempString = tempString & childText.Text
                If (tempString.Contains("«")) AndAlso (tempString.Contains("»")) Then
                    'do tests
                    If tempString = "«" & sFieldName & "»" Then
                        If sFieldName = "venueMeeting" Then
                            ' Each venue line is appended to the current run as a Text element
                            ' followed by a line break, after the placeholder value.
                            Dim strValueSplit() As String = fMeeting.VenueDetails
                            If placeholderText Is Nothing Then
                                ' The whole placeholder sat in a single element, so that element
                                ' simply takes the value.
                                childText.Text = sFieldValue
                            Else
                                placeholderText.Text = sFieldValue
                                For Each txt As DocumentFormat.OpenXml.Wordprocessing.Text In breakList
                                    txt.Text = ""
                                Next
                                childText.Text = ""
                            End If

                            If strValueSplit.Length > 0 Then
                                For i As Integer = 0 To strValueSplit.Length - 1
                                    childRun.AppendChild(New DocumentFormat.OpenXml.Wordprocessing.Text(strValueSplit(i)))
                                    childRun.AppendChild(New DocumentFormat.OpenXml.Wordprocessing.Break)
                                Next
                            End If
                        Else
                            If placeholderText Is Nothing Then
                                childText.Text = sFieldValue
                            Else
                                placeholderText.Text = sFieldValue
                                For Each txt As DocumentFormat.OpenXml.Wordprocessing.Text In breakList
                                    txt.Text = ""
                                Next
                                childText.Text = ""
                            End If
                        End If
                    Else
                        ' do nothing; continue processing
                    End If
                    ' Resets the scan state after any text containing both markers, whether or not
                    ' it matched, so later placeholders in the paragraph are still found.
                    tempString = ""
                    placeholderText = Nothing
                    breakList.Clear()
                ElseIf tempString = childText.Text AndAlso tempString.Contains("«") Then
                    placeholderText = childText
                ElseIf placeholderText Is Nothing Then
                    ' Text before any placeholder starts is discarded, so it cannot spoil a later
                    ' exact match.
                    tempString = ""
                Else
                    ' Middle pieces of a split placeholder, which are blanked once the closing
                    ' marker completes a match.
                    breakList.Add(childText)
                End If
            Next
        Next
    End Sub

End Class
