Imports System.Net
Imports System.IO
Imports System.Xml
Namespace General
''' <summary>
''' Posts a prepared XML file to the given gateway URL and writes the gateway's XML reply over the
''' path supplied by the caller.
''' </summary>
Public Class General_HMRC

#Region "General Functions"

    Public Sub New()
        ' The SendToHMRC overloads post to their sPoint argument and never read this endpoint.
        _ResponseEndPoint = Transport.HMRC_SubmissionPoint
    End Sub
    Private _ResponseEndPoint As String
    Public Property ResponseEndPoint() As String
        Get
            Return _ResponseEndPoint
        End Get
        Set(ByVal value As String)
            _ResponseEndPoint = value
        End Set
    End Property

    Public Function SendToHMRC(ByVal xmlFilePathIn As String, ByVal xmlFileLocation As String, ByVal sPoint As String) As Boolean
        Try
            Dim sXml As New XmlDocument
            Dim url As New System.Uri(sPoint)
            Dim request As HttpWebRequest
            Dim requestWriter As StreamWriter
            Dim todayDateISO As DateTime = Now.Date
            Dim todayDateTimeShort As String = todayDateISO.ToString("ddMMMyyyy")
            Dim todayTimeShort As String = Hour(Now).ToString & "_" & Minute(Now).ToString & "_" & Second(Now).ToString


            ' Load the xml file in to the DOM parser
            sXml.PreserveWhitespace = True
            ' With no resolver, Load does not fetch external DTDs or entities named in the file.
            sXml.XmlResolver = Nothing
            sXml.Load(xmlFilePathIn)

            ' Get the complete xml document with header
            Dim sXmlString As String = sXml.OuterXml

            Try
                'Create the request
                request = DirectCast(WebRequest.Create(url), HttpWebRequest)
                request.Method = "POST"
                ' Set 5 min Timeout
                request.Timeout = 300000


            Catch ex As Exception
                Throw New Exception("Send To HMRC Failed! (Create Web Request)")
            End Try

            ' Write to the request
            requestWriter = New StreamWriter(request.GetRequestStream)


            Try
                requestWriter.Write(sXmlString)
                ' Closing the writer flushes it and closes the request stream. GetResponse needs
                ' the body to be complete before it is called.
                requestWriter.Close()
            Catch ex As Exception
                Throw New Exception("Send To HMRC Failed! (Send Web Request)")
            End Try


            ' try and receive and parse the response form the partner
            Try

                ' Receive the response from the Partner
                Dim response As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)
                Dim responseReader As New StreamReader(response.GetResponseStream)

                ' Parse the Response
                sXml.LoadXml(responseReader.ReadToEnd)
                ' Closed once read, so that its connection is given back (Mono keeps it until then: the third request to the gateway waited for one).
                response.Close()


                ' response Filename
                Dim sResponseFilename As String = xmlFileLocation


                ' Save the file
                sXml.Save(sResponseFilename)

            Catch ex As Exception
                Throw New Exception("Send To HMRC Failed! (Receive Web Response)")
            End Try

            ' False is returned even after the reply has been saved. Callers can only treat the
            ' absence of an exception as success.
            Return False


        Catch ex As Exception
            If ex.Message.Contains("network path not found") Then
                Throw New Exception("Network Path not found.")

            ElseIf ex.Message.Contains("An error occurred while parsing") Then
                Throw New Exception(ex.Message & vbCrLf & "An error occurred while parsing entities.")

            ElseIf ex.Message.Contains("The remote server returned an error") Then
                Throw New Exception(ex.Message.ToString & vbCrLf & "Please check that you are connected to internet.")
            Else
                Throw New Exception(ex.Message.ToString & " Check your internet settings ")

            End If

        End Try

    End Function

    ''' <summary>
    ''' Same as the three-argument overload, but it also logs the request and the reply through
    ''' R64_8Submission against the selected client's RefNo and stage eSub.
    ''' </summary>
    Public Function SendToHMRC(ByVal xmlFilePathIn As String, ByVal xmlFileLocation As String, ByVal sPoint As String, ByVal eSub As ClientManager_BLL.Utility.SubmissionStage, ByVal bSave As Boolean) As Boolean
        Try
            Dim sXml As New XmlDocument
            Dim url As New System.Uri(sPoint)
            Dim request As HttpWebRequest
            Dim requestWriter As StreamWriter
            Dim todayDateISO As DateTime = Now.Date
            Dim todayDateTimeShort As String = todayDateISO.ToString("ddMMMyyyy")
            Dim todayTimeShort As String = Hour(Now).ToString & "_" & Minute(Now).ToString & "_" & Second(Now).ToString


            ' Load the xml file in to the DOM parser
            sXml.PreserveWhitespace = True
            ' With no resolver, Load does not fetch external DTDs or entities named in the file.
            sXml.XmlResolver = Nothing
            sXml.Load(xmlFilePathIn)

            ' Get the complete xml document with header
            Dim sXmlString As String = sXml.OuterXml

            Try
                'Create the request
                request = DirectCast(WebRequest.Create(url), HttpWebRequest)
                request.Method = "POST"
                ' Set 5 min Timeout
                request.Timeout = 300000


            Catch ex As Exception
                Throw New Exception("Send To HMRC Failed! (Create Web Request)")
            End Try

            Dim R64_Save As New ClientManager_BLL.R64_8Submission
            ' bSave is set to True whatever the caller passed, so both log calls always receive
            ' True.
            bSave = True
            ' The outgoing XML is logged before the post, so an entry exists even when sending or
            ' receiving fails afterwards.
            R64_Save.LogR64_8Submission(sXmlString, General_SelectedClient.RefNo, eSub, bSave)

            ' Write to the request
            requestWriter = New StreamWriter(request.GetRequestStream)


            Try
                requestWriter.Write(sXmlString)
                ' Closing the writer flushes it and closes the request stream. GetResponse needs
                ' the body to be complete before it is called.
                requestWriter.Close()
            Catch ex As Exception
                Throw New Exception("Send To HMRC Failed! (Send Web Request)")
            End Try


            ' try and receive and parse the response form the partner
            Try

                ' Receive the response from the Partner
                Dim response As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)
                Dim responseReader As New StreamReader(response.GetResponseStream)

                ' Parse the Response
                sXml.LoadXml(responseReader.ReadToEnd)
                ' Closed once read, so that its connection is given back (Mono keeps it until then: the third request to the gateway waited for one).
                response.Close()


                ' response Filename
                Dim sResponseFilename As String = xmlFileLocation


                ' Save the file
                sXml.Save(sResponseFilename)

                ' save R64_Save
                R64_Save.LogR64_8Submission(sXml.OuterXml, General_SelectedClient.RefNo, eSub, bSave)
            Catch ex As Exception
                Throw New Exception("Send To HMRC Failed! (Receive Web Response)")
            End Try

            Return False


        Catch ex As Exception
            If ex.Message.Contains("network path not found") Then
                Throw New Exception("Network Path not found.")

            ElseIf ex.Message.Contains("An error occurred while parsing") Then
                Throw New Exception(ex.Message & vbCrLf & "An error occurred while parsing entities.")

            ElseIf ex.Message.Contains("The remote server returned an error") Then
                Throw New Exception(ex.Message.ToString & vbCrLf & "Please check that you are connected to internet.")
            Else
                Throw New Exception(ex.Message.ToString & " Check your internet settings ")

            End If

        End Try

    End Function

