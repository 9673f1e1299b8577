' Compares a locally held PSC record (pOur_PSCData) with the matching CH record (pCH_PSCData) and
' builds a dictionary of the fields that must be sent, keyed by field name. Human records compare
' name, nationality and service address; other records compare name, legal form, governing law and
' registered number. Both kinds then compare the R-address, ceased date and the five condition
' values. A status step then picks a statement from clsConditionManager, and the row keys and date
' are added only when a change is found. The CHFlags ticks force a group into the output even when
' the values already match, and bStatementonly skips every field comparison so only the register
' date and status step run.
#Region "Imports"

Imports System.Data.SqlClient
Imports ClientManager_BLL

#End Region

Partial Public Class General_ChangesFactory

#Region "Public Function PSCGetWhatChanged(ByVal pOur_PSCData As DataRow, ByRef pCH_PSCData As DataRow, ByRef ChangesIN_OUT As Dictionary(Of String, Object), ByVal pIsHuman As Boolean, ByRef chTicked As CHFlags, ByVal bStatementonly As Boolean) As Boolean"

    ''' <summary>
    ''' Returns True only when bChangesNeeded is still set at the end, which is also the only case
    ''' in which CompanyKey, OfficerKey, PersonKey, DateChanged, AddressType and IsCorporation are
    ''' added. ChangesIN_OUT is replaced with a new dictionary, so anything the caller passed in is
    ''' discarded. Every key is added with Dictionary.Add, which throws on a duplicate key, so each
    ''' key may be added at most once on any path through this method.
    ''' </summary>
    Public Function PSCGetWhatChanged(ByVal pOur_PSCData As DataRow, _
                                          ByRef pCH_PSCData As DataRow, _
                                          ByRef ChangesIN_OUT As Dictionary(Of String, Object), _
                                          ByVal pIsHuman As Boolean, _
                                          ByRef chTicked As CHFlags, _
                                          ByVal bStatementonly As Boolean) As Boolean


        'If this function returns TRUE it means changes are required 

        Dim bReturn As Boolean = False
        ' This return happens before ChangesIN_OUT is reassigned, so in this case the caller's
        ' dictionary is left as it was.
        If pOur_PSCData Is Nothing Then

            'if our data is missing there's little we can do
            Return False
        End If


        ' Collects whether any field group differs; it is later stored as ChangesAsWell and may be
        ' forced on or off by the status step.
        Dim bChangesNeeded As Boolean = False


        ' Keys written below are read by name elsewhere, so renaming one changes what the consumer
        ' of the dictionary sees.
        ChangesIN_OUT = New Dictionary(Of String, Object)
        With ChangesIN_OUT
            ' With bStatementonly set, none of the field comparisons below run, and only
            ' RegisterEntryDate and the status step can add entries.
            If Not bStatementonly Then
                If pIsHuman Then


                    ' When there is no CH row, a human record gets no name, nationality or
                    ' service-address comparison at all.
                    If Not pCH_PSCData Is Nothing Then

                        ' Each comparison trims and lower-cases both sides, so "Mr " and "mr"
                        ' count as equal; NzString turns a missing value into an empty string on
                        ' either side. A ticked Name flag forces the value in even when the two
                        ' sides match.
                        If Not GlobalFunctions.NzString(pOur_PSCData("Title"), "").Trim.ToLower = GlobalFunctions.NzString(pCH_PSCData("Title"), "").Trim.ToLower OrElse chTicked.Name Then
                            bChangesNeeded = True
                            .Add("Title", GlobalFunctions.NzString(pOur_PSCData("Title"), ""))
                        End If

                        If Not GlobalFunctions.NzString(pOur_PSCData("Forename"), "").Trim.ToLower = GlobalFunctions.NzString(pCH_PSCData("Forename"), "").Trim.ToLower OrElse chTicked.Name Then
                            bChangesNeeded = True
                            .Add("Forename", GlobalFunctions.NzString(pOur_PSCData("Forename"), ""))
                        End If

                        ' Because bChangesNeeded is still False on entry to this block, it can
                        ' only be True here if Title or Forename differed. So any name change
                        ' always sends Surname too: a changed Forename with an unchanged Surname
                        ' still adds Surname.
                        If bChangesNeeded OrElse Not GlobalFunctions.NzString(pOur_PSCData("Surname"), "").Trim.ToLower = GlobalFunctions.NzString(pCH_PSCData("Surname"), "").Trim.ToLower OrElse chTicked.Name Then
                            bChangesNeeded = True
                            .Add("Surname", GlobalFunctions.NzString(pOur_PSCData("Surname"), ""))
                        End If


                        'Added as original 'ORG' 
                        .Add("ORGTitle", GlobalFunctions.NzString(pCH_PSCData("Title"), ""))
                        ' The ORG keys hold the CH row's current values and are added whenever a
                        ' CH row exists, whether or not anything changed.
                        .Add("ORGForename", GlobalFunctions.NzString(pCH_PSCData("Forename"), ""))
                        .Add("ORGSurname", GlobalFunctions.NzString(pCH_PSCData("Surname"), ""))
                        ' The date of birth is stored here as a string, while LinkedDateOfBirth
                        ' further down is stored as a date.
                        .Add("ORGDateOfBirth", GlobalFunctions.NzString(pCH_PSCData("DateofBirth"), ""))


                        If Not GlobalFunctions.NzString(pOur_PSCData("Nationality"), "").Trim.ToLower = GlobalFunctions.NzString(pCH_PSCData("Nationality"), "").Trim.ToLower OrElse chTicked.Nationality Then
                            bChangesNeeded = True
                            .Add("Nationality", GlobalFunctions.NzString(pOur_PSCData("Nationality"), ""))
                        End If


                        ' The service address is only compared when the address type differs or
                        ' the ServiceAddress flag is ticked. When the types match and nothing is
                        ' ticked, a changed service address is not detected.
                        If Not GlobalFunctions.NzString(pOur_PSCData("OfficerAddressType"), "").Trim.ToLower = GlobalFunctions.NzString(pCH_PSCData("OfficerAddressType"), "").Trim.ToLower OrElse chTicked.ServiceAddress Then

                            'compares address by removing spaces

                            Dim strOur_Address As String = Utility.CollapseAddressToLine("", vbLowerCase, _
                                                                        GlobalFunctions.NzString(pOur_PSCData("SAddress1"), "").Trim.ToLower, _
                                                                        GlobalFunctions.NzString(pOur_PSCData("SAddress2"), "").Trim.ToLower, _
                                                                        GlobalFunctions.NzString(pOur_PSCData("SAddress3"), "").Trim.ToLower, _
                                                                        GlobalFunctions.NzString(pOur_PSCData("SAddress4"), "").Trim.ToLower, _
                                                                         GlobalFunctions.NzString(pOur_PSCData("SPostcode"), "").Trim.ToLower).Trim.Replace(" ", "")

                            ' Both sides are lower-cased, collapsed to one line and stripped of
                            ' every space. For example, "1 High St" with postcode "AB1 2CD" and "1
                            ' high st" with "ab12cd" give the same string.
                            Dim strCH_Address As String = Utility.CollapseAddressToLine("", vbLowerCase, _
                                                       GlobalFunctions.NzString(pCH_PSCData("SAddress1"), "").Trim.ToLower, _
                                                       GlobalFunctions.NzString(pCH_PSCData("SAddress2"), "").Trim.ToLower, _
                                                       GlobalFunctions.NzString(pCH_PSCData("SAddress3"), "").Trim.ToLower, _
                                                       GlobalFunctions.NzString(pCH_PSCData("SAddress4"), "").Trim.ToLower, _
                                                        GlobalFunctions.NzString(pCH_PSCData("SPostcode"), "").Trim.ToLower).Trim.Replace(" ", "")

                            ' Country is passed separately from the collapsed line. It is trimmed
                            ' and lower-cased, but not stripped of spaces.
                            If Not Utility.AddressesMatch(strOur_Address, _
                                  GlobalFunctions.NzString(pOur_PSCData("SCountry"), "").ToLower.Trim, _
                                  strCH_Address, GlobalFunctions.NzString(pCH_PSCData("SCountry"), "").Trim.ToLower) Then

                                bChangesNeeded = True
                                .Add("SAddress1", GlobalFunctions.NzString(pOur_PSCData("SAddress1"), ""))
                                .Add("SAddress2", GlobalFunctions.NzString(pOur_PSCData("SAddress2"), ""))
                                .Add("SAddress3", GlobalFunctions.NzString(pOur_PSCData("SAddress3"), ""))
                                .Add("SAddress4", GlobalFunctions.NzString(pOur_PSCData("SAddress4"), ""))
                                .Add("SPostcode", GlobalFunctions.NzString(pOur_PSCData("SPostcode"), ""))
                                ' A country of "UNDEF" is sent as an empty string. The same
                                ' mapping is used for RCountry and ORGCountryOrState below.
                                If Not GlobalFunctions.NzString(pOur_PSCData("SCountry"), "") = "UNDEF" Then
                                    .Add("SCountry", GlobalFunctions.NzString(pOur_PSCData("SCountry"), ""))
                                Else
                                    .Add("SCountry", String.Empty)
                                End If

                            End If

                        End If

                    End If

                Else

                    'not human

                    If Not pCH_PSCData Is Nothing Then


                        ' These four corporate comparisons follow the same trim and lower-case
                        ' rule as the human ones, each forced by its own CHFlags tick.
                        If Not GlobalFunctions.NzString(pOur_PSCData("Name"), "").Trim.ToLower = GlobalFunctions.NzString(pCH_PSCData("Name"), "").Trim.ToLower OrElse chTicked.Name Then
                            bChangesNeeded = True
                            .Add("Name", GlobalFunctions.NzString(pOur_PSCData("Name"), ""))
                        End If


                        If Not GlobalFunctions.NzString(pOur_PSCData("LegalForm"), "").Trim.ToLower = GlobalFunctions.NzString(pCH_PSCData("LegalForm"), "").Trim.ToLower OrElse chTicked.LegalForm Then
                            bChangesNeeded = True
                            .Add("LegalForm", GlobalFunctions.NzString(pOur_PSCData("LegalForm"), ""))
                        End If

                        If Not GlobalFunctions.NzString(pOur_PSCData("GovLaw"), "").Trim.ToLower = GlobalFunctions.NzString(pCH_PSCData("GovLaw"), "").Trim.ToLower OrElse chTicked.GovLaw Then
                            bChangesNeeded = True
                            .Add("GovLaw", GlobalFunctions.NzString(pOur_PSCData("GovLaw"), ""))
                        End If


                        If Not GlobalFunctions.NzString(pOur_PSCData("RegisteredNumber"), "").Trim.ToLower = GlobalFunctions.NzString(pCH_PSCData("RegisteredNumber"), "").Trim.ToLower OrElse chTicked.RegNo Then
                            bChangesNeeded = True
                            .Add("RegisteredNumber", GlobalFunctions.NzString(pOur_PSCData("RegisteredNumber"), ""))
                        End If


                        ' The ORG values are the CH row's, recorded for every non-human record
                        ' that has a CH row.
                        .Add("ORGName", GlobalFunctions.NzString(pCH_PSCData("Name"), ""))
                        .Add("ORGLegalForm", GlobalFunctions.NzString(pCH_PSCData("LegalForm"), ""))
                        .Add("ORGGovLaw", GlobalFunctions.NzString(pCH_PSCData("GovLaw"), ""))
                        .Add("ORGRegisteredNo", GlobalFunctions.NzString(pCH_PSCData("RegisteredNumber"), ""))
                        .Add("ORGPlaceOfReg", GlobalFunctions.NzString(pCH_PSCData("PlaceOfReg"), ""))
                        ' This checks the CH row's RCountry, not ours, because the ORG values
                        ' describe the CH side.
                        If Not GlobalFunctions.NzString(pCH_PSCData("RCountry"), "") = "UNDEF" Then
                            .Add("ORGCountryOrState", GlobalFunctions.NzString(pCH_PSCData("RCountry"), ""))
                        Else
                            .Add("ORGCountryOrState", String.Empty)
                        End If


                    End If


                End If


                ' The R-address, ceased date and condition checks apply to human and non-human
                ' records alike, but only when a CH row exists.
                If Not pCH_PSCData Is Nothing Then

                    ' strCH_Address is built from pOur_PSCData and strPrev_Address from
                    ' pCH_PSCData. The output below always takes its values from our row.
                    Dim strCH_Address As String = Utility.CollapseAddressToLine("", vbLowerCase, _
                                 GlobalFunctions.NzString(pOur_PSCData("RAddress1"), "").Trim.ToLower, _
                                 GlobalFunctions.NzString(pOur_PSCData("RAddress2"), "").Trim.ToLower, _
                                 GlobalFunctions.NzString(pOur_PSCData("RAddress3"), "").Trim.ToLower, _
                                 GlobalFunctions.NzString(pOur_PSCData("RAddress4"), "").Trim.ToLower, _
                                  GlobalFunctions.NzString(pOur_PSCData("RPostcode"), "").Trim.ToLower).Trim.Replace(" ", "")

                    'address in other data

                    Dim strPrev_Address As String = Utility.CollapseAddressToLine("", vbLowerCase, _
                                  GlobalFunctions.NzString(pCH_PSCData("RAddress1"), "").Trim.ToLower, _
                                  GlobalFunctions.NzString(pCH_PSCData("RAddress2"), "").Trim.ToLower, _
                                  GlobalFunctions.NzString(pCH_PSCData("RAddress3"), "").Trim.ToLower, _
                                  GlobalFunctions.NzString(pCH_PSCData("RAddress4"), "").Trim.ToLower, _
                                 GlobalFunctions.NzString(pCH_PSCData("RPostcode"), "").Trim.ToLower).Trim.Replace(" ", "")

                    ' Unlike the service address, there is no address-type gate here, so any
                    ' mismatch of the collapsed line or country adds the whole R-address block.
                    If Not Utility.AddressesMatch(strCH_Address, _
                                GlobalFunctions.NzString(pOur_PSCData("RCountry"), "").ToLower.Trim, _
                                strPrev_Address, GlobalFunctions.NzString(pCH_PSCData("RCountry"), "").ToLower.Trim) Then

                        bChangesNeeded = True
                        .Add("RAddress1", GlobalFunctions.NzString(pOur_PSCData("RAddress1"), ""))
                        .Add("RAddress2", GlobalFunctions.NzString(pOur_PSCData("RAddress2"), ""))
                        .Add("RAddress3", GlobalFunctions.NzString(pOur_PSCData("RAddress3"), ""))
                        .Add("RAddress4", GlobalFunctions.NzString(pOur_PSCData("RAddress4"), ""))
                        .Add("RPostcode", GlobalFunctions.NzString(pOur_PSCData("RPostcode"), ""))
                        If Not GlobalFunctions.NzString(pOur_PSCData("RCountry"), "") = "UNDEF" Then
                            .Add("RCountry", GlobalFunctions.NzString(pOur_PSCData("RCountry"), ""))
                        Else
                            .Add("RCountry", String.Empty)
                        End If

                    End If

                    ' A missing Ceased value becomes DateTime.MinValue on either side, so two
                    ' missing dates compare equal, and a date on one side only counts as a change.
                    Dim dtTempCH As Nullable(Of DateTime) = GlobalFunctions.NzDate(pOur_PSCData("Ceased"), DateTime.MinValue)
                    Dim dtTempPrev As Nullable(Of DateTime) = GlobalFunctions.NzDate(pCH_PSCData("Ceased"), DateTime.MinValue)


                    ' Only our row's Ceased date is sent. When our row has no date but the CH row
                    ' does, the value sent is DateTime.MinValue.
                    If dtTempCH <> dtTempPrev Then

                        bChangesNeeded = True
                        .Add("Ceased", GlobalFunctions.NzDate(pOur_PSCData("Ceased"), DateTime.MinValue))

                    End If

                    ' Under PMDebugPSC062017, a ticked Nature flag sends the conditions without
                    ' comparing them; otherwise all five are compared. The five values always
                    ' travel together, even if only one differs.
                    If PMDebugPSC062017 Then

                        If Not chTicked.Nature Then

                            ' NzLong maps missing values to 0, so a missing condition and a 0
                            ' condition are treated as equal.
                            If GlobalFunctions.NzLong(pOur_PSCData("Condition1"), 0) <> _
                                GlobalFunctions.NzLong(pCH_PSCData("Condition1"), 0) OrElse _
                                GlobalFunctions.NzLong(pOur_PSCData("Condition2"), 0) <> _
                                GlobalFunctions.NzLong(pCH_PSCData("Condition2"), 0) OrElse _
                                GlobalFunctions.NzLong(pOur_PSCData("Condition3"), 0) <> _
                                GlobalFunctions.NzLong(pCH_PSCData("Condition3"), 0) OrElse _
                                GlobalFunctions.NzLong(pOur_PSCData("Condition4"), 0) <> _
                                GlobalFunctions.NzLong(pCH_PSCData("Condition4"), 0) OrElse _
                                GlobalFunctions.NzLong(pOur_PSCData("Condition5"), 0) <> _
                                GlobalFunctions.NzLong(pCH_PSCData("Condition5"), 0) Then
                                bChangesNeeded = True
                                .Add("Condition1", GlobalFunctions.NzLong(pOur_PSCData("Condition1"), 0))
                                .Add("Condition2", GlobalFunctions.NzLong(pOur_PSCData("Condition2"), 0))
                                .Add("Condition3", GlobalFunctions.NzLong(pOur_PSCData("Condition3"), 0))
                                .Add("Condition4", GlobalFunctions.NzLong(pOur_PSCData("Condition4"), 0))
                                .Add("Condition5", GlobalFunctions.NzLong(pOur_PSCData("Condition5"), 0))
                            End If

                        Else
                            ' The Nature tick forces all five of our condition values into the
                            ' output.
                            bChangesNeeded = True
                            .Add("Condition1", GlobalFunctions.NzLong(pOur_PSCData("Condition1"), 0))
                            .Add("Condition2", GlobalFunctions.NzLong(pOur_PSCData("Condition2"), 0))
                            .Add("Condition3", GlobalFunctions.NzLong(pOur_PSCData("Condition3"), 0))
                            .Add("Condition4", GlobalFunctions.NzLong(pOur_PSCData("Condition4"), 0))
                            .Add("Condition5", GlobalFunctions.NzLong(pOur_PSCData("Condition5"), 0))
                        End If

                    Else
                        'old code
                        If GlobalFunctions.NzLong(pOur_PSCData("Condition1"), 0) <> _
                            GlobalFunctions.NzLong(pCH_PSCData("Condition1"), 0) OrElse _
                            GlobalFunctions.NzLong(pOur_PSCData("Condition2"), 0) <> _
                            GlobalFunctions.NzLong(pCH_PSCData("Condition2"), 0) OrElse _
                            GlobalFunctions.NzLong(pOur_PSCData("Condition3"), 0) <> _
                            GlobalFunctions.NzLong(pCH_PSCData("Condition3"), 0) OrElse _
                            GlobalFunctions.NzLong(pOur_PSCData("Condition4"), 0) <> _
                            GlobalFunctions.NzLong(pCH_PSCData("Condition4"), 0) OrElse _
                            GlobalFunctions.NzLong(pOur_PSCData("Condition5"), 0) <> _
                            GlobalFunctions.NzLong(pCH_PSCData("Condition5"), 0) OrElse _
                            chTicked.Nature Then
                            ' Gives the same result as the branch above: any of the five values
                            ' differing, or Nature ticked, sends all five.
                            bChangesNeeded = True
                            .Add("Condition1", GlobalFunctions.NzLong(pOur_PSCData("Condition1"), 0))
                            .Add("Condition2", GlobalFunctions.NzLong(pOur_PSCData("Condition2"), 0))
                            .Add("Condition3", GlobalFunctions.NzLong(pOur_PSCData("Condition3"), 0))
                            .Add("Condition4", GlobalFunctions.NzLong(pOur_PSCData("Condition4"), 0))
                            .Add("Condition5", GlobalFunctions.NzLong(pOur_PSCData("Condition5"), 0))
                        End If
                    End If


                End If

            End If


            ' RegisterEntryDate is taken from the CH row's Submitted value and does not by itself
            ' set bChangesNeeded or the return value.
            If PMDebugPSC062017 Then

                If Not pCH_PSCData Is Nothing Then
                    'For Register Entry - 
                    .Add("RegisterEntryDate", GlobalFunctions.NzDate(pCH_PSCData("Submitted"), DateTime.MinValue))

                End If


            End If



            ' The status step runs when there is no CH row at all. With a CH row, it runs only if
            ' that row's PersonKey is non-zero and either the Status values differ or the PSCEvent
            ' flag is ticked.
            If pCH_PSCData Is Nothing OrElse (pCH_PSCData("PersonKey") <> 0 AndAlso (GlobalFunctions.NzLong(pOur_PSCData("Status"), 0) <> GlobalFunctions.NzLong(pCH_PSCData("Status"), 0) OrElse chTicked.PSCEvent)) Then

                ' ChangesAsWell records whether any field group differed before the status step
                ' forced bChangesNeeded on. When there is no CH row, the field steps are skipped,
                ' so it is False.
                .Add("ChangesAsWell", bChangesNeeded)
                bChangesNeeded = True
                .Add("Status", GlobalFunctions.NzLong(pOur_PSCData("Status"), 0))


                ' Our status selects the short statement number passed to GetCHShortStatement: 56
                ' gives 50, 58 gives 51, 59 gives 53, and 60 or 61 gives 52.
                Select Case GlobalFunctions.NzLong(pOur_PSCData("Status"), 0)

                    Case 56
                        .Add("Statement", clsConditionManager.GetCHShortStatement(50, True))
                        .Add("StatementType", "Statement")
                    Case 57

                        ' For our status 57, the statement depends on the CH side's status, which
                        ' is taken as 0 when there is no CH row. For example, our 57 with CH 58
                        ' sends statement 51, and CH 60 or 61 also passes on the CH
                        ' WithdrawalReason.
                        Select Case If(pCH_PSCData Is Nothing, 0L, GlobalFunctions.NzLong(pCH_PSCData("Status"), 0))
                            Case 56
                                .Add("Statement", clsConditionManager.GetCHShortStatement(50, True))
                                .Add("StatementType", "Statement")
                            Case 58
                                .Add("Statement", clsConditionManager.GetCHShortStatement(51, True))
                                .Add("StatementType", "Statement")
                            Case 59
                                .Add("Statement", clsConditionManager.GetCHShortStatement(53, True))

                                ' A linked statement carries our own identifying fields: the name
                                ' parts and date of birth for a human, or Name otherwise.
                                If pIsHuman Then
                                    .Add("LinkedTitle", GlobalFunctions.NzString(pOur_PSCData("Title"), ""))
                                    .Add("LinkedForename", GlobalFunctions.NzString(pOur_PSCData("Forename"), ""))
                                    .Add("LinkedSurname", GlobalFunctions.NzString(pOur_PSCData("Surname"), ""))
                                    .Add("LinkedDateOfBirth", GlobalFunctions.NzDate(pOur_PSCData("DateOfBirth"), DateTime.MinValue))
                                Else
                                    .Add("LinkedName", GlobalFunctions.NzString(pOur_PSCData("Name"), ""))
                                End If

                                .Add("StatementType", "Linked")
                            Case 60, 61

                                .Add("Statement", clsConditionManager.GetCHShortStatement(52, True))
                                .Add("StatementType", "Statement")
                                .Add("WithdrawalReason", GlobalFunctions.NzString(pCH_PSCData("WithdrawalReason"), ""))
                            ' No statement is needed here, so the flag falls back to the field
                            ' changes found earlier. ChangesAsWell has already been stored
                            ' with the earlier value, so that value is kept.
                            Case 57, 0
                                ' Example: our status 57 with no CH row stores Status 57 and
                                ' ChangesAsWell False, then resets the flag to False. The method
                                ' therefore returns False and adds no keys.
                                bChangesNeeded = CBool(.Item("ChangesAsWell"))
                            Case Else

                        End Select
                    ' From here on the statement depends only on our status, using the same
                    ' mapping as the nested case.
                    Case 58
                        .Add("Statement", clsConditionManager.GetCHShortStatement(51, True))
                        .Add("StatementType", "Statement")
                    Case 59
                        .Add("Statement", clsConditionManager.GetCHShortStatement(53, True))

                        If pIsHuman Then
                            .Add("LinkedTitle", GlobalFunctions.NzString(pOur_PSCData("Title"), ""))
                            .Add("LinkedForename", GlobalFunctions.NzString(pOur_PSCData("Forename"), ""))

                            .Add("LinkedSurname", GlobalFunctions.NzString(pOur_PSCData("Surname"), ""))

                            .Add("LinkedDateOfBirth", GlobalFunctions.NzDate(pOur_PSCData("DateOfBirth"), DateTime.MinValue))
                        Else
                            .Add("LinkedName", GlobalFunctions.NzString(pOur_PSCData("Name"), ""))

                        End If
                        .Add("StatementType", "Linked")
                    ' Unlike the nested case for 60 or 61, no WithdrawalReason is added here.
                    Case 60, 61
                        .Add("Statement", clsConditionManager.GetCHShortStatement(52, True))
                        .Add("StatementType", "Statement")

                    ' Any other status still sends Status and forces a change, but adds no
                    ' Statement or StatementType.
                    Case Else

                End Select

            End If


            ' Ensures ChangesAsWell is present even when the status step did not run, so that
            ' readers of the dictionary can rely on the key.
            If Not .ContainsKey("ChangesAsWell") Then
                .Add("ChangesAsWell", bChangesNeeded)
            End If

            ' The row identity and date keys are only added when a change remains, so a False
            ' return leaves just the comparison and ORG keys in the dictionary.
            If bChangesNeeded Then
                .Add("CompanyKey", GlobalFunctions.NzLong(pOur_PSCData("CompanyKey"), 0))

                .Add("OfficerKey", GlobalFunctions.NzLong(pOur_PSCData("OfficerKey"), 0))
                .Add("PersonKey", GlobalFunctions.NzLong(pOur_PSCData("PersonKey"), 0))

                ' DateChanged uses our row's value unless it is missing or MinValue, in which case
                ' today's date (with no time part) is used.
                If Not .ContainsKey("DateChanged") Then
                    If GlobalFunctions.NzDate(pOur_PSCData("DateChanged"), DateTime.MinValue) <> DateTime.MinValue Then
                        .Add("DateChanged", GlobalFunctions.NzDate(pOur_PSCData("DateChanged"), DateTime.MinValue))
                    Else
                        .Add("DateChanged", DateTime.Today)
                    End If
                End If
                .Add("AddressType", GlobalFunctions.NzString(pOur_PSCData("OfficerAddressType"), ""))
                ' IsCorporation is passed on as a string, not converted to a Boolean.
                .Add("IsCorporation", GlobalFunctions.NzString(pOur_PSCData("IsCorporation"), ""))
                bReturn = True
            End If

        End With

        ' bReturn is True exactly when bChangesNeeded was True at the final check.
        Return bReturn

    End Function

#End Region

End Class
