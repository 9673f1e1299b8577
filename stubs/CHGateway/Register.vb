' Part of the gateway stand-in (see Gateway.vb): the companies it holds and the submissions it received, kept in its
' data file. Each Company element carries the company's authentication code and the details the basic search gives
' (status, incorporation, accounts) as attributes, and its CompanyData in the form the detailed download returns it.
' A form is checked against the company (authentication code, then the rules below); an accepted form is applied to
' the company's data, a rejected one keeps its reason for the status poll.

Imports System.Globalization

Public Class Register

    Private Shared ReadOnly Header As XNamespace = "http://xmlgw.companieshouse.gov.uk/Header"
    Private Shared ReadOnly Details As XNamespace = "http://xmlgw.companieshouse.gov.uk/v1-0/schema"
    Private ReadOnly m_File As String
    Private ReadOnly m_Doc As XDocument

    Public Sub New(ByVal file As String)
        m_File = file
        m_Doc = XDocument.Load(file)
    End Sub

    Friend Sub Save()
        m_Doc.Save(m_File)
    End Sub

    ''' <summary>The data file's root: the tax gateway keeps its agent authorisations there too.</summary>
    Friend ReadOnly Property Root As XElement
        Get
            Return m_Doc.Root
        End Get
    End Property

    ''' <summary>A company number as the register keys it: upper case, the digits of a plain number padded to eight.</summary>
    Private Shared Function Key(ByVal number As String) As String
        number = If(number, "").Trim().ToUpperInvariant()
        Return If(number.All(AddressOf Char.IsDigit), number.PadLeft(8, "0"c), number)
    End Function

    ''' <summary>
    ''' A company number as the program sends it: the number, after the prefix its CompanyType gives (the digits padded
    ''' to eight characters with it); EW, or no type, is the number alone.
    ''' </summary>
    Public Shared Function Sent(ByVal number As String, ByVal companyType As String) As String
        If String.IsNullOrEmpty(companyType) OrElse companyType = "EW" Then Return number
        Return companyType & If(number, "").Trim().PadLeft(8 - companyType.Length, "0"c)
    End Function

    Public Function Find(ByVal number As String) As XElement
        Return m_Doc.Root.Elements("Company").FirstOrDefault(Function(c) Key(Data(c).Element(Xmlgw + "CompanyNumber").Value) = Key(number))
    End Function

    Private Shared Function Data(ByVal company As XElement) As XElement
        Return company.Element(Xmlgw + "CompanyData")
    End Function

    Public Function AuthenticationCodeFits(ByVal company As XElement, ByVal code As String) As Boolean
        Return String.Equals(CStr(company.Attribute("AuthenticationCode")), If(code, "").Trim(), StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>The text of the element at the path of local names under e (Nothing where there is none).</summary>
    Private Shared Function Text(ByVal e As XElement, ByVal ParamArray path() As String) As String
        For Each name As String In path
            If e Is Nothing Then Return Nothing
            e = e.Elements().FirstOrDefault(Function(x) x.Name.LocalName = name)
        Next
        Return If(e Is Nothing, Nothing, e.Value.Trim())
    End Function

    Private Shared Function Child(ByVal e As XElement, ByVal name As String) As XElement
        Return e?.Elements().FirstOrDefault(Function(x) x.Name.LocalName = name)
    End Function

    Private Shared Function AsDate(ByVal value As String) As Date
        Return Date.ParseExact(value.Substring(0, 10), "yyyy-MM-dd", CultureInfo.InvariantCulture)
    End Function

    Private Shared Function IsoDate(ByVal value As Date) As String
        Return value.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>Sets a CompanyData child (added at its end where it is missing).</summary>
    Private Shared Sub SetChild(ByVal data As XElement, ByVal name As String, ByVal content As Object)
        Dim e As XElement = data.Element(Xmlgw + name)
        If e Is Nothing Then
            e = New XElement(Xmlgw + name)
            data.Add(e)
        End If
        e.ReplaceNodes(content)
    End Sub

    ''' <summary>Copies an element's children into the register's namespace.</summary>
    Private Shared Function Copy(ByVal e As XElement, Optional ByVal name As String = Nothing) As XElement
        Dim result As New XElement(Xmlgw + If(name, e.Name.LocalName))
        For Each n As XElement In e.Elements()
            result.Add(Copy(n))
        Next
        If Not e.HasElements Then result.Value = e.Value
        Return result
    End Function

#Region " Company details and data "

    ''' <summary>The basic search's answer: name, number, address lines, category, status, dates and SIC texts.</summary>
    Public Function CompanyDetails(ByVal company As XElement) As XElement
        Dim d As XElement = Data(company)
        Dim office As XElement = d.Element(Xmlgw + "RegisteredOfficeAddress")
        Dim lines = {"Premise", "Street", "PostTown", "County", "Postcode"}.Select(Function(n) Text(office, n)).Where(Function(l) Not String.IsNullOrEmpty(l))
        Return New XElement(Details + "CompanyDetails",
            New XElement(Details + "CompanyName", Text(d, "CompanyName")),
            New XElement(Details + "CompanyNumber", Text(d, "CompanyNumber")),
            New XElement(Details + "RegAddress", lines.Select(Function(l) New XElement(Details + "AddressLine", l))),
            New XElement(Details + "CompanyCategory", Text(d, "CompanyCategory")),
            New XElement(Details + "CompanyStatus", CStr(company.Attribute("CompanyStatus"))),
            New XElement(Details + "IncorporationDate", CStr(company.Attribute("IncorporationDate"))),
            New XElement(Details + "Accounts",
                New XElement(Details + "AccountRefDate", CStr(company.Attribute("AccountRefDate"))),
                New XElement(Details + "NextDueDate", CStr(company.Attribute("AccountsNextDueDate"))),
                New XElement(Details + "LastMadeUpDate", CStr(company.Attribute("AccountsLastMadeUpDate")))),
            New XElement(Details + "Returns",
                New XElement(Details + "NextDueDate", Text(d, "NextDueDate")),
                New XElement(Details + "LastMadeUpDate", Text(d, "MadeUpDate"))),
            New XElement(Details + "SICCodes", d.Descendants(Xmlgw + "SICCode").Select(Function(s) New XElement(Details + "SicText", s.Value))))
    End Function

    Public Function CompanyData(ByVal company As XElement) As XElement
        Return New XElement(Data(company))
    End Function

    Public Function Companies() As IEnumerable(Of XElement)
        Return m_Doc.Root.Elements("Company")
    End Function

#End Region

#Region " Submissions and their status "

    Private Function Submissions(ByVal presenter As String) As IEnumerable(Of XElement)
        Return m_Doc.Root.Elements("Submission").Where(Function(s) CStr(s.Attribute("Presenter")) = presenter)
    End Function

    ''' <summary>The filings of a company that were accepted, oldest first.</summary>
    Public Function Filings(ByVal company As XElement) As IEnumerable(Of XElement)
        Dim number As String = Key(Text(Data(company), "CompanyNumber"))
        Return m_Doc.Root.Elements("Submission").Where(Function(s) CStr(s.Attribute("Company")) = number AndAlso CStr(s.Attribute("Status")) = "ACCEPT")
    End Function

    Public Function Filing(ByVal document As String) As XElement
        Return m_Doc.Root.Elements("Submission").FirstOrDefault(Function(s) CStr(s.Attribute("Document")) = document)
    End Function

    ''' <summary>
    ''' Takes a FormSubmission under its submission number: gives the reason it can't be taken (a number the
    ''' presenter used before), or Nothing once it is recorded as accepted (and applied) or rejected.
    ''' </summary>
    Public Function Submit(ByVal presenter As String, ByVal submission As XElement) As String
        Dim formHeader As XElement = submission.Element(Header + "FormHeader")
        Dim number As String = CStr(formHeader.Element(Header + "SubmissionNumber"))
        If String.IsNullOrEmpty(number) Then Return "A submission number is required"
        If Submissions(presenter).Any(Function(s) CStr(s.Attribute("Number")) = number) Then Return "Submission number " & number & " has already been used"

        Dim form As XElement = submission.Element(Header + "Form").Elements().First()
        Dim companyNumber As String = Sent(CStr(formHeader.Element(Header + "CompanyNumber")), CStr(formHeader.Element(Header + "CompanyType")))
        Dim record As New XElement("Submission",
            New XAttribute("Number", number), New XAttribute("Presenter", presenter), New XAttribute("Company", Key(companyNumber)),
            New XAttribute("Form", form.Name.LocalName), New XAttribute("Received", Now.ToString("s")),
            New XAttribute("Document", m_Doc.Root.Elements("Submission").Count() + 1), New XAttribute("Acknowledged", "false"),
            Copy(form))

        Dim company As XElement = Find(companyNumber)
        Dim reason As String
        If company Is Nothing Then
            reason = "Company number " & companyNumber & " is not on the register"
        ElseIf Not AuthenticationCodeFits(company, CStr(formHeader.Element(Header + "CompanyAuthenticationCode"))) Then
            reason = "The company authentication code is not valid for this company"
        Else
            reason = Apply(company, form)
        End If
        record.Add(New XAttribute("Status", If(reason Is Nothing, "ACCEPT", "REJECT")))
        If reason IsNot Nothing Then record.Add(New XAttribute("Reason", reason))
        m_Doc.Root.Add(record)
        Save()
        Console.WriteLine("  " & form.Name.LocalName & " " & number & " for " & companyNumber & ": " & If(reason, "ACCEPT"))
        Return Nothing
    End Function

    ''' <summary>
    ''' The status of the presenter's submission of that number; without a number, of each submission not yet
    ''' acknowledged.
    ''' </summary>
    Public Function SubmissionStatus(ByVal presenter As String, ByVal number As String) As XElement
        Dim asked = Submissions(presenter).Where(Function(s) If(String.IsNullOrEmpty(number), CStr(s.Attribute("Acknowledged")) = "false", CStr(s.Attribute("Number")) = number))
        Return New XElement(Xmlgw + "SubmissionStatus", asked.Select(Function(s) StatusOf(s)))
    End Function

    Private Shared Function StatusOf(ByVal s As XElement) As XElement
        Dim rejected As Boolean = CStr(s.Attribute("Status")) = "REJECT"
        Return New XElement(Xmlgw + "Status",
            New XElement(Xmlgw + "SubmissionNumber", CStr(s.Attribute("Number"))),
            New XElement(Xmlgw + "StatusCode", CStr(s.Attribute("Status"))),
            New XElement(Xmlgw + "CompanyNumber", CStr(s.Attribute("Company"))),
            If(rejected, New XElement(Xmlgw + "Rejections",
                New XElement(Xmlgw + "Reject", New XElement(Xmlgw + "RejectCode", "9001"), New XElement(Xmlgw + "Description", CStr(s.Attribute("Reason"))), New XElement(Xmlgw + "InstanceNumber", "1")),
                New XElement(Xmlgw + "RejectReference", "R" & CStr(s.Attribute("Document")))), Nothing),
            New XElement(Xmlgw + "Examiner",
                New XElement(Xmlgw + "Telephone", "0303 000 0000"),
                New XElement(Xmlgw + "Comment", If(rejected, "Rejected: " & CStr(s.Attribute("Reason")), "Accepted and registered"))))
    End Function

    Public Sub Acknowledge(ByVal presenter As String)
        For Each s As XElement In Submissions(presenter)
            s.SetAttributeValue("Acknowledged", "true")
        Next
        Save()
    End Sub

#End Region

#Region " Forms: the rules checked and the change made "

    ''' <summary>Checks the form against the company's data and applies it; gives the rule it broke, or Nothing.</summary>
    Private Function Apply(ByVal company As XElement, ByVal form As XElement) As String
        Dim d As XElement = Data(company)
        Select Case form.Name.LocalName
            Case "ChangeRegisteredOfficeAddress"
                Dim address As XElement = Child(form, "Address")
                If String.IsNullOrEmpty(Text(address, "PostTown")) OrElse String.IsNullOrEmpty(Text(address, "Postcode")) Then Return "The new registered office needs a post town and a postcode"
                If SameAddress(address, d.Element(Xmlgw + "RegisteredOfficeAddress")) Then Return "The new registered office is the same as the current one"
                SetChild(d, "RegisteredOfficeAddress", Copy(address).Elements())
            Case "SailAddress"
                Dim address As XElement = Child(Child(form, "Address"), "UKAddress")
                If address Is Nothing Then address = Child(form, "Address")
                If String.IsNullOrEmpty(Text(address, "PostTown")) Then Return "The inspection address needs a post town"
                SetChild(d, "SailAddress", Copy(address).Elements())
            Case "RecordChangeOfLocation"
                Return MoveRecords(d, form)
            Case "ChangeAccountingReferenceDate"
                Dim current As Date = AsDate(Text(form, "AccountRefDate"))
                Dim amended As Date = AsDate(Text(form, "AmendedAccountRefDate"))
                If amended = current Then Return "The amended accounting reference date is the same as the current one"
                If amended > current.AddMonths(18) Then Return "An accounting period can't be extended beyond 18 months"
                company.SetAttributeValue("AccountRefDate", amended.ToString("dd-MM"))
                company.SetAttributeValue("AccountsNextDueDate", IsoDate(amended.AddMonths(9)))
            Case "ChangeOfName"
                Return ChangeName(company, d, Text(form, "ProposedCompanyName"))
            Case "OfficerAppointment"
                Return Appoint(company, d, form)
            Case "OfficerResignation"
                Dim officer As XElement = FindOfficer(d, form)
                If officer Is Nothing Then Return "The officer who resigns is not an officer of the company"
                If AsDate(Text(form, "ResignationDate")) < AsDate(Text(officer, "AppointmentDate")) Then Return "The resignation date is before the officer's appointment"
                officer.Remove()
            Case "OfficerChangeDetails"
                Return ChangeOfficer(d, form)
            Case "AnnualReturn", "ConfirmationStatement"
                Dim madeUp As Date = AsDate(If(Text(form, "ReviewDate"), Text(form, "MadeUpDate")))
                If Text(d, "MadeUpDate") IsNot Nothing AndAlso madeUp <= AsDate(Text(d, "MadeUpDate")) Then Return "The made up date must be after the last one filed (" & Text(d, "MadeUpDate") & ")"
                If madeUp > Date.Today Then Return "The made up date can't be in the future"
                SetChild(d, "MadeUpDate", IsoDate(madeUp))
                SetChild(d, "NextDueDate", IsoDate(madeUp.AddYears(1).AddDays(If(form.Name.LocalName = "AnnualReturn", 28, 14))))
                If Child(form, "SICCodes") IsNot Nothing Then SetChild(d, "SICCodes", Child(form, "SICCodes").Elements().Select(Function(s) New XElement(Xmlgw + "SICCode", s.Value)))
            Case "PSCNotification", "PSCChangeDetails", "PSCCessation", "PSCStatementNotification", "PSCStatementWithdrawal"
                Return ApplyPSC(d, form)
            Case "RegisterElectOrWithdraw"
                Dim registers As XElement = d.Element(Xmlgw + "Registers")
                If registers Is Nothing Then registers = New XElement(Xmlgw + "Registers") : d.Add(registers)
                Dim kind As String = Text(form, "RegisterType")
                registers.Elements().Where(Function(r) Text(r, "RegisterType") = kind).Remove()
                If Text(form, "ElectToHold") = "true" Then registers.Add(New XElement(Xmlgw + "HeldOnPublicRecord", New XElement(Xmlgw + "RegisterType", kind)))
            Case Else
                ' A form not named above is rejected by this stub. The real Companies House
                ' gateway also takes forms it lacks, such as a company incorporation.
                Return "Form " & form.Name.LocalName & " is not accepted electronically"
        End Select
        Return Nothing
    End Function

    Private Shared Function SameAddress(ByVal a As XElement, ByVal b As XElement) As Boolean
        Return {"Premise", "Street", "PostTown", "Postcode"}.All(Function(n) String.Equals(Text(a, n), Text(b, n), StringComparison.OrdinalIgnoreCase))
    End Function

    Private Function ChangeName(ByVal company As XElement, ByVal d As XElement, ByVal name As String) As String
        name = If(name, "").Trim().ToUpperInvariant()
        If name = "" Then Return "The proposed name is missing"
        If name = Text(d, "CompanyName").ToUpperInvariant() Then Return "The proposed name is the company's name already"
        Dim category As String = Text(d, "CompanyCategory")
        If category = "LLP" AndAlso Not (name.EndsWith(" LLP") OrElse name.EndsWith(" LIMITED LIABILITY PARTNERSHIP")) Then Return "The name of an LLP must end in LLP or Limited Liability Partnership"
        ' This stub passes only Limited or Ltd as the ending. Companies House also accepts the
        ' Welsh endings Cyfyngedig and Cyf.
        If category.StartsWith("BY") AndAlso Not (name.EndsWith(" LIMITED") OrElse name.EndsWith(" LTD")) Then Return "The name of a private limited company must end in Limited or Ltd"
        ' This stub treats a name as taken only when it exactly matches, ignoring case, a name in
        ' its own data file. Companies House also refuses a name that counts as the same as an
        ' existing one under its same-as rules, which disregard endings such as Limited and some
        ' punctuation.
        If Companies().Any(Function(c) Text(Data(c), "CompanyName").ToUpperInvariant() = name) Then Return "The name " & name & " is already on the register"
        company.SetAttributeValue("PreviousName", Text(d, "CompanyName"))
        SetChild(d, "CompanyName", name)
        Return Nothing
    End Function

    ''' <summary>AP01-AP04 and LLAP01-02: the officer joins the company's officers under the office named.</summary>
    Private Function Appoint(ByVal company As XElement, ByVal d As XElement, ByVal form As XElement) As String
        Dim appointed As Date = AsDate(Text(form, "AppointmentDate"))
        Dim office As XElement = form.Elements().First(Function(e) {"Director", "Secretary", "Member"}.Contains(e.Name.LocalName))
        If appointed > Date.Today Then Return "The appointment date can't be in the future"
        If appointed < AsDate(CStr(company.Attribute("IncorporationDate"))) Then Return "The appointment date is before the company was incorporated (" & CStr(company.Attribute("IncorporationDate")) & ")"
        Dim person As XElement = Child(office, "Person")
        If person IsNot Nothing AndAlso Text(person, "DOB") IsNot Nothing AndAlso office.Name.LocalName <> "Secretary" AndAlso AsDate(Text(person, "DOB")).AddYears(16) > appointed Then
            Return "A director or member must be at least 16 years old when appointed"
        End If
        If FindOfficer(d, form) IsNot Nothing Then Return "This person already holds the office of " & office.Name.LocalName.ToLowerInvariant()
        Dim officers As XElement = d.Element(Xmlgw + "Officers")
        If officers Is Nothing Then officers = New XElement(Xmlgw + "Officers") : d.Element(Xmlgw + "NextDueDate").AddAfterSelf(officers)
        Dim entry As XElement = New XElement(Xmlgw + office.Name.LocalName, office.Elements().Where(Function(e) e.Name.LocalName <> "DesignatedInd").Select(Function(e) Copy(e)),
                                             New XElement(Xmlgw + "AppointmentDate", IsoDate(appointed)))
        If office.Name.LocalName = "Member" Then entry.Add(New XElement(Xmlgw + "DesignatedInd", Text(office, "DesignatedInd")))
        officers.Add(entry)
        Return Nothing
    End Function

    ''' <summary>The officer a form names: same office, and the same corporate name, or surname, forename and date of birth.</summary>
    Private Shared Function FindOfficer(ByVal d As XElement, ByVal form As XElement) As XElement
        Dim office As XElement = form.Elements().FirstOrDefault(Function(e) {"Director", "Secretary", "Member"}.Contains(e.Name.LocalName))
        If office Is Nothing OrElse d.Element(Xmlgw + "Officers") Is Nothing Then Return Nothing
        Dim person As XElement = Child(office, "Person")
        Dim corporate As String = If(Text(office, "CorporateName"), Text(office, "Corporate", "CorporateName"))
        Return d.Element(Xmlgw + "Officers").Elements(Xmlgw + office.Name.LocalName).FirstOrDefault(
            Function(o)
                If person Is Nothing Then Return String.Equals(Text(o, "Corporate", "CorporateName"), corporate, StringComparison.OrdinalIgnoreCase)
                Dim held As XElement = Child(o, "Person")
                Return held IsNot Nothing AndAlso
                       String.Equals(Text(held, "Surname"), Text(person, "Surname"), StringComparison.OrdinalIgnoreCase) AndAlso
                       String.Equals(Text(held, "Forename"), Text(person, "Forename"), StringComparison.OrdinalIgnoreCase) AndAlso
                       (Text(person, "DOB") Is Nothing OrElse Text(held, "DOB") Is Nothing OrElse AsDate(Text(held, "DOB")) = AsDate(Text(person, "DOB")))
            End Function)
    End Function

    ''' <summary>CH01-CH04: the changes the form gives replace the officer's.</summary>
    Private Shared Function ChangeOfficer(ByVal d As XElement, ByVal form As XElement) As String
        Dim officer As XElement = FindOfficer(d, form)
        If officer Is Nothing Then Return "The officer whose details change is not an officer of the company"
        If AsDate(Text(form, "DateOfChange")) < AsDate(Text(officer, "AppointmentDate")) Then Return "The date of change is before the officer's appointment"
        Dim change As XElement = Child(Child(form.Elements().First(Function(e) {"Director", "Secretary", "Member"}.Contains(e.Name.LocalName)), "Person"), "Change")
        Dim held As XElement = Child(officer, "Person")
        If change Is Nothing OrElse held Is Nothing Then Return Nothing
        For Each part As XElement In change.Elements()
            Select Case part.Name.LocalName
                Case "Name"
                    For Each n As XElement In part.Elements()
                        If held.Element(Xmlgw + n.Name.LocalName) IsNot Nothing Then held.Element(Xmlgw + n.Name.LocalName).Value = n.Value
                    Next
                Case "ServiceAddress", "ResidentialAddress", "Nationality", "CountryOfResidence", "Occupation"
                    Dim current As XElement = held.Element(Xmlgw + part.Name.LocalName)
                    Dim replacement As XElement = Copy(part)
                    replacement.Elements().Where(Function(e) e.Name.LocalName = "ResidentialAddressUnchangedInd").Remove()
                    If current Is Nothing Then held.Add(replacement) Else current.ReplaceWith(replacement)
            End Select
        Next
        Return Nothing
    End Function

    ''' <summary>AD03/AD04: the registers named move to the inspection address or back to the registered office.</summary>
    Private Shared Function MoveRecords(ByVal d As XElement, ByVal form As XElement) As String
        Dim toSail As XElement = form.Descendants().FirstOrDefault(Function(e) e.Name.LocalName = "MoveToSAILAddress")
        Dim kinds = form.Descendants().Where(Function(e) e.Name.LocalName = "RecordType").Select(Function(e) e.Value).ToList()
        If toSail IsNot Nothing AndAlso d.Element(Xmlgw + "SailAddress") Is Nothing Then Return "The company has no inspection address (SAIL) to move its records to"
        d.Elements(Xmlgw + "SailRecords").Where(Function(r) kinds.Contains(Text(r, "RecordType"))).Remove()
        If toSail IsNot Nothing Then
            Dim after As XElement = If(d.Elements(Xmlgw + "SailRecords").LastOrDefault(), If(d.Element(Xmlgw + "SailAddress"), d.Element(Xmlgw + "RegisteredOfficeAddress")))
            after.AddAfterSelf(kinds.Select(Function(k) New XElement(Xmlgw + "SailRecords", New XElement(Xmlgw + "RecordType", k))))
        End If
        Return Nothing
    End Function

    ''' <summary>PSC01-PSC09: a PSC or a statement is added to, changed in or ceases from the company's PSCs.</summary>
    Private Shared Function ApplyPSC(ByVal d As XElement, ByVal form As XElement) As String
        Dim pscs As XElement = d.Element(Xmlgw + "PSCs")
        If pscs Is Nothing Then
            pscs = New XElement(Xmlgw + "PSCs")
            If d.Element(Xmlgw + "Registers") Is Nothing Then d.Add(pscs) Else d.Element(Xmlgw + "Registers").AddBeforeSelf(pscs)
        End If
        Dim who As XElement = form.Descendants().FirstOrDefault(Function(e) {"Individual", "Corporate", "LegalPerson"}.Contains(e.Name.LocalName))
        Dim held As XElement = If(who Is Nothing, Nothing, pscs.Elements(Xmlgw + "PSC").FirstOrDefault(Function(p) SamePSC(p, who)))
        Select Case form.Name.LocalName
            Case "PSCNotification"
                If who Is Nothing Then Return "The notification names no person with significant control"
                If held IsNot Nothing Then Return "This person with significant control is already on the register"
                Dim notification As New XElement(Xmlgw + "PSCNotification", Copy(who),
                    form.Descendants().Where(Function(e) e.Name.LocalName = "NatureOfControls" OrElse e.Name.LocalName = "LLPNatureOfControls").Select(Function(e) Copy(e)).FirstOrDefault(),
                    New XElement(Xmlgw + "NotificationDate", If(Text(form, "Notification", "NotificationDate"), IsoDate(Date.Today))))
                pscs.Add(New XElement(Xmlgw + "PSC", notification))
            Case "PSCCessation"
                If held Is Nothing Then Return "The person with significant control who ceases is not on the register"
                held.Remove()
            Case "PSCChangeDetails"
                If held Is Nothing Then Return "The person with significant control whose details change is not on the register"
                Dim controls As XElement = form.Descendants().FirstOrDefault(Function(e) e.Name.LocalName.EndsWith("NatureOfControls"))
                Dim current As XElement = held.Descendants().FirstOrDefault(Function(e) e.Name.LocalName.EndsWith("NatureOfControls"))
                If controls IsNot Nothing AndAlso current IsNot Nothing Then current.ReplaceWith(Copy(controls))
            Case "PSCStatementNotification"
                Dim statement As String = form.Descendants().Where(Function(e) e.Name.LocalName.EndsWith("Statement") AndAlso Not e.HasElements).Select(Function(e) e.Value).FirstOrDefault()
                If String.IsNullOrEmpty(statement) Then Return "The statement notification gives no statement"
                pscs.Add(New XElement(Xmlgw + "PSC", New XElement(Xmlgw + "PSCStatementNotification", statement)))
            Case "PSCStatementWithdrawal"
                Dim statement As String = form.Descendants().Where(Function(e) e.Name.LocalName.EndsWith("Statement") AndAlso Not e.HasElements).Select(Function(e) e.Value).FirstOrDefault()
                Dim existing As XElement = pscs.Elements(Xmlgw + "PSC").FirstOrDefault(Function(p) Text(p, "PSCStatementNotification") = statement OrElse Text(p, "CompanyStatement") = statement)
                If existing Is Nothing Then Return "The statement withdrawn is not on the register"
                existing.Remove()
        End Select
        Return Nothing
    End Function

    Private Shared Function SamePSC(ByVal psc As XElement, ByVal who As XElement) As Boolean
        Dim held As XElement = psc.Descendants().FirstOrDefault(Function(e) e.Name.LocalName = who.Name.LocalName)
        If held Is Nothing Then Return False
        Return {"Surname", "Forename", "CorporateName", "LegalPersonName"}.All(Function(n) String.Equals(If(Text(held, n), ""), If(Text(who, n), ""), StringComparison.OrdinalIgnoreCase))
    End Function

#End Region

End Class