#End Region

End Class

''' <summary>
''' Posts a prepared XML file to the Companies House gateway and saves the reply under a name built
''' from the input path.
''' </summary>
Public Class CompaniesHouse

#Region "General"
    Private _ResponseEndPoint As String
    Private _PollInterval As String

    Public Property ResponseEndPoint() As String
        Get
            Return _ResponseEndPoint
        End Get
        Set(ByVal value As String)
            _ResponseEndPoint = value
        End Set
    End Property

    ''' <summary>
    ''' The value is held as a string and converted in both directions, so a non-numeric stored
    ''' value fails on Get.
    ''' </summary>
    Public Property PollInterval() As Integer
        Get
            Return _PollInterval
        End Get

        Set(ByVal value As Integer)
            _PollInterval = value
        End Set
    End Property


    Public Sub New()
        _PollInterval = Transport.CH_Default_PollInterval

        ' A stored value of "1" selects the test gateway. When the setting is missing, the default
        ' "0" selects the live endpoint.
        If GetSetting("CM+", "Controls", "PMUseTestGateway", "0") = "1" Then
            _ResponseEndPoint = GetSetting("CM+", "Controls", "CHTestGatewayUrl", Transport.CH_Default_EndPoint_Alpha)
        Else
            _ResponseEndPoint = GetSetting("CM+", "Controls", "CHGatewayUrl", Transport.CH_Default_EndPoint)
        End If
    End Sub

