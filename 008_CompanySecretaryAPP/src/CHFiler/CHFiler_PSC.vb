' Builds a Companies House XML Gateway submission for PSC forms, the confirmation statement and
' the register election form, writes it to a file through one shared XmlTextWriter, sends it, and
' saves change-log rows. Create_XML is the entry point. It maps the form name to a gateway
' identifier and validates the company header and each PSC into the caller's error list. It then
' opens the GovTalk envelope, Body, FormSubmission and form elements in nested order, writes the
' form-specific content, and closes the elements in reverse order. Every helper works on Shared
' fields (the writer, the current PSC's change dictionary, the error list, the review date and the
' PSC list), so Create_XML must set them before the helpers run, and one run must finish before
' the next starts. The public helpers at the top inspect filed form actions, update restriction
' references and change dates on a PSC list.
Imports ClientManager_BLL
Imports ClientManager_BLL.GlobalFunctions
Imports ClientManager_BLL.CountryLookups
Imports ClientManager_BLL.Utility
Imports CompanySecretary_APP.General
Imports CompanySecretary_APP.General.Helpers
Imports CompanySecretary_APP.General.CustomerGlobal
Imports CompanySecretary_APP.CHFilerClasses
Imports System.IO
Imports System.Xml

Namespace CHFiler
Public Class CHFiler_PSC


    ''' <summary>
    ''' These constants are the gateway form identifiers that GetFormIdentifier returns. The chosen
    ''' value becomes the message Class, the FormIdentifier header element and the name of the form
    ''' element, and Create_XML and WriteFormSchema branch on it, so each value must match the
    ''' gateway's form name exactly.
    ''' </summary>
    Public Const PSCNotification As String = "PSCNotification"
    Public Const PSCChangeDetails As String = "PSCChangeDetails"
    Public Const PSCCessation As String = "PSCCessation"
    Public Const PSCStatementNotification As String = "PSCStatementNotification"
    Public Const PSCStatementWithdrawal As String = "PSCStatementWithdrawal"
    Public Const ConfirmationStatement As String = "ConfirmationStatement"
    ''' <summary>
    ''' Identifier for the eh04 and ew04 forms. Create_XML skips company and PSC validation for
    ''' these and writes their content through WriteRegElectWithdraw.
    ''' </summary>
    Public Const RegElectWithdraw As String = "RegisterElectOrWithdraw"

    ''' <summary>
    ''' Selects the key prefix (R or S) and the message wording in ValidateAddress; within this
    ''' class PSCValidateData passes only Residential.
    ''' </summary>
    Private Enum PSCAddressType As Integer
        Service = 0
        Residential = 1
    End Enum

    ''' <summary>
    ''' Holds the change dictionary of the PSC being validated or written. Create_XML and
    ''' WritePSCsOfType set it before calling PSCValidateData and the writers, which read this field
    ''' rather than a parameter. Some writers store defaults back into it, and that changes the
    ''' PSC's own Data dictionary.
    ''' </summary>
    Private Shared m_Changes As Dictionary(Of String, Object)    ' Generic changes container
    ''' <summary>
    ''' The caller's error list is assigned here, so errors added anywhere in the class land in that
    ''' list. Create_XML checks its count after writing to decide whether to send.
    ''' </summary>
    Private Shared m_EIO As List(Of CompSec_Errors)    ' Generic errors
    ''' <summary>
    ''' Filled from Presenter_BLL.bo_GetSharedTop during Create_XML, unless the empty-changes path
    ''' jumps past that call.
    ''' </summary>
    Private Shared m_Presenter As Presenter_BO    ' Generic Presenter details
    ''' <summary>
    ''' When True, Create_XML and WritePSCsOfType skip all data validation. WriteFormSubmission then
    ''' writes an empty submission number, and Create_XML saves change logs without sending the
    ''' file.
    ''' </summary>
    Private Shared m_JustCommit As Boolean = False    ' Just check data collection before commit
    Private Shared m_FormIdentifier As String    ' Generic identifier for form, eg NewAppointCorpDirector
    ''' <summary>
    ''' Set for each PSC as the negation of IsCorporation; WritePSC reads it to choose between the
    ''' individual and the corporate layout.
    ''' </summary>
    Private Shared m_IsHuman As Boolean    ' Officer is human (True)
    ''' <summary>
    ''' True when CompanyType, trimmed and in any case, is "llp". It selects LLPNatureOfControls
    ''' instead of NatureOfControls and feeds the LLP prefix check in GetAndWriteCompanyType.
    ''' </summary>
    Private Shared m_IsLLP As Boolean    ' Is LLP
    ''' <summary>
    ''' Created in Create_XML for the target file and used by every write helper; it is closed in a
    ''' Finally block and set to Nothing at the end of the run.
    ''' </summary>
    Private Shared m_XMLWriter As XmlTextWriter    ' Object will be instantiated with first usage
    Private Shared m_Testing As Boolean    ' Testing
    ''' <summary>
    ''' Review date as yyyy-MM-dd text, taken from ARTo or else today. Validation parses it back
    ''' with CDate as the latest date a notification, change, cessation or statement may carry.
    ''' WriteChangeLog uses it as the fallback change date.
    ''' </summary>
    Private Shared m_ReviewDate As String = String.Empty  'String holding the current review date (for PSCs)
    ''' <summary>
    ''' The PSCs from the ListOfPSCs entry of the changes, or an empty list when that entry is
    ''' absent. The PSC form loops and the confirmation statement writer iterate it.
    ''' </summary>
    Private Shared m_ListOfPSCData As List(Of PSCData)

    ''' <summary>
    ''' Returns True when the run ended with errors or when SendToCH returned True. It returns False
    ''' only after the file was sent and the change logs saved, or after a JustCommit run saved its
    ''' logs. Validation problems go into ErrorInOut, and SubmissionNumber receives the number
    ''' written in the form header.
    ''' </summary>
    Public Shared Function Create_XML(ByVal pFormName As String, _
                                      ByRef XFilepath As String, _
                                      ByRef ErrorInOut As List(Of CompanySecretary_APP.General.CompSec_Errors), _
                                      ByRef SubmissionNumber As String, _
                                      ByVal pOfficerKey As Long, _
                                      ByVal pCompanyKey As Long, _
                                      ByVal pChanges As Dictionary(Of String, Object), _
                                      Optional ByVal Testing As Boolean = False, _
                                      Optional ByVal JustCommit As Boolean = False) As Boolean
        '
        ' Purpose   : To create xml for the Companies House XMLGateway request: returns True if errors
        '
        ' Changes  : 
        '
        ' =================================================================================================================
        Dim GovTalk As New CompanySecretary_APP.CHGovClasses.GovTalkMessage 'Gov talk class
        ' Collects every PSC written into the XML. After a send that succeeds, or in a JustCommit
        ' run, one change-log row is saved per entry.
        Dim WriteChangeLogs As New List(Of PSCData)    ' Change logs (done or failed)
        ' Taken from pChanges for the confirmation statement, or from each PSC's data in the
        ' loops, so it ends as the key of the last PSC handled; SendToCH logs the submission
        ' against it.
        Dim CompanyKey As Long    ' Company key
        m_EIO = ErrorInOut    ' Get Error collection from call
        ' For example, "PSC04" becomes PSCChangeDetails. An unknown name comes back unchanged and
        ' is later used as the form element's name.
        m_FormIdentifier = GetFormIdentifier(pFormName)    ' Get actual name of form used for testing
        m_Testing = Testing
        m_JustCommit = JustCommit
        ' True here means validation reported errors, and every later test reads it that way.
        ' Forms other than eh04 and ew04 get the PSC list and the header check; eh04 and ew04
        ' leave it False and are written unvalidated.
        Dim Valid As Boolean = False 'Any ValidationErrors
        ' Check Company data
        If pFormName.ToLower() <> "eh04" AndAlso pFormName.ToLower() <> "ew04" Then
            If pChanges.ContainsKey("ListOfPSCs") Then
                m_ListOfPSCData = DirectCast(pChanges("ListOfPSCs"), List(Of PSCData))
            Else
                m_ListOfPSCData = New List(Of PSCData)
            End If
            ' A JustCommit run skips the header check and always goes on to write.
            If Not m_JustCommit Then
                Valid = PSCValidateCompanyHeader(pChanges)    ' Validate company data
            Else
                Valid = False
            End If
        End If
        ' Writing happens only after a clean header check, a JustCommit run or an eh04/ew04 form.
        ' With header errors no file is created, and those errors alone make the function return
        ' True.
        If Not Valid Then
            m_IsLLP = NzString(pChanges("CompanyType"), "").Trim.ToLower = "llp"
            ' The review date is ARTo formatted as yyyy-MM-dd when that key exists, otherwise
            ' today.
            If pChanges.ContainsKey("ARTo") Then
                If CDate(pChanges("ARTo")) <> Date.Today Then
                    m_ReviewDate = Format(CDate(pChanges("ARTo")), "yyyy-MM-dd")
                Else
                    m_ReviewDate = Format(Date.Today, "yyyy-MM-dd")
                End If
            Else
                m_ReviewDate = Format(Date.Today, "yyyy-MM-dd")
            End If
            ' For every form except the confirmation statement, an empty change set records an
            ' error and jumps to ProcEnd, skipping the presenter lookup. The XML is still written,
            ' but that error makes the function return True without sending.
            If pChanges Is Nothing OrElse pChanges.Count = 0 Then
                If m_FormIdentifier <> ConfirmationStatement Then
                    Call m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "No PSC Data.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                    GoTo ProcEnd
                End If
            End If
            m_Presenter = Presenter_BLL.bo_GetSharedTop()    ' Get Presenter details
