' Decides, paragraph by paragraph, which parts of a meeting minute Word document are dropped or
' repeated, based on bookmark names and the item counts held in fMeeting. Section Start and End
' bookmarks record an empty section's paragraphs in lstParagraphsRemoved. RepeatOn and RepeatOff
' bookmarks collect paragraphs into one list per section when there is more than one item. Both
' routines share the bNo flags: an opening bookmark sets a flag and a closing bookmark clears it,
' so other bookmarked paragraphs in between join the same list.
' addParagraphsAfterRepeatOffBookmark then clones the collected block after the RepeatOff
' paragraph, and any End bookmark resets all lists.
Imports ClientManager_BLL.MinuteDetails
Imports DAC_DAL

Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing


Partial Public Class MinuteDetails

    ''' <summary>
    ''' Called with a bookmark name and its paragraph. For an empty section, the Start bookmark
    ''' turns that section's flag on and the End bookmark turns it off, and both paragraphs are
    ''' recorded for removal. Any other bookmark name found while a flag is on is recorded too, so
    ''' the whole span from Start to End ends up in lstParagraphsRemoved. A section with data leaves
    ''' its flag untouched. Exceptions are shown in a message box and not passed to the caller.
    ''' </summary>
    Private Sub checkForRemovalofParagraphWithField(ByVal bMark As String, ByVal aPar As Paragraph, ByVal bField As Boolean)
        ' Counts share or transfer classes whose lists are non-empty; only one of the two branches
        ' that use it runs per call.
        Dim iCount As Integer = 0
        Try
            Select Case bMark
                Case "officerStart", "officerEnd"
                    ' Nothing and an empty list are treated alike, so either one removes the
                    ' section.
                    If fMeeting.OfficersPresent Is Nothing OrElse fMeeting.OfficersPresent.Count = 0 Then    'if there are no officers don't show the list
                        ' On at the Start and off at the End, so paragraphs after the End bookmark
                        ' are kept again.
                        If bMark = "officerEnd" Then
                            bNoOffs = False
                        Else
                            bNoOffs = True
                        End If
                        lstParagraphsRemoved.Add(aPar) 'And record it 
                    End If
                Case "appointmentStart", "appointmentEnd"
                    If fMeeting.AppointedOfficers Is Nothing OrElse fMeeting.AppointedOfficers.Count = 0 Then
                        If bMark = "appointmentEnd" Then
                            bNoAppts = False
                        Else
                            bNoAppts = True
                        End If
                        lstParagraphsRemoved.Add(aPar)
                    End If
                Case "resignationStart", "resignationEnd"
                    If fMeeting.ResignedOfficers Is Nothing OrElse fMeeting.ResignedOfficers.Count = 0 Then
                        If bMark = "resignationEnd" Then
                            bNoResigs = False
                        Else
                            bNoResigs = True
                        End If
                        lstParagraphsRemoved.Add(aPar)
                    End If
                Case "dividendStart", "dividendEnd"
                    ' Dividends are removed only when none were paid and DividendSelect is also
                    ' Nothing; a set DividendSelect keeps the section even with an empty
                    ' DividendsPaid.
                    If (fMeeting.DividendsPaid Is Nothing OrElse fMeeting.DividendsPaid.Count = 0) And fMeeting.DividendSelect Is Nothing Then
                        If bMark = "dividendEnd" Then
                            bNoDivs = False
                        Else
                            bNoDivs = True
                        End If
                        lstParagraphsRemoved.Add(aPar)
                    End If
                Case "shareStart", "shareEnd"
                    ' A dictionary with keys still counts as empty when every key's list has no
                    ' entries, so the Else branch counts the non-empty lists.
                    If fMeeting.ShareDetails Is Nothing OrElse fMeeting.ShareDetails.Keys.Count = 0 Then
                        If bMark = "shareEnd" Then
                            bNoShars = False
                        Else
                            bNoShars = True
                        End If
                        lstParagraphsRemoved.Add(aPar)
                    Else
                        ' Example: two classes with 0 and 0 entries give iCount 0 and the section
                        ' is removed; 0 and 2 entries give iCount 1 and it stays.
                        For i As Integer = 0 To fMeeting.ShareDetails.Keys.Count - 1
                            If fMeeting.ShareDetails.Values(i).Count <> 0 Then iCount += 1
                        Next
                        If iCount = 0 Then
                            If bMark = "shareEnd" Then
                                bNoShars = False
                            Else
                                bNoShars = True
                            End If
                            lstParagraphsRemoved.Add(aPar)
                        End If
                    End If
                Case "transferStart", "transferEnd"
                    If fMeeting.ShareTransferDetails Is Nothing OrElse fMeeting.ShareTransferDetails.Keys.Count = 0 Then
                        If bMark = "transferEnd" Then
                            bNoTrans = False
                        Else
                            bNoTrans = True
                        End If
                        lstParagraphsRemoved.Add(aPar)
                    Else
                        For i As Integer = 0 To fMeeting.ShareTransferDetails.Keys.Count - 1
                            If fMeeting.ShareTransferDetails.Values(i).Count <> 0 Then iCount += 1
                        Next
                        If iCount = 0 Then
                            If bMark = "transferEnd" Then
                                bNoTrans = False
                            Else
                                bNoTrans = True
                            End If
                            lstParagraphsRemoved.Add(aPar)
                        End If
                    End If

                Case Else
                    ' Reached for bookmarks that are not section boundaries. While any section's
                    ' flag is on, the paragraph lies inside a section being removed; one flag is
                    ' enough, whichever section it belongs to.
                    If bNoAppts OrElse bNoResigs OrElse bNoDivs OrElse bNoShars OrElse bNoTrans OrElse bNoOffs Then
                        ' Paragraphs flagged by bSimpField or bFieldCd are kept even inside a
                        ' removed section.
                        If bSimpField = False AndAlso bFieldCd = False Then   ' Temp fix
                            lstParagraphsRemoved.Add(aPar) 'And record it 
                            bField = True
                        End If
                    End If
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the paragraphs of a repeated block. A RepeatOn bookmark of a section with more than
    ''' one item sets its flag and a RepeatOff clears it, with both paragraphs joining that
    ''' section's list. While a flag is on, every other bookmarked paragraph joins the list as well.
    ''' For officers, appointments, resignations and dividends, one item or none collects nothing,
    ''' because the paragraphs already in the document serve the single item. The lists are consumed
    ''' by addParagraphsAfterRepeatOffBookmark.
    ''' </summary>
    Private Sub checkForAdditionOfParagraph(ByVal bMark As String, ByVal aPar As Paragraph, ByVal bField As Boolean)
        Dim iCount As Integer = 0
        Select Case bMark
            Case "officerRepeatOn", "officerRepeatOff"
                ' Count must exceed one; a single officer is served by the paragraph already in
                ' the document.
                If Not fMeeting.OfficersPresent Is Nothing AndAlso fMeeting.OfficersPresent.Count > 1 Then ' present officer needs to be added once for each Officer
                    If bMark = "officerRepeatOff" Then
                        bNoOffs = False
                        lstOfficerParasAdded.Add(aPar)
                    Else
                        bNoOffs = True
                        lstOfficerParasAdded.Add(aPar)
                    End If
                End If
            Case "appointmentRepeatOn", "appointmentRepeatOff"
                If Not fMeeting.AppointedOfficers Is Nothing AndAlso fMeeting.AppointedOfficers.Count > 1 Then
                    If bMark = "appointmentRepeatOff" Then
                        bNoAppts = False
                        lstApptParasAdded.Add(aPar)
                    Else
                        bNoAppts = True
                        lstApptParasAdded.Add(aPar)
                    End If
                End If
            Case "resignationRepeatOn", "resignationRepeatOff"
                If Not fMeeting.ResignedOfficers Is Nothing AndAlso fMeeting.ResignedOfficers.Count > 1 Then
                    If bMark = "resignationRepeatOff" Then
                        bNoResigs = False
                        lstResignationsParasAdded.Add(aPar)
                    Else
                        bNoResigs = True
                        lstResignationsParasAdded.Add(aPar)
                    End If
                End If
            Case "dividendRepeatOn", "dividendRepeatOff"
                ' Repeats dividends only when DividendSelect is Nothing and more than one dividend
                ' was paid; the DividendSelect test appears twice with the same effect.
                If fMeeting.DividendSelect Is Nothing AndAlso (Not fMeeting.DividendsPaid Is Nothing AndAlso fMeeting.DividendsPaid.Count > 1) And fMeeting.DividendSelect Is Nothing Then
                    If bMark = "dividendRepeatOff" Then
                        bNoDivs = False
                        lstDivsParasAdded.Add(aPar)
                    Else
                        bNoDivs = True
                        lstDivsParasAdded.Add(aPar)
                    End If
                End If
            Case "shareRepeatOn", "shareRepeatOff"
                ' Share allotments repeat when there are two or more classes, or else when the
                ' only class has at least one entry. In the first case iCount stays zero, so the
                ' paragraph is not added twice.
                If Not fMeeting.ShareDetails Is Nothing AndAlso fMeeting.ShareDetails.Keys.Count > 1 Then ' If there is more than one type of share allotment
                    If bMark = "shareRepeatOff" Then
                        bNoShars = False
                        lstShareAllotParasAdded.Add(aPar)
                    Else
                        bNoShars = True
                        lstShareAllotParasAdded.Add(aPar)
                    End If
                ElseIf Not fMeeting.ShareDetails Is Nothing Then
                    ' With exactly one class, iCount becomes 1 if its list is non-empty; with no
                    ' classes the loop does not run.
                    For i As Integer = 0 To fMeeting.ShareDetails.Keys.Count - 1
                        If fMeeting.ShareDetails.Values(i).Count <> 0 Then iCount += 1 'If there is only one type of allotment, but it has multiple shareholders
                    Next
                End If
                ' Example: one class with three shareholders gives iCount 1, so the paragraph is
                ' collected, and addParagraphsAfterRepeatOffBookmark later makes one block per
                ' shareholder.
                If iCount <> 0 Then
                    If bMark = "shareRepeatOff" Then
                        bNoShars = False
                        lstShareAllotParasAdded.Add(aPar)
                    Else
                        bNoShars = True
                        lstShareAllotParasAdded.Add(aPar)
                    End If
                End If

            Case "transferRepeatOn", "transferRepeatOff"
                ' Same rule as for share allotments, applied to ShareTransferDetails.
                If Not fMeeting.ShareTransferDetails Is Nothing AndAlso fMeeting.ShareTransferDetails.Keys.Count > 1 Then
                    If bMark = "transferRepeatOff" Then
                        bNoTrans = False
                        lstShareTransParasAdded.Add(aPar)
                    Else
                        bNoTrans = True
                        lstShareTransParasAdded.Add(aPar)
                    End If
                ElseIf Not fMeeting.ShareTransferDetails Is Nothing Then
                    For i As Integer = 0 To fMeeting.ShareTransferDetails.Keys.Count - 1
                        If fMeeting.ShareTransferDetails.Values(i).Count <> 0 Then iCount += 1 'If there is only one type of allotment, but it has multiple shareholders
                    Next
                End If
                If iCount <> 0 Then
                    If bMark = "transferRepeatOff" Then
                        bNoTrans = False
                        lstShareTransParasAdded.Add(aPar)
                    Else
                        bNoTrans = True
                        lstShareTransParasAdded.Add(aPar)
                    End If
                End If

            Case Else
                ' Each open flag adds the paragraph to its own list, so a paragraph inside two
                ' open blocks is collected for both. Paragraphs flagged by bSimpField or bFieldCd
                ' are left out.
                If bNoOffs AndAlso bSimpField = False AndAlso bFieldCd = False Then  'Add officer paragraph again with bookmarks removed, Temp fix to exclude from repeat
                    lstOfficerParasAdded.Add(aPar)
                    bField = True
                End If
                If bNoAppts AndAlso bSimpField = False AndAlso bFieldCd = False Then  'Add appt paragraph again (with Bookmarks removed)
                    lstApptParasAdded.Add(aPar)
                    bField = True
                End If
                If bNoResigs AndAlso bSimpField = False AndAlso bFieldCd = False Then  'Add resig paragraph again (with bookmarks removed)
                    lstResignationsParasAdded.Add(aPar)
                    bField = True
                End If
                If bNoDivs AndAlso bSimpField = False AndAlso bFieldCd = False Then
                    lstDivsParasAdded.Add(aPar)
                    bField = True
                End If
                If bNoShars AndAlso bSimpField = False AndAlso bFieldCd = False Then
                    lstShareAllotParasAdded.Add(aPar)
                    bField = True
                End If
                If bNoTrans AndAlso bSimpField = False AndAlso bFieldCd = False Then
                    lstShareTransParasAdded.Add(aPar)
                    bField = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Called with the paragraph holding a bookmark. At a RepeatOff bookmark it writes the block
    ''' collected for that section as extra copies directly after theEndPar. The paragraphs already
    ''' in the document count as the first item, so n items give n - 1 copies. The block is skipped
    ''' when sParagraphType equals the tag stored in fParagraphType after it was written, which
    ''' stops the block being written twice.
    ''' </summary>
    Private Sub addParagraphsAfterRepeatOffBookmark(ByVal bMark As String, ByVal theEndPar As Paragraph, ByVal sParagraphType As String)
        Dim outerXML As String
        Dim newPar As Paragraph

        ' OfficersPresent must not be Nothing here, since its Count is read directly; the other
        ' branches have the same precondition for their collections.
        If bMark = "officerRepeatOff" AndAlso sParagraphType <> "officerpresent" Then
            If fMeeting.OfficersPresent.Count > 1 Then
                ' InsertAfterSelf on the same anchor puts each new paragraph directly after
                ' theEndPar and pushes earlier inserts down, so the list is reversed first.
                ' Example: collected A, B, C become C, B, A, giving theEndPar, A, B, C.
                lstOfficerParasAdded.Reverse()
                ' i = 0 is skipped because the original paragraphs serve the first officer; with
                ' three officers, two copies of the block follow theEndPar.
                For i = 0 To fMeeting.OfficersPresent.Count - 1
                    If i <> 0 Then
                        For Each par As Paragraph In lstOfficerParasAdded
                            ' A new Paragraph is parsed from OuterXml on every pass because an
                            ' Open XML element can have only one parent, so the collected element
                            ' itself cannot be inserted more than once.
                            outerXML = par.OuterXml
                            newPar = New Paragraph(outerXML)
                            theEndPar.InsertAfterSelf(newPar)
                        Next
                    End If
                Next
                fParagraphType = "officerpresent"  'this flag is used to determine whether the paragraph has already been created for display
                lstOfficerParasAdded.Clear()  'so that it won't be added again when the bMark is FOUND
            End If
        ElseIf bMark = "appointmentRepeatOff" AndAlso sParagraphType <> "appointment" Then
            If fMeeting.AppointedOfficers.Count > 1 Then
                lstApptParasAdded.Reverse()
                For i = 0 To fMeeting.AppointedOfficers.Count - 1
                    If i <> 0 Then
                        For Each par As Paragraph In lstApptParasAdded
                            outerXML = par.OuterXml
                            newPar = New Paragraph(outerXML)
                            theEndPar.InsertAfterSelf(newPar)
                        Next
                    End If
                Next
                fParagraphType = "appointment"
                lstApptParasAdded.Clear()
            End If
        ElseIf bMark = "resignationRepeatOff" AndAlso sParagraphType <> "resignation" Then
            If fMeeting.ResignedOfficers.Count > 1 Then
                lstResignationsParasAdded.Reverse()
                For i = 0 To fMeeting.ResignedOfficers.Count - 1
                    If i <> 0 Then
                        For Each par As Paragraph In lstResignationsParasAdded
                            outerXML = par.OuterXml
                            newPar = New Paragraph(outerXML)
                            theEndPar.InsertAfterSelf(newPar)
                        Next
                    End If
                Next
                fParagraphType = "resignation"
                lstResignationsParasAdded.Clear()
            End If
        ElseIf bMark = "shareRepeatOff" AndAlso sParagraphType <> "shareallotment" Then
            ' Unlike the other sections, one share class is enough here, since a single class may
            ' hold several entries. The number of copies equals the total entries over all classes
            ' minus one.
            If fMeeting.ShareDetails.Count >= 1 Then
                lstShareAllotParasAdded.Reverse()
                For Each typeAllocated As ClsShareList.ShareClass In fMeeting.ShareDetails.Keys
                    For i As Integer = 0 To fMeeting.ShareDetails(typeAllocated).Count - 1
                        ' bShareAllotmentParagraphUsed records that the original paragraphs have
                        ' already served one entry. Example: class X with 2 entries and class Y
                        ' with 1. X's first entry sets the flag, then X's second entry and Y's
                        ' first each add a copy, giving three blocks in all. A class with no
                        ' entries adds nothing.
                        If i = 0 Then
                            If bShareAllotmentParagraphUsed Then
                                For Each par As Paragraph In lstShareAllotParasAdded
                                    outerXML = par.OuterXml
                                    newPar = New Paragraph(outerXML)
                                    theEndPar.InsertAfterSelf(newPar)
                                Next
                            Else 'this paragraph has already been added to the document once, so don't need to put it in again, otherwise undesirable "end bookmark added at the beginning.
                                bShareAllotmentParagraphUsed = True
                            End If
                        Else
                            For Each par As Paragraph In lstShareAllotParasAdded
                                outerXML = par.OuterXml
                                newPar = New Paragraph(outerXML)
                                theEndPar.InsertAfterSelf(newPar)
                            Next
                        End If
                    Next
                Next

                fParagraphType = "shareallotment"
                lstShareAllotParasAdded.Clear()
            End If
        ElseIf bMark = "transferRepeatOff" AndAlso sParagraphType <> "sharetransfer" Then
            ' Same scheme as share allotments, counting entries in ShareTransferDetails and using
            ' bShareTransferParagraphUsed.
            If fMeeting.ShareTransferDetails.Count >= 1 Then
                lstShareTransParasAdded.Reverse()
                For Each typeAllocated As ClsShareList.ShareClass In fMeeting.ShareTransferDetails.Keys
                    For i As Integer = 0 To fMeeting.ShareTransferDetails(typeAllocated).Count - 1
                        If i = 0 Then
                            If bShareTransferParagraphUsed Then
                                For Each par As Paragraph In lstShareTransParasAdded
                                    outerXML = par.OuterXml
                                    newPar = New Paragraph(outerXML)
                                    theEndPar.InsertAfterSelf(newPar)
                                Next
                            Else 'this paragraph has already been added to the document once, so don't need to put it in again, otherwise undesirable "end bookmark added at the beginning.
                                bShareTransferParagraphUsed = True
                            End If
                        Else
                            For Each par As Paragraph In lstShareTransParasAdded
                                outerXML = par.OuterXml
                                newPar = New Paragraph(outerXML)
                                theEndPar.InsertAfterSelf(newPar)
                            Next
                        End If
                    Next
                Next
                fParagraphType = "sharetransfer"
                lstShareTransParasAdded.Clear()
            End If
        ElseIf bMark = "dividendRepeatOff" AndAlso sParagraphType <> "dividend" AndAlso fMeeting.DividendSelect Is Nothing Then
            If fMeeting.DividendsPaid.Count > 1 Then
                lstDivsParasAdded.Reverse()
                For i = 0 To fMeeting.DividendsPaid.Count - 1
                    If i <> 0 Then
                        For Each par As Paragraph In lstDivsParasAdded
                            outerXML = par.OuterXml
                            newPar = New Paragraph(outerXML)
                            theEndPar.InsertAfterSelf(newPar)
                        Next
                    End If
                Next
                fParagraphType = "dividend"
                lstDivsParasAdded.Clear()
            End If
        End If
        ' Any section End bookmark clears every section's list and both used flags, not only its
        ' own. A later block therefore starts from empty lists, and its original share and
        ' transfer paragraphs are again counted once.
        If bMark = "appointmentEnd" Or bMark = "resignationEnd" Or bMark = "dividendEnd" Or bMark = "shareEnd" Or bMark = "transferEnd" Or bMark = "officerEnd" Then
            fParagraphType = ""  'Now set these back to "" so that they are available for a future Repeat On and Off pair.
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


End Class
