''' <summary>
''' Lets the user launch the filing checker executable and choose whether it starts with Windows
''' through a per-user Run registry value named KTRAYPOLLAPP. Launching and the autostart toggle
''' build the executable path the same way: the exepath setting or a default folder, a trailing
''' backslash if missing, then a fixed file name. Load reads the Run value to set the startup
''' checkbox, and that checkbox's change handler saves Autotick and adds or removes the Run value. A
''' second checkbox stores the inverse of its state as Showmsg.
''' </summary>
Public Class FrmPoller

    Private Sub FrmPoller_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CenterToScreen()

        ' Only whether Autotick is empty is tested; its stored value never decides the checkbox
        ' state.
        If GetSetting("CH FIler", "Controls", "Autotick", "") = "" Then
            ' create on first run
            SaveSetting("CH FIler", "Controls", "Autotick", "False")
            ' If this ticks the box, CheckBox1_CheckedChanged runs at once, overwriting Autotick
            ' with "True" and adding the Run value.
            chkonstartup.Checked = True
        Else
            ' The Run entry, which the filing checker's own menu also sets, tells whether autostart is on.
            Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
                ' A missing Run key or value leaves the box unticked; if this changes the box, the
                ' change handler rewrites the same entry.
                chkonstartup.Checked = key IsNot Nothing AndAlso key.GetValue("KTRAYPOLLAPP") IsNot Nothing
            End Using
        End If

    End Sub

    Private Sub BtnPoller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPoller.Click
        checkandrunpollerexe()
    End Sub

    Public Sub checkandrunpollerexe()
        Try
            Dim Check1 As String 'Stores what process the application will launch
            Dim processstartinfo As New System.Diagnostics.ProcessStartInfo

            Check1 = GetSetting("CH FIler", "Paths", "exepath", "C:\Program Files\Lanviria\CH FILER\")

            ' Example: an exepath of "D:\Apps" becomes "D:\Apps\", so appending the file name
            ' yields a full path.
            If Microsoft.VisualBasic.Right(Check1, 1) <> "\" Then
                Check1 = Check1 & "\"
            End If

            processstartinfo.FileName = Check1 & "Lanviria Companies House Filing Checker.exe"
            processstartinfo.WindowStyle = ProcessWindowStyle.Normal

            ' A missing file gives a message naming the full path instead of a failed start.
            If IO.File.Exists(processstartinfo.FileName) Then
                System.Diagnostics.Process.Start(processstartinfo)
            Else
                MsgBox("The System is unable to find the Filing Checker in the location (" & Check1 & "Lanviria Companies House Filing Checker.exe)", MsgBoxStyle.Exclamation, "Unable to run Filing Checker")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    Public Sub AddCurrentKey(ByVal name As String, ByVal path As String)
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            key.SetValue(name, path)
        End Using
    End Sub

    Public Sub RemoveCurrentKey(ByVal name As String)
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            ' Passing False means an absent value raises no error.
            key.DeleteValue(name, False)
        End Using
    End Sub

    Private Sub chknoshow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chknoshow.CheckedChanged
        ' Saved inverted: ticking this box stores False as Showmsg.
        SaveSetting("CH FIler", "Controls", "Showmsg", Not chknoshow.Checked)
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkonstartup.CheckedChanged
        Dim Check1 As String

        Check1 = GetSetting("CH FIler", "Paths", "exepath", "C:\Program Files\Lanviria\CH FILER\")

        If Microsoft.VisualBasic.Right(Check1, 1) <> "\" Then
            Check1 = Check1 & "\"
        End If
        Check1 = Check1 & "Lanviria Companies House Filing Checker.exe"

        SaveSetting("CH FIler", "Controls", "Autotick", chkonstartup.Checked.ToString())
        ' Any state other than Checked removes the value.
        If chkonstartup.CheckState = CheckState.Checked Then
            AddCurrentKey("KTRAYPOLLAPP", Check1)
        Else
            RemoveCurrentKey("KTRAYPOLLAPP")
        End If
    End Sub
    Public Sub New()
        InitializeComponent()
        Me.Icon = My.Resources.Resources.PracticeManager
    End Sub
End Class
