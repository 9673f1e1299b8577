' Holds the shared status codes, messages and error numbers used to report form progress and
' failures, plus one helper that frames a group of error lines. Each polling status code has a
' matching _EXPLANATION string, and most message constants have a matching _No constant that holds
' their error number. All members are Const or Shared, so callers read them without creating an
' instance. Get_ErrorBlock is worded to follow a run of error messages already written out.
Namespace General
Public Class ErrorMessage
    'POLLING -Status levels from CH
    'This class is used to store common error messages
    Public Const POLL_STATUS_FORM_CREATED As String = "CREATED"
    Public Const POLL_STATUS_RECEIVED_BY_CH As String = "RECEIVED_AT_CH"
    Public Const POLL_STATUS_CH_PRE_PARSER_ERROR As String = "CH_XML_ERROR"
    Public Const POLL_STATUS_CH_CONSISTENCY_ERROR As String = "CH_DATA_ERROR"
    Public Const POLL_STATUS_CS_VALIDATION_ERROR As String = "CS_ERROR"
    Public Const POLL_STATUS_CH_PENDING As String = "PENDING"
    Public Const POLL_STATUS_CH_BUSINESS_ERROR As String = "CH_BUS_ERROR"
    Public Const POLL_STATUS_CH_PARKED As String = "PARKED"
    Public Const POLL_STATUS_CH_FAILURE As String = "FAILURE"
    Public Const POLL_STATUS_CH_INTERNAL As String = "INTERNAL"
    ''' <summary>
    ''' ACCEPT, REJECT and the zero-interval status are the ones whose explanations say polling
    ''' stops. The other explanations describe a document still in progress or needing action.
    ''' </summary>
    Public Const POLL_STATUS_CH_ACCEPT As String = "ACCEPT"
    Public Const POLL_STATUS_CH_REJECT As String = "REJECT"
    Public Const POLL_STATUS_ZERO_POLL_INTERVAL As String = "0POLL_INTERVAL"
    Public Const POLL_STATUS_UNKNOWN As String = "UNKNOWN"
    Public Const POLL_STATUS_NOT_APPLICABLE As String = "NOT APPLICABLE"

    ''' <summary>
    ''' Each explanation pairs with the status code of the same name without the _EXPLANATION
    ''' suffix.
    ''' </summary>
    Public Const POLL_STATUS_FORM_CREATED_EXPLANATION As String = "Transaction for this form has been created and is waiting to be sent to Companies House"""
    Public Const POLL_STATUS_RECEIVED_BY_CH_EXPLANATION As String = "This item has been received by Companies House and is awaiting futher action from them."
    Public Const POLL_STATUS_CH_PRE_PARSER_ERROR_EXPLANATION As String = "Companies House has detected XML errors within the document and cannot process it."
    Public Const POLL_STATUS_CH_CONSISTENCY_ERROR_EXPLANATION As String = "Companies House has detected data inconsistency errors within the document and cannot process it."
    Public Const POLL_STATUS_CS_VALIDATION_ERROR_EXPLANATION As String = "Company Secretary has detected a validation error which needs to be corrected."
    Public Const POLL_STATUS_CH_PENDING_EXPLANATION As String = "Companies House has possesion of the document and is processing it."
    Public Const POLL_STATUS_CH_BUSINESS_ERROR_EXPLANATION As String = "Companies House has detected a business error which requires attention."
    Public Const POLL_STATUS_CH_PARKED_EXPLANATION As String = "Companies House has suspended futher action until the issues it raised about this document have been addressed."
    Public Const POLL_STATUS_CH_FAILURE_EXPLANATION As String = "Companies House has experienced a processing failure with this document."
    Public Const POLL_STATUS_CH_INTERNAL_EXPLANATION As String = "Companies House has experienced an internal failure while processing this document."
    Public Const POLL_STATUS_CH_ACCEPT_EXPLANATION As String = "Companies House has successfully processed this document and no further polling is necessary."
    Public Const POLL_STATUS_CH_REJECT_EXPLANATION As String = "Companies House has rejected this document and no further polling is necessary."
    Public Const POLL_STATUS_ZERO_POLL_INTERVAL_EXPLANATION As String = "Companies House has specified that no further polling should take place for this document."
    Public Const POLL_STATUS_UNKNOWN_EXPLANATION As String = "Unknown Status."
    Public Const POLL_STATUS_NOT_APPLICABLE_EXPLANATION As String = "No Status is applicable here."

    'In Form Validation
    Public Const System_Prefix As String = "SYSTEM ERROR: "
    ''' <summary>
    ''' The prefixes mark whether a message came from the system or from this application's own
    ''' checks. The fragments below have no subject, since a field name goes in front, as the
    ''' validators do with the "does not match" text.
    ''' </summary>
    Public Const CompSec_Prefix As String = "ERROR: "
    Public Const Invalid_Integer As String = "must be a valid Integer (whole number)"
    ''' <summary>
    ''' These are worded to sit between a count and a field name: the text begins with "chars" and
    ''' ends with "for".
    ''' </summary>
    Public Const InValid_Field_Max As String = "chars maximum allowed for"
    Public Const InValid_Field_Min As String = "chars minimum required for"
    Public Const Invalid_RegNo As String = "invalid registration number format"
    ''' <summary>
    ''' This text starts with " - ", so it is meant to be appended directly after a form identifier.
    ''' </summary>
    Public Const Empty_Form As String = " - has not been sent to Companies House - Please correct any data or authorisation issues and re-send this form."
    Public Const Empty_String As String = "cannot be an empty string"
    Public Const Required As String = "is required"
    Public Const EmailAddress As String = "Incorrect email address format for this field"
    Public Const Deserialise_MissingFilePath As String = "Cannot be read because the file path is missing"
    Public Const UnknownFormtype As String = "Unknown Form Type"
    ''' <summary>
    ''' These five fragments share one text. The validators shown build the same sentence inline
    ''' with their own numbers (nameAddressString.Validate writes it with 2001), so an edit here
    ''' does not reach them.
    ''' </summary>
    Public Const nameAddressString As String = "does not match the exact sequence of characters that are acceptable for this field"
    Public Const otherDataString As String = "does not match the exact sequence of characters that are acceptable for this field"
    Public Const UnicodeNameString As String = "does not match the exact sequence of characters that are acceptable for this field"
    Public Const TransactionIDString As String = "does not match the exact sequence of characters that are acceptable for this field"
    Public Const companyNameString As String = "does not match the exact sequence of characters that are acceptable for this field"

    'Insert Db Log
    Public Const Submission_Header_Insert As String = "Can't Create Log Header Record"
    Public Const Submission_Detail_Insert As String = "Can't Create Log Detail Record"
    Public Const Submission_Reject_Insert As String = "Can't Create Log Reject Detail Record"
    Public Const CH_Reported_Error_Insert As String = "Can't Create Log CH Error Detail Record"
    Public Const UpdateCompletionDate As String = "Can't Update Header Record with completion date"

    'PDF filename
    Public Const Print_Export_Pdf As String = "Can't Save this report file(pdf) to disk"
    Public Const Print_Crystal_Load As String = "Can't load this crystal report"

    'Company Regis Fields
    Public Const CombReg_NM01 As String = "Can't change Company Name by resolution - Please try later."
    Public Const CombReg_NM04 As String = "Can't change Company Name by articles - Please try later."
    Public Const CombReg_AD01 As String = "Can't change registered office address - Please try later."
    Public Const CombReg_AA01 As String = "Can't change accounting reference date - Please try later."

    'In Form Validation
    Public Const Invalid_Integer_No As String = "1001"
    Public Const InValid_Field_Max_No As String = "1002"
    Public Const InValid_Field_Min_No As String = "1003"
    Public Const Empty_Form_No As String = "1004"
    Public Const Empty_String_No As String = "1005"
    Public Const Required_No As String = "1006"
    Public Const EmailAddress_No As String = "1007"
    Public Const Deserialise_MissingFilePath_No As String = "1008"
    Public Const UnknownFormtype_No As String = "1009"
    Public Const nameAddressString_No As String = "2001"
    Public Const otherDataString_No As String = "2002"
    Public Const UnicodeNameString_No As String = "2003"
    Public Const TransactionIDString_No As String = "2004"
    Public Const companyNameString_No As String = "2006"
    ''' <summary>
    ''' Unlike the others this code is not numeric, so code that reads error numbers must not assume
    ''' they all parse as integers.
    ''' </summary>
    Public Const Sys_No As String = "SYS"

    'Insert Db Log
    Public Const Submission_Header_Insert_No As String = "3001"
    Public Const Submission_Detail_Insert_No As String = "3002"
    Public Const Submission_Reject_Insert_No As String = "3003"
    Public Const CH_Reported_Error_Insert_No As String = "3004"
    Public Const UpdateCompletionDate_No As String = "3005"


    'PDF filename
    Public Const Print_Export_Pdf_No As String = "3006"
    Public Const Print_Crystal_Load_No As String = "3007"

    'Err types from CH
    Public Const CH_Business As String = "Companies House Business Error"
    Public Const CH_Fatal As String = "Companies House Fatal Error"
    Public Const CH_Recoverable As String = "Companies House Recoverable Error"
    Public Const CH_Warning As String = "Companies House Warning Message"
    Public Const CH_Undefined As String = "Companies House Undefined Error"
    Public Const CH_Fr_Error As String = "Companies House rejected your XML with an error"

    Public Const CS_System As String = "System Error"
    Public Const CS_Warning As String = "Warning"
    Public Const CS_Undefined As String = "Undefined Error"
    Public Const CS_Validation As String = "Validation Error"
    Public Const CS_UnKnown As String = "Error"

    ''' <summary>
    ''' A summary message for a whole form rather than for a single field.
    ''' </summary>
    Public Const FormValidation_Msg As String = "Please correct the highlighted validation errors before continuing."

    Public Shared Function Get_ErrorBlock(ByVal BlockErrDesc_In As String, _
                                     ByVal Block_ErrorOwnerId_In As String) As String
        '******************************************************************'
        'Purpose: Generate The Error Message Block
        'Input :  Block Description
        'Output:  Block Message
        '******************************************************************'
        Dim ErrMsgBlock As New System.Text.StringBuilder
        ' The same separator opens and closes the block, so the caller's error lines above end in
        ' a framed footer.
        Dim ErrBlockSep As String = "-------------------------------------------------------------------------------------------------"
        ErrMsgBlock.Append(ErrBlockSep)
        ErrMsgBlock.Append(vbNewLine)
        ' Example: Get_ErrorBlock("validation", "form x") gives four lines: the separator, "The
        ' VALIDATION errors above occurred within:", "[ FORM X ]" and the separator.
        ErrMsgBlock.AppendFormat("The {0} errors above occurred within:", BlockErrDesc_In.ToUpper)
        ErrMsgBlock.Append(vbNewLine)
        ErrMsgBlock.Append("[ ")
        ' Both inputs go through ToUpper, so passing Nothing for either raises
        ' NullReferenceException. Empty strings give "The  errors" with a double space, and "[
        ' ]".
        ErrMsgBlock.Append(Block_ErrorOwnerId_In.ToUpper)
        ErrMsgBlock.Append(" ]")
        ErrMsgBlock.Append(vbNewLine)
        ErrMsgBlock.Append(ErrBlockSep)

        ' No newline follows the closing separator, so a caller appending more text must add its
        ' own line break.
        Return ErrMsgBlock.ToString
    End Function


End Class
End Namespace
