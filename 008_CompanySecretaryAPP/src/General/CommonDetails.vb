' Gathers the shared constants and settings used when building, describing and submitting filings:
' form class names, short form codes with readable descriptions, field and action labels, schema
' locations, gateway endpoints and presenter credentials. Most classes hold only Const strings,
' which are fixed at compile time; the rest use Shared fields, which can be changed at run time.
' CustomerGlobal is the only class whose values are loaded. On its first use, its shared fields
' read folder paths through ModGlobal.GetRegString and presenter credentials from
' ClientManager_BLL.Presenter_BLL.bo_GetSharedCredentials. Its three functions check or reload
' those credentials.
Namespace General

    ''' <summary>
    ''' A Const value is copied into any assembly that reads it when that assembly is compiled, so a
    ''' change here reaches other projects only after they are rebuilt.
    ''' </summary>
    Public Class Package
        Public Const Name As String = "Lanviria Practice Manager"
    End Class

    ''' <summary>
    ''' Holds the class names of forms and requests, as opposed to the short codes in
    ''' CommonFormNames; the two classes share some member names, such as SailAddress, with
    ''' different values, so the class prefix decides which string a caller gets.
    ''' </summary>
    Public Class FormName
        Public Const OfficerChangeDetails As String = "OfficerChangeDetails" 'OLD
        Public Const OfficerAppointment As String = "OfficerAppointment"
        Public Const OfficerResignation As String = "OfficerResignation"
        Public Const CompanyDetails As String = "CompanyDetails" 'For Company Details API Request
        Public Const GetSubmissionStatus_ClassName As String = "GetSubmissionStatus"
        Public Const GetSubStatus_ByPresenterIDAndSubNo As String = "GetStatus_ByIDAndSubNo"

        Public Const StatusAcknowlegement As String = "StatusAck"
        Public Const RegAddressChange As String = "ChangeRegisteredOfficeAddress" 'OLD
        Public Const SailAddress As String = "SailAddress"
        Public Const SailRecords As String = "RecordChangeOfLocation"
        Public Const NameChange As String = "ChangeOfName"
        Public Const AC_RefDateChange As String = "ChangeAccountingReferenceDate"
        Public Const CompanyData As String = "CompanyData"
        Public Const CompanyDataRequest As String = "CompanyDataRequest" 'For Company DataAPI Request
        Public Const AnnualReturn As String = "AnnualReturn"

    End Class

    ''' <summary>
    ''' Short form codes. Most company codes have a partner with an LL prefix for the limited
    ''' liability partnership version, and FormDescription carries the matching readable text under
    ''' similar member names.
    ''' </summary>
    Public Class CommonFormNames
        Public Const RegOfficeChange_AD01 As String = "AD01"
        Public Const RegOfficeChange_LLAD01 As String = "LLAD01"
        Public Const SailAddress As String = "AD02"
        Public Const SailAddressLL As String = "LLAD02"
        Public Const Sail_TO_AD03 As String = "AD03"
        Public Const Sail_TO_AD03LL As String = "LLAD03"
        Public Const Sail_FROM_AD04 As String = "AD04"
        Public Const Sail_FROM_AD04LL As String = "LLAD04"
        Public Const NameChange_NM01 As String = "NM01"
        Public Const NameChange_LLNM01 As String = "LLNM01"
        Public Const NameChange_NM04 As String = "NM04"
        Public Const NameChange_LLNM04 As String = "LLNM04"
        Public Const AC_RefDateChange_AA01 As String = "AA01"
        Public Const AC_RefDateChange_LLAA01 As String = "LLAA01"

        'New Comp House Q4 Changes - 09/02/13
        '------------------------------------
        Public Const ChangeDirectorsDetails_CH01 As String = "CH01"
        Public Const ChangeCorpDirectorsDetails_CH02 As String = "CH02"
        Public Const ChangeSecretaryDetails_CH03 As String = "CH03"
        Public Const ChangeCorporateSecretaryDetails_CH04 As String = "CH04"
        Public Const ChangeMemberDetails_LLCH01 As String = "LLCH01"
        Public Const ChangeCorporateMemberDetails_LLCH02 As String = "LLCH02"
        Public Const AppointDirector_AP01 As String = "AP01"
        Public Const AppointCorpDirector_AP02 As String = "AP02"
        Public Const AppointSecretary_AP03 As String = "AP03"
        Public Const AppointCorporateSecretary_AP04 As String = "AP04"
        Public Const AppointMember_LLAP01 As String = "LLAP01"
        Public Const AppointCorporateMember_LLAP02 As String = "LLAP02"
        Public Const TerminateDirector_TM01 As String = "TM01"
        Public Const TerminateSecretary_TM02 As String = "TM02"
        Public Const TerminateMember_LLTM01 As String = "LLTM01"
        Public Const ElectToHoldWithdraw As String = "EH05"


        'New Comp House Q1 2016 Changes - 01/01/2016 
        '------------------------------------
        'Person with Significant Control
        Public Const PSCNotification_Individual_PSC01 As String = "PSC01"
        Public Const PSCNotification_Corporate_PSC02 As String = "PSC02"
        Public Const PSCNotification_Individual_LLPSC01 As String = "LLPSC01"
        Public Const PSCNotification_Corporate_LLPSC02 As String = "LLPSC02"

        Public Const PSCChangeDetails_Individual_PSC04 As String = "PSC04"
        Public Const PSCChangeDetails_Corporate_PSC05 As String = "PSC05"
        Public Const PSCChangeDetails_Individual_LLPSC04 As String = "LLPSC04"
        Public Const PSCChangeDetails_Corporate_LLPSC05 As String = "LLPSC05"

        Public Const PSCCessation_PSC07 As String = "PSC07"
        Public Const PSCCessation_LLPSC07 As String = "LLPSC07"

        Public Const PSCStatementNotification_PSC08 As String = "PSC08"
        Public Const PSCStatementNotification_LLPSC08 As String = "LLPSC08"
        ''' <summary>
        ''' Holds the same code as PSCStatementNotification_PSC08, so code that compares against
        ''' form codes cannot tell the linked variant from the plain one; only the text in
        ''' FormDescription differs.
        ''' </summary>
        Public Const PSCStatementNotification_Linked_PSC08 As String = "PSC08"

        Public Const PSCStatementWithdrawal_PSC09 As String = "PSC09"
        Public Const PSCStatementWithdrawal_LLPSC09 As String = "LLPSC09"
        ''' <summary>
        ''' Same value as PSCStatementWithdrawal_PSC09; as with PSC08, the two variants are told
        ''' apart only by their descriptions.
        ''' </summary>
        Public Const PSCStatementWithdrawal_WithRestrictions_PSC09 As String = "PSC09"

        '---------------------------'
        Public Const ConfirmationStatement As String = "CS01" 'Confirmation Statement Comp House April 2016
        '---------------------------'
        Public Const Sail_To_HeldAtCompaniesHouse As String = "EH04"
        Public Const Sail_To_WithdrawFromCompaniesHouse As String = "EW04"
        '------------------------------------
        Public Const ConfirmationStatement_LLP As String = "LLPCS01" 'Confirmation Statement for LLP Comp House
        '------------------------------------

    End Class

    ''' <summary>
    ''' Readable titles for forms and requests, following the codes in CommonFormNames; the entries
    ''' for LLP forms add an "[LLP]" or "(LLP)" marker to the company wording.
    ''' </summary>
    Public Class FormDescription
        Public Const GetSubStatus_ByPresenterIDAndSubNo As String = "Get Submission Status By PresenterID And Submission Number"
        Public Const SailAddress As String = "Notification of Single Altenative Inspection Location (SAIL)"
        Public Const SailAddressLL As String = "Notification of Single Altenative Inspection Location (SAIL) [LLP]"
        Public Const SailAddressTO_AD03 As String = "Change of location of the company records to the single alternative inspection location (SAIL)"
        Public Const SailAddressTO_LLAD03 As String = "Change of location of the company records to the single alternative inspection location (SAIL) [LLP]"
        Public Const SailAddressFROM_AD04 As String = "Change of location of the company records to the registered office"
        Public Const SailAddressFROM_LLAD04 As String = "Change of location of the company records to the registered office [LLP]"
        Public Const NameChange_NM01 As String = "Notice of change of name by resolution"
        Public Const NameChange_LLNM01 As String = "Notice of change of name by resolution [LLP]"
        Public Const NameChange_NM04 As String = "Notice of change of name by means provided for in the articles"
        Public Const NameChange_LLNM04 As String = "Notice of change of name by means provided for in the articles [LLP]"
        Public Const RegOfficeChange_AD01 As String = "Change of registered office address"
        Public Const RegOfficeChange_LLAD01 As String = "Change of registered office address [LLP]"
        Public Const AC_RefDateChange_AA01 As String = "Change of accounting reference date"
        Public Const AC_RefDateChange_LLAA01 As String = "Change of accounting reference date [LLP]"

        'New Comp House Q4 Changes - 09/02/13
        '------------------------------------
        Public Const ChangeDirectorsDetails_CH01 As String = "Change of Director's Details"
        Public Const ChangeCorpDirectorsDetails_CH02 As String = "Change of Corporate Director's Details"
        Public Const ChangeSecretaryDetails_CH03 As String = "Change of Secretary's Details"
        Public Const ChangeCorporateSecretaryDetails_CH04 As String = "Change of Corporate Secretary's Details"
        Public Const ChangeMemberDetails_LLCH01 As String = "Change of Details of a Member of a Limited Liability Partnership (LLP)"
        Public Const ChangeCorporateMemberDetails_LLCH02 As String = "Change of Details of a Corporate Member of a Limited Liability Partnership (LLP)"
        Public Const AppointDirector_AP01 As String = "Appointment of Director"
        Public Const AppointCorpDirector_AP02 As String = "Appointment of Corporate Director"
        Public Const AppointSecretary_AP03 As String = "Appointment of Secretary"
        Public Const AppointCorporateSecretary_AP04 As String = "Appointment of Corporate Secretary"
        Public Const AppointMember_LLAP01 As String = "Appointment of a Member of a Limited Liability Partnership (LLP)"
        Public Const AppointCorporateMember_LLAP02 As String = "Appointment of a Corporate Member of a Limited Liability Partnership (LLP)"
        Public Const TerminateDirector_TM01 As String = "Termination of Appointment of Director"
        Public Const TerminateSecretary_TM02 As String = "Termination of Appointment of Secretary"
        Public Const TerminateMember_LLTM01 As String = "Termination of Appontment of a Member of a Limited Liability Partnership (LLP)"
        Public Const ElectToHoldAtCH As String = "Elect to hold members at Companies House."
        Public Const ElectToWithdrawFromCH As String = "Elect to withdraw members from Companies House."

        'New Comp House Q1 2016 Changes - 01/01/2016 (Person with Significant Control)
        '------------------------------------
        Public Const PSCNotification_Individual_PSC01 As String = "Person of Significant Control notification for an individual"
        Public Const PSCNotification_Corporate_PSC02 As String = "Person of Significant Control notification for a relevant legal entity"
        Public Const PSCNotification_Individual_LLPSC01 As String = "Person of Significant Control notification for an individual of a Limited Liability Partnership (LLP)"
        Public Const PSCNotification_Corporate_LLPSC02 As String = "Person of Significant Control notification for a relevant legal entity of a Limited Liability Partnership (LLP)"

        Public Const PSCChangeDetails_Individual_PSC04 As String = "Person of Significant Control change of details for an individual"
        Public Const PSCChangeDetails_Corporate_PSC05 As String = "Person of Significant Control change of details for a relevant legal entity"
        Public Const PSCChangeDetails_Individual_LLPSC04 As String = "Person of Significant Control change of details for an individual of a Limited Liability Partnership (LLP)"
        Public Const PSCChangeDetails_Corporate_LLPSC05 As String = "Person of Significant Control change of details for a relevant legal entity of a Limited Liability Partnership (LLP)"

        Public Const PSCCessation_PSC07 As String = "Person of Significant Control cessation"
        Public Const PSCCessation_LLPSC07 As String = "Person of Significant Control cessation of a Limited Liability Partnership (LLP)"

        Public Const PSCStatementNotification_PSC08 As String = "Notification of a statement for a person of significant control"
        Public Const PSCStatementNotification_LLPSC08 As String = "Notification of a statement for a person of significant of a Limited Liability Partnership (LLP)"
        Public Const PSCStatementNotification_Linked_PSC08 As String = "Notification for a statement linked to an already filed person of significant control"

        Public Const PSCStatementWithdrawal_PSC09 As String = "Update to PSC statements"
        Public Const PSCStatementWithdrawal_LLPSC09 As String = "Update to PSC statements for a limited liability partnership (LLP)"
        Public Const PSCStatementWithdrawal_WithRestrictions_PSC09 As String = "Withdrawal of a statement with restrictions on a person of significant control "

        '-------------------------------
        Public Const ConfirmationStatement_CS01 As String = "Confirmation statement of information currently held with Companies House and any changes to that information" 'Confirmation Statement Comp House April 2016
        '-------------------------------

        'Company Data Request
        Public Const _Class As String = "Form Name (Class) you are sending"
        Public Const CompanyDataRequest As String = "Company Data Request" 'for Company Data APi Request
        Public Const CompanyDetailsRequest As String = "Company Details Request" 'for Company Details API Request

    End Class

    ''' <summary>
    ''' FormType.CompanyData and FormName.CompanyData hold the same text, as do the two
    ''' CompanyDetails members and FormType.GetSubmissionStatus with
    ''' FormName.GetSubmissionStatus_ClassName, so a string match alone does not show which class a
    ''' value came from.
    ''' </summary>
    Public Class FormType
        'for posting to server (from client)
        Public Const FormSubmission As String = "FormSubmission"
        Public Const GovTalkMessage As String = "GovTalkMessage"
        Public Const CompanyData As String = "CompanyData"
        Public Const CompanyDetails As String = "CompanyDetails"
        Public Const SubmissionStatus As String = "SubmissionStatus"
        Public Const GetSubmissionStatus As String = "GetSubmissionStatus"

    End Class

    ''' <summary>
    ''' Readable labels for the two record-location moves, whose form codes are
    ''' CommonFormNames.Sail_TO_AD03 and Sail_FROM_AD04.
    ''' </summary>
    Public Class FormActionTypes
        Public Const AD03_Change As String = "Change to SAIL Address (AD03)"
        Public Const AD04_Change As String = "Change back to Reg.Office Address (AD04)"

    End Class

    ''' <summary>
    ''' Labels naming how a submission's status is polled: straight after the first submission, or
    ''' later by presenter ID and submission number.
    ''' </summary>
    Public Class PollMethod
        Public Const InitialSubmission As String = "Initial Form Submission"
        Public Const ByPresenterIDAndSubNo As String = "By Presenter Id And Submission Number"

    End Class

    ''' <summary>
    ''' Placeholder words that stand for a missing value; each is non-empty text, so
    ''' String.IsNullOrEmpty or a comparison with "" does not treat them as empty, and a check for
    ''' them has to compare against these constants.
    ''' </summary>
    Public Class EmptyStringValues
        Public Const None As String = "None"
        Public Const NotApplicable As String = "Not Applicable"
        Public Const NA As String = "N/A"
        Public Const [Empty] As String = "Empty"
        Public Const Unknown As String = "Unknown"

    End Class

    Public Class FieldDescription
        Public Const CompanyName As String = "Company Name"
        Public Const CompanyAuthenticationCode As String = "Company Authentication Code (CAC)"
        Public Const PackageReference As String = "Package Reference"
        Public Const FormIdentifer As String = "Form Identifer"
        Public Const SubmissionNumber As String = "Submission Number"
        Public Const ContactName As String = "Contact Name"
        Public Const ContactNumber As String = "Contact Number"
        Public Const Class_ As String = "Form Option (Class)"
        Public Const TransactionID As String = "TransactionID"
        Public Const EmailAddress As String = "Email Address"
        Public Const GatewayTest As String = "Gateway Test"
        ''' <summary>
        ''' The text starts with a space, so any message built by joining this label to other text
        ''' carries that space too.
        ''' </summary>
        Public Const PresenterID = " PresenterID"
        Public Const CompanyNumber As String = "Company Number"
        Public Const ProposedCompanyName As String = "Proposed Company Name"

    End Class

    ''' <summary>
    ''' Each text ends with ": " so it reads as a prefix, with the form or person name appended
    ''' after it.
    ''' </summary>
    Public Class [Action]
        Public Const Create_XML As String = "Create XML for: "
        Public Const Print_PDF As String = "Print PDF Report for: "
        Public Const Update_CombReg As String = "Update Combined Register: "
        Public Const Add_Officer As String = "Add Officer: "
        Public Const Add_Shareholder As String = "Add Shareholder: "
    End Class

    ''' <summary>
    ''' Holds folder paths, header defaults and presenter credentials as Shared fields, so every
    ''' part of the program sees one copy and a change made by one caller is seen by all.
    ''' </summary>
    Public Class CustomerGlobal

        ''' <summary>
        ''' Live_Gateway and Test_Gateway give names to the values 0 and 1 that GatewayTest may
        ''' hold.
        ''' </summary>
        Public Const Live_Gateway As Integer = 0
        Public Const Test_Gateway As Integer = 1
        Public Const OUR_SenderID As String = "YOUR_SENDER_ID" 'not used anymore, shared credentials now used
        Public Const OUR_Password As String = "YOUR_PASSWORD" 'not used anymore, shared credentials now used
        ''' <summary>
        ''' From here on the members are Shared fields rather than Const, so their values can be
        ''' reassigned while the program runs.
        ''' </summary>
        Public Shared RegOfficeText As String = "The Company's Registered Office"
        ''' <summary>
        ''' Nullable, so a caller can clear the company type or language to Nothing; they start as
        ''' EW and EN.
        ''' </summary>
        Public Shared CompanyType As CHFormClasses.FormSubmissionFormHeaderCompanyType? = CHFormClasses.FormSubmissionFormHeaderCompanyType.EW
        Public Shared Language As CHFormClasses.FormSubmissionFormHeaderLanguage? = CHFormClasses.FormSubmissionFormHeaderLanguage.EN
        Public Shared ContactName As String = "ContactNameOut"
        Public Shared ContactNumber As String = "ContactNumberOut"
        ''' <summary>
        ''' The three folder paths are read by ModGlobal.GetRegString once, when CustomerGlobal is
        ''' first touched; a later change to the stored setting is not seen until these fields are
        ''' assigned again.
        ''' </summary>
        Public Shared XML_Folder As String = ModGlobal.GetRegString("XML")
        Public Shared PDF_Folder As String = ModGlobal.GetRegString("PDF")
        Public Shared XSL_Folder As String = ModGlobal.GetRegString("XSL")
        Public Shared XML_ext As String = ".xml"
        Public Shared CH_Postfix As String = "_CH"

        ''' <summary>
        ''' Shared fields initialise in the order they are written, so this call must stay above
        ''' every field that indexes Credentials_Dictionary; moved below them, those lookups would
        ''' run against Nothing. A missing key or a failed call here throws inside the type
        ''' initializer, which surfaces as a TypeInitializationException on the first use of any
        ''' CustomerGlobal member.
        ''' </summary>
        Public Shared Credentials_Dictionary As Dictionary(Of String, Object) = ClientManager_BLL.Presenter_BLL.bo_GetSharedCredentials()
        ''' <summary>
        ''' Each value comes back as Object and is converted on assignment to the field's declared
        ''' type, so a value that cannot convert, such as non-numeric text for GatewayTest, fails at
        ''' that point.
        ''' </summary>
        Public Shared SenderID_GeneralFiles As String = Credentials_Dictionary("PresenterID")
        Public Shared ClearSenderID_GeneralFiles As String = Credentials_Dictionary("ClearPresenterID") 'New Addition (jan 2019)
        Public Shared Password_GeneralFiles As String = Credentials_Dictionary("AuthCode")
        Public Shared PackageReference As String = Credentials_Dictionary("PackageRef")
        Public Shared GatewayTest As Integer = Credentials_Dictionary("GatewayTest") ' testing to company house gateway... not production ' =0 live
        Public Shared EmailAddress As String = Credentials_Dictionary("Email")
        'New Addition -> 21/8/19
        Public Shared SenderId_OutputFiles As String = OUR_SenderID 'not used anymore, shared credentials used
        Public Shared Password_OutputFiles As String = OUR_Password 'not used anymore, shared credentials used
        ''' <summary>
        ''' RefreshCredentialsDictionary replaces this with the stored "Method" entry; the start-up
        ''' load above does not read that key, so until a refresh this starting value is used.
        ''' </summary>
        Public Shared Authentication_method As CHGovClasses.IDAuthenticationAuthenticationMethod = CHGovClasses.IDAuthenticationAuthenticationMethod.clear
        ''' <summary>
        ''' The stored entry is converted to Boolean, so it has to hold something VB can convert,
        ''' such as True, False or a number.
        ''' </summary>
        Public Shared DefaultPresenter As Boolean = Credentials_Dictionary("DefaultPresenter")

        'New Transaction ID-> Channel URI New Addition (31/1/2020)
        Public Shared TransactionID As String = "0001"
        ''' <summary>
        ''' TransactionID above is kept as text, so its leading zeros survive; like the channel
        ''' values here, it is a Shared field that can be replaced at run time.
        ''' </summary>
        Public Shared Channel_URI As String = "1619"
        Public Shared Channel_Product As String = "Lanviria CH Filer"
        Public Shared Channel_Version As String = "1.0"

        Public Shared EmptyTagsExist As Boolean = False

        ''' <summary>
        ''' Shows a message box naming which credential is missing and returns False, or returns
        ''' True with no message when both SenderID_GeneralFiles and ClearSenderID_GeneralFiles are
        ''' non-empty. Unlike CheckPresenterDetails, it does not look at Password_GeneralFiles.
        ''' </summary>
        Public Shared Function CheckPresenterDetailsmessage() As Boolean
            Dim message_str As String
            ' VB treats a Nothing string as equal to "", so a missing value takes the same path as
            ' an empty one.
            If SenderID_GeneralFiles = "" OrElse ClearSenderID_GeneralFiles = "" Then
                ' Inside this branch at least one of the two is empty. Example:
                ' SenderID_GeneralFiles "X" with ClearSenderID_GeneralFiles "" gives the password
                ' message, the reverse gives the presenter ID message, and both empty gives the
                ' combined message.
                If SenderID_GeneralFiles <> "" Then
                    message_str = "A presenter password is required before submitting to Companies House."
                Else
                    If ClearSenderID_GeneralFiles <> "" Then
                        message_str = "A presenter ID is required before submitting to Companies House."
                    Else
                        message_str = "A presenter ID and password is required before submitting to Companies House."
                    End If
                End If
                ' The instruction line is appended after a line break, and False is returned only
                ' after the user closes the box, since MessageBox.Show blocks until then.
                MessageBox.Show(message_str + vbCrLf + "Please enter the missing information in the presenter details screen", "Missing credentials", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            Return True
        End Function

        ''' <summary>
        ''' Fetches a fresh credentials dictionary and copies each entry into its shared field, so
        ''' values stored after start-up reach later submissions without a restart; it also reads
        ''' the "Method" key, which the start-up load does not.
        ''' </summary>
        Public Shared Function RefreshCredentialsDictionary() As Boolean
            ' The dictionary is held in a local variable of the same name, so the shared
            ' Credentials_Dictionary field still holds the copy loaded at start-up.
            Dim Credentials_Dictionary As Dictionary(Of String, Object) = ClientManager_BLL.Presenter_BLL.bo_GetSharedCredentials()
            ' Assignments run in order, so a missing key throws KeyNotFoundException with the
            ' fields above it already updated and the ones below it unchanged.
            SenderID_GeneralFiles = Credentials_Dictionary("PresenterID")
            Password_GeneralFiles = Credentials_Dictionary("AuthCode")
            PackageReference = Credentials_Dictionary("PackageRef")
            GatewayTest = Credentials_Dictionary("GatewayTest")
            EmailAddress = Credentials_Dictionary("Email")
            Authentication_method = Credentials_Dictionary("Method")
            DefaultPresenter = Credentials_Dictionary("DefaultPresenter")
            ClearSenderID_GeneralFiles = Credentials_Dictionary("ClearPresenterID")

        End Function

        ''' <summary>
        ''' Silent form of the check: returns False without a message when either presenter ID field
        ''' or the password is empty or Nothing, and True otherwise.
        ''' </summary>
        Public Shared Function CheckPresenterDetails() As Boolean
            If SenderID_GeneralFiles = "" OrElse ClearSenderID_GeneralFiles = "" OrElse Password_GeneralFiles = "" Then
                Return False
            End If
            Return True
        End Function

    End Class

    ''' <summary>
    ''' Each value is an xsi:schemaLocation pair: a namespace URI, a space, then the location of the
    ''' schema file for that namespace, which is the layout XML Schema requires for that attribute.
    ''' </summary>
    Public Class Versions_xsd
        Public Shared GovTalkMessage As String = "http://www.govtalk.gov.uk/CM/envelope http://xmlgw.companieshouse.gov.uk/v2-1/schema/Egov_ch-v2-0.xsd"
        Public Shared FormSubmission As String = "http://xmlgw.companieshouse.gov.uk/Header http://xmlgw.companieshouse.gov.uk/v1-0/schema/forms/FormSubmission-v2-10.xsd"
        Public Shared RegAddressChange As String = "http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v2-1//schema/forms/ChangeRegisteredOfficeAddress-v2-5.xsd"
        Public Shared AC_RefDateChange As String = "http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v2-1/schema/forms/ChangeAccountingReferenceDate-v2-6.xsd"
        Public Shared SailAddress As String = "http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v2-1/schema/forms/SailAddress-v2-6.xsd"
        Public Shared SailRecords As String = "http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v2-1/schema/forms/RecordChangeofLocation-v2-7.xsd"
        ''' <summary>
        ''' The Beta and Alpha entries keep the same namespace as their neighbours but use a
        ''' different host in the schema location, so swapping one for the other changes only the
        ''' second half of the pair.
        ''' </summary>
        Public Shared SailRecords_Beta As String = "http://xmlgw.companieshouse.gov.uk http://xmlbeta.companieshouse.gov.uk/v1-0/schema/forms/RecordChangeofLocatin-v2-7-rc1.xsd"
        Public Shared StatusAck As String = "http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v2-1/schema/forms/GetStatusAck-v1-1.xsd"

        Public Shared GetSubmissionStatus As String = "http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v2-1/schema/forms/GetSubmissionStatus-v2-8.xsd"

        Public Shared CompanyDataRequest As String = "http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v2-1/schema/CompanyData-v3-3.xsd"
        Public Shared CompanyDataRequest_Alpha As String = "http://xmlgw.companieshouse.gov.uk http://xmlbeta.companieshouse.gov.uk/v1-0/schema/CompanyData-v3-1-alpha6.xsd"

        Public Shared NameChangeByResolution As String = "http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v2-1/schema/forms/ChangeOfName-v2-6.xsd"
        Public Shared OfficerChange As String = "http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v2-1/schema/forms/OfficerChangeDetails-v2-8.xsd"

        Public Shared OfficerAppointment As String = "http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v2-1/schema/forms/OfficerAppointment-v2-7.xsd"
        Public Shared OfficerResignation As String = "http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v2-1/schema/forms/OfficerResignation-v2-6.xsd"
        Public Shared AnnualReturn As String = "http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v2-1/schema/forms/AnnualReturn-v3-0.xsd"

    End Class

    ''' <summary>
    ''' Gateway addresses are Shared fields, so a caller can point submissions at the other
    ''' endpoint, such as the Alpha one, by reassigning them.
    ''' </summary>
    Public Class Transport
        ' Companies House
        Public Shared CH_Default_EndPoint As String = "https://xmlgw.companieshouse.gov.uk/v1-0/xmlgw/Gateway"
        Public Shared CH_Default_EndPoint_Alpha As String = "https://xmlbeta.companieshouse.gov.uk/v1-0/xmlgw/Gateway"
        Public Shared CH_Default_PollInterval As Integer = 2
        ' Smart Filing [HMRC]
        Public Shared HMRC_SubmissionPoint As String = "https://secure.dev.gateway.gov.uk/submission"
    End Class


    Public Class UI
        ''' <summary>
        ''' A date kept as text in day/month/year order with a time, so turning it into a Date
        ''' depends on the culture used to parse it; under a month-first culture the parse fails.
        ''' </summary>
        Public Shared DBMinDate As String = "30/12/1899 00:00:00"
        ''' <summary>
        ''' Made of spaces and slashes only, so text compared with it must match its exact spacing;
        ''' String.IsNullOrWhiteSpace would not treat it as blank because of the slashes.
        ''' </summary>
        Public Shared EmptyDateMask As String = "  /  /"
    End Class

End Namespace
