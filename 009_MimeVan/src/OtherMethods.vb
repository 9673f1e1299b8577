' Holds app-wide helpers: adding or removing a named value under the current user's Run key so a
' program starts at logon, and opening the popup and history forms modally, each at most once at a
' time.
Imports Microsoft.Win32
Module OtherMethods
    Private PF As PopupForm
    Private FHistory As FrmHistory

    Public Sub ExitApplication()
        Application.Exit()
    End Sub

    Public Sub AddCurrentKey(ByVal name As String, ByVal path As String)
        Dim regKey As Microsoft.Win32.RegistryKey

        regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
        regKey.SetValue(name, path)
        regKey.Close()
    End Sub

    Public Sub RemoveCurrentKey(ByVal name As String)
        Dim regKey As Microsoft.Win32.RegistryKey

        regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
        ' Passing False makes a missing value a no-op instead of an error.
        regKey.DeleteValue(name, False)
        regKey.Close()
    End Sub

    Sub ShowDialog()
        ' The field is set only while the dialog is open and cleared afterwards, so a call made
        ' during that time opens no second copy.
        If (PF Is Nothing OrElse PF.IsDisposed) Then
            PF = New PopupForm()
            PF.ShowDialog()
            ' The result is read before the reference is dropped; Abort ends the whole
            ' application.
            Dim IsAbort As Boolean = PF.DialogResult = DialogResult.Abort
            PF = Nothing

            If IsAbort Then
                Application.Exit()
            End If

        End If

    End Sub

    Sub ShowHistory()
        If (FHistory Is Nothing OrElse FHistory.IsDisposed) Then
            FHistory = New FrmHistory
            FHistory.TopMost = True
            FHistory.ShowDialog()
            Dim IsAbort As Boolean = FHistory.DialogResult = DialogResult.Abort
            FHistory = Nothing

            If IsAbort Then
                Application.Exit()
            End If

        End If
    End Sub
End Module
