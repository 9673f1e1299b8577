''' <summary>
''' Settings of the communications program kept in the registry under
''' HKCU\Software\VB and VBA Program Settings\&lt;AppName&gt;\Links, where the calling product
''' writes them before it starts the program.
''' </summary>
Public Class ApplicationSettingsContext
    Inherits absApplicationSettings

    Private Const LINKSECTION As String = "Links"
    Private m_AppName As String = String.Empty

    Sub New(pAppName As String)
        m_AppName = pAppName
    End Sub

    ''' <summary>
    ''' A missing value keeps the default: no program, no data path, RefNo 0, stage -1 and no
    ''' linked table.
    ''' </summary>
    Public Overrides Sub Get_EnvironmentLinks()
        m_LinkedProgram = GetSetting(m_AppName, LINKSECTION, "Program", "")
        m_LinkedDataPath = GetSetting(m_AppName, LINKSECTION, "DataPath", "")
        m_LinkedRefno = CLng(GetSetting(m_AppName, LINKSECTION, "Refno", "0"))
        m_LinkedStage = CLng(GetSetting(m_AppName, LINKSECTION, "Stage", "-1"))
        m_LinkedTable = CBool(GetSetting(m_AppName, LINKSECTION, "Table", "False"))
    End Sub

End Class
