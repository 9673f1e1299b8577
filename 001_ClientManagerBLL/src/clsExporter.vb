' Writes comma-separated import files for staff, clients and company officers, one record per line
' under a fixed heading row. Each Save method opens a StreamWriter on the caller's path and writes
' the heading. It then walks its source, either a populated user list or a DataTable from the
' ClientStoreBLL made in the constructor, and builds each record's line in a StringBuilder.
' FileSavedBoolean is cleared at the start of a save and set only once the writer has closed
' without error; on an exception the writer is closed and the exception rethrown. Personnel and
' officer records with an incomplete forename or surname add a warning to ErrorMessageString
' rather than stopping the export.
Option Explicit On

Imports ClientManager_DAL

''' <summary>
''' One instance can run several exports. FileSavedBoolean reflects only the most recent save.
''' ErrorMessageString is reset by SaveOfficers but only appended to by SavePersonnel, so personnel
''' warnings from earlier runs stay unless the caller clears the property.
''' </summary>
Public Class clsExporter
    ''' <summary>
    ''' False from the point a Save call clears it until that call's file has been closed after a
    ''' complete write; an exception leaves it False.
    ''' </summary>
    Dim m_bFileSaved As Boolean
    ''' <summary>
    ''' Created once in the constructor and shared by SaveClients and SaveOfficers to fetch their
    ''' DataTables.
    ''' </summary>
    Dim m_oCMBLL As ClientStoreBLL
    Dim m_exportPath As String
    ''' <summary>
    ''' Starts empty from the constructor and grows by one vbCrLf-terminated line per
    ''' incomplete-name warning.
    ''' </summary>
    Dim m_errorString As String
    Dim m_percentage_decimal As Decimal
    Dim m_exporttype As ExportType

    ''' <summary>
    ''' Callers can assign an empty string here to discard old warnings before SavePersonnel, which
    ''' never clears the text itself.
    ''' </summary>
    Public Property ErrorMessageString() As String
        Get
            Return m_errorString
        End Get
        Set(ByVal value As String)
            m_errorString = value
        End Set
    End Property
    Public ReadOnly Property FileSavedBoolean As Boolean
        Get
            Return m_bFileSaved
        End Get
    End Property
    Public ReadOnly Property PercentageExportDecimal As Decimal
        Get
            Return m_percentage_decimal
        End Get
    End Property


    Public Sub New()
        ' GetSetting returns the stored data-path setting, or the empty-string default when none
        ' has been saved; Trim removes surrounding spaces.
        m_exportPath = (GetSetting("CM+", "controls", "datapath", "")).Trim()
        m_oCMBLL = New ClientStoreBLL
        m_errorString = ""
    End Sub

    Public Enum ExportType
        Personnel
        Client
        Officer
        OfficerAndIndividual
        All
    End Enum
    ''' <summary>
    ''' Records the chosen export kind in m_exporttype for this instance.
    ''' </summary>
    Public Sub SetExportType(ByVal enType As ExportType)
        m_exporttype = enType
    End Sub
    ''' <summary>
    ''' Exports every user from clsUserItems except those whose last name word is "administrator".
    ''' sFiledAs is a template in which the words forename and surname, wrapped in angle brackets,
    ''' are replaced by the parsed name parts, and everything else is copied literally into the
    ''' FiledAs column.
    ''' </summary>
    Public Sub SavePersonnel(ByVal sFilenamePath As String, Optional sFiledAs As String = "")
        Dim oUsers As New clsUserItems
        Dim alUsers As List(Of clsUserItem)
        ' Users are written in the order PopulatedList returns them.
        alUsers = oUsers.PopulatedList

        Dim alActiveGroups As List(Of clsGroupItem)
        alActiveGroups = clsOptionsManager.GetSimpleGroupsList

        ' The file is opened here, outside the Try and before the flag is cleared, so a bad path
        ' throws straight to the caller with FileSavedBoolean still holding the previous save's
        ' result.
        Dim ioWriter As New System.IO.StreamWriter(sFilenamePath)
        ' Columns are positional: each record below must supply exactly 31 values in this order,
        ' so a column added to the heading needs an Append at the matching point.
        Dim sHeading As String = "Surname, Forenames, FiledAs, Title, DateJoined, DateLeft, Add1, Add2, Add3, Add4, Add5, TelOffice, TelHome, TelMobile, EmailOffice, BCC_User, EmailHome, Position, JobTitle, Username, Password, LoginActive, LiteOnly, Administrator, Reviewer, AccessLevel, TrainingNotRequired, NewswiresNotRequired, TestsNotRequired, OfficeName, Notes"
        Dim i As Integer


        m_bFileSaved = False
        Try

            ioWriter.WriteLine(sHeading)

            Dim sSearchArray() As String
            Dim sSearchPattern As String
            sSearchPattern = "<|>"
            ' Splitting on either angle bracket leaves the bracketed words as separate elements:
            ' "<surname>, <forename>" gives "", "surname", ", ", "forename", "". An empty template
            ' yields one empty element, so FiledAs then comes out empty.
            sSearchArray = System.Text.RegularExpressions.Regex.Split(sFiledAs, sSearchPattern)

            Dim sFiledAsName As String
            Dim sForename As String
            Dim sSurname As String
            Dim bIsUserActive As Boolean

            bIsUserActive = False

            For Each oUser As clsUserItem In alUsers
                Dim sNextLine As String
                Dim oBuilder As System.Text.StringBuilder = New System.Text.StringBuilder

                Dim vSplit() As String
                Dim attr() As String
                Dim rejoinedName As String
                Dim sOffice As String
                Dim sAccessGroup As String

                ' The last space-separated word becomes the surname and all earlier words,
                ' rejoined with single spaces, become the forename. "John Paul Smith" gives
                ' forename "John Paul" and surname "Smith"; a one-word name "Smith" gives surname
                ' "Smith" and an empty forename.
                vSplit = Strings.Split(oUser.Name, " ")


                rejoinedName = ""
                sSurname = ""
                sForename = ""
                For j As Integer = 0 To vSplit.Count - 1
                    If j = vSplit.Count - 1 Then
                        sSurname = vSplit(j)
                    Else
                        If j = 0 Then
                            sForename = sForename & vSplit(j)
                        Else
                            sForename = sForename & " " & vSplit(j)
                        End If

                    End If

                Next

                'firstly restructure the name ..
                For Each sNextComponent As String In sSearchArray
                    ' Only elements exactly equal to "forename" or "surname" are substituted;
                    ' every other piece, separators included, is copied. With the template
                    ' "<surname>, <forename>" and the name "John Paul Smith", FiledAs becomes
                    ' "Smith, John Paul".
                    If sNextComponent = "forename" Then
                        rejoinedName = rejoinedName & sForename
                    ElseIf sNextComponent = "surname" Then
                        rejoinedName = rejoinedName & sSurname
                    Else
                        rejoinedName = rejoinedName & sNextComponent
                    End If
                Next
                bIsUserActive = False
                ' A user whose final name word is "administrator", in any letter case, is skipped
                ' entirely: no line is written and no missing-name warning is raised.
                If sSurname.ToLower() <> "administrator" Then
                    bIsUserActive = True
                Else
                    bIsUserActive = False
                End If

                If bIsUserActive Then
                    ' An empty forename or surname adds a warning naming the user, but the record
                    ' is still exported with the empty part.
                    If sSurname.Length = 0 Or sForename.Length = 0 Then
                        ErrorMessageString = ErrorMessageString & "User: '" & oUser.Name & "' did not have both forename and surname." & vbCrLf
                    End If
                End If

                If bIsUserActive Then
                    ' Each value is wrapped in double quotes and followed by a comma, except the
                    ' last column; columns with no source data get an empty quoted value or a
                    ' fixed constant.
                    oBuilder.Append("""" & sSurname & """,") '[Surname]
                    oBuilder.Append("""" & sForename & """,") '[Forenames]

                    oBuilder.Append("""" & rejoinedName & """,") '[FiledAs]

                    oBuilder.Append("""""" & ",") '[Title]

                    oBuilder.Append("""""" & ",") '[DateJoined]

                    oBuilder.Append("""""" & ",") '[DateLeft]

                    oBuilder.Append("""""" & ",") '[Add1]

                    oBuilder.Append("""""" & ",") '[Add2]

                    oBuilder.Append("""""" & ",") '[Add3]

                    oBuilder.Append("""""" & ",") '[Add4]

                    oBuilder.Append("""""" & ",") '[Add5]
                    oBuilder.Append("""""" & ",") '[TelOffice]

                    oBuilder.Append("""""" & ",") '[TelHome]

                    oBuilder.Append("""""" & ",") '[TelMobile]

                    oBuilder.Append("""""" & ",") '[EmailOffice]

                    oBuilder.Append("""0""" & ",") '[EmailHome]

                    oBuilder.Append("""""" & ",") '[Position]

                    ' Supervisor takes precedence: any supervisor is written as Manager whether or
                    ' not also a partner, a partner who is not a supervisor as Partner, and
                    ' everyone else as Staff.
                    If oUser.Supervisor = True And oUser.Partner = True Then
                        oBuilder.Append("""Manager""" & ",") '[JobTitle]

                    ElseIf oUser.Supervisor = True And oUser.Partner = False Then
                        oBuilder.Append("""Manager""" & ",") '[JobTitle]

                    ElseIf oUser.Supervisor = False And oUser.Partner = True Then
                        oBuilder.Append("""Partner""" & ",") '[JobTitle]

                    Else
                        oBuilder.Append("""Staff""" & ",") '[JobTitle]

                    End If

                    oBuilder.Append("""""" & ",") '[Username]

                    oBuilder.Append("""" & oUser.Code & """,") '[Password]

                    oBuilder.Append("""""" & ",") '[LoginActive]

                    oBuilder.Append("""1""" & ",") '[LiteOnly]

                    oBuilder.Append("""0""" & ",") '[Administrator]                
                    If oUser.Name.ToLower = "administrator" Then
                        oBuilder.Append("""1""" & ",") '[Reviewer]
                    Else
                        oBuilder.Append("""0""" & ",") '[Reviewer]
                    End If

                    oBuilder.Append("""1""" & ",") '[AccessLevel]

                    Dim oSystemUser As New clsSystemUser
                    oSystemUser.Load(oUser.RefNo)
                    oBuilder.Append("Full" & ",")

                    oBuilder.Append("""0""" & ",") '[TrainingNotRequired]

                    oBuilder.Append("""0""" & ",") '[NewswiresNotRequired]

                    oBuilder.Append("""0""" & ",") '[TestsNotRequired]

                    oBuilder.Append("""""" & ",") '[OfficeName]  << convert from Office Id..

                    oBuilder.Append("""""") '[Notes]

                    sNextLine = oBuilder.ToString

                    'write this off
                    i = i + 1

                    ' The line break goes before every record after the first rather than after
                    ' each one, so the file ends without an empty line. Because i counts only
                    ' exported users, skipped administrators do not affect this.
                    If (i > 1) Then
                        ioWriter.WriteLine()
                    End If
                    ioWriter.Write(sNextLine)
                End If

            Next

            ioWriter.Close()

        Catch ex As Exception
            ' Closing on failure releases the file handle before the exception returns to the
            ' caller; m_bFileSaved stays False.
            ioWriter.Close()
            Throw ex

        End Try

        ' Reached only when the Try finished, since the Catch always rethrows.
        m_bFileSaved = True

    End Sub

    'For the correct CaseWare import format, you need to identify the type of entity more accurately so this upgrades the version from Clinet Manager.
    Public Sub SaveClients(ByVal sPath As String, ByVal bIndividuals As Boolean)
        ' Writes one line per client row. Source types are mapped onto the target's entity
        ' categories, address lines are split and redistributed, country codes become names, and
        ' the engagement columns come from the staff name. Unlike SavePersonnel, the last row is
        ' written without a newline by comparing a row counter with the table's row count.
        Dim oCountryLookup As New CountryLookups


        Dim dt As DataTable

        ' The filter string and the other two arguments are passed through to the business layer.
        ' The loop below expects columns such as name, tradername, type, reference, regaddress1 to
        ' 4, regpostcode, regcountry, regno, busaddress1 to 4, buspostcode, buscountry, contphone,
        ' contfax, contemail, staffname and repid.
        dt = m_oCMBLL.GetAllClientsForExport("([Type] <> 'Individual')", True, 0L)


        'need to represent the country id as the country 
        'need to represent the reporter_id as the engagement partner and id 

        m_bFileSaved = False
        Dim ioWriter As System.IO.StreamWriter = Nothing
        Try
            ' Created inside the Try, so a failure to open the path goes through the Catch, which
            ' skips Close because the writer is still Nothing.
            ioWriter = New System.IO.StreamWriter(sPath)
            Dim i As Integer
            ' Twenty-eight positional columns; the Appends below must produce them in exactly this
            ' order.
            Dim sHeading As String = "Name, Ref, Type, AddCareOf, Add1, Add2, Add3, Town, County, Postcode, Country, Reg No, ContAddCareOf, ContAdd1, ContAdd2, ContAdd3, ContAddTown, ContAddCounty, ContAddPostcode, ContAddCountry, Tel1, Fax, Email, EngagementPrincipal, Engagementmanager, OfficeName, 3rdPartyUniqueRef, Notes"

            ioWriter.WriteLine(sHeading)

            ' With no rows only the heading is written, and it keeps its trailing newline.
            If dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    Dim sNextLine As String
                    Dim oBuilder As System.Text.StringBuilder = New System.Text.StringBuilder

                    ' The nested IIf gives the column value, or an empty string when it is DBNull,
                    ' and the result is converted to String on assignment. Commas become spaces,
                    ' so "Smith, Jones & Co" is written as "Smith  Jones & Co".
                    Dim sClientname As String = Replace(IIf(IsDBNull(dr.Item("name")) = False, IIf(IsDBNull(dr.Item("name")), "", dr.Item("name")), ""), ",", " ")
                    Dim sForename As String = Replace(IIf(IsDBNull(dr.Item("forename")) = False, IIf(IsDBNull(dr.Item("forename")), "", dr.Item("forename")), ""), ",", " ")
                    Dim sSurname As String = Replace(IIf(IsDBNull(dr.Item("surname")) = False, IIf(IsDBNull(dr.Item("surname")), "", dr.Item("surname")), ""), ",", " ")
                    Dim sTradername As String = Replace(IIf(IsDBNull(dr.Item("tradername")) = False, IIf(IsDBNull(dr.Item("tradername")), "", dr.Item("tradername")), ""), ",", " ")
                    Dim sDbType As String = IIf(IsDBNull(dr.Item("type")) = False, IIf(IsDBNull(dr.Item("type")), "", dr.Item("type")), "")
                    Dim sType As String = ""
                    Dim sRef As String
                    Dim sAddLines() As String
                    Dim sAdd1 As String
                    Dim sAdd2 As String
                    Dim sAdd3 As String
                    Dim sCountry As String
                    Dim sCountryDesc As String
                    Dim sReg As String
                    Dim sEngagementPrincipal As String
                    Dim sEngagementManager As String


                    ' Matching uses the lower-cased type, so "LLP" and "llp" both map to the same
                    ' label. Several source types share one target category, and any unlisted
                    ' type, including an empty one, becomes "Other".
                    Select Case sDbType.ToLower
                        Case "company limited by shares"
                            sType = "Limited company - unlisted"
                        Case "company limited by guarantee"
                            sType = "Limited company - unlisted"
                        Case "individual"
                            sType = "Individual"
                        Case "llp"
                            sType = "Limited Liability Partnership"
                        Case "limited liability partnership"
                            sType = "Limited Liability Partnership"
                        Case "partnership"
                            sType = "Partnership and unincorporated business"
                        Case "sole trader"
                            sType = "Partnership and unincorporated business"
                        Case "charity incorporated"
                            sType = "Charity"
                        Case "charity unincorporated"
                            sType = "Charity"
                        Case "charitable trust"
                            sType = "Charity"
                        Case "trust"
                            sType = "Trust, foundation or similar entity"
                        Case "other"
                            sType = "Other"
                        Case Else
                            sType = "Other"
                    End Select



                    ' The reference is cut to its first 20 characters; a DBNull reference gives an
                    ' empty string, and a shorter one is kept whole.
                    sRef = Strings.Left(CStr(IIf(IsDBNull(dr.Item("reference")), "", dr.Item("reference"))), 20)

                    Dim sRegArr() As String = Strings.Split(CStr(IIf(IsDBNull(dr.Item("regaddress1")) = False, IIf(IsDBNull(dr.Item("regaddress1")), "", dr.Item("regaddress1")), "")), ",")
                    Dim sRegArr2() As String = Strings.Split(CStr(IIf(IsDBNull(dr.Item("regaddress2")) = False, IIf(IsDBNull(dr.Item("regaddress2")), "", dr.Item("regaddress2")), "")), ",")

                    Dim sAddressArr As String() = sRegArr.Union(sRegArr2).ToArray
                    ' Indexes 0 to 27 line up with the 28 output columns. The line itself is built
                    ' in oBuilder, and only some entries (phone, fax, email, office, reference and
                    ' notes) are read back from this array when the tail of the line is appended.
                    Dim alClientExportItem(27) As String


                    alClientExportItem(0) = sClientname
                    alClientExportItem(1) = sRef
                    alClientExportItem(2) = sType
                    alClientExportItem(3) = "" ' Cont ADD care of..


                    'Must check that if the clientname is empty , and the client is a sole trader , use the forename and the surname
                    Select Case sDbType.ToLower

                        ' Sole traders are named by their trading name in the first column; every
                        ' other type uses the client name.
                        Case "sole trader"

                            oBuilder.Append("""" & sTradername & """,")

                        Case Else
                            oBuilder.Append("""" & sClientname & """,")
                    End Select

                    oBuilder.Append("""" & sRef & """,")

                    oBuilder.Append("""" & sType & """,")

                    oBuilder.Append("""""" & ",") '[AddCareOf]
                    sAdd1 = ""
                    sAdd2 = ""
                    sAdd3 = ""
                    ' Exactly three parts fill Add1 to Add3 unchanged. Fewer fill only Add1 and
                    ' Add2 and leave Add3 empty. More than three put the first two in Add1 and
                    ' Add2 and join all the rest into Add3, each preceded by a space, so parts
                    ' "a", "b", "c", "d" give Add3 " c d".
                    If sAddressArr.Count = 3 Then

                        sAdd1 = sAddressArr(0)
                        sAdd2 = sAddressArr(1)
                        sAdd3 = sAddressArr(2)

                    ElseIf sAddressArr.Count < 3 Then
                        For j As Integer = 0 To sAddressArr.Count - 1
                            If j = 0 Then
                                sAdd1 = sAddressArr(0)
                            End If
                            If j = 1 Then
                                sAdd2 = sAddressArr(1)
                            End If
                        Next
                    Else
                        For j As Integer = 0 To sAddressArr.Count - 1

                            If j = 0 Then
                                sAdd1 = sAddressArr(0)
                            End If
                            If j = 1 Then
                                sAdd2 = sAddressArr(1)
                            End If
                            If j >= 2 Then
                                sAdd3 = sAdd3 & " " & sAddressArr(j)
                            End If

                        Next
                    End If

                    alClientExportItem(4) = sAdd1
                    alClientExportItem(5) = sAdd2
                    alClientExportItem(6) = sAdd3
                    alClientExportItem(7) = Replace(IIf(IsDBNull(dr.Item("regaddress3")) = False, IIf(IsDBNull(dr.Item("regaddress3")), "", dr.Item("regaddress3")), ""), ",", " ")
                    alClientExportItem(8) = Replace(IIf(IsDBNull(dr.Item("regaddress4")) = False, IIf(IsDBNull(dr.Item("regaddress4")), "", dr.Item("regaddress4")), ""), ",", " ")
                    alClientExportItem(9) = IIf(IsDBNull(dr.Item("regpostcode")) = False, IIf(IsDBNull(dr.Item("regpostcode")), "", dr.Item("regpostcode")), "")
                    oBuilder.Append("""" & sAdd1 & """,")
                    oBuilder.Append("""" & sAdd2 & """,")
                    oBuilder.Append("""" & sAdd3 & """,")

                    oBuilder.Append("""" & Replace(IIf(IsDBNull(dr.Item("regaddress3")) = False, IIf(IsDBNull(dr.Item("regaddress3")), "", dr.Item("regaddress3")), ""), ",", " ") & """,") '[Add3]

                    oBuilder.Append("""" & Replace(IIf(IsDBNull(dr.Item("regaddress4")) = False, IIf(IsDBNull(dr.Item("regaddress4")), "", dr.Item("regaddress4")), ""), ",", " ") & """,") '[Add4]

                    oBuilder.Append("""" + IIf(IsDBNull(dr.Item("regpostcode")) = False, IIf(IsDBNull(dr.Item("regpostcode")), "", dr.Item("regpostcode")), "") + """" + ",") '[Postcode]

                    sCountry = IIf(IsDBNull(dr.Item("regcountry")) = False, IIf(IsDBNull(dr.Item("regcountry")), "", dr.Item("regcountry")), "")

                    ' Known codes and names for the UK and its nations map to a fixed name. Any
                    ' other non-empty value is looked up through CountryLookups, and an empty
                    ' value stays empty.
                    Select Case sCountry
                        Case "GB-ENG"
                            sCountryDesc = "England"
                        Case "England"
                            sCountryDesc = "England"
                        Case "GB-SCT"
                            sCountryDesc = "Scotland"
                        Case "Scotland"
                            sCountryDesc = "Scotland"
                        Case "GB-WLS"
                            sCountryDesc = "Wales"
                        Case "Wales"
                            sCountryDesc = "Wales"
                        Case "GB-NIR"
                            sCountryDesc = "Northern Ireland"
                        Case "Northern Ireland"
                            sCountryDesc = "Northern Ireland"
                        Case "GBR"
                            sCountryDesc = "United Kingdom"
                        Case "United Kingdom"
                            sCountryDesc = "United Kingdom"
                        Case Else
                            If sCountry = "" Then
                                sCountryDesc = ""
                            Else
                                sCountryDesc = oCountryLookup.bo_GetCountryDesc(sCountry)
                            End If
                    End Select

                    ' A lookup result of "Undefined" is written as an empty column, so an unknown
                    ' code never shows up in the file as that word.
                    If sCountryDesc = "Undefined" Then
                        sCountryDesc = ""
                    End If


                    alClientExportItem(10) = sCountryDesc ' client manager does not export countryiesfrom client or officer screens
                    oBuilder.Append("""" & sCountryDesc & """,") '[Country]

                    ' ToString turns a DBNull registration number into an empty string, so the
                    ' test never takes its first branch and the column is simply the text or
                    ' empty.
                    sReg = IIf(IsDBNull(dr.Item("regno").ToString) = True, "", dr.Item("regno").ToString)

                    oBuilder.Append("""" & sReg & """,") '[Reg No]

                    alClientExportItem(12) = ""
                    oBuilder.Append("""" & "" & """,") '[ContAddCareOf]



                    Dim sBAddressArr As String() = Strings.Split(CStr(IIf(IsDBNull(dr.Item("busaddress1")) = False, IIf(IsDBNull(dr.Item("busaddress1")), "", dr.Item("busaddress1")), "")), ",").Union(Strings.Split(CStr(IIf(IsDBNull(dr.Item("busaddress2")) = False, IIf(IsDBNull(dr.Item("busaddress2")), "", dr.Item("busaddress2")), "")), ",")).ToArray

                    sAdd1 = ""
                    sAdd2 = ""
                    sAdd3 = ""
                    If sBAddressArr.Count = 3 Then

                        sAdd1 = sBAddressArr(0)
                        sAdd2 = sBAddressArr(1)
                        sAdd3 = sBAddressArr(2)

                    ElseIf sBAddressArr.Count < 3 Then
                        For j As Integer = 0 To sBAddressArr.Count - 1
                            If j = 0 Then
                                sAdd1 = sBAddressArr(0)
                            End If
                            If j = 1 Then
                                sAdd2 = sBAddressArr(1)
                            End If
                        Next
                    Else
                        For j As Integer = 0 To sBAddressArr.Count - 1

                            If j = 0 Then
                                sAdd1 = sBAddressArr(0)
                            End If
                            If j = 1 Then
                                sAdd2 = sBAddressArr(1)
                            End If
                            If j >= 2 Then
                                sAdd3 = sAdd3 & " " & sBAddressArr(j)
                            End If

                        Next

                    End If

                    alClientExportItem(13) = sAdd1
                    alClientExportItem(14) = sAdd2
                    alClientExportItem(15) = sAdd3
                    alClientExportItem(16) = Replace(IIf(IsDBNull(dr.Item("busaddress3")) = False, IIf(IsDBNull(dr.Item("busaddress3")), "", dr.Item("busaddress3")), ""), ",", " ")
                    alClientExportItem(17) = Replace(IIf(IsDBNull(dr.Item("busaddress4")) = False, IIf(IsDBNull(dr.Item("busaddress4")), "", dr.Item("busaddress4")), ""), ",", " ")
                    alClientExportItem(18) = IIf(IsDBNull(dr.Item("buspostcode")) = False, IIf(IsDBNull(dr.Item("buspostcode")), "", dr.Item("buspostcode")), "")

                    oBuilder.Append("""" & sAdd1 & """,")

                    oBuilder.Append("""" & sAdd2 & """,")

                    oBuilder.Append("""" & sAdd3 & """,")

                    oBuilder.Append("""" & Replace(IIf(IsDBNull(dr.Item("busaddress3")) = False, IIf(IsDBNull(dr.Item("busaddress3")), "", dr.Item("busaddress3")), ""), ",", " ") & """,") '[Add3]

                    oBuilder.Append("""" & Replace(IIf(IsDBNull(dr.Item("busaddress4")) = False, IIf(IsDBNull(dr.Item("busaddress4")), "", dr.Item("busaddress4")), ""), ",", " ") & """,") '[Add4]

                    oBuilder.Append("""" + IIf(IsDBNull(dr.Item("buspostcode")) = False, IIf(IsDBNull(dr.Item("buspostcode")), "", dr.Item("buspostcode")), "") + """" + ",") '[Postcode]

                    sCountry = IIf(IsDBNull(dr.Item("buscountry")) = False, IIf(IsDBNull(dr.Item("buscountry")), "", dr.Item("buscountry")), "")
                    ' The same code-to-name mapping as the registered country, applied here to the
                    ' business country for the ContAddCountry column.
                    Select Case sCountry
                        Case "GB-ENG"
                            sCountryDesc = "England"
                        Case "England"
                            sCountryDesc = "England"
                        Case "GB-SCO", "GB-SCT"
                            sCountryDesc = "Scotland"
                        Case "Scotland"
                            sCountryDesc = "Scotland"
                        Case "GB-WLS"
                            sCountryDesc = "Wales"
                        Case "Wales"
                            sCountryDesc = "Wales"
                        Case "GB-NIR"
                            sCountryDesc = "Northern Ireland"
                        Case "Northern Ireland"
                            sCountryDesc = "Northern Ireland"
                        Case "GBR"
                            sCountryDesc = "United Kingdom"
                        Case "United Kingdom"
                            sCountryDesc = "United Kingdom"
                        Case Else
                            If sCountry = "" Then
                                sCountryDesc = ""
                            Else
                                sCountryDesc = oCountryLookup.bo_GetCountryDesc(sCountry)
                            End If

                    End Select

                    If sCountryDesc = "Undefined" Then
                        sCountryDesc = ""
                    End If
                    alClientExportItem(19) = sCountryDesc

                    alClientExportItem(20) = IIf(IsDBNull(dr.Item("contphone")) = False, IIf(IsDBNull(dr.Item("contphone")), "", dr.Item("contphone")), "")
                    alClientExportItem(21) = IIf(IsDBNull(dr.Item("contfax")) = False, IIf(IsDBNull(dr.Item("contfax")), "", dr.Item("contfax")), "")
                    alClientExportItem(22) = IIf(IsDBNull(dr.Item("contemail")) = False, IIf(IsDBNull(dr.Item("contemail")), "", dr.Item("contemail")), "")
                    ' One staff name feeds both engagement columns; when written it is turned
                    ' surname-first by GetFiledNameAsSurname_Forename.
                    alClientExportItem(23) = IIf(IsDBNull(dr.Item("staffname")) = False, IIf(IsDBNull(dr.Item("staffname")), "", dr.Item("staffname")), "")
                    alClientExportItem(24) = IIf(IsDBNull(dr.Item("staffname")) = False, IIf(IsDBNull(dr.Item("staffname")), "", dr.Item("staffname")), "")

                    Dim sPrincipal As String = IIf(IsDBNull(dr.Item("staffname")) = False, IIf(IsDBNull(dr.Item("staffname")), "", dr.Item("staffname")), "")

                    alClientExportItem(25) = ""
                    ' repid ends up in the 3rdPartyUniqueRef column.
                    Dim sEngagementManagerId As String = IIf(IsDBNull(dr.Item("repid")) = False, IIf(IsDBNull(dr.Item("repid")), "", dr.Item("repid")), "")
                    alClientExportItem(26) = sEngagementManagerId

                    alClientExportItem(27) = ""


                    oBuilder.Append("""" & sCountryDesc & """,") '[Country]
                    oBuilder.Append("""" & alClientExportItem(20) & """,") '[Tel1]     

                    oBuilder.Append("""" & alClientExportItem(21) & """,") '[Fax]
                    oBuilder.Append("""" & alClientExportItem(22) & """,") '[Email]
                    oBuilder.Append("""" & GetFiledNameAsSurname_Forename(sPrincipal) & """,") '[EngagementPrincipal]

                    oBuilder.Append("""" & GetFiledNameAsSurname_Forename(sPrincipal) & """,") '[Engagementmanager

                    oBuilder.Append("""" & alClientExportItem(25) & """,") '[OfficeName]  << convert from Office Id..


                    oBuilder.Append("""" & alClientExportItem(26) & """,") '[3rd Party Unique Ref]

                    oBuilder.Append("""" & alClientExportItem(27) & """") '[Notes]

                    'write this off
                    i = i + 1

                    ' When the counter reaches the row count the record is written without a line
                    ' terminator, so the file ends on the last record with no trailing newline.
                    If i = dt.Rows.Count Then
                        ioWriter.Write(oBuilder.ToString)
                    Else
                        ioWriter.WriteLine(oBuilder.ToString)
                    End If

                    ' Each completed line is pushed through to the file before the next row is
                    ' processed.
                    ioWriter.Flush()

                Next
            End If

            ioWriter.Close()

            ' Set inside the Try after Close, so an exception at any earlier point leaves the flag
            ' False.
            m_bFileSaved = True

        Catch ex As Exception
            ' The Nothing check covers a failure in the StreamWriter constructor, when there is no
            ' writer to close.
            If ioWriter IsNot Nothing Then
                ioWriter.Close()
            End If
            Throw ex

        End Try


    End Sub
    ''' <summary>
    ''' Writes one line per row of the officers-with-company table. Names are arranged differently
    ''' for sole traders, for people with a surname and for single-name rows. Dates of birth,
    ''' appointment and resignation are formatted, officer type ids become relationship labels, and
    ''' the user name fills both engagement columns surname-first. The warning text is reset at the
    ''' start, so afterwards ErrorMessageString holds only this run's warnings.
    ''' </summary>
    Public Sub SaveOfficers(ByVal sPath As String, ByVal bIndividuals As Boolean, Optional ByVal sFiledAs As String = "")

        Dim dt As DataTable
        Dim dr As DataRow
        Dim oCountryLookup As New CountryLookups

        m_bFileSaved = False
        ErrorMessageString = ""
        Dim ioWriter As System.IO.StreamWriter = Nothing
        Try


            ioWriter = New System.IO.StreamWriter(sPath)
            Dim i As Integer
            ' Thirty positional columns; every record below must supply them in this order, the
            ' Ref column taking clientid.
            Dim sHeading As String = "Surname, Forenames, FiledAs, Title, Hons, Nationality, DOB, Add1, Add2, Add3, AddTown, AddCounty, AddPostcode, AddCountry, NI No, Ref, TelNo, Mobile, Email, (leave blank), ClientName, Relationship, Start, End, IndividualEngagementPrincipal, IndividualEngagementManager, BillingOfficeName, IndividualIdentifier, 3rdPartyUniqueRef, Notes"

            ioWriter.WriteLine(sHeading)

            dt = m_oCMBLL.GetOfficersWithCompanyDetailsAndIndividuals

            If dt.Rows.Count > 0 Then
                For Each itmRow As DataRow In dt.Rows
                    Dim sNextLine As String
                    Dim oBuilder As System.Text.StringBuilder
                    oBuilder = New System.Text.StringBuilder

                    Dim attr() As String

                    Dim sSurname As String = IIf(IsDBNull(itmRow.Item("surname")) = False, IIf(IsDBNull(itmRow.Item("surname")), "", itmRow.Item("surname")), "")
                    Dim sForename As String = IIf(IsDBNull(itmRow.Item("forename")) = False, IIf(IsDBNull(itmRow.Item("forename")), "", itmRow.Item("forename")), "")
                    Dim sName As String = IIf(IsDBNull(itmRow.Item("name")) = False, IIf(IsDBNull(itmRow.Item("name")), "", itmRow.Item("name")), "")
                    Dim sClientType As String = IIf(IsDBNull(itmRow.Item("type")) = False, IIf(IsDBNull(itmRow.Item("type")), "", itmRow.Item("type")), "")
                    Dim stradername As String = IIf(IsDBNull(itmRow.Item("bname")) = False, IIf(IsDBNull(itmRow.Item("bname")), "", itmRow.Item("bname")), "")


                    Dim sFiledAsName As String = ""

                    ' The display name for a sole trader is "Forename Surname (TradingName)",
                    ' built piece by piece: "Ann", "Lee" and "Lee Bakes" give "Ann Lee (Lee
                    ' Bakes)". With no forename the surname keeps a leading space (" Lee"). With
                    ' neither name part, the trading name stands alone without brackets.
                    If sClientType.ToLower = "sole trader" Then
                        If sForename.Length > 0 Then
                            sFiledAsName = sForename
                        End If
                        If sSurname.Length > 0 Then
                            sFiledAsName = sFiledAsName & " " & sSurname
                        End If

                        If stradername.Length > 0 Then
                            If sFiledAsName.Length > 0 Then
                                sFiledAsName = sFiledAsName & " " & "(" & stradername & ")"
                            Else
                                sFiledAsName = sFiledAsName & stradername
                            End If

                        End If

                    End If


                    ' For sole traders the Surname position carries the composed display name, and
                    ' FiledAs is "Surname Forename" ("Lee Ann") when a surname exists. For other
                    ' rows with a surname the parts are written separately. Without one, the
                    ' single name field fills both Surname and FiledAs and Forename is left empty.
                    If sClientType.ToLower = "sole trader" Then
                        oBuilder.Append("""" & sFiledAsName & """,") '[Forename]
                        oBuilder.Append("""" & sForename & """,") '[Forename]

                        If sSurname.Length > 0 Then
                            oBuilder.Append("""" & sSurname & " " & sForename & """,") '[FiledAs]
                        Else
                            oBuilder.Append("""" & sFiledAsName & """,") '[FiledAs]
                        End If

                    Else
                        If sSurname.Length > 0 Then
                            oBuilder.Append("""" & sSurname & """,") '[Surname]

                            oBuilder.Append("""" & sForename & """,") '[Forename]

                            oBuilder.Append("""" & sSurname & " " & sForename & """,") '[FiledAs]
                        Else
                            oBuilder.Append("""" & sName & """,") '[Surname]
                            oBuilder.Append("""""" & ",") '[Forename]

                            oBuilder.Append("""" & sName & """,") '[FiledAs]
                        End If
                    End If

                    ' A missing part adds a warning but the row is still written; for sole traders
                    ' the message shows the composed display name.
                    If sSurname.Length = 0 Or sForename.Length = 0 Then
                        If sClientType.ToLower = "sole trader" Then
                            ErrorMessageString = ErrorMessageString & "Person: " & sFiledAsName & " " & sForename & " does not have a forename and surname!" & vbCrLf
                        Else
                            ErrorMessageString = ErrorMessageString & "Person: " & sSurname & " " & sForename & " does not have a forename and surname!" & vbCrLf
                        End If


                    End If

                    oBuilder.Append("""" + IIf(IsDBNull(itmRow.Item("title")) = False, IIf(IsDBNull(itmRow.Item("title")), "", itmRow.Item("title")), "") + """" + ",") '[Title]

                    oBuilder.Append("""""" & ",") '[Hons]

                    oBuilder.Append("""" + IIf(IsDBNull(itmRow.Item("nationality")) = False, IIf(IsDBNull(itmRow.Item("nationality")), "", itmRow.Item("nationality")), "") + """" + ",") '[Nationality]

                    Dim dateDob As Date
                    Dim sDob As String

                    ' IsDate guards the conversion, so null or unparseable values give an empty
                    ' column. ToShortDateString formats with the current culture, so the date
                    ' format in the file follows the machine running the export.
                    If IsDate(itmRow.Item("dob")) = True Then
                        dateDob = CDate(itmRow.Item("dob"))
                        sDob = dateDob.ToShortDateString
                    Else
                        sDob = ""
                    End If
                    oBuilder.Append("""" & sDob & """,") '[Dob]

                    Dim sAddArr() As String = Strings.Split(CStr(IIf(IsDBNull(itmRow.Item("address1")) = False, IIf(IsDBNull(itmRow.Item("address1")), "", itmRow.Item("address1")), "")), ",")
                    Dim sAddArr2() As String = Strings.Split(CStr(IIf(IsDBNull(itmRow.Item("address2")) = False, IIf(IsDBNull(itmRow.Item("address2")), "", itmRow.Item("address2")), "")), ",")


                    Dim sAddressArr As String() = sAddArr.Union(sAddArr2).ToArray


                    Dim sCountry As String
                    Dim sCountryDesc As String

                    Dim sAdd1 As String
                    Dim sAdd2 As String
                    Dim sAdd3 As String
                    sAdd1 = ""
                    sAdd2 = ""
                    sAdd3 = ""
                    If sAddressArr.Count = 3 Then

                        sAdd1 = sAddressArr(0)
                        sAdd2 = sAddressArr(1)
                        sAdd3 = sAddressArr(2)

                    ElseIf sAddressArr.Count < 3 Then
                        For j As Integer = 0 To sAddressArr.Count - 1
                            If j = 0 Then
                                sAdd1 = sAddressArr(0)
                            End If
                            If j = 1 Then
                                sAdd2 = sAddressArr(1)
                            End If
                        Next
                    Else
                        For j As Integer = 0 To sAddressArr.Count - 1

                            If j = 0 Then
                                sAdd1 = sAddressArr(0)
                            End If
                            If j = 1 Then
                                sAdd2 = sAddressArr(1)
                            End If
                            If j >= 2 Then
                                sAdd3 = sAdd3 & " " & sAddressArr(j)
                            End If

                        Next
                    End If

                    oBuilder.Append("""" & sAdd1 & """,")

                    oBuilder.Append("""" & sAdd2 & """,")


                    oBuilder.Append("""" & sAdd3 & """,")

                    oBuilder.Append("""" & Replace(IIf(IsDBNull(itmRow.Item("address3")) = False, IIf(IsDBNull(itmRow.Item("address3")), "", itmRow.Item("address3")), ""), ",", " ") & """,") '[AddTown]

                    oBuilder.Append("""" & Replace(IIf(IsDBNull(itmRow.Item("address4")) = False, IIf(IsDBNull(itmRow.Item("address4")), "", itmRow.Item("address4")), ""), ",", " ") & """,") '[AddCounty]

                    oBuilder.Append("""" + IIf(IsDBNull(itmRow.Item("postcode")) = False, IIf(IsDBNull(itmRow.Item("postcode")), "", itmRow.Item("postcode")), "") + """" + ",") '[AddPostcode]

                    sCountry = IIf(IsDBNull(itmRow.Item("country")) = False, IIf(IsDBNull(itmRow.Item("country")), "", itmRow.Item("country")), "")

                    ' The same country mapping as SaveClients, including the CountryLookups
                    ' fallback and the blanking of "Undefined" below.
                    Select Case sCountry
                        Case "GB-ENG"
                            sCountryDesc = "England"
                        Case "England"
                            sCountryDesc = "England"
                        Case "GB-SCO", "GB-SCT"
                            sCountryDesc = "Scotland"
                        Case "Scotland"
                            sCountryDesc = "Scotland"
                        Case "GB-WLS"
                            sCountryDesc = "Wales"
                        Case "Wales"
                            sCountryDesc = "Wales"
                        Case "GB-NIR"
                            sCountryDesc = "Northern Ireland"
                        Case "Northern Ireland"
                            sCountryDesc = "Northern Ireland"
                        Case "GBR"
                            sCountryDesc = "United Kingdom"
                        Case "United Kingdom"
                            sCountryDesc = "United Kingdom"
                        Case Else
                            If sCountry = "" Then
                                sCountryDesc = ""
                            Else
                                sCountryDesc = oCountryLookup.bo_GetCountryDesc(sCountry)
                            End If
                    End Select

                    If sCountryDesc = "Undefined" Then
                        sCountryDesc = ""
                    End If
                    oBuilder.Append("""" & sCountryDesc & """,") '[AddCountry]

                    oBuilder.Append("""" + IIf(IsDBNull(itmRow.Item("nino")) = False, IIf(IsDBNull(itmRow.Item("nino")), "", itmRow.Item("nino")), "") + """" + ",") '[NI No]

                    oBuilder.Append("""" + IIf(IsDBNull(itmRow.Item("clientid")) = False, IIf(IsDBNull(itmRow.Item("clientid")), "", itmRow.Item("clientid")), "") + """" + ",") '[Ref]

                    oBuilder.Append("""" + IIf(IsDBNull(itmRow.Item("tel")) = False, IIf(IsDBNull(itmRow.Item("tel")), "", itmRow.Item("tel")), "") + """" + ",") '[TelNo]

                    oBuilder.Append("""" + IIf(IsDBNull(itmRow.Item("moby")) = False, IIf(IsDBNull(itmRow.Item("moby")), "", itmRow.Item("moby")), "") + """" + ",") '[Mobile]

                    oBuilder.Append("""" + IIf(IsDBNull(itmRow.Item("email")) = False, IIf(IsDBNull(itmRow.Item("email")), "", itmRow.Item("email")), "") + """" + ",") '[Email]

                    oBuilder.Append("""""" & ",") '[(leave blank)]

                    oBuilder.Append("""" + IIf(IsDBNull(itmRow.Item("companyname")) = False, IIf(IsDBNull(itmRow.Item("companyname")), "", itmRow.Item("companyname")), "") + """" + ",") '[ClientName]

                    Dim sRelationShip As String

                    ' Ids not listed here, such as 3 or 7, fall through to the "Individual" label.
                    Select Case itmRow.Item("offtypeid")
                            '(1) SECRETARY (2) DIRECTOR (4) LLP MEMBER (5) MEMBER (6) PARTNER (8) TRUSTEE (9) SIGNIFICANT INFLUENCE/CONTROL
                        Case 1
                            sRelationShip = "Company Secretary"
                        Case 2
                            sRelationShip = "Director"
                        Case 4
                            sRelationShip = "Member of LLP"
                        Case 5
                            sRelationShip = "Member"
                        Case 6
                            sRelationShip = "Partner"
                        Case 8
                            sRelationShip = "Trustee"
                        Case 9
                            sRelationShip = "Significant influence"
                        Case Else
                            sRelationShip = "Individual"
                    End Select

                    oBuilder.Append("""" & sRelationShip & """,") '[Relationship]

                    Dim sAppt As String
                    Dim sRes As String

                    Dim dateAppt As DateTime
                    Dim dateRes As DateTime

                    ' Appointment and resignation dates get the same IsDate guard and
                    ' culture-dependent short format as the date of birth.
                    If IsDate(itmRow.Item("apptdt")) = True Then
                        dateAppt = CDate(itmRow.Item("apptdt"))
                        sAppt = dateAppt.ToShortDateString
                    Else
                        sAppt = ""
                    End If

                    If IsDate(itmRow.Item("resdt")) = True Then
                        dateRes = CDate(itmRow.Item("resdt"))
                        sRes = dateRes.ToShortDateString
                    Else
                        sRes = ""
                    End If
                    oBuilder.Append("""" & sAppt & """,") '[Start]

                    oBuilder.Append("""" & sRes & """,") '[End]

                    ' The user name is turned surname-first once and written to both the principal
                    ' and manager columns.
                    Dim sUserName As String = IIf(IsDBNull(itmRow.Item("username")) = False, IIf(IsDBNull(itmRow.Item("username")), "", itmRow.Item("username")), "")

                    Dim sEngMgr As String = GetFiledNameAsSurname_Forename(sUserName)


                    oBuilder.Append("""" & sEngMgr & """,") '[IndividualEngagementPrincipal]

                    oBuilder.Append("""" & sEngMgr & """,") '[IndividualEngagementManager]

                    oBuilder.Append("""""" & ",") '[BillingOfficeName]  << convert from Office Id..

                    oBuilder.Append("""""" & ",") '[IndividualIdentifier]

                    ' repid fills the third-party reference column, as it does in SaveClients.
                    oBuilder.Append("""" + IIf(IsDBNull(itmRow.Item("repid")) = False, IIf(IsDBNull(itmRow.Item("repid")), "", itmRow.Item("repid")), "") + """" + ",") '[3rd Part Unique Ref]

                    oBuilder.Append("""""") '[Notes]

                    sNextLine = oBuilder.ToString

                    'write this off
                    i = i + 1

                    ' The last row is written without a newline, so the file ends on the final
                    ' record.
                    If i = dt.Rows.Count Then
                        ioWriter.Write(sNextLine)
                    Else
                        ioWriter.WriteLine(sNextLine)
                    End If

                    ioWriter.Flush()
                Next
            End If

            ioWriter.Close()

            m_bFileSaved = True

        Catch ex As Exception
            If ioWriter IsNot Nothing Then
                ioWriter.Close()
            End If
            Throw ex

        End Try


    End Sub

    ''' <summary>
    ''' Runs FilterString followed by " FROM " and the table name, so the default with tblName
    ''' "Clients" runs "SELECT * FROM Clients". It returns the result's column names in column
    ''' order. FilterString must therefore be a select clause without its own FROM. A Nothing result
    ''' gives an empty list, and any query error is rethrown to the caller.
    ''' </summary>
    Public Function GetDBFields(ByVal tblName As String, Optional ByVal FilterString As String = "SELECT *") As List(Of String)

        Dim dt As DataTable
        Dim oList As New List(Of String)

        Dim sSQL As String

        sSQL = FilterString & " FROM " & tblName

        Try
            dt = DAC_DAL.Dac.ExecDataReader(sSQL, False)
            If dt IsNot Nothing Then
                For Each dc As DataColumn In dt.Columns
                    oList.Add(dc.ColumnName)
                Next
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return oList

    End Function

    ''' <summary>
    ''' Moves the last space-separated word to the front: "Jane Ann Doe" becomes "Doe Jane Ann". The
    ''' split matches SavePersonnel's. A one-word name "Doe" returns "Doe " with a trailing space,
    ''' and an empty name returns a single space.
    ''' </summary>
    Private Function GetFiledNameAsSurname_Forename(ByVal sName As String) As String

        Dim attr() As String
        Dim sOutName As String
        Dim sOutForename As String
        'personnel filed name needs to be [Surname] [Forename]
        attr = Strings.Split(sName, " ")
        sOutName = ""
        sOutForename = ""
        For j As Integer = 0 To attr.Count - 1
            If j = attr.Count - 1 Then
                sOutName = attr(j)
            Else
                If j = 0 Then
                    sOutForename = sOutForename & attr(j)
                Else
                    sOutForename = sOutForename & " " & attr(j)
                End If

            End If
        Next

        Return sOutName & " " & sOutForename

    End Function


End Class
