' The portal stand-in's data and its answers to the file service's calls (modPortal.vb serves them).
' Its data folder holds portal.xml: the partner's clients (id, name, reference, status, internal id,
' the client's e-approval consent) with their users, and the files sent to them (id, client, name,
' description, whether approval was asked and of which type, status, last activity and its user,
' rejection reason); files/<id>/ keeps each file's bytes. A client approves or rejects a file on the
' portal itself: here, in that file's status, activity, activityUser and rejection attributes.
' The answers carry their data in SOAP headers, as the service sends them.
Imports System.IO
Imports System.Xml
Imports <xmlns:s="http://schemas.xmlsoap.org/soap/envelope/">
Imports <xmlns:t="http://tempuri.org/">
Imports <xmlns:a="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts">

Public Class Portal

    Private Const FaultNamespace As String = "http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"
    ''' <summary>A search key of SearchClients and the client attribute it is matched with.</summary>
    Private Shared ReadOnly SearchKeys As New Dictionary(Of String, String) From {{"Name", "name"}, {"ClientCompanyGuid", "id"}, {"VisibleId", "reference"}}

    Private ReadOnly m_Folder As String
    Private ReadOnly m_Username As String
    Private ReadOnly m_Password As String
    Private ReadOnly m_Lock As New Object

    Public Sub New(ByVal pFolder As String, ByVal pUsername As String, ByVal pPassword As String)
        m_Folder = pFolder
        m_Username = pUsername
        m_Password = pPassword
    End Sub

    ''' <summary>A SOAP call's answer: 200 with its reply, or 500 with the service's fault.</summary>
    Public Function Answer(ByVal pAction As String, ByVal pRequest As XDocument, ByVal pSite As String, ByRef pReply As XDocument) As Integer
        Dim lOperation As String = pAction.Substring(pAction.LastIndexOf("/"c) + 1)
        Dim lCall As XElement = pRequest.Root.<s:Header>.FirstOrDefault()
        Dim lBody As XElement = pRequest.Root.<s:Body>.Elements().First()
        SyncLock m_Lock
            Try
                Select Case lOperation
                    Case "GetSiteStatus"
                        pReply = Envelope({}, <t:GetSiteStatusResponse><t:GetSiteStatusResult>Online</t:GetSiteStatusResult></t:GetSiteStatusResponse>)
                    Case "GenerateLoginToken"
                        LogIn(lBody.<t:Username>.Value, lBody.<t:Password>.Value)
                        pReply = Envelope({}, <t:GenerateLoginTokenResponse><t:GenerateLoginTokenResult><%= Guid.NewGuid().ToString() %></t:GenerateLoginTokenResult></t:GenerateLoginTokenResponse>)
                    Case Else
                        LogIn(lCall.<t:Username>.Value, lCall.<t:Password>.Value)
                        Dim lData As XElement = Load()
                        Dim lResult As String = Nothing
                        Dim lHeaders As IEnumerable(Of XElement) = Answer(lOperation, lCall, lData, pSite, lResult)
                        lData.Save(Path.Combine(m_Folder, "portal.xml"))
                        pReply = Envelope(lHeaders, New XElement(GetXmlNamespace(t) + lResult))
                End Select
                Return 200
            Catch ex As PortalFault
                pReply = Envelope({}, <s:Fault>
                                          <faultcode>s:Client</faultcode>
                                          <faultstring xml:lang="en-GB"><%= ex.Message %></faultstring>
                                          <detail><%= New XElement(XNamespace.Get(FaultNamespace) + ex.Detail, New XElement(XNamespace.Get(FaultNamespace) + "problemField", ex.Message)) %></detail>
                                      </s:Fault>)
                Return 500
            End Try
        End SyncLock
    End Function

    ''' <summary>The answer headers of a call whose data travel in headers, and its result's name.</summary>
    Private Function Answer(ByVal pOperation As String, ByVal pCall As XElement, ByVal pData As XElement, ByVal pSite As String, ByRef pResult As String) As IEnumerable(Of XElement)
        Select Case pOperation
            Case "GetClientInformation"
                pResult = "ClientInformationResult"
                Return {<t:clientInformationList><%= From c In pData.<client> Select ClientInfo(c) %></t:clientInformationList>}

            Case "SearchClients"
                ' A client is found by any of the criteria that has a value.
                pResult = "ClientSearchResult"
                Dim lCriteria = pCall.<t:SearchCriteriaList>.<a:SearchCriteria>.Where(Function(k) Not String.IsNullOrEmpty(k.<a:SearchValue>.Value))
                Return {<t:SearchResultList><%= From c In pData.<client>
                                                Where lCriteria.Any(Function(k) c.Attribute(SearchKeys(k.<a:SearchKey>.Value)).Value = k.<a:SearchValue>.Value)
                                                Select ClientInfo(c) %></t:SearchResultList>}

            Case "CreateClient"
                pResult = "CreateClientResult"
                Dim lId As String = Guid.NewGuid().ToString()
                pData.Add(<client id=<%= lId %> name=<%= pCall.<t:ClientName>.Value %> reference=<%= pCall.<t:ClientReference>.Value %> status="Active"
                              internalId=<%= pData.<client>.Count() + 1 %> consent="false" notifications=<%= pCall.<t:EmailNotificationsOn>.Value %>/>)
                Return {<t:ClientCompanyIdentifier><%= lId %></t:ClientCompanyIdentifier>}

            Case "AddClientUsers"
                pResult = "ClientUserAddResult"
                Dim lAdded = pCall.<t:ClientDetailsList>.<a:ClientUserAdditionItem>.ToList()
                For Each lUser As XElement In lAdded
                    Client(pData, lUser.<a:ClientCompanyIdentifier>.Value).Add(
                        <user firstName=<%= lUser.<a:FirstName>.Value %> lastName=<%= lUser.<a:LastName>.Value %> email=<%= lUser.<a:Email>.Value %>
                            notifications=<%= lUser.<a:ReceiveNotifications>.Value %>/>)
                Next
                Return {<t:AddedClientDetailsList><%= lAdded %></t:AddedClientDetailsList>, <t:NumberAdded><%= lAdded.Count %></t:NumberAdded>}

            Case "UploadFileRequest"
                ' The file is sent by PUT to the token's address, then completed.
                pResult = "FileUploadRequestResult"
                Dim lClient As XElement = Client(pData, pCall.<t:ClientCompanyId>.Value)
                Dim lId As String = Guid.NewGuid().ToString()
                pData.Add(<file id=<%= lId %> client=<%= lClient.@id %> name=<%= Path.GetFileName(pCall.<t:FileName>.Value) %> description=<%= pCall.<t:FileDescription>.Value %>
                              eApproval=<%= pCall.<t:eApprovalUpload>.Value %> approvalType=<%= pCall.<t:ApprovalType>.Value %> message=<%= pCall.<t:CustomApprovalMessage>.Value %>/>)
                Return {<t:ClientCompanyIdentifier><%= lClient.@id %></t:ClientCompanyIdentifier>, <t:FileIdentifier><%= lId %></t:FileIdentifier>,
                        <t:UploadToken><%= pSite & "/upload/" & lId %></t:UploadToken>}

            Case "UploadFileComplete"
                pResult = "FileUploadResult"
                Dim lFile As XElement = pData.<file>.FirstOrDefault(Function(f) f.@id = pCall.<t:UploadedFileId>.Value)
                If lFile Is Nothing OrElse Not File.Exists(FilePath(lFile)) Then Throw New PortalFault("DFFileDoesNotExistFault", "The file has not been uploaded.")
                lFile.@status = If(lFile.@eApproval = "true", "ApprovalRequested", "")
                lFile.@activity = XmlConvert.ToString(Now, XmlDateTimeSerializationMode.Local)
                lFile.@activityUser = m_Username
                Return {<t:ClientCompanyIdentifier><%= lFile.@client %></t:ClientCompanyIdentifier>, <t:FileIdentifier><%= lFile.@id %></t:FileIdentifier>,
                        <t:FileName><%= lFile.@name %></t:FileName>, <t:FileSize><%= New FileInfo(FilePath(lFile)).Length %></t:FileSize>, <t:Success>true</t:Success>}

            Case "GetFilesInformation"
                ' The completed files whose last activity falls in the window, of every client or of
                ' the one whose reference is given.
                pResult = "FileInformationResult2"
                Dim lStart As Date = XmlConvert.ToDateTime(pCall.<t:StartDateTime>.Value, XmlDateTimeSerializationMode.Local)
                Dim lEnd As Date = XmlConvert.ToDateTime(pCall.<t:EndDateTime>.Value, XmlDateTimeSerializationMode.Local)
                Dim lReference As String = pCall.<t:ClientReference>.Value
                Dim lFiles = (From f In pData.<file>
                              Where f.@activity IsNot Nothing AndAlso (String.IsNullOrEmpty(lReference) OrElse Client(pData, f.@client).@reference = lReference)
                              Let d = XmlConvert.ToDateTime(f.@activity, XmlDateTimeSerializationMode.Local)
                              Where d >= lStart AndAlso d <= lEnd
                              Select <a:FileInformation2>
                                         <a:FileDescription><%= f.@description %></a:FileDescription>
                                         <a:FileIdentifier><%= f.@id %></a:FileIdentifier>
                                         <a:FileName><%= f.@name %></a:FileName>
                                         <a:eApprovalLastActivity><%= f.@activity %></a:eApprovalLastActivity>
                                         <a:eApprovalLastActivityUser><%= f.@activityUser %></a:eApprovalLastActivityUser>
                                         <a:eApprovalRejectionReason><%= f.@rejection %></a:eApprovalRejectionReason>
                                         <a:eApprovalStatus><%= f.@status %></a:eApprovalStatus>
                                         <a:eApprovalType><%= f.@approvalType %></a:eApprovalType>
                                     </a:FileInformation2>).ToList()
                Return {<t:fileUploadList2><%= lFiles %></t:fileUploadList2>, <t:TotalFileCount><%= lFiles.Count %></t:TotalFileCount>}
        End Select
        Throw New PortalFault("DFDefaultFault", "The operation " & pOperation & " is not served here.")
    End Function

    ''' <summary>Keeps the bytes PUT to a file's upload address (the token UploadFileRequest gave).</summary>
    Public Function Upload(ByVal pAddress As String, ByVal pBytes As Byte()) As Boolean
        SyncLock m_Lock
            Dim lFile As XElement = Load().<file>.FirstOrDefault(Function(f) "/upload/" & f.@id = pAddress)
            If lFile Is Nothing Then Return False
            Directory.CreateDirectory(Path.GetDirectoryName(FilePath(lFile)))
            File.WriteAllBytes(FilePath(lFile), pBytes)
            Return True
        End SyncLock
    End Function

    Private Sub LogIn(ByVal pUsername As String, ByVal pPassword As String)
        If pUsername <> m_Username OrElse pPassword <> m_Password Then Throw New PortalFault("DFUserInvalid", "The user name or password is not valid.")
    End Sub

    Private Function Load() As XElement
        Dim lPath As String = Path.Combine(m_Folder, "portal.xml")
        Return If(File.Exists(lPath), XElement.Load(lPath), <portal/>)
    End Function

    Private Shared Function Client(ByVal pData As XElement, ByVal pId As String) As XElement
        Dim lClient As XElement = pData.<client>.FirstOrDefault(Function(c) c.@id = pId)
        If lClient Is Nothing Then Throw New PortalFault("DFClientNotExist", "The client does not exist.")
        Return lClient
    End Function

    Private Function FilePath(ByVal pFile As XElement) As String
        Return Path.Combine(m_Folder, "files", pFile.@id, pFile.@name)
    End Function

    Private Shared Function ClientInfo(ByVal pClient As XElement) As XElement
        Return <a:ClientInfo>
                   <a:ClientCompanyIdentifier><%= pClient.@id %></a:ClientCompanyIdentifier>
                   <a:ClientName><%= pClient.@name %></a:ClientName>
                   <a:ClientStatus><%= pClient.@status %></a:ClientStatus>
                   <a:BrarozoClientType>0</a:BrarozoClientType>
                   <a:BrarozoInternalId><%= pClient.@internalId %></a:BrarozoInternalId>
                   <a:BrarozoVisibleId><%= pClient.@reference %></a:BrarozoVisibleId>
                   <a:eApprovalClientConsentGiven><%= pClient.@consent %></a:eApprovalClientConsentGiven>
               </a:ClientInfo>
    End Function

    Private Shared Function Envelope(ByVal pHeaders As IEnumerable(Of XElement), ByVal pBody As XElement) As XDocument
        Return New XDocument(<s:Envelope><s:Header><%= pHeaders %></s:Header><s:Body><%= pBody %></s:Body></s:Envelope>)
    End Function

    ''' <summary>A fault of the service: its detail's name (the fault type) and its problem text.</summary>
    Private Class PortalFault
        Inherits Exception

        Public ReadOnly Detail As String

        Public Sub New(ByVal pDetail As String, ByVal pMessage As String)
            MyBase.New(pMessage)
            Detail = pDetail
        End Sub
    End Class

End Class
