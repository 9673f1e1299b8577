' Downloads a company's records from Companies House for a registration number and company
' authorisation code (CAC), and turns them into the AR_ objects the rest of the application edits.
' The full constructor drives the sequence: it validates the inputs and checks the presenter
' details, then GetDetailDataFromCH requests the detailed company data, reads it into pCompanyData
' and writes full forenames from the raw XML into its officer and PSC arrays. GetData then fetches
' the basic company-details response into oCompanyDetails and maps it onto oAR_CH_CompanyDetails.
' When a CAC is set and no detail error is flagged, GetData overlays the detailed company, officer
' and shareholder data taken from pCompanyData. The two download steps return True to mean
' failure, and pLoadErrors and pDetailLoadErrors record which stage failed. The class also holds
' breakdown rows that callers add and clear by section, and builds a merged PSC list with linked
' and level statements.
Imports System.Xml
Imports System.IO
Imports ClientManager_DAL
Imports ClientManager_BLL
Imports CompanySecretary_APP.CHFilerClasses
Imports CompanySecretary_APP.General
Imports CompanySecretary_APP.General.Helpers
Imports CompanySecretary_APP.General.CustomerGlobal
Imports CompanySecretary_APP.CHOutputClasses
Imports CompanyData = CompanySecretary_APP.CHFilerClasses.CompanyData

Public Class CHDownload
    Private _pCAC As String = ""
    Private _pRegNo As String = ""
    ''' <summary>
    ''' Replaced by GetDetailDataFromCH once a detailed response has been read. The full constructor
    ''' first sets it to Nothing, so the detailed load in GetData depends on that download having
    ''' succeeded.
    ''' </summary>
    Private _pCompanyData As New CompanySecretary_APP.CHFilerClasses.CompanyData
    ''' <summary>
    ''' While this is True, GetData skips the detailed company, officer and shareholder load. The
    ''' constructor, GetData and a failed detail download can all set it.
    ''' </summary>
    Private _pDetailLoadErrors As Boolean = False
    ''' <summary>
    ''' GetData sets this when the basic company-details download reports failure or throws.
    ''' </summary>
    Private _pLoadErrors As Boolean = False
    Private _lstPSCs As List(Of PSCDetail1)
    Private m_lstDifferences As List(Of DownloadDifference)
    Private m_lstDownloadBreakdown As List(Of CHDownloadBreakdown)

#Region "New code"
    ''' <summary>
    ''' GetBasicCHData fills this from the basic download. The detailed load then replaces it with
    ''' whatever pCompanyData.Get_AR_CompanyDetails returns, and that call receives this basic
    ''' version as its input.
    ''' </summary>
    Public Property oAR_CH_CompanyDetails As New AR_CompanyDetails
    Public Property ls_Officers As New List(Of AR_Officer)
    Public Property ls_Shareholders As New List(Of AR_Shareholder)
    ''' <summary>
    ''' Helpers.ReadIn_XmlFile fills this from the basic response in DownloadBasic_Data, and
    ''' GetBasicCHData reads it afterwards, so the two must run in that order.
    ''' </summary>
    Private oCompanyDetails As New CompanyDetails
    ''' <summary>
    ''' Built by GetAllForenamesOfOfficers(XmlDocument): each key is an officer made from a
    ''' Director, Secretary or Member XML element, and its value holds every Forename text in
    ''' document order.
    ''' </summary>
    Dim fDicOffNames As Dictionary(Of AR_Officer, List(Of String))
    ''' <summary>
    ''' Reset to zero and then counted up by GetPSCDownloadsWithLinkedStatements, one for each level
    ''' statement it appends.
    ''' </summary>
    Private m_NumberOfPSCLevelStatement As Integer
    ''' <summary>
    ''' Built by GetAllForenamesOfPSCs(XmlDocument) from raw PSC elements, keyed by a basic PSC
    ''' record whose Forename is only the first forename; the value holds all of them.
    ''' </summary>
    Dim fDicPSCForenames As Dictionary(Of DownloadedPSCBasic, List(Of String))