#End Region

#Region "General Functions"
    Public Function SendToCompaniesHouse(ByVal xmlFilePathIn As String) As Boolean
        Try
            Dim sXml As New XmlDocument
            Dim url As New System.Uri(ResponseEndPoint)


            ' Load the xml file in to the DOM parser
            sXml.PreserveWhitespace = True
            ' With no resolver, Load does not fetch external DTDs or entities named in the file.
            sXml.XmlResolver = Nothing
            sXml.Load(xmlFilePathIn)

            ' Get the complete xml document with header
            Dim sXmlString As String = sXml.OuterXml

            Dim request As HttpWebRequest
            Try
                'Create the request
                request = DirectCast(WebRequest.Create(url), HttpWebRequest)
                request.Method = "POST"
                ' Set 5 min Timeout
                request.Timeout = 300000

            Catch ex As Exception
                Throw New Exception("Send To CompaniesHouse Failed! (Create Web Request)")
            End Try

            Dim requestWriter As StreamWriter
            ' Write to the request
            requestWriter = New StreamWriter(request.GetRequestStream)

            Try
                requestWriter.Write(sXmlString)
                ' Closing the writer flushes it and closes the request stream. GetResponse needs
                ' the body to be complete before it is called.
                requestWriter.Close()
            Catch ex As Exception
                Throw New Exception("Send To CompaniesHouse Failed! (Send Web Request)")
            End Try

            ' try and receive and parse the response form the partner
            Try
                ' Receive the response from the Partner
                Dim response As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)
                Dim responseReader As New StreamReader(response.GetResponseStream)


                ' Parse the Response
                sXml.LoadXml(responseReader.ReadToEnd)
                ' Closed once read, so that its connection is given back (Mono keeps it until then: the third request to the gateway waited for one).
                response.Close()

                ' response Filename
                Dim sResponseFilename As String = BuildResponseFile(xmlFilePathIn, CustomerGlobal.CH_Postfix)


                ' Save the file
                sXml.Save(sResponseFilename)

            Catch ex As Exception
                Throw New Exception("Send To CompaniesHouse Failed! (Receive Web Response)")
            End Try

            ' False is returned even after the reply has been saved. Success shows only as no
            ' exception.
            Return False


        Catch ex As Exception
            If ex.Message.Contains("network path not found") Then
                Throw New Exception("Network Path not found.")

            ElseIf ex.Message.Contains("An error occurred while parsing") Then
                Throw New Exception(ex.Message & vbCrLf & "An error occurred while parsing entities.")

            ElseIf ex.Message.Contains("The remote server returned an error") Then
                Throw New Exception(ex.Message.ToString & vbCrLf & "Please check that you are connected to internet.")

            Else
                Throw New Exception(ex.Message.ToString & " Check your internet settings ")
            End If
        End Try


    End Function

#End Region

End Class

End Namespace
