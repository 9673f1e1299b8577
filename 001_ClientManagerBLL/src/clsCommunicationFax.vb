''' <summary>
''' Fax communication: reuses letter behaviour unchanged, only setting its type to Fax and optional
''' debug.
''' </summary>
Public Class clsCommunicationFax
    Inherits clsCommunicationLetter

    Public Sub New()
        MyBase.new()
        m_CommunicationType = "Fax"
    End Sub

    Public Sub New(ByVal bDebug As Boolean)
        MyBase.New()
        m_CommunicationType = "Fax"
        m_Debug = bDebug
    End Sub
End Class
