Namespace General

    Partial Public Class Helpers

        ''' <summary>
        ''' How report files are fetched: "DownloadNew" when the registry value CM+\Controls\
        ''' FileRetrievalType says so, and then the full CS01 is always printed; otherwise "" and the
        ''' full CS01 only when CS01Full.rpt is already in the reports folder.
        ''' </summary>
        Public Shared Function FileRetrievalType() As String
            Return GetSetting("CM+", "Controls", "FileRetrievalType", "")
        End Function

    End Class

End Namespace
