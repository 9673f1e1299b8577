' Loads the first contact record for a meeting's client and copies its three numbered address
' slots into the class-level busAdd, bilAdd, regAdd and homeAdd fields, which other code in the
' partial class can then read. The client reference comes from fMeeting.CompanyDetails and the
' client type from MeetingDetails.CompanyDetails. The lower-cased type decides which slot lands in
' which field. Whenever a contact row is found, each branch writes all twelve fields of all four
' addresses: it either copies a slot or blanks the address it does not use, so no values from an
' earlier call survive. When no row is found, the four addresses keep whatever they held before.
Partial Public Class MinuteDetails

    ''' <summary>
    ''' Fills the four class-level addresses from the first contact row of the meeting's client.
    ''' Which contact slot feeds which address depends on the client type. For the four
    ''' company-style types and "trust", item1 goes to busAdd, item2 to bilAdd and item3 to regAdd (or to
    ''' homeAdd when the type is "trust"). For every other type, item1 goes to homeAdd, item2 to
    ''' busAdd and item3 to bilAdd, and regAdd is blanked. For example, item3Postcode lands in
    ''' regAdd.Postcode for "llp" but in bilAdd.Postcode for any type outside the list.
    ''' </summary>
    Private Sub GetContactStoreAddresses()
        ' A fresh ContactBLL is created on each call. It and the two locals below are released in
        ' the Finally block.
        Dim cntBLL As New ContactBLL
        Dim cnt As ClientManager_DAL.ds_ClientManager.ContactDataTable
        ' primeContactRow is assigned only when the table has at least one row, and it is read
        ' only inside that guarded block.
        Dim primeContactRow As ClientManager_DAL.ds_ClientManager.ContactRow

        ' The Try covers both the lookup and all of the copying. A failure at any step therefore
        ' ends the method through the Catch below instead of reaching the caller.
        Try
            ' The lookup keys on the client reference number. The result is a typed
            ' ContactDataTable, so each slot column below is reached through a generated property
            ' rather than by column name.
            cnt = cntBLL.GetBy_ClientNo(fMeeting.CompanyDetails.Refno)
            ' ToLower makes the comparison below case-insensitive, so a stored "LLP" or "Trust"
            ' still selects the company branch. A ClientType of Nothing would throw here before
            ' any address is touched; the Catch block reports it and all four addresses stay as
            ' they were.
            Dim type As String = MeetingDetails.CompanyDetails.ClientType.ToLower  'limited companies and ltd partnerships  

            ' A table that is Nothing or empty skips all the copying without blanking anything. In
            ' that case busAdd, bilAdd, regAdd and homeAdd keep the values from any earlier call,
            ' so callers should not assume they were reset.
            If Not cnt Is Nothing Then
                If cnt.Rows.Count > 0 Then
                    ' Only the first row is read, and any further contact rows for the same client
                    ' are ignored. The row order returned by GetBy_ClientNo therefore decides
                    ' which record supplies the addresses.
                    primeContactRow = cnt.Rows(0)
                    ' Only these five exact lower-case strings take the company branch. Any other
                    ' value, including an empty type or one with a stray space, falls to the Else
                    ' branch and is treated as a non-company.
                    If type = "company limited by shares" OrElse type = "company limited by guarantee" OrElse type = "partnership" OrElse type = "llp" OrElse type = "trust" Then                       'do the postal and business addresses
                        With busAdd 'postal address excluding store 
                            ' Each field is tested with its generated Is...Null method before it
                            ' is read, because the typed row property throws a
                            ' StrongTypingException when the column holds DBNull. A null column
                            ' becomes an empty string, so no field in the target address is left
                            ' as Nothing after the block.
                            If primeContactRow.Isitem1Address1Null Then
                                .Premise = String.Empty
                            Else
                                .Premise = primeContactRow.item1Address1
                            End If
                            If primeContactRow.Isitem1Address2Null Then
                                .Street = String.Empty
                            Else
                                .Street = primeContactRow.item1Address2
                            End If
                            ' Address1 to Address4 map in order to Premise, Street, Town and
                            ' County. The same mapping is repeated in all seven copy blocks, so a
                            ' change to it must be made in each of them.
                            If primeContactRow.Isitem1Address3Null Then
                                .Town = String.Empty
                            Else
                                .Town = primeContactRow.item1Address3
                            End If
                            If primeContactRow.Isitem1Address4Null Then
                                .County = String.Empty
                            Else
                                .County = primeContactRow.item1Address4
                            End If
                            If primeContactRow.Isitem1PostcodeNull Then
                                .Postcode = String.Empty
                            Else
                                .Postcode = primeContactRow.item1Postcode
                            End If
                            ' The country columns follow a different naming pattern from the other
                            ' item columns (_1Country with Is_1CountryNull). The same pattern
                            ' holds for _2Country and _3Country further down.
                            If primeContactRow.Is_1CountryNull Then
                                .Country = String.Empty
                            Else
                                .Country = primeContactRow._1Country
                            End If
                            ' Telephone, Mobile and Fax are copied as plain strings with no
                            ' reformatting, so whatever text the contact row holds is carried
                            ' through unchanged.
                            If primeContactRow.Isitem1TelephoneNull Then
                                .Telephone = String.Empty
                            Else
                                .Telephone = primeContactRow.item1Telephone
                            End If
                            If primeContactRow.Isitem1MobileNull Then
                                .Mobile = String.Empty
                            Else
                                .Mobile = primeContactRow.item1Mobile
                            End If
                            If primeContactRow.Isitem1FaxNull Then
                                .Fax = String.Empty
                            Else
                                .Fax = primeContactRow.item1Fax
                            End If
                            If primeContactRow.Isitem1SalutationNull Then
                                .Salutation = String.Empty
                            Else
                                .Salutation = primeContactRow.item1Salutation
                            End If
                            ' IsItem1ContactNull and Item1Contact differ from their neighbours
                            ' only in letter case, which Visual Basic ignores when resolving
                            ' names.
                            If primeContactRow.IsItem1ContactNull Then
                                .Contact = String.Empty
                            Else
                                .Contact = primeContactRow.Item1Contact
                            End If
                            ' Email is the last of the twelve fields per address. The three
                            ' blanking blocks set the same twelve, so a new address field would
                            ' need adding to every copy block and every blanking block to keep all
                            ' four addresses fully written.
                            If primeContactRow.Isitem1EmailNull Then
                                .Email = String.Empty
                            Else
                                .Email = primeContactRow.item1Email
                            End If

                        End With  'busAdd
                        ' bilAdd takes slot 2 whether or not the type is "trust"; only the slot 3
                        ' destination is chosen by the test that follows.
                        With bilAdd
                            If primeContactRow.Isitem2Address1Null Then
                                .Premise = String.Empty
                            Else
                                .Premise = primeContactRow.item2Address1
                            End If
                            If primeContactRow.Isitem2Address2Null Then
                                .Street = String.Empty
                            Else
                                .Street = primeContactRow.item2Address2
                            End If
                            If primeContactRow.Isitem2Address3Null Then
                                .Town = String.Empty
                            Else
                                .Town = primeContactRow.item2Address3
                            End If
                            If primeContactRow.Isitem2Address4Null Then
                                .County = String.Empty
                            Else
                                .County = primeContactRow.item2Address4
                            End If
                            If primeContactRow.Isitem2PostcodeNull Then
                                .Postcode = String.Empty
                            Else
                                .Postcode = primeContactRow.item2Postcode
                            End If
                            If primeContactRow.Is_2CountryNull Then
                                .Country = String.Empty
                            Else
                                .Country = primeContactRow._2Country
                            End If
                            If primeContactRow.Isitem2TelephoneNull Then
                                .Telephone = String.Empty
                            Else
                                .Telephone = primeContactRow.item2Telephone
                            End If
                            If primeContactRow.Isitem2MobileNull Then
                                .Mobile = String.Empty
                            Else
                                .Mobile = primeContactRow.item2Mobile
                            End If
                            If primeContactRow.Isitem2FaxNull Then
                                .Fax = String.Empty
                            Else
                                .Fax = primeContactRow.item2Fax
                            End If
                            If primeContactRow.Isitem2SalutationNull Then
                                .Salutation = String.Empty
                            Else
                                .Salutation = primeContactRow.item2Salutation
                            End If
                            If primeContactRow.Isitem2ContactNull Then
                                .Contact = String.Empty
                            Else
                                .Contact = primeContactRow.item2Contact
                            End If
                            If primeContactRow.Isitem2EmailNull Then
                                .Email = String.Empty
                            Else
                                .Email = primeContactRow.item2Email
                            End If

                        End With  'bilAdd
                        ' By this point the type is one of the five listed strings, so only
                        ' "trust" needs checking. For "partnership", item3Town becomes regAdd.Town
                        ' and homeAdd is blanked; for "trust", item3Town becomes homeAdd.Town and
                        ' regAdd is blanked.
                        If type = "trust" Then
                            'do home address, ignore postal address
                            With homeAdd
                                ' For a trust, slot 3 fills homeAdd using the same null-to-empty
                                ' rule for each field.
                                If primeContactRow.Isitem3Address1Null Then
                                    .Premise = String.Empty
                                Else
                                    .Premise = primeContactRow.item3Address1
                                End If
                                If primeContactRow.Isitem3Address2Null Then
                                    .Street = String.Empty
                                Else
                                    .Street = primeContactRow.item3Address2
                                End If
                                If primeContactRow.Isitem3Address3Null Then
                                    .Town = String.Empty
                                Else
                                    .Town = primeContactRow.item3Address3
                                End If
                                If primeContactRow.Isitem3Address4Null Then
                                    .County = String.Empty
                                Else
                                    .County = primeContactRow.item3Address4
                                End If
                                If primeContactRow.Isitem3PostcodeNull Then
                                    .Postcode = String.Empty
                                Else
                                    .Postcode = primeContactRow.item3Postcode
                                End If
                                If primeContactRow.Is_3CountryNull Then
                                    .Country = String.Empty
                                Else
                                    .Country = primeContactRow._3Country
                                End If
                                If primeContactRow.Isitem3TelephoneNull Then
                                    .Telephone = String.Empty
                                Else
                                    .Telephone = primeContactRow.item3Telephone
                                End If
                                If primeContactRow.Isitem3MobileNull Then
                                    .Mobile = String.Empty
                                Else
                                    .Mobile = primeContactRow.item3Mobile
                                End If
                                If primeContactRow.Isitem3FaxNull Then
                                    .Fax = String.Empty
                                Else
                                    .Fax = primeContactRow.item3Fax
                                End If
                                If primeContactRow.Isitem3SalutationNull Then
                                    .Salutation = String.Empty
                                Else
                                    .Salutation = primeContactRow.item3Salutation
                                End If
                                If primeContactRow.Isitem3ContactNull Then
                                    .Contact = String.Empty
                                Else
                                    .Contact = primeContactRow.item3Contact
                                End If
                                If primeContactRow.Isitem3EmailNull Then
                                    .Email = String.Empty
                                Else
                                    .Email = primeContactRow.item3Email
                                End If
                            End With 'homeAdd
                            'blank the effective registered office address
                            With regAdd
                                ' Every field is set explicitly rather than leaving regAdd alone.
                                ' Otherwise a registered office copied on an earlier call for a
                                ' non-trust client would remain once a trust is loaded.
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
                            End With 'regAdd
                        Else  'not an English Trust 
                            'do effective registered office
                            With regAdd
                                ' These are the same slot 3 columns as the trust branch, now
                                ' written to regAdd. The two blocks must stay in step if a field
                                ' is added or renamed.
                                If primeContactRow.Isitem3Address1Null Then
                                    .Premise = String.Empty
                                Else
                                    .Premise = primeContactRow.item3Address1
                                End If
                                If primeContactRow.Isitem3Address2Null Then
                                    .Street = String.Empty
                                Else
                                    .Street = primeContactRow.item3Address2
                                End If
                                If primeContactRow.Isitem3Address3Null Then
                                    .Town = String.Empty
                                Else
                                    .Town = primeContactRow.item3Address3
                                End If
                                If primeContactRow.Isitem3Address4Null Then
                                    .County = String.Empty
                                Else
                                    .County = primeContactRow.item3Address4
                                End If
                                If primeContactRow.Isitem3PostcodeNull Then
                                    .Postcode = String.Empty
                                Else
                                    .Postcode = primeContactRow.item3Postcode
                                End If
                                If primeContactRow.Is_3CountryNull Then
                                    .Country = String.Empty
                                Else
                                    .Country = primeContactRow._3Country
                                End If
                                If primeContactRow.Isitem3TelephoneNull Then
                                    .Telephone = String.Empty
                                Else
                                    .Telephone = primeContactRow.item3Telephone
                                End If
                                If primeContactRow.Isitem3MobileNull Then
                                    .Mobile = String.Empty
                                Else
                                    .Mobile = primeContactRow.item3Mobile
                                End If
                                If primeContactRow.Isitem3FaxNull Then
                                    .Fax = String.Empty
                                Else
                                    .Fax = primeContactRow.item3Fax
                                End If
                                If primeContactRow.Isitem3SalutationNull Then
                                    .Salutation = String.Empty
                                Else
                                    .Salutation = primeContactRow.item3Salutation
                                End If
                                If primeContactRow.Isitem3ContactNull Then
                                    .Contact = String.Empty
                                Else
                                    .Contact = primeContactRow.item3Contact
                                End If
                                If primeContactRow.Isitem3EmailNull Then
                                    .Email = String.Empty
                                Else
                                    .Email = primeContactRow.item3Email
                                End If
                            End With 'regAdd 

                            'blank the home address
                            With homeAdd
                                ' homeAdd is cleared here for the same reason regAdd is cleared in
                                ' the trust branch: whichever branch runs, every field of all four
                                ' addresses gets written.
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

                        End If
                    Else    'non-companies and ltd partnerships 
                        ' Any type outside the five strings lands here, including a blank type, so
                        ' slot 1 becomes the home address. For example, with type "individual",
                        ' item1Town lands in homeAdd.Town, whereas for "llp" the same column lands
                        ' in busAdd.Town.
                        With homeAdd
                            If primeContactRow.Isitem1Address1Null Then
                                .Premise = String.Empty
                            Else
                                .Premise = primeContactRow.item1Address1
                            End If
                            If primeContactRow.Isitem1Address2Null Then
                                .Street = String.Empty
                            Else
                                .Street = primeContactRow.item1Address2
                            End If
                            If primeContactRow.Isitem1Address3Null Then
                                .Town = String.Empty
                            Else
                                .Town = primeContactRow.item1Address3
                            End If
                            If primeContactRow.Isitem1Address4Null Then
                                .County = String.Empty
                            Else
                                .County = primeContactRow.item1Address4
                            End If
                            If primeContactRow.Isitem1PostcodeNull Then
                                .Postcode = String.Empty
                            Else
                                .Postcode = primeContactRow.item1Postcode
                            End If
                            If primeContactRow.Is_1CountryNull Then
                                .Country = String.Empty
                            Else
                                .Country = primeContactRow._1Country
                            End If
                            If primeContactRow.Isitem1TelephoneNull Then
                                .Telephone = String.Empty
                            Else
                                .Telephone = primeContactRow.item1Telephone
                            End If
                            If primeContactRow.Isitem1MobileNull Then
                                .Mobile = String.Empty
                            Else
                                .Mobile = primeContactRow.item1Mobile
                            End If
                            If primeContactRow.Isitem1FaxNull Then
                                .Fax = String.Empty
                            Else
                                .Fax = primeContactRow.item1Fax
                            End If
                            If primeContactRow.Isitem1SalutationNull Then
                                .Salutation = String.Empty
                            Else
                                .Salutation = primeContactRow.item1Salutation
                            End If
                            If primeContactRow.IsItem1ContactNull Then
                                .Contact = String.Empty
                            Else
                                .Contact = primeContactRow.Item1Contact
                            End If
                            If primeContactRow.Isitem1EmailNull Then
                                .Email = String.Empty
                            Else
                                .Email = primeContactRow.item1Email
                            End If
                        End With ' homeAdd
                        'store is item 2 in contact row
                        With busAdd 'postal address excluding store 
                            ' In this branch busAdd takes slot 2, not slot 1 as in the company
                            ' branch. Code that reads busAdd therefore gets a different contact
                            ' slot depending on the client type.
                            If primeContactRow.Isitem2Address1Null Then
                                .Premise = String.Empty
                            Else
                                .Premise = primeContactRow.item2Address1
                            End If
                            If primeContactRow.Isitem2Address2Null Then
                                .Street = String.Empty
                            Else
                                .Street = primeContactRow.item2Address2
                            End If
                            If primeContactRow.Isitem2Address3Null Then
                                .Town = String.Empty
                            Else
                                .Town = primeContactRow.item2Address3
                            End If
                            If primeContactRow.Isitem2Address4Null Then
                                .County = String.Empty
                            Else
                                .County = primeContactRow.item2Address4
                            End If
                            If primeContactRow.Isitem2PostcodeNull Then
                                .Postcode = String.Empty
                            Else
                                .Postcode = primeContactRow.item2Postcode
                            End If
                            If primeContactRow.Is_2CountryNull Then
                                .Country = String.Empty
                            Else
                                .Country = primeContactRow._2Country
                            End If
                            If primeContactRow.Isitem2TelephoneNull Then
                                .Telephone = String.Empty
                            Else
                                .Telephone = primeContactRow.item2Telephone
                            End If
                            If primeContactRow.Isitem2MobileNull Then
                                .Mobile = String.Empty
                            Else
                                .Mobile = primeContactRow.item2Mobile
                            End If
                            If primeContactRow.Isitem2FaxNull Then
                                .Fax = String.Empty
                            Else
                                .Fax = primeContactRow.item2Fax
                            End If
                            If primeContactRow.Isitem2SalutationNull Then
                                .Salutation = String.Empty
                            Else
                                .Salutation = primeContactRow.item2Salutation
                            End If
                            If primeContactRow.Isitem2ContactNull Then
                                .Contact = String.Empty
                            Else
                                .Contact = primeContactRow.item2Contact
                            End If
                            If primeContactRow.Isitem2EmailNull Then
                                .Email = String.Empty
                            Else
                                .Email = primeContactRow.item2Email
                            End If

                        End With  'busAdd
                        With bilAdd
                            ' bilAdd takes slot 3 here, which is the slot the company branch sends
                            ' to regAdd or homeAdd.
                            If primeContactRow.Isitem3Address1Null Then
                                .Premise = String.Empty
                            Else
                                .Premise = primeContactRow.item3Address1
                            End If
                            If primeContactRow.Isitem3Address2Null Then
                                .Street = String.Empty
                            Else
                                .Street = primeContactRow.item3Address2
                            End If
                            If primeContactRow.Isitem3Address3Null Then
                                .Town = String.Empty
                            Else
                                .Town = primeContactRow.item3Address3
                            End If
                            If primeContactRow.Isitem3Address4Null Then
                                .County = String.Empty
                            Else
                                .County = primeContactRow.item3Address4
                            End If
                            If primeContactRow.Isitem3PostcodeNull Then
                                .Postcode = String.Empty
                            Else
                                .Postcode = primeContactRow.item3Postcode
                            End If
                            If primeContactRow.Is_3CountryNull Then
                                .Country = String.Empty
                            Else
                                .Country = primeContactRow._3Country
                            End If
                            If primeContactRow.Isitem3TelephoneNull Then
                                .Telephone = String.Empty
                            Else
                                .Telephone = primeContactRow.item3Telephone
                            End If
                            If primeContactRow.Isitem3MobileNull Then
                                .Mobile = String.Empty
                            Else
                                .Mobile = primeContactRow.item3Mobile
                            End If
                            If primeContactRow.Isitem3FaxNull Then
                                .Fax = String.Empty
                            Else
                                .Fax = primeContactRow.item3Fax
                            End If
                            If primeContactRow.Isitem3SalutationNull Then
                                .Salutation = String.Empty
                            Else
                                .Salutation = primeContactRow.item3Salutation
                            End If
                            If primeContactRow.Isitem3ContactNull Then
                                .Contact = String.Empty
                            Else
                                .Contact = primeContactRow.item3Contact
                            End If
                            If primeContactRow.Isitem3EmailNull Then
                                .Email = String.Empty
                            Else
                                .Email = primeContactRow.item3Email
                            End If

                        End With  'bilAdd
                        'blank the effective registered office address
                        With regAdd
                            ' When a row is found, regAdd ends up with only empty strings for
                            ' every type outside the list. Any code that shows a registered office
                            ' sees nothing for these clients.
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
                        End With 'regAdd
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception from the lookup or from reading the row is shown in a message box
            ' titled with the method name and then swallowed, so the caller carries on without
            ' knowing whether the addresses were filled. An exception raised partway through would
            ' leave the addresses already written in this run updated and the later ones holding
            ' their old values.
            MsgBox(ex.Message, , "Crash in GetContactStoreAddresses")
        Finally
            ' Setting these locals to Nothing only drops the references held by this call. The
            ' class-level address fields filled above are not affected.
            cntBLL = Nothing
            cnt = Nothing
            primeContactRow = Nothing
        End Try
    End Sub
End Class
