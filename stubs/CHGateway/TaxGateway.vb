' Part of the gateway stand-in (see Gateway.vb): the HMRC Transaction Engine as the 64-8 agent authorisation uses it.
' A request is checked against the agent credentials the stand-in was given and acknowledged under a correlation ID
' with the end point to poll; the poll answers what the request asked: an authorisation request (CT, PAYE or SA) gets
' a request ID and an authorisation code, written to the console as HMRC would post it to the client; an activation
' must give that code back. A delete removes the answer. Each authorisation is kept in the data file.

Imports System.Text.RegularExpressions

''' <summary>
''' Answer checks a poll first, then a delete, then any other submission. A poll reads the
''' AgentAuthorisation record that holds its correlation ID. A delete strips that ID from the
''' record. Any other submission must match HmrcUser and HmrcPassword before Authorise checks it and
''' fills a new record, which is saved and then answered by later polls.
''' </summary>
Public Module TaxGateway

    Private ReadOnly Request As XNamespace = "http://www.govtalk.gov.uk/taxation/AgentAuthRequest/1"
    Private ReadOnly Response As XNamespace = "http://www.govtalk.gov.uk/taxation/AgentAuthResponse/1"

    Public Function Answer(ByVal message As XDocument) As XDocument
        Dim details As XElement = Gateway.Details(message)
        Dim messageClass As String = CStr(details.Element(Envelope + "Class"))
        Dim qualifier As String = CStr(details.Element(Envelope + "Qualifier"))
        Dim correlationID As String = CStr(details.Element(Envelope + "CorrelationID"))
        Dim authorisations As XElement = Companies.Root

        If qualifier = "poll" Then
            Dim held As XElement = authorisations.Elements("AgentAuthorisation").FirstOrDefault(Function(a) CStr(a.Attribute("CorrelationID")) = correlationID)
            If held Is Nothing Then Return Reply(messageClass, "error", "submit", correlationID, Nothing, GovTalkError("2000", "fatal", "Correlation ID " & correlationID & " is not known", "CorrelationID"))
            If held.Attribute("Error") IsNot Nothing Then Return Reply(messageClass, "error", "submit", correlationID, Nothing, GovTalkError("3001", "business", CStr(held.Attribute("Error")), "Body"))
            Return Reply(messageClass, "response", "submit", correlationID,
                         {New XElement(Response + "AgentResponse", New XElement(Response + "Add", New XElement(Response + "AuthRequestID", CStr(held.Attribute("AuthRequestID"))))),
                          New XElement(Envelope + "Response", CStr(held.Attribute("Answer")))})
        End If

        Dim authentication As XElement = message.Root.Element(Envelope + "Header").Element(Envelope + "SenderDetails")?.Element(Envelope + "IDAuthentication")
        If CStr(authentication?.Element(Envelope + "SenderID")) <> HmrcUser OrElse CStr(authentication?.Element(Envelope + "Authentication")?.Element(Envelope + "Value")) <> HmrcPassword Then
            Return Reply(messageClass, "error", "submit", "", Nothing, GovTalkError("1046", "fatal", "Authentication Failure. The supplied user credentials failed validation for the requested service.", "IDAuthentication"))
        End If
        If CStr(details.Element(Envelope + "Function")) = "delete" Then
            ' The answer is removed; the authorisation stays, for its activation.
            authorisations.Elements("AgentAuthorisation").Attributes("CorrelationID").Where(Function(a) a.Value = correlationID).Remove()
            Companies.Save()
            Return Reply(messageClass, "response", "delete", correlationID, Nothing)
        End If

        correlationID = Guid.NewGuid().ToString("N").ToUpperInvariant()
        Dim record As New XElement("AgentAuthorisation", New XAttribute("CorrelationID", correlationID), New XAttribute("Class", messageClass),
                                   New XAttribute("Agent", CStr(message.Descendants(Request + "Key").FirstOrDefault())))
        Dim problem As String = Authorise(authorisations, message.Descendants(Request + "AgentRequest").FirstOrDefault(), record)
        If problem IsNot Nothing Then record.SetAttributeValue("Error", problem)
        authorisations.Add(record)
        Companies.Save()
        Console.WriteLine("  " & messageClass & " " & correlationID & ": " & If(problem, CStr(record.Attribute("Answer"))))
        Return Reply(messageClass, "acknowledgement", "submit", correlationID, Nothing, Nothing, True)
    End Function

    ''' <summary>Checks what the agent asks and records the answer; gives the reason it can't be done, or Nothing.</summary>
    Private Function Authorise(ByVal authorisations As XElement, ByVal agentRequest As XElement, ByVal record As XElement) As String
        Dim add As XElement = agentRequest?.Element(Request + "Add")?.Elements().FirstOrDefault()
        Dim code As XElement = agentRequest?.Element(Request + "Code")
        If add IsNot Nothing Then
            Dim reference As String
            Select Case add.Name.LocalName
                Case "CT", "SA"
                    reference = CStr(add.Element(Request + "UTR"))
                    If Not Regex.IsMatch(If(reference, ""), "^\d{10}$") Then Return "The Unique Taxpayer Reference must be 10 digits"
                    If add.Element(Request + "Postcode") Is Nothing AndAlso add.Element(Request + "AbroadSig") Is Nothing Then Return "The client's postcode is required"
                    ' Any two capital letters pass as the prefix here, whereas the real National
                    ' Insurance number format rules out some prefixes. Examples are those using D,
                    ' F, I, Q, U or V, and pairs such as BG, GB and NK.
                    If add.Element(Request + "NINO") IsNot Nothing AndAlso Not Regex.IsMatch(CStr(add.Element(Request + "NINO")), "^[A-Z]{2}\d{6}[A-D]$") Then Return "The National Insurance number is not valid"
                Case Else
                    Dim office As XElement = add.Element(Request + "TaxOffice")
                    reference = CStr(office?.Element(Request + "Number")) & "/" & CStr(office?.Element(Request + "Reference"))
                    If Not Regex.IsMatch(reference, "^\d{3}/\w+$") Then Return "The employer's PAYE reference must be a 3-digit tax office and a reference"
            End Select
            Dim requestID As String = (1000000000L + authorisations.Elements("AgentAuthorisation").Count()).ToString()
            Dim issued As String = Guid.NewGuid().ToString("N").Substring(0, 6).ToUpperInvariant()
            record.Add(New XAttribute("Kind", add.Name.LocalName), New XAttribute("Reference", reference), New XAttribute("AuthRequestID", requestID), New XAttribute("Code", issued),
                       New XAttribute("Answer", "Authorisation request " & requestID & " received for " & add.Name.LocalName & " " & reference & "; the client's authorisation code has been sent by post."))
            Console.WriteLine("  authorisation code for request " & requestID & ": " & issued)
        ElseIf code IsNot Nothing Then
            Dim requestID As String = CStr(code.Element(Request + "AuthRequestID"))
            Dim asked As XElement = authorisations.Elements("AgentAuthorisation").FirstOrDefault(Function(a) CStr(a.Attribute("AuthRequestID")) = requestID AndAlso a.Attribute("Code") IsNot Nothing)
            If asked Is Nothing Then Return "Authorisation request " & requestID & " is not known"
            If Not String.Equals(CStr(asked.Attribute("Code")), CStr(code.Element(Request + "AuthorisationCode")), StringComparison.OrdinalIgnoreCase) Then Return "The authorisation code is not the one issued for request " & requestID
            asked.SetAttributeValue("Activated", Now.ToString("s"))
            record.Add(New XAttribute("AuthRequestID", requestID), New XAttribute("Answer", "Authorisation " & requestID & " is now active for " & CStr(asked.Attribute("Kind")) & " " & CStr(asked.Attribute("Reference")) & "."))
        Else
            Return "The request holds no authorisation to add or activate"
        End If
        Return Nothing
    End Function

    Private Function Reply(ByVal messageClass As String, ByVal qualifier As String, ByVal [function] As String, ByVal correlationID As String, ByVal body As Object,
                           Optional ByVal errors As XElement = Nothing, Optional ByVal poll As Boolean = False) As XDocument
        Return Gateway.Reply("2.0", messageClass, qualifier,
                             {New XElement(Envelope + "Function", [function]), New XElement(Envelope + "CorrelationID", correlationID),
                              If(poll, New XElement(Envelope + "ResponseEndPoint", New XAttribute("PollInterval", "1"), BaseUrl & "/poll"), Nothing),
                              New XElement(Envelope + "Transformation", "XML")}, body, errors)
    End Function

End Module