#End Region

    Public Property pCAC() As String
        Get
            Return _pCAC
        End Get
        Set(ByVal value As String)
            _pCAC = value
        End Set
    End Property

    Public Property pRegNo() As String
        Get
            Return _pRegNo
        End Get
        Set(ByVal value As String)
            _pRegNo = value
        End Set
    End Property

    Public Property pCompanyData() As CompanyData
        Get
            Return _pCompanyData
        End Get
        Set(ByVal value As CompanyData)
            _pCompanyData = value
        End Set
    End Property

    Public Property pLoadErrors() As Boolean
        Get
            Return _pLoadErrors
        End Get
        Set(ByVal value As Boolean)
            _pLoadErrors = value
        End Set
    End Property

    Public Property pDetailLoadErrors() As Boolean
        Get
            Return _pDetailLoadErrors
        End Get
        Set(ByVal value As Boolean)
            _pDetailLoadErrors = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing until GetAllForenamesOfOfficers(XmlDocument) has run. LoadCH_Officers tests
    ''' for this before matching.
    ''' </summary>
    Public ReadOnly Property DictionaryOfOfficerNames() As Dictionary(Of AR_Officer, List(Of String))
        Get
            Return fDicOffNames
        End Get
    End Property

    Public Property NumberOfPSClevelStatements() As Integer
        Get
            Return m_NumberOfPSCLevelStatement
        End Get
        Set(ByVal value As Integer)
            m_NumberOfPSCLevelStatement = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing until GetAllForenamesOfPSCs(XmlDocument) has run.
    ''' GetPSCDownloadsWithLinkedStatements skips forename copying in that case.
    ''' </summary>
    Public ReadOnly Property DictionaryOfPSCWithForenames() As Dictionary(Of DownloadedPSCBasic, List(Of String))
        Get
            Return fDicPSCForenames
        End Get
    End Property

    Public ReadOnly Property DownloadBreakdownList() As List(Of CHDownloadBreakdown)
        Get
            Return m_lstDownloadBreakdown
        End Get
    End Property

    ''' <summary>
    ''' Requires the list created by the full constructor. Unlike the section-specific Clear
    ''' methods, this method and ClearDownloadBreakdownList do not test for Nothing.
    ''' </summary>
    Public Sub AddDownloadBreakdown(ByVal oBreakdown As CHDownloadBreakdown)
        m_lstDownloadBreakdown.Add(oBreakdown)
    End Sub

    Public Sub ClearDownloadBreakdownList()
        m_lstDownloadBreakdown.Clear()
    End Sub

    Public Sub ClearCompanyDownloadBreakdownList()
        If Not m_lstDownloadBreakdown Is Nothing Then
            If m_lstDownloadBreakdown.Count > 0 Then
                ' Section is lower-cased before comparing, so "Company" and "COMPANY" rows are
                ' both removed.
                m_lstDownloadBreakdown.RemoveAll(Function(x) x.Section.ToLower = "company")
            End If
        End If
    End Sub

    Public Sub ClearOfficerDownloadBreakdownList()
        If Not m_lstDownloadBreakdown Is Nothing Then
            If m_lstDownloadBreakdown.Count > 0 Then
                ' Removes rows of both officer sections. For example, a row whose Section is "New
                ' Officer" lower-cases to "new officer" and goes.
                m_lstDownloadBreakdown.RemoveAll(Function(x) x.Section.ToLower = "existing officer" OrElse x.Section.ToLower = "new officer")
            End If
        End If
    End Sub

    Public Sub ClearPSCDownloadBreakdownList()
        If Not m_lstDownloadBreakdown Is Nothing Then
            If m_lstDownloadBreakdown.Count > 0 Then
                m_lstDownloadBreakdown.RemoveAll(Function(x) x.Section.ToLower = "existing psc" OrElse x.Section.ToLower = "new psc")
            End If
        End If
    End Sub

    Public Sub ClearSharesDownloadBreakdownList()
        If Not m_lstDownloadBreakdown Is Nothing Then
            If m_lstDownloadBreakdown.Count > 0 Then
                m_lstDownloadBreakdown.RemoveAll(Function(x) x.Section.ToLower = "existing share" OrElse x.Section.ToLower = "new share")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Accepts an all-numeric number as it stands. Otherwise the number is padded to eight
    ''' characters, and everything after the first two characters must be numeric, which allows a
    ''' two-character prefix. Null or empty input fails.
    ''' </summary>
    Private Function ValidateRegNo(ByVal sRegNo As String) As Boolean
        If String.IsNullOrEmpty(sRegNo) Then
            Return False
        End If

        If IsInteger(sRegNo) Then
            Return True
        End If

        ' Example: "AB12" pads to "0000AB12", whose tail from index 2 is "00AB12", so it fails.
        ' "SC123456" gives "123456" and passes.
        sRegNo = sRegNo.PadLeft(8, "0")

        If IsInteger(sRegNo.Substring(2)) = False Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Runs the whole download when the object is created, so callers read the results and error
    ''' flags straight after construction. With bsilent set, no message boxes are shown.
    ''' </summary>
    Public Sub New(ByVal CAC As String, ByVal RegNo As String, Optional ByVal bsilent As Boolean = False)
        pCAC = CAC
        ' Stored padded, so "123" becomes "00000123". Request building and the GatewayTest
        ' comparison in GetData both use this padded value.
        pRegNo = RegNo.PadLeft(8, "0")
        ' Cleared so that only a successful detailed download in GetDetailDataFromCH supplies
        ' company data for the later detailed load.
        pCompanyData = Nothing
        m_lstDifferences = New List(Of DownloadDifference)
        m_lstDownloadBreakdown = New List(Of CHDownloadBreakdown)

        '  Sub-functions set pLoadErrors if there are errors, and from here drive the programme accordingly

        Dim bDetailError As Boolean
        Dim bPresenterError As Boolean

        '  Test to see that registration number and CAC appears to be valid
        If ValidateRegNo(RegNo) = True AndAlso String.IsNullOrEmpty(CAC) = False Then
            ' The detailed download is attempted only when the presenter details check passes.
            ' Otherwise only the basic data is fetched.
            bPresenterError = Not CheckPresenterDetails()
            If bPresenterError = False Then
                ' GetDetailDataFromCH returns True on failure. That marks the detailed part as
                ' failed, and GetData then skips it.
                If GetDetailDataFromCH() = True Then
                    bDetailError = True
                    pDetailLoadErrors = True
                End If
            Else
                '  Just do the basic check if the presenter details are not set up correctly
                pDetailLoadErrors = True
            End If
        End If

        ' Runs even when the registration number or CAC failed validation, because the basic
        ' download needs only the registration number.
        If GetData() = False Then
            '  Probably just an invalid registration
            If bsilent = False Then
                MsgBox("No data has been downloaded the registration is invalid or can't be found at Companies House", MsgBoxStyle.Exclamation, "Invalid registration")
                Application.DoEvents()
                Exit Sub
            End If
        ElseIf bPresenterError = False Then
            ' The warning about a limited download is shown only when the presenter details were
            ' valid but the CAC-based download failed. A presenter failure gives no message here.
            If bDetailError AndAlso bsilent = False Then
                MsgBox("Only the basic check for this company has been downloaded. The CAC may be invalid or the presenter details are incorrect." & ControlChars.NewLine & "To complete the detailed check please check the company authorisation code(CAC) or the presenter details", MsgBoxStyle.Exclamation, "Invalid details")
                Application.DoEvents()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does no downloading and leaves the lists and flags at their defaults. The breakdown and
    ''' difference lists stay Nothing, so only the section-specific Clear methods can be called
    ''' safely without a guard.
    ''' </summary>
    Sub New(ByVal sRegNo As String)
        ' Utilises the public properties created above.
    End Sub

    ''' <summary>
    ''' Returns False only when the basic download reports failure. An exception in the basic stage
    ''' is shown and flagged, but the method still goes on to the detail stage.
    ''' </summary>
    Function GetData() As Boolean
        Dim bError As Boolean = False
        GetData = True
        Try
            '   Just getting basic data
            bError = DownloadBasic_Data()

            If bError = False Then
                GetBasicCHData()
            Else
                pLoadErrors = True
                Return False
            End If

        Catch ex As Exception
            ' Falls through to the detail section after reporting, so pLoadErrors rather than the
            ' return value records this failure.
            MsgBox(ex.Message & vbNewLine & ex.ToString)
            pLoadErrors = True
        End Try

        '  pDetailLoadErrors will be a global flag, set to false initially but can be set to true
        Try

            'Include a try catch block to catch errors if they come back from Companies House
            If String.IsNullOrEmpty(pCAC) = False And pDetailLoadErrors = False Then
                Dim bContinue As Boolean = False

                ' When GatewayTest is 1, only the one fixed registration number goes on to the
                ' detailed load. When it is 0, every company does. Any other value marks the
                ' detailed load as failed.
                If GatewayTest = 1 And pRegNo = "03176906" Then
                    bContinue = True
                ElseIf GatewayTest = 0 Then
                    bContinue = True
                End If

                If bContinue Then
                    ' The detailed company overlay must run after GetBasicCHData, because
                    ' Get_AR_CompanyDetails receives the basic oAR_CH_CompanyDetails. All three
                    ' loads read pCompanyData set by GetDetailDataFromCH.
                    LoadCompanyDetails()
                    LoadCH_Officers()
                    LoadCH_Shareholders()
                Else
                    pDetailLoadErrors = True
                End If
            Else
                pDetailLoadErrors = True
            End If

            If bError Then
                GetData = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.ToString)
            ' Any exception from the three loads, including the one LoadCompanyDetails rethrows,
            ' ends here and marks the detail data as unusable.
            pDetailLoadErrors = True
        End Try


    End Function

    ''' <summary>
    ''' Writes a company-details request file, reads the matching response into oCompanyDetails and
    ''' deletes both files. Returns True when the request, response or parsing fails, and otherwise
    ''' returns the value from ReadIn_XmlFile.
    ''' </summary>
    Private Function DownloadBasic_Data() As Boolean
        ' Reading in of objects created

        Dim xmlErrorList As New List(Of CompSec_Errors)
        Dim oXMLCD As New CompanyDetailsRequest, xmlCoDoc As New XmlDocument
        ' With no resolver, Load does not fetch external DTDs or entities referenced by the
        ' response.
        xmlCoDoc.XmlResolver = Nothing
        Dim sWriteFileLoc As String = Helpers.XML_TEMPDisk_Location("CompanyDetails", True)
        ' The response path is derived from the request path and CH_Postfix, so both files can be
        ' deleted by name afterwards.
        Dim sREsponseLoc As String = Helpers.BuildResponseFile(sWriteFileLoc, CustomerGlobal.CH_Postfix)
        Dim ret As Boolean = False

        Try
            ' Create_Request_XML returns False on success. Only then is a response file expected
            ' beside the request.
            ret = oXMLCD.Create_Request_XML(xmlErrorList, sWriteFileLoc, pRegNo)
            If ret = False Then
                If File.Exists(sREsponseLoc) Then
                    xmlCoDoc.Load(sREsponseLoc)
                Else
                    RemoveXML(sWriteFileLoc)
                    ' A missing response file is treated as a failed download. The request file is
                    ' removed first so it does not remain on disk.
                    Return True
                End If
            Else
                MsgBox("ERROR:  Create XML for:  Company Details Request" & vbNewLine & vbNewLine & DisplayErrors(xmlErrorList, vbNewLine))
                RemoveXML(sWriteFileLoc)
                RemoveXML(sREsponseLoc)
                Return True
            End If
        Catch ex As Exception
            LoadSysErrors(xmlErrorList, ex)
            MsgBox("SYSTEM ERROR:  Create XML for:  Company Details Request" & vbNewLine & vbNewLine & DisplayErrors(xmlErrorList, vbNewLine))
            RemoveXML(sWriteFileLoc)
            RemoveXML(sREsponseLoc)
            Return True
        End Try

        '  ----  Read in XML data file  -----------------------
        '  Create object to read in XML data
        Dim coType As Type = GetType(CompanyDetails)
        Dim coXMLData As New Object
        Dim coBuiltFromXML As Boolean = False

        Try
            ' Fills oCompanyDetails in place. Its result is passed straight back to GetData, which
            ' reads True as failure.
            coBuiltFromXML = Helpers.ReadIn_XmlFile(xmlErrorList, sREsponseLoc, coType, oCompanyDetails)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            LoadSysErrors(xmlErrorList, ex)
            MsgBox("Can't read downloaded file! " & vbNewLine & vbNewLine & DisplayErrors(xmlErrorList, vbNewLine))
            Application.DoEvents()
            RemoveXML(sWriteFileLoc)
            RemoveXML(sREsponseLoc)
            Return True
        End Try
        ' Both temporary files are removed on every exit path, whether the request was written,
        ' the response parsed or an error occurred.
        RemoveXML(sWriteFileLoc)
        RemoveXML(sREsponseLoc)

        Return coBuiltFromXML
    End Function

    ''' <summary>
    ''' Deletion errors are swallowed so that cleanup never interrupts the download flow.
    ''' </summary>
    Private Sub RemoveXML(ByVal sPath As String)
        Try
            If File.Exists(sPath) Then
                File.Delete(sPath)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Copies the basic download from oCompanyDetails into oAR_CH_CompanyDetails. Dates are copied
    ''' only when present, so fields already set are kept when the download leaves them empty.
    ''' Always returns True; errors in the mapping propagate to GetData's handler.
    ''' </summary>
    Private Function GetBasicCHData() As Boolean
        '
        '   Enough information is in variables for CUSTOMER record:  Company Name; Forenames and Surname of Directors; Directors' DOB and City (address)
        '   Save other data into public variables

        With oCompanyDetails

            oAR_CH_CompanyDetails.CompanyName = oCompanyDetails.CompanyName
            oAR_CH_CompanyDetails.CompanyNumber = oCompanyDetails.CompanyNumber

            'Clean up Reg Office Details
            oAR_CH_CompanyDetails.RO_Premise = ""
            oAR_CH_CompanyDetails.RO_Street = ""
            oAR_CH_CompanyDetails.RO_PostTown = ""
            oAR_CH_CompanyDetails.RO_County = ""
            oAR_CH_CompanyDetails.RO_Country = "UNDEF"
            oAR_CH_CompanyDetails.RO_Postcode = ""

            ' Address lines are assigned by count. For example, four lines become premise, street,
            ' post town and postcode, leaving county blank and country "UNDEF". Counts other than
            ' 2 to 6 leave every field blank.
            Select Case .RegAddress.AddressLine.Length
                Case 6
                    oAR_CH_CompanyDetails.RO_Premise = .RegAddress.AddressLine(0)
                    oAR_CH_CompanyDetails.RO_Street = .RegAddress.AddressLine(1)
                    oAR_CH_CompanyDetails.RO_PostTown = .RegAddress.AddressLine(2)
                    oAR_CH_CompanyDetails.RO_County = .RegAddress.AddressLine(3)
                    Dim CL As New CountryLookups
                    ' Only a six-line address supplies a country. Its text is proper-cased before
                    ' lookup, so "UNITED KINGDOM" is looked up as "United Kingdom".
                    oAR_CH_CompanyDetails.RO_Country = CL.GetCountryCodeFromDesc(StrConv(.RegAddress.AddressLine(4), VbStrConv.ProperCase))
                    oAR_CH_CompanyDetails.RO_Postcode = .RegAddress.AddressLine(5)

                Case 5
                    oAR_CH_CompanyDetails.RO_Premise = .RegAddress.AddressLine(0)
                    oAR_CH_CompanyDetails.RO_Street = .RegAddress.AddressLine(1)
                    oAR_CH_CompanyDetails.RO_PostTown = .RegAddress.AddressLine(2)
                    oAR_CH_CompanyDetails.RO_County = .RegAddress.AddressLine(3)
                    oAR_CH_CompanyDetails.RO_Postcode = .RegAddress.AddressLine(4)

                Case 4
                    oAR_CH_CompanyDetails.RO_Premise = .RegAddress.AddressLine(0)
                    oAR_CH_CompanyDetails.RO_Street = .RegAddress.AddressLine(1)
                    oAR_CH_CompanyDetails.RO_PostTown = .RegAddress.AddressLine(2)
                    oAR_CH_CompanyDetails.RO_Postcode = .RegAddress.AddressLine(3)

                Case 3
                    oAR_CH_CompanyDetails.RO_Premise = .RegAddress.AddressLine(0)
                    oAR_CH_CompanyDetails.RO_Street = .RegAddress.AddressLine(1)
                    oAR_CH_CompanyDetails.RO_PostTown = .RegAddress.AddressLine(2)

                Case 2
                    oAR_CH_CompanyDetails.RO_Premise = .RegAddress.AddressLine(0)
                    oAR_CH_CompanyDetails.RO_PostTown = .RegAddress.AddressLine(1)

            End Select

            ' IsLanviriaType later compares the converted text from this line.
            oAR_CH_CompanyDetails.CompanyType = Helpers.CompanyCategoryConverter(.CompanyCategory)
            'Setting of ExemptUnderSection60 field
            oAR_CH_CompanyDetails.ExemptUnderSection60 = Helpers.CompanyExemptSection60(.CompanyCategory)

            'Set the place of registration

            oAR_CH_CompanyDetails.PlaceOfReg = Helpers.CompanyPrefixConverter(.CompanyNumber, "", 0, "XX")

            ' A reference date such as "31-03" splits on "-" into day "31" and month "03". Text
            ' without a dash raises an index error, which is caught and blanks both parts.
            If .Accounts.AccountRefDate = Nothing Then
                oAR_CH_CompanyDetails.RefDateDay = ""
                oAR_CH_CompanyDetails.RefDateMonth = ""
            Else
                '.Accounts.AccountRefDate format must be changed to date code.
                Try
                    Dim sSplitString As String() = .Accounts.AccountRefDate.Split("-")
                    oAR_CH_CompanyDetails.RefDateDay = sSplitString(0)
                    oAR_CH_CompanyDetails.RefDateMonth = sSplitString(1)
                Catch ex As Exception
                    oAR_CH_CompanyDetails.RefDateDay = ""
                    oAR_CH_CompanyDetails.RefDateMonth = ""
                End Try
            End If

            ' Each date is copied only when it is not Nothing, which also skips empty strings when
            ' the fields are strings.
            If .LastFullMemDate = Nothing Then
            Else
                oAR_CH_CompanyDetails.LastFullMemDate = .LastFullMemDate
            End If

            If .DissolutionDate = Nothing Then
            Else
                oAR_CH_CompanyDetails.DisolutionDate = .DissolutionDate
            End If

            If .IncorporationDate = Nothing Then
            Else
                oAR_CH_CompanyDetails.IncorporationDate = .IncorporationDate
            End If

            If .Accounts.LastMadeUpDate = Nothing Then
            Else
                oAR_CH_CompanyDetails.AccountsLastMadeUpDate = .Accounts.LastMadeUpDate
            End If

            If .Accounts.NextDueDate = Nothing Then
            Else
                oAR_CH_CompanyDetails.AccountsNextDueDate = .Accounts.NextDueDate
            End If

            If .Returns.LastMadeUpDate = Nothing Then
            Else
                oAR_CH_CompanyDetails.ReturnsLastMadeUpDate = .Returns.LastMadeUpDate
            End If

            If .Returns.NextDueDate = Nothing Then
            Else
                oAR_CH_CompanyDetails.ReturnsNextDueDate = .Returns.NextDueDate
            End If


            '  Translate any SIC code descriptions into codes, for those codes available when the text matches
            For i As Integer = 0 To .SICCodes.SicText.Length - 1
                ' Only the first four SIC entries are used, mapped to SIC1 to SIC4. Extra entries
                ' are ignored, and an empty entry blanks its slot.
                Select Case i
                    Case 0
                        If .SICCodes.SicText(0) = Nothing Then
                            oAR_CH_CompanyDetails.SIC1 = ""
                        Else
                            ' Keeps only the leading code from the description, so "1234 Example
                            ' activity" stores "1234".
                            oAR_CH_CompanyDetails.SIC1 = Split_SIC_Text(.SICCodes.SicText(0))
                        End If
                    Case 1
                        If .SICCodes.SicText(1) = Nothing Then
                            oAR_CH_CompanyDetails.SIC2 = ""
                        Else
                            oAR_CH_CompanyDetails.SIC2 = Split_SIC_Text(.SICCodes.SicText(1))
                        End If
                    Case 2
                        If .SICCodes.SicText(2) = Nothing Then
                            oAR_CH_CompanyDetails.SIC3 = ""
                        Else
                            oAR_CH_CompanyDetails.SIC3 = Split_SIC_Text(.SICCodes.SicText(2))
                        End If
                    Case 3
                        If .SICCodes.SicText(3) = Nothing Then
                            oAR_CH_CompanyDetails.SIC4 = ""
                        Else
                            oAR_CH_CompanyDetails.SIC4 = Split_SIC_Text(.SICCodes.SicText(3))
                        End If
                End Select
            Next


            If String.IsNullOrEmpty(.CompanyStatus) = True Then
                ' A missing status is stored as "Unknown" so later code never sees an empty
                ' status.
                oAR_CH_CompanyDetails.CompanyStatus = "Unknown"
            Else
                oAR_CH_CompanyDetails.CompanyStatus = .CompanyStatus
            End If

        End With

        Return True

    End Function

    ''' <summary>
    ''' Passes the basic details to pCompanyData and replaces them with the result. Throws if
    ''' pCompanyData is Nothing, which happens when the detailed download did not succeed.
    ''' </summary>
    Private Sub LoadCompanyDetails()
        Try
            oAR_CH_CompanyDetails = pCompanyData.Get_AR_CompanyDetails(oAR_CH_CompanyDetails)
        Catch ex As Exception
            MsgBox("Can't load CH Company Data")
            ' Rethrown after the message so GetData's handler sets pDetailLoadErrors.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Replaces ls_Officers with pCompanyData's officers. When the raw-XML name dictionary exists,
    ''' it rewrites each officer's forename as all of that officer's XML forenames joined with
    ''' spaces. The first matching dictionary key wins.
    ''' </summary>
    Private Sub LoadCH_Officers()

        ' Applies the forenames extracted from the Secretary and Director entries in the XML file at the point of import, so that the correct forenames can be accessed.
        Dim oAR_CH_Officer As AR_Officer
        ' The whole list is replaced, so any officers loaded earlier are discarded.
        ls_Officers = pCompanyData.GetListOfAR_Officer()
        ' This test should be consistent where it occurs throughout the app.
        If Not DictionaryOfOfficerNames Is Nothing Then
            For Each oAR_CH_Officer In ls_Officers
                For Each oKeyOfficer As AR_Officer In DictionaryOfOfficerNames.Keys
                    ' Member keys are matched on surname, date of birth and an officer type that
                    ' contains the key's type (case-insensitive, with InStr's non-zero position
                    ' counting as a match). Appointment date is not compared.
                    If oKeyOfficer.OfficerType = "Member" Then
                        If oKeyOfficer.OfficerName = oAR_CH_Officer.OfficerName And InStr(oAR_CH_Officer.OfficerType, oKeyOfficer.OfficerType, CompareMethod.Text) And oKeyOfficer.OfficerDOB = oAR_CH_Officer.OfficerDOB Then
                            oAR_CH_Officer.OfficerForename = ""
                            ' Example: a key with forenames "Mary" and "Jane" gives the officer
                            ' the forename "Mary Jane".
                            For Each strForename In fDicOffNames(oKeyOfficer)
                                If oAR_CH_Officer.OfficerForename.Length = 0 Then
                                    oAR_CH_Officer.OfficerForename = strForename
                                Else
                                    oAR_CH_Officer.OfficerForename = oAR_CH_Officer.OfficerForename & " " & strForename
                                End If
                            Next
                            Exit For
                        End If
                    ElseIf oKeyOfficer.OfficerName = oAR_CH_Officer.OfficerName And oKeyOfficer.OfficerType = oAR_CH_Officer.OfficerType And oKeyOfficer.OfficerAppointed = oAR_CH_Officer.OfficerAppointed And _
                    oKeyOfficer.OfficerDOB = oAR_CH_Officer.OfficerDOB Then
                        ' Other officer types need an exact match on surname, type, appointment
                        ' date and date of birth before their forename is rebuilt.
                        oAR_CH_Officer.OfficerForename = ""
                        For Each strForename In fDicOffNames(oKeyOfficer)
                            If oAR_CH_Officer.OfficerForename.Length = 0 Then
                                oAR_CH_Officer.OfficerForename = strForename
                            Else
                                oAR_CH_Officer.OfficerForename = oAR_CH_Officer.OfficerForename & " " & strForename
                            End If
                        Next
                        Exit For
                    End If
                Next
            Next
        End If

    End Sub


    Private Sub LoadCH_Shareholders()
        ' The shareholder list is replaced outright with the detailed download's shareholders.
        ls_Shareholders = pCompanyData.GetListOfAR_Shareholder()
    End Sub

    ''' <summary>
    ''' Requests the detailed company data using the registration number and CAC, parses the
    ''' response into a new CompanyData and adds full forenames from the raw XML before storing it
    ''' in pCompanyData. Returns True when any step fails, and pCompanyData is then left unchanged.
    ''' </summary>
    Private Function GetDetailDataFromCH() As Boolean

        '   Get information from CH and build a Companies House XML file
        '   Then create suitable in-memory variables to hold the data

        GetDetailDataFromCH = False

        'Build the Companies House request file
        Dim lstErrors As New List(Of CompSec_Errors)
        Dim oCoDataReq As New CompanyDataRequest
        Dim sCoXMLDoc As New XmlDocument
        ' No external DTDs or entities are fetched while the response is loaded.
        sCoXMLDoc.XmlResolver = Nothing
        Dim sWriteFileLoc As String = XML_Disk_Location("CompanyData")
        Dim sReadDataPath As String = MDIMain.sReadDataPath
        Dim sREsponseLoc As String = BuildResponseFile(sWriteFileLoc, CustomerGlobal.CH_Postfix)
        GetDetailDataFromCH = False


        Try
            ' False from Create_Request_XML means success. Loading the response straight away
            ' makes a missing or malformed file raise an error, which is caught below as a
            ' failure.
            GetDetailDataFromCH = oCoDataReq.Create_Request_XML(lstErrors, sWriteFileLoc, pRegNo, pCAC)
            If GetDetailDataFromCH = False Then
                sCoXMLDoc.Load(sREsponseLoc)
            Else
                MsgBox("ERROR:  Create XML for:  Company Data Request" & ControlChars.NewLine & ControlChars.NewLine & Helpers.DisplayErrors(lstErrors, ControlChars.NewLine))
                Windows.Forms.Application.DoEvents()
                Cursor.Current = Cursors.Default

                GetDetailDataFromCH = True
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Helpers.LoadSysErrors(lstErrors, ex)
            MsgBox("SYSTEM ERROR:  Create XML for:  Company Data Request" & ControlChars.NewLine & ControlChars.NewLine & Helpers.DisplayErrors(lstErrors, ControlChars.NewLine))
            Application.DoEvents()

            GetDetailDataFromCH = True
        End Try

        ' Parsing runs only when the request and the first response load both succeeded.
        If GetDetailDataFromCH = False Then

            '  ----  Read in XML data file  -------------
            '  Create object to read in XML data
            Dim loCoData As New CompanyData
            Dim loType As Type = GetType(CompanyData)
            Try
                ' Uses the same True-means-failure convention as the request call, and the later
                ' pCompanyData assignment depends on this result.
                GetDetailDataFromCH = Helpers.ReadIn_XmlFile(lstErrors, sREsponseLoc, loType, loCoData)
                Dim xmlCo As New XmlDocument
                xmlCo.XmlResolver = Nothing
                xmlCo.Load(sREsponseLoc)
                ' When a parsed object exists, forenames are written into its officer and PSC
                ' arrays. Otherwise the name dictionaries are built from the raw XML instead.
                If loCoData IsNot Nothing Then
                    GetAllForenamesOfOfficers(xmlCo, loCoData.Officers)
                    ' PSCs is optional in the response, so forename patching is skipped when it is
                    ' absent.
                    If loCoData.PSCs Is Nothing = False Then
                        GetAllForenamesOfPSCs(xmlCo, loCoData.PSCs.PSC)
                    End If

                Else
                    ' These are the only calls in this method that fill DictionaryOfOfficerNames
                    ' and DictionaryOfPSCWithForenames.
                    fDicOffNames = GetAllForenamesOfOfficers(xmlCo)
                    fDicPSCForenames = GetAllForenamesOfPSCs(xmlCo)
                End If
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                Helpers.LoadSysErrors(lstErrors, ex)
                MsgBox("Can't read downloaded file! " & vbNewLine & vbNewLine & DisplayErrors(lstErrors, ControlChars.NewLine))
                Windows.Forms.Application.DoEvents()
                ' Errors while parsing or patching forenames, such as an unparseable DOB, mark the
                ' whole detailed download as failed.
                GetDetailDataFromCH = True
            End Try

            If GetDetailDataFromCH = False Then
                '   We now have the information in an object so re-attach it to hold the data
                pCompanyData = loCoData

            End If
            '  ----  END  -------------
        End If

        ' Both files are deleted whether or not the download succeeded.
        RemoveXML(sREsponseLoc)
        RemoveXML(sWriteFileLoc)

    End Function

    Private Function Split_SIC_Text(ByVal SIC_TextIN As String) As String

        ' Splits on the first space, so text without a space is returned whole.
        Return SIC_TextIN.Split(" ")(0)

    End Function
    ''' <summary>
    ''' Builds the officer-to-forenames dictionary by walking every Director, Secretary and Member
    ''' element. Each element gets a new key holding its surname, date of birth, appointment date
    ''' and element name as OfficerType.
    ''' </summary>
    Private Function GetAllForenamesOfOfficers(ByVal xdoc As XmlDocument) As Dictionary(Of AR_Officer, List(Of String))
        fDicOffNames = New Dictionary(Of AR_Officer, List(Of String))
        Dim oDirList As XmlNodeList = xdoc.GetElementsByTagName("Director")
        Dim oSecList As XmlNodeList = xdoc.GetElementsByTagName("Secretary")
        Dim oMemList As XmlNodeList = xdoc.GetElementsByTagName("Member")

        For Each oDirector In oDirList
            Dim oNewDirector As New AR_Officer
            Dim lstForeNames As New List(Of String)
            ' The element name, for example "Director", becomes the type that LoadCH_Officers
            ' later compares.
            oNewDirector.OfficerType = oDirector.Name
            For Each DirectorChildNode As XmlNode In oDirector.ChildNodes
                If DirectorChildNode.Name = "Person" Then
                    For Each PersonChildNode As XmlNode In DirectorChildNode.ChildNodes
                        If PersonChildNode.Name = "Forename" Then
                            lstForeNames.Add(PersonChildNode.InnerText)
                        End If
                        If PersonChildNode.Name = "Surname" Then
                            oNewDirector.OfficerName = PersonChildNode.InnerText
                        End If
                        If PersonChildNode.Name = "DOB" Then
                            ' DateTime.Parse and ToShortDateString both follow the current
                            ' culture. Text that cannot be parsed throws, and the exception
                            ' reaches the caller's handler.
                            Dim dob As DateTime = DateTime.Parse(PersonChildNode.InnerText)
                            oNewDirector.OfficerDOB = dob.ToShortDateString
                        End If
                    Next
                End If
                If DirectorChildNode.Name = "AppointmentDate" Then
                    oNewDirector.OfficerAppointed = DirectorChildNode.InnerText
                    ' An officer is added only when its AppointmentDate child is reached. An
                    ' element without one is left out of the dictionary.
                    fDicOffNames.Add(oNewDirector, lstForeNames)
                End If
            Next
        Next

        ' Same extraction for secretaries, with "Secretary" as the type.
        For Each oSecretary In oSecList
            Dim oNewSecretary As New AR_Officer
            Dim lstForeNames As New List(Of String)
            oNewSecretary.OfficerType = oSecretary.Name
            For Each SecretaryChildNode As XmlNode In oSecretary.ChildNodes
                If SecretaryChildNode.Name = "Person" Then
                    For Each PersonChildNode As XmlNode In SecretaryChildNode.ChildNodes
                        If PersonChildNode.Name = "Forename" Then
                            lstForeNames.Add(PersonChildNode.InnerText)
                        End If
                        If PersonChildNode.Name = "Surname" Then
                            oNewSecretary.OfficerName = PersonChildNode.InnerText
                        End If
                        If PersonChildNode.Name = "DOB" Then
                            Dim dob As DateTime = DateTime.Parse(PersonChildNode.InnerText)
                            oNewSecretary.OfficerDOB = dob.ToShortDateString
                        End If
                    Next
                End If
                If SecretaryChildNode.Name = "AppointmentDate" Then
                    oNewSecretary.OfficerAppointed = SecretaryChildNode.InnerText
                    fDicOffNames.Add(oNewSecretary, lstForeNames)
                End If
            Next
        Next

        ' Same extraction for members. LoadCH_Officers matches "Member" keys by type containment
        ' instead of by appointment date.
        For Each oMember In oMemList
            Dim oNewMember As New AR_Officer
            Dim lstForeNames As New List(Of String)
            oNewMember.OfficerType = oMember.Name
            For Each MemberChildNode As XmlNode In oMember.ChildNodes
                If MemberChildNode.Name = "Person" Then
                    For Each PersonChildNode As XmlNode In MemberChildNode.ChildNodes
                        If PersonChildNode.Name = "Forename" Then
                            lstForeNames.Add(PersonChildNode.InnerText)
                        End If
                        If PersonChildNode.Name = "Surname" Then
                            oNewMember.OfficerName = PersonChildNode.InnerText
                        End If
                        If PersonChildNode.Name = "DOB" Then
                            Dim dob As DateTime = DateTime.Parse(PersonChildNode.InnerText)
                            oNewMember.OfficerDOB = dob.ToShortDateString
                        End If
                    Next
                End If
                If MemberChildNode.Name = "AppointmentDate" Then
                    oNewMember.OfficerAppointed = MemberChildNode.InnerText
                    fDicOffNames.Add(oNewMember, lstForeNames)
                End If
            Next
        Next
        Return fDicOffNames

    End Function
    ''' <summary>
    ''' Builds the PSC-to-forenames dictionary from each PSC element. Notification and
    ''' linked-statement children each add one entry with the first forename on the key and every
    ''' forename in the list.
    ''' </summary>
    Private Function GetAllForenamesOfPSCs(ByVal xdoc As XmlDocument) As Dictionary(Of DownloadedPSCBasic, List(Of String))
        fDicPSCForenames = New Dictionary(Of DownloadedPSCBasic, List(Of String))
        Dim oPSCList As XmlNodeList = xdoc.GetElementsByTagName("PSC")

        For Each oPSC In oPSCList

            'Key variables that need to be extracted from the XML to create the in-memory object
            Dim oNewPSC As New DownloadedPSCBasic
            Dim lstForenames As New List(Of String)
            Dim pscFOrename As String = Nothing
            Dim pscSurname As String = Nothing
            Dim pscTitle As String = Nothing

            For Each PSCChildNode As XmlNode In oPSC.ChildNodes

                If PSCChildNode.Name = "PSCNotification" Then
                    ' Individual children give title, surname and forenames. Corporate children
                    ' give the corporate name as surname and one empty forename.
                    For Each PSCNotificationNode As XmlNode In PSCChildNode
                        If PSCNotificationNode.Name = "Individual" Then
                            Dim intCount As Integer = 0
                            For Each PersonChildNode As XmlNode In PSCNotificationNode
                                If PersonChildNode.Name = "Forename" Then
                                    ' Only the first Forename goes on the key, so "Mary" then
                                    ' "Jane" gives Forename "Mary" with both names in the list.
                                    If intCount = 0 Then
                                        pscFOrename = PersonChildNode.InnerText
                                    End If
                                    lstForenames.Add(PersonChildNode.InnerText)
                                    intCount += 1
                                End If
                                If PersonChildNode.Name = "Surname" Then
                                    pscSurname = PersonChildNode.InnerText
                                End If
                                If PersonChildNode.Name = "Title" Then
                                    pscTitle = PersonChildNode.InnerText
                                End If
                            Next
                            ' The type recorded is the parent element name, "PSCNotification", not
                            ' "Individual".
                            oNewPSC.Type = PSCChildNode.Name
                            oNewPSC.Status = "PSC_DETAILS_CONFIRMED"
                            oNewPSC.Title = pscTitle
                            oNewPSC.Forename = pscFOrename
                            oNewPSC.Surname = pscSurname
                        End If
                        If PSCNotificationNode.Name = "Corporate" Then
                            pscFOrename = ""
                            pscTitle = ""
                            ' An empty entry is added so a corporate PSC still has a one-item
                            ' forename list.
                            lstForenames.Add(pscFOrename)
                            For Each CorporateChildNode As XmlNode In PSCNotificationNode
                                If CorporateChildNode.Name = "CorporateName" Then
                                    pscSurname = CorporateChildNode.InnerText
                                End If
                            Next
                            oNewPSC.Type = PSCChildNode.Name
                            oNewPSC.Status = "PSC_DETAILS_CONFIRMED"
                            oNewPSC.Title = pscTitle
                            oNewPSC.Forename = pscFOrename
                            oNewPSC.Surname = pscSurname
                        End If
                    Next
                    ' Added once after all the notification's children have been read.
                    fDicPSCForenames.Add(oNewPSC, lstForenames)
                ElseIf PSCChildNode.Name = "PSCLinkedStatementNotification" Then
                    For Each PSCNotificationNode As XmlNode In PSCChildNode.ChildNodes
                        ' A block-local declared without an initializer keeps its value across
                        ' loop iterations in VB. A Statement child read before the Individual
                        ' child therefore supplies this status.
                        Dim status As String
                        If PSCNotificationNode.Name = "Statement" Then
                            status = PSCNotificationNode.InnerText
                        End If
                        If PSCNotificationNode.Name = "Individual" Then
                            Dim intCount As Integer = 0
                            For Each PersonChildNode As XmlNode In PSCNotificationNode.ChildNodes
                                If PersonChildNode.Name = "Forename" Then
                                    If intCount = 0 Then
                                        pscFOrename = PersonChildNode.InnerText
                                    End If
                                    lstForenames.Add(PersonChildNode.InnerText)
                                    intCount += 1
                                End If
                                If PersonChildNode.Name = "Surname" Then
                                    pscSurname = PersonChildNode.InnerText
                                End If
                                If PersonChildNode.Name = "Title" Then
                                    pscTitle = PersonChildNode.InnerText
                                End If
                            Next
                            ' Here the type is the child element name, "Individual", unlike the
                            ' notification branch. Only Individual children are handled in linked
                            ' statements.
                            oNewPSC.Type = PSCNotificationNode.Name
                            oNewPSC.Status = status
                            oNewPSC.Title = pscTitle
                            oNewPSC.Forename = pscFOrename
                            oNewPSC.Surname = pscSurname
                        End If
                    Next
                    fDicPSCForenames.Add(oNewPSC, lstForenames)
                ElseIf PSCChildNode.Name = "PSCStatementNotification" Then
                    ' Fills a level-statement record with the element text as status. This branch
                    ' adds no dictionary entry, so level statements never appear among the keys.
                    oNewPSC.Type = "PSCLevelStatement"
                    oNewPSC.Status = PSCChildNode.InnerText
                    oNewPSC.Title = String.Empty
                    oNewPSC.Forename = String.Empty
                    oNewPSC.Surname = String.Empty
                End If
            Next
        Next
        Return fDicPSCForenames

    End Function

    ''' <summary>
    ''' Sorts the details by kind and attaches linked statements to notifications with the same
    ''' individual name or corporate name. Unmatched linked statements become separate entries,
    ''' forename lists are copied in from the raw-XML dictionary, and level statements are appended
    ''' and counted last.
    ''' </summary>
    Public Function GetPSCDownloadsWithLinkedStatements(ByVal PSCDetails As PSCDetail1()) As List(Of DownloadedPSC)
        'If two items have the same identification they refer to the same individual as per the link data.
        '
        'The notifications, linked statements and level statements are first sorted into separate dictionaries.
        'The linked statements are then joined to their notifications to create the DownloadedPSCs with appropriate links,
        'and the remaining items are added to form the final list.

        Dim lstDwonloddedPSCs As New List(Of DownloadedPSC)
        Dim DebugLinkedStatements As New Dictionary(Of PSCLinkedStatement, PSCDetail1)
        Dim DebugPSC As New Dictionary(Of PSCNotificationDetail, PSCDetail1)
        Dim DebugLevelStatements As New Dictionary(Of PSCLevelStatementType, PSCDetail1)
        m_NumberOfPSCLevelStatement = 0
        If Not PSCDetails Is Nothing Then
            Dim oDownloadPSC As New DownloadedPSC
            For Each PSCDetail As PSCDetail1 In PSCDetails
                ' Kinds are told apart by the text choice.ToString returns. Anything that is
                ' neither a linked statement nor a notification is cast as a level statement.
                If PSCDetail.choice.ToString = "PSCLinkedStatement" Then
                    Dim lkdState As PSCLinkedStatement = CType(PSCDetail.choice, PSCLinkedStatement)
                    DebugLinkedStatements.Add(lkdState, PSCDetail)
                ElseIf PSCDetail.choice.ToString = "PSCNotification" Then
                    Dim pscRet As Object
                    pscRet = PSCDetail.choice
                    DebugPSC.Add(DirectCast(pscRet, PSCNotificationDetail), PSCDetail)
                Else
                    Dim pscLvlStat As PSCLevelStatementType = CType(PSCDetail.choice, PSCLevelStatementType)
                    DebugLevelStatements.Add(pscLvlStat, PSCDetail)
                End If
            Next

            ' Each notification yields exactly one DownloadedPSC, whether or not any linked
            ' statements match it.
            For Each PSC As PSCNotificationDetail In DebugPSC.Keys
                'Standard detection process - applied to the identification type data, then the NatureOfControlsType
                'is added to the result set.
                Dim checkText As String
                Dim skipAdd As Boolean = False
                Dim oNewPSC As New DownloadedPSC
                Dim pscPassObject As Object
                Dim bIsCorporate As Boolean
                Dim Title As String
                Dim Forename As String
                Dim Surname As String
                Dim sCorporateName As String
                Dim pscStatus As String
                ' Null title, forename or surname become "" so they compare equal to the empty
                ' values used for linked statements.
                If PSC.choice1.ToString = "PSCIndividualReturn" Then
                    Dim pScRet As PSCIndividualReturnType = PSC.choice1
                    checkText = "Individual"
                    Title = IIf(pScRet.Title Is Nothing, "", pScRet.Title)
                    Forename = IIf(pScRet.Forename Is Nothing, "", pScRet.Forename)
                    Surname = IIf(pScRet.Surname Is Nothing, "", pScRet.Surname)
                    bIsCorporate = False
                    pscPassObject = pScRet
                ElseIf PSC.choice1.ToString = "PSCCorporateEntity" Then
                    checkText = "Corporate"
                    Dim pScRet As PSCCorporateEntityType = PSC.choice1
                    sCorporateName = pScRet.CorporateName
                    bIsCorporate = True
                    pscPassObject = pScRet
                End If

                ' The notification's ToString value is kept as Type so its links can be traced
                ' back to it.
                Dim pscID As String = PSC.ToString

                'Find the statements that fit into this given PSC based on the name values
                Dim ListOfLinks As New List(Of PSCLinkedStatement)
                ' A linked statement belongs to an individual notification when title, forename
                ' and surname all match exactly (case-sensitive), and to a corporate one when the
                ' corporate name matches.
                For Each PLS As PSCLinkedStatement In DebugLinkedStatements.Keys
                    Dim checkIndType As String
                    If PLS.choice.ToString = "PSCIdentificationType" Then
                        checkIndType = "Individual"
                        If checkText = checkIndType Then
                            Dim newPSCICheck As PSCIdentificationType = PLS.choice
                            Dim sTitleCheck As String = IIf(newPSCICheck.Title Is Nothing, "", newPSCICheck.Title)
                            Dim sForenameCheck As String = IIf(newPSCICheck.Forename Is Nothing, "", newPSCICheck.Forename)
                            Dim sSurnameCheck As String = IIf(newPSCICheck.Surname Is Nothing, "", newPSCICheck.Surname)
                            If sTitleCheck = Title And sForenameCheck = Forename And sSurnameCheck = Surname Then
                                skipAdd = True
                                ' When several statements match, the last one's Statement becomes
                                ' the PSC's status.
                                pscStatus = PLS.Statement
                                ListOfLinks.Add(PLS)
                            End If
                        End If
                    End If
                    If PLS.choice.ToString = "PSCCorporateEntityType" Then
                        checkIndType = "Corporate"
                        If checkText = checkIndType Then
                            If DirectCast(PLS.choice, PSCCorporateEntityType).CorporateName = sCorporateName Then
                                skipAdd = True
                                ListOfLinks.Add(PLS)
                                pscStatus = PLS.Statement
                            End If
                        End If
                    End If
                Next

                ' A fresh object is made for each notification so the entries never share state.
                oNewPSC = New DownloadedPSC
                If bIsCorporate = True Then
                    oNewPSC.Forename = String.Empty
                    oNewPSC.Title = String.Empty
                    oNewPSC.Surname = sCorporateName
                Else
                    oNewPSC.Forename = Forename
                    oNewPSC.Title = Title
                    oNewPSC.Surname = Surname
                End If

                oNewPSC.ThePSC = pscPassObject
                'Get access to the attributes of type NatureOfControlType

                If PSC.choice2.ToString = "NatureOfControlDetail" OrElse PSC.choice2.ToString = "LLPNatureOfControlDetail" Then
                    If PSC.choice2.ToString = "NatureOfControlDetail" Then
                        'Get PSC
                        Dim pscNOC As NatureOfControlDetail = DirectCast(PSC.choice2, NatureOfControlDetail)
                        For Each NatureOfControl2 As NatureOfControlsType In pscNOC.NatureOfControl
                            Dim NOC As String = NatureOfControl2.ToString
                            ' Grouped by the first 12 characters of the enum name. Ownership of
                            ' shares and right to share both go under key 1, voting rights under
                            ' 2, right to appoint under 3 and significant influence under 4. Other
                            ' names are dropped.
                            Select Case (Left(NOC, 12))
                                Case "OWNERSHIPOFS"
                                    oNewPSC.NatureOfControlDictionary.Add(1, NOC)
                                Case "RIGHTTOSHARE"
                                    oNewPSC.NatureOfControlDictionary.Add(1, NOC)
                                Case "VOTINRIGHTS_"
                                    oNewPSC.NatureOfControlDictionary.Add(2, NOC)
                                Case "RIGHTTOAPPOI"
                                    oNewPSC.NatureOfControlDictionary.Add(3, NOC)
                                Case "SIGINFLUENCE"
                                    oNewPSC.NatureOfControlDictionary.Add(4, NOC)
                            End Select
                        Next
                    End If

                    If PSC.choice2.ToString = "LLPNatureOfControlDetail" Then
                        'Get LLPPSC
                        Dim pscLLPNOC As LLPNatureOfControlDetail = DirectCast(PSC.choice2, LLPNatureOfControlDetail)
                        For Each NatureOfControl2 As LLPNatureOfControlsType In pscLLPNOC.NatureOfControl
                            Dim NOC As String = NatureOfControl2.ToString
                            ' Same grouping for the LLP variant of nature of control.
                            Select Case (Left(NOC, 12))
                                Case "OWNERSHIPOFS"
                                    oNewPSC.NatureOfControlDictionary.Add(1, NOC)
                                Case "RIGHTTOSHARE"
                                    oNewPSC.NatureOfControlDictionary.Add(1, NOC)
                                Case "VOTINRIGHTS_"
                                    oNewPSC.NatureOfControlDictionary.Add(2, NOC)
                                Case "RIGHTTOAPPOI"
                                    oNewPSC.NatureOfControlDictionary.Add(3, NOC)
                                Case "SIGINFLUENCE"
                                    oNewPSC.NatureOfControlDictionary.Add(4, NOC)
                            End Select
                        Next
                    End If
                End If

                oNewPSC.Type = pscID  'Index value that can be used to bring in links from the primary PSC object
                ' Defaults to confirmed details, and a matched linked statement overrides this
                ' below.
                oNewPSC.Status = "PSC_DETAILS_CONFIRMED"
                oNewPSC.PSCDetails = DebugPSC.Item(PSC)
                oNewPSC.IsCorporate = bIsCorporate

                If skipAdd = True Then
                    oNewPSC.Status = pscStatus
                    If ListOfLinks.Count > 0 Then
                        oNewPSC.Links = ListOfLinks
                    End If
                    ' Matched statements are removed so the leftover pass does not add them again
                    ' as separate PSCs.
                    For Each lnk As PSCLinkedStatement In ListOfLinks
                        DebugLinkedStatements.Remove(lnk)
                    Next
                End If

                lstDwonloddedPSCs.Add(oNewPSC)
            Next
        End If
        ' Whatever linked statements remain matched no notification and are listed as their own
        ' PSCs, with the statement text as status.
        If DebugLinkedStatements.Keys.Count > 0 Then
            Dim oNewPSC As New DownloadedPSC
            For Each key As PSCLinkedStatement In DebugLinkedStatements.Keys
                Dim Title As String
                Dim Forename As String
                Dim Surname As String
                If key.choice.ToString = "PSCIdentificationType" Then
                    Dim newPSCICheck As PSCIdentificationType = key.choice
                    Title = IIf(newPSCICheck.Title Is Nothing, "", newPSCICheck.Title)
                    Forename = IIf(newPSCICheck.Forename Is Nothing, "", newPSCICheck.Forename)
                    Surname = IIf(newPSCICheck.Surname Is Nothing, "", newPSCICheck.Surname)

                    oNewPSC = New DownloadedPSC
                    oNewPSC.Title = Title
                    oNewPSC.Forename = Forename
                    oNewPSC.Surname = Surname
                    ' The linked statement's ToString value is used as Type, just as notifications
                    ' use theirs.
                    oNewPSC.Type = key.ToString
                    oNewPSC.Status = key.Statement.ToString
                    oNewPSC.PSCDetails = DebugLinkedStatements.Item(key)
                    oNewPSC.IsCorporate = False
                    oNewPSC.ThePSC = newPSCICheck
                    lstDwonloddedPSCs.Add(oNewPSC)
                End If
                If key.choice.ToString = "PSCCorporateEntityType" Then
                    Dim newPSCCheck As PSCCorporateEntityType = key.choice
                    oNewPSC = New DownloadedPSC
                    oNewPSC.Title = String.Empty
                    oNewPSC.Forename = String.Empty
                    oNewPSC.Surname = newPSCCheck.CorporateName
                    oNewPSC.Type = key.ToString
                    oNewPSC.Status = key.Statement.ToString
                    oNewPSC.PSCDetails = DebugLinkedStatements.Item(key)
                    oNewPSC.IsCorporate = True
                    oNewPSC.ThePSC = newPSCCheck
                    lstDwonloddedPSCs.Add(oNewPSC)
                End If

            Next

        End If

        ' Copies the complete forename list onto every downloaded PSC whose surname and first
        ' forename match a raw-XML key. ToList gives each PSC its own copy.
        If DictionaryOfPSCWithForenames IsNot Nothing Then
            For Each DL As DownloadedPSCBasic In DictionaryOfPSCWithForenames.Keys
                For Each DLD As DownloadedPSC In lstDwonloddedPSCs
                    If DL.Surname = DLD.Surname Then
                        If DL.Forename = DLD.Forename Then
                            DLD.Forenames = DL.Forenames.ToList
                        End If
                    End If
                Next
            Next
        End If

        ' Level statements have no person attached. Each one is appended with an empty name, its
        ' own text as status and the fixed type "PSCLevelStatement", and each adds one to
        ' NumberOfPSClevelStatements.
        For Each PSCLVLstate As PSCLevelStatementType In DebugLevelStatements.Keys
            Dim oNewPSC As New DownloadedPSC
            oNewPSC.Title = String.Empty
            oNewPSC.Forename = String.Empty
            oNewPSC.Surname = String.Empty
            oNewPSC.Status = PSCLVLstate.ToString
            oNewPSC.Type = "PSCLevelStatement"
            lstDwonloddedPSCs.Add(oNewPSC)
            m_NumberOfPSCLevelStatement += 1
        Next

        Return lstDwonloddedPSCs

    End Function

    Public Sub AddDifference(ByVal oDldDiff As DownloadDifference)
        ' Requires the list created by the full constructor.
        m_lstDifferences.Add(oDldDiff)
    End Sub

    '  Extract a list of the forenames from the XML file at the point of read in
    Private Sub GetAllForenamesOfOfficers(ByVal xdoc As XmlDocument, ByRef Officers As Object())
        ' Writes full forenames into the parsed officer array, one element list at a time. The
        ' search label tells ScrapeNodeListForForenames which kind of officer may match.
        Dim oDirList As XmlNodeList = xdoc.GetElementsByTagName("Director")
        Dim oSecList As XmlNodeList = xdoc.GetElementsByTagName("Secretary")
        Dim oMemList As XmlNodeList = xdoc.GetElementsByTagName("Member")
        If oDirList IsNot Nothing AndAlso oDirList.Count > 0 Then
            ScrapeNodeListForForenames(oDirList, "Person", Officers, "director")
        End If
        If oSecList IsNot Nothing AndAlso oSecList.Count > 0 Then
            ScrapeNodeListForForenames(oSecList, "Person", Officers, "secretary")
        End If
        If oMemList IsNot Nothing AndAlso oMemList.Count > 0 Then
            ScrapeNodeListForForenames(oMemList, "Person", Officers, "member")
        End If
    End Sub

    Private Sub GetAllForenamesOfPSCs(ByVal xdoc As XmlDocument, ByRef PSCs As PSCDetail1())
        ' Only Individual blocks in notification and linked-statement elements are scraped;
        ' corporate PSCs have no forenames to add.
        Dim oPSCList As XmlNodeList = xdoc.GetElementsByTagName("PSCNotification")
        Dim oPSCList2 As XmlNodeList = xdoc.GetElementsByTagName("PSCLinkedStatementNotification")

        If oPSCList IsNot Nothing AndAlso oPSCList.Count > 0 Then
            ScrapeNodeListForForenames(oPSCList, "Individual", PSCs, "notification")
        End If
        If oPSCList2 IsNot Nothing AndAlso oPSCList2.Count > 0 Then
            ScrapeNodeListForForenames(oPSCList2, "Individual", PSCs, "linked")
        End If
    End Sub

    ''' <summary>
    ''' For each element, collects its distinct forenames, surname, DOB and appointment date. It
    ''' then finds the matching object in TheList and overwrites that object's single forename with
    ''' all of them in proper case. The first element's type decides which finder runs.
    ''' </summary>
    Private Sub ScrapeNodeListForForenames(ByVal Nodelist As XmlNodeList, ByVal StartTag As String, ByRef TheList As Object(), ByVal SearchIn As String)
        Dim lstForenames As New List(Of String)
        Dim sSurname As String
        Dim sDOB As Date
        Dim dateAppointed As Date = DateTime.MinValue
        For Each oNode In Nodelist
            Dim sNodeType As String = oNode.Name 'Director or secretary.
            ' The shared list and values are reset for each element. Without this, names from the
            ' previous officer would carry over.
            lstForenames.Clear()
            sSurname = String.Empty
            sDOB = DateTime.MinValue
            dateAppointed = DateTime.MinValue
            For Each _ChildNode As XmlNode In oNode.ChildNodes
                If _ChildNode.Name = StartTag Then
                    For Each PersonChildNode As XmlNode In _ChildNode.ChildNodes
                        If PersonChildNode.Name = "Forename" Then
                            ' A repeated forename is kept once, so "Mary", "Mary", "Jane" becomes
                            ' "Mary Jane".
                            If lstForenames.Contains(PersonChildNode.InnerText) = False Then
                                lstForenames.Add(PersonChildNode.InnerText)
                            End If
                        End If
                        If PersonChildNode.Name = "Surname" Then
                            sSurname = PersonChildNode.InnerText
                        End If
                        If PersonChildNode.Name = "DOB" Then
                            ' Stays DateTime.MinValue when no DOB is present. Director and member
                            ' matching then succeed only against that same date.
                            sDOB = DateTime.Parse(PersonChildNode.InnerText)
                        End If
                    Next
                End If
                If _ChildNode.Name = "AppointmentDate" Then
                    ' CType converts the text using the current culture, and unparseable text
                    ' throws to the caller's handler.
                    dateAppointed = CType(_ChildNode.InnerText, Date)
                End If
            Next

            ' An empty or missing array is left untouched. The type of its first element decides
            ' whether officer or PSC matching is used.
            If TheList IsNot Nothing AndAlso TheList.Count > 0 Then
                Select Case TheList(0).GetType
                    Case GetType(DirectorReturnTypeApp), GetType(SecretaryAppointmentTypeapp), GetType(MemberType)
                        Dim thing = FindInOfficerArray(TheList, lstForenames, sSurname, sDOB, SearchIn)
                        If thing IsNot Nothing Then
                            Dim sForename As String = String.Empty
                            ' Example: "MARY" and "JANE" join to "MARY JANE" and become "Mary
                            ' Jane" after proper-casing.
                            sForename = StrConv(String.Join(" ", lstForenames).Trim, VbStrConv.ProperCase)
                            ' Late-bound access to the matched object's Item sets the forename
                            ' without casting to a specific officer type.
                            TheList(Array.IndexOf(TheList, thing)).item.Forename = sForename
                        End If
                    Case GetType(PSCNotificationDetail), GetType(PSCDetail1), GetType(PSCLinkedStatement)
                        Dim thing = FindPSCInArray(TheList, lstForenames, sSurname, SearchIn)
                        If thing IsNot Nothing Then
                            Dim sForename As String = String.Empty
                            sForename = StrConv(String.Join(" ", lstForenames).Trim, VbStrConv.ProperCase)
                            ' The PSC wrapper's inner choice type decides which nested object
                            ' receives the forename.
                            Dim typeInList = TheList(Array.IndexOf(TheList, thing)).choice.GetType


                            If typeInList Is GetType(PSCNotificationDetail) Then
                                TheList(Array.IndexOf(TheList, thing)).choice.choice1.Forename = sForename
                            ElseIf typeInList Is GetType(PSCLinkedStatement) Then
                                TheList(Array.IndexOf(TheList, thing)).choice.choice.forename = sForename
                            End If
                        End If
                End Select

            End If
        Next
    End Sub
    'Find the surname amongst the PSCs (linked or notifcation)
    'Check the single forename is contained within the list of forenames and then
    'see if both the surname and forename of the PSC object match.
    'Then check which Nodes we are searching in.
    Private Function FindPSCInArray(ByVal TheList As PSCDetail1(), ByVal forename As List(Of String), ByVal surname As String, ByVal SearchIn As String) As PSCDetail1
        ' Returns the first PSC whose surname matches after trimming, ignoring case. Its trimmed
        ' single forename must appear in the list exactly, with case significant. Returns Nothing
        ' when none matches.
        Dim ret As PSCDetail1 = Nothing
        For Each PSC As PSCDetail1 In TheList
            ' Example: scraped forenames "MARY" and "JANE" match a PSC whose forename is "MARY"
            ' but not one whose forename is "Mary", since List.Contains compares case-sensitively.
            If TypeOf PSC.choice Is PSCNotificationDetail AndAlso TypeOf DirectCast(PSC.choice, PSCNotificationDetail).choice1 Is PSCIndividualReturnType AndAlso _
                    DirectCast(DirectCast(PSC.choice, PSCNotificationDetail).choice1, PSCIndividualReturnType).Surname.Trim.ToLower = surname.Trim.ToLower AndAlso _
                    forename.Contains(DirectCast(DirectCast(PSC.choice, PSCNotificationDetail).choice1, PSCIndividualReturnType).Forename.Trim) AndAlso _
                    SearchIn = "notification" Then
                ret = PSC
                Exit For
            End If
            If TypeOf PSC.choice Is PSCLinkedStatement AndAlso TypeOf DirectCast(PSC.choice, PSCLinkedStatement).choice Is PSCIdentificationType AndAlso _
                    DirectCast(DirectCast(PSC.choice, PSCLinkedStatement).choice, PSCIdentificationType).Surname.Trim.ToLower = surname.Trim.ToLower AndAlso _
                    forename.Contains(DirectCast(DirectCast(PSC.choice, PSCLinkedStatement).choice, PSCIdentificationType).Forename.Trim) AndAlso _
                    SearchIn = "linked" Then
                ret = PSC
                Exit For
            End If
        Next
        Return ret
    End Function
    Private Function FindInOfficerArray(ByVal TheList As Object(), ByVal forename As List(Of String), ByVal surname As String, ByVal DOB As Date, ByVal SearchIn As String) As Object
        ' Returns the first officer matching the surname (trimmed, case-insensitive) and a
        ' forename contained in the list, with the element kind given by SearchIn. Returns Nothing
        ' when none matches.
        Dim ret As Object = Nothing
        For Each oOff In TheList
            ' Directors must also have a date of birth equal by short-date text, so two directors
            ' with the same surname are told apart by date of birth.
            If TypeOf oOff Is DirectorReturnTypeApp AndAlso TypeOf DirectCast(oOff, DirectorReturnTypeApp).Item Is DirectorPersonType AndAlso _
                    DirectCast(DirectCast(oOff, DirectorReturnTypeApp).Item, DirectorPersonType).Surname.Trim.ToLower = surname.Trim.ToLower Then
                If DirectCast(DirectCast(oOff, DirectorReturnTypeApp).Item, DirectorPersonType).DOB.ToShortDateString = DOB.ToShortDateString AndAlso _
                        forename.Contains(DirectCast(DirectCast(oOff, DirectorReturnTypeApp).Item, DirectorPersonType).Forename.Trim) AndAlso
                        SearchIn = "director" Then
                    ret = oOff
                    Exit For
                End If
            End If
            ' Secretaries are matched without a date of birth check.
            If TypeOf oOff Is SecretaryAppointmentTypeapp AndAlso TypeOf DirectCast(oOff, SecretaryAppointmentTypeapp).Item Is SecretaryAppointmentTypePerson AndAlso _
                    DirectCast(DirectCast(oOff, SecretaryAppointmentTypeapp).Item, SecretaryAppointmentTypePerson).Surname.Trim.ToLower = surname.Trim.ToLower AndAlso _
                    forename.Contains(DirectCast(DirectCast(oOff, SecretaryAppointmentTypeapp).Item, SecretaryAppointmentTypePerson).Forename.Trim) AndAlso
                        SearchIn = "secretary" Then
                ret = oOff
                Exit For
            End If
            ' Members need the same date of birth check as directors.
            If TypeOf oOff Is MemberType AndAlso TypeOf DirectCast(oOff, MemberType).Item Is MemberTypePerson AndAlso _
                    DirectCast(DirectCast(oOff, MemberType).Item, MemberTypePerson).Surname.Trim.ToLower = surname.Trim.ToLower Then
                If DirectCast(DirectCast(oOff, MemberType).Item, MemberTypePerson).DOB.ToShortDateString = DOB.ToShortDateString AndAlso _
                        forename.Contains(DirectCast(DirectCast(oOff, MemberType).Item, MemberTypePerson).Forename.Trim) AndAlso _
                        SearchIn = "member" Then
                    ret = oOff
                    Exit For
                End If
            End If
        Next
        Return ret
    End Function

    ''' <summary>
    ''' Returns True for six company types, compared after lower-casing and trimming the converted
    ''' CompanyType text, and False for every other type.
    ''' </summary>
    Public Function IsLanviriaType() As Boolean
        Dim sCompanyType As String = oAR_CH_CompanyDetails.CompanyType.ToLower.Trim

        Select Case sCompanyType
            Case "private company limited by shares"
                Return True
            Case "private company limited by guarantee (no share cap)"
                Return True
            Case "llp"
                Return True
            Case "private company limited by guarantee (exempt)"
                Return True
            Case "private unlimited company with share capital"
                Return True
            Case "private unlimited company without share capital"
                Return True
            Case Else
                Return False
        End Select
    End Function

End Class
