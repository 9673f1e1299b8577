' Builds one new client company fields row from a split import record and saves it through
' oCCF_BLL. The client reference comes from the record's last element. Each other column is filled
' only when isMapValue reports its mapping id, reading the cell index from MapValue, plus
' fArrayOffsetNumber for most fields. Blank date cells either null the column or leave it
' untouched.
Imports DocumentFormat.OpenXml.Bibliography
Imports ClientManager_BLL.ImportStuff
Imports ClientManager_DAL

Namespace ImportStuff
Partial Public Class clsImporter

#Region "Add Functions"

    ''' <summary>
    ''' Returns True only once Insert has run; any exception is rethrown, so the caller gets the
    ''' exception instead of False.
    ''' </summary>
    Private Function AddCCFRecord(ByVal CustomerArray() As String)
        Dim oRow As ds_ClientManager.ClientCompanyFieldsRow = fClientCompanyTable.NewRow
        Dim vDCount, vLen As Integer
        Dim vText As String
        Dim vCheck As Boolean
        Dim vArrayEnd As Integer

        ' UBound gives the last index, where the client reference sits.
        vArrayEnd = UBound(CustomerArray)

        Try
            With oRow
                .ClientRefno = CustomerArray(vArrayEnd)

                If isMapValue(42, MapArray, 1) Then ' PAYE Ref & District
                    ' Assuming the position is counted from 1, "123/AB456" with the separator at 4
                    ' gives a district of Left(…,3) = "123" and a PAYE ref of Right(…,9-4) =
                    ' "AB456".
                    vDCount = findSeparatorPosition("/", CustomerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber))
                    If vDCount > 0 Then
                        ' District is left of the /
                        .PAYEDistrict = Left(CustomerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber), vDCount - 1)

                        ' PAYE Ref is right of the /
                        vText = CustomerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber)
                        vLen = Len(CustomerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber)) - vDCount
                        .PAYERef = Right(vText, vLen)
                    Else
                        ' Without a separator the whole cell becomes PAYERef and PAYEDistrict is
                        ' not set here.
                        .PAYERef = CustomerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber)
                    End If
                End If
                ' Runs after the split above, so a mapped district column overrides any district
                ' taken from the PAYE cell.
                If isMapValue(41, MapArray, 1) Then
                    .PAYEDistrict = checkTaxDistrict(CustomerArray(MapValue(41, MapArray, 1) + fArrayOffsetNumber))
                End If
                If isMapValue(36, MapArray, 1) Then
                    .TaxRef = ns(removeSpaceFromText(CustomerArray(MapValue(36, MapArray, 1))), False)
                End If

                If isMapValue(39, MapArray, 1) Then
                    ' A blank cell nulls the date; other text is converted implicitly, so a
                    ' non-date value throws and no row is inserted.
                    If CustomerArray(MapValue(39, MapArray, 1) + fArrayOffsetNumber) = "" Then
                        .SetIncorporationDateNull()
                    Else
                        .IncorporationDate = CustomerArray(MapValue(39, MapArray, 1) + fArrayOffsetNumber)
                    End If
                End If

                If isMapValue(44, MapArray, 1) Then ' Year End Date
                    ' A blank year end leaves the column untouched rather than nulling it.
                    If CustomerArray(MapValue(44, MapArray, 1)) <> "" Then
                        If CustomerArray(MapValue(44, MapArray, 1)) = "" Then
                            .SetYearEndNull()
                        Else
                            .YearEnd = CDate(CustomerArray(MapValue(44, MapArray, 1)))
                        End If
                    End If
                End If
                If isMapValue(33, MapArray, 1) Then
                    .AccountsOfficeRef = removeSpaceFromText(CustomerArray(MapValue(33, MapArray, 1) + fArrayOffsetNumber))
                End If
                If isMapValue(13, MapArray, 1) Then
                    ' Blank authentication codes are skipped, leaving the column unset.
                    If CustomerArray(MapValue(13, MapArray, 1)) <> "" Then
                        .AuthenticationCode = CustomerArray(MapValue(13, MapArray, 1))
                    End If
                End If


                If isMapValue(55, MapArray, 1) Then
                    If CustomerArray(MapValue(55, MapArray, 1) + fArrayOffsetNumber) = "" Then
                        .SetStartedTradingDateNull()
                    Else
                        ' Unlike the incorporation date, text that is not a date is silently
                        ' skipped here instead of throwing.
                        If IsDate(CustomerArray(MapValue(55, MapArray, 1) + fArrayOffsetNumber)) Then
                            .StartedTradingDate = CustomerArray(MapValue(55, MapArray, 1) + fArrayOffsetNumber)
                        End If


                    End If
                End If

                If isMapValue(56, MapArray, 1) Then
                    If CustomerArray(MapValue(56, MapArray, 1) + fArrayOffsetNumber) = "" Then
                        .SetCessationDateNull()
                    Else
                        ' Same rule as the trading date: blank nulls, a valid date is stored,
                        ' anything else is ignored.
                        If IsDate(CustomerArray(MapValue(56, MapArray, 1) + fArrayOffsetNumber)) Then
                            .CessationDate = CustomerArray(MapValue(56, MapArray, 1) + fArrayOffsetNumber)
                        End If

                    End If
                End If

                ' The row is written only after every mapped column is set, so a failure above
                ' leaves nothing inserted.
                oCCF_BLL.Insert(oRow)
                vCheck = True
            End With


        Catch ex As Exception
            Throw (ex)
        End Try

        Return vCheck
    End Function

#End Region

End Class

End Namespace
