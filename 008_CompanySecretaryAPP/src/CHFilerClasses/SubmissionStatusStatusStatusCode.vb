Namespace CHFilerClasses
    ''' <summary>
    ''' ACCEPT comes first: LogGetStatusSubmission takes the value 0 as an accepted submission.
    ''' The names are matched as text by General_Submissions.GetStatusDetails.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Enum SubmissionStatusStatusStatusCode
        ACCEPT

        PENDING

        REJECT

        PARKED

        INTERNAL

        FAILURE
    End Enum
End Namespace
