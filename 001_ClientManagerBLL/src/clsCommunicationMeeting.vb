Public Class clsCommunicationMeeting
    Inherits absCommunication

    Public Sub New()
        MyBase.new()
        m_CommunicationType = "Meeting"
    End Sub

    Public Sub New(ByVal bDeug As Boolean)
        MyBase.new()
        m_CommunicationType = "Meeting"
        m_Debug = bDeug
    End Sub

    ''' <summary>
    ''' A meeting is logged, not sent: processing records it as processed.
    ''' </summary>
    Public Overrides Function Process() As Boolean
        Return RecordProcessed()
    End Function

    Public Overrides Function ProcessCommunication() As Boolean
        Return RecordProcessed()
    End Function
End Class
