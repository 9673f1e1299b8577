' Declares an empty CompanyData class with no fields or methods.
Namespace CHOutputClasses
    Public Class CompanyData

    End Class
End Namespace
