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
End Class
