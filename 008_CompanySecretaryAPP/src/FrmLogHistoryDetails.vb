''' <summary>
''' The details of one Companies House submission from the log history (form, numbers, status,
''' file and log text); FrmLogHistory fills it through its default instance.
''' </summary>
Public Class FrmLogHistoryDetails

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager

    End Sub

End Class
