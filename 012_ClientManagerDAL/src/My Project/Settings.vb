Namespace My

    'This class allows you to handle specific events on the settings class:
    ' The SettingsLoaded event is raised after the setting values are loaded.
    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' The TableAdapters open the database that Dac opens: ClientDB09A.mdb under the DataPath that
        ''' HKCU\Software\VB and VBA Program Settings\CM+\Controls holds, through ConnectionClass.
        ''' </summary>
        Private Sub MySettings_SettingsLoaded(ByVal sender As Object, ByVal e As System.Configuration.SettingsLoadedEventArgs) Handles Me.SettingsLoaded
            Me("ClientDB09AConnectionString1") = DAC_DAL.ConnectionClass.GetconnectionOLEString()
        End Sub

    End Class

End Namespace
