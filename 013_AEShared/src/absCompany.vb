''' <summary>
''' The employer whose details go into the letters.
''' </summary>
Public MustInherit Class absCompany

    Public Property CompanyName As String = String.Empty
    Public Property ContactTitle As String = String.Empty
    Public Property ContactForename As String = String.Empty
    Public Property ContactSurname As String = String.Empty
    Public Property Address1 As String = String.Empty
    Public Property Address2 As String = String.Empty
    Public Property Address3 As String = String.Empty
    Public Property Address4 As String = String.Empty
    Public Property Postcode As String = String.Empty
    ''' <summary>
    ''' True when the employer postpones automatic enrolment to DeferDate.
    ''' </summary>
    Public Property Defer As Boolean = False
    Public Property DeferDate As String = String.Empty
    ''' <summary>
    ''' The automatic enrolment staging date.
    ''' </summary>
    Public Property AEStaging As String = String.Empty

End Class
