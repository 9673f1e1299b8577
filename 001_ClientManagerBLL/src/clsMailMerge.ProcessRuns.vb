' Fills Word merge fields inside a paragraph through the Open XML SDK and keeps per-field counters
' for repeated blocks. processRuns walks the paragraph's Text elements in order and joins pieces
' that one «field» marker spans across several runs. When the joined text is exactly the requested
' marker, it writes the value into one piece and blanks the others. For the venue and shareholder
' address fields it can also add the address lines after the value.
' addToFieldCountersAtRepeatOffBookmark raises counters held on the class, chosen by the bookmark
' that closes a repeated block, so each call adds to the totals from earlier calls.
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing
Partial Public Class clsMailMerge

    ''' <summary>
    ''' Handles one field name and value per call. sAllRuns gathers text since the last reset,
    ''' aMergeFld is the Text that held the opening «, and aMergeFldList holds that Text plus each
    ''' later piece of the same marker. For example, "«", "name", "»" in three runs build "«", then
    ''' "«name", then "«name»". The first piece becomes aMergeFld, the second joins the list, and
    ''' the third completes the match, so the first two are blanked and the third receives the
    ''' value.
    ''' </summary>
    Private Sub processRuns(ByVal aPar As Paragraph, ByVal sFieldName As String, ByVal sFieldValue As String, ByVal oDoc As MailMergeDocument)
        Dim sAllRuns As String
        Dim aMergeFld As Text
        Dim aMergeFldList As New List(Of Text)
        Dim addressList() As String

        ' Descendants yields runs and their texts in document order, which is what lets pieces
        ' from consecutive runs be joined into one marker.
        For Each aRun As Run In aPar.Descendants(Of Run)()
            For Each aText As Text In aRun.Descendants(Of Text)()
                sAllRuns += aText.Text
                ' Once both guillemets are present the marker is complete, whether or not it names
                ' this field, and the state is reset below either way so the next marker starts
                ' fresh.
                If sAllRuns.Contains("«") AndAlso sAllRuns.Contains("»") Then
                    ' Only an exact match is replaced; a marker for another field, or joined text
                    ' with extra words around the marker, is left as it is.
                    If sAllRuns = "«" & sFieldName & "»" Then
                        Select Case sFieldName
                            Case "venueMeeting"
                                'found one, replace contents of aRun
                                If oDoc.VenueDetails IsNot Nothing Then
                                    addressList = oDoc.VenueDetails
                                    ' With no aMergeFld the whole marker sat in this one Text, so
                                    ' overwriting it is enough.
                                    If aMergeFld Is Nothing Then
                                        aText.Text = sFieldValue
                                    Else
                                        ' The list includes aMergeFld itself, so it is blanked
                                        ' here and then given the value, which leaves the value in
                                        ' the opening piece and the closing piece empty.
                                        For Each aTextEl As Text In aMergeFldList
                                            aTextEl.Text = ""
                                        Next
                                        aMergeFld.Text = sFieldValue
                                        aText.Text = ""
                                    End If
                                    ' Each address line goes after the value in the run that held
                                    ' the closing », as a Text followed by a Break, so the lines
                                    ' stack under the value; an empty array adds nothing.
                                    If addressList.Length > 0 Then
                                        Dim ctr As Integer = 0
                                        While ctr <= addressList.Length - 1
                                            aRun.AppendChild(New Text(addressList(ctr)))
                                            aRun.AppendChild(New Break)
                                            ctr += 1
                                        End While
                                    End If
                                Else
                                    ' Without venue details the field falls back to plain
                                    ' replacement: earlier pieces are blanked and the value goes
                                    ' into the closing piece.
                                    For Each aTextEl As Text In aMergeFldList
                                        aTextEl.Text = ""
                                    Next
                                    aText.Text = sFieldValue
                                End If
                            Case "shareCertificateShareholderAddress"
                                'found one, replace contents of aRun
                                If oDoc.ShareholdersAddress IsNot Nothing Then
                                    'check the address style
                                    If oDoc.GetShareholderAddressStyle = 3 Then
                                        addressList = oDoc.ShareholdersAddress
                                        If aMergeFld Is Nothing Then
                                            aText.Text = sFieldValue
                                        Else
                                            For Each aTextEl As Text In aMergeFldList
                                                aTextEl.Text = ""
                                            Next
                                            aMergeFld.Text = sFieldValue
                                            aText.Text = ""
                                        End If
                                        If addressList.Length > 0 Then
                                            Dim ctr As Integer = 0
                                            While ctr <= addressList.Length - 1
                                                aRun.AppendChild(New Text(addressList(ctr)))
                                                aRun.AppendChild(New Break)
                                                ctr += 1
                                            End While
                                        End If
                                    Else
                                        If aMergeFld Is Nothing Then
                                            aText.Text = sFieldValue
                                        Else
                                            For Each aTextEl As Text In aMergeFldList
                                                aTextEl.Text = ""
                                            Next
                                            aMergeFld.Text = sFieldValue
                                            aText.Text = ""
                                        End If
                                    End If
                                Else
                                    ' Same fallback as the venue field when no address is present:
                                    ' the value lands in the closing piece.
                                    For Each aTextEl As Text In aMergeFldList
                                        aTextEl.Text = ""
                                    Next
                                    aText.Text = sFieldValue
                                End If
                            Case Else
                                'existing behaviour
                                If aMergeFld Is Nothing Then
                                    aText.Text = sFieldValue
                                Else
                                    For Each aTextEl As Text In aMergeFldList
                                        aTextEl.Text = ""
                                    Next
                                    aText.Text = sFieldValue
                                End If


                        End Select
                    End If
                    ' Resetting after any complete marker means its text can never prefix the next
                    ' marker and spoil the exact comparison above.
                    sAllRuns = ""
                    aMergeFld = Nothing
                    aMergeFldList.Clear()
                Else
                    ' When no marker is open, sAllRuns equals this piece's text, so this test
                    ' effectively asks whether the piece holds «. Any text before the « in the
                    ' same Text is carried along and is blanked with the marker if it matches.
                    If sAllRuns = aText.Text AndAlso sAllRuns.Contains("«") Then
                        'start of merge field
                        aMergeFld = aText
                        aMergeFldList.Add(aText)

                    Else
                        ' A piece without « that arrives with no open marker is dropped from
                        ' sAllRuns; inside an open marker, pieces are kept so they can be blanked
                        ' once the marker completes.
                        If aMergeFld Is Nothing Then
                            'reset it, new line is not part of a merge field
                            sAllRuns = ""
                        Else
                            'append it, this has the text value for the merge field
                            aMergeFldList.Add(aText)
                        End If
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' For each name in aList, raises by one the counter that matches both the bookmark closing a
    ''' repeated block and that field name. Names or bookmarks not listed below are ignored, and a
    ''' name that appears twice in aList raises its counter twice.
    ''' </summary>
    Private Sub addToFieldCountersAtRepeatOffBookmark(ByVal aList As List(Of String), ByVal bMark As String)
        'this is overloaded for all items that must be repeated till no more
        For Each item As String In aList
            ' The outer Select is on the bookmark, so a field name is counted only under the block
            ' it belongs to, even if the same list is passed with a different bookmark.
            Select Case bMark
                Case "appointmentRepeatOff"
                    Select Case item
                        Case "appointmentDate"
                            apptDateCtr += 1
                        Case "appointedName"
                            apptNameCtr += 1
                        Case "appointedRole"
                            apptRoleCtr += 1
                    End Select
                Case "resignationRepeatOff"
                    Select Case item
                        Case "resignationDate"
                            resDateCtr += 1
                        Case "resignedName"
                            resNameCtr += 1
                        Case "resignedRole"
                            resRoleCtr += 1
                    End Select
                Case "dividendRepeatOff"
                    Select Case item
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
                    Select Case item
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
                    Select Case item
                        Case "amountPerShareTransferred"
                            shrTranPayableCtr += 1
                        Case "currencyTransferred"
                            shrTranCurCtr += 1
                        Case "dateTransferred"
                            shrTranDateCtr += 1
                        Case "nominalShareValueTransferred"
                            shrTranNomValCtr += 1
                        Case "numberOfSharesTransferred"
                            shrTranNumCtr += 1
                        Case "totalPaidTransferred"
                            shrTranTotPaidCtr += 1
                        Case "totalPayableTransferred"
                            shrTranTotPayableCtr += 1
                        Case "shareDescTransferred"
                            shrTranDescCtr += 1
                        Case "shareTypeTransferred"
                            shrTranTypCtr += 1
                        Case "transferredFrom"
                            shrTranFromCtr += 1
                        Case "transferredTo"
                            shrTranToCtr += 1
                    End Select
                Case "officerRepeatOff"
                    Select Case item
                        Case "officerName"
                            offNameCtr += 1
                        Case "officerRole"
                            offRoleCtr += 1
                    End Select
            End Select
        Next
    End Sub

End Class
