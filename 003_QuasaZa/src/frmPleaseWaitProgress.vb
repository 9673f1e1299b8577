Imports System.Windows.Forms
Imports System.ComponentModel

Public Class frmPleaseWaitProgress
    ''' <summary>
    ''' Signature of the work the form runs on its background worker; the worker itself is passed
    ''' last so the work can report progress through it.
    ''' </summary>
    Delegate Sub ToProcess(ByRef Fileinfo As clsFileInfo, ByRef Client As System.Net.WebClient, ByVal Username As String, ByVal Pasword As String, ByVal Test As Boolean, ByVal Usercode As String, ByVal Convert As Boolean, ByVal Last As Boolean, ByVal Multiple As Boolean, ByRef BkgWk As System.ComponentModel.BackgroundWorker)
    Event PleaseWaitCancelled()
    Private myProcess As ToProcess
    Private m_Fileinfo As clsFileInfo
    Private m_Client As System.Net.WebClient
    Private m_Username As String
    Private m_Password As String
    Private m_Test As Boolean
    Private m_Usercode As String
    Private m_Convert As Boolean
    Private m_Last As Boolean
    Private m_Multiple As Boolean
    ''' <summary>
    ''' Guards the Activated handler, which fires each time the form regains focus, so the work
    ''' starts only once.
    ''' </summary>
    Private m_Activated As Boolean = False

    ''' <summary>
    ''' Only stores the arguments; nothing runs until the form is first activated.
    ''' </summary>
    Public Sub New(ByVal TheProcess As ToProcess, ByRef Fileinfo As clsFileInfo, ByRef Client As System.Net.WebClient, ByVal Username As String, ByVal Password As String, ByVal Test As Boolean, ByVal Usercode As String, ByVal Convert As Boolean, ByVal Last As Boolean, ByVal Multiple As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        myProcess = TheProcess
        m_Fileinfo = Fileinfo
        m_Client = Client
        m_Username = Username
        m_Password = Password
        m_Test = Test
        m_Usercode = Usercode
        m_Convert = Convert
        m_Last = Last
        m_Multiple = Multiple

    End Sub

    ''' <summary>
    ''' Disables the button so the event is raised at most once, and leaves handling the cancel to
    ''' subscribers.
    ''' </summary>
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        btn_Cancel.Enabled = False
        Label2.Text = "Cancelling Upload"
        RaiseEvent PleaseWaitCancelled()
    End Sub

    Private Sub frmPleaseWaitProgress_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If m_Activated = False Then
            m_Activated = True
            ' Pumps pending messages, such as the form's first paint, before the worker starts.
            Application.DoEvents()
            bgw_Process.RunWorkerAsync()

            ' Busy-waits while pumping messages, so progress updates and Cancel clicks are still
            ' handled on the UI thread.
            While bgw_Process.IsBusy = True
                Application.DoEvents()
            End While

            ' Closes the form as soon as the worker finishes, whether it succeeded or not.
            Me.Close()

        End If
    End Sub

    Private Sub bgw_Process_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgw_Process.DoWork
        ' Runs on the worker thread with the values saved by the constructor.
        myProcess(m_Fileinfo, m_Client, m_Username, m_Password, m_Test, m_Usercode, m_Convert, m_Last, m_Multiple, bgw_Process)

    End Sub

    Private Sub bgw_Process_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgw_Process.ProgressChanged
        ' Progress value 1 means conversion; any other value, such as 50, shows the upload
        ' message.
        If e.ProgressPercentage = 1 Then
            Label2.Text = "Converting file to PDF"
        Else
            Label2.Text = "File is uploading"
        End If

    End Sub

    Private Sub frmPleaseWaitProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
