' Stand-in for three outside servers that can't be had here, answered by one program on 127.0.0.1 from a data file
' of the companies it holds (companies.xml, see Register.vb):
'  - the Companies House XML gateway: a GovTalk envelope POSTed. It checks the presenter's authentication against the
'    presenter it was given, answers CompanyDetails and CompanyDataRequest from its companies, takes each form
'    submission under its number, applies an accepted form to the company, and answers GetSubmissionStatus and
'    StatusAck from what it received (ACCEPT, or REJECT with the rule the form broke);
'  - the HMRC Transaction Engine of the 64-8 agent authorisation (TaxGateway.vb): submission, acknowledgement, poll,
'    delete, checked against the agent credentials it was given;
'  - the Companies House REST API that 007 calls (RestApi.vb): company profile, officers, PSCs, filing history and
'    the filed documents, for the API key it was given.
' Arguments: --port N --data FILE --presenter ID AUTHCODE --hmrc USER PASSWORD --api-key KEY (start.sh gives them).

Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Text

Public Module Gateway

    Friend ReadOnly Envelope As XNamespace = "http://www.govtalk.gov.uk/CM/envelope"
    Friend ReadOnly Xmlgw As XNamespace = "http://xmlgw.companieshouse.gov.uk"

    ''' <summary>The credentials the stand-in accepts, its address and the companies it holds.</summary>
    Friend PresenterID, PresenterCode, HmrcUser, HmrcPassword, ApiKey, BaseUrl As String
    Friend Companies As Register

    Public Sub Main(ByVal args() As String)
        Dim port As String = "8790"
        Dim dataFile As String = "companies.xml"
        For i As Integer = 0 To args.Length - 1
            Select Case args(i)
                Case "--port" : port = args(i + 1)
                Case "--data" : dataFile = args(i + 1)
                Case "--presenter" : PresenterID = args(i + 1) : PresenterCode = args(i + 2)
                Case "--hmrc" : HmrcUser = args(i + 1) : HmrcPassword = args(i + 2)
                Case "--api-key" : ApiKey = args(i + 1)
            End Select
        Next
        BaseUrl = "http://127.0.0.1:" & port
        Companies = New Register(dataFile)

        Dim listener As New TcpListener(IPAddress.Loopback, CInt(port))
        listener.Start()
        Console.WriteLine("Companies House and HMRC gateway stand-in at " & BaseUrl & " with " & dataFile)
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Dim request As HttpRequest = Nothing
                Try
                    request = New HttpRequest(client.GetStream())
                    Answer(request)
                Catch ex As Exception
                    Console.Error.WriteLine(ex.ToString())
                    If request IsNot Nothing Then request.Send(500, "text/plain", Encoding.UTF8.GetBytes(ex.Message))
                End Try
            End Using
        Loop
    End Sub

    ''' <summary>
    ''' A GET is a REST call, or, sent through the stand-in as a proxy, the program's check that the internet can be
    ''' reached; a POST is a GovTalk envelope, for HMRC when its class is a tax class.
    ''' </summary>
    Private Sub Answer(ByVal request As HttpRequest)
        If request.ProxiedHost IsNot Nothing Then
            ' Only the connectivity check is answered: nothing else is reached through the stand-in.
            If request.Method = "GET" AndAlso request.ProxiedHost = "www.google.com" Then
                request.Send(200, "text/html", Encoding.UTF8.GetBytes("<html><body>reachable</body></html>"))
            Else
                request.Send(502, "text/plain", Encoding.UTF8.GetBytes("Only the gateways are answered here."))
            End If
            Return
        End If
        If request.Method = "GET" Then
            RestApi.Answer(request)
            Return
        End If
        Dim message As XDocument = XDocument.Parse(Encoding.UTF8.GetString(request.Body))
        Dim messageClass As String = CStr(Details(message).Element(Envelope + "Class"))
        Console.WriteLine(Now.ToString("HH:mm:ss") & " " & messageClass & " " & CStr(Details(message).Element(Envelope + "Qualifier")))
        Dim reply As XDocument = If(messageClass.StartsWith("IR-"), TaxGateway.Answer(message), CompaniesHouse(message, messageClass))
        request.Send(200, "text/xml; charset=utf-8", Encoding.UTF8.GetBytes(reply.Declaration.ToString() & reply.ToString(SaveOptions.DisableFormatting)))
    End Sub

    Friend Function Details(ByVal message As XDocument) As XElement
        Return message.Root.Element(Envelope + "Header").Element(Envelope + "MessageDetails")
    End Function

    ''' <summary>Lower-case hex MD5 of the text, as the presenter's ID and code travel in the envelope.</summary>
    Friend Function Md5Hex(ByVal text As String) As String
        Using hasher As MD5 = MD5.Create()
            Return String.Concat(hasher.ComputeHash(Encoding.UTF8.GetBytes(text)).Select(Function(b) b.ToString("x2")))
        End Using
    End Function

    ''' <summary>
    ''' The Companies House gateway: every message needs the presenter's ID and authentication code (their MD5 hashes,
    ''' as the envelope carries them); then its class says what is asked.
    ''' </summary>
    Private Function CompaniesHouse(ByVal request As XDocument, ByVal messageClass As String) As XDocument
        Dim transactionID As String = CStr(Details(request).Element(Envelope + "TransactionID"))
        Dim authentication As XElement = request.Root.Element(Envelope + "Header").Element(Envelope + "SenderDetails")?.Element(Envelope + "IDAuthentication")
        Dim senderID As String = CStr(authentication?.Element(Envelope + "SenderID"))
        Dim value As String = CStr(authentication?.Element(Envelope + "Authentication")?.Element(Envelope + "Value"))
        If senderID <> Md5Hex(PresenterID) OrElse value <> Md5Hex(PresenterCode) Then
            Return Reply(messageClass, "error", transactionID, Nothing, GovTalkError("502", "fatal", "Authentication Failure", "IDAuthentication"))
        End If

        Dim payload As XElement = request.Root.Element(Envelope + "Body").Elements().FirstOrDefault()
        Select Case messageClass
            Case "CompanyDetails"
                Dim company As XElement = Companies.Find(CStr(payload.Elements().First(Function(e) e.Name.LocalName = "CompanyNumber")))
                If company Is Nothing Then Return Reply(messageClass, "error", transactionID, Nothing, GovTalkError("9999", "business", "Company not found", "CompanyNumber"))
                Return Reply(messageClass, "response", transactionID, Companies.CompanyDetails(company))
            Case "CompanyDataRequest"
                Dim company As XElement = Companies.Find(Register.Sent(CStr(payload.Element(Xmlgw + "CompanyNumber")), CStr(payload.Element(Xmlgw + "CompanyType"))))
                If company Is Nothing OrElse Not Companies.AuthenticationCodeFits(company, CStr(payload.Element(Xmlgw + "CompanyAuthenticationCode"))) Then
                    Return Reply(messageClass, "error", transactionID, Nothing, GovTalkError("9999", "business", "Company number or authentication code not recognised", "CompanyAuthenticationCode"))
                End If
                Return Reply(messageClass, "response", transactionID, InEnvelope(Companies.CompanyData(company)))
            Case "GetSubmissionStatus"
                Dim number As String = CStr(payload.Element(Xmlgw + "SubmissionNumber"))
                Return Reply(messageClass, "response", transactionID, InEnvelope(Companies.SubmissionStatus(PresenterID, number)))
            Case "StatusAck"
                Companies.Acknowledge(PresenterID)
                Return Reply(messageClass, "response", transactionID, Nothing)
            Case Else
                ' A form: FormSubmission with its header and the form.
                Dim problem As String = Companies.Submit(PresenterID, payload)
                If problem IsNot Nothing Then Return Reply(messageClass, "error", transactionID, Nothing, GovTalkError("9999", "business", problem, "SubmissionNumber"))
                Return Reply(messageClass, "acknowledgement", transactionID, Nothing)
        End Select
    End Function

    Friend Function GovTalkError(ByVal number As String, ByVal type As String, ByVal text As String, ByVal location As String) As XElement
        Return New XElement(Envelope + "GovTalkErrors", New XElement(Envelope + "Error",
                            New XElement(Envelope + "RaisedBy", "Gateway"), New XElement(Envelope + "Number", number),
                            New XElement(Envelope + "Type", type), New XElement(Envelope + "Text", text),
                            New XElement(Envelope + "Location", location)))
    End Function

    ''' <summary>
    ''' A reply envelope: class, qualifier, the message details given (the request's transaction, or HMRC's function and
    ''' correlation), the gateway's time, any errors and the body.
    ''' </summary>
    Friend Function Reply(ByVal version As String, ByVal messageClass As String, ByVal qualifier As String, ByVal details As Object, ByVal body As Object, Optional ByVal errors As XElement = Nothing) As XDocument
        Return New XDocument(New XDeclaration("1.0", "UTF-8", Nothing),
            New XElement(Envelope + "GovTalkMessage",
                New XElement(Envelope + "EnvelopeVersion", version),
                New XElement(Envelope + "Header",
                    New XElement(Envelope + "MessageDetails",
                        New XElement(Envelope + "Class", messageClass),
                        New XElement(Envelope + "Qualifier", qualifier),
                        details,
                        New XElement(Envelope + "GatewayTimestamp", Now.ToString("yyyy-MM-ddTHH:mm:ss"))),
                    New XElement(Envelope + "SenderDetails")),
                New XElement(Envelope + "GovTalkDetails", New XElement(Envelope + "Keys"), errors),
                New XElement(Envelope + "Body", body)))
    End Function

    ''' <summary>A Companies House reply, under the request's transaction.</summary>
    Private Function Reply(ByVal messageClass As String, ByVal qualifier As String, ByVal transactionID As String, ByVal body As XElement, Optional ByVal errors As XElement = Nothing) As XDocument
        Return Reply("1.0", messageClass, qualifier, If(transactionID Is Nothing, Nothing, New XElement(Envelope + "TransactionID", transactionID)), body, errors)
    End Function

    ''' <summary>A reply's body element as the gateway sends it: in the envelope's own namespace.</summary>
    Friend Function InEnvelope(ByVal element As XElement) As XElement
        Dim copy As New XElement(element)
        For Each e As XElement In copy.DescendantsAndSelf()
            e.Name = Envelope + e.Name.LocalName
            e.Attributes().Where(Function(a) a.IsNamespaceDeclaration).Remove()
        Next
        Return copy
    End Function

End Module
