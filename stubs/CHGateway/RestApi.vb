' Part of the gateway stand-in (see Gateway.vb): the Companies House REST API that 007's Downloader calls, answered as
' JSON from the same companies: the company profile and its registered office, officers, persons with significant
' control and their statements, the filing history (the forms the gateway accepted) and each filing's document (its
' metadata, and its content as a PDF rendered by the report engine stand-in). Every call needs the API key the
' stand-in was given, as HTTP Basic authentication.

Imports System.IO
Imports System.Text
Imports System.Web.Script.Serialization
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

''' <summary>
''' Every request must first carry the key in ApiKey, and then the first path segment picks the
''' route. Document paths look up a filing through Companies.Filing and give either its metadata or
''' a PDF built by Document. Company paths go through CompanyAnswer, which builds nested
''' dictionaries from the company's stored data. Reply serializes those dictionaries as JSON, and a
''' route that yields Nothing ends in the shared 404 body.
''' </summary>
Public Module RestApi

    Private ReadOnly Json As New JavaScriptSerializer

    Public Sub Answer(ByVal request As HttpRequest)
        Dim authorization As String = If(request.Headers("Authorization"), "")
        Dim key As String = ""
        Try
            If authorization.StartsWith("Basic ") Then key = Encoding.UTF8.GetString(Convert.FromBase64String(authorization.Substring(6))).TrimEnd(":"c)
        Catch ex As FormatException
        End Try
        If key <> ApiKey Then
            Reply(request, 401, New Dictionary(Of String, Object) From {{"error", "Invalid Authorization"}, {"type", "ch:service"}})
            Return
        End If

        Dim parts() As String = request.Path.Trim("/"c).Split("/"c)
        Console.WriteLine(Now.ToString("HH:mm:ss") & " GET " & request.Path)
        If parts(0) = "document" AndAlso parts.Length >= 2 Then
            Dim filing As XElement = Companies.Filing(parts(1))
            ' This stub sends the PDF bytes with status 200 from the content path, whereas the
            ' real Companies House Document API answers that path with a 302 redirect to the
            ' file's location.
            If filing IsNot Nothing AndAlso parts.Length = 3 AndAlso parts(2) = "content" Then
                request.Send(200, "application/pdf", Document(filing))
                Return
            End If
            If filing IsNot Nothing AndAlso parts.Length = 2 Then
                ' Pages is a fixed 1 in this stub, whereas the real document metadata gives the
                ' document's own page count.
                Reply(request, 200, New Dictionary(Of String, Object) From {
                      {"created_at", CStr(filing.Attribute("Received")) & ".000Z"}, {"pages", 1},
                      {"links", New Dictionary(Of String, Object) From {{"self", BaseUrl & "/document/" & parts(1)}, {"document", BaseUrl & "/document/" & parts(1) & "/content"}}}})
                Return
            End If
        ElseIf parts(0) = "company" AndAlso parts.Length >= 2 Then
            Dim company As XElement = Companies.Find(parts(1))
            Dim answer As Object = If(company Is Nothing, Nothing, CompanyAnswer(company, parts, request.Query))
            If answer IsNot Nothing Then
                Reply(request, 200, answer)
                Return
            End If
        End If
        Reply(request, 404, New Dictionary(Of String, Object) From {{"errors", {New Dictionary(Of String, Object) From {{"error", "not-found"}, {"type", "ch:service"}}}}})
    End Sub

    Private Sub Reply(ByVal request As HttpRequest, ByVal status As Integer, ByVal answer As Object)
        request.Send(status, "application/json", Encoding.UTF8.GetBytes(Json.Serialize(answer)))
    End Sub

    Private Function T(ByVal e As XElement, ByVal ParamArray path() As String) As String
        For Each name As String In path
            e = e?.Element(Xmlgw + name)
        Next
        Return If(e Is Nothing, Nothing, e.Value)
    End Function

    Private Function CompanyAnswer(ByVal company As XElement, ByVal parts() As String, ByVal query As Specialized.NameValueCollection) As Object
        Dim d As XElement = Companies.CompanyData(company)
        Dim number As String = T(d, "CompanyNumber")
        Dim pscs As List(Of XElement) = d.Descendants(Xmlgw + "PSC").ToList()
        Select Case If(parts.Length > 2, parts(2), "")
            Case ""
                Dim refDate() As String = CStr(company.Attribute("AccountRefDate")).Split("-"c)
                ' The type here is only llp or ltd, whereas the real company profile also gives
                ' other types such as plc.
                Return New Dictionary(Of String, Object) From {
                    {"company_name", T(d, "CompanyName")}, {"company_number", number}, {"company_status", CStr(company.Attribute("CompanyStatus")).ToLowerInvariant()},
                    {"type", If(T(d, "CompanyCategory") = "LLP", "llp", "ltd")}, {"date_of_creation", CStr(company.Attribute("IncorporationDate"))},
                    {"registered_office_address", Address(d.Element(Xmlgw + "RegisteredOfficeAddress"))},
                    {"accounts", New Dictionary(Of String, Object) From {{"accounting_reference_date", New Dictionary(Of String, Object) From {{"day", refDate(0)}, {"month", refDate(1)}}},
                        {"next_due", CStr(company.Attribute("AccountsNextDueDate"))}, {"last_accounts", New Dictionary(Of String, Object) From {{"made_up_to", CStr(company.Attribute("AccountsLastMadeUpDate"))}}}}},
                    {"confirmation_statement", New Dictionary(Of String, Object) From {{"last_made_up_to", T(d, "MadeUpDate")}, {"next_due", T(d, "NextDueDate")}}},
                    {"sic_codes", d.Descendants(Xmlgw + "SICCode").Select(Function(s) s.Value).ToArray()},
                    {"links", New Dictionary(Of String, Object) From {{"self", "/company/" & number}, {"officers", "/company/" & number & "/officers"},
                        {"filing_history", "/company/" & number & "/filing-history"}, {"persons_with_significant_control", "/company/" & number & "/persons-with-significant-control"}}}}
            Case "registered-office-address"
                Return Address(d.Element(Xmlgw + "RegisteredOfficeAddress"))
            Case "officers"
                Dim officers = d.Element(Xmlgw + "Officers")?.Elements().Select(Function(o) Officer(o)).ToArray()
                ' Here active_count counts every listed officer, whereas the real officer list
                ' counts resigned officers apart in resigned_count.
                Return New Dictionary(Of String, Object) From {{"kind", "officer-list"}, {"items", If(officers, {})}, {"active_count", If(officers?.Length, 0)}, {"total_results", If(officers?.Length, 0)}}
            Case "persons-with-significant-control"
                Dim people = pscs.Where(Function(p) p.Element(Xmlgw + "PSCNotification") IsNot Nothing).ToList()
                ' The kind segment in parts(3) is ignored, and the last segment is taken as a
                ' 1-based position among the people. The real API names a person with significant
                ' control by an opaque ID instead.
                If parts.Length = 5 Then
                    Dim index As Integer
                    If Not Integer.TryParse(parts(4), index) OrElse index < 1 OrElse index > people.Count Then Return Nothing
                    Return PSC(number, people(index - 1), index)
                End If
                Return New Dictionary(Of String, Object) From {{"items", people.Select(Function(p, i) PSC(number, p, i + 1)).ToArray()}, {"total_results", people.Count}, {"active_count", people.Count}}
            Case "persons-with-significant-control-statements"
                Dim statements = pscs.Where(Function(p) p.Element(Xmlgw + "PSCNotification") Is Nothing).
                                      Select(Function(p, i) New Dictionary(Of String, Object) From {{"kind", "persons-with-significant-control-statement"}, {"statement", p.Elements().First().Value.ToLowerInvariant()},
                                                                                              {"links", New Dictionary(Of String, Object) From {{"self", "/company/" & number & "/persons-with-significant-control-statements/" & (i + 1)}}}}).ToList()
                If parts.Length = 4 Then
                    Dim index As Integer
                    If Not Integer.TryParse(parts(3), index) OrElse index < 1 OrElse index > statements.Count Then Return Nothing
                    Return statements(index - 1)
                End If
                Return New Dictionary(Of String, Object) From {{"items", statements.ToArray()}, {"total_results", statements.Count}}
            Case "filing-history"
                Dim filings = Companies.Filings(company).Reverse().Select(Function(f) Filing(number, f)).ToList()
                If parts.Length = 4 Then Return filings.FirstOrDefault(Function(f) CStr(f("transaction_id")) = parts(3))
                Dim start As Integer = If(query("start_index") Is Nothing, 0, CInt(query("start_index")))
                Dim size As Integer = If(query("items_per_page") Is Nothing, 25, CInt(query("items_per_page")))
                Return New Dictionary(Of String, Object) From {{"items", filings.Skip(start).Take(size).ToArray()}, {"total_count", filings.Count}, {"start_index", start}, {"items_per_page", size}}
        End Select
        Return Nothing
    End Function

    Private Function Address(ByVal a As XElement) As Dictionary(Of String, Object)
        If a Is Nothing Then Return Nothing
        Dim e As XElement = If(a.Element(Xmlgw + "Address"), a)
        Return New Dictionary(Of String, Object) From {{"premises", T(e, "Premise")}, {"address_line_1", T(e, "Street")}, {"locality", T(e, "PostTown")},
                                                       {"region", T(e, "County")}, {"postal_code", T(e, "Postcode")}, {"country", T(e, "Country")}}
    End Function

    Private Function Officer(ByVal o As XElement) As Dictionary(Of String, Object)
        Dim person As XElement = o.Element(Xmlgw + "Person")
        Dim role As String = If(o.Name.LocalName = "Member", "llp-member", o.Name.LocalName.ToLowerInvariant())
        Dim answer As New Dictionary(Of String, Object) From {{"appointed_on", T(o, "AppointmentDate")}}
        If person Is Nothing Then
            answer("name") = T(o, "Corporate", "CorporateName")
            answer("officer_role") = "corporate-" & role
            answer("address") = Address(o.Element(Xmlgw + "Corporate")?.Element(Xmlgw + "Address"))
            Return answer
        End If
        answer("name") = T(person, "Surname").ToUpperInvariant() & ", " & T(person, "Forename")
        answer("officer_role") = role
        answer("nationality") = T(person, "Nationality")
        answer("occupation") = T(person, "Occupation")
        answer("country_of_residence") = T(person, "CountryOfResidence")
        answer("address") = If(person.Element(Xmlgw + "ServiceAddress")?.Element(Xmlgw + "Address") Is Nothing,
                               Address(o.Parent.Parent.Element(Xmlgw + "RegisteredOfficeAddress")), Address(person.Element(Xmlgw + "ServiceAddress")))
        If T(person, "DOB") IsNot Nothing Then answer("date_of_birth") = New Dictionary(Of String, Object) From {{"month", CInt(T(person, "DOB").Substring(5, 2))}, {"year", CInt(T(person, "DOB").Substring(0, 4))}}
        Return answer
    End Function

    Private Function PSC(ByVal number As String, ByVal p As XElement, ByVal index As Integer) As Dictionary(Of String, Object)
        Dim notification As XElement = p.Element(Xmlgw + "PSCNotification")
        Dim who As XElement = notification.Elements().First()
        Dim kind As String = PSCKind(who.Name.LocalName)
        Return New Dictionary(Of String, Object) From {
            {"kind", kind & "-person-with-significant-control"},
            {"name", If(T(who, "CorporateName"), If(T(who, "LegalPersonName"), Trim(T(who, "Title") & " " & T(who, "Forename") & " " & T(who, "Surname"))))},
            {"notified_on", T(notification, "NotificationDate")},
            {"natures_of_control", notification.Descendants(Xmlgw + "NatureOfControl").Select(Function(n) n.Value.ToLowerInvariant().Replace("_", "-")).ToArray()},
            {"links", New Dictionary(Of String, Object) From {{"self", "/company/" & number & "/persons-with-significant-control/" & kind & "/" & index}}}}
    End Function

    Private Function PSCKind(ByVal localName As String) As String
        Return If(localName = "Individual", "individual", If(localName = "Corporate", "corporate-entity", "legal-person"))
    End Function

    Private Function Filing(ByVal number As String, ByVal f As XElement) As Dictionary(Of String, Object)
        Dim document As String = CStr(f.Attribute("Document"))
        ' Description repeats the form type, and category is always filing. The real filing
        ' history gives a description key and a category such as accounts or officers.
        Return New Dictionary(Of String, Object) From {
            {"transaction_id", document}, {"type", CStr(f.Attribute("Form"))}, {"date", CStr(f.Attribute("Received")).Substring(0, 10)},
            {"description", CStr(f.Attribute("Form"))}, {"category", "filing"},
            {"links", New Dictionary(Of String, Object) From {{"self", "/company/" & number & "/filing-history/" & document}, {"document_metadata", BaseUrl & "/document/" & document}}}}
    End Function

    ''' <summary>The filed document: the form's fields as received, rendered as a PDF.</summary>
    Private Function Document(ByVal filing As XElement) As Byte()
        Dim lines As New List(Of String) From {"Form " & CStr(filing.Attribute("Form")) & " filed for company " & CStr(filing.Attribute("Company")),
                                               "Submission " & CStr(filing.Attribute("Number")) & " received " & CStr(filing.Attribute("Received"))}
        lines.AddRange(filing.Elements().First().Descendants().Where(Function(e) Not e.HasElements).Select(Function(e) e.Name.LocalName & ": " & e.Value))
        Dim file As String = Path.GetTempFileName()
        Using report As New ReportDocument
            report.SetDataSource(lines)
            report.ExportToDisk(ExportFormatType.PortableDocFormat, file)
        End Using
        Dim content() As Byte = IO.File.ReadAllBytes(file)
        IO.File.Delete(file)
        Return content
    End Function

End Module
