' Imports a client company's details from rows of customer data and loads the column mappings used
' for imports. UpdateCCFRecord copies mapped cells from one row array into the first row of
' fClientCompanyTable, using isMapValue and MapValue against MapArray to find each field's column.
' It cleans values with the small text helpers in the same class and saves the row once, and only
' when some field changed. ReadMappingFile and ReadDefaultMappingFile both check a header line,
' then rebuild the shared fDicMapping from lines of the form "field,number".
Imports ClientManager_DAL


Namespace ImportStuff
Partial Public Class clsImporter


    ''' <summary>
    ''' Import source kinds with explicit values 1 to 3. The mapping readers use them to decide
    ''' which first-line header they accept.
    ''' </summary>
    Public Enum ImportFileType
        Lanviria = 1
        BRAROZO = 2
        Custom = 3
    End Enum

    ''' <summary>
    ''' The members have no explicit values, so n, m and f are 0, 1 and 2.
    ''' </summary>
    Public Enum GenderType
        n '"|"
        m '"Male"
        f '"Female"
    End Enum



#Region "Do Import"

    ''' <summary>
    ''' Copies mapped values from one customer row into fClientCompanyTable(0) and returns True when
    ''' at least one field was set. Each block first asks isMapValue whether a mapping code is in
    ''' MapArray, and only then indexes the row, so an unmapped field never reads from
    ''' customerarray.
    ''' </summary>
    Private Function UpdateCCFRecord(ByVal customerarray) As Boolean
        Try
            ' Starts False and is set by any block that writes a value. It decides both whether
            ' the row is saved and what the function returns.
            Dim aBool As Boolean
            ' Now overwrites always...

            If isMapValue(39, MapArray) Then
                If fClientCompanyTable(0).IsIncorporationDateNull = True Then
                    ' The cell index is the result of MapValue plus fArrayOffsetNumber. An index
                    ' past the end of customerarray throws, and the Catch rethrows it.
                    If customerarray(MapValue(39, MapArray) + fArrayOffsetNumber) <> "" Then
                        If IsDate(customerarray(MapValue(39, MapArray) + fArrayOffsetNumber)) Then
                            fClientCompanyTable(0).IncorporationDate = customerarray(MapValue(39, MapArray) + fArrayOffsetNumber)
                            aBool = True
                        End If
                    End If
                Else
                    If customerarray(MapValue(39, MapArray) + fArrayOffsetNumber) <> "" Then
                        If IsDate(customerarray(MapValue(39, MapArray) + fArrayOffsetNumber)) Then
                            fClientCompanyTable(0).IncorporationDate = customerarray(MapValue(39, MapArray) + fArrayOffsetNumber)
                            aBool = True
                        End If
                    End If
                End If
            End If

            If isMapValue(44, MapArray) Then
                If fClientCompanyTable(0).IsYearEndNull = True Then
                    If customerarray(MapValue(44, MapArray)) <> "" Then
                        If IsDate(customerarray(MapValue(44, MapArray))) Then
                            fClientCompanyTable(0).YearEnd = customerarray(MapValue(44, MapArray))
                            aBool = True
                        End If
                    End If
                Else
                    If customerarray(MapValue(44, MapArray)) <> "" Then
                        If IsDate(customerarray(MapValue(44, MapArray))) Then
                            fClientCompanyTable(0).YearEnd = customerarray(MapValue(44, MapArray))
                            aBool = True
                        End If
                    End If
                End If
            End If

            ' The text fields (codes 33, 41, 36 and the code 42 split) are filled only when the
            ' stored value is null or empty. An existing non-empty value is never replaced by an
            ' import.
            If isMapValue(33, MapArray) Then
                If fClientCompanyTable(0).IsAccountsOfficeRefNull = True Then
                    If customerarray(MapValue(33, MapArray) + fArrayOffsetNumber) <> "" Then
                        ' Only spaces are removed, so "123 PA 456" is stored as "123PA456".
                        fClientCompanyTable(0).AccountsOfficeRef = removeSpaceFromText(customerarray(MapValue(33, MapArray) + fArrayOffsetNumber))
                        aBool = True
                    End If
                Else
                    If fClientCompanyTable(0).AccountsOfficeRef = "" Then
                        If customerarray(MapValue(33, MapArray) + fArrayOffsetNumber) <> "" Then
                            fClientCompanyTable(0).AccountsOfficeRef = removeSpaceFromText(customerarray(MapValue(33, MapArray) + fArrayOffsetNumber))
                            aBool = True
                        End If
                    End If
                End If
            End If

            ' This block runs before the code 42 block. Once it sets a non-empty district, the
            ' code 42 block finds PAYEDistrict filled and skips, so PAYERef is not taken from the
            ' combined cell in that case.
            If isMapValue(41, MapArray) Then
                If fClientCompanyTable(0).IsPAYEDistrictNull = True Then
                    If customerarray(MapValue(41, MapArray) + fArrayOffsetNumber) <> "" Then
                        ' checkTaxDistrict can return "" for a cell with no digits. That still
                        ' counts as a change, and it leaves the code 42 block free to fill the
                        ' district.
                        fClientCompanyTable(0).PAYEDistrict = checkTaxDistrict(customerarray(MapValue(41, MapArray) + fArrayOffsetNumber))
                        aBool = True
                    End If
                Else
                    If fClientCompanyTable(0).PAYEDistrict = "" Then
                        If customerarray(MapValue(41, MapArray) + fArrayOffsetNumber) <> "" Then
                            fClientCompanyTable(0).PAYEDistrict = checkTaxDistrict(customerarray(MapValue(41, MapArray) + fArrayOffsetNumber))
                            aBool = True
                        End If
                    End If
                End If
            End If

            ' Code 42 holds the district and the reference in one cell, split at the first "/".
            ' For "123/AB456" the slash is at position 4, so the district is Left(...,3) = "123"
            ' and the reference is Right(..., 9 - 4) = "AB456". A cell without "/" gives position
            ' 0 and writes nothing. The district part is not passed through checkTaxDistrict.
            If isMapValue(42, MapArray) Then
                Dim asplitpos As Integer
                If fClientCompanyTable(0).IsPAYEDistrictNull Then
                    If customerarray(MapValue(42, MapArray) + fArrayOffsetNumber) <> "" Then
                        asplitpos = 0
                        asplitpos = findSeparatorPosition("/", customerarray(MapValue(42, MapArray) + fArrayOffsetNumber))
                        If asplitpos > 0 Then
                            fClientCompanyTable(0).PAYEDistrict = Strings.Left(customerarray(MapValue(42, MapArray) + fArrayOffsetNumber), asplitpos - 1)
                            fClientCompanyTable(0).PAYERef = Strings.Right(customerarray(MapValue(42, MapArray) + fArrayOffsetNumber), Len(customerarray(MapValue(42, MapArray) + fArrayOffsetNumber)) - asplitpos)
                            aBool = True
                        End If
                    End If

                Else
                    If fClientCompanyTable(0).PAYEDistrict = "" Then
                        If customerarray(MapValue(42, MapArray) + fArrayOffsetNumber) <> "" Then
                            asplitpos = 0
                            asplitpos = findSeparatorPosition("/", customerarray(MapValue(42, MapArray) + fArrayOffsetNumber))
                            If asplitpos > 0 Then
                                fClientCompanyTable(0).PAYEDistrict = Strings.Left(customerarray(MapValue(42, MapArray) + fArrayOffsetNumber), asplitpos - 1)
                                fClientCompanyTable(0).PAYERef = Strings.Right(customerarray(MapValue(42, MapArray) + fArrayOffsetNumber), Len(customerarray(MapValue(42, MapArray) + fArrayOffsetNumber)) - asplitpos)
                                aBool = True
                            End If
                        End If
                    End If
                End If
            End If

            If isMapValue(36, MapArray) Then
                If fClientCompanyTable(0).IsTaxRefNull = True Then
                    If customerarray(MapValue(36, MapArray)) <> "" Then
                        fClientCompanyTable(0).TaxRef = customerarray(MapValue(36, MapArray))
                        aBool = True
                    End If
                Else
                    If fClientCompanyTable(0).TaxRef = "" Then
                        If customerarray(MapValue(36, MapArray)) <> "" Then
                            fClientCompanyTable(0).TaxRef = customerarray(MapValue(36, MapArray))
                            aBool = True
                        End If
                    End If
                End If
            End If

            If isMapValue(55, MapArray) Then
                If fClientCompanyTable(0).IsStartedTradingDateNull = True Then
                    If customerarray(MapValue(55, MapArray) + fArrayOffsetNumber) <> "" Then
                        If IsDate(customerarray(MapValue(55, MapArray) + fArrayOffsetNumber)) Then
                            fClientCompanyTable(0).StartedTradingDate = customerarray(MapValue(55, MapArray) + fArrayOffsetNumber)
                            aBool = True
                        End If
                    End If
                Else
                    If customerarray(MapValue(55, MapArray) + fArrayOffsetNumber) <> "" Then
                        If IsDate(customerarray(MapValue(55, MapArray) + fArrayOffsetNumber)) Then
                            fClientCompanyTable(0).StartedTradingDate = customerarray(MapValue(55, MapArray) + fArrayOffsetNumber)
                            aBool = True
                        End If
                    End If
                End If
            End If

            If isMapValue(56, MapArray) Then
                If fClientCompanyTable(0).IsCessationDateNull = True Then
                    If customerarray(MapValue(56, MapArray) + fArrayOffsetNumber) <> "" Then
                        If IsDate(customerarray(MapValue(56, MapArray) + fArrayOffsetNumber)) Then
                            fClientCompanyTable(0).CessationDate = customerarray(MapValue(56, MapArray) + fArrayOffsetNumber)
                            aBool = True
                        End If
                    End If
                Else
                    If customerarray(MapValue(56, MapArray) + fArrayOffsetNumber) <> "" Then
                        If IsDate(customerarray(MapValue(56, MapArray) + fArrayOffsetNumber)) Then
                            fClientCompanyTable(0).CessationDate = customerarray(MapValue(56, MapArray) + fArrayOffsetNumber)
                            aBool = True
                        End If
                    End If
                End If
            End If

            ' Update runs at most once per row, so a row whose mapped cells are all blank or
            ' unparsable causes no save.
            If aBool Then
                oCCF_BLL.Update(fClientCompanyTable(0))
            End If
            Return aBool

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Scans cArray from index 0, counting entries equal to colValue, and stops once the count
    ''' reaches times. For colValue 39 and {39, 12, 39}, times 2 is met at index 2. An empty array
    ''' has UBound -1, so the loop never runs and the result is False.
    ''' </summary>
    Private Function isMapValue(ByVal colValue As Integer, ByVal cArray As Integer(), Optional ByVal times As Integer = 1) As Boolean
        Dim i As Integer
        Dim bFound As Boolean
        Dim ifoundcount As Integer = 0
        While i <= UBound(cArray) And Not bFound
            If colValue = cArray(i) Then
                ifoundcount = ifoundcount + 1
                If ifoundcount >= times Then
                    bFound = True
                End If
            End If
            i = i + 1
        End While
        'if times = 2. had to be found at least twice for return to be true.

        Return bFound
    End Function

    ''' <summary>
    ''' Returns the 1-based position of the first character equal to aChar, or 0 when it is absent
    ''' or aWord is empty. Callers treat 0 as "no separator". Only a one-character aChar can match,
    ''' because Mid compares one character at a time.
    ''' </summary>
    Private Function findSeparatorPosition(ByVal aChar As String, ByVal aWord As String) As Integer
        Dim foundChar As Integer
        For i As Integer = 1 To Len(aWord)
            If Strings.Mid(aWord, i, 1) = aChar Then
                foundChar = i
                Exit For
            End If
        Next
        Return foundChar
    End Function

    ''' <summary>
    ''' Keeps each character that IsNumeric accepts and left-pads the result to three characters
    ''' with zeros. "12A" gives "012", and "12345" is returned unpadded. A result that pads to "000"
    ''' (no digits, or just "0" or "00") becomes "". sstring starts as Nothing, which Len and &amp;
    ''' treat as empty.
    ''' </summary>
    Private Function checkTaxDistrict(ByVal taxDistrictValue As String) As String
        Dim sstring As String
        'strip out any letters.
        For i = 1 To Len(taxDistrictValue)
            If IsNumeric(Strings.Mid(taxDistrictValue, i, 1)) Then
                sstring = sstring & Strings.Mid(taxDistrictValue, i, 1)
            End If
        Next
        If Len(sstring) <> 3 Then

            While Len(sstring) < 3
                sstring = "0" & sstring
            End While
            If sstring = "000" Then
                sstring = ""
            End If
        End If
        Return sstring
    End Function

    ''' <summary>
    ''' Removes spaces and keeps the result only if it is exactly ten characters long, otherwise
    ''' returns "". For example, "12345 67890" gives "1234567890", and a nine-character result gives
    ''' "".
    ''' </summary>
    Private Function checkUTRCode(ByVal sWord As String) As String
        'must be exactly 10 digits
        Dim sSpaceWord As String = removeSpaceFromText(sWord)
        If Len(sSpaceWord) <> 10 Then
            sSpaceWord = ""
        End If
        Return sSpaceWord
    End Function

    ''' <summary>
    ''' Drops only the space character; tabs and other whitespace stay. Empty or all-space input
    ''' never assigns ssreturn, so the result is Nothing, which VB's = operator treats as equal to
    ''' "".
    ''' </summary>
    Private Function removeSpaceFromText(ByVal aWord As String) As String
        Dim ssreturn As String
        For i = 1 To Len(aWord)
            If Not Strings.Mid(aWord, i, 1) = " " Then
                ssreturn = ssreturn & Strings.Mid(aWord, i, 1)
            End If
        Next
        Return ssreturn
    End Function

    ''' <summary>
    ''' DBNull becomes "". Any other value is converted with CType to String and trimmed unless
    ''' bNoTrim is True. A value CType cannot convert raises an exception.
    ''' </summary>
    Private Function ns(ByVal sInput As Object, Optional ByVal bNoTrim As Boolean = False) As String
        ' null string as trimmed value of input
        If sInput Is System.DBNull.Value Then
            Return ""
        Else
            If bNoTrim = False Then
                Return Trim(CType(sInput, String))
            Else
                Return CType(sInput, String)
            End If
        End If
    End Function

    ''' <summary>
    ''' An empty line also counts as blank, because the loop never runs and the flag stays True. The
    ''' scan stops at the first character that is not a comma.
    ''' </summary>
    Private Function checkForBlankCSVline(ByVal line As String) As Boolean
        'see if the line is all commas - used to remove blank lines (as they are often at the end of the file) from imports.
        Dim boolAllChar As Boolean = True

        For i = 1 To Len(line)
            If Mid(line, i, 1) <> "," Then
                boolAllChar = False
                Exit For
            End If
        Next
        Return boolAllChar
    End Function
    'Code start for check for new client ID
    Private Function CheckNewClientID(ByVal sclientId As String) As Boolean
        ' Starts True, so the id counts as new unless the lookup returns a table with at least one
        ' row. A Nothing table is also treated as new.
        Dim boolCheck As Boolean = True
        Try
            Dim dt As DataTable = oCS_BLL.GetBy_ClientID(sclientId)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    boolCheck = False
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
        Return boolCheck
    End Function

    'code end for check for new client ID


#End Region

#Region "Mapping Files"
    ''' <summary>
    ''' Reads a file whose first line is a type header and whose other lines are "field,number".
    ''' fDicMapping is replaced before reading, so earlier mappings are lost even if the file is
    ''' rejected. Returns True only when at least one line was read and the header was accepted, so
    ''' an empty file gives False.
    ''' </summary>
    Public Function ReadMappingFile(ByVal sFilepath As String, ByVal enImportFileType As ImportFileType) As Boolean
        Using sr As New System.IO.StreamReader(sFilepath)
        Dim i As Integer = 0
        Dim boolRead As Boolean = True
        fDicMapping = New Dictionary(Of String, Integer)

        ' A rejected header sets boolRead to False, which ends the loop after the first line, so
        ' no mapping lines are parsed.
        While Not sr.Peek = -1 And boolRead

            Dim sField As String
            Dim sMapNumber As String

            Dim aX As String = sr.ReadLine
            If i = 0 Then
                Select Case enImportFileType
                    Case ImportFileType.Lanviria
                        If aX = "*LANVIRIA MAPPING FILE*" Then
                        Else
                            boolRead = False
                        End If
                    Case ImportFileType.BRAROZO
                        If aX = "*BRAROZO MAPPING FILE*" Then
                        Else
                            boolRead = False
                        End If
                    ' Custom accepts any header line, so only Lanviria and BRAROZO files can be
                    ' rejected here.
                    Case ImportFileType.Custom
                        If aX = "*CUSTOM MAPPING FILE*" Or aX = "*BRAROZO MAPPING FILE*" Or aX = "*LANVIRIA MAPPING FILE*" Then
                            boolRead = True
                        Else
                            boolRead = True
                        End If
                    ' Reached only for an ImportFileType value outside the three named members,
                    ' such as one cast from another integer.
                    Case Else
                        boolRead = False
                End Select

                GoTo SkipFirstLine
            End If

            ' Each line needs a comma and a whole number after it, so "Company Name,5" adds the
            ' key "Company Name" with 5. A blank line or one without a comma throws
            ' IndexOutOfRangeException, and a non-numeric value throws from CInt. A repeated field
            ' name throws from Dictionary.Add, and text after a second comma is ignored.
            Dim arX() As String = aX.Split(",")
            sField = arX(0)
            sMapNumber = arX(1)
            fDicMapping.Add(sField, CInt(sMapNumber))

SkipFirstLine:
            i = i + 1
        End While

        If i > 0 And boolRead Then
            Return True
        Else
            Return False
        End If
        End Using

    End Function
    ''' <summary>
    ''' Parses the file the same way into a local dictionary, then builds fDicMapping keyed by the
    ''' caller's heading line rather than by the file, so every heading gets an entry. The header
    ''' check and the return value work as in ReadMappingFile. The heading pass still runs when the
    ''' file is rejected, and then every heading maps to -1.
    ''' </summary>
    Public Function ReadDefaultMappingFile(ByVal sFilepath As String, ByVal enImportFileType As ImportFileType, ByVal arHeadingLine As String()) As Boolean
        Using sr As New System.IO.StreamReader(sFilepath)
        Dim i As Integer = 0
        Dim boolRead As Boolean = True
        Dim DicDefaultmapping As New Dictionary(Of String, Integer)

        While Not sr.Peek = -1 And boolRead

            Dim sField As String
            Dim sMapNumber As String
            Dim aX As String = sr.ReadLine
            If i = 0 Then
                Select Case enImportFileType
                    Case ImportFileType.Lanviria
                        If aX = "*LANVIRIA MAPPING FILE*" Then
                        Else
                            boolRead = False
                        End If
                    Case ImportFileType.BRAROZO
                        If aX = "*BRAROZO MAPPING FILE*" Then
                        Else
                            boolRead = False
                        End If
                    Case ImportFileType.Custom
                        If aX = "*CUSTOM MAPPING FILE*" Or aX = "*BRAROZO MAPPING FILE*" Or aX = "*LANVIRIA MAPPING FILE*" Then
                            boolRead = True
                        Else
                            boolRead = True
                        End If
                    Case Else
                        boolRead = False
                End Select

                GoTo SkipFirstLine
            End If

            Dim arX() As String = aX.Split(",")
            sField = arX(0)
            sMapNumber = arX(1)
            ' Convert.ToInt16 limits the numbers to -32768..32767; a larger value throws
            ' OverflowException.
            DicDefaultmapping.Add(sField, Convert.ToInt16(sMapNumber))

SkipFirstLine:
            i = i + 1
        End While
        'Check Heading Header In Mapping File Its not heading then "-1" is added as numberic value.
        fDicMapping = New Dictionary(Of String, Integer)
        Dim isWithheaderMap As Boolean = False
        ' Matching ignores case and surrounding spaces, and only the first matching key is used.
        ' The heading " company name " matches the file line "Company Name,5" and is added as
        ' "company name" with 5. A heading with no match is added untrimmed with -1. Repeated
        ' headings make Add throw ArgumentException.
        For Each s As String In arHeadingLine
            isWithheaderMap = False
            For Each skey As String In DicDefaultmapping.Keys
                If skey.Trim.ToLower = s.Trim.ToLower Then
                    isWithheaderMap = True
                    fDicMapping.Add(s.Trim, Convert.ToInt16(DicDefaultmapping(skey)))
                    Exit For
                End If
            Next
            If isWithheaderMap = False Then
                fDicMapping.Add(s, -1)
            End If
        Next

        If i > 0 And boolRead Then
            Return True
        Else
            Return False
        End If

        End Using
    End Function
#End Region

#Region "BLL Helper Functions"

    ''' <summary>
    ''' Finds the column whose heading is exactly "Middle Name" (the match is case-sensitive) and
    ''' returns that cell of cusArray. If the heading is absent, IndexOf gives -1 and indexing
    ''' cusArray throws IndexOutOfRangeException.
    ''' </summary>
    Private Function GetMiddleNames(ByVal cusArray As String()) As String
        Dim MiddleNameIndex As Integer
        MiddleNameIndex = Array.IndexOf(Me.HeadingArray, "Middle Name")
        Return cusArray(MiddleNameIndex)
    End Function

#End Region

End Class
End Namespace
