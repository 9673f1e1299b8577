' Fetches data from the Companies House REST API with the instance's API key, saves each raw JSON
' reply to a timestamped text file and turns it into a typed object. GetObjectFromCH and
' GetObjectFromCompaniesHouseWithStartingIndex drive the usual path. A GetJSON method builds the
' URL from a DownloadType and one or two search values and sends an authenticated GET. On an HTTP
' failure it returns the error body and switches its ByRef type to CHError; SaveDownload then
' writes a line-broken copy, and CreateDownloadObject deserializes the original string into the
' class for the final type. The document methods first fetch filing metadata this way, then follow
' its document link to open or save the PDF.
Imports System.IO
Imports System.Net
Imports System.Web.Script.Serialization

Public Class Downloader

    ''' <summary>
    ''' Set only by the one-argument constructor. Every request sends its UTF-8 bytes,
    ''' Base64-encoded, after "Basic " in the Authorization header, and the document methods encode
    ''' it before any request is made.
    ''' </summary>
    Private m_APIKey As String
    ''' <summary>The API's address: CM+\Controls\CHApiUrl where it is set, else Companies House's own.</summary>
    Private Shared ReadOnly Property ApiBaseUrl As String
        Get
            ' GetSetting reads the VB registry settings each time this property is read, so a
            ' changed URL applies to the next request without a restart. Every request URL built
            ' on the default base has that base replaced by this value.
            Return GetSetting("CM+", "Controls", "CHApiUrl", "https://api.companieshouse.gov.uk")
        End Get
    End Property
    ''' <summary>
    ''' One serializer per instance, reused by every CreateDownloadObject call.
    ''' </summary>
    Private m_serializer As JavaScriptSerializer
    ''' <summary>
    ''' CreateDownloadObject stores the last deserialized object of this type here, as it does for
    ''' the registered office, officers, insolvency, charges and CHError fields below; each new
    ''' download of that type replaces it.
    ''' </summary>
    Private oCompanyDownload As CH_DownloadConverter.CompanyProfile.CompanyDownload
    Private oRegOfficeAddDownload As Registered_Office_Address
    Private oOfficerDownload As CH_DownloadConverter.OfficerList.OfficerDownload
    Private oInsovencyDownload As CH_DownloadConverter.CompanyInsolvency.Insovency
    Private oChargesDownload As CH_DownloadConverter.ChargeList.ChargesDownload
    Private oError As CHError
    Private _oFileHistoryDownload As CH_DownloadConverter.FilingHistoryList.FilingHistoryDownload
    Private _FileHistoryDownloadObject As CH_DownloadConverter.FilingHistoryList.FilingHistoryDownload
    Private _FilingHistoryItemList As List(Of CH_DownloadConverter.FilingHistoryList.FilingItem)

    ''' <summary>
    ''' In this class only this setter assigns the backing field; CreateDownloadObject fills
    ''' FileHistoryDownloadObject instead.
    ''' </summary>
    Public Property oFileHistoryDownload() As CH_DownloadConverter.FilingHistoryList.FilingHistoryDownload
        Get
            Return _oFileHistoryDownload
        End Get
        Set(ByVal value As CH_DownloadConverter.FilingHistoryList.FilingHistoryDownload)
            _oFileHistoryDownload = value
        End Set
    End Property

    ''' <summary>
    ''' Set by CreateDownloadObject to the most recent FilingHistory download, whether it was
    ''' fetched with or without a start index.
    ''' </summary>
    Public Property FileHistoryDownloadObject() As CH_DownloadConverter.FilingHistoryList.FilingHistoryDownload
        Get
            Return _FileHistoryDownloadObject
        End Get
        Set(ByVal value As CH_DownloadConverter.FilingHistoryList.FilingHistoryDownload)
            _FileHistoryDownloadObject = value
        End Set
    End Property

    Public Property FilingHistoryItemList() As List(Of CH_DownloadConverter.FilingHistoryList.FilingItem)
        Get
            Return _FilingHistoryItemList
        End Get
        Set(ByVal value As List(Of CH_DownloadConverter.FilingHistoryList.FilingItem))
            _FilingHistoryItemList = value
        End Set
    End Property

    ''' <summary>
    ''' m_APIKey stays Nothing. Encoding it then throws, which GetString reports as "Exception"
    ''' and the other methods let propagate.
    ''' </summary>
    Public Sub New()
        m_serializer = New JavaScriptSerializer()
    End Sub

    ''' <summary>
    ''' The key is stored as given and is not checked until a request encodes it.
    ''' </summary>
    Public Sub New(ByVal skey As String)
        m_APIKey = skey
        m_serializer = New JavaScriptSerializer()
    End Sub

    ''' <summary>
    ''' Deserializes sJSON into the class that matches enDownload and returns it typed as Object, so
    ''' callers cast the result. The type must match what the text really is, which is why the
    ''' GetJSON methods change it to CHError after a failed request. Invalid JSON makes Deserialize
    ''' throw, and that exception is rethrown to the caller; the plain message text returned after a
    ''' failure with no response is one such case.
    ''' </summary>
    Private Function CreateDownloadObject(ByVal sJSON As String, ByVal enDownload As DownloadType) As Object
        ' Every branch, Case Else included, replaces this placeholder, so a plain Object is never
        ' returned.
        Dim oObject As Object = New Object
        Try

            Select Case enDownload
                Case DownloadType.CompanyProfile
                    oObject = m_serializer.Deserialize(Of CH_DownloadConverter.CompanyProfile.CompanyDownload)(sJSON)
                    oCompanyDownload = oObject
                Case DownloadType.RegisteredOffice
                    oObject = m_serializer.Deserialize(Of CH_DownloadConverter.Registered_Office_Address)(sJSON)
                    oRegOfficeAddDownload = oObject
                Case DownloadType.Officers
                    oObject = m_serializer.Deserialize(Of CH_DownloadConverter.OfficerList.OfficerDownload)(sJSON)
                    oOfficerDownload = oObject
                Case DownloadType.FilingHistory
                    oObject = m_serializer.Deserialize(Of CH_DownloadConverter.FilingHistoryList.FilingHistoryDownload)(sJSON)
                    ' Goes through the public property, so callers can read the last
                    ' filing-history page after the call.
                    FileHistoryDownloadObject = oObject
                Case DownloadType.FilingHistoryItem
                    ' Single filing items are returned but not kept in any field.
                    oObject = m_serializer.Deserialize(Of CH_DownloadConverter.FilingHistoryList.FilingItem)(sJSON)
                Case DownloadType.Insovency
                    oObject = m_serializer.Deserialize(Of CH_DownloadConverter.CompanyInsolvency.Insovency)(sJSON)
                    oInsovencyDownload = oObject
                Case DownloadType.Charges
                    oObject = m_serializer.Deserialize(Of CH_DownloadConverter.ChargeList.ChargesDownload)(sJSON)
                    oChargesDownload = oObject
                Case DownloadType.SearchCompany
                    oObject = m_serializer.Deserialize(Of CH_DownloadConverter.SearchCompany)(sJSON)
                Case DownloadType.SearchOfficer
                    oObject = m_serializer.Deserialize(Of CH_DownloadConverter.SearchOfficer)(sJSON)
                Case DownloadType.SearchDisqOfficer
                    oObject = m_serializer.Deserialize(Of CH_DownloadConverter.SearchDisqOfficer)(sJSON)
                Case DownloadType.CorporatePSC
                    oObject = m_serializer.Deserialize(Of CH_DownloadConverter.PSC.Corporate)(sJSON)
                Case DownloadType.IndividualPSC
                    oObject = m_serializer.Deserialize(Of CH_DownloadConverter.PSC.Individual)(sJSON)
                Case DownloadType.LegalPersonPSC
                    oObject = m_serializer.Deserialize(Of CH_DownloadConverter.PSC.LegalPerson)(sJSON)
                Case DownloadType.ListPSC
                    oObject = m_serializer.Deserialize(Of CH_DownloadConverter.PSC.ListOfPSC)(sJSON)
                Case DownloadType.StatementPSC
                    oObject = m_serializer.Deserialize(Of CH_DownloadConverter.PSC.Statement)(sJSON)
                Case DownloadType.ListStatementPSC
                    oObject = m_serializer.Deserialize(Of CH_DownloadConverter.PSC.ListOfPSCStatement)(sJSON)
                Case DownloadType.SuperSecurePSC
                    oObject = m_serializer.Deserialize(Of CH_DownloadConverter.PSC.SuperSecurePerson)(sJSON)
                Case DownloadType.DocumentMetaData
                    oObject = m_serializer.Deserialize(Of CH_DownloadConverter.CHDocuments.FiledDocumentMetaData)(sJSON)
                ' CHError and every type without its own case, such as DocumentContent, are
                ' deserialized as CHError.
                Case Else
                    oObject = m_serializer.Deserialize(Of CHError)(sJSON)
                    oError = oObject
            End Select

        Catch ex As Exception
            Throw ex
        End Try
        Return oObject
    End Function


    ''' <summary>
    ''' Fetches the raw reply for the company and search types, and reports failure only through the
    ''' returned text. An HTTP error gives the server's error body, a failure with no response gives
    ''' the exception message, and any other exception gives the literal "Exception". Types without
    ''' a case here, such as the PSC and document types, leave the URI empty; WebRequest.Create then
    ''' throws and the result is "Exception".
    ''' </summary>
    Public Function GetString(ByVal sDownloadType As DownloadType, ByVal sCoRegNo As String) As String
        Dim responseContent As String = ""
        Dim sURI As String = ""
        Try
            Dim headers As New WebHeaderCollection()
            headers.Clear()
            Dim request As HttpWebRequest

            Dim data As Byte()

            Select Case sDownloadType
                Case DownloadType.CompanyProfile
                    sURI = "https://api.companieshouse.gov.uk/company/" + sCoRegNo
                Case DownloadType.RegisteredOffice
                    sURI = "https://api.companieshouse.gov.uk/company/" + sCoRegNo + "/registered-office-address"
                Case DownloadType.Officers
                    sURI = "https://api.companieshouse.gov.uk/company/" + sCoRegNo + "/officers"
                Case DownloadType.FilingHistory
                    sURI = "https://api.companieshouse.gov.uk/company/" + sCoRegNo + "/filing-history"
                Case DownloadType.Charges
                    sURI = "https://api.companieshouse.gov.uk/company/" + sCoRegNo + "/charges"
                Case DownloadType.Insovency
                    sURI = "https://api.companieshouse.gov.uk/company/" + sCoRegNo + "/insolvency"

                Case DownloadType.SearchCompany
                    ' Only the company search escapes its query. The other paths append the value
                    ' as given, so a value containing spaces or "&" changes the URL.
                    sURI = " https://api.companieshouse.gov.uk/search/companies?q=" + Uri.EscapeDataString(sCoRegNo)
                Case DownloadType.SearchDisqOfficer
                    sURI = "https://api.companieshouse.gov.uk/search/disqualified-officers?q=" + sCoRegNo
                Case DownloadType.SearchOfficer
                    sURI = "https://api.companieshouse.gov.uk/search/officers/?q=" + sCoRegNo

                Case DownloadType.CorporatePSC

            End Select
            ' Replace swaps the default base for the configured one; when the two are equal the
            ' URL is unchanged.
            request = DirectCast(WebRequest.Create(sURI.Replace("https://api.companieshouse.gov.uk", ApiBaseUrl)), HttpWebRequest)
            request.ContentType = "application/json"
            data = System.Text.Encoding.UTF8.GetBytes(m_APIKey)
            ' The Basic scheme carries the Base64 of the key's UTF-8 bytes with nothing appended.
            request.Headers.Add(HttpRequestHeader.Authorization, "Basic " + Convert.ToBase64String(data))
            request.Accept = "application/json"
            request.Method = "GET"
            request.Accept = "*/*"
            ' GetResponse throws WebException for HTTP error statuses as well as for network
            ' failures, which is why the handler below reads an error body.
            Using response__1 = DirectCast(request.GetResponse(), HttpWebResponse)
                Using dataStream As Stream = response__1.GetResponseStream()
                    Using reader = New StreamReader(dataStream, System.Text.Encoding.GetEncoding("utf-8"))
                        responseContent = reader.ReadToEnd()
                    End Using
                End Using
            End Using
        Catch e As WebException
            ' A status reply such as 404 carries a Response whose body is read just like a
            ' success. A timeout or name-resolution failure has no Response, so only the message
            ' text is returned.
            If (Not (e.Response) Is Nothing) Then
                Using errorResponse As HttpWebResponse = DirectCast(e.Response, HttpWebResponse)
                    Using reader As New StreamReader(errorResponse.GetResponseStream(), System.Text.Encoding.GetEncoding("utf-8"))
                        responseContent = reader.ReadToEnd()
                    End Using
                End Using
            Else
                responseContent = e.Message
            End If
        Catch
            responseContent = "Exception"
        End Try
        Return responseContent

    End Function

    ''' <summary>
    ''' Builds requests the same way as GetString but covers every request type and reports failure
    ''' through eType. Because eType is ByRef, it becomes CHError after a WebException, so callers
    ''' read it after the call to know how to parse the text. Other exceptions, such as a missing
    ''' key or an empty URI, propagate with their stack trace intact.
    ''' </summary>
    Public Function GetJSONStringFromCompaniesHouse(ByRef eType As DownloadType, ByVal sFind1 As String, Optional ByVal sFind2 As String = "") As String
        Dim responseContent As String = ""
        Dim sURI As String = ""
        Try
            Dim headers As New WebHeaderCollection()
            headers.Clear()
            Dim request As HttpWebRequest

            Dim data As Byte()

            Select Case eType
                Case DownloadType.CompanyProfile
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1
                Case DownloadType.RegisteredOffice
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/registered-office-address"
                Case DownloadType.Officers
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/officers"
                Case DownloadType.FilingHistory
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/filing-history"
                Case DownloadType.Charges
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/charges"
                Case DownloadType.Insovency
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/insolvency"

                Case DownloadType.SearchCompany
                    sURI = " https://api.companieshouse.gov.uk/search/companies?q=" + Uri.EscapeDataString(sFind1)
                Case DownloadType.SearchDisqOfficer
                    sURI = "https://api.companieshouse.gov.uk/search/disqualified-officers?q=" + sFind1
                Case DownloadType.SearchOfficer
                    sURI = "https://api.companieshouse.gov.uk/search/officers/?q=" + sFind1

                Case DownloadType.CorporatePSC
                    ' PSC lookups use sFind1 as the company number and sFind2 as the final path
                    ' segment; the two list types ignore sFind2.
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/persons-with-significant-control/corporate-entity/" + sFind2
                Case DownloadType.IndividualPSC
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/persons-with-significant-control/individual/" + sFind2
                Case DownloadType.LegalPersonPSC
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/persons-with-significant-control/legal-person/" + sFind2
                Case DownloadType.ListPSC
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/persons-with-significant-control"
                Case DownloadType.StatementPSC
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/persons-with-significant-control-statements/" + sFind2
                Case DownloadType.ListStatementPSC
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/persons-with-significant-control-statements"
                Case DownloadType.SuperSecurePSC
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/persons-with-significant-control/super-secure/" + sFind2
                ' For the document types, sFind1 must be a complete URL; the base replacement
                ' below changes it only if it contains the default API base.
                Case DownloadType.DocumentContent
                    sURI = sFind1
                Case DownloadType.DocumentMetaData
                    sURI = sFind1
                Case DownloadType.FilingHistoryItem
                    ' sFind2 becomes the path segment after filing-history/.
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/filing-history/" + sFind2
                ' CHError is the only member that reaches here. WebRequest.Create then gets an
                ' empty string and throws UriFormatException, which the second handler rethrows.
                Case Else
                    sURI = ""
            End Select
            request = DirectCast(WebRequest.Create(sURI.Replace("https://api.companieshouse.gov.uk", ApiBaseUrl)), HttpWebRequest)
            request.ContentType = "application/json"
            data = System.Text.Encoding.UTF8.GetBytes(m_APIKey)
            ' Both branches send the same Authorization header and differ only in Accept, which
            ' asks for a PDF for document content and JSON otherwise. The body is still read below
            ' as UTF-8 text.
            If eType = DownloadType.DocumentContent Then
                request.Headers.Add(HttpRequestHeader.Authorization, "Basic " + Convert.ToBase64String(data))
                request.Accept = "application/pdf"
            Else
                request.Headers.Add(HttpRequestHeader.Authorization, "Basic " + Convert.ToBase64String(data))
                request.Accept = "application/json"
            End If

            request.Method = "GET"
            Using response__1 = DirectCast(request.GetResponse(), HttpWebResponse)
                Using dataStream As Stream = response__1.GetResponseStream()
                    Using reader = New StreamReader(dataStream, System.Text.Encoding.GetEncoding("utf-8"))
                        responseContent = reader.ReadToEnd()
                    End Using
                End Using
            End Using
        Catch e As WebException
            ' GetObjectFromCH passes its local copy ByRef, so this change makes SaveDownload name
            ' the file errordownload_ and makes CreateDownloadObject parse the body as CHError.
            eType = DownloadType.CHError
            If (Not (e.Response) Is Nothing) Then
                Using errorResponse As HttpWebResponse = DirectCast(e.Response, HttpWebResponse)
                    Using reader As New StreamReader(errorResponse.GetResponseStream(), System.Text.Encoding.GetEncoding("utf-8"))
                        responseContent = reader.ReadToEnd()
                    End Using
                End Using
            Else
                responseContent = e.Message
            End If

        Catch ex As Exception
            Throw
        End Try
        Return responseContent
    End Function

    ''' <summary>
    ''' Works like GetJSONStringFromCompaniesHouse with the same ByRef error signalling, except that
    ''' FilingHistory requests one page of 25 items starting at iIndex. Every other type ignores
    ''' iIndex. FilingHistoryItem has no case here, so it falls to Case Else and fails with
    ''' UriFormatException.
    ''' </summary>
    Public Function GetJSONStringFromCHWithStartIndex(ByRef eType As DownloadType, ByVal sFind1 As String, ByVal iIndex As Integer, Optional ByVal sFind2 As String = "") As String
        Dim responseContent As String = ""
        Dim sURI As String = ""
        Try
            Dim headers As New WebHeaderCollection()
            headers.Clear()
            Dim request As HttpWebRequest

            Dim data As Byte()

            Select Case eType
                Case DownloadType.CompanyProfile
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1
                Case DownloadType.RegisteredOffice
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/registered-office-address"
                Case DownloadType.Officers
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/officers"
                Case DownloadType.FilingHistory
                    ' For iIndex = 50, the query is items_per_page=25&start_index=50.
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/filing-history?items_per_page=25&start_index=" + iIndex.ToString
                Case DownloadType.Charges
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/charges"
                Case DownloadType.Insovency
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/insolvency"

                Case DownloadType.SearchCompany
                    sURI = " https://api.companieshouse.gov.uk/search/companies?q=" + Uri.EscapeDataString(sFind1)
                Case DownloadType.SearchDisqOfficer
                    sURI = "https://api.companieshouse.gov.uk/search/disqualified-officers?q=" + sFind1
                Case DownloadType.SearchOfficer
                    sURI = "https://api.companieshouse.gov.uk/search/officers/?q=" + sFind1

                Case DownloadType.CorporatePSC
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/persons-with-significant-control/corporate-entity/" + sFind2
                Case DownloadType.IndividualPSC
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/persons-with-significant-control/individual/" + sFind2
                Case DownloadType.LegalPersonPSC
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/persons-with-significant-control/legal-person/" + sFind2
                Case DownloadType.ListPSC
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/persons-with-significant-control"
                Case DownloadType.StatementPSC
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/persons-with-significant-control-statements/" + sFind2
                Case DownloadType.ListStatementPSC
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/persons-with-significant-control-statements"
                Case DownloadType.SuperSecurePSC
                    sURI = "https://api.companieshouse.gov.uk/company/" + sFind1 + "/persons-with-significant-control/super-secure/" + sFind2

                Case DownloadType.DocumentContent
                    sURI = sFind1
                Case DownloadType.DocumentMetaData
                    sURI = sFind1
                Case Else
                    sURI = ""
            End Select
            request = DirectCast(WebRequest.Create(sURI.Replace("https://api.companieshouse.gov.uk", ApiBaseUrl)), HttpWebRequest)
            request.ContentType = "application/json"
            data = System.Text.Encoding.UTF8.GetBytes(m_APIKey)

            If eType = DownloadType.DocumentContent Then
                request.Headers.Add(HttpRequestHeader.Authorization, "Basic " + Convert.ToBase64String(data))
                request.Accept = "application/pdf"
            Else
                request.Headers.Add(HttpRequestHeader.Authorization, "Basic " + Convert.ToBase64String(data))
                request.Accept = "application/json"
            End If

            request.Method = "GET"
            Using response__1 = DirectCast(request.GetResponse(), HttpWebResponse)
                Using dataStream As Stream = response__1.GetResponseStream()
                    Using reader = New StreamReader(dataStream, System.Text.Encoding.GetEncoding("utf-8"))
                        responseContent = reader.ReadToEnd()
                    End Using
                End Using
            End Using
        Catch e As WebException
            ' eType is ByRef here, as in GetJSONStringFromCompaniesHouse, so the caller sees CHError.
            eType = DownloadType.CHError
            If (Not (e.Response) Is Nothing) Then
                Using errorResponse As HttpWebResponse = DirectCast(e.Response, HttpWebResponse)
                    Using reader As New StreamReader(errorResponse.GetResponseStream(), System.Text.Encoding.GetEncoding("utf-8"))
                        responseContent = reader.ReadToEnd()
                    End Using
                End Using
            Else
                responseContent = e.Message
            End If

        Catch ex As Exception
            Throw
        End Try
        Return responseContent
    End Function

    ''' <summary>
    ''' Opens a filed document in the shell's default handler. sID is passed as sFind1 for
    ''' DocumentMetaData, so it must be the full metadata URL. If that lookup fails, the result is a
    ''' CHError and the assignment to oMetaData throws InvalidCastException before anything is
    ''' opened.
    ''' </summary>
    Public Sub DisplayWebDocumentFromCHUri(ByVal sID As String)

        Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(m_APIKey)
        Dim oMetaData As CH_DownloadConverter.CHDocuments.FiledDocumentMetaData = GetObjectFromCH(DownloadType.DocumentMetaData, sID)
        Dim sDocUrl As String = oMetaData.links.document
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse

        Try
            ' links.document is used as given, without the configured base replacement.
            request = DirectCast(WebRequest.Create(sDocUrl), HttpWebRequest)
            request.Headers.Add(HttpRequestHeader.Authorization, "Basic " + Convert.ToBase64String(data))
            request.Accept = "application/pdf"
            request.Method = "GET"
            ' HttpWebRequest follows redirects by default, so ResponseUri is the final address.
            ' Only that address is used here; the body is never read.
            response = DirectCast(request.GetResponse(), HttpWebResponse)
            ' Process.Start with a URL launches whatever the shell associates with it. That
            ' program fetches the document itself, without the Authorization header.
            Process.Start(response.ResponseUri.AbsoluteUri)
            response.Close()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Saves a filed document to sFilePath with the document's creation time added to the name, and
    ''' returns the path actually written. The metadata lookup behaves as in
    ''' DisplayWebDocumentFromCHUri, so sID is the full metadata URL. The method runs synchronously.
    ''' </summary>
    Public Function FetchDocumentFromCHAsync(ByVal sID As String, ByVal sFilePath As String) As String

        Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(m_APIKey)
        Dim oMetaData As CH_DownloadConverter.CHDocuments.FiledDocumentMetaData = GetObjectFromCH(DownloadType.DocumentMetaData, sID)
        Dim sDate As String
        Dim iLocation As Integer
        sDate = "_" + GetDocumentTimestamp(oMetaData.created_at)
        ' sFilePath must contain ".pdf" in that case, since InStr is case-sensitive by default.
        ' InStr gives the 1-based position, and minus one is the 0-based index where the suffix
        ' goes: for "doc.pdf", InStr is 4 and Insert(3, "_142210") gives "doc_142210.pdf". Without
        ' ".pdf" the index is -1 and Insert throws ArgumentOutOfRangeException.
        iLocation = InStr(sFilePath, ".pdf") - 1
        sFilePath = sFilePath.Insert(iLocation, sDate)

        Dim sDocUrl As String = oMetaData.links.document
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse
        Dim wClient As WebClient
        Dim policy As Cache.RequestCachePolicy
        Try
            request = DirectCast(WebRequest.Create(sDocUrl), HttpWebRequest)
            request.Headers.Add(HttpRequestHeader.Authorization, "Basic " + Convert.ToBase64String(data))
            request.Accept = "application/pdf"
            request.Method = "GET"
            ' The 15-second limit applies to this first request only; the WebClient download below
            ' keeps its own default timeout.
            request.Timeout = 15000
            response = DirectCast(request.GetResponse(), HttpWebResponse)
            wClient = New WebClient()
            ' NoCacheNoStore makes WebClient neither read nor fill the local cache, so a repeated
            ' download fetches a fresh copy.
            policy = New Cache.RequestCachePolicy(Cache.RequestCacheLevel.NoCacheNoStore)
            wClient.CachePolicy = policy
            ' DownloadFile returns once the file is written, and a failure propagates. The download
            ' goes to the URI reached after redirects and carries no Authorization header.
            wClient.DownloadFile(response.ResponseUri, sFilePath)
            wClient.Dispose()
            If Not response Is Nothing Then
                response.Close()
            End If
        Catch ex As Exception
            Throw ex
        End Try
        ' The returned path includes the time suffix, so it differs from the one passed in.
        FetchDocumentFromCHAsync = sFilePath
    End Function

    ''' <summary>
    ''' Turns an ISO-style created_at into six time digits. For a value whose "T" is the 11th
    ''' character, Mid takes characters 12 to 19 (the hh:mm:ss part), and removing the colons leaves
    ''' hhmmss. Text comparison lets a lowercase "t" match too.
    ''' </summary>
    Private Function GetDocumentTimestamp(ByVal sCreatedAt As String) As String
        Dim iLocation As Integer
        Dim sDate As String = ""

        iLocation = InStr(sCreatedAt, "T", CompareMethod.Text) + 1
        If iLocation > 0 Then
            sDate = Mid(sCreatedAt, iLocation, 8)
            sDate = Replace(sDate, ":", "")
        End If
        Return sDate
    End Function

    ''' <summary>
    ''' Reads a saved JSON file back as one string by joining its lines without separators, so line
    ''' breaks such as those SaveDownload inserts are dropped. Peek returns -1 at the end of the
    ''' file, and an empty file gives an empty string.
    ''' </summary>
    Public Function GetJSONStringFromFile(ByVal sPath As String) As String

        Dim oReader As IO.StreamReader = New IO.StreamReader(sPath)
        Dim sJSON As String = ""

        While oReader.Peek() > 0

            sJSON += oReader.ReadLine
        End While
        oReader.Close()
        Return sJSON
    End Function

    ''' <summary>
    ''' True when "errors" occurs anywhere after the first character, for example at index 2 in
    ''' {"errors":[...]}. A reply that merely contains the word inside a value also counts.
    ''' </summary>
    Private Function isJSONStringAnError(ByVal sJSON As String) As Boolean
        If sJSON.IndexOf("errors") > 0 Then
            isJSONStringAnError = True
        Else
            isJSONStringAnError = False
        End If
    End Function

    ''' <summary>
    ''' Fetches, saves and deserializes in one call. eType is ByVal here but is passed ByRef to the
    ''' fetch, so a failed request changes only this local copy to CHError, and both the save and
    ''' the parse then use CHError. The caller keeps its own value and must check the type of the
    ''' returned object.
    ''' </summary>
    Public Function GetObjectFromCH(ByVal eType As DownloadType, ByVal sFind1 As String, Optional ByVal sFind2 As String = "") As Object
        Dim sJSON As String
        Dim sSavePath As String

        sJSON = GetJSONStringFromCompaniesHouse(eType, sFind1, sFind2)

        ' The folder comes from the CM+\Paths\JSON setting. SaveDownload's added line breaks stay
        ' in its own copy, because strings are immutable and passed ByVal, so CreateDownloadObject
        ' parses the reply exactly as received.
        sSavePath = GetSetting("CM+", "Paths", "JSON")
        SaveDownload(sSavePath, eType, sJSON)
        Return CreateDownloadObject(sJSON, eType)
    End Function

    ''' <summary>
    ''' Paged counterpart of GetObjectFromCH with the same CHError switching; iIndex matters only
    ''' for FilingHistory.
    ''' </summary>
    Public Function GetObjectFromCompaniesHouseWithStartingIndex(ByVal eType As DownloadType, ByVal sFind1 As String, ByVal iIndex As Integer, Optional ByVal sFind2 As String = "") As Object
        Dim sJSON As String
        Dim sSavePath As String


        sJSON = GetJSONStringFromCHWithStartIndex(eType, sFind1, iIndex, sFind2)

        sSavePath = GetSetting("CM+", "Paths", "JSON")
        SaveDownload(sSavePath, eType, sJSON)
        Return CreateDownloadObject(sJSON, eType)
    End Function

    ''' <summary>
    ''' Writes sJSON to a file in folder sPath, named for the download type and the current local
    ''' date and time, with line breaks added for reading. Two saves of the same type within one
    ''' second get the same name, and the later one replaces the earlier. Write errors are rethrown.
    ''' </summary>
    Public Sub SaveDownload(ByVal sPath As String, ByVal eType As DownloadType, ByVal sJSON As String)
        Dim iSearchIndex As Integer
        Dim sTime As String
        Dim sDate As String

        Dim iLastCR As Integer
        Dim iIteration As Integer
        Dim bFinished As Boolean
        Dim iLine As Integer

        ' Adds a trailing backslash if it is missing, so the folder can be given with or without
        ' one.
        sPath = sPath.Trim()
        If Microsoft.VisualBasic.Right(sPath, 1) <> "\" Then
            sPath = sPath + "\"
        End If

        ' Both strings depend on the current culture. Removing "/" and ":" leaves only digits when
        ' the culture uses those separators, so a long time of 14:22:10 becomes 142210; other
        ' separators remain in the file name.
        sDate = Now.ToShortDateString
        sTime = Now.ToLongTimeString
        sDate = sDate.Replace("/", "")
        sTime = sTime.Replace(":", "")
        Select Case eType
            Case DownloadType.CompanyProfile
                sPath = sPath + "companyprofiledownload_" + sDate + "_" + sTime + ".txt"
            Case DownloadType.Officers
                sPath = sPath + "officersdownload_" + sDate + "_" + sTime + ".txt"
            Case DownloadType.FilingHistory
                sPath = sPath + "filinghistorydownload_" + sDate + "_" + sTime + ".txt"
            Case DownloadType.FilingHistoryItem
                sPath = sPath + "filinghistoryitemdownload_" + sDate + "_" + sTime + ".txt"
            Case DownloadType.DocumentMetaData
                sPath = sPath + "documentMetadatadownload_" + sDate + "_" + sTime + ".txt"
            Case DownloadType.DocumentContent
                sPath = sPath + "documentcontentdownload_" + sDate + "_" + sTime + ".txt"
            Case DownloadType.RegisteredOffice
                sPath = sPath + "registeredofficedownload_" + sDate + "_" + sTime + ".txt"
            Case DownloadType.SearchCompany
                sPath = sPath + "searchcompanydownload_" + sDate + "_" + sTime + ".txt"
            Case DownloadType.CHError
                sPath = sPath + "errordownload_" + sDate + "_" + sTime + ".txt"
            Case DownloadType.CorporatePSC, DownloadType.IndividualPSC, DownloadType.LegalPersonPSC, DownloadType.ListPSC, DownloadType.StatementPSC, DownloadType.ListStatementPSC, DownloadType.SuperSecurePSC
                sPath = sPath + "pscdownload_" + sDate + "_" + sTime + ".txt"
            Case DownloadType.Insovency
                sPath = sPath + "insolvencydownload_" + sDate + "_" + sTime + ".txt"
            ' Every type with no case of its own is saved under its type name.
            Case DownloadType.Charges
                sPath = sPath + "chargesdownload_" + sDate + "_" + sTime + ".txt"
            Case Else
                sPath = sPath + eType.ToString().ToLower() + "download_" + sDate + "_" + sTime + ".txt"
        End Select

        ' The three loops below track 1-based InStr positions, while String.Insert takes 0-based
        ' indexes; the +1, -1 and +4 offsets reconcile the two.
        iLastCR = 1
        iIteration = 1
        iSearchIndex = 1
        iLine = 1
        bFinished = False
        While iLastCR < sJSON.Length - 1 And bFinished = False
            iLine = iLine + 1
            ' A comma at 1-based position p sits at 0-based index p-1, so Insert(p) puts CRLF just
            ' after it. The next search starts at p+1, the inserted CR, so the same comma is not
            ' found again. For "{a,b}", the comma is at 3, the text becomes "{a," CRLF "b}", and
            ' the search resumes at 4. Commas inside string values are split too.
            iLastCR = InStr(iLastCR, sJSON, ",", CompareMethod.Text)
            If iLastCR = 0 Then
                bFinished = True
            Else
                sJSON = sJSON.Insert(iLastCR, vbCrLf)
            End If
            iLastCR = iLastCR + 1
        End While
        bFinished = False
        While iIteration < sJSON.Length - 1 And bFinished = False
            ' A brace at 1-based position p gets CRLF inserted before it at index p-1, which moves
            ' the brace to p+2. Adding 4 resumes the search past the brace, so each opening brace
            ' starts a new line only once.
            iIteration = InStr(iIteration, sJSON, "{", CompareMethod.Text)
            If iIteration > 0 Then
                sJSON = sJSON.Insert(iIteration - 1, vbCrLf)
            Else
                bFinished = True
            End If
            iIteration = iIteration + 4
        End While
        bFinished = False
        While iSearchIndex < sJSON.Length - 1 And bFinished = False
            ' Closing braces get the same treatment. A "}," pair left by the comma pass ends with
            ' the brace on a new line and the comma still after it.
            iSearchIndex = InStr(iSearchIndex, sJSON, "}", CompareMethod.Text)
            If iSearchIndex > 0 Then
                sJSON = sJSON.Insert(iSearchIndex - 1, vbCrLf)
            Else
                bFinished = True
            End If
            iSearchIndex = iSearchIndex + 4
        End While

        Try
            ' StreamWriter creates or overwrites the file as UTF-8 and throws if the folder does
            ' not exist.
            Using updatecsv As New IO.StreamWriter(sPath)
                updatecsv.Write(sJSON)
                updatecsv.Close()
            End Using
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Selects both the endpoint and the target class. CHError is not a request type; the fetch
    ''' methods switch to it after a failed request. SaveDownload's fallback file names use the
    ''' lowercased member name, so renaming a member changes those names.
    ''' </summary>
    Public Enum DownloadType

        CompanyProfile = 1
        RegisteredOffice = 2
        Officers = 3
        FilingHistory = 4
        Insovency = 5
        Charges = 6
        CHError = 7
        SearchCompany = 8
        SearchDisqOfficer = 9
        SearchOfficer = 10

        CorporatePSC = 11
        IndividualPSC = 12
        LegalPersonPSC = 13
        ListPSC = 14
        StatementPSC = 15
        ListStatementPSC = 16
        SuperSecurePSC = 17

        DocumentContent = 18
        DocumentMetaData = 19
        FilingHistoryItem = 20
    End Enum

End Class
