''' <summary>
''' Plain property holders with no behavior: RootobjectComp pairs one Companyinfo with a timestamp,
''' and Companyinfo nests address, phone, email, web-address, metadata and name/value objects.
''' Object-typed properties and the NameValue list stay Nothing until assigned, so readers must
''' check each level before dereferencing. DateTime properties default to DateTime.MinValue and
''' Boolean to False.
''' </summary>
Public Class RootobjectComp
    Public Property CompanyInfo As Companyinfo
    Public Property time As DateTime
End Class

Public Class Companyinfo
    Public Property CompanyName As String
    Public Property LegalName As String
    ''' <summary>
    ''' Companyaddr, Customercommunicationaddr and Legaladdr declare the same six fields but are
    ''' separate types, so one cannot be assigned to another's property without copying field by
    ''' field.
    ''' </summary>
    Public Property CompanyAddr As Companyaddr
    Public Property CustomerCommunicationAddr As Customercommunicationaddr
    Public Property LegalAddr As Legaladdr
    Public Property PrimaryPhone As Primaryphone
    Public Property CompanyStartDate As String
    Public Property EmployerId As String
    Public Property FiscalYearStartMonth As String
    Public Property Country As String
    Public Property Email As Email
    Public Property WebAddr As Webaddr
    Public Property SupportedLanguages As String
    Public Property NameValue As List(Of Namevalue)
    Public Property domain As String
    Public Property sparse As Boolean
    Public Property Id As String
    Public Property SyncToken As String
    Public Property MetaData As Metadata
End Class

Public Class Companyaddr
    Public Property Id As String
    Public Property Line1 As String
    Public Property City As String
    Public Property Country As String
    Public Property CountrySubDivisionCode As String
    Public Property PostalCode As String
End Class

Public Class Customercommunicationaddr
    Public Property Id As String
    Public Property Line1 As String
    Public Property City As String
    Public Property Country As String
    Public Property CountrySubDivisionCode As String
    Public Property PostalCode As String
End Class

Public Class Legaladdr
    Public Property Id As String
    Public Property Line1 As String
    Public Property City As String
    Public Property Country As String
    Public Property CountrySubDivisionCode As String
    Public Property PostalCode As String
End Class

Public Class Primaryphone
    Public Property FreeFormNumber As String
End Class

Public Class Email
    Public Property Address As String
End Class

''' <summary>
''' Declares no properties, so an instance carries no data.
''' </summary>
Public Class Webaddr
End Class

Public Class Metadata
    Public Property CreateTime As DateTime
    Public Property LastUpdatedTime As DateTime
End Class

Public Class Namevalue
    Public Property Name As String
    ''' <summary>
    ''' Typed as Object, so any value can be stored; callers must cast or test its runtime type
    ''' before use.
    ''' </summary>
    Public Property Value As Object
End Class
