Public Class clsCommunicationPhone
    Inherits absCommunication

    Public Sub New()
        MyBase.new()
        m_CommunicationType = "Phone"
    End Sub

    Public Sub New(ByVal bDebug As Boolean)
        MyBase.new()
        m_CommunicationType = "Phone"
        m_Debug = bDebug
    End Sub

    ''' <summary>
    ''' A phone call is logged, not sent: processing records it as processed.
    ''' </summary>
    Public Overrides Function Process() As Boolean
        Return RecordProcessed()
    End Function

    Public Overrides Function ProcessCommunication() As Boolean
        Return RecordProcessed()
    End Function
End Class
