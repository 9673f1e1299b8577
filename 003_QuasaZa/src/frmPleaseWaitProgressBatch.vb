Imports System.ComponentModel
Imports System.IO
Imports System.Net

Partial Public Class frmPleaseWaitProgressBatch

#Region " Members "
    ''' <summary>
    ''' Holds either a ToProcess or a ToBatchProcess; its type decides which fields were set and
    ''' whether progress text changes.
    ''' </summary>
    Private myProcess As Object
    Private m_Fileinfo As clsFileInfo
    Private m_Client As WebClient
    Private m_Username As String
    Private m_Password As String
    Private m_Test As Boolean
    Private m_Usercode As String
    Private m_Convert As Boolean
    Private m_Last As Boolean
    Private m_Multiple As Boolean
    Private m_Activated As Boolean = False
    Private m_FileList As List(Of clsFileInfo)
#End Region

#Region " Events "
    Public Event PleaseWaitCancelled()
#End Region

#Region " Delegates "
    Public Delegate Sub ToProcess(ByRef Fileinfo As clsFileInfo, ByRef Client As WebClient, ByVal Username As String, _
                            ByVal Pasword As String, ByVal Test As Boolean, ByVal Usercode As String, _
                            ByVal Convert As Boolean, ByVal Last As Boolean, ByVal Multiple As Boolean, _
                            ByRef BkgWk As BackgroundWorker)

    Public Delegate Sub ToBatchProcess(ByRef FileList As List(Of clsFileInfo), ByRef BkgWk As BackgroundWorker)

#End Region

#Region " Methods "
    Public Sub New(ByVal TheProcess As ToBatchProcess, ByRef FileList As List(Of clsFileInfo))
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.myProcess = TheProcess
        m_FileList = FileList
        AddHandler bgw_Process.DoWork, AddressOf bgw_Process_DoWork
    End Sub

    Public Sub New(ByVal TheProcess As ToProcess, ByRef Fileinfo As clsFileInfo, ByRef Client As WebClient, ByVal Username As String, _
                            ByVal Password As String, ByVal Test As Boolean, ByVal Usercode As String, _
                            ByVal Convert As Boolean, ByVal Last As Boolean, ByVal Multiple As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.myProcess = TheProcess
        m_Fileinfo = Fileinfo
        m_Client = Client
        m_Username = Username
        m_Password = Password
        m_Test = Test
        m_Usercode = Usercode
        m_Convert = Convert
        m_Last = Last
        m_Multiple = Multiple
        AddHandler bgw_Process.DoWork, AddressOf bgw_Process_DoWork

    End Sub
#End Region

#Region " Event Handlers "
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        ' Disabled so the event is raised once; this handler does not stop the worker itself.
        btn_Cancel.Enabled = False
        Label2.Text = "Cancelling Upload"
        RaiseEvent PleaseWaitCancelled()
    End Sub

    Private Sub frmPleaseWaitProgress_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated, Me.Shown
        ' Activated fires each time the dialog regains focus, so the flag starts the job only
        ' once; RunWorkerAsync throws while the worker is busy. Shown starts it where no window
        ' manager activates the dialog (Mono raises no Activated then).
        If Not m_Activated Then
            m_Activated = True
            Application.DoEvents()
            bgw_Process.RunWorkerAsync()
            ' Pumping messages keeps Cancel clicks and ProgressChanged updates working while this
            ' handler waits.
            While bgw_Process.IsBusy
                Application.DoEvents()
            End While
            ' Closes the dialog once the worker is idle, whether the job finished, failed or was
            ' cancelled.
            Me.Close()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Runs the job on the worker thread: one file (ToProcess) or the whole list (ToBatchProcess),
    ''' with the worker passed on so the job can report progress. Joined by the constructors.
    ''' </summary>
    Private Sub bgw_Process_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        If TypeOf Me.myProcess Is ToProcess Then
            CType(myProcess, ToProcess).Invoke(m_Fileinfo, m_Client, m_Username, m_Password, m_Test, m_Usercode, m_Convert, m_Last, m_Multiple, bgw_Process)
        Else
            CType(myProcess, ToBatchProcess).Invoke(m_FileList, bgw_Process)
        End If
    End Sub

    Private Sub bgw_Process_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgw_Process.ProgressChanged
        ' Batch jobs leave the label text unchanged.
        If TypeOf Me.myProcess Is ToProcess Then
            If e.ProgressPercentage = 1 Then
                '1 = Convert Waiting
                '0 = Waiting
                Label2.Text = "Converting file to PDF"
            Else
                Label2.Text = "File is uploading"
            End If
        End If
    End Sub

End Class
