' Fills the fields of a Word minutes template and deletes a minute's log record. getFieldValue
' turns a field or bookmark name into display text, reading the per-kind arrays at class-level
' counters, or the selected dividend when one is set, and otherwise falls back to the paired
' Bookmarks/BookmarkValues arrays. addFieldToBookmarks and SetAddressBookmarksSimple fill the
' parallel fBookmarks/fBookMarkValues arrays by slot index. AddBreakMarksTo writes venue lines,
' split by breaks, into the runs of any paragraph that holds the venueMeeting field, using the
' Open XML SDK. remove deletes the Minutes_Log row for fRefno through the DAL.
Imports ClientManager_DAL
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing

Partial Public Class MinuteDetails
 
    ''' <summary>
    ''' Returns the text for one template field, chosen by the trimmed name. Each list case reads
    ''' its own array at its own counter, so the counters pick which entry of a repeated section is
    ''' shown. A counter past the last index leaves fieldValue unset and Nothing is returned. Any
    ''' exception is shown in a message box rather than thrown, and the value set so far is still
    ''' returned.
    ''' </summary>
    Private Function getFieldValue(ByVal bmark As String) As String
        Dim fieldValue As String
        Dim val As Integer
        Try
           
            Select Case bmark.Trim
                Case "appointmentDate"
                    ' Bounds guard used by every list case: with 3 dates (indexes 0 to 2) and
                    ' apptDateCtr = 3, 3 > 2 exits the Select and the field stays empty.
                    If apptDateCtr > AppointmentDates.Length - 1 Then Exit Select
                    fieldValue = AppointmentDates(apptDateCtr)

                Case "appointedName"
                    If apptNameCtr > AppointmentNames.Length - 1 Then Exit Select
                    fieldValue = AppointmentNames(apptNameCtr)

                Case "appointedRole"
                    If apptRoleCtr > AppointmentRoles.Length - 1 Then Exit Select
                    fieldValue = AppointmentRoles(apptRoleCtr)

                Case "resignationDate"
                    If resDateCtr > ResignationDates.Length - 1 Then Exit Select
                    fieldValue = fResignationDates(resDateCtr)

                Case "resignedName"
                    If resNameCtr > ResignationNames.Length - 1 Then Exit Select
                    fieldValue = ResignationNames(resNameCtr)

                Case "resignedRole"
                    If resRoleCtr > ResignationRoles.Length - 1 Then Exit Select
                    fieldValue = ResignationRoles(resRoleCtr)

                Case "dividendPaymentDate"
                    ' With no selected dividend the dividend fields come from the arrays at their
                    ' counters. With one selected, every dividend case reads that object and
                    ' ignores the counters.
                    If fMeeting.DividendSelect Is Nothing Then
                        If divPaidCtr > DividendPaymentDates.Length - 1 Then Exit Select
                        fieldValue = DividendPaymentDates(divPaidCtr)
                    Else
                        fieldValue = fMeeting.DividendSelect.PaymentDate
                    End If


                Case "shareCurrency"
                    If fMeeting.DividendSelect Is Nothing Then
                        If divCurCtr > ShareCurrencies.Length - 1 Then Exit Select
                        fieldValue = ShareCurrencies(divCurCtr)
                    Else
                        fieldValue = fMeeting.DividendSelect.ShareCapital.Currency
                    End If


                Case "nominalShareValue"
                    If fMeeting.DividendSelect Is Nothing Then
                        If divValCtr > ShareValues.Length - 1 Then Exit Select
                        Dim divVal As Decimal
                        divVal = System.Convert.ToDecimal(ShareValues(divValCtr))

                        fieldValue = CStr(Decimal.Round(divVal, 2))
                        ' Gives two decimals with a leading zero and a minus sign, never
                        ' parentheses, for negatives. So 0.5 becomes "0.50" and -3 becomes
                        ' "-3.00", with separators taken from the current culture.
                        fieldValue = FormatNumber(divVal, 2, TriState.True, TriState.False)
                    Else
                        ' Decimal.Round(x, 2) rounds halves to even, so 2.345 becomes 2.34 and
                        ' 2.355 becomes 2.36, before formatting to two places.
                        fieldValue = FormatNumber(Decimal.Round(System.Convert.ToDecimal(fMeeting.DividendSelect.ShareCapital.NominalShareValue), 2), 2, TriState.True, TriState.False)
                    End If

                Case "totalDividendAmount"
                    If fMeeting.DividendSelect Is Nothing Then
                        If divAmtCtr > DividendAmounts.Length - 1 Then Exit Select
                        fieldValue = FormatNumber(Decimal.Round(System.Convert.ToDecimal(DividendAmounts(divAmtCtr)), 2), 2, TriState.True, TriState.False)
                    Else
                        fieldValue = FormatNumber(Decimal.Round(System.Convert.ToDecimal(fMeeting.DividendSelect.TotalRate), 2), 2, TriState.True, TriState.False)
                    End If


                Case "shareholdersAsOfDate"
                    If fMeeting.DividendSelect Is Nothing Then
                        If divHoldCtr > ShareHoldersAsOfDates.Length - 1 Then Exit Select
                        fieldValue = ShareHoldersAsOfDates(divHoldCtr)
                    Else
                        fieldValue = fMeeting.DividendSelect.Holdexdate
                    End If

                Case "shareType"
                    If fMeeting.DividendSelect Is Nothing Then
                        If divSharCtr > ShareClasses.Length - 1 Then Exit Select
                        ' Share type code 0 shows as Ordinary. Any other code shows as Preferred,
                        ' and the same rule is used for the allotment and transfer share types.
                        If ShareClasses(divSharCtr) = 0 Then
                            fieldValue = "Ordinary"
                        Else
                            fieldValue = "Preferred"
                        End If
                    Else
                        If fMeeting.DividendSelect.ShareCapital.ShareType = 0 Then
                            fieldValue = "Ordinary"
                        Else
                            fieldValue = "Preferred"
                        End If
                    End If

                Case "shareDesc"
                    If fMeeting.DividendSelect Is Nothing Then
                        If divSharDescCtr > fShareDesc.Length - 1 Then Exit Select
                        fieldValue = fShareDesc(divSharDescCtr)
                    Else
                        fieldValue = fMeeting.DividendSelect.ShareCapital.ShareClass
                    End If


                Case "dividendRatePerShare"
                    If fMeeting.DividendSelect Is Nothing Then
                        If divRateShareCtr > fDividendRatePerShare.Length - 1 Then Exit Select
                        fieldValue = FormatNumber(Decimal.Round(System.Convert.ToDecimal(fDividendRatePerShare(divRateShareCtr)), 2), 2, TriState.True, TriState.False)
                    Else
                        fieldValue = FormatNumber(Decimal.Round(System.Convert.ToDecimal(fMeeting.DividendSelect.getDividendRatePerShare), 2), 2, TriState.True, TriState.False)
                    End If

                Case "dividendDesc"
                    If fMeeting.DividendSelect Is Nothing Then
                        If divDescCtr > fDividendDesc.Length - 1 Then Exit Select
                        fieldValue = fDividendDesc(divDescCtr)
                    Else
                        fieldValue = fMeeting.DividendSelect.DescriptionofDiv
                    End If

                Case "officerName"
                    If offNameCtr > OfficerNames.Length - 1 Then Exit Select
                    fieldValue = OfficerNames(offNameCtr)

                Case "officerRole"
                    If offRoleCtr > OfficerRoles.Length - 1 Then Exit Select
                    fieldValue = OfficerRoles(offRoleCtr)

                Case "allottedShareDate"
                    If shrDateCtr > fShareAllotmentDates.Length - 1 Then Exit Select
                    fieldValue = fShareAllotmentDates(shrDateCtr)

                Case "allottedShareholderName"
                    If shrNameCtr > fShareAllotmentNames.Length - 1 Then Exit Select
                    fieldValue = fShareAllotmentNames(shrNameCtr)

                Case "allottedNumberOfShares"
                    If shrNoCtr > fShareAllotmentNumberOfShares.Length - 1 Then Exit Select
                    fieldValue = fShareAllotmentNumberOfShares(shrNoCtr)

                Case "allottedAmountPayablePerShare"
                    If shrPayableCtr > fShareAllotmentPayableByShareAmounts.Length - 1 Then Exit Select
                    fieldValue = FormatNumber(Decimal.Round(System.Convert.ToDecimal(fShareAllotmentPayableByShareAmounts(shrPayableCtr)), 2), 2, TriState.True, TriState.False)

                Case "allottedShareType"
                    If shrTypeCtr > fShareAllotmentShareTypes.Length - 1 Then Exit Select
                    ' Same 0-to-Ordinary, otherwise-Preferred mapping as the dividend share type,
                    ' applied to the allotment array at shrTypeCtr.
                    If fShareAllotmentShareTypes(shrTypeCtr) = 0 Then
                        fieldValue = "Ordinary"
                    Else
                        fieldValue = "Preferred"
                    End If
                Case "allottedShareDesc"
                    If shrDescCtr > fShareAllotmentDesc.Length - 1 Then Exit Select
                    fieldValue = fShareAllotmentDesc(shrDescCtr)

                Case "allottedShareCurrency"
                    If shrCurCtr > fShareAllotmentShareCurrencies.Length - 1 Then Exit Select
                    fieldValue = fShareAllotmentShareCurrencies(shrCurCtr)


                Case "allottedTotalPayable"
                    If shrTotPayableCtr > fShareAllotmentTotalPayable.Length - 1 Then Exit Select
                    fieldValue = FormatNumber(Decimal.Round(System.Convert.ToDecimal(fShareAllotmentTotalPayable(shrTotPayableCtr)), 2), 2, TriState.True, TriState.False)

                Case "allottedTotalPaid"
                    If shrPaidCtr > fShareAllotmentTotalPaid.Length - 1 Then Exit Select
                    fieldValue = FormatNumber(Decimal.Round(System.Convert.ToDecimal(fShareAllotmentTotalPaid(shrPaidCtr)), 2), 2, TriState.True, TriState.False)


                Case "allottedNominalShareValue"
                    If shrNomCtr > fShareAllotmentNominalValue.Length - 1 Then Exit Select
                    fieldValue = FormatNumber(Decimal.Round(System.Convert.ToDecimal(fShareAllotmentNominalValue(shrNomCtr)), 2), 2, TriState.True, TriState.False)
                Case "dateTransferred"
                    If shrTranDateCtr > fShareTransferDates.Length - 1 Then Exit Select
                    fieldValue = fShareTransferDates(shrTranDateCtr)
                Case "shareTypeTransferred"
                    If shrTranTypCtr > fShareTransferTypes.Length - 1 Then Exit Select
                    If fShareTransferTypes(shrTranTypCtr) = 0 Then
                        fieldValue = "Ordinary"
                    Else
                        fieldValue = "Preferred"
                    End If

                Case "shareDescTransferred"
                    If shrTranDescCtr > fShareTransferDesc.Length - 1 Then Exit Select
                    fieldValue = fShareTransferDesc(shrTranDescCtr)

                Case "numberOfSharesTransferred"
                    If shrTranNumCtr > fShareTransferNumberOfShares.Length - 1 Then Exit Select
                    fieldValue = fShareTransferNumberOfShares(shrTranNumCtr)

                Case "nominalShareValueTransferred"
                    If shrTranNomValCtr > fShareTransferNominalValues.Length - 1 Then Exit Select
                    ' Rounding twice to 2 places gives the same value as rounding once, so the
                    ' output matches the other currency fields.
                    fieldValue = FormatNumber(Decimal.Round(Decimal.Round(System.Convert.ToDecimal(fShareTransferNominalValues(shrTranNomValCtr)), 2), 2), 2, TriState.True, TriState.False)

                Case "currencyTransferred"
                    If shrTranCurCtr > fShareTransferCurrencies.Length - 1 Then Exit Select
                    fieldValue = fShareTransferCurrencies(shrTranCurCtr)

                Case "amountPerShareTransferred"
                    If shrTranPayableCtr > fShareTransferPayableByShareAmounts.Length - 1 Then Exit Select
                    fieldValue = FormatNumber(Decimal.Round(Decimal.Round(System.Convert.ToDecimal(fShareTransferPayableByShareAmounts(shrTranPayableCtr)), 2), 2), 2, TriState.True, TriState.False)

                Case "totalPayableTransferred"
                    If shrTranTotPayableCtr > fShareTransferTotalPayable.Length - 1 Then Exit Select
                    fieldValue = FormatNumber(Decimal.Round(Decimal.Round(System.Convert.ToDecimal(fShareTransferTotalPayable(shrTranTotPayableCtr)), 2), 2), 2, TriState.True, TriState.False)

                Case "totalPaidTransferred"
                    If shrTranTotPaidCtr > fShareTransferTotalPaid.Length - 1 Then Exit Select
                    fieldValue = FormatNumber(Decimal.Round(Decimal.Round(System.Convert.ToDecimal(fShareTransferTotalPaid(shrTranTotPaidCtr)), 2), 2), 2, TriState.True, TriState.False)

                Case "transferredFrom"
                    If shrTranFromCtr > fShareTransferFroms.Length - 1 Then Exit Select
                    fieldValue = fShareTransferFroms(shrTranFromCtr)

                Case "transferredTo"
                    If shrTranToCtr > fShareTransferTos.Length - 1 Then Exit Select
                    fieldValue = fShareTransferTos(shrTranToCtr)

                Case Else
                    ' Names with no case of their own come from the Bookmarks/BookmarkValues pair.
                    ' A name not in Bookmarks gives -1 from IndexOf, and then no value is read and
                    ' Nothing is returned.
                    val = Array.IndexOf(Bookmarks, bmark)
                    If val >= 0 Then fieldValue = BookmarkValues(val)

            End Select

        Catch ex As Exception
            ' The error is only displayed; the caller cannot tell a failed lookup from a field
            ' with no value, because both return Nothing or an earlier value.
            MsgBox(ex.Message)
        End Try
        ' A time-only value of "00:00:00" is shown as blank. An unset fieldValue compares unequal
        ' here and is returned as Nothing.
        If fieldValue = "00:00:00" Then fieldValue = ""
        Return fieldValue
    End Function

    ''' <summary>
    ''' bCount is both the index to write and, after the call, the new count. With bCount = 0 both
    ''' arrays are resized to length 1, slot 0 is filled and the caller's bCount becomes 1, so
    ''' repeated calls append in order. ReDim Preserve copies both arrays on each call.
    ''' </summary>
    Private Sub addFieldToBookmarks(ByVal sField As String, ByRef bCount As Integer, ByVal sValue As String)
        ReDim Preserve fBookmarks(bCount)
        ReDim Preserve fBookMarkValues(bCount)
        fBookmarks(bCount) = sField
        fBookMarkValues(bCount) = sValue
        bCount = bCount + 1
    End Sub
    ''' <summary>
    ''' Returns True when the delete affects at least one row, and False when no row has that refno.
    ''' </summary>
    Public Function remove() As Boolean
        Dim SQL As String
        Dim ctr As Integer
        SQL = "DELETE FROM Minutes_Log WHERE refno = " + fRefno.ToString
        Try
            ' If ExecNonQuery throws, ctr keeps its default of 0. The Finally block still runs,
            ' but the rethrown exception reaches the caller instead of the False value.
            ctr = DAC_DAL.Dac.ExecNonQuery(SQL)
        Catch ex As Exception
            Throw ex
        Finally
            If ctr > 0 Then
                remove = True
            Else
                remove = False
            End If
        End Try
    End Function


    ''' <summary>
    ''' Finds paragraphs holding a venueMeeting field, as either a simple field or a field code, and
    ''' appends the venue lines to every run in that paragraph. An empty array leaves the body
    ''' untouched. Because each run gets the full set, a paragraph with two runs receives the lines
    ''' twice.
    ''' </summary>
    Private Sub AddBreakMarksTo(ByVal aVenueArray As String(), ByVal oBody As Body)
        If aVenueArray.Length > 0 Then
            'Loop through each paragraph
            For Each para In oBody.Descendants(Of Paragraph)

                'Loop through each simple field
                For Each element In para.Descendants(Of SimpleField)
                    'if bookmark at this simple field insert text
                    If GetFieldName(element) = "venueMeeting" Then
                        'loop through all runs within the paragraph
                        For Each oRun In para.Descendants(Of Run)
                            ' Each line is followed by a Break, so {"Hall", "Main St"} yields
                            ' Text, Break, Text, Break, with a trailing break after the last line.
                            For i = 0 To aVenueArray.Length - 1
                                oRun.AppendChild(New Text(aVenueArray(i)))
                                oRun.AppendChild(New Break())
                            Next
                           
                        Next

                        ' Continue For moves to the next field in this paragraph, not to the next
                        ' paragraph. A second venueMeeting field in the same paragraph appends the
                        ' lines again.
                        Continue For
                    End If
                Next

                'Loop through all field codes in this paragraph
                For Each element In para.Descendants(Of FieldCode)
                    'if bookmark at this field code insert text
                    If GetFieldName(element) = "venueMeeting" Then
                        'loop through all runs within the paragraph
                        For Each oRun In para.Descendants(Of Run)
                            For i = 0 To aVenueArray.Length - 1
                                oRun.AppendChild(New Text(aVenueArray(i)))
                                oRun.AppendChild(New Break())
                            Next
                           
                        Next

                        ' Continues the field-code loop in the same way, so a paragraph that has
                        ' both a simple field and a field code named venueMeeting gets the lines
                        ' from each loop.
                        Continue For
                    End If
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' Writes the non-empty parts of an address into fBookMarkValues, starting at slot iCount, in
    ''' the order premise, street, town, county, country, postcode, then blanks the rest through
    ''' imax. iCount is passed ByVal, so the caller's counter does not move. fBookMarkValues must
    ''' already reach index imax.
    ''' </summary>
    Private Sub SetAddressBookmarksSimple(ByVal add As Address, ByVal iCount As Integer, ByVal imax As Integer)
        If Not String.IsNullOrEmpty(add.Premise) Then
            fBookMarkValues(iCount) = add.Premise
            iCount = iCount + 1
        End If
        If Not String.IsNullOrEmpty(add.Street) Then
            fBookMarkValues(iCount) = add.Street
            iCount = iCount + 1
        End If
        If Not String.IsNullOrEmpty(add.Town) Then
            fBookMarkValues(iCount) = add.Town
            iCount = iCount + 1
        End If
        If Not String.IsNullOrEmpty(add.County) Then
            fBookMarkValues(iCount) = add.County
            iCount = iCount + 1
        End If
        ' The country is written only if there is no postcode or a slot is still free before imax.
        ' This keeps the last slot for the postcode. Example: iCount = 5 and imax = 9; premise,
        ' street and town fill 5 to 7. With iCount at 8, which is less than 9, the country goes in
        ' 8 and the postcode in 9. If the county had also filled 8, iCount would be 9 and the
        ' country would be skipped.
        If (String.IsNullOrEmpty(add.Postcode)) Or iCount < imax Then
            If Not String.IsNullOrEmpty(add.Country) Then
                ' A country code of "UNDEF" is never written. Other codes are converted to a name
                ' by getCountryFromCode before storing.
                If Not add.Country = "UNDEF" Then
                    fBookMarkValues(iCount) = getCountryFromCode(add.Country)
                    iCount = iCount + 1
                End If

            End If
        End If
        If Not String.IsNullOrEmpty(add.Postcode) Then
            fBookMarkValues(iCount) = add.Postcode
            iCount = iCount + 1
        End If

        ' Clears any slots left over from earlier values, up to imax inclusive. When iCount is
        ' already past imax, as after the example above (10 > 9), the loop does nothing.
        For i As Integer = iCount To imax
            fBookMarkValues(i) = String.Empty
        Next

    End Sub
End Class
