Imports CompanySecretary_APP.General

Namespace CHFilerClasses

    ''' <summary>
    ''' A form payload that can be filed: Create_XML validates it, wraps it in the FormSubmission and
    ''' GovTalk envelope and writes the request to PathIn. Returns True when an error was added to the
    ''' list, the convention of the validators here.
    ''' </summary>
    Public Interface ITransportable

        Function Create_XML(ByRef ErrListIn As List(Of CompSec_Errors),
                            ByVal PathIn As String,
                            ByVal CH_FilerFields As Dictionary(Of String, Object),
                            Optional ByRef ReturnedSubmissionNo As String = "",
                            Optional ByVal AdditionalInformationIn As System.Xml.XmlElement = Nothing,
                            Optional ByVal DocumentArrayIn() As CHFormClasses.FormSubmissionDocument = Nothing,
                            Optional ByVal UseThisRefNoIn As String = "") As Boolean

    End Interface

End Namespace
