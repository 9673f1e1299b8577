''' <summary>
''' Base of the breakdowns of a download from Companies House (company, officer, PSC, share
''' capital): the section of the download it belongs to, the field differences found in it and
''' whether they have been changed since. Each breakdown names itself by ToString.
''' </summary>
Public MustInherit Class CHDownloadBreakdown

#Region "Properties"

    ' Section of the download, e.g. "Existing Officer", "New Share".
    Public Property Section() As String = String.Empty

    ' Differences between the held values and the downloaded ones.
    Public Property DownloadChanges() As List(Of DownloadDifference) = New List(Of DownloadDifference)

    Public Property Dirty() As Boolean

#End Region ' Properties

#Region "Public Overrides"

    Public Overrides Function ToString() As String
        Return "CHDownloadBreakdown"
    End Function

#End Region ' Public Overrides
End Class
