''' <summary>
''' Object which encapsulates breakdown information regarding a 
''' download of a Company from CH or a Professional User.
''' </summary>
''' <remarks></remarks>
Public Class CH_CompanyDownload_Breakdown
    Inherits CHDownloadBreakdown

#Region "Properties"

    ' Company this Download is representing.
    Public Property AssociatedObject() As Company

#End Region ' Properties

#Region "Public Overrides"

    ''' <summary>
    ''' Returns a fixed type tag, not the company details.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return "CH_CompanyDownload_Breakdown"
    End Function

#End Region ' Public Overrides
End Class
