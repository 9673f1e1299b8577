' Downloads an update executable named on the command line, shows its progress, then copies it
' into an Update folder under a data path read from the VB settings store, so the user can run it
' or save another copy. The command line fills sfilename and dVersion. Load and Activated both
' call DownloadFile, and bDownloading lets at most one of those calls start a download. isBusy
' drives the single download button: when idle it starts a download, while downloading it cancels,
' and after success it runs the file from TEMP. The completion handler prepares the Details panel,
' whose Save button copies the file shown in lblLocation.
Option Explicit On
Imports System.IO
Public Class WebClientProgressForm

    ''' <summary>
    ''' States of downloadButton, which downloadButton_Click switches on.
    ''' </summary>
    Enum IStatus
        isdownloading
        isNothing
        isRunning
    End Enum
    ''' <summary>
    ''' Set only in DownloadFile and never cleared here, so the automatic start on Load or Activated
    ''' happens at most once.
    ''' </summary>
    Dim bDownloading As Boolean
    Dim dVersion As Integer
    Dim sfilename As String
    Dim ioptions As Integer

    Dim isBusy As IStatus

    ''' <summary>
    ''' Quotes are stripped before splitting on "|", so "3.0|Setup|1" gives dVersion 3, sfilename
    ''' Setup and ioptions 1. With fewer than two parts nothing is set and no download starts.
    ''' </summary>
    Private Sub Populatefromcmdargs()
        Dim args As String = Command$()
        Dim spar() As String
        If args <> "" Then
            spar = Split(Replace(args, """", ""), "|")
            System.Windows.Forms.Application.DoEvents()

            If UBound(spar) >= 1 Then
                ' Parsing through Double accepts decimals, and CInt rounds them, so "2.6" becomes
                ' 3.
                dVersion = CInt(CDbl(spar(0)))
                sfilename = spar(1)
                If UBound(spar) >= 2 Then
                    ' Relies on an implicit String to Integer conversion, so the third part has to
                    ' be numeric.
                    ioptions = spar(2)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Any error is swallowed, including the one raised when the folder already exists.
    ''' </summary>
    Sub MakeUpdateDir(ByVal sPath As String)
        Try
            MkDir(sPath)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub webClient_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles webClient.DownloadFileCompleted
        downloadButton.Text = "Download"
        If e.Error Is Nothing Then
            MessageBox.Show("Download Complete")
            lblDownload.Text = "File Downloaded :" & sfilename & " Version " & dVersion
            downloadButton.Text = "Run Update"
            isBusy = IStatus.isRunning

            Dim SDataPath As String
            SDataPath = GetSetting("CM+", "controls", "Datapath", "")
            Dim sUpdateDir As String
            ' Adds a separator only when needed: "C:\Data" and "C:\Data\" both give
            ' "C:\Data\Update\".
            If Microsoft.VisualBasic.Right(SDataPath, 1) <> "\" Then
                sUpdateDir = SDataPath & "\Update\"
            Else
                sUpdateDir = SDataPath & "Update\"
            End If
            MakeUpdateDir(sUpdateDir)
            ' The same name DownloadPayrollUpdate used for the TEMP file, e.g. "Setup3.exe".
            Dim sfullname As String = sfilename & dVersion & ".exe"

            ' File.Copy without overwrite fails if the target exists, so the old copy is removed
            ' first. A failed delete then shows up as the copy's error message.
            If System.IO.File.Exists(sUpdateDir & sfullname) Then
                Try
                    File.Delete(sUpdateDir & sfullname)
                Catch ex As Exception
                End Try
            End If
            Try
                File.Copy(Environ("TEMP") & "\" & sfullname, sUpdateDir & sfullname)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            lblLocation.Text = sUpdateDir & sfullname
            ' Presets the dialog that BtnSave_Click opens.
            SaveDownloadtoNewLocation.Filter = "Setup files (*.exe)|*.exe"
            SaveDownloadtoNewLocation.FilterIndex = 1
            SaveDownloadtoNewLocation.InitialDirectory = sUpdateDir
            BtnDetails.Visible = True

        Else
            ' Back to idle, so the next button click retries the download.
            BtnDetails.Visible = False
            isBusy = IStatus.isNothing
            MessageBox.Show("Download Not Complete: " & e.Error.Message)

        End If

    End Sub
    Private Sub webClient_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles webClient.DownloadProgressChanged

        downloadProgressBar.Value = e.ProgressPercentage
        lblPercentage.Text = e.ProgressPercentage & "%"
        Me.Text = lblPercentage.Text
        ' The K figures are whole kilobytes: 512000 of 1048576 bytes shows "500K of 1024K".
        If e.TotalBytesToReceive <> 0 Then
            lblOf.Text = Format(e.BytesReceived / 1024, "0") & "K of " & Format(e.TotalBytesToReceive / 1024, "0") & "K"
        End If

    End Sub


    Private Sub downloadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles downloadButton.Click
        Select Case isBusy
            Case IStatus.isdownloading
                webClient.CancelAsync()
                isBusy = IStatus.isNothing
                downloadButton.Text = "Download"
                lblDownload.Text = "Cancelled"
            Case IStatus.isRunning
                Dim sfullname As String = sfilename & dVersion & ".exe"
                ' Runs the TEMP copy, not the one placed in the Update folder.
                If System.IO.File.Exists(Environ("TEMP") & "\" & sfullname) Then
                    ShellUpdate(Environ("TEMP") & "\" & sfullname, "")
                End If
            Case IStatus.isNothing
                If sfilename <> "" Then
                    DownloadPayrollUpdate("http://updates.example/registrations/Docs/" & sfilename & ".exe")
                End If
        End Select

    End Sub

    ''' <summary>
    ''' The URL omits the version, but the local file name includes it. Only URI format errors are
    ''' caught, and the state changes only after the download call returns.
    ''' </summary>
    Private Sub DownloadPayrollUpdate(ByVal Url As String)

        Try
            Dim downloadUri As Uri = New Uri(Url)
            lblDownload.Text = "Trying to download file:" & sfilename & " Version " & dVersion
            downloadProgressBar.Value = 0
            Dim TempPath As String = Environ("TEMP")
            ' Returns at once. Progress and completion arrive through the two webClient handlers
            ' above.
            webClient.DownloadFileAsync(downloadUri, TempPath & "\" & sfilename & dVersion & ".exe")

            lblDownload.Text = "Downloading :" & sfilename & " Version " & dVersion
            downloadButton.Text = "Cancel"

            isBusy = IStatus.isdownloading


        Catch ex As System.UriFormatException
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Activated fires each time the form regains focus; the bDownloading guard in DownloadFile
    ''' prevents repeat starts.
    ''' </summary>
    Private Sub WebClientProgressForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        DownloadFile()
    End Sub
    ''' <summary>
    ''' Close frees only this Process object's resources. The started update keeps running and is
    ''' not awaited.
    ''' </summary>
    Sub ShellUpdate(ByVal ProcessPath As String, ByVal Arguments As String)
        Try
            Dim Process As New Process
            Process.StartInfo.Arguments = Arguments
            Process.StartInfo.FileName = ProcessPath
            Process.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            Process.Start()
            Process.Close()
        Catch ex As Exception
            MessageBox.Show("Could not start process " & ProcessPath & "  " & ex.Message.ToString())

        End Try
    End Sub
    ''' <summary>
    ''' Starts compact, with the location panel hidden.
    ''' </summary>
    Private Sub WebClientProgressForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Height = 162
        Populatefromcmdargs()
        DownloadFile()
    End Sub
    Private Sub DownloadFile()
        If bDownloading = False Then
            If sfilename <> "" Then
                bDownloading = True
                DownloadPayrollUpdate("http://updates.example/registrations/Docs/" & sfilename & ".exe")
            End If
        End If
    End Sub
    Private Sub BtnSave_Click(sender As System.Object, e As System.EventArgs) Handles BtnSave.Click
        If Me.SaveDownloadtoNewLocation.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Skips copying a file onto itself.
            If lblLocation.Text <> SaveDownloadtoNewLocation.FileName Then
                Dim sNewFileName As String
                sNewFileName = SaveDownloadtoNewLocation.FileName
                CopyFile(lblLocation.Text, sNewFileName)
            End If
        End If
    End Sub
    Private Sub CopyFile(ByVal sOrgFile As String, ByVal sNewFile As String)
        If System.IO.File.Exists(sNewFile) = True Then
            Try
                File.Delete(sNewFile)
            Catch ex As Exception
            End Try
        End If
        Try
            File.Copy(sOrgFile, sNewFile)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Heights 247 and 171 show or hide the location controls below.
    ''' </summary>
    Private Sub ShowDownloadLocation(ByVal bvisible As Boolean)
        If bvisible = True Then
            Me.Height = 247
            Me.Refresh()
        Else
            Me.Height = 171
            Me.Refresh()
        End If
        LblLocationHdr.Visible = bvisible
        lblLocation.Visible = bvisible
        BtnSave.Visible = bvisible
    End Sub
    Private Sub BtnDetails_Click(sender As System.Object, e As System.EventArgs) Handles BtnDetails.Click
        ' The caption text itself is the toggle state, so both strings must stay exactly as
        ' written.
        If BtnDetails.Text = "Details >>>" Then
            BtnDetails.Text = "Hide <<<"
            ShowDownloadLocation(True)

        Else
            BtnDetails.Text = "Details >>>"
            ShowDownloadLocation(False)
        End If
    End Sub
End Class
