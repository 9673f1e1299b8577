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
End Class
