''' <summary>
''' Object which encapsulates breakdown information regarding a 
''' download of a PSC from CH.
''' </summary>
''' <remarks></remarks>
Public Class CH_PSCDownload_Breakdown
    Inherits CHDownloadBreakdown

#Region "Properties"

    ' Name of the PSC this Download is representing.
    Public Property PSCName() As String

    ''' <summary>
    ''' Typed as Object, so callers must cast to whatever they stored.
    ''' </summary>
    Public Property AssociatedObject() As Object

    Public Property PSCType() As String

#End Region ' Properties

    ''' <summary>
    ''' Grid row this download was shown in. It is set and read only by callers.
    ''' </summary>
    Private m_iRow As Integer

    Public Function GetGridRowIndex() As Integer
        GetGridRowIndex = m_iRow
    End Function

    Public Sub SetGridRowIndex(ByVal iRow As Integer)
        m_iRow = iRow
    End Sub

#Region "Public Overrides"
    ''' <summary>
    ''' Returns a fixed type tag, not the PSC name.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return "CH_PSCDownload_Breakdown"
    End Function
#End Region ' Public Overrides

End Class
