' Completes the contact record held in the first row of fContactTable from one imported row, and
' saves it with a single oCN_BLL.Update call. Field numbers 2 to 12 and 45 fill the item1 fields.
' Fields 15 to 23 fill either the item3 or the item2 fields, depending on fTypeString, and fields
' 24 to 32 fill the item3 fields. fTypeString is shared class state that UpdateClientstoreRecord
' sets from the row's type cells. The routing therefore follows this row only when that method has
' already run for the same row. Each cell is located through isMapValue and MapValue over
' MapArray, the same lookup the client record update uses.
Option Explicit On
Imports ClientManager_DAL
Imports ClientManager_BLL.ClientData
Imports ClientManager_BLL.PropertyData
Imports ClientManager_BLL.ImportStuff.ImportDefinitions
Imports DAC_DAL
Imports ClientManager_BLL.ImportStuff.ImportWorkbooks
Namespace ImportStuff
Partial Public Class clsImporter

    ''' <summary>
    ''' Fills blank fields of the first row of fContactTable from one imported row, then saves that
    ''' row. A field counts as blank when it is DBNull or an empty string. A field that already
    ''' holds text is never overwritten, so importing the same sheet again changes nothing already
    ''' stored. Returns True only when at least one field was filled and the update call returned
    ''' without throwing. False covers both "nothing to change" and failure, and the caller tells
    ''' them apart through ErrorMessage.
    ''' </summary>
    Private Function UpdateContactRecord(ByVal customerArray() As Object) As Boolean
        ' Starts False, so every path that skips the save or reaches the catch returns False.
        Dim result As Boolean
        ' Any single assignment below sets this. One save at the end covers every filled field
        ' instead of one write per field.
        Dim doUpdate As Boolean = False
        ' Every block sits inside this Try. The first exception, whether from a missing row, an
        ' index outside customerArray or any other failure, abandons all later fields and the
        ' save.
        Try
            ' Each block runs only when isMapValue reports its field number as mapped for this
            ' import. MapValue is therefore never asked for the column of an unmapped field, and
            ' unmapped fields keep their stored value. The field numbers (2 here, 45 for
            ' salutation and so on) must match the numbering MapArray uses.
            If isMapValue(2, MapArray, 1) Then
                ' The Null test must come before the property is read, which is why the
                ' empty-string test sits in the Else branch. A typed row throws when a DBNull
                ' column is read through its property. fContactTable(0) also throws when the table
                ' has no rows; the catch then records the message and nothing is saved.
                If fContactTable(0).Isitem1Address1Null Then
                    ' Only a non-empty source cell is written, so a blank cell never turns a
                    ' DBNull field into an empty string. A cell holding only spaces is not empty
                    ' by this test and is copied as it stands.
                    If customerArray(MapValue(2, MapArray, 1)) <> "" Then
                        ' customerArray is an Object array, unlike the String array
                        ' UpdateClientstoreRecord takes. Each cell therefore reaches the typed
                        ' property through an implicit conversion from Object.
                        fContactTable(0).item1Address1 = customerArray(MapValue(2, MapArray, 1))
                        doUpdate = True
                    End If
                Else
                    ' This branch is reached only when the column is not DBNull, so reading
                    ' item1Address1 here cannot raise the DBNull exception. A stored value holding
                    ' text fails this test and is kept.
                    If fContactTable(0).item1Address1 = "" Then
                        If customerArray(MapValue(2, MapArray, 1)) <> "" Then
                            fContactTable(0).item1Address1 = customerArray(MapValue(2, MapArray, 1))
                            doUpdate = True

                        End If

                    End If

                End If


            End If
            If isMapValue(3, MapArray, 1) Then
                If fContactTable(0).Isitem1Address2Null Then
                    If customerArray(MapValue(3, MapArray, 1)) <> "" Then
                        fContactTable(0).item1Address2 = customerArray(MapValue(3, MapArray, 1))
                        doUpdate = True
                    End If
                Else
                    If fContactTable(0).item1Address2 = "" Then
                        If customerArray(MapValue(3, MapArray, 1)) <> "" Then
                            fContactTable(0).item1Address2 = customerArray(MapValue(3, MapArray, 1))
                            doUpdate = True
                        End If

                    End If

                End If


            End If
            If isMapValue(4, MapArray, 1) Then
                If fContactTable(0).Isitem1Address3Null Then
                    If customerArray(MapValue(4, MapArray, 1)) <> "" Then
                        fContactTable(0).item1Address3 = customerArray(MapValue(4, MapArray, 1))
                        doUpdate = True
                    End If
                Else
                    If fContactTable(0).item1Address3 = "" Then
                        If customerArray(MapValue(4, MapArray, 1)) <> "" Then
                            fContactTable(0).item1Address3 = customerArray(MapValue(4, MapArray, 1))
                            doUpdate = True
                        End If

                    End If

                End If


            End If
            If isMapValue(5, MapArray, 1) Then
                If fContactTable(0).Isitem1Address4Null Then
                    If customerArray(MapValue(5, MapArray, 1)) <> "" Then
                        fContactTable(0).item1Address4 = customerArray(MapValue(5, MapArray, 1))
                        doUpdate = True
                    End If
                Else
                    If fContactTable(0).item1Address4 = "" Then
                        If customerArray(MapValue(5, MapArray, 1)) <> "" Then
                            fContactTable(0).item1Address4 = customerArray(MapValue(5, MapArray, 1))
                            doUpdate = True
                        End If

                    End If

                End If


            End If
            ' Field 6 gives the item1 postcode. As with the address lines, a postcode already on
            ' the record is never replaced, even when the imported one differs.
            If isMapValue(6, MapArray, 1) Then
                If fContactTable(0).Isitem1PostcodeNull Then
                    If customerArray(MapValue(6, MapArray, 1)) <> "" Then
                        fContactTable(0).item1Postcode = customerArray(MapValue(6, MapArray, 1))
                        doUpdate = True
                    End If
                Else
                    If fContactTable(0).item1Postcode = "" Then
                        If customerArray(MapValue(6, MapArray, 1)) <> "" Then
                            fContactTable(0).item1Postcode = customerArray(MapValue(6, MapArray, 1))
                            doUpdate = True

                        End If

                    End If


                End If

            End If
            ' Fields 7 to 11 feed these item1 fields. The same field numbers also feed EMAIL,
            ' PHONE, FAX, MOBILE and CONTACT in UpdateClientstoreRecord. Each record applies its
            ' own blank test, so one can be filled while the other keeps an older value.
            If isMapValue(7, MapArray, 1) Then
                If fContactTable(0).Isitem1EmailNull Then
                    If customerArray(MapValue(7, MapArray, 1)) <> "" Then
                        fContactTable(0).item1Email = customerArray(MapValue(7, MapArray, 1))
                        doUpdate = True
                    End If
                Else
                    If fContactTable(0).item1Email = "" Then
                        If customerArray(MapValue(7, MapArray, 1)) <> "" Then
                            fContactTable(0).item1Email = customerArray(MapValue(7, MapArray, 1))
                            doUpdate = True

                        End If

                    End If


                End If

            End If
            If isMapValue(8, MapArray, 1) Then
                If fContactTable(0).Isitem1TelephoneNull Then
                    If customerArray(MapValue(8, MapArray, 1)) <> "" Then
                        fContactTable(0).item1Telephone = customerArray(MapValue(8, MapArray, 1))
                        doUpdate = True
                    End If
                Else
                    If fContactTable(0).item1Telephone = "" Then
                        If customerArray(MapValue(8, MapArray, 1)) <> "" Then
                            fContactTable(0).item1Telephone = customerArray(MapValue(8, MapArray, 1))
                            doUpdate = True

                        End If

                    End If


                End If

            End If

            ' Field 9 fills item1Fax. The number is stored exactly as the cell gives it, with none
            ' of the space removal applied to the NI number in the client record.
            If isMapValue(9, MapArray, 1) Then
                If fContactTable(0).Isitem1FaxNull Then
                    If customerArray(MapValue(9, MapArray, 1)) <> "" Then
                        fContactTable(0).item1Fax = customerArray(MapValue(9, MapArray, 1))
                        doUpdate = True
                    End If
                Else
                    If fContactTable(0).item1Fax = "" Then
                        If customerArray(MapValue(9, MapArray, 1)) <> "" Then
                            fContactTable(0).item1Fax = customerArray(MapValue(9, MapArray, 1))
                            doUpdate = True

                        End If

                    End If


                End If

            End If

            ' Salutation uses field number 45 but sits in this sequence. Its position has no
            ' effect, because no other block reads or writes item1Salutation.
            If isMapValue(45, MapArray, 1) Then
                If fContactTable(0).Isitem1SalutationNull Then
                    If customerArray(MapValue(45, MapArray, 1)) <> "" Then
                        fContactTable(0).item1Salutation = customerArray(MapValue(45, MapArray, 1))
                        doUpdate = True
                    End If
                Else
                    If fContactTable(0).item1Salutation = "" Then
                        If customerArray(MapValue(45, MapArray, 1)) <> "" Then
                            fContactTable(0).item1Salutation = customerArray(MapValue(45, MapArray, 1))
                            doUpdate = True

                        End If

                    End If

                End If

            End If
            ' Field 10 gives item1Mobile. Mobile and telephone are separate columns, so a row with
            ' only a mobile number leaves item1Telephone as it was.
            If isMapValue(10, MapArray, 1) Then
                If fContactTable(0).Isitem1MobileNull Then
                    If customerArray(MapValue(10, MapArray, 1)) <> "" Then
                        fContactTable(0).item1Mobile = customerArray(MapValue(10, MapArray, 1))
                        doUpdate = True
                    End If
                Else
                    If fContactTable(0).item1Mobile = "" Then
                        If customerArray(MapValue(10, MapArray, 1)) <> "" Then
                            fContactTable(0).item1Mobile = customerArray(MapValue(10, MapArray, 1))
                            doUpdate = True

                        End If

                    End If


                End If

            End If

            If isMapValue(11, MapArray, 1) Then

                ' Field 11 is this record's only contact-name source. The client record can also
                ' take CONTACT from field 53, which this method never reads.
                If fContactTable(0).IsItem1ContactNull Then
                    If customerArray(MapValue(11, MapArray, 1)) <> "" Then
                        fContactTable(0).Item1Contact = customerArray(MapValue(11, MapArray, 1))
                        doUpdate = True

                    End If

                Else
                    If fContactTable(0).Item1Contact = "" Then
                        If customerArray(MapValue(11, MapArray, 1)) <> "" Then
                            fContactTable(0).Item1Contact = customerArray(MapValue(11, MapArray, 1))
                            doUpdate = True


                        End If

                    End If


                End If

            End If

            If isMapValue(12, MapArray, 1) Then

                ' Field 12 completes the item1 set. No later block touches any item1 member, so
                ' the item1 fields are settled before the type-dependent fields begin.
                If fContactTable(0).Is_1CountryNull Then
                    If customerArray(MapValue(12, MapArray, 1)) <> "" Then
                        fContactTable(0)._1Country = customerArray(MapValue(12, MapArray, 1))
                        doUpdate = True
                    End If
                Else
                    If fContactTable(0)._1Country = "" Then
                        If customerArray(MapValue(12, MapArray, 1)) <> "" Then
                            fContactTable(0)._1Country = customerArray(MapValue(12, MapArray, 1))
                            doUpdate = True

                        End If

                    End If

                End If

            End If

            ' For a client whose type is individual, mapped fields 15 to 23 are written into the
            ' item3 fields (item3Address1 to item3Fax, _3Country). For any other type they go to
            ' the matching item2 fields. The blank test reads the same field that is written.
            If isMapValue(15, MapArray, 1) Then
                ' Example, with fTypeString set by UpdateClientstoreRecord: a "person" kind gives
                ' "Individual", so field 15 goes to item3Address1. A business with subtype "ltd
                ' co." gives "Company limited by shares", so field 15 goes to item2Address1
                ' instead.
                If If(fTypeString.ToLower = "individual", fContactTable(0).Isitem3Address1Null, fContactTable(0).Isitem2Address1Null) Then
                    If customerArray(MapValue(15, MapArray, 1)) <> "" Then
                        ' ToLower makes the type match case-insensitive, so "Individual" and
                        ' "INDIVIDUAL" both route to item3. fTypeString must not be Nothing here or
                        ' in the blank test above: ToLower on Nothing throws, and the catch then
                        ' ends the whole update unsaved.
                        If fTypeString.ToLower = "individual" Then
                            fContactTable(0).item3Address1 = customerArray(MapValue(15, MapArray, 1))
                        Else
                            fContactTable(0).item2Address1 = customerArray(MapValue(15, MapArray, 1))
                        End If

                        doUpdate = True
                    End If
                Else
                    ' The ternary If evaluates only the operand it selects. The unchosen item2 or
                    ' item3 property is never read here, so its DBNull state cannot throw.
                    If If(fTypeString.ToLower = "individual", fContactTable(0).item3Address1, fContactTable(0).item2Address1) = "" Then
                        If customerArray(MapValue(15, MapArray, 1)) <> "" Then
                            If fTypeString.ToLower = "individual" Then
                                fContactTable(0).item3Address1 = customerArray(MapValue(15, MapArray, 1))
                            Else
                                fContactTable(0).item2Address1 = customerArray(MapValue(15, MapArray, 1))
                            End If
                            doUpdate = True

                        End If

                    End If


                End If

            End If

            If isMapValue(16, MapArray, 1) Then
                If If(fTypeString.ToLower = "individual", fContactTable(0).Isitem3Address2Null, fContactTable(0).Isitem2Address2Null) Then
                    If customerArray(MapValue(16, MapArray, 1)) <> "" Then
                        If fTypeString.ToLower = "individual" Then
                            fContactTable(0).item3Address2 = customerArray(MapValue(16, MapArray, 1))
                        Else
                            fContactTable(0).item2Address2 = customerArray(MapValue(16, MapArray, 1))
                        End If

                        doUpdate = True
                    End If
                Else
                    If If(fTypeString.ToLower = "individual", fContactTable(0).item3Address2, fContactTable(0).item2Address2) = "" Then
                        If customerArray(MapValue(16, MapArray, 1)) <> "" Then
                            If fTypeString.ToLower = "individual" Then
                                fContactTable(0).item3Address2 = customerArray(MapValue(16, MapArray, 1))
                            Else
                                fContactTable(0).item2Address2 = customerArray(MapValue(16, MapArray, 1))
                            End If
                            doUpdate = True

                        End If

                    End If


                End If

            End If
            If isMapValue(17, MapArray, 1) Then
                If If(fTypeString.ToLower = "individual", fContactTable(0).Isitem3Address3Null, fContactTable(0).Isitem2Address3Null) Then
                    If customerArray(MapValue(17, MapArray, 1)) <> "" Then
                        If fTypeString.ToLower = "individual" Then
                            fContactTable(0).item3Address3 = customerArray(MapValue(17, MapArray, 1))
                        Else
                            fContactTable(0).item2Address3 = customerArray(MapValue(17, MapArray, 1))
                        End If

                        doUpdate = True
                    End If
                Else
                    If If(fTypeString.ToLower = "individual", fContactTable(0).item3Address3, fContactTable(0).item2Address3) = "" Then
                        If customerArray(MapValue(17, MapArray, 1)) <> "" Then
                            If fTypeString.ToLower = "individual" Then
                                fContactTable(0).item3Address3 = customerArray(MapValue(17, MapArray, 1))
                            Else
                                fContactTable(0).item2Address3 = customerArray(MapValue(17, MapArray, 1))
                            End If
                            doUpdate = True

                        End If

                    End If

                End If

            End If
            If isMapValue(18, MapArray, 1) Then
                If If(fTypeString.ToLower = "individual", fContactTable(0).Isitem3Address4Null, fContactTable(0).Isitem2Address4Null) Then
                    If customerArray(MapValue(18, MapArray, 1)) <> "" Then
                        If fTypeString.ToLower = "individual" Then
                            fContactTable(0).item3Address4 = customerArray(MapValue(18, MapArray, 1))
                        Else
                            fContactTable(0).item2Address4 = customerArray(MapValue(18, MapArray, 1))
                        End If
                        doUpdate = True
                    End If
                Else
                    If If(fTypeString.ToLower = "individual", fContactTable(0).item3Address4, fContactTable(0).item2Address4) = "" Then
                        If customerArray(MapValue(18, MapArray, 1)) <> "" Then
                            If fTypeString.ToLower = "individual" Then
                                fContactTable(0).item3Address4 = customerArray(MapValue(18, MapArray, 1))
                            Else
                                fContactTable(0).item2Address4 = customerArray(MapValue(18, MapArray, 1))
                            End If
                            doUpdate = True

                        End If

                    End If


                End If

            End If
            ' Field 19 fills the postcode of the routed set. For an individual it lands in
            ' item3Postcode, which field 28 also targets further down and then fills only if it is
            ' still blank.
            If isMapValue(19, MapArray, 1) Then
                If If(fTypeString.ToLower = "individual", fContactTable(0).Isitem3PostcodeNull, fContactTable(0).Isitem2PostcodeNull) Then
                    If customerArray(MapValue(19, MapArray, 1)) <> "" Then
                        If fTypeString.ToLower = "individual" Then
                            fContactTable(0).item3Postcode = customerArray(MapValue(19, MapArray, 1))
                        Else
                            fContactTable(0).item2Postcode = customerArray(MapValue(19, MapArray, 1))
                        End If
                        doUpdate = True
                    End If
                Else
                    If If(fTypeString.ToLower = "individual", fContactTable(0).item3Postcode, fContactTable(0).item2Postcode) = "" Then
                        If customerArray(MapValue(19, MapArray, 1)) <> "" Then
                            If fTypeString.ToLower = "individual" Then
                                fContactTable(0).item3Postcode = customerArray(MapValue(19, MapArray, 1))
                            Else
                                fContactTable(0).item2Postcode = customerArray(MapValue(19, MapArray, 1))
                            End If
                            doUpdate = True

                        End If

                    End If

                End If

            End If

            ' Field 20 fills the country of the routed set: _3Country for an individual and
            ' _2Country otherwise. Field 29 writes _3Country too, and only where this block left
            ' it blank.
            If isMapValue(20, MapArray, 1) Then
                If If(fTypeString.ToLower = "individual", fContactTable(0).Is_3CountryNull, fContactTable(0).Is_2CountryNull) Then
                    If customerArray(MapValue(20, MapArray, 1)) <> "" Then
                        If fTypeString.ToLower = "individual" Then
                            fContactTable(0)._3Country = customerArray(MapValue(20, MapArray, 1))
                        Else
                            fContactTable(0)._2Country = customerArray(MapValue(20, MapArray, 1))
                        End If
                        doUpdate = True
                    End If
                Else
                    If If(fTypeString.ToLower = "individual", fContactTable(0)._3Country, fContactTable(0)._2Country) = "" Then
                        If customerArray(MapValue(20, MapArray, 1)) <> "" Then
                            If fTypeString.ToLower = "individual" Then
                                fContactTable(0)._3Country = customerArray(MapValue(20, MapArray, 1))
                            Else
                                fContactTable(0)._2Country = customerArray(MapValue(20, MapArray, 1))
                            End If
                            doUpdate = True

                        End If

                    End If

                End If

            End If
            ' Field 21 fills the routed email. For an individual, a value written here makes
            ' item3Email non-null, so field 30, which tests only for DBNull, is then skipped.
            If isMapValue(21, MapArray, 1) Then
                If If(fTypeString.ToLower = "individual", fContactTable(0).Isitem3EmailNull, fContactTable(0).Isitem2EmailNull) Then
                    If customerArray(MapValue(21, MapArray, 1)) <> "" Then
                        If fTypeString.ToLower = "individual" Then
                            fContactTable(0).item3Email = customerArray(MapValue(21, MapArray, 1))
                        Else
                            fContactTable(0).item2Email = customerArray(MapValue(21, MapArray, 1))
                        End If
                        doUpdate = True
                    End If
                Else
                    If If(fTypeString.ToLower = "individual", fContactTable(0).item3Email, fContactTable(0).item2Email) = "" Then
                        If customerArray(MapValue(21, MapArray, 1)) <> "" Then
                            If fTypeString.ToLower = "individual" Then
                                fContactTable(0).item3Email = customerArray(MapValue(21, MapArray, 1))
                            Else
                                fContactTable(0).item2Email = customerArray(MapValue(21, MapArray, 1))
                            End If
                            doUpdate = True

                        End If

                    End If


                End If

            End If

            ' Field 22 fills the routed telephone. When the client is an individual it competes
            ' with field 31 for item3Telephone, and whichever runs first on a blank field wins.
            If isMapValue(22, MapArray, 1) Then
                If If(fTypeString.ToLower = "individual", fContactTable(0).Isitem3TelephoneNull, fContactTable(0).Isitem2TelephoneNull) Then
                    If customerArray(MapValue(22, MapArray, 1)) <> "" Then
                        If fTypeString.ToLower = "individual" Then
                            fContactTable(0).item3Telephone = customerArray(MapValue(22, MapArray, 1))
                        Else
                            fContactTable(0).item2Telephone = customerArray(MapValue(22, MapArray, 1))
                        End If
                        doUpdate = True
                    End If
                Else
                    If If(fTypeString.ToLower = "individual", fContactTable(0).item3Telephone, fContactTable(0).item2Telephone) = "" Then
                        If customerArray(MapValue(22, MapArray, 1)) <> "" Then
                            If fTypeString.ToLower = "individual" Then
                                fContactTable(0).item3Telephone = customerArray(MapValue(22, MapArray, 1))
                            Else
                                fContactTable(0).item2Telephone = customerArray(MapValue(22, MapArray, 1))
                            End If
                            doUpdate = True

                        End If

                    End If

                End If

            End If

            ' Field 23 fills the routed fax. When the client is an individual it competes with
            ' field 32 for item3Fax, and this block runs first.
            If isMapValue(23, MapArray, 1) Then
                If If(fTypeString.ToLower = "individual", fContactTable(0).Isitem3FaxNull, fContactTable(0).Isitem2FaxNull) Then
                    If customerArray(MapValue(23, MapArray, 1)) <> "" Then
                        If fTypeString.ToLower = "individual" Then
                            fContactTable(0).item3Fax = customerArray(MapValue(23, MapArray, 1))
                        Else
                            fContactTable(0).item2Fax = customerArray(MapValue(23, MapArray, 1))
                        End If
                        doUpdate = True
                    End If
                Else
                    If If(fTypeString.ToLower = "individual", fContactTable(0).item3Fax, fContactTable(0).item2Fax) = "" Then
                        If customerArray(MapValue(23, MapArray, 1)) <> "" Then
                            If fTypeString.ToLower = "individual" Then
                                fContactTable(0).item3Fax = customerArray(MapValue(23, MapArray, 1))
                            Else
                                fContactTable(0).item2Fax = customerArray(MapValue(23, MapArray, 1))
                            End If
                            doUpdate = True

                        End If

                    End If


                End If

            End If
            ' Order matters for individuals. Fields 15 to 23 have already run and may have filled
            ' the item3 fields, so these blocks (24 to 32) write only where the field is still
            ' blank. Example: take an individual with field 15 = "1 High St" and field 24 = "2 Low
            ' Rd", where item2Address1 and item3Address1 are both blank beforehand. item3Address1
            ' becomes "1 High St", and field 24 then finds it filled and is skipped.
            If isMapValue(24, MapArray, 1) Then
                ' Fields 24 to 32 always write the item3 set, whatever the type. For a
                ' non-individual they supply item3, while fields 15 to 23 have filled item2.
                If fContactTable(0).Isitem3Address1Null Then
                    If customerArray(MapValue(24, MapArray, 1)) <> "" Then
                        fContactTable(0).item3Address1 = customerArray(MapValue(24, MapArray, 1))
                        doUpdate = True
                    End If
                Else
                    If fContactTable(0).item3Address1 = "" Then
                        If customerArray(MapValue(24, MapArray, 1)) <> "" Then
                            fContactTable(0).item3Address1 = customerArray(MapValue(24, MapArray, 1))
                            doUpdate = True

                        End If

                    End If

                End If

            End If
            If isMapValue(25, MapArray, 1) Then
                If fContactTable(0).Isitem3Address2Null Then
                    If customerArray(MapValue(25, MapArray, 1)) <> "" Then
                        fContactTable(0).item3Address2 = customerArray(MapValue(25, MapArray, 1))
                        doUpdate = True
                    End If
                Else
                    If fContactTable(0).item3Address2 = "" Then
                        If customerArray(MapValue(25, MapArray, 1)) <> "" Then
                            fContactTable(0).item3Address2 = customerArray(MapValue(25, MapArray, 1))
                            doUpdate = True

                        End If

                    End If

                End If

            End If
            If isMapValue(26, MapArray, 1) Then
                If fContactTable(0).Isitem3Address3Null Then
                    If customerArray(MapValue(26, MapArray, 1)) <> "" Then
                        fContactTable(0).item3Address3 = customerArray(MapValue(26, MapArray, 1))
                        doUpdate = True
                    End If
                Else
                    If fContactTable(0).item3Address3 = "" Then
                        If customerArray(MapValue(26, MapArray, 1)) <> "" Then
                            fContactTable(0).item3Address3 = customerArray(MapValue(26, MapArray, 1))
                            doUpdate = True

                        End If

                    End If

                End If

            End If

            If isMapValue(27, MapArray, 1) Then
                If fContactTable(0).Isitem3Address4Null Then
                    If customerArray(MapValue(27, MapArray, 1)) <> "" Then
                        fContactTable(0).item3Address4 = customerArray(MapValue(27, MapArray, 1))
                        doUpdate = True
                    End If
                Else
                    If fContactTable(0).item3Address4 = "" Then
                        If customerArray(MapValue(27, MapArray, 1)) <> "" Then
                            fContactTable(0).item3Address4 = customerArray(MapValue(27, MapArray, 1))
                            doUpdate = True

                        End If

                    End If

                End If

            End If
            If isMapValue(28, MapArray, 1) Then
                If fContactTable(0).Isitem3PostcodeNull Then
                    If customerArray(MapValue(28, MapArray, 1)) <> "" Then
                        fContactTable(0).item3Postcode = customerArray(MapValue(28, MapArray, 1))
                        doUpdate = True
                    End If
                Else
                    If fContactTable(0).item3Postcode = "" Then
                        If customerArray(MapValue(28, MapArray, 1)) <> "" Then
                            fContactTable(0).item3Postcode = customerArray(MapValue(28, MapArray, 1))
                            doUpdate = True

                        End If

                    End If

                End If

            End If

            If isMapValue(29, MapArray, 1) Then
                If fContactTable(0).Is_3CountryNull Then
                    If customerArray(MapValue(29, MapArray, 1)) <> "" Then
                        fContactTable(0)._3Country = customerArray(MapValue(29, MapArray, 1))
                        doUpdate = True
                    End If
                Else
                    If fContactTable(0)._3Country = "" Then
                        If customerArray(MapValue(29, MapArray, 1)) <> "" Then
                            fContactTable(0)._3Country = customerArray(MapValue(29, MapArray, 1))
                            doUpdate = True

                        End If

                    End If

                End If

            End If

            If isMapValue(30, MapArray, 1) Then
                ' Unlike its neighbours, this block fills item3Email only when it is DBNull, so an
                ' empty string already stored stays. And evaluates both operands, so the cell is
                ' read and compared even when item3Email already holds a value.
                If fContactTable(0).Isitem3EmailNull And customerArray(MapValue(30, MapArray, 1)) <> "" Then
                    fContactTable(0).item3Email = customerArray(MapValue(30, MapArray, 1))
                    doUpdate = True


                End If


            End If
            If isMapValue(31, MapArray, 1) Then
                ' Field 31 goes back to the two-branch test, so an empty-string item3Telephone can
                ' still be filled here, unlike the email just above.
                If fContactTable(0).Isitem3TelephoneNull Then
                    If customerArray(MapValue(31, MapArray, 1)) <> "" Then
                        fContactTable(0).item3Telephone = customerArray(MapValue(31, MapArray, 1))
                        doUpdate = True
                    End If
                Else
                    If fContactTable(0).item3Telephone = "" Then
                        If customerArray(MapValue(31, MapArray, 1)) <> "" Then
                            fContactTable(0).item3Telephone = customerArray(MapValue(31, MapArray, 1))
                            doUpdate = True

                        End If

                    End If

                End If


            End If

            If isMapValue(32, MapArray, 1) Then
                ' Field 32 is the last field block. After it, doUpdate reflects every field from
                ' all three groups, and it alone decides whether the single save below runs.
                If fContactTable(0).Isitem3FaxNull Then
                    If customerArray(MapValue(32, MapArray, 1)) <> "" Then
                        fContactTable(0).item3Fax = customerArray(MapValue(32, MapArray, 1))
                        doUpdate = True
                    End If
                Else
                    If fContactTable(0).item3Fax = "" Then
                        If customerArray(MapValue(32, MapArray, 1)) <> "" Then
                            fContactTable(0).item3Fax = customerArray(MapValue(32, MapArray, 1))
                            doUpdate = True

                        End If

                    End If


                End If

            End If


            ' The row is saved only when some field changed, so an imported row that brings
            ' nothing new causes no database write.
            If doUpdate Then
                ' result becomes True only after Update returns. If Update throws, result stays
                ' False and the filled values remain on the in-memory row.
                oCN_BLL.Update(fContactTable(0))
                result = True
            End If

        Catch ex As Exception
            ' Any failure in this method lands here, including one part-way through the fields.
            ' Earlier assignments stay on the in-memory row but are not saved, and the function
            ' returns False. ErrorMessage is only ever set here, never cleared, so after a True
            ' return it may still hold a message from an earlier call.
            ErrorMessage = ex.Message
        End Try
        Return result
    End Function



End Class
End Namespace
