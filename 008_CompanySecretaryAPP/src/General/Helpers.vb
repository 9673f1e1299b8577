#Region "Namespaces"
Imports System.ComponentModel.DataAnnotations
Imports System.Text.RegularExpressions
Imports CompanySecretary_APP.CHGovClasses
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports CompanySecretary_APP.CHFilerClasses
Imports System.Reflection
Imports System.Collections.ObjectModel
Imports Janus.Windows.GridEX
#End Region
Namespace General
Public Class Helpers
    Public Shared Function get_CountryText(ByVal CountryCodeIn As String) As String
        Dim oCountrylookup As New ClientManager_BLL.CountryLookups
        Return oCountrylookup.bo_GetCountryDesc(CountryCodeIn)
    End Function
    Public Shared Function get_CountryCode(ByVal CountryCodeIn As String) As String
        Dim oCountrylookup As New ClientManager_BLL.CountryLookups
        Return oCountrylookup.bo_GetCountryCode(CountryCodeIn)
    End Function


    ''' <summary>
    ''' Trys to convert a string into an Integer Enumeration. Strops any leading "-" (which are just decorative to put back into the enumeration name
    ''' </summary>
    ''' <param name="StringIn">String to be converted into the Integer Enumeration</param>
    ''' <returns>Integer value of the enumeration</returns>
    ''' <remarks></remarks>
    Public Shared Function CountryToInt(ByVal StringIn As String) As Integer
        ' Nothing or empty maps to 0 instead of throwing.
        If String.IsNullOrEmpty(StringIn) Then Return 0

        'Cleanse the input string - removing any leading "-"
        StringIn = StringIn.Replace("-", "")

        ' Every "-" is removed, not only leading ones. Enum.Parse is case-sensitive and throws
        ' ArgumentException for a name that is not a UKAddressTypeCountry member; a numeric string
        ' parses to that number even if no member has it.
        Return CType([Enum].Parse(GetType(CHFilerClasses.UKAddressTypeCountry), StringIn), CHFilerClasses.UKAddressTypeCountry)
    End Function
    ''' <summary>
    ''' Returns a boolean value if the string provided fails the either the Minimum or Maximum length test
    ''' </summary>
    ''' <param name="StringIn">String being tested</param>
    ''' <param name="StringNameIn">Friendly Name of the string (to be added to the error messages)</param>
    ''' <param name="MinIn">Minimum Length of the string</param>
    ''' <param name="MaxIn">Maxiumum Length of the string</param>
    ''' <returns>Boolean - TRUE = Fails validation</returns>
    ''' <remarks></remarks>
    Public Shared Function MinMaxTest(ByRef ErrList As List(Of CompSec_Errors),
                                      ByVal StringIn As String,
                                      ByVal StringNameIn As String,
                                      ByVal MinIn As Integer,
                                      ByVal MaxIn As Integer) As String
        ' True means the value failed. Entries are appended to ErrList, which must not be Nothing.
        Dim bMinMaxFail As Boolean = False
        ' Nothing or empty always fails with the minimum message and returns at once, even when
        ' MinIn is 0, so no maximum check runs.
        If String.IsNullOrEmpty(StringIn) Then
            bMinMaxFail = True
            ErrList.Add(New CompSec_Errors With {
                .ErrMessage = MinIn.ToString + " chars minimum required for " + StringNameIn,
                .ErrNo = "1003",
                .ErrSource = "General.Helpers.MinMaxTest-Min"})
            Return bMinMaxFail
        End If

        ' Example with MinIn 5 and MaxIn 10: "ABC" adds one 1003 entry, and a 12-character value
        ' adds one 1002 entry. Both entries for one value are possible only when MinIn exceeds
        ' MaxIn.
        If StringIn.Length < MinIn Then
            bMinMaxFail = True
            ErrList.Add(New CompSec_Errors With {
                .ErrMessage = MinIn.ToString + " chars minimum required for " + StringNameIn,
                .ErrNo = "1003",
                .ErrSource = "General.Helpers.MinMaxTest-Min"})
        End If
        If StringIn.Length > MaxIn Then
            bMinMaxFail = True
            ErrList.Add(New CompSec_Errors With {
                .ErrMessage = MaxIn.ToString + " chars maximum allowed for " + StringNameIn,
                .ErrNo = "1002",
                .ErrSource = "General.Helpers.MinMaxTest-Max"})
        End If
        Return bMinMaxFail
    End Function
    ''' <summary>
    ''' Returns a boolean value if the string provided fails the Minimum length test
    ''' </summary>
    ''' <param name="StringIn">String being tested</param>
    ''' <param name="StringNameIn">Friendly Name of the string (to be added to the error messages)</param>
    ''' <param name="MinIn">Minimum Length of the string</param>
    ''' <returns>Boolean - TRUE = Fails validation</returns>
    ''' <remarks></remarks>
    Public Shared Function MinTest(ByRef ErrList As List(Of CompSec_Errors),
                                        ByVal StringIn As String,
                                        ByVal StringNameIn As String,
                                        ByVal MinIn As Integer) As Boolean
        Dim bMinMaxFail As Boolean = False
        ' As in MinMaxTest, an empty value fails even when MinIn is 0.
        If String.IsNullOrEmpty(StringIn) Then
            bMinMaxFail = True
            ErrList.Add(New CompSec_Errors With {
                .ErrMessage = MinIn.ToString + " chars minimum required for " + StringNameIn,
                .ErrNo = "1003",
                .ErrSource = "General.Helpers.MinTest"})
            Return bMinMaxFail
        End If

        If StringIn.Length < MinIn Then
            bMinMaxFail = True
            ErrList.Add(New CompSec_Errors With {
                .ErrMessage = MinIn.ToString + " chars minimum required for " + StringNameIn,
                .ErrNo = "1003",
                .ErrSource = "General.Helpers.MinTest"})
        End If
        Return bMinMaxFail
    End Function
    ''' <summary>
    ''' Returns a boolean value if the string provided fails the Maximum length test
    ''' </summary>
    ''' <param name="StringIn">String being tested</param>
    ''' <param name="StringNameIn">Friendly Name of the string (to be added to the error messages)</param>
    ''' <param name="MaxIn">Maximum Length of the string</param>
    ''' <returns>Boolean - TRUE = Fails validation</returns>
    ''' <remarks></remarks>
    Public Shared Function MaxTest(ByRef ErrList As List(Of CompSec_Errors),
                                       ByVal StringIn As String,
                                       ByVal StringNameIn As String,
                                       ByVal MaxIn As Integer) As Boolean
        Dim bMinMaxFail As Boolean = False
        ' Nothing is not checked first, so a Nothing StringIn throws NullReferenceException, while
        ' an empty string passes.
        If StringIn.Length > MaxIn Then
            bMinMaxFail = True
            ErrList.Add(New CompSec_Errors With {
                .ErrMessage = MaxIn.ToString + " chars maximum allowed for " + StringNameIn,
                .ErrNo = "1002",
                .ErrSource = "General.Helpers.MaxTest"})
        End If
        Return bMinMaxFail
    End Function
    ''' <summary>
    ''' Returns the string with any double sets of whitespace are removed
    ''' </summary>
    ''' <param name="StringIn">String to be checked</param>
    ''' <returns>String with whitespace removed</returns>
    ''' <remarks></remarks>
    Public Shared Function WhitespaceCollapse(ByVal StringIn As String) As String
        ' Example: "  A" + tab + tab + " B  " becomes "A B". A Nothing input throws
        ' ArgumentNullException.
        Return Regex.Replace(StringIn, "\s+", " ").Trim()
    End Function
    ''' <summary>
    ''' Tests if an entered string is made up of "whitespace" characters only ie "     " or "TAB               "
    ''' </summary>
    ''' <param name="ErrList"></param>
    ''' <param name="StringIn"></param>
    ''' <param name="StringNameIn"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function EmptyStringTest(ByRef ErrList As List(Of CompSec_Errors),
                                           ByVal StringIn As String,
                                           ByVal StringNameIn As String) As Boolean
        Dim bMinMaxFail As Boolean = False
        ' The first character must be non-whitespace, so " abc" fails as well as all-whitespace
        ' input. A value with a line break followed by more text also fails, because "." stops at
        ' the break and "$" is not reached.
        Dim Pattern As String = "^\S+.*$"
        Dim rx As New Regex(Pattern)

        If String.IsNullOrEmpty(StringIn) Then
            bMinMaxFail = True
            ErrList.Add(New CompSec_Errors With {
                .ErrMessage = StringNameIn + " cannot be an empty string",
                .ErrNo = "1005",
                .ErrSource = "General.Helpers.EmptyStringTest"})
            Return bMinMaxFail
        End If
        Dim match = rx.Match(StringIn)
        If match.Success Then
            bMinMaxFail = False
        Else
            bMinMaxFail = True
            ErrList.Add(New CompSec_Errors With {
                .ErrMessage = StringNameIn + " cannot be an empty string",
                .ErrNo = "1005",
                .ErrSource = "General.Helpers.EmptyStringTest"})
        End If
        Return bMinMaxFail
    End Function
    Public Shared Function Required(ByRef ErrList As List(Of CompSec_Errors),
                                           ByVal StringIn As String,
                                           ByVal StringNameIn As String) As Boolean
        Dim bMinMaxFail As Boolean = False

        ' Only Nothing or empty fails here; whitespace-only text passes.
        If Not String.IsNullOrEmpty(StringIn) Then
            bMinMaxFail = False
        Else
            bMinMaxFail = True
            ErrList.Add(New CompSec_Errors With {
                .ErrMessage = StringNameIn + " is required",
                .ErrNo = "1006",
                .ErrSource = "General.Helpers.EmptyStringTest"})
        End If
        Return bMinMaxFail
    End Function
    Public Shared Function CheckPDFContinue() As Boolean
        Dim lCheck As Integer = CheckValidPDFLocation()

        ' After each dialog the folder is checked again. The loop ends only when the folder exists
        ' or the user answers No, and only answering No returns False.
        While lCheck = FolderCheck.NotChecked
            lCheck = CheckValidPDFLocation()
        End While
        If lCheck = FolderCheck.CancelChosen Then
            Return False
        Else
            Return True
        End If
    End Function
    Public Shared Function CheckxmlContinue() As Boolean
        Dim lCheck As Integer = CheckValidxmlLocation()

        While lCheck = FolderCheck.NotChecked
            lCheck = CheckValidxmlLocation()
        End While
        If lCheck = FolderCheck.CancelChosen Then
            Return False
        Else
            Return True
        End If
    End Function
    Private Shared Function CheckValidPDFLocation() As Integer
        If System.IO.Directory.Exists(CustomerGlobal.PDF_Folder) = False Then
            If MsgBox("The System is unable to find the pdf location(" + CustomerGlobal.PDF_Folder + " " + vbNewLine + "Do you want to select a different location", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Disposing the default form instance means the next access creates a fresh
                ' dialog.
                FrmDialog.ShowDialog()
                FrmDialog.Dispose()
                Return FolderCheck.NotChecked
            Else
                Return FolderCheck.CancelChosen
            End If
        Else
            Return FolderCheck.Located
        End If
    End Function
    Private Shared Function CheckValidxmlLocation() As Integer
        If System.IO.Directory.Exists(CustomerGlobal.XML_Folder) = False Then
            If MsgBox("The System is unable to find the xml location(" + CustomerGlobal.XML_Folder + " " + vbNewLine + "Do you want to select a different location", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                FrmDialog.ShowDialog()
                FrmDialog.Dispose()
                Return FolderCheck.NotChecked
            Else
                Return FolderCheck.CancelChosen
            End If
        Else
            Return FolderCheck.Located
        End If
    End Function
    ''' <summary>
    ''' Tests whether a String is an Integer value (whole value)
    ''' </summary>
    ''' <param name="Expression">String to be tested</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function IsInteger(ByVal Expression As Object) As Boolean
        Dim intLessOne As Integer = Expression.ToString.Length - 1
        ' The digit count comes from the input length, so the whole string must be one optional
        ' "-" or digit followed by digits. "-12" passes and "12a" fails. Range is not checked.
        Dim entityName As New Regex("^(-|[0-9])[0-9]{" & intLessOne & "}")

        If entityName.Match(Expression).Success Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Tests whether a String is an Integer value (whole value) and adds to an Error List if it fails
    ''' </summary>
    ''' <param name="ErrListIn">Error List to add any error to, if validation fails</param>
    ''' <param name="FieldDescIn">Name (as appear on form) of the field being tested</param>
    ''' <param name="Expression">String to be tested</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function IsInteger(ByRef ErrListIn As List(Of CompSec_Errors), ByVal FieldDescIn As String, ByVal Expression As Object) As Boolean
        ' Same rule as the other overload; a failure adds error 1001.
        Dim bDefaultIssue As Boolean = False
        Dim intLessOne As Integer = Expression.ToString.Length - 1
        Dim entityName As New Regex("^(-|[0-9])[0-9]{" & intLessOne & "}")

        If entityName.Match(Expression).Success Then
            Return bDefaultIssue
        Else
            bDefaultIssue = True
            ErrListIn.Add(New CompSec_Errors With {
                            .ErrMessage = FieldDescIn + " must be a valid Integer (whole number)",
                            .ErrNo = "1001",
                            .ErrSource = "NameAddressString.Validate"})

            Return bDefaultIssue
        End If
    End Function

    Public Shared Function XML_Disk_Location(ByVal FileNameIn As String) As String
        ' XML_Folder is concatenated as is, so it must end with a path separator. Example: "AD02"
        ' at 14:25:35 becomes "AD02_yyMMdd_1425_35" plus XML_ext. Two calls in the same second
        ' give the same path, so the second write replaces the first.
        Return CustomerGlobal.XML_Folder + FileNameIn _
            + "_" + CDate(Now).ToString("yyMMdd_HHmm_ss") _
            + CustomerGlobal.XML_ext
    End Function
    Public Shared Function PDF_Disk_Location(ByVal FileNameIn As String) As String
        Return CustomerGlobal.PDF_Folder + FileNameIn _
            + "_" + CDate(Now).ToString("yyMMdd_HHmm_ss") + ".pdf"
    End Function
    Public Shared Function DOCX_Disk_Location(ByVal sPath As String, ByVal FileNameIn As String) As String
        ' SetFilePath joins sPath and FileNameIn, so no trailing separator is needed here.
        Return ClientManager_BLL.Utility.SetFilePath(sPath, FileNameIn) _
            + "_" + CDate(Now).ToString("yyMMdd_HHmm_ss") + ".docx"
    End Function
    Public Shared Function Doc_Disk_Location(ByVal FileNameIn As String) As String
        ' This builds a .docx path inside PDF_Folder, not beside XML files.
        Return CustomerGlobal.PDF_Folder + FileNameIn _
            + "_" + CDate(Now).ToString("yyMMdd_HHmm_ss") + ".docx"
    End Function
    ''' <summary>
    ''' Builds the path for the Temp directory to store xml
    ''' </summary>
    ''' <param name="FileNameIn"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function XML_TEMPDisk_Location(ByVal FileNameIn As String, ByVal bTimeStamp As Boolean) As String
        Dim sTime As String = ""
        sTime = CDate(Now).ToString("yyMMdd_HHmm_ss")
        If bTimeStamp Then

            Return System.IO.Path.GetTempPath + FileNameIn _
                + "_" + sTime + CustomerGlobal.XML_ext
        Else

            ' Without the timestamp the name is fixed ("AD02_" plus XML_ext), so each call reuses
            ' the same temp file.
            Return System.IO.Path.GetTempPath + FileNameIn _
                + "_" + CustomerGlobal.XML_ext
        End If
    End Function
    ''' <summary>
    ''' Adds a system error to the list passed in
    ''' </summary>
    ''' <param name="lsErrorsIn">List collection of Error Files to add the system error to</param>
    ''' <param name="Ex">Exception system error to be added to the list</param>
    ''' <remarks></remarks>
    Public Shared Sub LoadSysErrors(ByRef lsErrorsIn As List(Of CompSec_Errors), ByVal Ex As Exception)
        ' Ex must have been thrown, because an exception that never was has no stack trace and
        ' StackTrace.ToString would fail.
        lsErrorsIn.Add(New CompSec_Errors With {
        .ErrMessage = Ex.Message,
        .ErrFurtherDetails = Ex.ToString,
        .ErrSpare1 = Ex.StackTrace.ToString,
        .ErrNo = "SYS",
        .ErrSource = "System Error",
        .ErrType = CompSec_Errors.ErrorType.System_Error
        })
    End Sub
    ''' <summary>
    ''' Translate the Enumated Error Type into a friendly String format that can be displayed
    ''' </summary>
    ''' <param name="ErrorTypeIn">Enumerated Error Type</param>
    ''' <returns>Friendly Display name of the Enumerated Error Type</returns>
    ''' <remarks></remarks>
    Public Shared Function Display_ErrrorType(ByVal ErrorTypeIn As CompSec_Errors.ErrorType) As String
        Select Case ErrorTypeIn
            Case CompSec_Errors.ErrorType.CH_Business
                Return "Companies House Business Error"
            Case CompSec_Errors.ErrorType.CH_Fatal
                Return "Companies House Fatal Error"
            Case CompSec_Errors.ErrorType.CH_Recoverable
                Return "Companies House Recoverable Error"
            Case CompSec_Errors.ErrorType.CH_Warning
                Return "Companies House Warning Message"
            Case CompSec_Errors.ErrorType.CH_Undefined
                Return "Companies House Undefined Error"
            ' Fatal and CH_Fatal show the same text.
            Case CompSec_Errors.ErrorType.Fatal
                Return "Companies House Fatal Error"
            Case CompSec_Errors.ErrorType.System_Error
                Return "System Error"
            Case CompSec_Errors.ErrorType.Validation_Problem
                Return "Validation Error"
            Case CompSec_Errors.ErrorType.Warning
                Return "Warning"
            Case CompSec_Errors.ErrorType.Undefined
                Return "Undefined Error"
            ' Covers values outside the enum, since DisplayErrors casts the stored ErrType.
            Case Else
                Return "Error"
        End Select
    End Function
    ''' <summary>
    ''' Converts a List Collection of Error File into a displayable String 
    ''' </summary>
    ''' <param name="lsErrors">List collection of errors to be converted</param>
    ''' <param name="DelimiterIn">Delimerator string to be used between error fields. If ommitted "vbnewline" is used. </param>
    ''' <returns>PlainText string of all errors to be displayed</returns>
    ''' <remarks></remarks>
    Public Shared Function DisplayErrors(ByVal lsErrors As List(Of CompSec_Errors), Optional ByVal DelimiterIn As String = vbNewLine) As String
        ' An empty list gives an empty string.
        Dim sRc As String = ""
        For Each se As CompSec_Errors In lsErrors
            ' Duplicates are skipped by a substring test on the text built so far. A message
            ' contained anywhere in earlier output, not only an identical one, is therefore left
            ' out.
            If Not sRc.Contains(se.ErrMessage) Then
                ' Each error appears as its friendly message, then "type: number", then the
                ' message, then a blank line and the further details.
                sRc += se.FriendlyErrMessage _
                    + DelimiterIn + Display_ErrrorType(CType(se.ErrType, CompSec_Errors.ErrorType)) + ": " + se.ErrNo.ToString _
                    + DelimiterIn + se.ErrMessage _
                    + DelimiterIn + DelimiterIn + se.ErrFurtherDetails
            End If

        Next
        Return sRc
    End Function
    ''' <summary>
    ''' Builds the filename and Path that Companies House suggests, for the filing Response
    ''' </summary>
    ''' <param name="PathIn">Original Filing Path, to be used as the basis of amending the filing response</param>
    ''' <returns>File Path</returns>
    ''' <remarks></remarks>
    Public Shared Function BuildResponseFile(ByVal PathIn As String, ByVal PostFixIn As String) As String
        Dim sOringFileNoExt As String
        Dim sRespFileNoExt As String
        ' Example: "C:\out\AD02_141107_1525_35.xml" with PostFixIn "_resp" gives
        ' "C:\out\AD02_141107_1525_35_resp.xml". Every occurrence of the file stem in PathIn is
        ' replaced, including any inside a folder name.
        sOringFileNoExt = System.IO.Path.GetFileNameWithoutExtension(PathIn)

        ' build the response filename
        sRespFileNoExt = sOringFileNoExt + PostFixIn

        ' build the response path
        Return PathIn.Replace(sOringFileNoExt, sRespFileNoExt)
    End Function
    ''' <summary>
    ''' Uses the configured Submission Numbers Prefix and Current Number format to generate the next Submission Number
    ''' Increments the Submission Number then returns as a String
    ''' </summary>
    ''' <returns>Submission Number</returns>
    ''' <remarks></remarks>
    Public Shared Function GenerateSubmissionNumber() As String
        Dim oClass As New ClientManager_BLL.SubmissionNo_BLL
        Return oClass.bo_GetNextSubmissionNumber
    End Function
    ''' <summary>
    ''' The current date and time correctly formatted to be a transaction ID
    ''' </summary>
    ''' <returns>Transaction ID</returns>
    ''' <remarks></remarks>
    Public Shared Function GenerateTransactionId() As String
        ' A 14-digit value with one-second resolution; two IDs made in the same second are equal.
        Return Now.ToString("yyyyMMddHHmmss")
    End Function

    ''' <summary>
    ''' Takes the GovTalkLogFiles Class name and returns the Pathfile name. Companies House filing enevelops allow only one filing letter for each
    ''' </summary>
    ''' <param name="FormClassNameIn">Classname of the Form Class being filed</param>
    ''' <returns>Pathfile lname for the Form being filed</returns>
    ''' <remarks></remarks>
    Public Shared Function GetCommonFormName(ByVal FormClassNameIn As String) As String
        ' Only "SailAddress" has a form name; every other class name gives "Unknown".
        Select Case FormClassNameIn
            Case "SailAddress"
                Return "AD02"
            Case Else
                Return "Unknown"
        End Select
    End Function
    ''' <summary>
    ''' From the path passed in extract just the Form Name (for instance from 'C:\temp\AD02_1411071525_35.xml' the result is 'AD02')
    ''' </summary>
    ''' <param name="PathIn"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetFormNameFromPath(ByVal PathIn As String) As String
        ' The form name is the file name up to the first "_", so the names passed to the
        ' Disk_Location builders must not contain "_" for this to return them intact. A name with
        ' no "_" is returned whole, extension included.
        Return (System.IO.Path.GetFileName(PathIn)).Split("_"c)(0)
    End Function

    ''' <summary>
    ''' StreamWriter overwrites any existing file at xmlFilePathIn and writes UTF-8.
    ''' </summary>
    Public Shared Sub SerializeToFile(ByVal transformObject As Object, xmlFilePathIn As String)

        'Serialize the object...
        Dim willSerializer As XmlSerializer = New XmlSerializer(transformObject.GetType)
        ' Pass Path and FileMode to FileStream object.
        Using willStream As TextWriter = New StreamWriter(xmlFilePathIn)
            ' Serialize!
            willSerializer.Serialize(willStream, transformObject)
        End Using
    End Sub
    Public Shared Function SerializeInMemory(ByVal transformObject As Object) As XmlElement
        Dim serializedOutput As XmlElement = Nothing
        'Serialize the object...
        Using memoryStream As New MemoryStream
            Dim willSerializer As XmlSerializer = New XmlSerializer(transformObject.GetType)

            ' Serialize!
            willSerializer.Serialize(memoryStream, transformObject)

            ' Serialize leaves the stream positioned at its end, so Load would read nothing
            ' without rewinding first.
            memoryStream.Position = 0

            Dim aDocument = New XmlDocument
            aDocument.Load(memoryStream)
            ' The returned element stays attached to aDocument, so it remains usable after the
            ' stream is disposed.
            serializedOutput = aDocument.DocumentElement
        End Using
        Return serializedOutput
    End Function
    Public Shared Sub RemoveEmptyXMLElements(ByVal XMLFile As String)
        Dim doc As XDocument = XDocument.Load(XMLFile)
        If doc IsNot Nothing Then
            ' An element is removed when it is self-closing or when all text under it, including
            ' its descendants' text, is whitespace. A parent whose children are all empty goes
            ' too, and so does an element that carries only attributes.
            doc.Descendants.Where(Function(e) e.IsEmpty OrElse String.IsNullOrWhiteSpace(e.Value)).Remove()
            ' The file at XMLFile is overwritten with the stripped document.
            doc.Save(XMLFile)
        End If
    End Sub
    ''' <summary>
    ''' Deserialize an XMLNode to a Nominated Class Type (which will generally match the name of the XMLNode being read 'GovTalkMessage' for instance)
    ''' </summary>
    ''' <param name="xmlNode">XmlNode Object to be Deserialized</param>
    ''' <param name="tp">Class Type to be deserialized to</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function DeserializeNode(ByVal xmlNode As XmlNode, ByVal tp As Type) As Object


        Dim myObj As Object = Nothing
        Try
            Dim xmlStream As Stream
            ' The node's OuterXml is re-read as UTF-8 bytes, so namespace declarations appended to
            ' the node are part of what is deserialized.
            xmlStream = StringToStream(xmlNode.OuterXml)
            ' The root element of the fragment must match the root name and namespace that tp maps
            ' to, otherwise Deserialize throws InvalidOperationException.
            Dim s As New XmlSerializer(tp)
            myObj = s.Deserialize(xmlStream)
        Catch ex As Exception
            Throw ex
        End Try
        Return myObj

    End Function
    Public Shared Function StringToStream(ByVal str As String) As System.IO.Stream
        Dim rStream As System.IO.MemoryStream = Nothing
        Try
            ' A stream built over a byte array starts at position 0, and the Finally keeps it
            ' there for the reader.
            Dim byteArray() As Byte = System.Text.Encoding.UTF8.GetBytes(str)
            rStream = New System.IO.MemoryStream(byteArray)
        Catch ex As Exception
        Finally
            rStream.Position = 0
        End Try
        Return rStream
    End Function
    ''' <summary>
    ''' Reads in an Is Xml File and Deserializes to the corresponding object
    ''' </summary>
    ''' <param name="ErrListInOut">List Collection of Errors to add any Errors to</param>
    ''' <param name="PathIn">File Path to the XML file to be deserialized</param>
    ''' <param name="DataTypeIn">Class Type of the Object to be deserialized. (should match the xmlNode Name)</param>
    ''' <param name="LoadedType_InOut">The object that the XmlNode is deserialized to</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ReadIn_XmlFile(ByRef ErrListInOut As List(Of CompSec_Errors), ByVal PathIn As String, ByVal DataTypeIn As Type, ByRef LoadedType_InOut As Object) As Boolean
        ' Returns True on failure and False once LoadedType_InOut holds the node for DataTypeIn.
        ' The steps run in a fixed order: empty elements are stripped from the file on disk (the
        ' file stays rewritten even if reading fails later), the file is loaded,
        ' CH_Pre_ParseErrorCheck runs, and only then is the node for DataTypeIn looked up. An
        ' empty PathIn is reported as error 1008, and exceptions from loading the file are not
        ' caught here.
        Dim bErrorFlags As Boolean = False
        Dim MsgBdy As XmlDocument = New XmlDocument()
        ' With no resolver, external DTDs and entities that the file refers to are not fetched
        ' while it loads.
        MsgBdy.XmlResolver = Nothing
        Dim oNode As XmlNode

        ' bomb out if the path is empty
        If String.IsNullOrEmpty(PathIn) Then
            bErrorFlags = True
            ErrListInOut.Add(New CompSec_Errors With {
                            .ErrMessage = DataTypeIn.Name + " Cannot be read because the file path is missing",
                            .ErrNo = "1008",
                            .ErrSource = "General.Helpers.ReadIn_XmlFile"})
            Return bErrorFlags
        End If

        ' Strip any empyt elements from the XML
        RemoveEmptyXMLElements(PathIn)
        ' Load the PAth to GovTalkMessage class
        MsgBdy.Load(PathIn)
        ' check the self closing elements
        If CH_Pre_ParseErrorCheck(ErrListInOut, PathIn, LoadedType_InOut) Then
            ' inconsistencies
            MsgBox("Pre-parse Errors detected")
            ' This path is taken when the file holds a GovTalkMessage in the govtalkheader
            ' namespace. That message has already been deserialized into LoadedType_InOut, and the
            ' per-type lookup below is skipped.
            Return True
        End If


        ' Add namespacing - at this time none of the XML files have name spacing unlike CH response XMls
        Dim nsmgr As New XmlNamespaceManager(MsgBdy.NameTable)
        Dim sSearchCrit As String = "//myprefix:"
        Dim sXMLNSName As String = "xmlns"
        Dim sXMLNSNamespace As String = "http://www.govtalk.gov.uk/CM/envelope"
        Dim sXMLNSAttValue As String = ""

        ' Select the node that is to be deserialized to the DataType Specified
        Select Case DataTypeIn.Name
            Case "GovTalkMessage"
                sXMLNSAttValue = "http://www.govtalk.gov.uk/CM/envelope"
                sXMLNSNamespace = "http://www.govtalk.gov.uk/CM/envelope"

            Case "SubmissionStatus"
                sXMLNSAttValue = "http://xmlgw.companieshouse.gov.uk"
                sXMLNSNamespace = "http://www.govtalk.gov.uk/CM/envelope"

            Case "CompanyData"
                sXMLNSAttValue = "http://xmlgw.companieshouse.gov.uk"
                sXMLNSNamespace = "http://www.govtalk.gov.uk/CM/envelope"


            Case "CompanyDetails"
                sXMLNSAttValue = ""
                sXMLNSNamespace = "http://xmlgw.companieshouse.gov.uk/v1-0/schema"


            Case "FormSubmission"
                sXMLNSNamespace = "http://xmlgw.companieshouse.gov.uk/Header"
                sXMLNSAttValue = "http://xmlgw.companieshouse.gov.uk/Header"

            Case "GetSubmissionStatus"
                sXMLNSAttValue = "http://xmlgw.companieshouse.gov.uk"
                sXMLNSNamespace = "http://xmlgw.companieshouse.gov.uk"
            Case Else
                bErrorFlags = True
                ErrListInOut.Add(New CompSec_Errors With {
                    .ErrMessage = DataTypeIn.Name + " Unknown Form Type",
                    .ErrNo = "1009",
                    .ErrSource = "General.Helpers.ReadIn_XmlFile"})
                Return bErrorFlags
        End Select

        ' The prefix is bound to sXMLNSNamespace, so the XPath finds DataTypeIn.Name only in that
        ' namespace. An element with the same local name in another namespace is not matched.
        nsmgr.AddNamespace("myprefix", sXMLNSNamespace)

        ' check for the middle value (because some XML bastards can not format their syntax correctly)
        oNode = MsgBdy.SelectSingleNode(sSearchCrit + DataTypeIn.Name, nsmgr)

        ' bomb out if the middle node is nothing
        If oNode Is Nothing Then
            ' A missing node returns True and adds no entry to ErrListInOut.
            bErrorFlags = True
            Return bErrorFlags
        End If


        Try
            ' fix up the xmlns attribute
            Dim xmlNsAttr = oNode.OwnerDocument.CreateAttribute(sXMLNSName)
            xmlNsAttr.Value = sXMLNSAttValue
            oNode.Attributes.Append(xmlNsAttr)

            LoadedType_InOut = DeserializeNode(oNode, DataTypeIn)
        Catch ex As Exception
            bErrorFlags = True
            ErrListInOut.Add(New CompSec_Errors With {
                            .ErrMessage = ex.Message,
                            .ErrFurtherDetails = ex.ToString,
                            .ErrSpare1 = ex.StackTrace.ToString,
                            .ErrNo = "SYS",
                            .ErrSource = "System Error",
                            .ErrType = CompSec_Errors.ErrorType.System_Error
            })
            Throw ex
        End Try

        Return bErrorFlags

    End Function
    ''' <summary>
    ''' Companies House output XML uses self closing nodes <ELNAME/> which invalidates the DTD pattern/structure,
    ''' So CH_Pre_Parse Error Check parses the raw (in this case CH) XML. Looking for self closing nodes and removis those nodes before the standard
    ''' Deserialization is undertaken
    ''' </summary>
    ''' <param name="ErrList_InOut">List Collection of Errors to add any Errors to</param>
    ''' <param name="PathIn">File Path to the XML file to be deserialized</param>
    ''' <param name="GovTalkMessage_InOut">The object that the XmlNode is deserialized to</param>
    ''' <returns>Return TRUE if any errors are found</returns>
    ''' <remarks></remarks>
    Public Shared Function CH_Pre_ParseErrorCheck(ByRef ErrList_InOut As List(Of CompSec_Errors), ByVal PathIn As String, ByRef GovTalkMessage_InOut As Object) As Boolean

        ' Returns True only when a GovTalkMessage element in the govtalkheader namespace was found
        ' and deserialized into GovTalkMessage_InOut. It returns False for an empty path, when no
        ' such element exists, or when appending the attribute fails. Exceptions from loading or
        ' deserializing reach the caller.
        Dim MsgBdy As New XmlDocument()
        MsgBdy.XmlResolver = Nothing
        Dim oNode As XmlNode
        Dim oTypeIn As Type
        oTypeIn = GetType(CHGovClasses.GovTalkMessage)

        ' bomb out if the path is empty
        If String.IsNullOrEmpty(PathIn) Then
            Return False
        End If

        ' Load the PAth to GovTalkMessage class
        MsgBdy.Load(PathIn)

        ' Add namespacing that appears to be key to the guts of the GovTalkMessage
        Dim nsmgr As New XmlNamespaceManager(MsgBdy.NameTable)
        Dim sSearchCrit As String = "//myprefix:"
        Dim sXMLNSName As String = "xmlns"
        Dim sXMLNamespace As String = "http://www.govtalk.gov.uk/schemas/govtalk/govtalkheader"
        ' The search namespace and the xmlns value written onto the node differ on purpose: the
        ' element is found by its namespace in the file, and the deserialized fragment is given
        ' the value in sXMLNSAttValue.
        Dim sXMLNSAttValue As String = "http://www.govtalk.gov.uk/CM/envelope"

        nsmgr.AddNamespace("myprefix", sXMLNamespace)

        ' Get the Node that meets the GovTalkMessage namespacing
        oNode = MsgBdy.SelectSingleNode(sSearchCrit + oTypeIn.Name, nsmgr)

        'Select the Node...
        If oNode IsNot Nothing Then
            Try
                ' fix up the xmlns attribute
                Dim xmlNsAttr = oNode.OwnerDocument.CreateAttribute(sXMLNSName)
                xmlNsAttr.Value = sXMLNSAttValue
                oNode.Attributes.Append(xmlNsAttr)
            Catch ex As Exception
                ' just continue
                ' the xmlns attribute is automatically appended if required
                Return False
            End Try

        Else
            ' failed to find any of the sNodes return false
            Return False
        End If

        ' Only reached after the attribute was appended, so the fragment deserialized as
        ' GovTalkMessage always carries that declaration.
        GovTalkMessage_InOut = DeserializeNode(oNode, oTypeIn)

        Return True
    End Function


    ''' <summary>
    ''' Serialization of the CH Filemaker Class v2 ignores <foo/> elements (treating them as errors, as most XML puritans would view them to be). 
    ''' As CH uses <foo/> elements to write their output XML this causes problems in deserialising to the correct GovTalkMessage
    ''' Therefore the deserialization of the CH XML will cause Serializer errors that need to be picked up during in the error handler and translated
    ''' to friendly human readable errors. This function handles those deserialization errors
    ''' </summary>
    ''' <param name="GovTalkMessageIn">Class Object to be converted into an Error List Collection of Human readable errors</param>
    ''' <returns>List Collection of Errors</returns>
    ''' <remarks></remarks>
    Public Shared Function BuildErrorList(ByVal GovTalkMessageIn As GovTalkMessage) As List(Of CompSec_Errors)
        Dim lsErrors As New List(Of CompSec_Errors)
        Dim sAllClassErrorText As String = ""
        Dim sAllClassErrorFurtherDetail As String = ""

        ' GovTalkMessageIn.GovTalkDetails and its GovTalkErrors must not be Nothing here; neither
        ' is checked before the loop.
        For Each oErr As GovTalkMessageGovTalkDetailsError In GovTalkMessageIn.GovTalkDetails.GovTalkErrors
            ' read the error text number 
            For Each sText As String In oErr.Text
                ' This text is not cleared between errors, so the n-th entry's message carries the
                ' text of errors 1 to n.
                sAllClassErrorText += sText + vbNewLine
            Next

            ' convert the GovTalkMessageGovTalkDetailsErrorType as a string into an enum for cosistency between all the error lists generated
            Dim ErrorTypeIn As CompSec_Errors.ErrorType
            ' The registry's error type is mapped onto ErrorType so these entries display like
            ' every other error list. Types not listed become CH_Undefined.
            Select Case oErr.Type
                Case GovTalkMessageGovTalkDetailsErrorType.fatal
                    ErrorTypeIn = CompSec_Errors.ErrorType.CH_Fatal
                Case GovTalkMessageGovTalkDetailsErrorType.recoverable
                    ErrorTypeIn = CompSec_Errors.ErrorType.CH_Recoverable
                Case GovTalkMessageGovTalkDetailsErrorType.business
                    ErrorTypeIn = CompSec_Errors.ErrorType.CH_Business
                Case GovTalkMessageGovTalkDetailsErrorType.warning
                    ErrorTypeIn = CompSec_Errors.ErrorType.CH_Warning
                Case Else
                    ErrorTypeIn = CompSec_Errors.ErrorType.CH_Undefined
            End Select
            lsErrors.Add(New CompSec_Errors With {
                             .FriendlyErrMessage = "Companies House rejected your XML with an error",
                             .ErrMessage = (GovTalkMessageIn.Header.MessageDetails.Class + " " + sAllClassErrorText),
                             .ErrNo = (oErr.Number.ToString),
                             .ErrSource = "General.Helpers.ReportAnyCH_Errors",
                             .ErrType = ErrorTypeIn,
                             .ErrFurtherDetails = sAllClassErrorFurtherDetail})

        Next
        Return lsErrors
    End Function

    ''' <summary>
    ''' Once the InConsistency Pre-Parser has removed any <foo/> elements from CH Response XMLs and the XML has been successfully Deserialized
    ''' The ErrorList of inconsistencies is bolted on to.
    ''' </summary>
    ''' <param name="CH_Errors">>Newly enhanced and updated List Collection of CH Errors</param>
    ''' <param name="GovTalkMessageIn">Class Object with no borking <foo/> elements to be used as a source information model object</param>
    ''' <returns>TRUE if there are Inconsistency Errors in the source Class with no <foo/> elements</returns>
    ''' <remarks></remarks>
    Public Shared Function Get_CH_Inconsistencies_ErrorList(ByRef CH_Errors As List(Of CHGovClasses.GovTalkMessageGovTalkDetailsError), ByVal GovTalkMessageIn As GovTalkMessage) As Boolean

        ' bomb out if there are no InConsistency Errors in the Class
        If GovTalkMessageIn Is Nothing Then
            Return False
        End If

        ' test for errors
        Dim bErrorList As Boolean = False
        If GovTalkMessageIn Is Nothing Then
            Return False
        ElseIf GovTalkMessageIn.GovTalkDetails Is Nothing Then
            Return False
        ElseIf GovTalkMessageIn.GovTalkDetails.GovTalkErrors IsNot Nothing Then
            ' Check the error count
            If GovTalkMessageIn.GovTalkDetails.GovTalkErrors.Count > 0 Then
                ' True is returned only when at least one error exists to be appended to
                ' CH_Errors.
                bErrorList = True
            Else
                Return False
            End If
        Else
            Return False
        End If

        ' There are inconsistency errors to be reported
        Dim sText As String = ""
        ' Every appended error gets a single empty Location.
        Dim sLocation As String = ""
        ' Get a lit of any Inconsistency Errors hidden in the GovTalkMessage
        For Each GovTalkErrors As GovTalkMessageGovTalkDetailsError In GovTalkMessageIn.GovTalkDetails.GovTalkErrors
            For Each txt As String In GovTalkErrors.Text
                ' sText is not cleared between errors, so each appended error holds the text of
                ' all errors read so far.
                sText = sText + txt + vbNewLine
            Next
            ' add the new error to the existing error list
            CH_Errors.Add(New CHGovClasses.GovTalkMessageGovTalkDetailsError With {
                          .Location = {sLocation},
                          .Text = {sText},
                          .Number = GovTalkErrors.Number,
                          .RaisedBy = GovTalkErrors.RaisedBy,
                          .Type = GovTalkErrors.Type
                          })

        Next

        Return bErrorList

    End Function
    Public Shared Function DisplayNode(ByVal NodeIn As XmlNode) As String
        Return NodeIn.OuterXml
    End Function
    Public Shared Function DisplayNode(ByVal NodeIn() As XmlNode) As String
        ' Only the first node is shown; an empty array throws.
        Return NodeIn(0).OuterXml
    End Function
    Public Shared Function DisplayNode(ByVal NodeIn As String) As String
        Dim sRc As String = "Empty"
        Try
            ' The string is returned unchanged, so Nothing stays Nothing.
            sRc = NodeIn
        Catch ex As Exception
            Return "Empty"
        End Try
        Return sRc
    End Function
    Public Shared Function DisplayNode(ByVal NodeIn As System.DBNull) As String
        Return "Empty"
    End Function
    ''' <summary>
    ''' Detect Changes Between 2 Datatables
    ''' </summary>
    ''' <param name="Original_TableIn">Original Datatable to be compared</param>
    ''' <param name="Edited_TabliIn">Datatable that contains the edited fields</param>
    ''' <returns>List collection of changes</returns>
    ''' <remarks></remarks>
    Public Shared Function Detect_ColumnChanges(ByVal Original_TableIn As DataTable,
                                                ByVal Edited_TabliIn As DataTable) As List(Of ColumnChanges)
        Dim ocolumnsDeleted As New List(Of ColumnChanges)
        Dim OrigRow As DataRow
        Dim EditedRow As DataRow
        ' bomb out if there are no rows in either 
        If Original_TableIn.Rows.Count < 1 Or Edited_TabliIn.Rows.Count < 1 Then
            Return ocolumnsDeleted
        End If
        ' use the 1st row in the original table and try to find the matching edited row
        OrigRow = Original_TableIn.Rows.Item(0)
        ' Rows.Find needs a primary key on Edited_TabliIn and throws MissingPrimaryKeyException
        ' otherwise. It runs before the Try, so that exception reaches the caller. Only the first
        ' row of Original_TableIn is ever compared.
        EditedRow = Edited_TabliIn.Rows.Find(OrigRow.Item("ID"))
        Try
            If OrigRow IsNot Nothing And EditedRow IsNot Nothing Then
                For Each oColumn As DataColumn In Original_TableIn.Columns
                    ' Equals on the boxed cell values treats DBNull as equal to DBNull. The first
                    ' differing column triggers a full pass over all columns, and then the outer
                    ' loop exits.
                    If Not OrigRow(oColumn.ColumnName).Equals(EditedRow(oColumn.ColumnName)) Then
                        ' We have found at least 1 change
                        ' reloop the columns to construct the deleted columns
                        For Each orgColumn As DataColumn In Original_TableIn.Columns
                            ' DBNull cells are overwritten in both rows (False for Boolean
                            ' columns, "" for all others), so the caller's tables are changed by
                            ' this call.
                            If orgColumn.DataType Is System.Type.GetType("System.Boolean") Then
                                If IsDBNull(OrigRow(orgColumn.ColumnName)) Then
                                    OrigRow(orgColumn.ColumnName) = False
                                End If
                                If IsDBNull(EditedRow(orgColumn.ColumnName)) Then
                                    EditedRow(orgColumn.ColumnName) = False
                                End If

                            Else
                                If IsDBNull(OrigRow(orgColumn.ColumnName)) Then
                                    OrigRow(orgColumn.ColumnName) = ""
                                End If
                                If IsDBNull(EditedRow(orgColumn.ColumnName)) Then
                                    EditedRow(orgColumn.ColumnName) = ""
                                End If
                            End If

                            ' We only want to record actual updates to the value (reported)
                            If Not IsDBNull(OrigRow.Item(orgColumn.ColumnName)) _
                                AndAlso Not IsDBNull(EditedRow.Item(orgColumn.ColumnName)) Then
                                ' make sure that the value has changed
                                If EditedRow.Item(orgColumn.ColumnName.Trim) <> OrigRow.Item(orgColumn.ColumnName.Trim) Then
                                    ' make sure that the original was not blank (so the write before value is not written to some form of error file)
                                    If Not IsDBNull(OrigRow.Item(orgColumn.ColumnName)) Then
                                        ' Recorded values come after that normalisation, so a
                                        ' DBNull original against an edited "" is not reported as
                                        ' a change.
                                        ocolumnsDeleted.Add(New ColumnChanges With {
                                                            .ColumName = orgColumn.ColumnName.ToString,
                                                            .OrigValue = OrigRow(orgColumn.ColumnName),
                                                            .NewValue = EditedRow(orgColumn.ColumnName)
                                                            })
                                    End If
                                End If
                            End If

                        Next
                        '  don't loop the columns for the changes if 1 change is found. Just exit the loop
                        Exit For
                    Else
                        ' move onto the next column
                        Continue For
                    End If

                Next
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return ocolumnsDeleted
    End Function
    Public Shared Function Detect_ColumnChanges(ByVal Original_RowIn As DataRow,
                                                ByVal Edited_RowIn As DataRow) As List(Of ColumnChanges)
        Dim ocolumnsDeleted As New List(Of ColumnChanges)

        Dim sOrigColumn As String
        Dim sOrigvalue As String = String.Empty
        Dim sEditedValue As String = String.Empty
        Dim bIgnore As Boolean = False

        Try
            ' Every column of Original_RowIn's table must exist in Edited_RowIn. A missing one
            ' raises inside the Try, which shows a message box and returns the changes found so
            ' far.
            For Each oColumn As DataColumn In Original_RowIn.Table.Columns
                sOrigColumn = oColumn.ColumnName
                bIgnore = False
                If sOrigColumn = "Name_DataChanged" Then
                    sOrigColumn = sOrigColumn
                End If
                ' Boolean columns are compared as "True" or "False" text, with DBNull read as
                ' "False". So DBNull against False is not a change.
                If oColumn.DataType Is System.Type.GetType("System.Boolean") Then

                    If IsDBNull(Original_RowIn(sOrigColumn)) Then
                        sOrigvalue = "False"
                    Else
                        sOrigvalue = CStr(CBool(Original_RowIn(sOrigColumn)))
                    End If

                    If IsDBNull(Edited_RowIn(sOrigColumn)) Then
                        sEditedValue = "False"
                    Else
                        sEditedValue = CStr(CBool(Edited_RowIn(sOrigColumn)))
                    End If

                    If sOrigvalue = sEditedValue Then bIgnore = True

                Else

                    ' Underscores are removed before comparing and in the recorded values, so
                    ' "AB_C" against "ABC" is not a change.
                    sOrigvalue = ClientManager_BLL.GlobalFunctions.NzString(Original_RowIn(sOrigColumn), "").Replace("_", "")
                    sEditedValue = ClientManager_BLL.GlobalFunctions.NzString(Edited_RowIn(sOrigColumn), "").Replace("_", "")

                    If sOrigColumn.ToLower.EndsWith("country") Then
                        ' For columns whose name ends in "country", "undef" (any case) and empty
                        ' count as the same value. Example: "UNDEF" against "" is ignored, while
                        ' "UNDEF" against "GB" is recorded.
                        If sOrigvalue.ToLower.Equals("undef") OrElse String.IsNullOrEmpty(sOrigvalue) Then
                            If sEditedValue.ToLower.Equals("undef") OrElse String.IsNullOrEmpty(sEditedValue) Then
                                bIgnore = True
                            End If
                        End If

                        If sOrigvalue = sEditedValue Then
                            bIgnore = True
                        End If
                    Else
                        If sOrigvalue = sEditedValue Then bIgnore = True
                    End If
                End If

                If Not bIgnore Then
                    ocolumnsDeleted.Add(New ColumnChanges With {
                     .ColumName = sOrigColumn,
                     .OrigValue = sOrigvalue,
                     .NewValue = sEditedValue
                      })
                End If


            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Return ocolumnsDeleted
    End Function
    Public Shared Function Convert_ListToDataTable(Of T)(ByVal list As List(Of T)) As DataTable
        Dim table As New DataTable()

        ' One column is made per public property, using the property's type. DataColumn rejects
        ' Nullable property types with NotSupportedException.
        For Each prop In GetType(T).GetProperties
            table.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
        Next
        For Each item In list
            Dim row As DataRow = table.NewRow
            For Each prop In GetType(T).GetProperties
                row(prop.Name) = prop.GetValue(item, Nothing)
            Next
            table.Rows.Add(row)
        Next
        Return table
    End Function
    ''' <summary>
    ''' Determine if the Submission Status has been marked as CH Sent
    ''' </summary>
    ''' <param name="FormActionsIn"></param>
    ''' <param name="FormNameIn"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Get_FormsMarkedAsSentToCH(ByVal FormActionsIn As List(Of FormAction), ByVal FormNameIn As String) As Boolean
        ' Find returns Nothing when no action matches, so True means at least one action for
        ' FormNameIn is marked as sent.
        If FormActionsIn.Find(Function(UserInput) UserInput.FormName = FormNameIn AndAlso UserInput.Form_CH_Sent = True) IsNot Nothing Then
            Return True
        End If

        Return False

    End Function
    Public Shared Function AreThereFormsNotYetSentToCH(ByVal FormActionsIn As List(Of FormAction), ByVal FormNameIn1 As String, ByVal FormNameIn2 As String) As Boolean
        ' True when any action for either form name is not yet marked as sent.
        If FormActionsIn.Find(Function(UserInput) (UserInput.FormName = FormNameIn1 Or UserInput.FormName = FormNameIn2) And UserInput.Form_CH_Sent = False) IsNot Nothing Then
            Return True
        End If

        Return False

    End Function
    Public Shared Function Get_FormsMarkedAsFiledByPost(ByVal FormActionsIn As List(Of FormAction), ByVal FormNameIn As String) As Boolean

        If FormActionsIn.Find(Function(UserInput) UserInput.FormName = FormNameIn AndAlso UserInput.FiledByPost = True) IsNot Nothing Then
            Return True
        End If

        Return False

    End Function

    Public Shared Function Get_CH01_FormsMarkedAsSentToCH(ByVal FormActionsIn As List(Of FormAction), ByVal FormKeyIn As String) As Boolean
        ' Matches on FormKey, not FormName, so a single form instance can be checked among several
        ' with the same name.
        If FormActionsIn.Find(Function(UserInput) UserInput.FormKey = FormKeyIn AndAlso UserInput.Form_CH_Sent = True) IsNot Nothing Then
            Return True
        End If

        Return False

    End Function
    Public Shared Function Invoke_DatePicker(ByVal Title_In As String, ByVal Date_In As String) As String

        Dim oResult As String = ""
        With frm_DatePicker
            .DateTitle = Title_In
            .DateString = Date_In
            .ShowDialog()
            ' DateString is read after the dialog closes and before Dispose; the default instance
            ' is recreated on next use.
            oResult = .DateString
            .Dispose()
        End With
        Return oResult
    End Function
    Public Shared Function Invoke_SIC_Picker(ByVal SIC_CodeIn As String) As String
        Dim oResult As String = ""
        With frm_SIC
            .SIC_Code_InOut = SIC_CodeIn
            .ShowDialog()
            oResult = .SIC_Code_InOut
            .Dispose()
        End With
        Return oResult
    End Function

    Public Shared Function CompanyCategoryConverter(ByVal CH_CategoryIn As String) As String
        ' Matching is exact and case-sensitive; both registry codes and descriptive texts are
        ' accepted.
        Select Case CH_CategoryIn
            Case "UNLCWOSHRCAP"
                Return "Private Unlimited Company without Share Capital"
            Case "BYGUAREXUNDSEC60"
                Return "Private Company Limited by Guarantee (Exempt)"
            Case "BYSHREXUNDSEC60"
                Return "Private Company Limited by Shares (Exempt)"
            Case "Private Unlimited Company", "UNLCWSHRCAP"
                Return "Private Unlimited Company with Share Capital"
            Case "Private Limited Company", "BYSHR"
                Return "Private Company Limited by Shares"
            Case "PRI/LBG/NSC (Private, Limited by guarantee, no share capital, use of 'Limited' exemption)", "BYGUAR"
                Return "Private Company Limited by Guarantee (no share cap)"
            Case "Limited Liability Partnership", "LLP"
                Return "LLP"
            Case "PRI/LTD BY GUAR/NSC (Private, limited by guarantee, no share capital)"
                Return "Private Company Limited by Guarantee (no share cap)"
            Case "Public Limited Company", "PLC", "Old Public Company"
                Return "PLC"
            Case "Charitable Trust"
                Return "CT"
            Case "Charity Incorporated"
                Return "CI"
            Case "Charity Unincorporated"
                Return "CU"
            Case Else
                Return "Unknown"

        End Select
    End Function

    Public Shared Function CompanyExemptSection60(ByVal CH_CategoryIn As String) As String
        Dim rValue As String = String.Empty

        ' Only these three categories count as exempt; every other input, including Nothing, gives
        ' "Not Exempt".
        Select Case CH_CategoryIn
            Case "BYGUAREXUNDSEC60", "BYSHREXUNDSEC60", "PRI/LBG/NSC (Private, Limited by guarantee, no share capital, use of 'Limited' exemption)"
                rValue = "Exempt"
            Case Else
                rValue = "Not Exempt"
        End Select
        Return rValue

    End Function

    Public Shared Sub CtrlCheck(ByVal Sender As Object, ByVal sValue As String)
        ' Sender is late-bound and needs Text and BackColor. It turns white when its text differs
        ' from sValue and takes the tinted colour when they are equal.
        If Sender.Text <> sValue Then
            Sender.BackColor = Color.White
        Else
            Sender.BackColor = Color.FromArgb(255, 233, 227)
        End If
    End Sub

    ''' <summary>
    ''' Converts the CompanyPrefix into an Integer for Backend Filing (2 character Prefixes are converted to Numeric)
    ''' </summary>
    ''' <param name="CompanyNumber_In"></param>
    ''' <param name="Desc_InOut"></param>
    ''' <param name="IntegerForFiling_InOut"></param>
    ''' <param name="Prefix_InOut"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CompanyPrefixConverter(ByVal CompanyNumber_In As String,
                                                   Optional ByRef Desc_InOut As String = "",
                                                   Optional ByRef IntegerForFiling_InOut As Integer = 0,
                                                   Optional ByRef Prefix_InOut As String = "XX") As String
        Dim sRc As String = ""
        Dim lValue As Integer = 0
        Dim sDesc As String = ""
        Dim sPrefix As String = ""
        Dim sCompNumAsInt As String = ""
        Dim sCompNumfirst2 As String = ""
        Dim sEngand_Wales As String = "England and Wales"
        Dim sScotland As String = "Scotland"
        Dim sNorthernIreland As String = "Northern Ireland"
        Dim sUnknown As String = "Unknown"
        Dim sInvalid As String = "INVALID"


        ' The branch order matters. Nothing or empty input is handled first, a purely numeric
        ' number next, and a length under 2 before any Substring(0, 2), which would otherwise
        ' throw on one character.
        If String.IsNullOrEmpty(CompanyNumber_In) Then
            sRc = sUnknown
            Prefix_InOut = "XX"
            Desc_InOut = sInvalid
            IntegerForFiling_InOut = 0
        ElseIf IsInteger(CompanyNumber_In) Then
            ' simple the value is an integer
            sRc = sEngand_Wales
            Prefix_InOut = "EW"
            Desc_InOut = "England & Wales Company"
            ' IsInteger checks characters, not range, so a digit string beyond Int32 (for example
            ' "99999999999") passes it and this conversion throws OverflowException.
            IntegerForFiling_InOut = CType(CompanyNumber_In, Integer)
        ElseIf CompanyNumber_In.Length < 2 Then
            ' check that the length is not less than 2 character
            ' Companies House kicks back a submission filing fault
            sRc = sUnknown
            Prefix_InOut = "XX"
            Desc_InOut = sInvalid
            IntegerForFiling_InOut = 0
        Else
            ' is the 1st 2 characters a number
            sCompNumfirst2 = CompanyNumber_In.Substring(0, 2)
            ' get everything after the 2nd character (if everything else was numeric)
            sCompNumAsInt = CompanyNumber_In.Substring(2)
            ' first 2 characters numeric and chars 3 thru 8 are numeric
            ' so England & Wales (one for the older versions of CH Co.No allocation of 100000 - 999999 for cojos incorporated before 1 October 2014
            If IsInteger(sCompNumfirst2) Then
                ' The early return happens only when the characters after the first two are also
                ' numeric. Otherwise the invalid-number branch below overwrites what was set here.
                sRc = sEngand_Wales
                Prefix_InOut = "EW"
                Desc_InOut = "England & Wales Company"
                If IsInteger(sCompNumAsInt) Then
                    IntegerForFiling_InOut = CType(CompanyNumber_In, Integer)
                    Return sRc
                End If
            End If

            'the 1st 2 characters are not Numeric so return an invalid reg number
            If Not IsInteger(sCompNumAsInt) Then
                ' Example: "AB12X4" gives "Invalid Reg.No.12X4" with prefix "XX" and filing
                ' integer 0.
                sRc = "Invalid Reg.No." + sCompNumAsInt
                Prefix_InOut = "XX"
                Desc_InOut = sInvalid
                IntegerForFiling_InOut = 0
            Else

                ' both the last 5 chars of the company number and an actual integer
                lValue = CInt(sCompNumAsInt)

                ' determine the numeric filing value and the company category fromt he Prefix values
                ' hard coded Constand values !!
                Select Case UCase(sCompNumfirst2)
                    ' The two letters are matched upper-cased, so "sc123456" is handled like
                    ' "SC123456": Scotland, prefix "SC", filing integer 123456. Leading zeros are
                    ' lost in the integer, so "SC012345" files as 12345.
                    Case "AC"          ' first character of company no. where prefix 2 chars long
                        sRc = sEngand_Wales
                        Prefix_InOut = "EW"
                        sDesc = "Assurance Company for England & Wales"
                    Case "ZC"
                        sRc = sEngand_Wales
                        Prefix_InOut = "EW"
                        sDesc = "Unregistered Companies (S 1043 - Not Cos Act) for England & Wales"
                    Case "FC"
                        sRc = sUnknown
                        Prefix_InOut = "XX"
                        sDesc = "Overseas Company"
                    Case "GE"
                        sRc = sEngand_Wales
                        Prefix_InOut = "EW"
                        sDesc = "European Economic Interest Grouping (EEIG) for England & Wales"
                    Case "LP"
                        sRc = sEngand_Wales
                        Prefix_InOut = "EW"
                        sDesc = "Limited Partnership for England & Wales"
                    Case "OC"
                        sRc = sEngand_Wales
                        Prefix_InOut = "OC"
                        sDesc = "Limited Liability Partnership for England & Wales"
                    Case "SE"
                        sRc = sEngand_Wales
                        Prefix_InOut = "EW"
                        sDesc = "European Company (Societas Europaea) for England & Wales"
                    Case "SA"
                        sRc = sScotland
                        Prefix_InOut = "SC"
                        sDesc = "Assurance Company for Scotland"
                    Case "SC"
                        sRc = sScotland
                        Prefix_InOut = "SC"
                        sDesc = "Unregistered Companies (S 1043 Not Cos Act) for Scotland"
                    Case "SF"
                        sRc = sScotland
                        Prefix_InOut = "SC"
                        sDesc = "Overseas Company regd in Scotland (pre 1/10/09)"
                    Case "GS"
                        sRc = sScotland
                        sDesc = "European Economic Interest Grouping (EEIG) for Scotland"
                    Case "SL"
                        sRc = sScotland
                        Prefix_InOut = "SC"
                        sDesc = "Limited Partnership for Scotland"
                    Case "SO"
                        sRc = sScotland
                        Prefix_InOut = "SO"
                        sDesc = "Limited Liability Partnership for Scotland"
                    Case "ES"
                        sRc = sScotland
                        Prefix_InOut = "SC"
                        sDesc = "European Company (Societas Europaea) for Scotland"
                    Case "NA"
                        sRc = sNorthernIreland
                        Prefix_InOut = "NI"
                        sDesc = "Assurance Company for Northern Ireland"
                    Case "NZ"
                        sRc = sNorthernIreland
                        Prefix_InOut = "NI"
                        sDesc = "Unregistered Companies (S 1043 Not Cos Act) for Northern Ireland"
                    Case "NF"
                        sRc = sNorthernIreland
                        Prefix_InOut = "NI"
                        sDesc = "Overseas Company regd in Northern Ireland (pre 1/10/09)"
                    Case "GN"
                        sRc = sNorthernIreland
                        Prefix_InOut = "NI"
                        sDesc = "European Economic Interest Grouping (EEIG) for Northern Ireland"
                    Case "NL"
                        sRc = sNorthernIreland
                        Prefix_InOut = "NI"
                        sDesc = "Limited Partnership for Northern Ireland"
                    Case "NC"
                        sRc = sEngand_Wales
                        Prefix_InOut = "NC"
                        sDesc = "Limited Liability Partnership for Northern Ireland"
                    Case "R0"
                        sRc = sNorthernIreland
                        ' this was care of the DVLNI faffing taking submissions under a SC company incorporation
                        ' Add due to Incorporations GRANT IT01A IT01 into Northern Ireland Company (pre partition)
                        Prefix_InOut = "NI"
                        sDesc = "Northern Ireland Company (pre partition)"
                    Case "NI"
                        sRc = sNorthernIreland
                        Prefix_InOut = "NI"
                        sDesc = "Northern Ireland Company (post partition)"
                    Case "EN"
                        sRc = sNorthernIreland
                        Prefix_InOut = "NI"
                        sDesc = "European Company (Societas Europaea) for Northern Ireland"
                    Case "IP"
                        sRc = sEngand_Wales
                        Prefix_InOut = "EW"
                        sDesc = "Industrial & Provident Company"
                    Case "SP"
                        sRc = sScotland
                        Prefix_InOut = "SC"
                        sDesc = "Scottish Industrial/Provident Company"
                    Case "IC"
                        sRc = sEngand_Wales
                        Prefix_InOut = "EW"
                        sDesc = "ICVC (Investment Company with Variable Capital)"
                    Case "SI"
                        sRc = sScotland
                        Prefix_InOut = "SC"
                        sDesc = "Scottish ICVC (Investment Company with Variable Capital"
                    Case "NP"
                        sRc = sNorthernIreland
                        Prefix_InOut = "NI"
                        sDesc = "Northern Ireland Industrial/Provident Company or Credit Union"
                    Case "NV"
                        sRc = sNorthernIreland
                        Prefix_InOut = "NI"
                        sDesc = "Northern Ireland ICVC (Investment Company with Variable Capital)"

                    Case "RC"
                        sRc = sEngand_Wales
                        Prefix_InOut = "EW"
                        sDesc = "Royal Charter Companies (English/Wales)"
                    Case "SR"
                        sRc = sScotland
                        Prefix_InOut = "SC"
                        sDesc = "Scottish Royal Charter Companies"
                    Case "NR"
                        sRc = sNorthernIreland
                        Prefix_InOut = "NI"
                        sDesc = "Northern Ireland Royal Charter Companies"
                    Case "NO"
                        sRc = sNorthernIreland
                        Prefix_InOut = "NI"
                        sDesc = "Northern Ireland Credit Union Industrial/Provident Society"
                    Case Else
                        ' An unrecognised prefix still sets the filing integer from the digits.
                        ' For example, "XY123456" returns "Unknown", prefix "XX", description
                        ' "INVALID" and integer 123456.
                        sRc = sUnknown
                        Prefix_InOut = "XX"
                        sDesc = sInvalid
                End Select

                ' assign the Desc_InOut from the Case statement above
                IntegerForFiling_InOut = lValue
                ' The returned string is the jurisdiction text, while Prefix_InOut and Desc_InOut
                ' are written through the ByRef optionals.
                Desc_InOut = sDesc
            End If


        End If

        Return sRc
    End Function
    Public Shared Function CheckCompanyPrefix(ByVal CompanyNumber_In As String) As String
        ' Only the first two characters are examined; the rest of the number is not validated
        ' here.
        If String.IsNullOrEmpty(CompanyNumber_In) Then
            Return "XX"
        ElseIf CompanyNumber_In.Length < 2 Then
            Return "XX"
        End If
        ' check if the first 2 characters are numeric
        Dim sCompNo As String = CompanyNumber_In.Substring(0, 2)

        ' if the string is numeric in nature then return EW
        If IsInteger(sCompNo) Then Return "EW"

        ' Matching is on the upper-cased prefix. A numeric first pair has already returned "EW"
        ' above.
        Select Case UCase(sCompNo)
            Case "AC", "ZC", "GE", "LP", "OC", "SE", "EW"
                Return "EW"      ' England and Wales
            Case "SA", "SC", "SF", "GS", "SL", "SO", "ES", "SP", "SI", "SR"
                Return "SC"      ' Scotland
            Case "NA", "NZ", "NF", "GN", "NL", "NC", "R0", "NI", "EN", "NP", "NV", "RC", "NR", "NO"
                Return "NI"      ' Northern Ireland
            Case Else
                Return "XX"
        End Select
    End Function


    Public Shared Function IsValidEmail(ByVal emailAddress As String) As Boolean
        Dim pattern As String = "^([0-9a-zA-Z]+[-._+&amp;])*[._0-9a-zA-Z]+@([-0-9a-zA-Z]+[.])+[a-zA-Z]{2,63}$"
        ' emailAddress must not be Nothing.
        If Regex.Match(emailAddress.ToLower, pattern).Success Then Return True

        Return False

    End Function

    Public Shared Function IsValidPattern(ByVal Svalue As String, ByVal sPattern As String) As Boolean
        Dim pattern As String

        Try
            pattern = sPattern
            ' sPattern is used as given, so unless it is anchored a match anywhere in Svalue
            ' counts.
            If Regex.Match(Svalue, pattern).Success Then Return True

        Catch ex As Exception
            Throw ex.InnerException

        End Try
        Return False
    End Function

    Public Shared Sub FillOfficerTypeList(ByVal Column As GridEXColumn)
        Column.HasValueList = True
        With Column.ValueList
            ' The grid cells hold these integer codes, and the list supplies the text shown for
            ' each.
            .Add(2, "Director")
            .Add(1, "Secretary")
            .Add(4, "LLP Member")
            .Add(5, "Shareholder")
            .Add(6, "Partner")
            .Add(8, "Trustee")
            .Add(9, "PSC")
        End With
        ' Sorting and grouping follow the shown text, not the numeric codes.
        Column.CompareTarget = ColumnCompareTarget.Text
        Column.DefaultGroupInterval = GroupInterval.Text
    End Sub

#Region "StatusStrip/ToolstripStatusLabel Help"
    Public Shared Sub ShowToolstripStatusLabel(ByRef ctlSS As StatusStrip,
                                               ByRef ctlStatus As ToolStripStatusLabel,
                                               ByVal vbCol As Color,
                                               ByVal sText As String)
        ctlStatus.Text = sText
        ctlStatus.ForeColor = vbCol
        ' Refresh repaints at once, so the text shows even while the UI thread stays busy
        ' afterwards.
        ctlSS.Refresh()
    End Sub
    Public Shared Sub WriteZipFile(oPDF As ClientManager_BLL.clsDocumentSecure, sExt As String)
        Dim RijndaelKey As String
        Dim ZipFullName As String
        Dim PDFfullName As String
        Dim Lanviria_Zip As String

        ' The zip name replaces every occurrence of sExt in this full path with ".zip".
        PDFfullName = ClientManager_BLL.Utility.SetFilePath(oPDF.FileLocation, oPDF.FileName)

        ' create zip name
        ZipFullName = Replace(PDFfullName, sExt, ".zip")

        ' Lanviria_Zip 
        Lanviria_Zip = ClientManager_BLL.Utility.SetFilePath(IO.Path.GetDirectoryName(Application.ExecutablePath), "Lanviria Zip.exe")

        ' The zip is built and the source file deleted only when EncryptRijndael returns True;
        ' otherwise nothing happens.
        If ClientManager_BLL.clsEncryptor.EncryptRijndael(oPDF.Password, RijndaelKey) = True Then

            ' build the zip file
            Try
                ' Each path is quoted so spaces survive the command line. The tool is expected
                ' beside the application executable.
                Shell("""" _
                                + Lanviria_Zip + """ -a """ _
                                + ZipFullName + """ """ _
                                + oPDF.FileLocation + """ """ _
                                + oPDF.FileName + """ -p:" _
                                + RijndaelKey, AppWinStyle.MinimizedFocus, True, -1)

                ' clear up temp death
                If System.IO.File.Exists(PDFfullName) Then
                    System.IO.File.Delete(PDFfullName)
                End If

            Catch ex As Exception
                Throw ex
            End Try

        End If
    End Sub
    Public Shared Function ExtractZipFile(sPwd As String, sFilePath As String, Optional eFileType As FileTypes = FileTypes.PDF) As String
        Dim OrigFileName As String
        Dim AppName As String

        Dim NewFile As String

        NewFile = sFilePath

        Dim file As String
        Dim sTmpDir As String


        ' Extraction goes into a KTTmp folder under LOCALAPPDATA, created when missing.
        sTmpDir = ClientManager_BLL.Utility.SetFilePath(Environ("LOCALAPPDATA"), "KTTmp")

        If Not System.IO.Directory.Exists(sTmpDir) Then System.IO.Directory.CreateDirectory(sTmpDir)

        AppName = ClientManager_BLL.Utility.SetFilePath(IO.Path.GetDirectoryName(Application.ExecutablePath), "Lanviria Zip.exe")

        file = IO.Path.GetFileName(sFilePath)

        ' For PDF only ".zip" is replaced, for example "Report.zip" becomes "Report.pdf". Other
        ' types replace every "zip" in the name with the enum name in lower case, as the zipped
        ' document is named ("Minutes.zip" holds "Minutes.docx").
        If eFileType = FileTypes.PDF Then
            OrigFileName = Replace(file, ".zip", ".pdf")
        Else
            OrigFileName = Replace(file, "zip", eFileType.ToString().ToLower())
        End If


        Try

            ' extract the zip
            Shell("""" + AppName + """ -x """ + sFilePath + """ """ + sTmpDir + """ -p:" + sPwd, AppWinStyle.MinimizedFocus, True, -1)

            ' The returned path is built from the expected file name, not read back from the
            ' extracted output.
            NewFile = sTmpDir + "\" + OrigFileName

        Catch ex As Exception
            Throw ex
        End Try

        Return NewFile
    End Function
    Public Shared Sub DeleteUnwantedDictionaryFiles(dicFiles As Dictionary(Of String, Date))
        Dim lstKeys As List(Of String)
        If dicFiles IsNot Nothing Then
            ' Keys are copied first so the dictionary is not enumerated while files are processed.
            lstKeys = dicFiles.Keys.ToList
            If lstKeys IsNot Nothing Then
                For Each sKey As String In lstKeys
                    ' Errors are swallowed per file, so one locked file does not stop the others
                    ' being tried.
                    Try
                        If IO.File.Exists(sKey) Then
                            ' A file is deleted only while its last write time still equals the
                            ' recorded date, so files changed since then are kept.
                            If IO.File.GetLastWriteTime(sKey) = dicFiles(sKey) Then
                                IO.File.Delete(sKey)
                            End If
                        End If

                    Catch ex As Exception

                    End Try
                Next
            End If
        End If

    End Sub
#End Region


End Class
End Namespace
