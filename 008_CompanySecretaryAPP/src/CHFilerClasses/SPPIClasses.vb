' Defines the XmlSerializer shapes for register and person-with-significant-control details, where
' choice properties carry one of several element types picked by runtime type. The same classes
' compare downloaded records against local notes. Their Equals overrides identify the other object
' by its ToString text, read its members through late binding and record mismatches in
' DownloadDifferences lists. Each ToString returns a fixed tag that other Equals methods test, so
' changing a tag changes which branch matches. Individual and corporate comparisons call the
' address and identification Equals first, then copy the differences those fill into their own
' list.
Imports ClientManager_BLL.PSCs
Imports System.Xml.Serialization
Imports ClientManager_BLL

Namespace CHFilerClasses

    Public Class RegisterDetail
        ''' <summary>
        ''' Each array item is written as its own HeldOnPublicRecord element, with no wrapping array
        ''' element.
        ''' </summary>
        <XmlElement("HeldOnPublicRecord", GetType(PublicRecord), IsNullable:=False)> _
        Public Property HeldOnPublicRecord() As PublicRecord()
    End Class

    Public Class PublicRecord
        Public Property RegisterType() As RegisterTypeType
    End Class

    Public Class PSCDetail

        <XmlElement("CompanyStatement", GetType(PSCCompanyLevelStatementType))> _
        Public Property CompanyStatement() As PSCCompanyLevelStatementType

        ''' <summary>
        ''' XmlElement on an array writes each entry as a sibling PSC element with no wrapper.
        ''' </summary>
        <XmlElement("PSC")> _
        Public Property PSC() As PSCDetail1()

    End Class

    Public Class PSCDetail1

        ''' <summary>
        ''' XmlSerializer picks the element name from the runtime type of choice; for example, a
        ''' PSCNotificationDetail value is written as PSCNotification, and a value of any unlisted
        ''' type cannot be serialised. When reading, the element name decides which type is created.
        ''' </summary>
        <XmlElement("PSCStatementNotification", GetType(PSCLevelStatementType))> _
        <XmlElement("PSCLinkedStatementNotification", GetType(PSCLinkedStatement))> _
        <XmlElement("PSCNotification", GetType(PSCNotificationDetail))> _
        <XmlElement("CompanyStatement", GetType(PSCCompanyLevelStatementType))> _
        Public Property choice() As Object

    End Class

    Public Class PSCLinkedStatement

        Public Property Statement() As StatementType

        <XmlElement("Individual", GetType(PSCIdentificationType))> _
        <XmlElement("Corporate", GetType(PSCCorporateEntityType))> _
        <XmlElement("LegalPerson", GetType(PSCLegalPersonType))> _
        Public Property choice() As Object

        ''' <summary>
        ''' Matches only objects whose ToString is the PSCLinkedStatement tag, then defers to
        ''' choice.Equals, so the result comes from the identification, corporate or legal-person
        ''' comparison. Statement is not compared, and any other case falls through to the default
        ''' False.
        ''' </summary>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean

            If obj.ToString = "PSCLinkedStatement" Then
                Dim psc_ID As Object = obj.choice
                If Me.choice.Equals(psc_ID) Then
                    Return True
                End If
            End If

        End Function

        ''' <summary>
        ''' This tag is the text the Equals check above tests for.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return "PSCLinkedStatement"
        End Function

    End Class

    Public Class PSCNotificationDetail

        <XmlElement("Individual", GetType(PSCIndividualReturnType))> _
        <XmlElement("Corporate", GetType(PSCCorporateEntityType))> _
        <XmlElement("LegalPerson", GetType(PSCLegalPersonType))> _
        Public Property choice1() As Object


        ''' <summary>
        ''' Holds either company or LLP nature-of-control detail; the element name written follows
        ''' the runtime type.
        ''' </summary>
        <XmlElement("NatureOfControls", GetType(NatureOfControlDetail))> _
        <XmlElement("LLPNatureOfControls", GetType(LLPNatureOfControlDetail))> _
        Public Property choice2() As Object

        <XmlElement(DataType:="date")> _
        Public Property NotificationDate() As Date

        <XmlElement(DataType:="date")> _
        Public Property CessationDate() As Date

        ''' <summary>
        ''' An unset Date holds the default value of 1 Jan 0001 at midnight, which is also what
        ''' CDate of a bare time gives. This returns True only once a real notification date has
        ''' been assigned; IsDate on a Date value is always True.
        ''' </summary>
        Public Function HasNotificationDate() As Boolean

            If IsDate(Me.NotificationDate) = True Then
                If Me.NotificationDate <> CDate("12:00:00 AM") Then
                    Return True
                End If
            End If

        End Function

        ''' <summary>
        ''' Same default-date test as HasNotificationDate, applied to CessationDate.
        ''' </summary>
        Public Function HasCessationDate() As Boolean

            If IsDate(Me.CessationDate) = True Then
                If Me.CessationDate <> CDate("12:00:00 AM") Then
                    Return True
                End If
            End If

        End Function

        Public Overloads Overrides Function ToString() As String
            Return "PSCNotification"
        End Function

    End Class

    Public Class PSCIndividualReturnType
        Inherits PersonBaseTypeDL


        ''' <summary>
        ''' Refilled on each Equals call against a note, so after a False result it lists every
        ''' field that differed in that comparison.
        ''' </summary>
        Private m_lstDifferences As New List(Of DownloadDifference)

        Public Property ServiceAddress() As PSCServiceAddressType
        Public Property ResidentialAddress() As PSCResidentialAddressType

        <XmlIgnore()> _
        Public ReadOnly Property DownloadDifferences() As List(Of DownloadDifference)
            Get
                Return m_lstDifferences
            End Get
        End Property

        ''' <summary>
        ''' Compares against a local PSCIndividualNote field by field, building the difference list.
        ''' For any other object it matches on Surname and Forename through late binding and records
        ''' nothing. A Nothing argument falls through to the default False.
        ''' </summary>
        Public Overloads Overrides Function Equals(ByVal obj As Object) As Boolean

            If obj IsNot Nothing Then

                ' Cleared before comparing so differences from an earlier call are not reported
                ' again.
                m_lstDifferences.Clear()

                If obj.ToString = "PSCIndividualNote" Then

                    Dim thisIndividual As PSCIndividualNote = obj
                    Dim thisPsc As Person = thisIndividual.Person

                    If Surname <> thisPsc.Surname Then
                        m_lstDifferences.Add(New DownloadDifference("Surname", Utility.PersonFields.Surname, thisPsc.Surname, Surname, thisIndividual.RowIndex))
                    End If

                    If Title <> thisPsc.Title Then
                        m_lstDifferences.Add(New DownloadDifference("Title", Utility.PersonFields.Title, thisPsc.Title, Title, thisIndividual.RowIndex))
                    End If

                    ' When this DOB holds a date it is compared directly; otherwise a difference
                    ' is recorded only if the local person has a DOB, so both missing counts as a
                    ' match.
                    If IsDate(DOB) = True Then
                        If DOB <> thisPsc.DOB Then
                            m_lstDifferences.Add(New DownloadDifference("DOB", Utility.OfficerFields.Officer_DOB, thisPsc.DOB.ToShortDateString, DOB.ToShortDateString, thisIndividual.RowIndex))
                        End If
                    ElseIf thisPsc.HasDOB = True Then
                        m_lstDifferences.Add(New DownloadDifference("DOB", Utility.OfficerFields.Officer_DOB, thisPsc.DOB.ToShortDateString, DOB.ToShortDateString, thisIndividual.RowIndex))
                    End If


                    If Nationality <> thisPsc.Nationality Then
                        m_lstDifferences.Add(New DownloadDifference("Nationality", Utility.PersonFields.Nationality, thisPsc.Nationality, Nationality, thisIndividual.RowIndex))
                    End If

                    ' The address Equals calls fill their own DownloadDifferences lists, which are
                    ' appended here after a mismatch.
                    If ServiceAddress.Equals(thisIndividual.ServiceAddress) = False Then
                        m_lstDifferences.AddRange(ServiceAddress.DownloadDifferences)
                    End If

                    If ResidentialAddress.Equals(thisIndividual.ResidentialAddress) = False Then
                        m_lstDifferences.AddRange(ResidentialAddress.DownloadDifferences)
                    End If

                    ' True only when no comparison above, including the address ones, added a
                    ' difference.
                    If m_lstDifferences.Count = 0 Then
                        Return True
                    Else
                        Return False
                    End If

                ElseIf Me.Surname = obj.Surname And Me.Forename = obj.Forename Then
                    Return True
                End If


            End If

        End Function

        Public Overloads Overrides Function ToString() As String
            Return "PSCIndividualReturn"
        End Function


    End Class

    Public Class PSCCorporateEntityType

        ''' <summary>
        ''' Unlike the individual class, this list is not cleared inside Equals, so repeated
        ''' comparisons keep adding to it.
        ''' </summary>
        Private m_lstDifferences As New List(Of DownloadDifference)

        Public Property CorporateName() As String
        Public Property Address() As CompanyAddressType
        Public Property PSCCompanyIdentification() As CorporatePSCIdentification

        <XmlIgnore()> _
        Public ReadOnly Property DownloadDifferences() As List(Of DownloadDifference)
            Get
                Return m_lstDifferences
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return "PSCCorporateEntity"
        End Function

        ''' <summary>
        ''' Checks the name (case-insensitive), then the address, then the identification, stopping
        ''' at the first mismatch, so the list gets only that level's differences. For example, a
        ''' differing name records a Corporate Name difference and skips the address check. Against
        ''' another PSCCorporateEntity only the name is compared, and case-sensitively.
        ''' </summary>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean

            Dim match_confirmed As Boolean = False

            If obj.ToString = "PSCCorporateNote" Then

                Dim psc_note As PSCCorporateNote
                psc_note = obj

                If Me.CorporateName.ToUpper = psc_note.CorporateName.ToUpper Then

                    If Me.Address.Equals(psc_note.GetBusinessAddress) Then

                        ' The ToString text of GetCorporateId's result decides which branch of
                        ' CorporatePSCIdentification.Equals runs.
                        If Me.PSCCompanyIdentification.Equals(psc_note.GetCorporateId) Then
                            match_confirmed = True
                        Else
                            m_lstDifferences.AddRange(Me.PSCCompanyIdentification.DownloadDifferences)
                        End If

                    Else
                        m_lstDifferences.AddRange(Me.Address.DownloadDifferences)
                    End If

                Else
                    m_lstDifferences.Add(New DownloadDifference("Corporate Name", Utility.PersonFields.Company, psc_note.CorporateName, CorporateName, psc_note.RowIndex))
                End If

            ElseIf obj.ToString = "PSCCorporateEntity" Then
                Dim psc_corp As PSCCorporateEntityType
                psc_corp = obj

                If Me.CorporateName = psc_corp.CorporateName Then
                    match_confirmed = True
                End If

            End If

            Return match_confirmed

        End Function

    End Class

    Public Class PSCLegalPersonType

        Public Property LegalPersonName() As String
        Public Property Address() As CompanyAddressType
        Public Property LegalPersonIdentification() As LegalPersonIdentificationType

        Public Overrides Function ToString() As String
            Return "PSCLegalPerson"
        End Function

    End Class

    Public Class CorporatePSCIdentification
        ''' <summary>
        ''' Filled by Equals and never cleared, so entries accumulate across calls; the corporate
        ''' entity copies them after a failed match.
        ''' </summary>
        Private m_lstDownloadDifferences As New List(Of DownloadDifference)

        <XmlIgnore()> _
        Public ReadOnly Property DownloadDifferences() As List(Of DownloadDifference)
            Get
                Return m_lstDownloadDifferences
            End Get
        End Property

        Public Property PSCPlaceRegistered() As String
        Public Property PSCRegistrationNumber() As String
        Public Property LawGoverned() As String
        Public Property LegalForm() As String
        Public Property CountryOrState() As String

        ''' <summary>
        ''' Two tags are recognised. One is a full identification, compared on registration number,
        ''' law, legal form and place; the other is a company identification, compared on law and
        ''' legal form only. Checks stop at the first mismatch and record one difference without a
        ''' row index. A registration number mismatch returns False without recording anything, and
        ''' the other object's members are read by late binding.
        ''' </summary>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean

            Dim match_confirmed As Boolean = False

            If obj IsNot Nothing Then
                If obj.ToString = "CorporatePSCIdentification" Then

                    If Me.PSCRegistrationNumber = obj.RegisteredNo Then

                        If Me.LawGoverned.ToUpper = obj.LawGoverned.ToUpper Then

                            If Me.LegalForm.ToUpper = obj.LegalForm.ToUpper Then

                                If Me.PSCPlaceRegistered.ToUpper = obj.PlaceRegistered.ToUpper Then
                                    match_confirmed = True
                                Else
                                    m_lstDownloadDifferences.Add(New DownloadDifference("Place Registered", Utility.PersonFields.CompanyPlaceRegistered.ToString, obj.PlaceRegistered, Me.PSCPlaceRegistered))
                                End If

                            Else
                                m_lstDownloadDifferences.Add(New DownloadDifference("Legal Form", Utility.PersonFields.CompanyLegalForm.ToString, obj.LegalForm, Me.LegalForm))
                            End If

                        Else
                            m_lstDownloadDifferences.Add(New DownloadDifference("Law Governed", Utility.PersonFields.CompanyLawGoverned.ToString, obj.LawGoverned, Me.LawGoverned))
                        End If

                    End If

                ElseIf obj.ToString = "PSCCompanyIdentification" Then

                    If Me.LawGoverned.ToUpper = obj.LawGoverned.ToUpper Then

                        If Me.LegalForm.ToUpper = obj.LegalForm.ToUpper Then
                            match_confirmed = True
                        Else
                            m_lstDownloadDifferences.Add(New DownloadDifference("Legal Form", Utility.PersonFields.CompanyLegalForm.ToString, obj.LegalForm, Me.LegalForm))
                        End If

                    Else
                        m_lstDownloadDifferences.Add(New DownloadDifference("Law Governed", Utility.PersonFields.CompanyLawGoverned.ToString, obj.LawGoverned, Me.LawGoverned))
                    End If

                End If

            End If

            Return match_confirmed

        End Function

        ''' <summary>
        ''' This text matches neither tag that Equals accepts, so Equals against another instance of
        ''' this class returns False.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return "CorporatePSCIdentificationType"
        End Function


    End Class

    Public Class PSCIdentificationType

        Public Property Title() As String
        Public Property Surname() As String
        Public Property Forename() As String
        Public Property OtherForenames() As String
        Public Property PartialDOB() As PartialDOBType

        Public Overrides Function ToString() As String
            Return "PSCIdentificationType"
        End Function

        ''' <summary>
        ''' Against a note, Forename, Surname and Title must all match exactly; against another
        ''' PSCIdentificationType only Surname and Forename are compared. A note with no Person, or
        ''' any other object, gives False, and PartialDOB and OtherForenames are never compared.
        ''' </summary>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean

            Dim names_match As Boolean = False

            If obj.ToString() = "PSCIndividualNote" Then
                Dim pscPerson As Person = CType(obj, PSCIndividualNote).Person

                If pscPerson IsNot Nothing Then

                    If Me.Forename = pscPerson.Forename Then
                        If Me.Surname = pscPerson.Surname Then
                            If Me.Title = pscPerson.Title Then
                                names_match = True
                            End If
                        End If
                    End If

                End If

            ElseIf obj.ToString() = "PSCIdentificationType" Then
                If Me.Surname = obj.Surname And Me.Forename = obj.forename Then
                    names_match = True
                End If

            End If

            Return names_match

        End Function

    End Class

    Public Class PartialDOBType

        Public Property Month() As String
        Public Property Year() As String

        ''' <summary>
        ''' Compares Month and Year as strings through late binding; a mismatch falls through to the
        ''' default False.
        ''' </summary>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            If Me.Month = obj.Month And Me.Year = obj.Year Then
                Return True
            End If
        End Function

    End Class

End Namespace
