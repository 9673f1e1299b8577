' Records Companies House electronic filing activity in a logging store through the
' ClientManager_BLL objects. LogNewFormSubmission reads a submitted form and the gateway's reply
' from disk. It writes a log-history row, a header row and two detail rows, then any inconsistency
' errors. LogGetStatusSubmission handles a status poll and branches into rejection logging, error
' logging or follow-up calls on the submission. The private and protected helpers build readable
' log text, insert child rows keyed by a details id, and set the header's status and polling flag.
' A True return from these methods means something failed, and failure details are added to the
' caller's CompSec_Errors list.
Imports CompanySecretary_APP.CHGovClasses
Imports CompanySecretary_APP.CHFilerClasses
Imports CompanySecretary_APP.CHFormClasses
Imports CompanySecretary_APP.General
Imports ClientManager_BLL
Public Class General_Submissions

    Dim SwitchPollingOffDate As Date = Nothing
    ''' <summary>
    ''' Fixed when the instance is constructed and reused as the "created" time by every method, so
    ''' all rows written by one instance carry the same timestamp, whenever each method actually
    ''' runs.
    ''' </summary>
    Dim CreationTimestamp As Date = Now

    ''' <summary>
    ''' Returns True when a read, an insert or a Companies House error was found, and False for a
    ''' clean submission and reply. Steps run in a fixed order: log history, then header, then two
    ''' detail rows that reference LogHeaderGuid. A thrown exception in either of the first two
    ''' inserts ends the method early, so detail rows are never written without a header.
    ''' </summary>
    Public Function LogNewFormSubmission(ByRef ErrList_InOut As List(Of CompSec_Errors), ByVal PathIn As String, ByVal ClassNameIn As String, ByVal ClientId_In As Integer) As Boolean

        Dim UnhandledErrors As Boolean = False
        Dim IsPollingOn As Boolean = False
        ' Stays Nothing unless the reply shows errors; passed to the header insert together with
        ' the polling flag.
        Dim ResetTS As Nullable(Of Date)
        Dim Status As String = ""
        Dim GtMessageSubmitted As New CHGovClasses.GovTalkMessage
        Dim GtMessage_TypeSubmitted As Type = GetType(CHGovClasses.GovTalkMessage)

        ' The same file is read twice, once as the GovTalk envelope and once as the form body. A
        ' failed read sets the flag, and processing carries on unless the form header is missing.
        If Helpers.ReadIn_XmlFile(ErrList_InOut, PathIn, GtMessage_TypeSubmitted, GtMessageSubmitted) = True Then UnhandledErrors = True
        Dim FrmMessage As New CHFormClasses.FormSubmission
        Dim FormType As Type = GetType(CHFormClasses.FormSubmission)
        If Helpers.ReadIn_XmlFile(ErrList_InOut, PathIn, FormType, FrmMessage) = True Then UnhandledErrors = True
        ' Without a form header there is no company or submission number to key the log on, so the
        ' method returns True with no rows written; the reads above may already have added entries
        ' to the error list.
        If FrmMessage Is Nothing OrElse FrmMessage.FormHeader Is Nothing Then Return True

        ' The reply file path is built from the submission path and the configured Companies House
        ' postfix.
        Dim PathResponse As String = Helpers.BuildResponseFile(PathIn, CustomerGlobal.CH_Postfix)
        Dim ResponseMessage As New CHGovClasses.GovTalkMessage
        ' The pre-parse check looks for an error structure in the reply file; when it finds one,
        ' the typed read of the reply below is skipped.
        Dim ErrStructureFound As Boolean = Helpers.CH_Pre_ParseErrorCheck(ErrList_InOut, PathResponse, ResponseMessage)
        If ErrStructureFound = False Then
            ' Only a reply without an error structure is read as a typed GovTalk message; its
            ' header supplies the gateway timestamp and transaction id used further down.
            If Helpers.ReadIn_XmlFile(ErrList_InOut, PathResponse, GtMessage_TypeSubmitted, ResponseMessage) = True Then UnhandledErrors = True
        End If

        Dim IsInconsistencies As Boolean = False
        Dim Incon_Errors As New List(Of CHGovClasses.GovTalkMessageGovTalkDetailsError)
        ' Fills Incon_Errors from the reply and returns True when it found any.
        IsInconsistencies = Helpers.Get_CH_Inconsistencies_ErrorList(Incon_Errors, ResponseMessage)

        ' Structural errors take precedence: with both an error structure and inconsistencies the
        ' final status is CH_XML_ERROR, because the override below runs after this choice.
        If IsInconsistencies Then
            Status = "CH_DATA_ERROR"
        Else
            Status = "RECEIVED_AT_CH"
        End If
        If ErrStructureFound Then Status = "CH_XML_ERROR"

        ' Any Companies House error stamps the reset time with now and sets the polling flag on
        ' the header; a clean reply leaves the timestamp empty and the flag off.
        If IsInconsistencies = True Or ErrStructureFound = True Then
            ResetTS = Now
            IsPollingOn = True
        Else
            ResetTS = Nothing
            IsPollingOn = False
        End If

        ' The header object performs both the log-history insert and the header insert; the
        ' details object writes both detail rows.
        Dim oHeader As New ClientManager_BLL.elog_HeaderBLL
        Dim oDetails As New ClientManager_BLL.elog_DetailsBLL

        ' Generated here and reused as the parent key for both detail rows written further down.
        Dim LogHeaderGuid As Guid = Guid.NewGuid
        Dim LogDetailsGuid_Created As Guid = Guid.NewGuid

        Dim OtherDetailsString As String = ""

        Dim PollingWindowSeconds As Integer = 15
        ' Date only, unlike CreationTimestamp, which keeps the time of day.
        Dim SubmissionDate As Date = Today
        Dim FormName As String = Helpers.GetFormNameFromPath(PathIn)
        Dim PresenterIDstring As String = CustomerGlobal.SenderID_GeneralFiles
        Dim PresenterPasswordstring As String = CustomerGlobal.Password_GeneralFiles
        Dim UserID As String = "Test UserId"
        ' Example: form name Form1, class name Submit and company Example Ltd give "Form1 Submit
        ' for Example Ltd".
        Dim EventNameString As String = FormName & " " & ClassNameIn & " for " & FrmMessage.FormHeader.CompanyName.ToString()
        Dim ClientId As Integer = 0
        If Not String.IsNullOrEmpty(ClientId_In) Then
            ClientId = ClientId_In
        End If
        Dim LogHistory_BOOL As New ClientManager_BLL.LogHistory_BO
        ' Any exception inside this block, including a failed number conversion or a reply without
        ' a header, adds error 3001 and ends the method before the header row is written.
        Try
            With LogHistory_BOOL
                .AMENDED = False
                .Authorisation = FrmMessage.FormHeader.CompanyAuthenticationCode.ToString
                .CosEc = True
                .CoSecSubNo = FrmMessage.FormHeader.SubmissionNumber.ToString
                .FilePath = PathIn
                .FORM_NAME = EventNameString
                .IF_AMEND_NO = 0
                .IRMARK = ""
                .LATESTCOMMENT = ""
                .LOADED = False
                ' The gateway timestamp passes through its string form into a DateTime. When that
                ' local time falls inside daylight saving time, one hour is taken off, so a summer
                ' reply at 14:30:00 is logged as 13:30:00.
                Dim ResTS As DateTime = ResponseMessage.Header.MessageDetails.GatewayTimestamp.ToString
                'Correct Last parameter 
                If ResTS.IsDaylightSavingTime = True Then
                    ResTS = ResTS.AddHours(-1)
                End If
                ' Both times use day/month/two-digit-year and a 24-hour clock with no leading zero
                ' on the hour, so 9:05:07 in the morning shows as 9:05:07 and not 09:05:07.
                .LOG = "Created:" & CreationTimestamp.ToString & _
              "  - Companies House Response:" & String.Format("{0:dd/MM/yy H:mm:ss}", ResTS)

                ' LogDate is the current time wrapped in # characters, in the same dd/MM/yy
                ' H:mm:ss pattern.
                .LogDate = String.Format("#{0:dd/MM/yy H:mm:ss}#", Now)
                .PASSWORD = PresenterPasswordstring
                .PERIOD = ""
                .PeriodEnd = Now.ToShortDateString
                .PERSONNO = 0
                'TopicNumber AFR Change To reflect COMPANY number
                Dim PossibleTypeSlashNumber As String = ""
                ' The company type, when present, decides the shape of the registration number
                ' below.
                If Not String.IsNullOrEmpty(FrmMessage.FormHeader.CompanyType.ToString()) Then
                    PossibleTypeSlashNumber = FrmMessage.FormHeader.CompanyType.ToString()
                End If

                ' With type EW or no type, the company number is converted to an integer and
                ' padded to eight digits, so 12345 becomes 00012345; a non-numeric number throws
                ' here and is caught below as error 3001. Any other type is joined directly in
                ' front, so type XY and number 123456 give XY123456.
                If PossibleTypeSlashNumber = "EW" Or String.IsNullOrEmpty(PossibleTypeSlashNumber) Then
                    .RegistrationNo = FrmMessage.FormHeader.CompanyNumber
                    Dim tmpIntCompNo As Integer = FrmMessage.FormHeader.CompanyNumber

                    .RegistrationNo = (tmpIntCompNo).ToString("00000000")
                Else
                    .RegistrationNo = PossibleTypeSlashNumber & FrmMessage.FormHeader.CompanyNumber

                End If

                ' A new log-history row starts with status False and subtype PENDING; later
                ' appends for this submission pass their own subtype.
                .STATUS = False
                .SubmissionNO = 0
                .SubType = "PENDING"
                .TransactionID = CInt(GtMessageSubmitted.Header.MessageDetails.TransactionID = 0)
                .USERID = CustomerGlobal.ClearSenderID_GeneralFiles
            End With
            If (oHeader.bo_InstertLogHistory(LogHistory_BOOL) <> 0) Then
            End If
        Catch ex As Exception
            UnhandledErrors = True
            ErrList_InOut.Add(New CompSec_Errors With {.FriendlyErrMessage = "Log History Insert ", _
                                                       .ErrMessage = ex.Message, _
                                                       .ErrFurtherDetails = ex.ToString, _
                                                       .ErrSpare1 = ex.StackTrace.ToString, _
                                                       .ErrNo = "3001", _
                                                       .ErrSource = "Log History Insert", _
                                                       .ErrType = 2})
            LogNewFormSubmission = UnhandledErrors
            Exit Function
        End Try

        ' The header insert reports failure by returning True, which only sets the flag. An
        ' exception instead adds error 3001 and ends the method, so no detail rows are written
        ' without a header.
        Try
            If oHeader.Insert(LogHeaderGuid.ToString, ClientId, _
                                   FrmMessage.FormHeader.SubmissionNumber.ToString, _
                                   FrmMessage.FormHeader.CompanyNumber, _
                                   CreationTimestamp, _
                                   ResponseMessage.Header.MessageDetails.GatewayTimestamp, _
                                   ResetTS, _
                                   EventNameString, _
                                   FormName, _
                                   "FormSubmission", _
                                   GtMessageSubmitted.Header.MessageDetails.Class, _
                                   PathIn, _
                                   GtMessageSubmitted.Header.MessageDetails.TransactionID, _
                                   Status, _
                                   PresenterIDstring, _
                                   PresenterPasswordstring, _
                                   FrmMessage.FormHeader.CompanyAuthenticationCode.ToString, _
                                   UserID, _
                                   GtMessageSubmitted.Header.SenderDetails.EmailAddress, _
                                   FrmMessage.FormHeader.CompanyType.ToString(), _
                                   FrmMessage.FormHeader.CompanyName.ToString(), _
                                   SubmissionDate, _
                                   OtherDetailsString, _
                                   PollingWindowSeconds, _
                                   IsPollingOn) = True Then UnhandledErrors = True
        Catch ex As Exception
            UnhandledErrors = True
            ErrList_InOut.Add(New CompSec_Errors With {.FriendlyErrMessage = FormName & " Can't Create Log Header Record", _
                                                       .ErrMessage = ex.Message, _
                                                       .ErrFurtherDetails = ex.ToString, _
                                                       .ErrSpare1 = ex.StackTrace.ToString, _
                                                       .ErrNo = "3001", _
                                                       .ErrSource = "LogNewFormSubmission.Insert_SubmissionStatus_Header", _
                                                       .ErrType = 2})
            LogNewFormSubmission = UnhandledErrors
            Exit Function
        End Try

        'Create Details record for created, and CH Acknowledgement
        Dim ConsistencyStr As String = "N/A"
        Dim RejectionStr As String = "N/A"
        Dim Examiner As String = "N/A"

        'Our original submission. TOTALLY mirrors the header so we dont second guess the form
        Dim Status_Created As String = "CREATED"
        ' The first detail row records the CREATED state with the submitted file path and the
        ' instance's creation time.
        Dim FilePath_Created As String = PathIn
        Dim OtherDetails As String = "Initial Form Submission"
        ' Unlike the header insert, a failure here is recorded as error 3002 and the method
        ' carries on to the acknowledgement row.
        Try
            If oDetails.Insert(LogDetailsGuid_Created.ToString, LogHeaderGuid.ToString, _
                                        GtMessageSubmitted.Header.MessageDetails.TransactionID, _
                                        Status_Created, _
                                        GetStatusDetails(Status_Created), _
                                        OtherDetails, _
                                        CreationTimestamp, _
                                        ConsistencyStr, _
                                        Examiner, _
                                        RejectionStr, _
                                        FilePath_Created, _
                                        FrmMessage.FormHeader.SubmissionNumber.ToString) = True Then UnhandledErrors = True
        Catch ex As Exception
            UnhandledErrors = True
            ErrList_InOut.Add(New CompSec_Errors With {.FriendlyErrMessage = FormName & " Can't Create Log Detail Record", _
                                                       .ErrMessage = ex.Message, _
                                                       .ErrFurtherDetails = ex.ToString, _
                                                       .ErrSpare1 = ex.StackTrace.ToString, _
                                                       .ErrNo = "3002", _
                                                       .ErrSource = "LogNewFormSubmission.Insert_SubmissionStatus_Detail(1. Creation)", _
                                                       .ErrType = 2})
        End Try

        Dim FilePath_ChAcknowledgement As String = PathResponse
        ' A fresh id for the acknowledgement row. The variable is reused, so from here on it names
        ' the acknowledgement row, which is the parent the inconsistency errors are attached to
        ' below.
        LogDetailsGuid_Created = Guid.NewGuid
        Try
            ' Second detail row: the status chosen above, the gateway timestamp and the reply file
            ' path.
            If oDetails.Insert(LogDetailsGuid_Created.ToString, LogHeaderGuid.ToString, _
                    ResponseMessage.Header.MessageDetails.TransactionID, _
                    Status, _
                    GetStatusDetails(Status), _
                    OtherDetails, _
                    ResponseMessage.Header.MessageDetails.GatewayTimestamp, _
                    ConsistencyStr, _
                    Examiner, _
                    RejectionStr, _
                    FilePath_ChAcknowledgement, _
                    FrmMessage.FormHeader.SubmissionNumber.ToString) = True Then UnhandledErrors = True
        Catch ex As Exception
            UnhandledErrors = True
            ErrList_InOut.Add(New CompSec_Errors With {.FriendlyErrMessage = FormName & " Can't Create Log Detail Record", _
                                                       .ErrMessage = ex.Message, _
                                                       .ErrFurtherDetails = ex.ToString, _
                                                       .ErrSpare1 = ex.StackTrace.ToString, _
                                                       .ErrNo = "3002", _
                                                       .ErrSource = "LogNewFormSubmission.Insert_SubmissionStatus_Detail(2. CH Ackno)", _
                                                       .ErrType = 2})
        End Try
        ' Per-error rows and the ERROR log text are written only when Companies House reported
        ' problems. The result is then forced to True, whatever this call or the earlier steps
        ' returned.
        If ErrStructureFound Or IsInconsistencies Then
            LogAnyCH_Inconsistency_Errors(ErrList_InOut, Incon_Errors, LogDetailsGuid_Created.ToString, _
                                               ClassNameIn, FrmMessage.FormHeader.SubmissionNumber.ToString, _
                                               OtherDetails, GetStatusDetails(Status), _
                                               ResponseMessage.Header.MessageDetails.GatewayTimestamp, _
                                               ConsistencyStr, Examiner, _
                                               RejectionStr, _
                                               FilePath_ChAcknowledgement)

            ' The errors built from the response are added to the caller's list, after entries
            ' added earlier in this call, including insert failures.
            ErrList_InOut.AddRange(Helpers.BuildErrorList(ResponseMessage))

            UnhandledErrors = True
        End If
        LogNewFormSubmission = UnhandledErrors
    End Function

    ''' <summary>
    ''' Handles one status poll: PathIn is the poll file, and the reply file beside it holds the
    ''' Companies House answer. Errors already in ErrList_InOut on entry divert to Company Secretary
    ''' error logging instead of parsing. The method ends by updating the header status and polling
    ''' flag, except on the early returns and when the log append in the zero-code branch throws.
    ''' </summary>
    Public Function LogGetStatusSubmission(ByRef ErrList_InOut As List(Of CompSec_Errors), ByVal PathIn As String, ByVal ClassNameIn As String, ByVal SubmissionNo_In As String) As Boolean
        Dim UnhandledErrors As Boolean = False
        Dim PathResponse As String = Helpers.BuildResponseFile(PathIn, CustomerGlobal.CH_Postfix)
        Dim Status As String = ""
        Dim GtMessageSubmitted As New CHGovClasses.GovTalkMessage
        Dim ResponseMessage As New CHGovClasses.GovTalkMessage
        Dim GtMessageResponse_Type As Type = GetType(CHGovClasses.GovTalkMessage)
        Dim GetStatus_Type As Type = GetType(GetSubmissionStatus)
        Dim StatusType As Type = GetType(SubmissionStatus)

        Dim StatusFromCH As New CHFilerClasses.SubmissionStatus
        Dim GetStatusSubmission As New CHFilerClasses.GetSubmissionStatus
        Dim RefNumberStr As New ClientManager_BLL.elog_HeaderBLL
        ' The value returned for the submission number is used as the log header id by every
        ' insert and update below.
        Dim ClientId As String = RefNumberStr.Get_LogHeaderId(SubmissionNo_In)
        ' The poll file path doubles as the "other details" text for the detail row and for the
        ' CS_ERROR path.
        Dim OtherDetailsStr As String = PathIn
        Dim FormName As String = Helpers.GetFormNameFromPath(PathIn)
        Dim PollMethodStr As String = "By Presenter Id And Submission Number"

        ' Errors on entry with no submission number return False at once and write nothing, since
        ' no header can be looked up. With a submission number, the errors are stored under a
        ' CS_ERROR detail row, the header is set to CS_ERROR, and the method returns without
        ' reading any file.
        If ErrList_InOut.Count > 0 And String.IsNullOrEmpty(SubmissionNo_In) Then
            Return UnhandledErrors
        ElseIf ErrList_InOut.Count > 0 Then
            UnhandledErrors = LogCompanySecretary_Errors(ErrList_InOut, ClientId, _
                                                         OtherDetailsStr, _
                                                         FormName, _
                                                         SubmissionNo_In)
            Status = "CS_ERROR"
            If UpdateHeaderStatusAndPolling(ErrList_InOut, Status, ClientId.ToString, FormName) = True Then UnhandledErrors = True
            Return UnhandledErrors
        End If

        ' GtMessageSubmitted receives the Companies House reply here, not the original submission.
        ' An error structure sets CH_XML_ERROR and skips the typed read.
        Dim ErrStructureFound As Boolean = Helpers.CH_Pre_ParseErrorCheck(ErrList_InOut, PathResponse, GtMessageSubmitted)
        If ErrStructureFound = False Then
            If Helpers.ReadIn_XmlFile(ErrList_InOut, PathResponse, GtMessageResponse_Type, GtMessageSubmitted) = True Then
                UnhandledErrors = True
            End If
        Else
            Status = "CH_XML_ERROR"
        End If
        'Get Detail from the Response File
        If Helpers.ReadIn_XmlFile(ErrList_InOut, PathIn, GetStatus_Type, GetStatusSubmission) = True Then UnhandledErrors = True

        'Get header info from the incoming response file
        'Necessary for Ack and Status checking
        Dim GtMessageFromCH As New CHGovClasses.GovTalkMessage
        ' The poll file is read again as a GovTalk envelope so its transaction id can go on the
        ' detail row.
        If Helpers.ReadIn_XmlFile(ErrList_InOut, PathIn, GtMessageResponse_Type, GtMessageFromCH) = True Then UnhandledErrors = True

        Dim ConsistencyErrDetailsFound As Boolean = False

        Dim Incon_Errors As New List(Of CHGovClasses.GovTalkMessageGovTalkDetailsError)
        ConsistencyErrDetailsFound = Helpers.Get_CH_Inconsistencies_ErrorList(Incon_Errors, GtMessageSubmitted)
        ' Inconsistencies set CH_DATA_ERROR only when no structural error was found, so
        ' CH_XML_ERROR wins when both occur.
        If ConsistencyErrDetailsFound = True AndAlso ErrStructureFound = False Then
            Status = "CH_DATA_ERROR"
        End If

        'Get Status from top XML file incoming
        'We want to process the details from this not from a stuck on out of date response file blob
        If ConsistencyErrDetailsFound = False And ErrStructureFound = False Then
            ' The status body is read only from a clean reply. On the error paths StatusFromCH
            ' stays unread, and the same condition guards each Status(0) access below.
            If Helpers.ReadIn_XmlFile(ErrList_InOut, PathResponse, StatusType, StatusFromCH) = True Then UnhandledErrors = True
        End If
        Dim oDetails As New ClientManager_BLL.elog_DetailsBLL
        ' Parent key for the reject and inconsistency rows written for this poll.
        Dim StatusDetailsId As Guid = Guid.NewGuid

        'Lets Poll for Status and deal with any rejects
        Dim RejectionStr As String = "N/A"
        Dim CommentsStr As String = "N/A"
        Dim ExTelStr As String = "N/A"

        ' Becomes True only on the clean path, when the first status has no readable reject
        ' reference and its code is the enumeration's zero value.
        Dim DeleteTheSubmission As Boolean = False
        If ErrStructureFound = False And ConsistencyErrDetailsFound = False Then

            ' Reading RejectReference throws when the first status carries no Rejections. The
            ' catch then uses the status code as the reference and picks the branch below by
            ' whether that code is zero.
            Try
                RejectionStr = StatusFromCH.Status(0).Rejections.RejectReference
            Catch ex As Exception
                RejectionStr = StatusFromCH.Status(0).StatusCode
                If StatusFromCH.Status(0).StatusCode = 0 Then
                    DeleteTheSubmission = True
                Else
                    DeleteTheSubmission = False
                End If
            End Try

            ' Examiner comment and telephone come from the first status only; on the error paths
            ' they stay N/A.
            CommentsStr = StatusFromCH.Status(0).Examiner.Comment
            ExTelStr = StatusFromCH.Status(0).Examiner.Telephone

        End If
        If ErrStructureFound = False And ConsistencyErrDetailsFound = False Then
            ' The enumeration name of the first status code, for example REJECT, becomes the
            ' status text that GetStatusDetails and UpdateHeaderStatusAndPolling compare against.
            Status = StatusFromCH.Status(0).StatusCode.ToString
        End If
        Dim TransactId As String = GtMessageFromCH.Header.MessageDetails.TransactionID

        ' Zero-code branch: appends a status block with the examiner details to the log history,
        ' then calls MakeSubmittedAccepted for the submission with today's date. A failed append
        ' adds error 3001 and returns before the detail row and header update.
        If DeleteTheSubmission = True Then
            Dim LogA As New ClientManager_BLL.elog_HeaderBLL

            Dim Recorder As New ClientManager_BLL.LogHistory_BO
            'Update the log string
            Dim StringBuilding As New Text.StringBuilder
            StringBuilding.Append(vbCrLf)
            ' Uses the instance's creation time, not the gateway time of the reply.
            StringBuilding.Append(Status & ": " & CreationTimestamp.ToString)
            StringBuilding.Append(vbCrLf)
            StringBuilding.Append(GetStatusDetails(Status))
            StringBuilding.Append(vbCrLf)
            StringBuilding.Append("Examiner Telephone: " & ExTelStr)
            StringBuilding.Append(vbCrLf)
            StringBuilding.Append("Examiner Comments:" & CommentsStr)
            StringBuilding.Append(vbCrLf)
            StringBuilding.Append(vbCrLf)


            ' The append is keyed by submission number, and its subtype is the status text from
            ' above.
            Recorder.LOG = StringBuilding.ToString()
            Recorder.SubType = Status
            Recorder.CoSecSubNo = SubmissionNo_In
            Try
                LogA.bo_UpdateAppendLog(Recorder)
            Catch ex As Exception
                UnhandledErrors = True
                ErrList_InOut.Add(New CompSec_Errors With {.FriendlyErrMessage = "Log History Update/Append ",
                                                           .ErrMessage = ex.Message,
                                                           .ErrFurtherDetails = ex.ToString,
                                                           .ErrSpare1 = ex.StackTrace.ToString,
                                                           .ErrNo = "3001",
                                                           .ErrSource = "Log History Update/Append",
                                                           .ErrType = 2})
                LogGetStatusSubmission = UnhandledErrors
                Exit Function
            End Try
            ClientManager_BLL.clsPSCChangeManager.MakeSubmittedAccepted(SubmissionNo_In, Date.Today)
        End If

        Try
            ' One detail row records the poll in either branch, with the fixed poll-method text
            ' and the poll file path as the last text value.
            If oDetails.Insert(StatusDetailsId.ToString, ClientId.ToString, _
                       TransactId, _
                       Status, _
                       GetStatusDetails(Status), _
                       PollMethodStr, _
                       CreationTimestamp, _
                       RejectionStr, _
                       ExTelStr, _
                       CommentsStr, _
                       OtherDetailsStr, _
                       SubmissionNo_In) = True Then
                UnhandledErrors = True
            End If
        Catch ex As Exception
            UnhandledErrors = True
            ErrList_InOut.Add(New CompSec_Errors With {.FriendlyErrMessage = FormName & " Can't Create Log Detail Record", _
                                                       .ErrMessage = ex.Message, _
                                                       .ErrFurtherDetails = ex.ToString, _
                                                       .ErrSpare1 = ex.StackTrace.ToString, _
                                                       .ErrNo = "3002", _
                                                       .ErrSource = "LogGetStatusSubmission(3. Poll Status)", _
                                                       .ErrType = 2})
        End Try

        ' Non-zero branch: rejections and inconsistencies are logged under this poll's detail row,
        ' then DeleteSubmissionfromlog and RollbackRejectForStatement run for the submission.
        ' Those two calls also run on the XML and data error paths, since only the zero code skips
        ' them.
        If DeleteTheSubmission = False Then
            'Handle any Rejects
            If ErrStructureFound = False And ConsistencyErrDetailsFound = False Then
                ' LogAnyRejects returns False straight away when the first status has no
                ' rejections, so a result without rejections passes through without writing
                ' anything.
                If LogAnyRejects(ErrList_InOut, PathIn, ClassNameIn, StatusDetailsId.ToString, StatusFromCH, SubmissionNo_In, PollMethodStr, _
                             GetStatusDetails(Status), _
                             GtMessageSubmitted.Header.MessageDetails.GatewayTimestamp, _
                             RejectionStr, ExTelStr, CommentsStr, OtherDetailsStr) = True Then UnhandledErrors = True
            End If

            'Handle Consistency Errors
            If ConsistencyErrDetailsFound Then
                'Log Errors
                If LogAnyCH_Inconsistency_Errors(ErrList_InOut, Incon_Errors, StatusDetailsId.ToString, _
                                   ClassNameIn, SubmissionNo_In, PollMethodStr, _
                                   GetStatusDetails(Status), _
                                   GtMessageSubmitted.Header.MessageDetails.GatewayTimestamp, _
                                   RejectionStr, _
                                   ExTelStr, CommentsStr, OtherDetailsStr) = True Then UnhandledErrors = True
            End If

            If ErrStructureFound Or ConsistencyErrDetailsFound Then
                ' As in LogNewFormSubmission, the errors built from the response are added to the
                ' caller's list, after entries added above, such as rejects or failed inserts.
                ErrList_InOut.AddRange(Helpers.BuildErrorList(GtMessageSubmitted))

                UnhandledErrors = True
            End If
            ClientManager_BLL.clsPSCChangeManager.DeleteSubmissionfromlog(SubmissionNo_In)
            ClientManager_BLL.clsPSCChangeManager.RollbackRejectForStatement(SubmissionNo_In)
        End If
        ' The final Status decides the header's polling flag; see UpdateHeaderStatusAndPolling for
        ' which codes turn it off.
        If UpdateHeaderStatusAndPolling(ErrList_InOut, Status, ClientId.ToString, FormName) = True Then UnhandledErrors = True

        Return UnhandledErrors
    End Function

    ''' <summary>
    ''' Writes one rejection row per reject entry under LogDetailsIdIn and appends a single
    ''' REJECTION block to the log history. Only statuses whose code is REJECT are scanned, although
    ''' the early-exit check looks at the first status alone. Returns True only when the log append
    ''' throws; insert failures are reported through the error list but leave the result False.
    ''' </summary>
    Public Function LogAnyRejects(ByRef ErrList_InOut As List(Of CompSec_Errors), _
                                  ByVal PathIn As String, _
                                  ByVal ClassNameIn As String, _
                                  ByVal LogDetailsIdIn As String, _
                                  ByVal SubmissionStatusIn As CHFilerClasses.SubmissionStatus, _
                                  ByVal SubmissionNo_In As String, _
                                  ByVal PollMethod_In As String, _
                                  ByVal Status_In As String, _
                                  ByVal Timestamp_In As Date, _
                                  ByVal RejectRef_In As String, _
                                  ByVal ExaminerTelephone_In As String, _
                                  ByVal ExaminerComments_In As String, _
                                  ByVal Other_In As String) As Boolean

        ' Readable form name derived from the class name, used as the prefix of error messages.
        Dim RejectionStr As String = Helpers.GetCommonFormName(ClassNameIn)
        Dim LogDetailsIdRejects_Guid As Guid = Guid.NewGuid
        Dim RejectsDetected As Integer = SubmissionStatusIn.Status.Count
        Dim OSTATUSERRORS As New ClientManager_BLL.eLog_RejectionsBLL

        'Create a Rejection Log Blob
        If SubmissionStatusIn.Status(0).Rejections Is Nothing OrElse SubmissionStatusIn.Status(0).Rejections.Reject Is Nothing Then
            Return False
        End If

        Dim StringBuilding As New Text.StringBuilder
        ' Same daylight-saving adjustment as in LogNewFormSubmission: a summer time of 14:30:00 is
        ' shown as 13:30:00 in every line of the block.
        Dim DstTimeTs As DateTime = Timestamp_In.ToString
        If DstTimeTs.IsDaylightSavingTime = True Then
            DstTimeTs = DstTimeTs.AddHours(-1)
        End If
        StringBuilding.Append(vbCrLf)
        StringBuilding.Append("REJECTION: " & DstTimeTs.ToString)
        StringBuilding.Append(vbCrLf)
        StringBuilding.Append("Status: " & Status_In)
        StringBuilding.Append(vbCrLf)
        StringBuilding.Append("Examiner Telephone:" & ExaminerTelephone_In)
        StringBuilding.Append(vbCrLf)
        StringBuilding.Append("Examiner Comments:" & ExaminerComments_In)
        StringBuilding.Append(vbCrLf)
        StringBuilding.Append(vbCrLf)
        StringBuilding.Append("Rejection Reason(s):")
        StringBuilding.Append(vbCrLf)

        ' Runs from 1 to the status count and subtracts one when indexing, so with three statuses
        ' it reads indexes 0, 1 and 2.
        For RejectCount_Idx As Integer = 1 To RejectsDetected
            If SubmissionStatusIn.Status(RejectCount_Idx - 1).StatusCode = SubmissionStatusStatusStatusCode.REJECT Then
                For Each Rejection As SubmissionStatusStatusRejectionsReject In SubmissionStatusIn.Status(RejectCount_Idx - 1).Rejections.Reject

                    Try

                        ' Each reject adds its own heading, code, description and the node shown
                        ' for its instance number to the shared text block.
                        StringBuilding.Append("Companies House REJECTION:" & DstTimeTs.ToString)
                        StringBuilding.Append(vbCrLf)
                        StringBuilding.Append("Rejection Code:")
                        StringBuilding.Append(Rejection.RejectCode.ToString())
                        StringBuilding.Append(vbCrLf)
                        StringBuilding.Append(Rejection.Description)
                        StringBuilding.Append(vbCrLf)
                        StringBuilding.Append(Helpers.DisplayNode(Rejection.InstanceNumber))
                        StringBuilding.Append(vbCrLf)

                        LogDetailsIdRejects_Guid = Guid.NewGuid
                        ' The rejection row's parent is the poll's detail row id that was passed
                        ' in, so all rejects of one poll group under it.
                        OSTATUSERRORS.Insert(LogDetailsIdRejects_Guid.ToString, LogDetailsIdIn, _
                                             Rejection.RejectCode.ToString, _
                                             Rejection.Description, _
                                             Helpers.DisplayNode(Rejection.InstanceNumber))
                        ' Every reject also goes into the caller's error list as 3003, so the
                        ' caller sees the rejection code and description even when the insert
                        ' succeeded.
                        ErrList_InOut.Add(New CompSec_Errors With {.FriendlyErrMessage = RejectionStr & " Can't Create Log Reject Detail Record", _
                                                       .ErrMessage = "Companies House Rejection:" & Rejection.RejectCode.ToString() & " " & _
                                                                     Rejection.Description, _
                                                       .ErrFurtherDetails = Rejection.Description, _
                                                       .ErrSpare1 = Rejection.Description, _
                                                       .ErrNo = "3003", _
                                                       .ErrSource = "LogAnyRejects(4. Log Rejects)", _
                                                       .ErrType = 2})


                    Catch ex As Exception
                        ' An exception while recording one reject adds 3003 with the exception
                        ' details, and the loop moves on to the next reject.
                        ErrList_InOut.Add(New CompSec_Errors With {.FriendlyErrMessage = RejectionStr & " Can't Create Log Reject Detail Record", _
                                                       .ErrMessage = ex.Message, _
                                                       .ErrFurtherDetails = ex.ToString, _
                                                       .ErrSpare1 = ex.StackTrace.ToString, _
                                                       .ErrNo = "3003", _
                                                       .ErrSource = "LogAnyRejects(4. Log Rejects)", _
                                                       .ErrType = 2})
                    End Try
                Next
            End If
        Next

        'Update log-Blob
        Dim LogA As New ClientManager_BLL.elog_HeaderBLL
        ' One combined append with subtype REJECT after the loop, so the block holds the reject
        ' reasons of all statuses in order.
        Dim Recorder_Cont As New ClientManager_BLL.LogHistory_BO
        Recorder_Cont.LOG = StringBuilding.ToString()
        Recorder_Cont.SubType = "REJECT"
        Recorder_Cont.CoSecSubNo = SubmissionNo_In
        Try
            LogA.bo_UpdateAppendLog(Recorder_Cont)
        Catch ex As Exception
            ' The only path that returns True from this method.
            Dim UnhandledErrors As Boolean = True
            ErrList_InOut.Add(New CompSec_Errors With {.FriendlyErrMessage = "Log History Update/Append Reject",
                                                       .ErrMessage = ex.Message,
                                                       .ErrFurtherDetails = ex.ToString,
                                                       .ErrSpare1 = ex.StackTrace.ToString,
                                                       .ErrNo = "3001",
                                                       .ErrSource = "Log History Update/Append",
                                                       .ErrType = 2})
            LogAnyRejects = UnhandledErrors
            Exit Function
        End Try


        Return False
    End Function

    ''' <summary>
    ''' Stores each Companies House error under DetailsGuiIdIn and appends one ERROR block listing
    ''' them to the log history for SubmissionNo_In. Returns True when an insert reports failure or
    ''' throws, or when the append throws. An empty list still appends the block heading, with
    ''' nothing after "Error(s):".
    ''' </summary>
    Public Function LogAnyCH_Inconsistency_Errors(ByRef ErrList_InOut As List(Of CompSec_Errors), _
                                                  ByVal CH_Inconsistency_ErrrorListIn As List(Of CHGovClasses.GovTalkMessageGovTalkDetailsError), _
                                                  ByVal DetailsGuiIdIn As String, _
                                                  ByVal ClassNameIn As String, _
                                                  ByVal SubmissionNo_In As String, _
                                                  ByVal PollMethod_In As String, _
                                                  ByVal Status_In As String, _
                                                  ByVal Timestamp_In As Date, _
                                                  ByVal RejectRef_In As String, _
                                                  ByVal ExaminerTelephone_In As String, _
                                                  ByVal ExaminerComments_In As String, _
                                                  ByVal Other_In As String) As Boolean

        Dim UnhandledErrors As Boolean = False
        Dim ErrorId_Inconsistent_Guid As Guid = Guid.NewGuid
        Dim OStatusErrors As New ClientManager_BLL.eLog_ErrorsBLL
        Dim InstanceNumberStr As String = ""
        ' Readable form name derived from the class name, used only in error messages.
        Dim OtherThingsStr As String = Helpers.GetCommonFormName(ClassNameIn)
        ' Same daylight-saving adjustment as the other log blocks: a summer time of 14:30:00 is
        ' written as 13:30:00.
        Dim DstTimeTs As DateTime = Timestamp_In.ToString
        If DstTimeTs.IsDaylightSavingTime = True Then
            DstTimeTs = DstTimeTs.AddHours(-1)
        End If
        Dim StringBuilding As New Text.StringBuilder
        StringBuilding.Append(vbCrLf)
        StringBuilding.Append("ERROR: " & DstTimeTs.ToString)
        StringBuilding.Append(vbCrLf)
        StringBuilding.Append("Status: " & Status_In)
        StringBuilding.Append(vbCrLf)
        StringBuilding.Append("Ref:" & RejectRef_In)
        StringBuilding.Append(vbCrLf)
        StringBuilding.Append("Examiner Telephone:" & ExaminerTelephone_In)
        StringBuilding.Append(vbCrLf)
        StringBuilding.Append("Examiner Comments:" & ExaminerComments_In)
        StringBuilding.Append(vbCrLf)
        StringBuilding.Append(vbCrLf)
        StringBuilding.Append("Error(s):")
        StringBuilding.Append(vbCrLf)
        ' Per error: the number and the raising party, then the first text line and the type, then
        ' the first location when there is one.
        For Each ErrorToLog As CHGovClasses.GovTalkMessageGovTalkDetailsError In CH_Inconsistency_ErrrorListIn
            StringBuilding.Append(ErrorToLog.Number)
            StringBuilding.Append(" ")
            StringBuilding.Append(ErrorToLog.RaisedBy)
            StringBuilding.Append(vbCrLf)
            ' A missing Text or Location entry is treated as empty.
            StringBuilding.Append(FirstOrEmpty(ErrorToLog.Text))
            StringBuilding.Append(vbCrLf)
            StringBuilding.Append(ErrorToLog.Type.ToString())
            If Not String.IsNullOrEmpty(InstanceNumberStr) Then
                StringBuilding.Append(vbCrLf)
                StringBuilding.Append(InstanceNumberStr)
            End If
            If Not String.IsNullOrEmpty(FirstOrEmpty(ErrorToLog.Location)) Then
                StringBuilding.Append(vbCrLf)
                StringBuilding.Append(FirstOrEmpty(ErrorToLog.Location))
            End If

            Try
                ErrorId_Inconsistent_Guid = Guid.NewGuid
                ' The inserted values mirror the text block. A True return counts as a failure but
                ' adds no error entry, unlike an exception.
                If OStatusErrors.Insert(ErrorId_Inconsistent_Guid.ToString, DetailsGuiIdIn.ToString, _
                                        ErrorToLog.Number, _
                                        ErrorToLog.RaisedBy, _
                                        FirstOrEmpty(ErrorToLog.Text), _
                                        ErrorToLog.Type.ToString(), _
                                        InstanceNumberStr, _
                                        FirstOrEmpty(ErrorToLog.Location)) Then UnhandledErrors = True
            Catch ex As Exception
                UnhandledErrors = True
                ErrList_InOut.Add(New CompSec_Errors With {.FriendlyErrMessage = OtherThingsStr & " Can't Create Log CH Error Detail Record", _
                                                           .ErrMessage = ex.Message, _
                                                           .ErrFurtherDetails = ex.ToString, _
                                                           .ErrSpare1 = ex.StackTrace.ToString, _
                                                           .ErrNo = "3004", _
                                                           .ErrSource = "LogNewFormSubmission.oCH_Errors.Insert_CH_Errors(3. CH Error)", _
                                                           .ErrType = 2})
            End Try
        Next
        Dim LogA As New ClientManager_BLL.elog_HeaderBLL
        Dim Recorder As New ClientManager_BLL.LogHistory_BO
        'Update the log string        
        Recorder.LOG = StringBuilding.ToString()
        Recorder.SubType = "ERROR"
        Recorder.CoSecSubNo = SubmissionNo_In
        Try
            ' The append is keyed by submission number with subtype ERROR, after all per-error
            ' rows have been attempted.
            LogA.bo_UpdateAppendLog(Recorder)
        Catch ex As Exception
            UnhandledErrors = True
            ErrList_InOut.Add(New CompSec_Errors With {.FriendlyErrMessage = "Log History Update/Append ", _
                               .ErrMessage = ex.Message, _
                               .ErrFurtherDetails = ex.ToString, _
                               .ErrSpare1 = ex.StackTrace.ToString, _
                               .ErrNo = "3001", _
                               .ErrSource = "Log History Update/Append", _
                               .ErrType = 2})
            LogAnyCH_Inconsistency_Errors = UnhandledErrors
            Exit Function
        End Try
        Return UnhandledErrors
    End Function
    ''' <summary>
    ''' Maps a status code to the sentence stored on detail rows and in log text; codes not listed
    ''' fall to "Unknown Status.".
    ''' </summary>
    Private Function GetStatusDetails(ByVal StatusIn As String) As String
        Dim StatusText As String = "Unknown Status."
        Select Case StatusIn
            Case "CREATED"
                StatusText = "Transaction for this form has been created and is waiting to be sent to Companies House" & Chr(34)
            Case "RECEIVED_AT_CH"
                StatusText = "This item has been received by Companies House and is awaiting futher action from them."
            Case "CH_XML_ERROR"
                StatusText = "Companies House has detected XML errors within the document and cannot process it."
            Case "CH_DATA_ERROR"
                StatusText = "Companies House has detected data inconsistency errors within the document and cannot process it."
            Case "CS_ERROR"
                StatusText = "Company Secretary has detected a validation error which needs to be corrected."
            Case "PENDING"
                StatusText = "Companies House has possesion of the document and is processing it."
            Case "CH_BUS_ERROR"
                StatusText = "Companies House has detected a business error which requires attention."
            Case "PARKED"
                StatusText = "Companies House has suspended futher action until the issues it raised about this document have been addressed."
            Case "FAILURE"
                StatusText = "Companies House has experienced a processing failure with this document."
            Case "INTERNAL"
                StatusText = "Companies House has experienced an internal failure while processing this document."
            Case "ACCEPT"
                StatusText = "Companies House has successfully processed this document and no further polling is necessary."
            Case "REJECT"
                StatusText = "Companies House has rejected this document and no further polling is necessary."
            Case "0POLL_INTERVAL"
                StatusText = "Companies House has specified that no further polling should take place for this document."
            Case "UNKNOWN"
                StatusText = "Unknown Status."
            Case "NOT APPLICABLE"
                StatusText = "No Status is applicable here."
            Case Else
                StatusText = "Unknown Status."
        End Select
        Return StatusText
    End Function

    ''' <summary>
    ''' Returns the first array element, or an empty string for a null or empty array; an array
    ''' holding "a" and "b" gives "a".
    ''' </summary>
    Private Function FirstOrEmpty(ByVal ValuesIn As String()) As String
        If ValuesIn Is Nothing OrElse ValuesIn.Length = 0 Then Return ""
        Return ValuesIn(0)
    End Function

    ''' <summary>
    ''' Stores errors found before any Companies House reply: one CS_ERROR detail row under the
    ''' given header id, then one error row per entry in the caller's list, each linked to that
    ''' detail row. The text "0" goes where the other detail inserts pass a transaction id. Returns
    ''' True when an insert reports failure or throws.
    ''' </summary>
    Private Function LogCompanySecretary_Errors(ByRef ErrList_InOut As List(Of CompSec_Errors), _
                                                ByVal LogHeaderId_In As String, _
                                                ByVal OtherDetailsIn As String, _
                                                ByVal CommonFrmNameIn As String, _
                                                ByVal SubmissionNoIn As String) As Boolean

        Dim UnhandledErrors As Boolean = False
        Dim ErrorId_Inconsistent_Guid As Guid = Guid.NewGuid
        Dim OStatusErrors As New ClientManager_BLL.eLog_ErrorsBLL
        Dim ODetails As New ClientManager_BLL.elog_DetailsBLL
        Dim DetailsGuidCS_Errors As Guid = Guid.NewGuid
        Dim ConsistencyStr As String = "N/A"
        Dim ExaminerStr As String = "N/A"
        Dim RejectionStr As String = "N/A"
        Dim Status_Created As String = "CS_ERROR"
        Dim Polling As String = "0"
        Dim PollMethod As String = "By Presenter Id And Submission Number"
        Try
            If ODetails.Insert(DetailsGuidCS_Errors.ToString, LogHeaderId_In.ToString, _
                                        Polling, _
                                        Status_Created, _
                                        GetStatusDetails(Status_Created), _
                                        PollMethod, _
                                        CreationTimestamp, _
                                        ConsistencyStr, _
                                        ExaminerStr, _
                                        RejectionStr, _
                                        OtherDetailsIn, _
                                        SubmissionNoIn) = True Then UnhandledErrors = True
        Catch ex As Exception
            UnhandledErrors = True
            ErrList_InOut.Add(New CompSec_Errors With {.FriendlyErrMessage = CommonFrmNameIn & " Can't Create Log Detail Record", _
                                                       .ErrMessage = ex.Message, _
                                                       .ErrFurtherDetails = ex.ToString, _
                                                       .ErrSpare1 = ex.StackTrace.ToString, _
                                                       .ErrNo = "3002", _
                                                       .ErrSource = "LogGetStatusSubmission(3. Poll Status)", _
                                                       .ErrType = 2})
        End Try

        ' Iterates a snapshot from ToArray because the catch below adds to ErrList_InOut, and
        ' changing a List while For Each walks it throws. Entries added during the loop are
        ' therefore not stored themselves.
        For Each ErrorToLog As CompSec_Errors In ErrList_InOut.ToArray()
            Try
                ErrorId_Inconsistent_Guid = Guid.NewGuid
                If OStatusErrors.Insert(ErrorId_Inconsistent_Guid.ToString, DetailsGuidCS_Errors.ToString.ToString, _
                                        ErrorToLog.ErrNo, _
                                        ErrorToLog.ErrSource, _
                                        ErrorToLog.ErrMessage, _
                                        ErrorToLog.ErrType, _
                                        ErrorToLog.ErrFurtherDetails, _
                                        ErrorToLog.ErrDate.ToString()) Then UnhandledErrors = True

            Catch ex As Exception
                UnhandledErrors = True
                ErrList_InOut.Add(New CompSec_Errors With {.FriendlyErrMessage = CommonFrmNameIn & " Can't Create Log CH Error Detail Record", _
                                                           .ErrMessage = ex.Message, _
                                                           .ErrFurtherDetails = ex.ToString, _
                                                           .ErrSpare1 = ex.StackTrace.ToString, _
                                                           .ErrNo = "3004", _
                                                           .ErrSource = "LogNewFormSubmission.oCH_Errors.Insert_CH_Errors(3. CH Error)", _
                                                           .ErrType = 2})
            End Try
        Next

        LogCompanySecretary_Errors = UnhandledErrors
    End Function
    ''' <summary>
    ''' Writes the status, a reset timestamp and the polling flag to the header row. PENDING,
    ''' PARKED, CS_ERROR, INTERNAL, FAILURE and RECEIVED_AT_CH clear the timestamp and turn the flag
    ''' off. Every other value, such as ACCEPT, REJECT, CH_XML_ERROR or an unlisted code, stamps the
    ''' current time and turns it on. Returns True when the update reports failure or throws.
    ''' </summary>
    Protected Function UpdateHeaderStatusAndPolling(ByRef ErrList_InOut As List(Of CompSec_Errors), _
                                                    ByVal StatusIn As String, _
                                                    ByVal LogHeaderID_In As String, _
                                                    ByVal CommonFrmNameIn As String) As Boolean
        Dim LogFormHeaderInstance As New ClientManager_BLL.elog_HeaderBLL
        Dim UnhandledErrors As Boolean = False
        Dim ResetTS As Nullable(Of Date)
        Dim IsPollingOn As Boolean = False

        Select Case StatusIn
            Case "PENDING", "PARKED", "CS_ERROR", "INTERNAL", "FAILURE", "RECEIVED_AT_CH"
                IsPollingOn = False
                ResetTS = Nothing
            Case Else
                IsPollingOn = True
                ResetTS = Now
        End Select

        Try
            ' A True result from the update only sets the flag; an exception also adds error 3005
            ' to the caller's list.
            If LogFormHeaderInstance.Update_SubmissionCompletionDate(LogHeaderID_In.ToString(), StatusIn, ResetTS, IsPollingOn) Then UnhandledErrors = True
        Catch ex As Exception
            UnhandledErrors = True
            ErrList_InOut.Add(New CompSec_Errors With {.FriendlyErrMessage = CommonFrmNameIn & " Can't Update Header Record with completion date", _
                                               .ErrMessage = ex.Message, _
                                               .ErrFurtherDetails = ex.ToString, _
                                               .ErrSpare1 = ex.StackTrace.ToString, _
                                               .ErrNo = "3005", _
                                               .ErrSource = "LogGetStatusSubmission.UpdateCompletionDate", _
                                               .ErrType = 2})
        End Try
        Return UnhandledErrors
    End Function

End Class
