' Loads one client's contact addresses into four address holders: business, billing, home and
' registered. It finds the contact row whose clientno matches the meeting's reference number, and
' the client type decides which of the row's three numbered address slots goes into which holder.
' Any holder not filled from a slot is blanked, so every call that finds a row writes all four
' holders. Database nulls become empty strings field by field. The holders are fields shared with
' the rest of the class, so other code should read them only after this routine has run; when no
' row matches, they keep whatever they held before.
Partial Public Class MinuteDetails

#Region "helper_Functions"

    ''' <summary>
    ''' The table is only read, through a filtered view. Results go into busAdd, bilAdd, homeAdd and
    ''' regAdd rather than a return value. Errors are shown in a message box and not rethrown, so
    ''' the caller sees the same outcome for a failure as for success.
    ''' </summary>
    Private Sub GetContactStoreAddresses(ByVal tbl_cont As ClientManager_DAL.ds_ClientManager.ContactDataTable)
        Dim ContactBLL As New ClientManager_BLL.ContactBLL
        Try
            ' A DataView lets the row filter select matching rows without changing the table or
            ' building a new one.
            Dim dvEntity As New DataView(tbl_cont)
            Dim rowview As DataRowView
            ' The reference number is concatenated into the filter text, so it must form a valid
            ' expression value for clientno; for example, Refno 1042 gives "clientno = 1042". The
            ' filter reads fMeeting, while the type test below reads MeetingDetails, so both must
            ' describe the same client for the addresses to land in the right holders.
            dvEntity.RowFilter = "clientno = " & fMeeting.CompanyDetails.Refno
            ' With no matching row nothing is written, and all four holders keep their earlier
            ' contents. If several rows match, only the first in view order is used.
            If dvEntity.Count > 0 Then
                ' Every value read below comes from this single row view.
                rowview = dvEntity(0)

                ' The type is lowercased before matching, so "Trust" and "TRUST" take the same
                ' branch. A ClientType of Nothing makes ToLower throw, which goes to the Catch
                ' below before any holder is assigned.
                Select Case MeetingDetails.CompanyDetails.ClientType.ToLower
                    ' For these types, slot 1 is the business address, slot 2 is billing and slot
                    ' 3 is registered, or home for a trust.
                    Case "company limited by shares", "company limited by guarantee", "partnership", "llp", "trust"
                        ' Each field takes the column value, or an empty string when the column
                        ' holds DBNull. IIf evaluates both arguments, which does no harm here
                        ' because reading a DBNull item does not throw. IIf returns Object, so
                        ' each assignment relies on implicit conversion.
                        With busAdd
                            .Premise = IIf(IsDBNull(rowview.Item("item1Address1")), "", rowview.Item("item1Address1"))
                            .Street = IIf(IsDBNull(rowview.Item("item1Address2")), "", rowview.Item("item1Address2"))
                            .Town = IIf(IsDBNull(rowview.Item("item1Address3")), "", rowview.Item("item1Address3"))
                            .County = IIf(IsDBNull(rowview.Item("item1Address4")), "", rowview.Item("item1Address4"))
                            .Postcode = IIf(IsDBNull(rowview.Item("item1Postcode")), "", rowview.Item("item1Postcode"))
                            ' Country columns are named "1Country", "2Country" and "3Country",
                            ' without the "item" prefix the other columns use, so any rename in
                            ' the dataset has to keep that difference.
                            .Country = IIf(IsDBNull(rowview.Item("1Country")), "", rowview.Item("1Country"))
                            .Telephone = IIf(IsDBNull(rowview.Item("item1Telephone")), "", rowview.Item("item1Telephone"))
                            .Mobile = IIf(IsDBNull(rowview.Item("item1Mobile")), "", rowview.Item("item1Mobile"))
                            .Fax = IIf(IsDBNull(rowview.Item("item1Fax")), "", rowview.Item("item1Fax"))
                            .Salutation = IIf(IsDBNull(rowview.Item("item1Salutation")), "", rowview.Item("item1Salutation"))
                            ' Contact columns start with a capital I. Column lookup by name on a
                            ' DataRowView falls back to a case-insensitive match, so this casing
                            ' still resolves.
                            .Contact = IIf(IsDBNull(rowview.Item("Item1Contact")), "", rowview.Item("Item1Contact"))
                            .Email = IIf(IsDBNull(rowview.Item("item1Email")), "", rowview.Item("item1Email"))
                        End With
                        ' For every type in this outer list, slot 2 becomes billing, whatever the
                        ' inner test below does with slot 3.
                        With bilAdd
                            .Premise = IIf(IsDBNull(rowview.Item("item2Address1")), "", rowview.Item("item2Address1"))
                            .Street = IIf(IsDBNull(rowview.Item("item2Address2")), "", rowview.Item("item2Address2"))
                            .Town = IIf(IsDBNull(rowview.Item("item2Address3")), "", rowview.Item("item2Address3"))
                            .County = IIf(IsDBNull(rowview.Item("item2Address4")), "", rowview.Item("item2Address4"))
                            .Postcode = IIf(IsDBNull(rowview.Item("item2Postcode")), "", rowview.Item("item2Postcode"))
                            .Country = IIf(IsDBNull(rowview.Item("2Country")), "", rowview.Item("2Country"))
                            .Telephone = IIf(IsDBNull(rowview.Item("item2Telephone")), "", rowview.Item("item2Telephone"))
                            .Mobile = IIf(IsDBNull(rowview.Item("item2Mobile")), "", rowview.Item("item2Mobile"))
                            .Fax = IIf(IsDBNull(rowview.Item("item2Fax")), "", rowview.Item("item2Fax"))
                            .Salutation = IIf(IsDBNull(rowview.Item("item2Salutation")), "", rowview.Item("item2Salutation"))
                            .Contact = IIf(IsDBNull(rowview.Item("Item2Contact")), "", rowview.Item("Item2Contact"))
                            .Email = IIf(IsDBNull(rowview.Item("item2Email")), "", rowview.Item("item2Email"))
                        End With

                        ' The same lowered type is tested again only to choose where slot 3 goes.
                        ' For "llp", for example, item3Postcode ends up in regAdd.Postcode and
                        ' homeAdd is blanked.
                        Select Case MeetingDetails.CompanyDetails.ClientType.ToLower
                            Case "trust"
                                ' A trust takes slot 3 as its home address, so item3Address1
                                ' becomes homeAdd.Premise.
                                With homeAdd
                                    .Premise = IIf(IsDBNull(rowview.Item("item3Address1")), "", rowview.Item("item3Address1"))
                                    .Street = IIf(IsDBNull(rowview.Item("item3Address2")), "", rowview.Item("item3Address2"))
                                    .Town = IIf(IsDBNull(rowview.Item("item3Address3")), "", rowview.Item("item3Address3"))
                                    .County = IIf(IsDBNull(rowview.Item("item3Address4")), "", rowview.Item("item3Address4"))
                                    .Postcode = IIf(IsDBNull(rowview.Item("item3Postcode")), "", rowview.Item("item3Postcode"))
                                    .Country = IIf(IsDBNull(rowview.Item("3Country")), "", rowview.Item("3Country"))
                                    .Telephone = IIf(IsDBNull(rowview.Item("item3Telephone")), "", rowview.Item("item3Telephone"))
                                    .Mobile = IIf(IsDBNull(rowview.Item("item3Mobile")), "", rowview.Item("item3Mobile"))
                                    .Fax = IIf(IsDBNull(rowview.Item("item3Fax")), "", rowview.Item("item3Fax"))
                                    .Salutation = IIf(IsDBNull(rowview.Item("item3Salutation")), "", rowview.Item("item3Salutation"))
                                    .Contact = IIf(IsDBNull(rowview.Item("Item3Contact")), "", rowview.Item("Item3Contact"))
                                    .Email = IIf(IsDBNull(rowview.Item("item3Email")), "", rowview.Item("item3Email"))
                                End With
                                ' A trust gets no registered address here, so regAdd is emptied
                                ' rather than left holding values from an earlier client.
                                With regAdd
                                    .Premise = String.Empty
                                    .Street = String.Empty
                                    .Town = String.Empty
                                    .County = String.Empty
                                    .Postcode = String.Empty
                                    .Country = String.Empty
                                    .Telephone = String.Empty
                                    .Mobile = String.Empty
                                    .Fax = String.Empty
                                    .Salutation = String.Empty
                                    .Contact = String.Empty
                                    .Email = String.Empty
                                End With
                            ' Reached by the two company types, partnership and llp from the outer
                            ' list; each takes slot 3 as its registered address.
                            Case Else
                                With regAdd
                                    .Premise = IIf(IsDBNull(rowview.Item("item3Address1")), "", rowview.Item("item3Address1"))
                                    .Street = IIf(IsDBNull(rowview.Item("item3Address2")), "", rowview.Item("item3Address2"))
                                    .Town = IIf(IsDBNull(rowview.Item("item3Address3")), "", rowview.Item("item3Address3"))
                                    .County = IIf(IsDBNull(rowview.Item("item3Address4")), "", rowview.Item("item3Address4"))
                                    .Postcode = IIf(IsDBNull(rowview.Item("item3Postcode")), "", rowview.Item("item3Postcode"))
                                    .Country = IIf(IsDBNull(rowview.Item("3Country")), "", rowview.Item("3Country"))
                                    .Telephone = IIf(IsDBNull(rowview.Item("item3Telephone")), "", rowview.Item("item3Telephone"))
                                    .Mobile = IIf(IsDBNull(rowview.Item("item3Mobile")), "", rowview.Item("item3Mobile"))
                                    .Fax = IIf(IsDBNull(rowview.Item("item3Fax")), "", rowview.Item("item3Fax"))
                                    .Salutation = IIf(IsDBNull(rowview.Item("item3Salutation")), "", rowview.Item("item3Salutation"))
                                    .Contact = IIf(IsDBNull(rowview.Item("Item3Contact")), "", rowview.Item("Item3Contact"))
                                    .Email = IIf(IsDBNull(rowview.Item("item3Email")), "", rowview.Item("item3Email"))
                                End With
                                ' homeAdd is cleared so that, after any matched call, only the
                                ' holders fed by a slot carry data.
                                With homeAdd
                                    .Premise = String.Empty
                                    .Street = String.Empty
                                    .Town = String.Empty
                                    .County = String.Empty
                                    .Postcode = String.Empty
                                    .Country = String.Empty
                                    .Telephone = String.Empty
                                    .Mobile = String.Empty
                                    .Fax = String.Empty
                                    .Salutation = String.Empty
                                    .Contact = String.Empty
                                    .Email = String.Empty
                                End With
                        End Select
                    ' Any other type lands here, including text that does not lowercase exactly to
                    ' a listed name, such as "trust " with a trailing space. This branch shifts
                    ' the slots: slot 1 goes to home, slot 2 to business and slot 3 to billing.
                    ' For example, item2Email lands in busAdd.Email here but in bilAdd.Email for a
                    ' company.
                    Case Else
                        ' Slot 1 is the home address for these types, where the listed types use
                        ' it for business.
                        With homeAdd
                            .Premise = IIf(IsDBNull(rowview.Item("item1Address1")), "", rowview.Item("item1Address1"))
                            .Street = IIf(IsDBNull(rowview.Item("item1Address2")), "", rowview.Item("item1Address2"))
                            .Town = IIf(IsDBNull(rowview.Item("item1Address3")), "", rowview.Item("item1Address3"))
                            .County = IIf(IsDBNull(rowview.Item("item1Address4")), "", rowview.Item("item1Address4"))
                            .Postcode = IIf(IsDBNull(rowview.Item("item1Postcode")), "", rowview.Item("item1Postcode"))
                            .Country = IIf(IsDBNull(rowview.Item("1Country")), "", rowview.Item("1Country"))
                            .Telephone = IIf(IsDBNull(rowview.Item("item1Telephone")), "", rowview.Item("item1Telephone"))
                            .Mobile = IIf(IsDBNull(rowview.Item("item1Mobile")), "", rowview.Item("item1Mobile"))
                            .Fax = IIf(IsDBNull(rowview.Item("item1Fax")), "", rowview.Item("item1Fax"))
                            .Salutation = IIf(IsDBNull(rowview.Item("item1Salutation")), "", rowview.Item("item1Salutation"))
                            .Contact = IIf(IsDBNull(rowview.Item("Item1Contact")), "", rowview.Item("Item1Contact"))
                            .Email = IIf(IsDBNull(rowview.Item("item1Email")), "", rowview.Item("item1Email"))
                        End With
                        ' Slot 2 feeds the business holder here, so business details sit one slot
                        ' later than for the listed types.
                        With busAdd
                            .Premise = IIf(IsDBNull(rowview.Item("item2Address1")), "", rowview.Item("item2Address1"))
                            .Street = IIf(IsDBNull(rowview.Item("item2Address2")), "", rowview.Item("item2Address2"))
                            .Town = IIf(IsDBNull(rowview.Item("item2Address3")), "", rowview.Item("item2Address3"))
                            .County = IIf(IsDBNull(rowview.Item("item2Address4")), "", rowview.Item("item2Address4"))
                            .Postcode = IIf(IsDBNull(rowview.Item("item2Postcode")), "", rowview.Item("item2Postcode"))
                            .Country = IIf(IsDBNull(rowview.Item("2Country")), "", rowview.Item("2Country"))
                            .Telephone = IIf(IsDBNull(rowview.Item("item2Telephone")), "", rowview.Item("item2Telephone"))
                            .Mobile = IIf(IsDBNull(rowview.Item("item2Mobile")), "", rowview.Item("item2Mobile"))
                            .Fax = IIf(IsDBNull(rowview.Item("item2Fax")), "", rowview.Item("item2Fax"))
                            .Salutation = IIf(IsDBNull(rowview.Item("item2Salutation")), "", rowview.Item("item2Salutation"))
                            .Contact = IIf(IsDBNull(rowview.Item("Item2Contact")), "", rowview.Item("Item2Contact"))
                            .Email = IIf(IsDBNull(rowview.Item("item2Email")), "", rowview.Item("item2Email"))
                        End With
                        ' Slot 3 goes to billing in this branch, unlike the listed types, where it
                        ' becomes registered or home.
                        With bilAdd
                            .Premise = IIf(IsDBNull(rowview.Item("item3Address1")), "", rowview.Item("item3Address1"))
                            .Street = IIf(IsDBNull(rowview.Item("item3Address2")), "", rowview.Item("item3Address2"))
                            .Town = IIf(IsDBNull(rowview.Item("item3Address3")), "", rowview.Item("item3Address3"))
                            .County = IIf(IsDBNull(rowview.Item("item3Address4")), "", rowview.Item("item3Address4"))
                            .Postcode = IIf(IsDBNull(rowview.Item("item3Postcode")), "", rowview.Item("item3Postcode"))
                            .Country = IIf(IsDBNull(rowview.Item("3Country")), "", rowview.Item("3Country"))
                            .Telephone = IIf(IsDBNull(rowview.Item("item3Telephone")), "", rowview.Item("item3Telephone"))
                            .Mobile = IIf(IsDBNull(rowview.Item("item3Mobile")), "", rowview.Item("item3Mobile"))
                            .Fax = IIf(IsDBNull(rowview.Item("item3Fax")), "", rowview.Item("item3Fax"))
                            .Salutation = IIf(IsDBNull(rowview.Item("item3Salutation")), "", rowview.Item("item3Salutation"))
                            .Contact = IIf(IsDBNull(rowview.Item("Item3Contact")), "", rowview.Item("Item3Contact"))
                            .Email = IIf(IsDBNull(rowview.Item("item3Email")), "", rowview.Item("item3Email"))
                        End With
                        ' None of the slots maps to a registered address for these types, so
                        ' regAdd is emptied to keep earlier values from remaining.
                        With regAdd
                            .Premise = String.Empty
                            .Street = String.Empty
                            .Town = String.Empty
                            .County = String.Empty
                            .Postcode = String.Empty
                            .Country = String.Empty
                            .Telephone = String.Empty
                            .Mobile = String.Empty
                            .Fax = String.Empty
                            .Salutation = String.Empty
                            .Contact = String.Empty
                            .Email = String.Empty
                        End With

                End Select
            End If
        Catch ex As Exception
            ' Any failure, such as a column name missing from the table or a filter value the
            ' expression parser rejects, shows this message and returns. Holders assigned before
            ' the failure keep their new values, while later ones keep their old values.
            MsgBox(ex.Message, , "Crash in GetContactStoreAddresses")
        Finally
        End Try
    End Sub

#End Region

End Class