ProcEnd:
            ' The writer creates or overwrites the file at XFilepath in UTF-8. The Try/Finally
            ' below closes it even when a write throws.
            m_XMLWriter = New XmlTextWriter(XFilepath, System.Text.Encoding.UTF8)    ' Instantiate and name xml file
            Try
            With m_XMLWriter
                .Formatting = Formatting.Indented
                .Indentation = 4
                .IndentChar = " "c
                .WriteStartDocument()
            End With
            ' These four calls open GovTalkMessage, Body, FormSubmission, Form and the form-named
            ' element in that nesting. The close calls after the Select must run in reverse order
            ' to balance them.
            WriteGovTalkMessage()
            StartBody()
            ' Written before the form body so the header carries the number; it is empty in a
            ' JustCommit run.
            SubmissionNumber = WriteFormSubmission(pChanges)
            WriteFormSchema()    ' Write Name and schema location and namespace per form
            Select Case m_FormIdentifier
                ' The annual return data is serialised on its own and the two per-share amount
                ' elements are removed from it. Only the SIC code, statement of capital and
                ' shareholding sections are then copied into the submission, each gated by its own
                ' flag in pChanges.
                Case ConfirmationStatement
                    '============================== Start AR stuff ==============================================================
                    Dim m_OutputString As New IO.StringWriter
                    Dim m_OutputDoc As New XmlDocument
                    Dim m_OutputWriter As New XmlTextWriter(m_OutputString)
                    Dim m_Element As XmlElement
                    Dim m_Node As XmlNode, m_GotAllNodes As Boolean = False
                    Dim m_AnnualReturn As General_AnnualReturn
                    Dim m_SICNodes As XmlNodeList
                    Dim m_SOCNodes As XmlNodeList
                    Dim m_SOCShareholdngsNodes As XmlNodeList
                    'Added sbstatmentCapitalList for Ticket#25931
                    m_AnnualReturn = New General_AnnualReturn( _
                                pChanges("ARChanges"), _
                                pChanges("ARChanges"), _
                                pChanges("ARFully"), _
                                True, _
                                pChanges("ARTo"), _
                                IIf(pChanges("ARFrom") = #1/1/1900#, "", pChanges("ARFrom")), _
                                False, _
                                pChanges("ARChanges"), True)
                    ' When SerializeInMemory gives Nothing, the node lists below stay unset and
                    ' the three copy sections are skipped. The form then holds only ReviewDate,
                    ' the PSCs and StateConfirmation.
                    m_Element = SerializeInMemory(m_AnnualReturn.GetAnnualReturn_Data)
                    CompanyKey = pChanges("CompanyKey")
                    If Not m_Element Is Nothing Then
                        m_OutputWriter.WriteStartDocument()
                        ' Wrapping the element in a Body root gives the string a single document
                        ' element, so LoadXml can parse it.
                        m_OutputWriter.WriteStartElement("Body")
                        m_Element.WriteTo(m_OutputWriter)
                        m_OutputWriter.WriteEndElement()
                        m_OutputWriter.WriteEndDocument()
                        m_OutputDoc.LoadXml(m_OutputString.ToString)
                        Dim m_NSMngr As New XmlNamespaceManager(m_OutputDoc.NameTable)
                        ' The prefix lets the XPath queries match elements in the gateway
                        ' namespace that the serialised data uses; a path without a prefix would
                        ' match nothing there.
                        m_NSMngr.AddNamespace("AR", "http://xmlgw.companieshouse.gov.uk")
                        m_GotAllNodes = False
                        ' SelectSingleNode returns the first match anywhere in the document, so
                        ' removing it and querying again deletes every AmountPaidDuePerShare
                        ' element. The next loop does the same for AmountUnpaidPerShare.
                        Do Until m_GotAllNodes = True
                            m_Node = m_OutputDoc.SelectSingleNode("//AR:AmountPaidDuePerShare", m_NSMngr)
                            If Not m_Node Is Nothing Then
                                m_Node.ParentNode.RemoveChild(m_Node)
                            Else
                                m_GotAllNodes = True
                            End If
                        Loop
                        m_GotAllNodes = False
                        Do Until m_GotAllNodes = True
                            m_Node = m_OutputDoc.SelectSingleNode("//AR:AmountUnpaidPerShare", m_NSMngr)
                            If Not m_Node Is Nothing Then
                                m_Node.ParentNode.RemoveChild(m_Node)
                            Else
                                m_GotAllNodes = True
                            End If
                        Loop
                        ' The lists are matched by element name after the removals, so the copied
                        ' content no longer holds either per-share amount.
                        m_SICNodes = m_OutputDoc.GetElementsByTagName("SICCodes")
                        m_SOCNodes = m_OutputDoc.GetElementsByTagName("StatementOfCapital")
                        m_SOCShareholdngsNodes = m_OutputDoc.GetElementsByTagName("Shareholdings")
                    End If
                    m_XMLWriter.WriteElementString("ReviewDate", m_ReviewDate)
                    ' The children of every SICCodes node go into one SICCodes element, so several
                    ' source nodes merge into one. Statement of capital nodes each get their own
                    ' wrapper instead.
                    If pChanges("ARIncSIC") AndAlso Not m_SICNodes Is Nothing AndAlso m_SICNodes.Count > 0 Then
                        m_XMLWriter.WriteStartElement("SICCodes")
                        For i As Long = 0 To m_SICNodes.Count - 1
                            m_SICNodes(i).WriteContentTo(m_XMLWriter)
                        Next
                        m_XMLWriter.WriteEndElement()
                    End If
                    'Added ARIncSOC condition for Ticket#25931
                    If pChanges("ARIncSOC") AndAlso Not m_SOCNodes Is Nothing AndAlso m_SOCNodes.Count > 0 Then
                        For i As Long = 0 To m_SOCNodes.Count - 1
                            m_XMLWriter.WriteStartElement("StatementOfCapital")
                            m_SOCNodes(i).WriteContentTo(m_XMLWriter)
                            m_XMLWriter.WriteEndElement()
                        Next
                    End If
                    'Added ARIncSH condition for Ticket#25931
                    If pChanges("ARChanges") AndAlso Not m_SOCShareholdngsNodes Is Nothing AndAlso m_SOCShareholdngsNodes.Count > 0 Then
                        ' The shareholding sections are gated on ARChanges, the same flag given to
                        ' the annual return constructor, and each node keeps its own Shareholdings
                        ' wrapper.
                        For i As Long = 0 To m_SOCShareholdngsNodes.Count - 1
                            m_XMLWriter.WriteStartElement("Shareholdings")
                            m_SOCShareholdngsNodes(i).WriteContentTo(m_XMLWriter)
                            m_XMLWriter.WriteEndElement()
                        Next
                    End If
                    ' The PSC section is written only while PMDebugPSC062017 is False. Each PSC it
                    ' handles is added to WriteChangeLogs, so it gets a change-log row after
                    ' sending.
                    If Not PMDebugPSC062017 Then
                        WriteConfirmationStatementPSCs(WriteChangeLogs)
                    End If
                    '============================== End AR stuff ==============================================================
                    m_XMLWriter.WriteElementString("StateConfirmation", "true")
                ' Each PSC's data becomes the shared m_Changes before validation and writing. The
                ' first PSC with errors ends the loop with Valid True, so the closing elements are
                ' skipped and its errors stop the send. PSCs written before it stay in the file
                ' but are not logged.
                Case PSCNotification, PSCChangeDetails, PSCCessation
                    For Each m_PSC In m_ListOfPSCData

                        m_Changes = m_PSC.Data    ' Save Batch Change object
                        CompanyKey = CLng(m_Changes("CompanyKey"))
                        If Not m_Changes Is Nothing AndAlso m_Changes.Count > 0 Then
                            ' Set before validation because WritePSC reads it to pick the
                            ' individual or corporate layout.
                            m_IsHuman = Not NzBoolean(m_Changes("IsCorporation"), False)  ' Officer is human
                            If Not m_JustCommit Then
                                Valid = PSCValidateData(m_PSC)    ' Validate Officer data
                            Else
                                Valid = False
                            End If
                            If Valid Then
                                Exit For
                            End If
                            WritePSC(m_PSC)
                            WriteChangeLogs.Add(m_PSC)
                        End If
                    Next
                ' Statement notifications follow the same stop-on-first-error rule; WriteStatement
                ' reads the statement fields from m_Changes.
                Case PSCStatementNotification
                    For Each m_PSC In m_ListOfPSCData

                        m_Changes = m_PSC.Data    ' Save Batch Change object
                        CompanyKey = CLng(m_Changes("CompanyKey"))
                        If Not m_Changes Is Nothing AndAlso m_Changes.Count > 0 Then
                            If Not m_JustCommit Then
                                Valid = PSCValidateData(m_PSC)    ' Validate Officer data
                            Else
                                Valid = False
                            End If
                            If Valid Then
                                Exit For
                            End If
                            WriteStatement(pWithdrawal:=False)
                            WriteChangeLogs.Add(m_PSC)
                        End If
                    Next
                ' Withdrawals are written the same way with pWithdrawal True, which adds the
                ' withdrawal date and reason.
                Case PSCStatementWithdrawal
                    For Each m_PSC In m_ListOfPSCData

                        m_Changes = m_PSC.Data    ' Save Batch Change object
                        CompanyKey = CLng(m_Changes("CompanyKey"))
                        If Not m_Changes Is Nothing AndAlso m_Changes.Count > 0 Then
                            If Not m_JustCommit Then
                                Valid = PSCValidateData(m_PSC)    ' Validate Officer data
                            Else
                                Valid = False
                            End If
                            If Valid Then
                                Exit For
                            End If
                            WriteStatement(pWithdrawal:=True)
                            WriteChangeLogs.Add(m_PSC)
                        End If
                    Next
                ' The register election form takes its values straight from pChanges, with no
                ' validation.
                Case RegElectWithdraw
                    WriteRegElectWithdraw(pChanges)
            End Select
            ' Valid can only be True here when a PSC loop stopped on errors. In that case the open
            ' elements are not closed here, and the run ends with errors, so the file is not sent.
            If Not Valid Then
                CloseFormSchema()    ' Close FormSchema
                CloseFormSubmission()    ' Close FormSubmission
                CloseBody()    ' Close Body
                CloseGovTalkMessage()    ' Close GovTalkMessage
                m_XMLWriter.WriteEndDocument()
            End If
            Finally
            m_XMLWriter.Close()    ' Close xml file
            End Try
        End If
        m_XMLWriter = Nothing
        ' Any error recorded during the run, including those from GetAndWriteCompanyType, ends it
        ' with True before any sending or logging.
        If m_EIO.Count > 0 Then
            Create_XML = True
        ElseIf Not JustCommit Then    ' Send to C/House
            ' When SendToCH returns True, or errors were added while sending, Create_XML returns
            ' True and saves no change logs.
            Valid = SendToCH(XFilepath, CompanyKey)
            If ErrorInOut.Count > 0 OrElse Valid = True Then
                Create_XML = True
            Else
                ' Each written PSC gets a change-log row carrying the submission number.
                ' Withdrawals also link that row to QSHistoryRef, which the caller must set
                ' through SetQSHistoryRefNumber beforehand.
                For Each m_PSCChange In WriteChangeLogs
                    Dim m_iRefno As Integer
                    m_iRefno = WriteChangeLog(m_PSCChange, SubmissionNumber)
                    If m_PSCChange.DataType = PSCDataType.StatementWithdrawal Then
                        Utility.UpdateWithdrawalDetailToQSlog(QSHistoryRef, m_iRefno)
                    End If
                Next
            End If
        Else
            ' A JustCommit run sends nothing and its SubmissionNumber is empty, so these logs are
            ' saved with an empty submission ID.
            For Each m_PSCChange In WriteChangeLogs
                Dim m_iRefno As Integer
                m_iRefno = WriteChangeLog(m_PSCChange, SubmissionNumber)
                If m_PSCChange.DataType = PSCDataType.StatementWithdrawal Then
                    Utility.UpdateWithdrawalDetailToQSlog(QSHistoryRef, m_iRefno)
                End If
            Next

        End If
        ' m_EIO was assigned from ErrorInOut, so this normally hands back the same list object
        ' with the new errors in it.
        ErrorInOut = m_EIO    ' Reassign errors for return
    End Function

    ''' <summary>
    ''' Returns True as soon as one action whose name starts with "psc" or "llpsc" (any case) has
    ''' been sent. For example, a sent "LLPSC07" counts, while an unsent "PSC01" or a sent "CS01"
    ''' does not. An empty list gives False.
    ''' </summary>
    Public Shared Function AnyPSCFormsFiled(ByVal FormActions As List(Of CompanySecretary_APP.General.FormAction)) As Boolean
        Dim m_PSCFormsFiled As Boolean = False
        For Each m_FormAction In FormActions
            If m_FormAction.FormName.ToLower.StartsWith("psc") OrElse
            m_FormAction.FormName.ToLower.StartsWith("llpsc") Then
                If m_FormAction.Form_CH_Sent Then
                    m_PSCFormsFiled = True
                    Exit For
                End If
            End If
        Next
        Return m_PSCFormsFiled
    End Function

    ''' <summary>
    ''' Looks at actions whose lower-cased name contains psc01, psc02, psc04 or psc05, so LLP names
    ''' such as llpsc01 match too, whether sent or not. It returns True when any PSC in their
    ''' ListOfPSCs has a Condition1 to Condition5 or PSCStatus key; only the key's presence counts,
    ''' not its value.
    ''' </summary>
    Public Shared Function PSCFormsWithConditionsFiled(ByVal FormActions As List(Of CompanySecretary_APP.General.FormAction)) As Boolean
        Dim m_PSCFormsFiled As Boolean = False
        For Each m_FormAction In FormActions
            If m_FormAction.FormName.ToLower.Contains("psc01") OrElse
            m_FormAction.FormName.ToLower.Contains("psc02") OrElse
            m_FormAction.FormName.ToLower.Contains("psc04") OrElse
            m_FormAction.FormName.ToLower.Contains("psc05") Then
                ' Actions without a ListOfPSCs entry are passed over.
                If m_FormAction.Form_CH_FilerFields.ContainsKey("ListOfPSCs") Then
                    Dim m_PSCDataList As List(Of PSCData) = DirectCast(m_FormAction.Form_CH_FilerFields("ListOfPSCs"), List(Of PSCData))
                    For Each m_PSCData In m_PSCDataList
                        Dim m_Changes As Dictionary(Of String, Object) = m_PSCData.Data
                        If m_Changes.ContainsKey("Condition1") OrElse _
                         m_Changes.ContainsKey("Condition2") OrElse _
                         m_Changes.ContainsKey("Condition3") OrElse _
                         m_Changes.ContainsKey("Condition4") OrElse _
                         m_Changes.ContainsKey("Condition5") OrElse _
                         m_Changes.ContainsKey("PSCStatus") Then
                            m_PSCFormsFiled = True
                            ' Exit For leaves only the inner loop; the flag test at the bottom of
                            ' the outer loop ends the search.
                            Exit For
                        End If
                        If m_PSCFormsFiled Then Exit For
                    Next
                End If
            End If
            If m_PSCFormsFiled Then Exit For
        Next
        Return m_PSCFormsFiled
    End Function

    ''' <summary>
    ''' Makes two passes over sent actions. The first sets the restrictions reference to 0 for every
    ''' PSC on a form whose name contains "PSC09". The second sets it to the ChangeLogRefNo that
    ''' WriteChangeLog stored on statement notifications filed on "PSC08" forms, so an officer on
    ''' both forms ends with the PSC08 reference. Name matching is case-sensitive.
    ''' </summary>
    Public Shared Function PSCRestrictionsNoticeFiled_UpdatePSCs(ByVal FormActions As List(Of CompanySecretary_APP.General.FormAction)) As Boolean
        Dim m_OK As Boolean = False
        Dim clsOfficersBLL As New ClientManager_BLL.CVOfficersBLL
        For Each m_FormAction In FormActions
            If m_FormAction.Form_CH_Sent AndAlso m_FormAction.FormName.Contains("PSC09") Then
                If m_FormAction.Form_CH_FilerFields.ContainsKey("ListOfPSCs") Then
                    Dim m_PSCDataList As List(Of PSCData) = DirectCast(m_FormAction.Form_CH_FilerFields("ListOfPSCs"), List(Of PSCData))
                    For Each m_PSCData In m_PSCDataList
                        Dim r As DataRow = m_PSCData.PSCRow
                        ' The first pass takes the officer from the PSCData's OfficerKey, while
                        ' the second reads OfficerKey from the data dictionary.
                        m_OK = clsOfficersBLL.Update_PSCs_RestrictionsRefNo(m_PSCData.OfficerKey, 0)
                    Next
                End If
            End If
        Next
        For Each m_FormAction In FormActions
            If m_FormAction.Form_CH_Sent AndAlso m_FormAction.FormName.Contains("PSC08") Then
                If m_FormAction.Form_CH_FilerFields.ContainsKey("ListOfPSCs") Then
                    Dim m_PSCDataList As List(Of PSCData) = DirectCast(m_FormAction.Form_CH_FilerFields("ListOfPSCs"), List(Of PSCData))
                    For Each m_PSCData In m_PSCDataList
                        Dim m_Changes As Dictionary(Of String, Object) = m_PSCData.Data
                        ' Only statement notifications whose change log was saved carry
                        ' ChangeLogRefNo; other PSCs are skipped.
                        If m_Changes.ContainsKey("ChangeLogRefNo") Then
                            m_OK = clsOfficersBLL.Update_PSCs_RestrictionsRefNo(m_Changes("OfficerKey"), m_Changes("ChangeLogRefNo"))
                        End If
                    Next
                End If
            End If
        Next
        clsOfficersBLL = Nothing
        ' Holds the result of the last update only, and False when no matching PSC was found.
        Return m_OK
    End Function
    Private Shared _QSHistoryRef As Integer
    ''' <summary>
    ''' Create_XML reads this when logging statement withdrawals, to link each new change-log row to
    ''' the reference.
    ''' </summary>
    Public Shared Property QSHistoryRef() As Integer
        Get
            Return _QSHistoryRef
        End Get
        Set(value As Integer)
            _QSHistoryRef = value
        End Set
    End Property
    Public Shared Sub SetQSHistoryRefNumber(ByVal refno As Integer)
        QSHistoryRef = refno
    End Sub
    ''' <summary>
    ''' Sets DateChanged on each PSC's row, and on its Data dictionary only where that key already
    ''' exists, so no key is added. Returns True when the list held at least one PSC, and False for
    ''' missing, null or empty input.
    ''' </summary>
    Public Shared Function AlterDateChangedTo(ByRef pChanges As Dictionary(Of String, Object), ByVal pToDate As Date) As Boolean
        AlterDateChangedTo = False
        If Not pChanges Is Nothing AndAlso pChanges.Count > 0 Then
            If pChanges.ContainsKey("ListOfPSCs") AndAlso Not pChanges("ListOfPSCs") Is Nothing AndAlso pChanges("ListOfPSCs").Count > 0 Then
                For Each m_PSC As PSCData In pChanges("ListOfPSCs")
                    If Not m_PSC.PSCRow Is Nothing Then
                        m_PSC.PSCRow("DateChanged") = pToDate
                    End If
                    If m_PSC.Data.ContainsKey("DateChanged") Then
                        m_PSC.Data("DateChanged") = pToDate
                    End If
                    AlterDateChangedTo = True
                Next
            End If
        End If
    End Function

    ''' <summary>
    ''' Opens GovTalkMessage and writes the complete Header and GovTalkDetails, leaving
    ''' GovTalkMessage open for the body until CloseGovTalkMessage. The form identifier becomes the
    ''' message Class.
    ''' </summary>
    Private Shared Sub WriteGovTalkMessage()
        With m_XMLWriter
            .WriteStartElement("GovTalkMessage")    ' <GovTalkMessage>
            .WriteAttributeString("xmlns", "http://www.govtalk.gov.uk/CM/envelope")
            .WriteAttributeString("xsi:schemaLocation", Versions_xsd.GovTalkMessage)
            .WriteAttributeString("xmlns:xsd", "http://www.w3.org/2001/XMLSchema")
            .WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")
            .WriteElementString("EnvelopeVersion", "2.0")    ' <EnvelopeVersion>2.0</EnvelopeVersion>
            ' ===================== Header ==========================================================================
            .WriteStartElement("Header")    ' <Header>
            .WriteStartElement("MessageDetails")    ' <MessageDetails>
            .WriteElementString("Class", m_FormIdentifier)
            .WriteElementString("Qualifier", "request")
            .WriteElementString("Function", "submit")
            .WriteElementString("CorrelationID", "")
            .WriteElementString("Transformation", "XML")
            ' A non-zero GatewayTest adds the test flag and a timestamp of local time followed by
            ' a fixed "-00:00" offset.
            If GatewayTest <> 0 Then    ' If a test
                .WriteElementString("GatewayTest", "1")    ' <GatewayTest>1</GatewayTest>
                .WriteElementString("GatewayTimestamp", Format(Now, "yyyy-MM-ddTHH:mm:ss-00:00"))
            End If
            .WriteEndElement()    ' </MessageDetails>
            '
            .WriteStartElement("SenderDetails")    ' <SenderDetails>
            .WriteStartElement("IDAuthentication")    ' <IDAuthentication>
            ' The sender ID and password come from the shared settings and are sent with the
            ' "clear" method.
            .WriteElementString("SenderID", SenderID_GeneralFiles)
            .WriteStartElement("Authentication")    ' <Authentication>
            .WriteElementString("Method", "clear")
            .WriteElementString("Role", "principal")
            .WriteElementString("Value", Password_GeneralFiles)
            .WriteEndElement()    ' </Authentication>
            .WriteEndElement()    ' </IDAuthentication>
            .WriteEndElement()    ' </SenderDetails>
            ' - - - - Header end - - - - - 
            .WriteEndElement()    ' </Header>
            ' ===================== GovTalkDetails ==================================================================
            ' - - - - GovTalkDetails - - - - 
            .WriteStartElement("GovTalkDetails")    ' <GovTalkDetails>
            .WriteStartElement("ChannelRouting")    ' <ChannelRouting>
            .WriteStartElement("Channel")    ' <Channel>
            .WriteElementString("URI", Channel_URI)
            .WriteElementString("Product", Channel_Product)
            .WriteElementString("Version", Channel_Version)
            .WriteEndElement()    ' </Channel>
            .WriteEndElement()    ' </ChannelRouting>
            .WriteEndElement()    ' </GovTalkDetails>
            ' - - - - GovTalkDetails end - - - - - 

        End With
    End Sub

    ' =================================================================================================================
    ' GENERAL METHODS
    ' =================================================================================================================
    Private Shared Sub StartBody()
        '
        ' Purpose   : To write the start of the body element
        '
        ' Changes  : 
        ' =================================================================================================================

        m_XMLWriter.WriteStartElement("Body")    ' <Body>

    End Sub
    ''' <summary>
    ''' Opens FormSubmission and writes the FormHeader: company number and type, name,
    ''' authentication code, package reference, form identifier and submission number. DateSigned
    ''' follows as today, and FormSubmission stays open. Returns the submission number it wrote,
    ''' which is empty in a JustCommit run.
    ''' </summary>
    Private Shared Function WriteFormSubmission(ByRef CompanyData As Dictionary(Of String, Object)) As String
        '
        ' Purpose   : To write FormSubmission
        '
        ' Changes  : 
        '
        ' =================================================================================================================
        Dim m_IsLLP As Boolean
        Dim m_SubNum As String
        With m_XMLWriter
            '===================== FormSubmission ==============================================================
            .WriteStartElement("FormSubmission")    ' <FormSubmission>

            .WriteAttributeString("xmlns", "http://xmlgw.companieshouse.gov.uk/Header")
            ' The confirmation statement uses its own fixed FormSubmission schema location; every
            ' other form uses the shared Versions_xsd value.
            If m_FormIdentifier = ConfirmationStatement Then
                .WriteAttributeString("xsi:schemaLocation", "http://xmlgw.companieshouse.gov.uk/Header http://xmlgw.companieshouse.gov.uk/v1-0/schema/forms/FormSubmission-v2-7.xsd")
            Else
                .WriteAttributeString("xsi:schemaLocation", Versions_xsd.FormSubmission)
            End If
            .WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")
            .WriteAttributeString("xmlns:bs", "http://xmlgw.companieshouse.gov.uk")
            .WriteStartElement("FormHeader")    ' <FormHeader>
            ' =========================== FormHeader ======================================================
            Call GetAndWriteCompanyType(NzString(CompanyData("CompanyRegisteredNo"), ""), m_IsLLP)
            .WriteElementString("CompanyName", NzString(CompanyData("CompanyName"), ""))
            .WriteElementString("CompanyAuthenticationCode", NzString(CompanyData("CompanyCAC"), ""))
            .WriteElementString("PackageReference", PackageReference)

            .WriteElementString("FormIdentifier", m_FormIdentifier)
            If Not m_JustCommit Then
                ' A fresh number is made per run and returned, so the caller can pass it on to
                ' WriteChangeLog.
                m_SubNum = GenerateSubmissionNumber()
            Else
                m_SubNum = String.Empty
            End If

            .WriteElementString("SubmissionNumber", m_SubNum)
            .WriteEndElement()    ' </FormHeader>
            .WriteElementString("DateSigned", Format(Date.Today, "yyyy-MM-dd"))
            Return m_SubNum
        End With
    End Function
    ''' <summary>
    ''' Opens Form and an element named after the form identifier, then writes its schema location
    ''' and namespaces; both elements stay open until CloseFormSchema. An identifier outside the
    ''' seven constants gets an element under that raw name with no schemaLocation.
    ''' </summary>
    Private Shared Sub WriteFormSchema()
        '
        ' Purpose   : To write start schema for each form type
        '
        ' Changes  : 
        '
        ' =================================================================================================================
        With m_XMLWriter
            .WriteStartElement("Form")    ' <Form>
            .WriteStartElement(m_FormIdentifier)

            'CrossFiled PSCs
            Dim iXmlSchemaPSCNotif As String
            Dim iXmlSchemaPSCChangeDetails As String
            Dim iXmlSchemaPSCCessation As String
            ' PMSchemaTestLocation swaps only the notification, change and cessation schemas to
            ' their rc1 files; the other schema locations are fixed.
            If PMSchemaTestLocation Then
                iXmlSchemaPSCNotif = "http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v1-0/schema/forms/PSCNotification-v1-1-rc1.xsd"
                iXmlSchemaPSCChangeDetails = "http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v1-0/schema/forms/PSCChangeDetails-v1-1-rc1.xsd"
                iXmlSchemaPSCCessation = "http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v1-0/schema/forms/PSCCessation-v1-1-rc1.xsd"
            Else
                iXmlSchemaPSCNotif = "http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v1-0/schema/forms/PSCNotification-v1-1.xsd"
                iXmlSchemaPSCChangeDetails = "http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v1-0/schema/forms/PSCChangeDetails-v1-1.xsd"
                iXmlSchemaPSCCessation = "http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v1-0/schema/forms/PSCCessation-v1-1.xsd"
            End If
            Dim iXmlSchemaPSCStatmentNotif = "http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v1-0/schema/forms/PSCStatementNotification-v1-1.xsd"
            Dim iXmlSchemaPSCStatmentWithdrawal = "http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v1-0/schema/forms/PSCStatementWithdrawal-v1-1.xsd"
            Dim iXmlSchemaConfStatement = "http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v1-0/schema/forms/ConfirmationStatement-v1-1.xsd"
            Dim iXmlSchemaRegElect = "http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v1-0/schema/forms/RegisterElectOrWithdraw-v1-0.xsd"

            Select Case m_FormIdentifier
                Case PSCNotification
                    .WriteAttributeString("xsi:schemaLocation", iXmlSchemaPSCNotif)
                Case PSCChangeDetails
                    .WriteAttributeString("xsi:schemaLocation", iXmlSchemaPSCChangeDetails)
                Case PSCCessation
                    .WriteAttributeString("xsi:schemaLocation", iXmlSchemaPSCCessation)
                Case PSCStatementNotification
                    .WriteAttributeString("xsi:schemaLocation", iXmlSchemaPSCStatmentNotif)
                Case PSCStatementWithdrawal
                    .WriteAttributeString("xsi:schemaLocation", iXmlSchemaPSCStatmentWithdrawal)
                Case ConfirmationStatement
                    .WriteAttributeString("xsi:schemaLocation", iXmlSchemaConfStatement)
                Case RegElectWithdraw
                    .WriteAttributeString("xsi:schemaLocation", iXmlSchemaRegElect)
            End Select

            .WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")
            .WriteAttributeString("xmlns", "http://xmlgw.companieshouse.gov.uk")
        End With
    End Sub


    ''' <summary>
    ''' Groups the PSCs into a fixed order: notifications, changes, cessations, statement
    ''' notifications, then withdrawals. Empty groups are left out, and with an empty list no PSCs
    ''' element is written. m_ListOfPSCData must already be set; it is an empty list when the
    ''' changes carry no ListOfPSCs.
    ''' </summary>
    Private Shared Function WriteConfirmationStatementPSCs(ByRef pWriteChangeLogs As List(Of PSCData)) As Boolean
        '
        ' Purpose   : To write PSC data (Notifications/Changes/Ceased/StmtNotif/stmtWthdrwl)
        '               these will be written if the company is on EH/CHHeldAtCH
        '               This will be evaluated by the caller
        ' Changes  : 
        '
        ' =================================================================================================================
        Dim m_NotificationData As List(Of PSCData)  'Notification changes collection
        Dim m_ChangesData As List(Of PSCData)   'changes collection
        Dim m_CessationData As List(Of PSCData)  'cessation changes collection
        Dim m_StatementNoticeData As List(Of PSCData)  'Statement changes collection
        Dim m_StatementWithdrawalData As List(Of PSCData)  'Withdrawal changes collection
        Dim m_PSC As PSCData    'Active PSC
        Dim m_AnyErrors As Boolean = False  'Set to true if any errors abend the write
        ' With an empty list nothing is written, and pWriteChangeLogs is left unchanged.
        If m_ListOfPSCData.Count > 0 Then
            '==================================================================================================
            ' A List has to be written.
            'Note that we are updating the change log with the submission number AFTER the submission is made so the CH Submission number sent MUST be in the PSCData class
            m_NotificationData = m_ListOfPSCData.FindAll(Function(x) x.DataType = PSCDataType.Notification) 'Notification changes collection
            m_ChangesData = m_ListOfPSCData.FindAll(Function(x) x.DataType = PSCDataType.ChangeDetails)   'changes collection
            m_CessationData = m_ListOfPSCData.FindAll(Function(x) x.DataType = PSCDataType.Cessation)  'cessation changes collection
            m_StatementNoticeData = m_ListOfPSCData.FindAll(Function(x) x.DataType = PSCDataType.StatementNotification)  'Statement changes collection
            m_StatementWithdrawalData = m_ListOfPSCData.FindAll(Function(x) x.DataType = PSCDataType.StatementWithdrawal)  'Withdrawal changes collection
            With m_XMLWriter
                .WriteStartElement("PSCs")
                If Not m_NotificationData Is Nothing AndAlso m_NotificationData.Count > 0 Then
                    .WriteStartElement("Notifications")
                    For Each m_PSC In m_NotificationData
                        WritePSCsOfType(m_PSC)
                        ' The PSC is queued for a change log even when WritePSCsOfType found
                        ' errors and wrote nothing; those errors still stop the send. The other
                        ' groups follow the same pattern.
                        pWriteChangeLogs.Add(m_PSC)
                    Next
                    .WriteEndElement()
                End If
                If Not m_ChangesData Is Nothing AndAlso m_ChangesData.Count > 0 Then
                    .WriteStartElement("Changes")
                    For Each m_PSC In m_ChangesData
                        WritePSCsOfType(m_PSC)
                        pWriteChangeLogs.Add(m_PSC)
                    Next
                    .WriteEndElement()
                End If
                If Not m_CessationData Is Nothing AndAlso m_CessationData.Count > 0 Then
                    .WriteStartElement("Cessations")
                    For Each m_PSC In m_CessationData
                        WritePSCsOfType(m_PSC)
                        pWriteChangeLogs.Add(m_PSC)
                    Next
                    .WriteEndElement()
                End If
                If Not m_StatementNoticeData Is Nothing AndAlso m_StatementNoticeData.Count > 0 Then
                    .WriteStartElement("StatementNotifications")
                    For Each m_PSC In m_StatementNoticeData
                        WritePSCsOfType(m_PSC)
                        pWriteChangeLogs.Add(m_PSC)
                    Next
                    .WriteEndElement()
                End If
                If Not m_StatementWithdrawalData Is Nothing AndAlso m_StatementWithdrawalData.Count > 0 Then
                    .WriteStartElement("StatementWithdrawals")
                    For Each m_PSC In m_StatementWithdrawalData
                        WritePSCsOfType(m_PSC)
                        pWriteChangeLogs.Add(m_PSC)
                    Next
                    .WriteEndElement()
                End If
                ' Closes the PSCs element after the last non-empty group.
                .WriteEndElement() 'Complete the section
            End With
        End If
        Return m_AnyErrors
    End Function
    ''' <summary>
    ''' Sets the shared m_Changes and m_IsHuman from this PSC and validates it unless JustCommit is
    ''' set. When it is clean, one element named for the PSC type is written around the PSC or
    ''' statement content. Returns True when validation found errors; nothing is written for this
    ''' PSC then, but the caller goes on to the next one.
    ''' </summary>
    Private Shared Function WritePSCsOfType(ByRef PSC As PSCData) As Boolean
        '
        ' Purpose   : To write PSC data (Notifications/Changes/Ceased/StmtNotif/stmtWthdrwl)
        '
        ' Changes  : 
        '
        ' =================================================================================================================
        WritePSCsOfType = False
        With m_XMLWriter
            m_Changes = PSC.Data
            If Not m_Changes Is Nothing AndAlso m_Changes.Count > 0 Then

                m_IsHuman = Not NzBoolean(m_Changes("IsCorporation"), False)  ' Officer is human
                If Not m_JustCommit Then
                    WritePSCsOfType = PSCValidateData(PSC)
                Else
                    WritePSCsOfType = False
                End If
                If Not WritePSCsOfType Then
                    'We have something to write
                    Select Case PSC.DataType
                        Case PSCDataType.Notification
                            .WriteStartElement("Notification")
                            WritePSC(PSC)
                        Case PSCDataType.ChangeDetails
                            .WriteStartElement("Change")
                            WritePSC(PSC)
                        Case PSCDataType.Cessation
                            .WriteStartElement("Cessation")
                            WritePSC(PSC)
                        Case PSCDataType.StatementNotification
                            .WriteStartElement("StatementNotification")
                            WriteStatement(pWithdrawal:=False)
                        Case PSCDataType.StatementWithdrawal
                            .WriteStartElement("StatementWithdrawal")
                            WriteStatement(pWithdrawal:=True)
                    End Select
                    ' Closes the type element opened in the Select, so the inner writers must
                    ' leave it as the innermost open element.
                    .WriteEndElement()
                End If
            End If
        End With
    End Function

    ''' <summary>
    ''' The individual or corporate writer opens its element and leaves it open for notifications
    ''' and changes. A notification closes it at once and writes nature of control and dates as
    ''' siblings. A change lets WriteNatureOfControls write into the still-open Change element and
    ''' close it before this method closes the person element. Cessation writers close their own
    ''' element.
    ''' </summary>
    Private Shared Sub WritePSC(ByVal PSC As PSCData)
        '
        ' Purpose   : To write PSC data
        '
        ' Changes  : 
        '
        ' =================================================================================================================
        Dim m_PSCDataType As PSCDataType = PSC.DataType
        With m_XMLWriter
            ' =========================== PSC data Individual / Corporate ======================================================
            If m_IsHuman Then
                WriteIndividualPSC(m_PSCDataType)
            Else
                WriteCorporatePSC(m_PSCDataType)
            End If
            Select Case m_PSCDataType
                Case PSCDataType.Notification
                    .WriteEndElement()    ' End Individual/Corporate Section
                    WriteNatureOfControls(m_PSCDataType)
                    WriteNotificationDate(m_PSCDataType)
                Case PSCDataType.Cessation
                Case PSCDataType.ChangeDetails
                    WriteNatureOfControls(m_PSCDataType)
                    .WriteEndElement()    ' End Individual/Corporate Section
                    WriteNotificationDate(m_PSCDataType)
                Case PSCDataType.StatementNotification
                Case PSCDataType.StatementWithdrawal
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Opens Individual and fills it from m_Changes for the PSC type. Cessation closes it here; the
    ''' other types leave it open for WritePSC, and changes also leave the inner Change element
    ''' open.
    ''' </summary>
    Private Shared Sub WriteIndividualPSC(ByVal PSCType As PSCDataType)
        '
        ' Purpose   : To write the individual PSC object
        '
        ' Changes  : 
        '
        ' =================================================================================================================
        Dim m_Country As String

        With m_XMLWriter
            .WriteStartElement("Individual")    ' <Individual>
            Select Case PSCType
                Case PSCDataType.Notification
                    ' Title and Forename are left out when blank, while Surname is always written,
                    ' empty if blank.
                    If Not String.IsNullOrEmpty(NzString(m_Changes("Title"), "").Trim) Then
                        .WriteElementString("Title", m_Changes("Title").ToString.Trim)
                    End If
                    If Not String.IsNullOrEmpty(NzString(m_Changes("Forename"), "").Trim) Then
                        .WriteElementString("Forename", m_Changes("Forename").ToString.Trim)
                    End If
                    If Not String.IsNullOrEmpty(NzString(m_Changes("Surname"), "").Trim) Then
                        .WriteElementString("Surname", m_Changes("Surname").ToString.Trim)
                    Else
                        .WriteElementString("Surname", String.Empty)
                    End If
                    .WriteStartElement("ServiceAddress")
                    ' AddressType "reg" writes SameAsRegisteredOffice in place of the full service
                    ' address.
                    If ServiceAddressSameAsRegisteredAddress() Then
                        ' <ServiceAddress>
                        .WriteElementString("SameAsRegisteredOffice", "true")    ' <SameAsRegisteredOffice>true</SameAsRegisteredOffice>
                    Else
                        .WriteStartElement("Address")    ' <Address>
                        .WriteElementString("Premise", NzString(m_Changes("SAddress1"), "").Trim)
                        .WriteElementString("Street", NzString(m_Changes("SAddress2"), "").Trim)
                        .WriteElementString("PostTown", NzString(m_Changes("SAddress3"), "").Trim)
                        .WriteElementString("County", NzString(m_Changes("SAddress4"), "").Trim)
                        CheckAndWriteCountry(sCode:=NzString(m_Changes("SCountry"), "").Trim, BCorp:=False)
                        .WriteElementString("Postcode", NzString(m_Changes("SPostcode"), "").Trim)
                        .WriteEndElement()    ' </Address>
                    End If
                    .WriteEndElement()    ' </ServiceAddress>
                    ' A missing or default date of birth still writes an empty DOB element.
                    If m_Changes("DateOfBirth").ToString <> String.Empty AndAlso NzDate(m_Changes("DateOfBirth"), DateTime.MinValue) <> DateTime.MinValue Then
                        .WriteElementString("DOB", Format(m_Changes("DateOfBirth"), "yyyy-MM-dd"))
                    Else
                        .WriteElementString("DOB", "")
                    End If
                    If Not String.IsNullOrEmpty(NzString(m_Changes("Nationality"), "").Trim) Then
                        .WriteElementString("Nationality", m_Changes("Nationality").ToString.Trim)
                    Else
                        .WriteElementString("Nationality", "")
                    End If
                    ' CountryOfResidence is the lookup text for RCountry, and it is kept in
                    ' m_Country for the residential address below.
                    If Not String.IsNullOrEmpty(NzString(m_Changes("RCountry"), "").Trim) Then
                        m_Country = get_CountryText(m_Changes("RCountry").ToString.Trim)
                        .WriteElementString("CountryOfResidence", m_Country)
                    End If
                    .WriteStartElement("ResidentialAddress")
                    ' One AddressType key drives both address choices. For example, "reg" writes
                    ' the full residential address and "res" writes the full service address; any
                    ' other value writes both in full.
                    If ResidentialAddressSameAsServiceAddress() Then
                        ' <ResidentialAddress>
                        .WriteElementString("SameAsServiceAddress", "true")    ' <SameAsServiceAddress>true</SameAsServiceAddress> 
                    Else
                        .WriteStartElement("Address")    ' <Address>
                        .WriteElementString("Premise", NzString(m_Changes("RAddress1"), "").Trim)
                        .WriteElementString("Street", NzString(m_Changes("RAddress2"), "").Trim)
                        .WriteElementString("PostTown", NzString(m_Changes("RAddress3"), "").Trim)
                        .WriteElementString("County", NzString(m_Changes("RAddress4"), "").Trim)
                        ' Passing m_Country means a residential code outside
                        ' AddressBaseTypeCountry is written with the same text as
                        ' CountryOfResidence instead of a second lookup.
                        CheckAndWriteCountry(sCode:=NzString(m_Changes("RCountry"), "").Trim, BCorp:=False, sReplace:=m_Country)
                        .WriteElementString("Postcode", NzString(m_Changes("RPostcode"), "").Trim)
                        .WriteEndElement()    ' </Address>
                    End If
                    .WriteEndElement()    ' </ResidentialAddress>
                Case PSCDataType.ChangeDetails
                    ' A change identifies the PSC by the original ORG values. Only the month and
                    ' year of the original birth date go into PartialDOB; for example, month 3
                    ' becomes "03".
                    .WriteElementString("Title", m_Changes("ORGTitle").ToString.Trim)    ' <Title>
                    .WriteElementString("Surname", m_Changes("ORGSurname").ToString.Trim)    ' <Surname>
                    .WriteElementString("Forename", m_Changes("ORGForename").ToString.Trim)    ' <Forename>
                    .WriteStartElement("PartialDOB")    ' <PartialDOB>
                    If m_Changes("ORGDateOfBirth").ToString <> String.Empty Then
                        If NzDate(CDate(m_Changes("ORGDateOfBirth")), DateTime.MinValue) <> DateTime.MinValue Then
                            .WriteElementString("Month", Format(DateAndTime.Month(m_Changes("ORGDateOfBirth")), "00"))    ' <Month>
                            .WriteElementString("Year", Format(DateAndTime.Year(m_Changes("ORGDateOfBirth")), "0000"))    ' <Year>
                        End If
                    End If
                    .WriteEndElement()    ' </PartialDOB>
                    ' =================================================================
                    .WriteStartElement("Change")    ' <Change>
                    ' Each sub-block appears only when its key was put in the change set, so
                    ' unchanged details are left out. The service address block is keyed on
                    ' SAddress1 but reads every S-prefixed key, so they must all be present.
                    If m_Changes.ContainsKey("Title") OrElse m_Changes.ContainsKey("Forename") OrElse m_Changes.ContainsKey("Surname") Then
                        .WriteStartElement("Name")    ' <Name>
                        If m_Changes.ContainsKey("Title") Then
                            .WriteElementString("Title", m_Changes("Title").ToString.Trim)    ' <Title>
                        End If
                        If m_Changes.ContainsKey("Surname") Then
                            .WriteElementString("Surname", m_Changes("Surname").ToString.Trim)    ' <Surname>
                        End If
                        If m_Changes.ContainsKey("Forename") Then
                            .WriteElementString("Forename", m_Changes("Forename").ToString.Trim)    ' <Forename>
                        End If
                        .WriteEndElement()    ' </Name>
                    End If
                    If m_Changes.ContainsKey("SAddress1") Then
                        .WriteStartElement("ServiceAddress")    ' <ServiceAddress>
                        If ServiceAddressSameAsRegisteredAddress() Then
                            .WriteElementString("SameAsRegisteredOffice", "true")    ' <SameAsRegisteredOffice>true</SameAsRegisteredOffice>
                        Else
                            .WriteStartElement("Address")    ' <Address>
                            .WriteElementString("Premise", m_Changes("SAddress1").ToString.Trim)    ' <Premise>
                            .WriteElementString("Street", m_Changes("SAddress2").ToString.Trim)    ' <Street>
                            .WriteElementString("PostTown", m_Changes("SAddress3").ToString.Trim)    ' <PostTown>
                            .WriteElementString("County", m_Changes("SAddress4").ToString.Trim)    ' <County>
                            CheckAndWriteCountry(sCode:=NzString(m_Changes("SCountry"), "").Trim, BCorp:=False)
                            .WriteElementString("Postcode", m_Changes("SPostcode").ToString.Trim)    ' <Postcode>
                            ' - - - - Address end - - - - - 
                            .WriteEndElement()    ' </Address>
                        End If
                        .WriteEndElement()    ' </ServiceAddress>
                    End If
                    If m_Changes.ContainsKey("RAddress1") Then
                        .WriteStartElement("ResidentialAddress")    ' <ResidentialAddress>
                        If ResidentialAddressSameAsServiceAddress() Then
                            .WriteElementString("SameAsServiceAddress", "true")    ' <SameAsServiceAddress>true</SameAsServiceAddress>
                        Else
                            .WriteStartElement("Address")    ' <Address>
                            .WriteElementString("Premise", m_Changes("RAddress1").ToString.Trim)    ' <Premise>
                            .WriteElementString("Street", m_Changes("RAddress2").ToString.Trim)    ' <Street>
                            .WriteElementString("PostTown", m_Changes("RAddress3").ToString.Trim)    ' <PostTown>
                            .WriteElementString("County", m_Changes("RAddress4").ToString.Trim)    ' <County>
                            CheckAndWriteCountry(sCode:=NzString(m_Changes("RCountry"), "").Trim, BCorp:=False)
                            .WriteElementString("Postcode", m_Changes("RPostcode").ToString.Trim)    ' <Postcode>
                            ' - - - - Address end - - - - - 
                            .WriteEndElement()    ' </Address>
                        End If
                        .WriteEndElement()    ' </ResidentialAddress>
                    End If
                    If m_Changes.ContainsKey("Nationality") Then
                        .WriteElementString("Nationality", m_Changes("Nationality").ToString.Trim)    ' <Nationality>
                    End If
                Case PSCDataType.Cessation
                    ' The cessation only has partial detail
                    If Not String.IsNullOrEmpty(NzString(m_Changes("Title"), "").Trim) Then
                        .WriteElementString("Title", m_Changes("Title").ToString.Trim)    ' <Title>
                    End If
                    If Not String.IsNullOrEmpty(NzString(m_Changes("Surname"), "").Trim) Then
                        .WriteElementString("Surname", m_Changes("Surname").ToString.Trim)    ' <Surname>
                    End If
                    If Not String.IsNullOrEmpty(NzString(m_Changes("Forename"), "").Trim) Then
                        .WriteElementString("Forename", m_Changes("Forename").ToString.Trim)    ' <Forename>
                    End If
                    .WriteStartElement("PartialDOB")    ' <PartialDOB>
                    If m_Changes("DateOfBirth").ToString <> String.Empty Then
                        If NzDate(m_Changes("DateOfBirth"), DateTime.MinValue) <> DateTime.MinValue Then
                            .WriteElementString("Month", Format(DateAndTime.Month(m_Changes("DateOfBirth")), "00"))    ' <Month>
                            .WriteElementString("Year", Format(DateAndTime.Year(m_Changes("DateOfBirth")), "0000"))    ' <Year>
                        End If
                    End If
                    .WriteEndElement() ' </PartialDOB>
                    ' Individual is closed here so that CessationDate and RegisterEntryDate follow
                    ' it as siblings inside the Cessation element.
                    .WriteEndElement()    ' this ends the Individual tag
                    ' Now the core element. The other cessation change data is written by the calling function
                    If m_Changes("Ceased").ToString <> String.Empty Then
                        If NzDate(m_Changes("Ceased"), DateTime.MinValue) <> DateTime.MinValue Then
                            .WriteElementString("CessationDate", Format(m_Changes("Ceased"), "yyyy-MM-dd"))
                        End If
                    End If
                    '================
                    If Not String.IsNullOrEmpty(NzString(m_Changes("RegisterEntryDate"), "").Trim) Then
                        .WriteElementString("RegisterEntryDate", Format(CDate(m_Changes("RegisterEntryDate")), "yyyy-MM-dd"))
                    End If
                    '================================================================================================
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Strips hyphens from the code and parses it against AddressBaseTypeCountry, case-sensitively.
    ''' On a match, the code is written as Country with its hyphens kept. Otherwise
    ''' OtherForeignCountry gets sReplace, or the name from CountryLookups when sReplace is empty. A
    ''' blank code writes Country "UNDEF" for corporates and "GBR" for individuals.
    ''' </summary>
    Private Shared Function CheckAndWriteCountry(ByVal sCode As String, ByVal BCorp As Boolean, Optional ByVal sReplace As String = "") As Boolean
        'Pass in sCode (3 letters), BCorp is this a corporate, sReplace (optional) replaces the non CH country name with the one passed in.
        CheckAndWriteCountry = False
        Dim countryLookup As New ClientManager_BLL.CountryLookups
        Dim countryName As String = NzString(sCode, "")
        Dim retCountry As AddressBaseTypeCountry
        If countryName <> "" Then
            If [Enum].TryParse(Of AddressBaseTypeCountry)(countryName.Replace("-", ""), retCountry) = True Then
                'country defined in the class AddressBaseTypeCountry matches the submitted xml
                m_XMLWriter.WriteElementString("Country", countryName)
            Else
                If sReplace = "" Then
                    m_XMLWriter.WriteElementString("OtherForeignCountry", countryLookup.GetCountryFromCode(sCode))
                Else
                    m_XMLWriter.WriteElementString("OtherForeignCountry", sReplace)
                End If

            End If
        Else
            If BCorp Then
                m_XMLWriter.WriteElementString("Country", "UNDEF")
            Else
                m_XMLWriter.WriteElementString("Country", "GBR")
            End If
        End If

    End Function

    ''' <summary>
    ''' Opens Corporate and writes the corporate PSC for the type. Notifications and changes leave
    ''' the element open for WritePSC; a cessation closes it and writes the dates after it.
    ''' </summary>
    Private Shared Sub WriteCorporatePSC(ByVal PSCType As PSCDataType)
        '
        ' Purpose   : To write the corporate PSC object
        '
        ' Changes  : 
        '
        ' =================================================================================================================
        Dim countryLookup As New ClientManager_BLL.CountryLookups
        With m_XMLWriter
            .WriteStartElement("Corporate")
            Select Case PSCType
                Case PSCDataType.Notification
                    .WriteElementString("CorporateName", NzString(m_Changes("Name"), "").Trim)
                    .WriteStartElement("Address")
                    .WriteElementString("Premise", NzString(m_Changes("RAddress1"), "").Trim)
                    .WriteElementString("Street", NzString(m_Changes("RAddress2"), "").Trim)
                    .WriteElementString("PostTown", NzString(m_Changes("RAddress3"), "").Trim)
                    .WriteElementString("County", NzString(m_Changes("RAddress4"), "").Trim)
                    CheckAndWriteCountry(sCode:=NzString(m_Changes("RCountry"), "").Trim, BCorp:=True)
                    .WriteElementString("Postcode", NzString(m_Changes("RPostcode"), "").Trim)
                    .WriteEndElement()  'End of address
                    .WriteStartElement("PSCCompanyIdentification")
                    ' Place and number are written only when all three of PlaceOfReg, RegisteredNo
                    ' and CountryOrState are present, matching the all-or-none rule in
                    ' PSCValidateData. LawGoverned and LegalForm are always written.
                    If m_Changes.ContainsKey("PlaceOfReg") AndAlso m_Changes.ContainsKey("RegisteredNo") AndAlso _
                    m_Changes.ContainsKey("CountryOrState") Then
                        .WriteElementString("PSCPlaceRegistered", m_Changes("PlaceOfReg").ToString.Trim)
                        .WriteElementString("PSCRegistrationNumber", m_Changes("RegisteredNo").ToString.Trim)
                    End If
                    .WriteElementString("LawGoverned", NzString(m_Changes("GovLaw"), "").Trim)
                    .WriteElementString("LegalForm", NzString(m_Changes("LegalForm"), "").Trim)
                    If m_Changes.ContainsKey("PlaceOfReg") AndAlso m_Changes.ContainsKey("RegisteredNo") AndAlso _
                    m_Changes.ContainsKey("CountryOrState") Then
                        ' The notification turns CountryOrState into a name through
                        ' CountryLookups, while the change form writes the ORG value as stored.
                        Dim m_Country As String = countryLookup.GetCountryFromCode(m_Changes("CountryOrState"))
                        .WriteElementString("CountryOrState", m_Country)
                    End If
                    .WriteEndElement()
                Case PSCDataType.ChangeDetails
                    ' The original name identifies the PSC; Change stays open for
                    ' WriteNatureOfControls to close.
                    .WriteElementString("CorporateName", m_Changes("ORGName").ToString.Trim)  'Required
                    .WriteStartElement("Change")  'Must have one change
                    If m_Changes.ContainsKey("Name") Then
                        .WriteElementString("CorporateName", m_Changes("Name").ToString.Trim)
                    End If
                    If m_Changes.ContainsKey("RAddress1") Then
                        .WriteStartElement("Address")
                        .WriteElementString("Premise", m_Changes("RAddress1").ToString.Trim)
                        .WriteElementString("Street", m_Changes("RAddress2").ToString.Trim)
                        .WriteElementString("PostTown", m_Changes("RAddress3").ToString.Trim)
                        .WriteElementString("County", m_Changes("RAddress4").ToString.Trim)
                        CheckAndWriteCountry(sCode:=NzString(m_Changes("RCountry"), "").Trim, BCorp:=True)
                        .WriteElementString("Postcode", m_Changes("RPostcode").ToString.Trim)
                        .WriteEndElement()
                    End If
                    ' The identification block is triggered by PlaceOfReg, RegisteredNumber,
                    ' CountryOrState, GovLaw or LegalForm, but its contents come from the
                    ' ORG-prefixed keys, each written only when present.
                    If m_Changes.ContainsKey("PlaceOfReg") OrElse m_Changes.ContainsKey("RegisteredNumber") OrElse
                    m_Changes.ContainsKey("CountryOrState") OrElse m_Changes.ContainsKey("GovLaw") OrElse
                    m_Changes.ContainsKey("LegalForm") Then
                        .WriteStartElement("PSCCompanyIdentification")
                        If m_Changes.ContainsKey("ORGPlaceOfReg") AndAlso m_Changes.ContainsKey("ORGRegisteredNo") AndAlso _
                        m_Changes.ContainsKey("ORGCountryOrState") Then
                            .WriteElementString("PSCPlaceRegistered", m_Changes("ORGPlaceOfReg").ToString.Trim)
                            .WriteElementString("PSCRegistrationNumber", m_Changes("ORGRegisteredNo").ToString.Trim)
                        End If
                        If m_Changes.ContainsKey("ORGGovLaw") Then
                            .WriteElementString("LawGoverned", NzString(m_Changes("ORGGovLaw"), "").Trim) 'not required
                        End If
                        If m_Changes.ContainsKey("ORGLegalForm") Then
                            .WriteElementString("LegalForm", NzString(m_Changes("ORGLegalForm"), "").Trim)  'not required
                        End If
                        If m_Changes.ContainsKey("ORGPlaceOfReg") AndAlso m_Changes.ContainsKey("ORGRegisteredNo") AndAlso _
                        m_Changes.ContainsKey("ORGCountryOrState") Then
                            .WriteElementString("CountryOrState", m_Changes("ORGCountryOrState").ToString.Trim) '  not required
                        End If
                        .WriteEndElement()
                    End If
                ' A corporate cessation sends only the name, then closes Corporate before the
                ' dates.
                Case PSCDataType.Cessation
                    .WriteElementString("CorporateName", NzString(m_Changes("Name"), "").Trim)    ' <CorporateName>
                    .WriteEndElement()
                    If m_Changes("Ceased").ToString <> String.Empty Then
                        If NzDate(m_Changes("Ceased"), DateTime.MinValue) <> DateTime.MinValue Then
                            .WriteElementString("CessationDate", Format(m_Changes("Ceased"), "yyyy-MM-dd"))
                        End If
                    End If
                    If Not String.IsNullOrEmpty(NzString(m_Changes("RegisterEntryDate"), "").Trim) Then
                        .WriteElementString("RegisterEntryDate", Format(CDate(m_Changes("RegisterEntryDate")), "yyyy-MM-dd"))
                    End If
            End Select

        End With

    End Sub

    ''' <summary>
    ''' Writes the nature of control list from Condition1 to Condition4, skipping zero or null codes
    ''' and turning each other code into its short statement through clsConditionManager; LLPs use
    ''' the LLP element. For changes, the list is written only when a condition key exists, and the
    ''' open Change element is closed in every case.
    ''' </summary>
    Private Shared Sub WriteNatureOfControls(ByVal PSCType As PSCDataType)
        '===================== Nature of control ======================================================
        Dim i As Long = 0
        Dim iConditionName As String = "Condition"
        Dim m_NoC As Long = 0
        With m_XMLWriter
            Select Case PSCType
                Case PSCDataType.Notification
                    If m_IsLLP Then
                        .WriteStartElement("LLPNatureOfControls")
                    Else
                        .WriteStartElement("NatureOfControls")
                    End If
                    ' For example, Condition1 zero, Condition2 a non-zero code and Condition3 and
                    ' Condition4 zero writes a single NatureOfControl. Condition5 is never
                    ' written.
                    For i = 1 To 4
                        m_NoC = NzLong(m_Changes(iConditionName & i.ToString), 0)
                        If m_NoC <> 0 Then
                            .WriteElementString("NatureOfControl", clsConditionManager.GetCHShortStatement(m_NoC, True))
                        End If
                    Next
                    .WriteEndElement()
                Case PSCDataType.Cessation
                Case PSCDataType.ChangeDetails
                    If m_Changes.ContainsKey("Condition1") OrElse m_Changes.ContainsKey("Condition2") OrElse m_Changes.ContainsKey("Condition3") _
                    OrElse m_Changes.ContainsKey("Condition4") OrElse m_Changes.ContainsKey("Condition5") Then
                        If m_IsLLP Then
                            .WriteStartElement("LLPNatureOfControls")
                        Else
                            .WriteStartElement("NatureOfControls")
                        End If
                        For i = 1 To 4
                            m_NoC = NzLong(m_Changes(iConditionName & i.ToString), 0)
                            If m_NoC <> 0 Then
                                .WriteElementString("NatureOfControl", clsConditionManager.GetCHShortStatement(m_NoC, True))
                            End If
                        Next
                        .WriteEndElement()
                    End If
                    ' This end element balances the Change element left open by WriteIndividualPSC
                    ' or WriteCorporatePSC, so it runs even when no condition key is present.
                    .WriteEndElement()    '  close LLP or Corporate
                Case PSCDataType.StatementNotification
                Case PSCDataType.StatementWithdrawal
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Writes the dates that follow the person element: the notification date or date of change,
    ''' then the register entry date.
    ''' </summary>
    Private Shared Sub WriteNotificationDate(ByVal PSCType As PSCDataType)
        With m_XMLWriter
            Select Case PSCType
                Case PSCDataType.Notification
                    If m_Changes("Notified").ToString <> String.Empty Then
                        If NzDate(m_Changes("Notified"), DateTime.MinValue) <> DateTime.MinValue Then
                            .WriteElementString("NotificationDate", Format(m_Changes("Notified"), "yyyy-MM-dd"))    ' <NotificationDate>
                        End If
                    End If
                    ' A default register entry date is replaced by today and stored back into
                    ' m_Changes, which is the PSC's Data, so later change logging sees the same
                    ' value.
                    If m_Changes("RegisterEntryDate") = DateTime.MinValue Then m_Changes("RegisterEntryDate") = Date.Today.Date
                    .WriteElementString("RegisterEntryDate", Format(CDate(m_Changes("RegisterEntryDate")), "yyyy-MM-dd"))
                Case PSCDataType.ChangeDetails
                    If m_Changes("DateChanged").ToString <> String.Empty Then
                        If NzDate(m_Changes("DateChanged"), DateTime.MinValue) <> DateTime.MinValue Then
                            .WriteElementString("DateOfChange", Format(m_Changes("DateChanged"), "yyyy-MM-dd"))    ' <DateOfChange>
                        End If
                    End If
                    ' The same default-to-today rule applies to changes before RegisterEntryDate
                    ' is written.
                    If m_Changes("RegisterEntryDate") = DateTime.MinValue Then m_Changes("RegisterEntryDate") = Date.Today.Date
                    .WriteElementString("RegisterEntryDate", Format(CDate(m_Changes("RegisterEntryDate")), "yyyy-MM-dd"))
                Case PSCDataType.Cessation
                Case PSCDataType.StatementNotification
                Case PSCDataType.StatementWithdrawal
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Writes the statement according to StatementType: "Statement" as PSCStatement, "Company" as
    ''' CompanyStatement, and "Linked" as PSCLinkedStatement naming the linked individual or
    ''' company. Any other type writes no statement. Withdrawals add the withdrawal date and reason,
    ''' and RegisterEntryDate is written only while PMDebugPSC062017 is True.
    ''' </summary>
    Private Shared Sub WriteStatement(ByVal pWithdrawal As Boolean)
        With m_XMLWriter
            Select Case m_Changes("StatementType")
                Case "Statement"
                    .WriteElementString("PSCStatement", m_Changes("Statement"))
                Case "Company"
                    .WriteElementString("CompanyStatement", m_Changes("Statement"))
                Case "Linked"
                    .WriteStartElement("PSCLinkedStatement")
                    .WriteElementString("Statement", m_Changes("Statement"))
                    ' The linked block follows this record's IsCorporation: individuals send
                    ' surname, forename and partial birth date, and corporates send the linked
                    ' name.
                    If Not NzBoolean(m_Changes("IsCorporation"), False) Then
                        .WriteStartElement("Individual")
                        .WriteElementString("Surname", m_Changes("LinkedSurname"))    ' <Surname>
                        .WriteElementString("Forename", m_Changes("LinkedForename"))    ' <Forename>
                        .WriteStartElement("PartialDOB")    ' <PartialDOB>
                        ' A blank linked birth date leaves PartialDOB empty.
                        If m_Changes("LinkedDateOfBirth").ToString <> String.Empty Then
                            .WriteElementString("Month", Format(DateAndTime.Month(m_Changes("LinkedDateOfBirth")), "00"))    ' <Month>
                            .WriteElementString("Year", Format(DateAndTime.Year(m_Changes("LinkedDateOfBirth")), "0000"))    ' <Year>
                        End If
                        .WriteEndElement()
                        .WriteEndElement()
                    Else
                        .WriteStartElement("Corporate")
                        ' A linked corporate uses the LinkedName key.
                        .WriteElementString("CorporateName", CStr(m_Changes("LinkedName")))
                        .WriteEndElement()
                    End If
                    .WriteEndElement()
            End Select
            If pWithdrawal Then
                ' WithdrawalDate is DateChanged and is written only when that is non-empty; the
                ' reason is added only when a WithdrawalReason key exists.
                If m_Changes("DateChanged").ToString <> String.Empty Then
                    .WriteElementString("WithdrawalDate", Format(CDate(m_Changes("DateChanged")), "yyyy-MM-dd"))
                    If m_Changes.ContainsKey("WithdrawalReason") Then
                        .WriteElementString("RestrictionsNoticeWithdrawalReason", CStr(m_Changes("WithdrawalReason")))
                    End If
                    If PMDebugPSC062017 Then
                        If m_Changes("RegisterEntryDate") = DateTime.MinValue Then m_Changes("RegisterEntryDate") = Date.Today.Date
                        .WriteElementString("RegisterEntryDate", Format(CDate(m_Changes("RegisterEntryDate")), "yyyy-MM-dd"))
                    End If
                End If
            Else
                'Notification - list registered date
                If PMDebugPSC062017 Then
                    ' A statement notification takes its register entry date from DateChanged.
                    .WriteElementString("RegisterEntryDate", Format(CDate(m_Changes("DateChanged")), "yyyy-MM-dd"))
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Must run after CloseFormSchema, because FormSubmission contains the Form element.
    ''' </summary>
    Private Shared Sub CloseFormSubmission()
        '
        ' Purpose   : To close FormSubmission 
        '
        ' Changes  : 
        '
        ' =================================================================================================================

        m_XMLWriter.WriteEndElement()    ' </FormSubmission>

    End Sub
    ''' <summary>
    ''' Closes the form-named element and then Form, the two elements WriteFormSchema opened.
    ''' </summary>
    Private Shared Sub CloseFormSchema()
        '
        ' Purpose   : To close start schema for each form type
        '
        ' Changes  : 
        '
        ' =================================================================================================================

        m_XMLWriter.WriteEndElement()    ' End form identifier section
        m_XMLWriter.WriteEndElement()    ' </Form>

    End Sub
    ''' <summary>
    ''' Closes the Body opened by StartBody; FormSubmission must already be closed.
    ''' </summary>
    Private Shared Sub CloseBody()
        '
        ' Purpose   : To close the body element
        '
        ' Changes  : 
        '
        ' =================================================================================================================

        m_XMLWriter.WriteEndElement()    ' </Body>

    End Sub

    ''' <summary>
    ''' The last close; Create_XML then ends the document.
    ''' </summary>
    Private Shared Sub CloseGovTalkMessage()
        '
        ' Purpose   : To close GovTalkMessage 
        '
        ' Changes  : 
        '
        ' =================================================================================================================

        m_XMLWriter.WriteEndElement()    ' </GovTalkMessage>

    End Sub
    ''' <summary>
    ''' Maps a form name in any case to its gateway identifier. For example, "PSC04" or "llpsc05"
    ''' give PSCChangeDetails and "CS01" gives ConfirmationStatement; any name not listed is
    ''' returned unchanged.
    ''' </summary>
    Public Shared Function GetFormIdentifier(ByVal pFormName As String) As String
        '
        ' Purpose   : To return FormIdentifier from FormName
        '
        ' Changes  : 
        '
        ' =================================================================================================================

        GetFormIdentifier = String.Empty
        Select Case pFormName.ToLower
            Case "psc01", "psc02", "psc03", "llpsc01", "llpsc02"
                Return PSCNotification
            Case "psc04", "psc05", "psc06", "llpsc04", "llpsc05"
                Return PSCChangeDetails
            Case "psc07", "llpsc07"
                Return PSCCessation
            Case "psc08", "llpsc08"
                Return PSCStatementNotification
            Case "psc09", "llpsc09"
                Return PSCStatementWithdrawal
            Case "confirmationstatement", "cs01"
                Return ConfirmationStatement
            Case "eh04", "ew04"
                Return RegElectWithdraw
            Case Else
                Return pFormName
        End Select

    End Function

    ''' <summary>
    ''' True only when AddressType, trimmed and lower-cased, equals "reg", as " REG " does; a blank
    ''' value gives False.
    ''' </summary>
    Private Shared Function ServiceAddressSameAsRegisteredAddress() As Boolean
        '
        ' Purpose   : To return True if service address same as company's registered address
        '
        ' Changes  : 
        '
        ' =================================================================================================================
        ServiceAddressSameAsRegisteredAddress = False

        If Not String.IsNullOrEmpty(NzString(m_Changes("AddressType"), "").Trim) Then
            If NzString(m_Changes("AddressType"), "").Trim.ToLower = "reg" Then
                Return True
            End If
        End If

    End Function

    ''' <summary>
    ''' The same test for "res". Because both read the one AddressType key, the two can never be
    ''' true together.
    ''' </summary>
    Private Shared Function ResidentialAddressSameAsServiceAddress() As Boolean
        '
        ' Purpose   : To return True if Residential address same as service address
        '
        ' Changes  : 
        '
        ' =================================================================================================================
        ResidentialAddressSameAsServiceAddress = False
        If Not String.IsNullOrEmpty(NzString(m_Changes("AddressType"), "").Trim) Then
            If NzString(m_Changes("AddressType"), "").Trim.ToLower = "res" Then
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' CompanyPrefixConverter splits the registration number and fills the type, Companies House
    ''' type and prefix through ByRef arguments. CompanyNumber receives that Companies House type,
    ''' or the raw number when the type is "England &amp; Wales Company", and CompanyType receives
    ''' the prefix. An "INVALID" type, or an LLP check that reports an error for a prefix other than
    ''' blank or "XX", adds to m_EIO and sets AnyBatchErrorsIn.
    ''' </summary>
    Private Shared Sub GetAndWriteCompanyType(ByVal RegNo As String, ByRef AnyBatchErrorsIn As Boolean)
        '
        ' Purpose   : To get and write CompanyNumber and CompanyType
        '
        ' Changes  : 
        '
        ' =================================================================================================================
        Dim m_Prefix As String = ""
        ' Starts as "0" through implicit conversion of the numeric literal.
        Dim m_CHType As String = 0
        Dim m_CoType As String = ""
        Dim m_CoNumber As String = CompanyPrefixConverter(RegNo, m_CoType, m_CHType, m_Prefix)
        m_CHType = CStr(m_CHType)
        If m_CoType = "England & Wales Company" Then m_CHType = RegNo
        If m_CoType = "INVALID" Then
            m_EIO.Add(New CompSec_Errors With {.ErrMessage = "Company Number invalid registration number format", .ErrSource = "CHFiler_PSC.Create_XML.GetCompanyType"})
            AnyBatchErrorsIn = True
        End If
        ' Need to validate the setting of the LLP if we have one
        If Not String.IsNullOrEmpty(m_Prefix) And m_Prefix <> "XX" AndAlso CompanyNumber_Prefix.ValidateLLP(m_EIO, m_Prefix, m_IsLLP) Then
            ' An error accumulated
            AnyBatchErrorsIn = True
        End If
        ' Both elements are written even when errors were found; the errors alone keep the file
        ' from being sent.
        m_XMLWriter.WriteElementString("CompanyNumber", m_CHType)
        m_XMLWriter.WriteElementString("CompanyType", m_Prefix)
    End Sub


    ''' <summary>
    ''' Builds the response file, sends the XML and logs the submission against the company, and
    ''' both calls always run. Returns True if either call returned True; Create_XML then returns
    ''' True without saving change logs.
    ''' </summary>
    Private Shared Function SendToCH(ByVal XMLFilePath As String, ByVal pCompanyKey As Long) As Boolean
        '
        ' Purpose   : Send to Companies House
        '
        ' Changes  : 
        '
        ' =================================================================================================================
        Dim m_FSub As New General_Submissions
        Call CompanySecretary_APP.General.Helpers.BuildResponseFile(XMLFilePath, CustomerGlobal.CH_Postfix)    ' Create Respons folder and file
        Dim m_CH As New CompanySecretary_APP.General.CompaniesHouse
        If m_CH.SendToCompaniesHouse(XMLFilePath) Then
            SendToCH = True
        End If
        If m_FSub.LogNewFormSubmission(m_EIO, XMLFilePath, m_FormIdentifier, pCompanyKey) Then
            SendToCH = True
        End If
    End Function

    ''' <summary>
    ''' Validates the shared m_Changes, which the caller must have set to this PSC's Data; the PSC
    ''' argument supplies only the type. Every check runs and adds one error per problem to m_EIO,
    ''' so all problems are reported together. The result is True when any error was found.
    ''' </summary>
    Private Shared Function PSCValidateData(ByVal PSC As PSCData) As Boolean
        '
        ' Purpose   : To validate data in CompanyData dictionary
        '
        ' Changes  : 
        '
        ' =================================================================================================================
        Dim m_AnyErrors As Boolean = False  'True if any errors reported.
        Dim m_HadErrors As Boolean = m_AnyErrors    ' Get current errors flag
        Dim m_Name As String = String.Empty  'The preferred employee name as a string
        ' A local flag, separate from the shared m_IsHuman, so validation does not depend on what
        ' the caller set.
        Dim m_IsHuman As Boolean = False    ' Officer is human / otherwise corporate

        'Create the identifier for the person/company
        If Not NzBoolean(m_Changes("IsCorporation"), False) Then
            If m_Changes.ContainsKey("Title") AndAlso m_Changes.ContainsKey("Forename") AndAlso m_Changes.ContainsKey("Surname") Then
                ' m_Name has a leading space, so messages read "...of PSC Mr X Y." When any of the
                ' three name keys is missing it is empty, and the message names no one.
                m_Name = " " & (m_Changes("Title").ToString.Trim & " " & m_Changes("Forename").ToString.Trim & " " & m_Changes("Surname")).ToString.Trim
            Else
                m_Name = String.Empty
            End If
            m_IsHuman = True
        Else
            'Corp
            If m_Changes.ContainsKey("Name") Then
                m_Name = " " & m_Changes("Name").ToString.Trim & " "
            Else
                m_Name = String.Empty
            End If
            m_IsHuman = False
        End If

        Select Case PSC.DataType
            Case PSCDataType.Notification
                'Statuses - not started should not be sent, however we will not cause a CH error if not started but we do need to send the data
                If Not m_Changes.ContainsKey("Status") Then
                    m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: unable to determine status of PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                    m_AnyErrors = True
                ElseIf m_Changes("Status") <> 57 Then 'started and maybe pending_conf
                    m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Notification of PSC" & m_Name & " requires a status of confirmed.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                    m_AnyErrors = True
                End If
                If m_IsHuman Then
                    'Date of Birth
                    If Not m_Changes.ContainsKey("DateOfBirth") Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: Date of birth for PSC" & m_Name & " is missing.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    ElseIf m_Changes("DateOfBirth") = CDate(Nothing) Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Date of birth for PSC" & m_Name & " is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    ElseIf m_Changes("DateOfBirth") > Date.Today() Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Date of birth for PSC" & m_Name & " cannot be in the future.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    End If
                    If String.IsNullOrEmpty(m_Changes("Nationality").ToString.Trim()) Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Nationality of PSC" & m_Name & " is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    Else
                        'Validate Nationality
                        If PMDebugNationality Then
                            If Not IsNationalityValid(m_Changes("Nationality").ToString.Trim()) Then
                                m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Nationality of PSC" & m_Name & " is invalid.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                                m_AnyErrors = True
                            End If
                        End If
                    End If
                    If String.IsNullOrEmpty(m_Changes("AddressType").ToString.Trim()) Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Service address of PSC" & m_Name & " is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    End If
                Else
                    'Is a corporate
                    If String.IsNullOrEmpty(m_Changes("Name").ToString.Trim()) Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Company name of the PSC is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    End If
                    'RLE identification
                    If m_Changes.ContainsKey("PlaceOfReg") OrElse m_Changes.ContainsKey("RegisteredNo") OrElse m_Changes.ContainsKey("CountryOrState") Then
                        If m_Changes.ContainsKey("PlaceOfReg") Then
                            If String.IsNullOrEmpty(m_Changes("PlaceOfReg").ToString.Trim()) Then
                                m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "The Place Of Registration is required to identify the PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                                m_AnyErrors = True
                            End If
                        Else
                            m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "The Place Of Registration is missing from the RLE identification of PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                            m_AnyErrors = True
                        End If
                        If m_Changes.ContainsKey("RegisteredNo") Then
                            If String.IsNullOrEmpty(m_Changes("RegisteredNo").ToString.Trim()) Then
                                m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "The Registered Number is required to identify the PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                                m_AnyErrors = True
                            End If
                        Else
                            m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "The Registered Number is missing from the RLE identification of PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                            m_AnyErrors = True
                        End If
                        If m_Changes.ContainsKey("CountryOrState") Then
                            If String.IsNullOrEmpty(m_Changes("CountryOrState").ToString.Trim()) Then
                                m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "The Registered Country is required to identify the PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                                m_AnyErrors = True
                            End If
                        Else
                            m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "The Registered Country is missing from the RLE identification of PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                            m_AnyErrors = True
                        End If
                    End If
                    If m_Changes.ContainsKey("GovLaw") Then
                        If String.IsNullOrEmpty(m_Changes("GovLaw").ToString.Trim()) Then
                            m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Governing Law is missing for PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                            m_AnyErrors = True
                        End If
                    Else
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: Governing Law is missing for PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    End If
                    'Legal Form
                    If m_Changes.ContainsKey("LegalForm") Then
                        If String.IsNullOrEmpty(m_Changes("LegalForm").ToString.Trim()) Then
                            m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Legal Form is missing for PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                            m_AnyErrors = True
                        End If
                    Else
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: Legal Form is missing for PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    End If
                End If
                'Common
                'Notification date
                If Not m_Changes.ContainsKey("Notified") Then
                    m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: Date became a PSC is missing for PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                    m_AnyErrors = True
                ElseIf m_Changes("Notified").ToString = String.Empty OrElse m_Changes("Notified") = CDate(Nothing) Then
                    m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Date became a PSC is required for PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                    m_AnyErrors = True
                Else
                    If m_Changes("Notified") > Date.Today() Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Date became a PSC cannot be in the future for PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    End If
                    ' m_ReviewDate is parsed back to a date, so a PSC notified after the review
                    ' date fails even when that date is already past.
                    If m_Changes("Notified") > CDate(m_ReviewDate) Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Date became a PSC cannot be greater than the review date for PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    End If
                End If

                'Nature of control

                If Not m_Changes.ContainsKey("Condition1") AndAlso Not m_Changes.ContainsKey("Condition2") AndAlso _
                Not m_Changes.ContainsKey("Condition3") AndAlso Not m_Changes.ContainsKey("Condition4") Then
                    m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: Conditions on PSC " & m_Name & " are missing.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                    m_AnyErrors = True
                Else
                    ' All four condition values zero or empty is an error. Condition4 set together
                    ' with any of Condition1 to Condition3 is also an error: Condition1 and
                    ' Condition4 both non-zero fails, while Condition4 alone passes.
                    Dim m_ErrorList As Boolean
                    'Test for ALL conditions not set
                    m_ErrorList = (m_Changes("Condition1") = 0 OrElse String.IsNullOrEmpty(m_Changes("Condition1"))) AndAlso _
                    (m_Changes("Condition2") = 0 OrElse String.IsNullOrEmpty(m_Changes("Condition2"))) AndAlso _
                    (m_Changes("Condition3") = 0 OrElse String.IsNullOrEmpty(m_Changes("Condition3"))) AndAlso _
                    (m_Changes("Condition4") = 0 OrElse String.IsNullOrEmpty(m_Changes("Condition4")))
                    If m_ErrorList Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Conditions on PSC" & m_Name & " have not been set.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    ElseIf ((m_Changes("Condition1") <> 0 And Not String.IsNullOrEmpty(m_Changes("Condition1"))) OrElse _
                    (m_Changes("Condition2") <> 0 And Not String.IsNullOrEmpty(m_Changes("Condition2"))) OrElse _
                    (m_Changes("Condition3") <> 0 And Not String.IsNullOrEmpty(m_Changes("Condition3")))) AndAlso _
                    (m_Changes("Condition4") <> 0 And Not String.IsNullOrEmpty(m_Changes("Condition4"))) Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "The conditions on PSC" & m_Name & " are incorrect. " & vbCrLf & vbCrLf & "If you have significant infulence or control, you cannot have any other condition.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    End If
                End If

                'Address (res or Serv)
                m_HadErrors = m_AnyErrors
                ' ValidateAddress returns only its own result, so the earlier flag is saved and
                ' restored when the address is clean, which combines the two.
                m_AnyErrors = ValidateAddress(PSCAddressType.Residential, m_Changes, m_Name, m_IsHuman)
                If Not m_AnyErrors Then
                    m_AnyErrors = m_HadErrors
                End If

            Case PSCDataType.ChangeDetails
                ' And binds tighter than Or, so this reads as an individual with at most four
                ' entries, or a corporate with at most three, having no real change. An individual
                ' with five entries passes this check.
                If m_Changes.Count <= 4 AndAlso m_IsHuman <> False Or m_Changes.Count <= 3 AndAlso m_IsHuman = False Then
                    m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: Changes for PSC" & m_Name & " are missing.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                    m_AnyErrors = True
                End If

                If m_IsHuman Then
                    'Date Of Birth
                    If Not m_Changes.ContainsKey("ORGDateOfBirth") Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: Original date of birth for PSC" & m_Name & " is missing.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    ElseIf m_Changes("ORGDateOfBirth").ToString = String.Empty OrElse m_Changes("ORGDateOfBirth") = CDate(Nothing) Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Original date of birth for PSC" & m_Name & " is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    End If

                    If Not m_Changes.ContainsKey("ORGTitle") Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: Original title for PSC" & m_Name & " is missing.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    ElseIf String.IsNullOrEmpty(m_Changes("ORGTitle").ToString.Trim) Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Original title for PSC" & m_Name & " is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    End If

                    If Not m_Changes.ContainsKey("ORGForename") Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: Original forename for PSC" & m_Name & " is missing.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    ElseIf String.IsNullOrEmpty(m_Changes("ORGForename").ToString.Trim) Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Original forename for PSC" & m_Name & " is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    End If

                    If Not m_Changes.ContainsKey("ORGSurname") Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: Original surname for PSC" & m_Name & " is missing.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    ElseIf String.IsNullOrEmpty(m_Changes("ORGSurname").ToString.Trim) Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Original surname for PSC" & m_Name & " is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    End If

                    'Nationality
                    If m_Changes.ContainsKey("Nationality") Then ' not required other than if changed
                        If String.IsNullOrEmpty(m_Changes("Nationality").ToString.Trim) Then
                            m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Nationality for PSC" & m_Name & " is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                            m_AnyErrors = True
                        End If
                    End If

                    'Date Of Birth May nt be changed but the details need to be stated.
                    If m_Changes.ContainsKey("DateOfBirth") Then
                        If m_Changes("DateOfBirth").ToString = String.Empty OrElse m_Changes("DateOfBirth") = CDate(Nothing) Then
                            m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Date of birth for PSC" & m_Name & " is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                            m_AnyErrors = True
                        End If
                    End If

                    'Residence country
                    If m_Changes.ContainsKey("RCountry") Then '. Not required other than if changed
                        If String.IsNullOrEmpty(m_Changes("RCountry").ToString.Trim) Then
                            m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Country of residence for PSC" & m_Name & " is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                            m_AnyErrors = True
                        End If
                    End If
                Else
                    'Corporate

                    ' name: required

                    If Not m_Changes.ContainsKey("ORGName") Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: Original company name for PSC" & m_Name & " is missing.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    ElseIf String.IsNullOrEmpty(m_Changes("ORGName").ToString.Trim) Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Original company name for PSC" & m_Name & " is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    End If

                    'RLE identification
                    If m_Changes.ContainsKey("ORGPlaceOfReg") OrElse m_Changes.ContainsKey("ORGRegisteredNo") OrElse m_Changes.ContainsKey("ORGCountryOrState") Then
                        If m_Changes.ContainsKey("ORGPlaceOfReg") Then
                            If String.IsNullOrEmpty(m_Changes("ORGPlaceOfReg").ToString.Trim()) Then
                                m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "The Place Of Registration is required to identify the PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                                m_AnyErrors = True
                            End If
                        Else
                            m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "The Place Of Registration is missing from the RLE identification of PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                            m_AnyErrors = True
                        End If
                        If m_Changes.ContainsKey("ORGRegisteredNo") Then
                            If String.IsNullOrEmpty(m_Changes("ORGRegisteredNo").ToString.Trim()) Then
                                m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "The Registered Number is required to identify the PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                                m_AnyErrors = True
                            End If
                        Else
                            m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "The Registered Number is missing from the RLE identification of PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                            m_AnyErrors = True
                        End If
                        If m_Changes.ContainsKey("ORGCountryOrState") Then
                            If String.IsNullOrEmpty(m_Changes("ORGCountryOrState").ToString.Trim()) Then
                                m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "The Registered Country is required to identify the PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                                m_AnyErrors = True
                            End If
                        Else
                            m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "The Registered Country is missing from the RLE identification of PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                            m_AnyErrors = True
                        End If
                    End If
                    'Law, form, country
                    If m_Changes.ContainsKey("ORGGovLaw") Then
                        If String.IsNullOrEmpty(m_Changes("ORGGovLaw").ToString.Trim()) Then
                            m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Governing Law is missing for PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                            m_AnyErrors = True
                        End If
                    Else
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: Governing Law is missing for PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    End If
                    'Legal Form
                    If m_Changes.ContainsKey("ORGLegalForm") Then
                        If String.IsNullOrEmpty(m_Changes("ORGLegalForm").ToString.Trim()) Then
                            m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Legal Form is missing for PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                            m_AnyErrors = True
                        End If
                    Else
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: Legal Form is missing for PSC" & m_Name & ".", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    End If

                End If
                'Date changed
                If Not m_Changes.ContainsKey("DateChanged") Then
                    m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: Date PSC" & m_Name & " changed is missing.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                    m_AnyErrors = True
                ElseIf m_Changes("DateChanged").ToString = String.Empty OrElse m_Changes("DateChanged") = CDate(Nothing) Then
                    m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Date PSC" & m_Name & " changed is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                    m_AnyErrors = True
                Else
                    If m_Changes("DateChanged") > Date.Today() Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Date PSC" & m_Name & " changed cannot be in the future.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    End If
                    If m_Changes("DateChanged") > CDate(m_ReviewDate) Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Date PSC" & m_Name & " changed cannot be greater than the review date.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    End If
                End If

                'Nature of control
                If m_Changes.ContainsKey("Condition1") OrElse m_Changes.ContainsKey("Condition2") OrElse m_Changes.ContainsKey("Condition3") OrElse m_Changes.ContainsKey("Condition4") Then
                    If ((m_Changes("Condition1") <> 0 And Not String.IsNullOrEmpty(m_Changes("Condition1"))) OrElse _
                    (m_Changes("Condition2") <> 0 And Not String.IsNullOrEmpty(m_Changes("Condition2"))) OrElse _
                    (m_Changes("Condition3") <> 0 And Not String.IsNullOrEmpty(m_Changes("Condition3")))) AndAlso _
                    (m_Changes("Condition4") <> 0 And Not String.IsNullOrEmpty(m_Changes("Condition4"))) Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "The conditions on PSC" & m_Name & " are incorrect. " & vbCrLf & vbCrLf & "If you have significant infulence or control, you cannot have any other condition.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    End If
                End If

            Case PSCDataType.Cessation
                'Date Cessation date
                If Not m_Changes.ContainsKey("Ceased") Then
                    m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: Date PSC" & m_Name & " ceased being a PSC is missing.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                    m_AnyErrors = True
                ElseIf m_Changes("Ceased").ToString = String.Empty OrElse m_Changes("Ceased") = CDate(Nothing) Then
                    m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Date PSC" & m_Name & " ceased being a PSC is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                    m_AnyErrors = True
                Else
                    If m_Changes("Ceased") > Date.Today() Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Date PSC" & m_Name & " ceased being a PSC cannot be in the future.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    End If
                    If m_Changes("Ceased") > CDate(m_ReviewDate) Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Date PSC" & m_Name & " ceased being a PSC cannot be greater than the review date.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    End If
                End If
            Case PSCDataType.StatementNotification, PSCDataType.StatementWithdrawal
                'Statement type
                If Not m_Changes.ContainsKey("StatementType") Then
                    m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: Statement type is missing.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                    m_AnyErrors = True
                Else
                    ' The "Statement" type is shown as "PSC" in messages; other types use their
                    ' own text, as in "Company statement is required."
                    Dim m_StatementType = IIf(m_Changes("StatementType") = "Statement", "PSC", m_Changes("StatementType")).ToString
                    If Not m_Changes.ContainsKey("Statement") Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: " & m_StatementType & " statement is missing.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    ElseIf String.IsNullOrEmpty(m_Changes("Statement").ToString.Trim()) Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = m_StatementType & " statement is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    End If
                    'Date changed
                    If Not m_Changes.ContainsKey("DateChanged") Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: Date statement changed is missing.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    ElseIf m_Changes("DateChanged").ToString = String.Empty OrElse m_Changes("DateChanged") = CDate(Nothing) Then
                        m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Date statement changed is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                        m_AnyErrors = True
                    Else
                        If m_Changes("DateChanged") > Date.Today() Then
                            m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Date statement changed cannot be in the future.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                            m_AnyErrors = True
                        End If
                        If m_Changes("DateChanged") > CDate(m_ReviewDate) Then
                            m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Date statement changed cannot be greater than the review date.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                            m_AnyErrors = True
                        End If
                    End If
                    'Linked, if set
                    If m_Changes("StatementType") = "Linked" Then
                        If m_IsHuman Then
                            'Date Of Birth
                            If Not m_Changes.ContainsKey("LinkedDateOfBirth") Then
                                m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: Linked date of birth for PSC" & m_Name & " is missing.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                                m_AnyErrors = True
                            ElseIf m_Changes("LinkedDateOfBirth").ToString = String.Empty OrElse m_Changes("LinkedDateOfBirth") = CDate(Nothing) Then
                                m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Linked date of birth for PSC" & m_Name & " is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                                m_AnyErrors = True
                            End If
                            'Title
                            If Not m_Changes.ContainsKey("LinkedTitle") Then
                                m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: Linked title for PSC" & m_Name & " is missing.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                                m_AnyErrors = True
                            ElseIf String.IsNullOrEmpty(m_Changes("LinkedTitle").ToString.Trim) Then
                                m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Linked title for PSC" & m_Name & " is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                                m_AnyErrors = True
                            End If
                            'Forename
                            If Not m_Changes.ContainsKey("LinkedForename") Then
                                m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: Linked forename for PSC" & m_Name & " is missing.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                                m_AnyErrors = True
                            ElseIf String.IsNullOrEmpty(m_Changes("LinkedForename").ToString.Trim) Then
                                m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Linked forename for PSC" & m_Name & " is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                                m_AnyErrors = True
                            End If
                            'Surname
                            If Not m_Changes.ContainsKey("LinkedSurname") Then
                                m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: Linked surname for PSC" & m_Name & " is missing.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                                m_AnyErrors = True
                            ElseIf String.IsNullOrEmpty(m_Changes("LinkedSurname").ToString.Trim) Then
                                m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Linked surname for PSC" & m_Name & " is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                                m_AnyErrors = True
                            End If
                        Else
                            'Name i required
                            If Not m_Changes.ContainsKey("LinkedName") Then
                                m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "DATA ERROR: Linked company name for PSC" & m_Name & " is missing.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                                m_AnyErrors = True
                            ElseIf String.IsNullOrEmpty(m_Changes("LinkedName").ToString.Trim) Then
                                m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Linked company name for PSC" & m_Name & " is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
                                m_AnyErrors = True
                            End If
                        End If
                    End If
                End If
        End Select
        Return m_AnyErrors
    End Function
    ''' <summary>
    ''' CHHeldType "EH" writes ElectToHold and "EW" writes WithdrawElectionToHold, each with the
    ''' text of Restriction.[true]. RegisterType is always PSC, so any other value writes only
    ''' RegisterType.
    ''' </summary>
    Private Shared Sub WriteRegElectWithdraw(ByVal dic As Dictionary(Of String, Object))
        '
        ' Purpose   : To write the RegElectWithdraw XMLGateway request data
        '
        ' Changes  : 
        '
        ' =================================================================================================================
        Dim m_Restriction As Restriction = Restriction.[true]
        Dim m_RegisterType = RegisterTypeWithoutMembers.PSC
        If dic("CHHeldType") = "EH" Then
            m_XMLWriter.WriteElementString("ElectToHold", m_Restriction.ToString)
        End If
        If dic("CHHeldType") = "EW" Then
            m_XMLWriter.WriteElementString("WithdrawElectionToHold", m_Restriction.ToString)
        End If
        m_XMLWriter.WriteElementString("RegisterType", m_RegisterType.ToString)
    End Sub
    ''' <summary>
    ''' Saves one change-log row for a PSC after submission and returns its reference number. It
    ''' reads m_ReviewDate and m_FormIdentifier left by the last Create_XML run, and defaults the
    ''' review date to today when none was set.
    ''' </summary>
    Public Shared Function WriteChangeLog(ByRef PSC As PSCData, ByVal SubID As String, Optional ByVal m_Submitted As String = "") As Long
        If String.IsNullOrEmpty(m_ReviewDate) Then
            m_ReviewDate = Format(Date.Today, "yyyy-MM-dd")
        End If
        Dim cData As ClientManager_BLL.clsPSCChangeRow
        Dim m_Changes As Dictionary(Of String, Object)
        'Create and decorate the log object of the correct ClientManager_BLL object type
        If NzBoolean(PSC.PSCRow("IsLogRow"), False) Then
            '_____________________________ Notification Log
            cData = New ClientManager_BLL.clsPSCChangeRow(PSC.PSCRow)
        Else
            '_____________________________ Change Log
            Dim m_LastRow As DataRow = ClientManager_BLL.clsPSCChangeManager.GetLASTEntryForPSC(PSC.OfficerKey, PSC.PSCRow("PSCRowType"), True)
            ' For a PSC that is not already a log row, the last entry of the same row type is
            ' fetched. If Data holds no changes, ChangesDictionary compares that entry with the
            ' current row. With no differences the last entry is reused; otherwise the current row
            ' is logged with DateChanged from Data, falling back to the review date.
            If Not m_LastRow Is Nothing Then
                If PSC.Data IsNot Nothing AndAlso PSC.Data.Count > 0 Then
                    m_Changes = PSC.Data
                Else
                    m_Changes = clsPSCChangeManager.ChangesDictionary(m_LastRow, PSC.PSCRow)
                End If
                If m_Changes.Count = 0 Then
                    cData = New ClientManager_BLL.clsPSCChangeRow(m_LastRow)
                Else
                    cData = New ClientManager_BLL.clsPSCChangeRow(PSC.PSCRow)
                    If PSC.Data IsNot Nothing AndAlso PSC.Data.ContainsKey("DateChanged") Then
                        cData.DateChanged = NzDate(PSC.Data("DateChanged"), CDate(m_ReviewDate))
                    End If
                End If
            Else 'no active record created yet
                ' Without an earlier entry, the current row is logged with DateChanged taken from
                ' Data, else from the row, else the review date.
                cData = New ClientManager_BLL.clsPSCChangeRow(PSC.PSCRow)
                If Not PSC.Data Is Nothing AndAlso PSC.Data.Count > 0 AndAlso PSC.Data.ContainsKey("DateChanged") Then
                    cData.DateChanged = NzDate(PSC.Data("DateChanged"), CDate(m_ReviewDate))
                Else
                    cData.DateChanged = NzDate(PSC.PSCRow("DateChanged"), CDate(m_ReviewDate))
                End If

            End If
        End If
        If Not cData Is Nothing Then
            ' Changes, cessations and notifications all use the Change row type, and notifications
            ' are also flagged with NotificationRow. A "company" statement type (any case) uses
            ' the company variants and copies DateChanged into DateNotified or DateCeased.
            Select Case PSC.DataType
                Case PSCDataType.ChangeDetails, PSCDataType.Cessation
                    cData.PSCRowType = ClientManager_BLL.PSCChangeRowType.Change
                Case PSCDataType.Notification
                    cData.PSCRowType = ClientManager_BLL.PSCChangeRowType.Change
                    cData.NotificationRow = True
                Case PSCDataType.StatementNotification
                    m_Changes = PSC.Data
                    If m_Changes("StatementType").ToString.ToLower <> "company" Then
                        cData.PSCRowType = ClientManager_BLL.PSCChangeRowType.StatementNotification
                    Else
                        cData.PSCRowType = ClientManager_BLL.PSCChangeRowType.CompanyStatementNotification
                        cData.DateNotified = cData.DateChanged
                    End If
                Case PSCDataType.StatementWithdrawal
                    m_Changes = PSC.Data
                    If m_Changes("StatementType").ToString.ToLower <> "company" Then
                        cData.PSCRowType = ClientManager_BLL.PSCChangeRowType.StatementWithdrawal
                    Else
                        cData.PSCRowType = ClientManager_BLL.PSCChangeRowType.CompanyStatementWithdrawal
                        cData.DateCeased = cData.DateChanged
                    End If
            End Select


            ' For a cessation, when the register is held at Companies House or the form is a
            ' confirmation statement, and the row has a Ceased date, the log records the review
            ' date as the filing date and copies the cessation date.
            If General_SelectedClient.PSCRegisterAtCH OrElse m_FormIdentifier = ConfirmationStatement Then
                If PSC.DataType = PSCDataType.Cessation Then
                    If NzDate(PSC.PSCRow("Ceased"), CDate(Nothing)) <> CDate(Nothing) Then
                        cData.DateResignedFiled = m_ReviewDate
                        cData.DateCeased = NzDate(PSC.PSCRow("Ceased"), CDate(Nothing))
                    End If
                End If
            End If
            cData.SubmissionID = SubID
            If m_Submitted <> "" Then
                ' m_Submitted must be text that CDate can parse; an empty value leaves Submitted
                ' unset.
                cData.Submitted = CDate(m_Submitted)
            End If
            cData.Save()
            ' The reference is stored so that PSCRestrictionsNoticeFiled_UpdatePSCs can link the
            ' officer to it. Dictionary.Add throws if ChangeLogRefNo is already present, so each
            ' statement PSCData is logged once.
            If Not m_Changes Is Nothing AndAlso m_Changes.ContainsKey("Statement") AndAlso PSC.DataType = PSCDataType.StatementNotification Then
                PSC.Data.Add("ChangeLogRefNo", cData.RefNo)
            End If
            Return cData.RefNo
        End If
    End Function
    Private Shared Function GBRDefault(ByVal CountryString As String) As String
        ' "undef" in any case, or an empty string, becomes "GBR"; other text is returned
        ' unchanged.
        If CountryString.ToLower = "undef" OrElse String.IsNullOrEmpty(CountryString) Then
            CountryString = "GBR"
        End If
        Return CountryString
    End Function
    ''' <summary>
    ''' Checks CompanyName, CompanyType, CompanyCAC and CompanyRegisteredNo for presence and
    ''' non-blank text, reporting each one that is missing. True means at least one error was found.
    ''' </summary>
    Private Shared Function PSCValidateCompanyHeader(ByVal CompanyData As Dictionary(Of String, Object)) As Boolean
        '
        ' Purpose   : To validate PSC data in pChanges
        '
        ' Changes  : 
        '
        ' =================================================================================================================
        Dim m_AnyErrors As Boolean = False  'Flags existing errors or not from calling function
        If Not CompanyData.ContainsKey("CompanyName") OrElse _
        String.IsNullOrEmpty(CompanyData("CompanyName").ToString.Trim) Then
            ' A bad data
            m_AnyErrors = True
            Call m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "The company name is missing.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
        End If
        If Not CompanyData.ContainsKey("CompanyType") OrElse _
        String.IsNullOrEmpty(CompanyData("CompanyType").ToString.Trim) Then
            ' A bad data
            m_AnyErrors = True
            Call m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "Unable to determine the type of company.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
        End If
        If Not CompanyData.ContainsKey("CompanyCAC") OrElse _
        String.IsNullOrEmpty(CompanyData("CompanyCAC").ToString.Trim) Then
            ' A bad data
            m_AnyErrors = True
            Call m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "The Companies House Authorisation Code(e-filing Code) is missing.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
        End If
        If Not CompanyData.ContainsKey("CompanyRegisteredNo") OrElse _
        String.IsNullOrEmpty(CompanyData("CompanyRegisteredNo").ToString.Trim) Then
            ' A bad data
            m_AnyErrors = True
            Call m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = "The company registration number is missing.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
        End If
        Return m_AnyErrors
    End Function
    ''' <summary>
    ''' Chooses the R or S key prefix and the message wording, then reports Address1, Address3 or
    ''' Country only when the key exists but is blank; missing keys pass. It reads the shared
    ''' m_Changes, and PSCValidateData passes that same dictionary as Changes.
    ''' </summary>
    Private Shared Function ValidateAddress(ByVal TypeOfAddress As PSCAddressType, ByRef Changes As Dictionary(Of String, Object),
                                            ByVal Name As String, ByVal IsHuman As Boolean) As Boolean
        Dim m_AnyErrors As Boolean = False    ' Gets errors flag
        Dim m_prefix As String
        Dim m_typeString As String
        Dim m_ctryPrefix As String
        If TypeOfAddress = PSCAddressType.Residential Then
            m_prefix = "R"
            If IsHuman Then
                m_typeString = "Residential"
                m_ctryPrefix = "Country of residence for PSC "
            Else
                m_typeString = "Registered Office"
                m_ctryPrefix = "Registered Office Country for PSC "
            End If
        Else
            m_prefix = "S"
            m_typeString = "Service"
            m_ctryPrefix = "Country for service on PSC "
        End If

        If m_Changes.ContainsKey(m_prefix & "Address1") AndAlso String.IsNullOrEmpty(m_Changes(m_prefix & "Address1").ToString.Trim) Then
            Call m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = m_typeString & " Address line 1 for PSC " & Name & " is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
            m_AnyErrors = True
        End If
        If m_Changes.ContainsKey(m_prefix & "Address3") AndAlso String.IsNullOrEmpty(m_Changes(m_prefix & "Address3").ToString.Trim) Then
            Call m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = m_typeString & " Address line 3 for PSC " & Name & " is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
            m_AnyErrors = True
        End If
        If m_Changes.ContainsKey(m_prefix & "Country") AndAlso String.IsNullOrEmpty(m_Changes(m_prefix & "Country").ToString.Trim) Then
            Call m_EIO.Add(New CompanySecretary_APP.General.CompSec_Errors With {.ErrMessage = m_ctryPrefix & Name & " is required.", .ErrNo = "is required", .ErrSource = "CHFiler_PSC.Create_XML"})
            m_AnyErrors = True
        End If
        Return m_AnyErrors
    End Function

End Class
End Namespace
