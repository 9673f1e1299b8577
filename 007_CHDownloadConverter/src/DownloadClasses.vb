' The classes that Downloader deserialises the register's REST replies into. Only what Downloader and its example
' read is declared: the other replies are kept as their type alone (the serialiser skips fields a class does not
' declare).

Namespace CompanyProfile
    Public Class CompanyDownload
        Public Property company_name As String
        Public Property company_number As String
        Public Property company_status As String
    End Class
End Namespace

Public Class Registered_Office_Address
End Class

Namespace OfficerList
    Public Class OfficerDownload
        Public Property items As List(Of Officer)
    End Class

    Public Class Officer
        Public Property name As String
        Public Property officer_role As String
        Public Property appointed_on As String
    End Class
End Namespace

Namespace CompanyInsolvency
    Public Class Insovency
    End Class
End Namespace

Namespace ChargeList
    Public Class ChargesDownload
    End Class
End Namespace

Namespace FilingHistoryList
    Public Class FilingHistoryDownload
    End Class

    Public Class FilingItem
    End Class
End Namespace

Public Class SearchCompany
End Class

Public Class SearchOfficer
End Class

Public Class SearchDisqOfficer
End Class

Namespace PSC
    Public Class Corporate
    End Class

    Public Class Individual
    End Class

    Public Class LegalPerson
    End Class

    Public Class ListOfPSC
    End Class

    Public Class Statement
    End Class

    Public Class ListOfPSCStatement
    End Class

    Public Class SuperSecurePerson
    End Class
End Namespace

''' <summary>
''' An error reply of the API, kept as its type.
''' </summary>
Public Class CHError
End Class

Namespace CHDocuments
    ''' <summary>
    ''' The metadata of a filed document: when it was made and where its content is.
    ''' </summary>
    Public Class FiledDocumentMetaData
        Public Property created_at As String
        Public Property links As DocumentLinks
    End Class

    Public Class DocumentLinks
        Public Property document As String
    End Class
End Namespace
