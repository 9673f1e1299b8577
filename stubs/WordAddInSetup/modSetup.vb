' Stand-in for Setup.exe, the installer of the Lanviria Word add-in (Word is not on this machine).
' It installs nothing: it records the add-in as installed in the value the programs read,
' HKCU\Software\VB and VBA Program Settings\CMWORD\controls\Installed, and ends.
Module modSetup

    Function Main(ByVal args As String()) As Integer
        Console.WriteLine("Word add-in setup " & String.Join(" ", args))
        SaveSetting("CMWORD", "controls", "Installed", "2")
        Return 0
    End Function

End Module
