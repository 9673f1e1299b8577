Namespace My

    ' The following events are available for MyApplication:
    ' Startup: Raised when the application starts, before the startup form is created.
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' The Access engine (OleDb over SQLite) serves every query from here on; BLL casts Dac's readers to its own OleDb types.
            System.Data.OleDb.OleDbFactory.Install("ClientManagerBLL")
        End Sub

    End Class

End Namespace
