' Builds the Companies House form-submission document as XML-serializable objects.
' FormSubmission.Create_XML first has FormSubmissionFormHeader.Create_XML load the client's store
' row and company-fields row, check every header value and fill the header; a header failure ends
' the whole call. It then attaches the form payload, any additional information and the document
' array, and serializes itself into an XmlElement only when no step failed. Every step appends to
' one error list passed by reference, and each error flag in the chain means failure when True.
Imports CompanySecretary_APP.General
Imports ClientManager_BLL
Imports ClientManager_DAL

Namespace CHFormClasses

    ''' <summary>
    ''' Root element in the Companies House Header namespace. The XmlSerializer maps the public
    ''' properties below to its child elements.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk/Header"), _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk/Header", IsNullable:=False)> _
    Public Class FormSubmission

        ''' <summary>
        ''' Written as the xsi:schemaLocation attribute on the root. The constructor fills it from
        ''' the shared schema version table.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="schemaLocation", [Namespace]:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public schemaLocation As String

        Private formHeaderField As FormSubmissionFormHeader

        Private dateSignedField As Date

        Private formField As System.Xml.XmlElement

        Private additionalInformationField As System.Xml.XmlElement

        Private documentField() As FormSubmissionDocument

        Public Sub New()
            MyBase.New()
            schemaLocation = CompanySecretary_APP.General.Versions_xsd.FormSubmission
        End Sub

        ''' <summary>
        ''' Returns True when anything failed, with the reasons appended to ErrListIn.
        ''' SubmissionNumberOut and Submission_FormOut are set only on the success paths. A
        ''' non-empty UseThisRefNoIn builds the header for that client reference instead of the
        ''' currently selected client.
        ''' </summary>
        Public Function Create_XML(ByRef ErrListIn As List(Of CompSec_Errors), _
                                    ByVal Payload_FormIn As System.Xml.XmlElement, _
                                    ByRef Submission_FormOut As System.Xml.XmlElement, _
                                    ByVal FormIdentifierIn As String, _
                                    ByRef SubmissionNumberOut As String, _
                                    ByVal AdditionalInformationIn As System.Xml.XmlElement, _
                                    ByVal DocumentArrayIn() As CompanySecretary_APP.CHFormClasses.FormSubmissionDocument, _
                                    Optional ByVal UseThisRefNoIn As String = "", _
                                    Optional ByVal Cac As String = "") As Boolean
            Dim AnyBatchErrors As Boolean = False
            Dim AnyFieldErrors As Boolean = False

            Dim Tmp_FormHeader As New CHFormClasses.FormSubmissionFormHeader

            ' When the per-user setting ShowSchema under the cm+ controls section is "1", the
            ' schema location is shown in a message box. Any other value, or no setting at all
            ' (default "0"), skips it.
            If Microsoft.VisualBasic.GetSetting("cm+", "controls", "ShowSchema", "0") = "1" Then
                MessageBox.Show(Me.schemaLocation)
            End If
            ' An empty reference number leaves the header builder to read the currently selected
            ' client.
            If String.IsNullOrEmpty(UseThisRefNoIn) = True Then
                Me.FormHeader = Tmp_FormHeader.Create_XML(ErrListIn, AnyFieldErrors, FormIdentifierIn)
            Else
                Me.FormHeader = Tmp_FormHeader.Create_XML(ErrListIn, AnyFieldErrors, FormIdentifierIn, UseThisRefNoIn)
            End If

            ' A header failure returns at once and leaves both output parameters untouched. The
            ' payload, additional information and document checks never run in that case, so only
            ' header problems are reported.
            If AnyFieldErrors = True Then
                AnyBatchErrors = True
                Return AnyBatchErrors
            Else
                ' This is the number the header generated and validated. It is handed out only
                ' once the header has passed.
                SubmissionNumberOut = Me.FormHeader.SubmissionNumber
            End If

            ' The signing date is the local current date, and the date DataType makes the
            ' serializer write only the day part.
            Me.DateSigned = Today

            ' A missing payload is recorded as error 1004, but the method carries on. Problems in
            ' the additional information and documents are therefore still collected in the same
            ' pass.
            If Payload_FormIn Is Nothing Then
                AnyBatchErrors = True
                ErrListIn.Add(New CompSec_Errors With {
                                 .ErrMessage = FormIdentifierIn & "  - has not been sent to Companies House - Please correct any data or authorisation issues and re-send this form.",
                                 .ErrNo = "1004",
                                 .ErrSource = "CHFormClasses.FormSubmission.Create_XML.Payload_FormIn-validation"})
            Else
                Me.Form = Payload_FormIn
            End If

            If AdditionalInformationIn IsNot Nothing Then
                ' AnyFieldErrors is reused here; its header value no longer matters because a
                ' header failure has already returned. The validator returns False for every
                ' input, so a non-null element is always attached.
                AnyFieldErrors = Validate_AdditionalInformation(ErrListIn, AdditionalInformationIn)
                If AnyFieldErrors = True Then
                    AnyBatchErrors = True
                Else
                    Me.AdditionalInformation = AdditionalInformationIn
                End If
            End If

            If DocumentArrayIn IsNot Nothing Then
                ' Example: an array of four documents adds one error and returns True. Document
                ' then stays unset and the batch is marked failed.
                AnyFieldErrors = CHFormClasses.FormSubmissionDocument.Validate(ErrListIn, DocumentArrayIn)
                If AnyFieldErrors = True Then
                    AnyBatchErrors = True
                Else
                    Me.Document = DocumentArrayIn
                End If
            End If

            ' Serialization happens only when no step raised an error. Otherwise
            ' Submission_FormOut keeps whatever value the caller passed in.
            If AnyBatchErrors = False Then
                Submission_FormOut = General.Helpers.SerializeInMemory(Me)
            End If

            Return AnyBatchErrors
        End Function

        ''' <summary>
        ''' Returns False for any input, so callers always treat the additional information as
        ''' valid.
        ''' </summary>
        Public Function Validate_AdditionalInformation(ByRef ErrList As List(Of CompSec_Errors), ByVal AdditionalInformationIn As System.Xml.XmlElement) As Boolean
            Return False
        End Function

        Public Property FormHeader() As FormSubmissionFormHeader
            Get
                Return Me.formHeaderField
            End Get
            Set(ByVal value As FormSubmissionFormHeader)
                Me.formHeaderField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property DateSigned() As Date
            Get
                Return Me.dateSignedField
            End Get
            Set(ByVal value As Date)
                Me.dateSignedField = value
            End Set
        End Property

        Public Property Form() As System.Xml.XmlElement
            Get
                Return Me.formField
            End Get
            Set(ByVal value As System.Xml.XmlElement)
                Me.formField = value
            End Set
        End Property

        Public Property AdditionalInformation() As System.Xml.XmlElement
            Get
                Return Me.additionalInformationField
            End Get
            Set(ByVal value As System.Xml.XmlElement)
                Me.additionalInformationField = value
            End Set
        End Property

        ''' <summary>
        ''' Each array entry is serialized as its own repeated Document element, with no element
        ''' wrapping the array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Document")> _
        Public Property Document() As FormSubmissionDocument()
            Get
                Return Me.documentField
            End Get
            Set(ByVal value As FormSubmissionDocument())
                Me.documentField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Header block of the submission. Create_XML fills it from the client store and the global
    ''' customer settings, and returns Nothing when any value fails.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk/Header")> _
    Public Class FormSubmissionFormHeader

        Private companyNumberField As String

        Private companyTypeField As FormSubmissionFormHeaderCompanyType

        ''' <summary>
        ''' Backs CompanyTypeSpecified. The serializer writes CompanyType only when this is True.
        ''' </summary>
        Private companyTypeFieldSpecified As Boolean

        Private companyNameField As String

        Private companyAuthenticationCodeField As String

        Private packageReferenceField As String

        Private languageField As FormSubmissionFormHeaderLanguage

        ''' <summary>
        ''' Backs LanguageSpecified, which decides in the same way whether Language is written.
        ''' </summary>
        Private languageFieldSpecified As Boolean

        Private formIdentifierField As String

        Private submissionNumberField As String

        Private contactNameField As String

        Private contactNumberField As String

        Private customerReferenceField As String

        ''' <summary>
        ''' Reads the client rows, runs every header check in turn, and copies the values into this
        ''' object only when all of them pass. Each check runs even after an earlier one fails, so
        ''' one call reports every problem. AnyBatchErrorsIn is ByRef and is only ever raised here,
        ''' never cleared, so a caller passing True always gets Nothing back.
        ''' </summary>
        Public Function Create_XML(ByRef ErrListIn As List(Of CompSec_Errors), ByRef AnyBatchErrorsIn As Boolean, ByVal FormIdentifierIn As String, Optional ByVal UseThis_RefNo As String = "") As CHFormClasses.FormSubmissionFormHeader
            Dim These_ClientDetails As New ClientManager_DAL.ds_ClientManager.ClientStoreDataTable
            Dim These_ClientCompanyFields As New ClientManager_DAL.ds_ClientManager.ClientCompanyFieldsDataTable

            Dim ClientCompanyFieldsBLL As New ClientManager_BLL.ClientCompanyFieldsBLL
            Dim ClientDetailsBLL As New ClientManager_BLL.ClientStoreBLL

            Dim CoName As String
            Dim CP As String
            Dim CoNumber As String
            Dim Trimmed_CoNumber As String
            Dim ValidCoNo As String

            Try
                ' The same reference feeds both lookups, so the store row and the company-fields
                ' row belong to one client.
                If String.IsNullOrEmpty(UseThis_RefNo) Then
                    These_ClientDetails = ClientDetailsBLL.GetBy_RefNO(General_SelectedClient.RefNo)
                    These_ClientCompanyFields = ClientCompanyFieldsBLL.GetBy_ClientRefNO(General_SelectedClient.RefNo)

                Else
                    Dim I_RefNo As Integer = 0
                    ' The string reference is converted implicitly to Integer. A non-numeric value
                    ' throws, and the catch below passes the exception on to the caller.
                    I_RefNo = UseThis_RefNo
                    These_ClientDetails = ClientDetailsBLL.GetBy_RefNO(I_RefNo)
                    These_ClientCompanyFields = ClientCompanyFieldsBLL.GetBy_ClientRefNO(I_RefNo)
                End If

            Catch myerror As Exception
                Throw myerror
            End Try

            ' For ChangeOfName the header carries the previous name. If reading it fails, the
            ' exception goes into the error list instead of being thrown, and the batch is marked
            ' as in error.
            CoName = "Unknown"
            If FormIdentifierIn = "ChangeOfName" Then
                Try
                    CoName = These_ClientDetails(0).PrevName_Surname
                Catch myerror As Exception
                    General.Helpers.LoadSysErrors(ErrListIn, myerror)
                    AnyBatchErrorsIn = True
                End Try
            Else
                ' Only the first row is read. If the lookup returned no rows, this index throws
                ' out of the method, because only the ChangeOfName branch catches errors.
                CoName = These_ClientDetails(0).NAME
            End If

            ' CoName is passed ByRef, so the later assignment to CompanyName stores the
            ' whitespace-collapsed name from the validator.
            If CompanySecretary_APP.CHFormClasses.CompanyName.Validate(ErrListIn, CoName, "Company Name") = True Then
                AnyBatchErrorsIn = True
            End If

            CP = ""
            ' ValidCoNo is a String, so this stores "0". Trimmed_CoNumber, ValidCoNo and CP are
            ' reset before the converter call and are read afterwards as its results.
            ValidCoNo = 0
            Trimmed_CoNumber = ""
            CoNumber = CompanySecretary_APP.General.Helpers.CompanyPrefixConverter(These_ClientDetails(0).RegisteredNo, Trimmed_CoNumber, ValidCoNo, CP)
            ' For this marker, the raw registered number from the client row is used as the
            ' company number.
            If Trimmed_CoNumber = "England & Wales Company" Then
                ValidCoNo = These_ClientDetails(0).RegisteredNo
            End If

            ' The INVALID marker adds an error with a message and source but no ErrNo.
            If Trimmed_CoNumber = "INVALID" Then
                ErrListIn.Add(New CompSec_Errors With {
                                 .ErrMessage = "Company Number invalid registration number format",
                                 .ErrSource = "FormSubmissionFormHeader.Create_XML"})
                AnyBatchErrorsIn = True
            End If

            ' A blank prefix or the XX marker skips prefix validation, and CompanyType keeps its
            ' default value.
            If Not String.IsNullOrEmpty(CP) And CP <> "XX" Then
                If CompanySecretary_APP.CHFilerClasses.CompanyNumber_Prefix.Validate(ErrListIn, CP) = True Then
                    AnyBatchErrorsIn = True
                Else
                    ' Each accepted prefix code maps to the enum member of the same name. A prefix
                    ' that passes validation but is not listed leaves CompanyType unchanged.
                    Select Case CP
                        Case "EW"
                            Me.CompanyType = FormSubmissionFormHeaderCompanyType.EW

                        Case "SC"
                            Me.CompanyType = FormSubmissionFormHeaderCompanyType.SC

                        Case "NI"
                            Me.CompanyType = FormSubmissionFormHeaderCompanyType.NI

                        Case "R"
                            Me.CompanyType = FormSubmissionFormHeaderCompanyType.R

                        Case "OC"
                            Me.CompanyType = FormSubmissionFormHeaderCompanyType.OC

                        Case "SO"
                            Me.CompanyType = FormSubmissionFormHeaderCompanyType.SO

                        Case "NC"
                            Me.CompanyType = FormSubmissionFormHeaderCompanyType.NC

                    End Select
                End If
            End If

            ' On success the number is stored here and again further down. The whole header is
            ' discarded anyway if any later check fails.
            If CompanySecretary_APP.CHFilerClasses.CompanyNumber.Validate(ErrListIn, ValidCoNo) = True Then
                AnyBatchErrorsIn = True
            Else
                Me.CompanyNumber = ValidCoNo
            End If
            ' Only the first company-fields row is used, and its code must be exactly six
            ' characters.
            If CompanySecretary_APP.CHFormClasses.CompanyAuthenticationCode.Validate(ErrListIn, These_ClientCompanyFields(0).AuthenticationCode, "Company Authentication Code (CAC)") = True Then
                AnyBatchErrorsIn = True
            End If

            ' The package reference comes from global customer settings rather than the client
            ' record, and it must be present.
            If General.Helpers.Required(ErrListIn, General.CustomerGlobal.PackageReference, "Package Reference") = True Then
                AnyBatchErrorsIn = True
            End If

            If General.Helpers.Required(ErrListIn, FormIdentifierIn, "Form Identifer") = True Then
                AnyBatchErrorsIn = True
            End If

            ' A fresh submission number is generated on every call and must pass the six-character
            ' check. FormSubmission.Create_XML later reads it back through SubmissionNumber.
            Dim Submission_No As String = General.Helpers.GenerateSubmissionNumber
            If CompanySecretary_APP.CHFormClasses.SubmissionNumber.Validate(ErrListIn, Submission_No, "Submission Number") = True Then
                AnyBatchErrorsIn = True
            End If

            If CompanySecretary_APP.CHFormClasses.ContactName.Validate(ErrListIn, General.CustomerGlobal.ContactName, "Contact Name") = True Then
                AnyBatchErrorsIn = True
            End If
            If CompanySecretary_APP.CHFormClasses.ContactNumber.Validate(ErrListIn, General.CustomerGlobal.ContactNumber, "Contact Number") = True Then
                AnyBatchErrorsIn = True
            End If
            ' Contact details are all-or-nothing. If either the name or the number is filled, both
            ' become required; when neither is filled, these two Required checks are skipped.
            If Not String.IsNullOrEmpty(General.CustomerGlobal.ContactName) Or Not String.IsNullOrEmpty(General.CustomerGlobal.ContactNumber) Then
                If General.Helpers.Required(ErrListIn, General.CustomerGlobal.ContactName, "Contact Name") = True Then
                    AnyBatchErrorsIn = True
                End If
                If General.Helpers.Required(ErrListIn, General.CustomerGlobal.ContactNumber, "Contact Number") = True Then
                    AnyBatchErrorsIn = True
                End If
            End If

            ' Returning Nothing keeps a partly checked header from being used.
            ' FormSubmission.Create_XML tests the flag before it reads the result.
            If AnyBatchErrorsIn = True Then
                Return Nothing
            End If

            ' Values are copied in only after every check has passed.
            Me.CompanyName = CoName

            Me.PackageReference = General.CustomerGlobal.PackageReference
            Me.FormIdentifier = FormIdentifierIn
            Me.SubmissionNumber = Submission_No
            ' Whether the company type and language elements are written depends only on the
            ' global settings being non-null. This method sets the flags but never sets Language
            ' itself.
            If Not General.CustomerGlobal.CompanyType Is Nothing Then
                Me.companyTypeFieldSpecified = True
            Else
                Me.companyTypeFieldSpecified = False
            End If
            If Not General.CustomerGlobal.Language Is Nothing Then
                Me.languageFieldSpecified = True
            Else
                Me.languageFieldSpecified = False
            End If
            ' An empty code leaves the property Nothing, and the serializer writes no element for
            ' a null string.
            If Not String.IsNullOrEmpty(These_ClientCompanyFields(0).AuthenticationCode) Then
                Me.CompanyAuthenticationCode = These_ClientCompanyFields(0).AuthenticationCode
            End If

            If Not String.IsNullOrEmpty(ValidCoNo) Then
                Me.CompanyNumber = ValidCoNo
            End If

            Return Me

        End Function

        ''' <summary>
        ''' Held as a String but mapped to the xs:integer type. The string is written as the element
        ''' text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")> _
        Public Property CompanyNumber() As String
            Get
                Return Me.companyNumberField
            End Get
            Set(ByVal value As String)
                Me.companyNumberField = value
            End Set
        End Property

        Public Property CompanyType() As FormSubmissionFormHeaderCompanyType
            Get
                Return Me.companyTypeField
            End Get
            Set(ByVal value As FormSubmissionFormHeaderCompanyType)
                Me.companyTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML. The serializer reads it only to decide whether
        ''' CompanyType is written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CompanyTypeSpecified() As Boolean
            Get
                Return Me.companyTypeFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.companyTypeFieldSpecified = value
            End Set
        End Property

        Public Property CompanyName() As String
            Get
                Return Me.companyNameField
            End Get
            Set(ByVal value As String)
                Me.companyNameField = value
            End Set
        End Property

        Public Property CompanyAuthenticationCode() As String
            Get
                Return Me.companyAuthenticationCodeField
            End Get
            Set(ByVal value As String)
                Me.companyAuthenticationCodeField = value
            End Set
        End Property

        Public Property PackageReference() As String
            Get
                Return Me.packageReferenceField
            End Get
            Set(ByVal value As String)
                Me.packageReferenceField = value
            End Set
        End Property

        Public Property Language() As FormSubmissionFormHeaderLanguage
            Get
                Return Me.languageField
            End Get
            Set(ByVal value As FormSubmissionFormHeaderLanguage)
                Me.languageField = value
            End Set
        End Property

        ''' <summary>
        ''' Kept out of the XML, like CompanyTypeSpecified. It decides whether Language is written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property LanguageSpecified() As Boolean
            Get
                Return Me.languageFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.languageFieldSpecified = value
            End Set
        End Property

        Public Property FormIdentifier() As String
            Get
                Return Me.formIdentifierField
            End Get
            Set(ByVal value As String)
                Me.formIdentifierField = value
            End Set
        End Property

        Public Property SubmissionNumber() As String
            Get
                Return Me.submissionNumberField
            End Get
            Set(ByVal value As String)
                Me.submissionNumberField = value
            End Set
        End Property

        Public Property ContactName() As String
            Get
                Return Me.contactNameField
            End Get
            Set(ByVal value As String)
                Me.contactNameField = value
            End Set
        End Property

        Public Property ContactNumber() As String
            Get
                Return Me.contactNumberField
            End Get
            Set(ByVal value As String)
                Me.contactNumberField = value
            End Set
        End Property

        Public Property CustomerReference() As String
            Get
                Return Me.customerReferenceField
            End Get
            Set(ByVal value As String)
                Me.customerReferenceField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' One attached document. Data is written as base64 text, and Date is written only when
    ''' DateSpecified is True.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk/Header")> _
    Public Class FormSubmissionDocument

        Private dataField() As Byte

        Private dateField As Date

        Private dateFieldSpecified As Boolean

        Private filenameField As String

        Private contentTypeField As FormSubmissionDocumentContentType

        Private categoryField As FormSubmissionDocumentCategory

        ''' <summary>
        ''' Returns True and adds one error giving the count when the array holds more than three
        ''' entries. Only the count is tested here. FormSubmission.Create_XML calls this only with a
        ''' non-null array.
        ''' </summary>
        Shared Function Validate(ByRef ErrListIn As List(Of CompSec_Errors), ByVal DocumentArrayIn() As CompanySecretary_APP.CHFormClasses.FormSubmissionDocument) As Boolean
            Dim AnyFieldErrors As Boolean = False

            If DocumentArrayIn.Count > 3 Then
                AnyFieldErrors = True
                ErrListIn.Add(New CompSec_Errors With {
                                 .ErrMessage = " DocumentArrayIn Name - TO DO - too many document attachments, only 3 allowed, you have enterd " & DocumentArrayIn.Count.ToString & " documents. ",
                                 .ErrNo = "DocumentArrayIn ERROR NUMBER - TO DO",
                                 .ErrSource = "CHFormClasses.FormSubmission.FormSubmissionDocument Attached Documents.validation"})
            End If

            Dim Index As Integer = 0

            Dim ThisDoc As CHFormClasses.FormSubmissionDocument = If(DocumentArrayIn.Length > Index, DocumentArrayIn(Index), Nothing)

            Return AnyFieldErrors

        End Function

        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> _
        Public Property Data() As Byte()
            Get
                Return Me.dataField
            End Get
            Set(ByVal value As Byte())
                Me.dataField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property [Date]() As Date
            Get
                Return Me.dateField
            End Get
            Set(ByVal value As Date)
                Me.dateField = value
            End Set
        End Property

        ''' <summary>
        ''' Ignored by the serializer as an element of its own. When False, the Date element is left
        ''' out.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property DateSpecified() As Boolean
            Get
                Return Me.dateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.dateFieldSpecified = value
            End Set
        End Property

        Public Property Filename() As String
            Get
                Return Me.filenameField
            End Get
            Set(ByVal value As String)
                Me.filenameField = value
            End Set
        End Property

        Public Property ContentType() As FormSubmissionDocumentContentType
            Get
                Return Me.contentTypeField
            End Get
            Set(ByVal value As FormSubmissionDocumentContentType)
                Me.contentTypeField = value
            End Set
        End Property

        Public Property Category() As FormSubmissionDocumentCategory
            Get
                Return Me.categoryField
            End Get
            Set(ByVal value As FormSubmissionDocumentCategory)
                Me.categoryField = value
            End Set
        End Property

    End Class

End Namespace
