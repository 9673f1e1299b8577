''' <summary>
''' Entry point: the checker sits in the tray until Exit, from its menu or from the popup.
''' </summary>
Module modMain
    Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Dim oCheck As New CheckSubmissions
        Application.Run()
    End Sub
End Module
