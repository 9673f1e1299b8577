''' <summary>
''' Object which encapsulates breakdown information regarding a 
''' download of an Officer from CH.
''' </summary>
''' <remarks></remarks>
Public Class CH_OfficerDownload_Breakdown
    Inherits CHDownloadBreakdown

    ''' <summary>
    ''' Grid row this download was shown in. It is set and read only by callers.
    ''' </summary>
    Private m_iRow As Integer

#Region "Properties"

    ' Officer this Download is representing.
    Public Property AssociatedObject() As AR_Officer

    Public Function GetGridRowIndex() As Integer
        GetGridRowIndex = m_iRow
    End Function

    Public Sub SetGridRowIndex(ByVal iRow As Integer)
        m_iRow = iRow
    End Sub

#End Region ' Properties

#Region "Public Overrides"

    ''' <summary>
    ''' Callers comparing on this text must use CH_Officer_Breakdown, not the class name.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return "CH_Officer_Breakdown"
    End Function

#End Region ' Public Overrides

#Region "Additional columns"

    ''' <summary>
    ''' Extra values shown alongside the inherited breakdown data.
    ''' </summary>
    Public Property OfficerName() As String
    Public Property OfficerType() As String

#End Region ' Additional columns

    Public Sub New()
        MyBase.New()
    End Sub
End Class
