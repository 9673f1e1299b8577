' Merges one imported row, held as a string array, into the client record already loaded in the
' first row of fClientTable. Each field's cell is found through MapValue over MapArray, once
' isMapValue reports that field number as mapped. Most fields are copied only where the record has
' no value. The client type is derived from a kind cell and a subtype cell, and it is also left in
' the shared field fTypeString. UpdateContactRecord, in the same partial class, reads fTypeString
' to choose between the item2 and item3 address fields, so it reflects this row's type only if
' this method has already run for the same row.
Imports ClientManager_DAL
Imports ClientManager_DAL.ds_ClientManagerTableAdapters

Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet

Namespace ImportStuff
Partial Public Class clsImporter

#Region "Declarations"

#End Region

#Region "Data"

    ''' <summary>
    ''' Fills blank fields of the record in fClientTable(0) from one imported row and saves it.
    ''' Returns True only when something changed and Update ran. Any exception stops processing and
    ''' only sets ErrorMessage. Fields already assigned on the row stay assigned in memory but are
    ''' not saved here, and the result is False.
    ''' </summary>
    Private Function UpdateClientstoreRecord(ByVal customerArray() As String) As Boolean
        ' Starts at the Boolean default False and becomes True only after Update returns. An
        ' unchanged record and an exception from Update therefore both give a False result.
        Dim bUpdated As Boolean
        ' Any field that gets written sets this, and at the end it alone decides whether the row
        ' is saved at all.
        Dim bChanged As Boolean = False
        Dim sType As String = ""
        Dim sCosecType As String = ""
        ' Receives the position of "/" in the PAYE cell from findSeparatorPosition. A value above
        ' zero counts as found, and the split below treats it as a 1-based character position.
        Dim iPos As Integer

        ' Every field block lies inside this Try. The first exception from any helper or
        ' conversion below stops all later fields as well as the save.
        Try
            ' Only the first row of fClientTable is read or written, so the matching record must
            ' already be loaded there.
            If isMapValue(1, MapArray, 1) AndAlso customerArray(MapValue(1, MapArray, 1)) <> "" Then
                ' The enclosing test already required a non-empty NAME cell, so neither branch
                ' checks the cell again. A NAME that already holds text is left unchanged.
                If fClientTable(0).IsNAMENull() Then
                    fClientTable(0).NAME = customerArray(MapValue(1, MapArray, 1))
                    bChanged = True
                ElseIf fClientTable(0).NAME = "" Then
                    fClientTable(0).NAME = customerArray(MapValue(1, MapArray, 1))
                    bChanged = True
                End If
            End If

            If isMapValue(37, MapArray, 1) And isMapValue(37, MapArray, 1) Then
                ' Column 37 gives the broad kind. For "business" and "charity", the subtype in
                ' column 46 (shifted by the offset) decides. Each result sets both TYPE and the
                ' matching CosecType, which can differ, as for "ltd co." and "charity inc".
                Select Case LCase(customerArray(MapValue(37, MapArray, 1)))
                    ' The kind cell is lowercased but not trimmed. "Person" and "PERSON" match
                    ' here, while "person " with a trailing space falls to the outer Case Else and
                    ' becomes "Other".
                    Case "person"
                        sType = "Individual"
                        sCosecType = sType
                    Case "business"
                        ' Only the business and charity kinds read the subtype cell in this
                        ' Select, at the mapped column for field 46 plus fArrayOffsetNumber. The
                        ' other kinds never read it when choosing the type.
                        Select Case LCase(customerArray(MapValue(46, MapArray, 1) + fArrayOffsetNumber))
                            Case "sole trade"
                                sType = "Sole Trader"
                                ' Sole traders get an empty CosecType, not a copy of the type.
                                sCosecType = ""
                            Case "partnership"
                                sType = "Partnership"
                                sCosecType = sType
                            Case "llp"
                                sType = "LLP"
                                sCosecType = "LLP"
                            Case "ltd co."
                                sType = "Company limited by shares"
                                sCosecType = "Private Company Limited by Shares"
                            Case "ltd gte."
                                sType = "Company limited by guarantee"
                                sCosecType = "Private Company Limited by Guarantee (no share cap)"
                            Case "trust"
                                sType = "Trust"
                                sCosecType = sType
                            ' A business row with a blank subtype is treated as an individual.
                            Case ""
                                sType = "Individual"
                                sCosecType = ""
                            ' Subtypes must match exactly after lowercasing. "ltd co" without the
                            ' full stop therefore lands here and gives "Other" for both TYPE and
                            ' CosecType.
                            Case Else
                                sType = "Other"
                                sCosecType = sType
                        End Select
                    Case "trust"
                        sType = "Trust"
                        sCosecType = sType
                    Case "charity"
                        ' A charity subtype not listed here leaves sType and sCosecType empty, and
                        ' those empty strings are what get written.
                        Select Case LCase(customerArray(MapValue(46, MapArray, 1) + fArrayOffsetNumber))
                            Case "charity unic"
                                sType = "Charity Unincorporated"
                                sCosecType = "Charity Unincorporated"
                            Case "charity inc"
                                sType = "Charity Incorporated"
                                sCosecType = "Private Company Limited by Guarantee (no share cap)"
                            Case "charity trust"
                                sType = "Charitable Trust"
                                sCosecType = "Charitable Trust"
                        End Select
                    ' Any kind not listed above, including a blank kind cell, gives "Other" for
                    ' both TYPE and CosecType.
                    Case Else
                        sType = "Other"
                        sCosecType = sType
                End Select

                ' fTypeString takes the derived type even when the stored TYPE is kept below, so
                ' UpdateContactRecord routes by the type this row implies, not by the type already
                ' on the record. When field 37 is unmapped this whole block is skipped, and
                ' fTypeString keeps whatever value it held before.
                fTypeString = sType
                If fClientTable(0).IsTYPENull() Then
                    ' TYPE and CosecType are always written together. CosecType is never filled on
                    ' its own, even when it is null and TYPE already holds text.
                    fClientTable(0).TYPE = sType
                    fClientTable(0).CosecType = sCosecType
                    bChanged = True
                ElseIf fClientTable(0).TYPE = "" AndAlso customerArray(MapValue(46, MapArray, 1) + fArrayOffsetNumber) <> "" Then
                    fClientTable(0).TYPE = sType
                    fClientTable(0).CosecType = sCosecType
                    bChanged = True
                End If
            End If

            If isMapValue(34, MapArray, 1) Then
                ' A blank cell is replaced by "ADMINISTRATOR", so both branches always write once
                ' column 34 is mapped and ASSIGNEDTO is null or empty. Such a record is then saved
                ' even when every other field is unchanged.
                If fClientTable(0).IsASSIGNEDTONull() Then
                    ' A blank staff cell defaults to "ADMINISTRATOR". The default is written back
                    ' into customerArray, and the caller's array reflects it because arrays are
                    ' passed by reference.
                    If customerArray(MapValue(34, MapArray, 1)) = "" Then
                        customerArray(MapValue(34, MapArray, 1)) = "ADMINISTRATOR"
                    End If
                    fClientTable(0).ASSIGNEDTO = customerArray(MapValue(34, MapArray, 1))
                    bChanged = True
                ElseIf fClientTable(0).ASSIGNEDTO = "" Then
                    If customerArray(MapValue(34, MapArray, 1)) = "" Then
                        customerArray(MapValue(34, MapArray, 1)) = "ADMINISTRATOR"
                    End If
                    fClientTable(0).ASSIGNEDTO = customerArray(MapValue(34, MapArray, 1))
                    bChanged = True
                End If
            End If

            ' Like most blocks below, this fills the field only when it is null or an empty string
            ' and the imported cell is non-empty. Existing values are kept except where noted.
            If isMapValue(35, MapArray, 1) Then
                If fClientTable(0).IsTaxDistrictNull() Then
                    If customerArray(MapValue(35, MapArray, 1)) <> "" Then
                        fClientTable(0).TaxDistrict = customerArray(MapValue(35, MapArray, 1))
                        bChanged = True
                    End If
                ElseIf fClientTable(0).TaxDistrict = "" AndAlso customerArray(MapValue(35, MapArray, 1)) <> "" Then
                    fClientTable(0).TaxDistrict = customerArray(MapValue(35, MapArray, 1))
                    bChanged = True
                End If
            End If

            If isMapValue(36, MapArray, 1) Then
                If fClientTable(0).IsUTRNull() Then
                    If customerArray(MapValue(36, MapArray, 1)) <> "" Then
                        fClientTable(0).UTR = customerArray(MapValue(36, MapArray, 1))
                        bChanged = True
                    End If
                ElseIf fClientTable(0).UTR = "" AndAlso customerArray(MapValue(36, MapArray, 1)) <> "" Then
                    fClientTable(0).UTR = customerArray(MapValue(36, MapArray, 1))
                    bChanged = True
                End If
            End If

            If isMapValue(43, MapArray, 1) Then
                If fClientTable(0).IsVATNoNull() Then
                    If customerArray(MapValue(43, MapArray, 1)) <> "" Then
                        fClientTable(0).VATNo = customerArray(MapValue(43, MapArray, 1))
                        bChanged = True
                    End If
                ElseIf fClientTable(0).VATNo = "" AndAlso customerArray(MapValue(43, MapArray, 1)) <> "" Then
                    fClientTable(0).VATNo = customerArray(MapValue(43, MapArray, 1))
                    bChanged = True
                End If
            End If

            ' The PAYE district comes from column 41 when mapped, otherwise from column 42, and is
            ' passed through checkTaxDistrict first.
            If isMapValue(41, MapArray, 1) Then
                If fClientTable(0).IsPAYEDistrictNull() Then
                    If customerArray(MapValue(41, MapArray, 1) + fArrayOffsetNumber) <> "" Then
                        ' Both branches pass the cell through checkTaxDistrict, so the stored
                        ' district is its result and not the raw cell text.
                        fClientTable(0).PAYEDistrict = checkTaxDistrict(customerArray(MapValue(41, MapArray, 1) + fArrayOffsetNumber))
                        bChanged = True
                    End If
                ElseIf fClientTable(0).PAYEDistrict = "" AndAlso customerArray(MapValue(41, MapArray, 1) + fArrayOffsetNumber) <> "" Then
                    fClientTable(0).PAYEDistrict = checkTaxDistrict(customerArray(MapValue(41, MapArray, 1) + fArrayOffsetNumber))
                    bChanged = True
                End If
            ElseIf isMapValue(42, MapArray, 1) Then
                If fClientTable(0).IsPAYEDistrictNull() Then
                    If customerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber) <> "" Then
                        fClientTable(0).PAYEDistrict = checkTaxDistrict(customerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber))
                        bChanged = True
                    End If
                ElseIf fClientTable(0).PAYEDistrict = "" AndAlso customerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber) <> "" Then
                    fClientTable(0).PAYEDistrict = checkTaxDistrict(customerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber))
                    bChanged = True
                End If
            End If

            If isMapValue(42, MapArray, 1) Then
                If fClientTable(0).IsPAYERefNull() Then
                    If customerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber) <> "" Then
                        iPos = 0
                        ' Splits a combined "district/reference" value. If the separator is at
                        ' position 4 in "123/AB456" (length 9), the district becomes Left(..., 3)
                        ' = "123" and the reference Right(..., 5) = "AB456".
                        iPos = findSeparatorPosition("/", customerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber))
                        If iPos > 0 Then
                            ' This replaces PAYEDistrict even if the column 41 or 42 block above,
                            ' or existing data, already filled it, because only PAYERef is checked
                            ' for emptiness.
                            fClientTable(0).PAYEDistrict = Left(customerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber), iPos - 1)
                            ' Edge cases of the split: "/AB456" gives iPos 1, an empty
                            ' PAYEDistrict and PAYERef "AB456". "123/" gives PAYEDistrict "123"
                            ' and an empty PAYERef, and bChanged is still set.
                            fClientTable(0).PAYERef = Right(customerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber), Len(customerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber)) - iPos)
                            bChanged = True
                        Else
                            ' Without a separator the whole value goes to PAYERef and the district
                            ' is left as it was.
                            fClientTable(0).PAYERef = customerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber)
                            bChanged = True
                        End If
                    End If
                ElseIf fClientTable(0).PAYERef = "" AndAlso customerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber) <> "" Then
                    ' Same split as in the null branch, applied when PAYERef holds an empty string
                    ' rather than DBNull.
                    iPos = 0
                    iPos = findSeparatorPosition("/", customerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber))
                    If iPos > 0 Then
                        fClientTable(0).PAYEDistrict = Left(customerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber), iPos - 1)
                        fClientTable(0).PAYERef = Right(customerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber), Len(customerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber)) - iPos)
                        bChanged = True
                    Else
                        fClientTable(0).PAYERef = customerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber)
                        bChanged = True
                    End If
                End If
            End If

            If isMapValue(47, MapArray, 1) Then
                If fClientTable(0).IsNINONull() Then
                    If customerArray(MapValue(47, MapArray, 1)) <> "" Then
                        ' Spaces are stripped from the NI number before storing.
                        fClientTable(0).NINO = removeSpaceFromText(customerArray(MapValue(47, MapArray, 1)))
                        bChanged = True
                    End If
                ElseIf fClientTable(0).NINO = "" AndAlso customerArray(MapValue(47, MapArray, 1)) <> "" Then
                    fClientTable(0).NINO = removeSpaceFromText(customerArray(MapValue(47, MapArray, 1)))
                    bChanged = True
                End If
            End If

            If isMapValue(38, MapArray, 1) Then
                ' A few fields add fArrayOffsetNumber to their mapped column: the subtype (46),
                ' the PAYE columns (41, 42), the registration number (38), the date of birth (48)
                ' and gender (52). Every other field uses the mapped column as it stands.
                If fClientTable(0).IsRegisteredNoNull() Then
                    If customerArray(MapValue(38, MapArray, 1) + fArrayOffsetNumber) <> "" Then
                        fClientTable(0).RegisteredNo = customerArray(MapValue(38, MapArray, 1) + fArrayOffsetNumber)
                        bChanged = True
                    End If
                ElseIf fClientTable(0).RegisteredNo = "" AndAlso customerArray(MapValue(38, MapArray, 1) + fArrayOffsetNumber) <> "" Then
                    fClientTable(0).RegisteredNo = customerArray(MapValue(38, MapArray, 1) + fArrayOffsetNumber)
                    bChanged = True
                End If
            End If

            If isMapValue(48, MapArray, 1) Then
                If fClientTable(0).IsDateofBirthNull() Then
                    If customerArray(MapValue(48, MapArray, 1) + fArrayOffsetNumber) <> "" Then
                        ' CDate parses with the current culture. A cell that is not a date throws,
                        ' which skips every later field and the save.
                        fClientTable(0).DateofBirth = CDate(customerArray(MapValue(48, MapArray, 1) + fArrayOffsetNumber))
                        bChanged = True
                    End If
                ElseIf fClientTable(0).DateofBirth = Nothing AndAlso customerArray(MapValue(48, MapArray, 1) + fArrayOffsetNumber) <> "" Then
                    fClientTable(0).DateofBirth = CDate(customerArray(MapValue(48, MapArray, 1) + fArrayOffsetNumber))
                    bChanged = True
                End If
            End If

            If isMapValue(49, MapArray, 1) Then
                ' Forename and surname are filled independently of NAME, and nothing in this
                ' method builds one from the other. A row can leave NAME set and these blank, or
                ' the reverse.
                If fClientTable(0).IsForenameNull() Then
                    If customerArray(MapValue(49, MapArray, 1)) <> "" Then
                        fClientTable(0).Forename = customerArray(MapValue(49, MapArray, 1))
                        bChanged = True
                    End If
                ElseIf fClientTable(0).Forename = "" AndAlso customerArray(MapValue(49, MapArray, 1)) <> "" Then
                    fClientTable(0).Forename = customerArray(MapValue(49, MapArray, 1))
                    bChanged = True
                End If
            End If

            If isMapValue(50, MapArray, 1) Then
                If fClientTable(0).IsSurnameNull() Then
                    If customerArray(MapValue(50, MapArray, 1)) <> "" Then
                        fClientTable(0).Surname = customerArray(MapValue(50, MapArray, 1))
                        bChanged = True
                    End If
                ElseIf fClientTable(0).Surname = "" AndAlso customerArray(MapValue(50, MapArray, 1)) <> "" Then
                    fClientTable(0).Surname = customerArray(MapValue(50, MapArray, 1))
                    bChanged = True
                End If
            End If

            ' Title is only filled when null. An empty string already on the record is kept.
            If isMapValue(51, MapArray, 1) AndAlso fClientTable(0).IsTitleNull() AndAlso customerArray(MapValue(51, MapArray, 1)) <> "" Then
                fClientTable(0).Title = customerArray(MapValue(51, MapArray, 1))
                bChanged = True
            End If

            If isMapValue(52, MapArray, 1) Then
                If fClientTable(0).IsGenderNull() Then
                    If customerArray(MapValue(52, MapArray, 1) + fArrayOffsetNumber) <> "" Then
                        ' Gender is stored exactly as the cell holds it, without the lowercasing
                        ' applied to the type cells. "M" and "m" are therefore stored as different
                        ' values.
                        fClientTable(0).Gender = customerArray(MapValue(52, MapArray, 1) + fArrayOffsetNumber)
                        bChanged = True
                    End If
                ElseIf fClientTable(0).Gender = "" AndAlso customerArray(MapValue(52, MapArray, 1) + fArrayOffsetNumber) <> "" Then
                    fClientTable(0).Gender = customerArray(MapValue(52, MapArray, 1) + fArrayOffsetNumber)
                    bChanged = True
                End If
            End If

            If isMapValue(40, MapArray, 1) Then
                If fClientTable(0).IsBNAMENull() Then
                    If customerArray(MapValue(40, MapArray, 1)) <> "" Then
                        fClientTable(0).BNAME = customerArray(MapValue(40, MapArray, 1))
                        bChanged = True
                    End If
                ElseIf fClientTable(0).BNAME = "" Then
                    fClientTable(0).BNAME = customerArray(MapValue(40, MapArray, 1))
                    bChanged = True
                End If
            End If

            If isMapValue(13, MapArray, 1) Then
                If fClientTable(0).IsCACNull() Then
                    If customerArray(MapValue(13, MapArray, 1)) <> "" Then
                        fClientTable(0).CAC = customerArray(MapValue(13, MapArray, 1))
                        bChanged = True
                    End If
                ElseIf fClientTable(0).CAC = "" AndAlso customerArray(MapValue(13, MapArray, 1)) <> "" Then
                    fClientTable(0).CAC = customerArray(MapValue(13, MapArray, 1))
                    bChanged = True
                End If
            End If

            If isMapValue(14, MapArray, 1) Then
                If fClientTable(0).IsNationalityNull() Then
                    If customerArray(MapValue(14, MapArray, 1)) <> "" Then
                        fClientTable(0).Nationality = customerArray(MapValue(14, MapArray, 1))
                        bChanged = True
                    End If
                ElseIf fClientTable(0).Nationality = "" AndAlso customerArray(MapValue(14, MapArray, 1)) <> "" Then
                    fClientTable(0).Nationality = customerArray(MapValue(14, MapArray, 1))
                    bChanged = True
                End If
            End If

            If isMapValue(10, MapArray, 1) Then
                If fClientTable(0).IsMOBILENull() Then
                    If customerArray(MapValue(10, MapArray, 1)) <> "" Then
                        fClientTable(0).MOBILE = customerArray(MapValue(10, MapArray, 1))
                        bChanged = True
                    End If
                ElseIf fClientTable(0).MOBILE = "" AndAlso customerArray(MapValue(10, MapArray, 1)) <> "" Then
                    fClientTable(0).MOBILE = customerArray(MapValue(10, MapArray, 1))
                    bChanged = True
                End If
            End If

            If isMapValue(8, MapArray, 1) Then
                If fClientTable(0).IsPHONENull() Then
                    If customerArray(MapValue(8, MapArray, 1)) <> "" Then
                        fClientTable(0).PHONE = customerArray(MapValue(8, MapArray, 1))
                        bChanged = True
                    End If
                ElseIf fClientTable(0).PHONE = "" AndAlso customerArray(MapValue(8, MapArray, 1)) <> "" Then
                    fClientTable(0).PHONE = customerArray(MapValue(8, MapArray, 1))
                    bChanged = True
                End If
            End If

            If isMapValue(7, MapArray, 1) Then
                If fClientTable(0).IsEMAILNull() Then
                    If customerArray(MapValue(7, MapArray, 1)) <> "" Then
                        fClientTable(0).EMAIL = customerArray(MapValue(7, MapArray, 1))
                        bChanged = True
                    End If
                ElseIf fClientTable(0).EMAIL = "" AndAlso customerArray(MapValue(7, MapArray, 1)) <> "" Then
                    fClientTable(0).EMAIL = customerArray(MapValue(7, MapArray, 1))
                    bChanged = True
                End If
            End If

            If isMapValue(9, MapArray, 1) Then
                If fClientTable(0).IsFAXNull() Then
                    If customerArray(MapValue(9, MapArray, 1)) <> "" Then
                        fClientTable(0).FAX = customerArray(MapValue(9, MapArray, 1))
                        bChanged = True
                    End If
                ElseIf fClientTable(0).FAX = "" AndAlso customerArray(MapValue(9, MapArray, 1)) <> "" Then
                    fClientTable(0).FAX = customerArray(MapValue(9, MapArray, 1))
                    bChanged = True
                End If
            End If

            If isMapValue(11, MapArray, 1) Then
                If fClientTable(0).IsCONTACTNull() Then
                    If customerArray(MapValue(11, MapArray, 1)) <> "" Then
                        fClientTable(0).CONTACT = customerArray(MapValue(11, MapArray, 1))
                        bChanged = True
                    End If
                ElseIf fClientTable(0).CONTACT = "" AndAlso customerArray(MapValue(11, MapArray, 1)) <> "" Then
                    fClientTable(0).CONTACT = customerArray(MapValue(11, MapArray, 1))
                    bChanged = True
                End If
            End If

            ' A second source for CONTACT. Column 11 runs first, so column 53 is used only when
            ' column 11 left CONTACT null or empty.
            If isMapValue(53, MapArray, 1) Then
                If fClientTable(0).IsCONTACTNull() Then
                    If customerArray(MapValue(53, MapArray, 1)) <> "" Then
                        fClientTable(0).CONTACT = customerArray(MapValue(53, MapArray, 1))
                        bChanged = True
                    End If
                ElseIf fClientTable(0).CONTACT = "" AndAlso customerArray(MapValue(53, MapArray, 1)) <> "" Then
                    fClientTable(0).CONTACT = customerArray(MapValue(53, MapArray, 1))
                    bChanged = True
                End If
            End If

            ' Update runs only when at least one field changed. Otherwise bUpdated keeps its
            ' default of False.
            If bChanged Then
                ' This is the only database write in the method, and it passes the whole first row
                ' to oCS_BLL rather than individual fields.
                oCS_BLL.Update(fClientTable(0))
                bUpdated = True
            End If
        Catch ex As Exception
            ' Only the message is kept, and bUpdated stays False. A False return alone does not
            ' separate a failed save or unreadable cell from a row that changed nothing, so a
            ' caller has to inspect ErrorMessage.
            ErrorMessage = ex.Message
        End Try

        Return bUpdated
    End Function

#End Region

End Class

End Namespace
