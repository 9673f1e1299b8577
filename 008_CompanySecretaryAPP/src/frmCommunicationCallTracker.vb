''' <summary>
''' Times a phone call and turns it into a text log. Start records the local start time and runs a
''' 100 ms timer that keeps the mm:ss duration label current, and Stop halts it and stamps the end
''' time. Transfer stops any running timing, builds CallLog from the three labels and the notes box,
''' clears the dirty flag and hides the form rather than closing it, so CallLog stays readable
''' afterwards. Closing while a started call is untransferred asks whether to transfer, and
''' answering Yes cancels the close.
''' </summary>
Public Class frmCommunicationCallTracker

#Region "Variables"
    ''' <summary>
    ''' Set by Start and read on every tick to work out the elapsed time.
    ''' </summary>
    Private tLogStartTime As DateTime
    Private bStart As Boolean = False

    Private m_CallLog As String = String.Empty
    Public ReadOnly Property CallLog() As String
        Get
            Return m_CallLog
        End Get
    End Property

    ''' <summary>
    ''' Set by Start and cleared only by Transfer; it decides whether closing shows the prompt.
    ''' </summary>
    Private m_IsDirty As Boolean = False
#End Region

#Region "Form Control"
    Private Sub CallTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CallTimer.Tick

        Dim lTotalSec As Long
        Dim lMin As Long

        lTotalSec = DateDiff("s", tLogStartTime, Now.ToLocalTime)

        If lTotalSec >= 60 Then

            ' For example, 125 seconds gives 125 \ 60 = 2 minutes and 125 - 120 = 5 seconds, shown
            ' as "02:05".
            lMin = lTotalSec \ 60
            lblDurationValue.Text = Format(lMin, "00:") & Format(lTotalSec - lMin * 60, "00")
        Else
            ' lMin is still zero on this path, so this shows "00:" followed by the seconds.
            lblDurationValue.Text = Format(lMin, "00:") & Format(lTotalSec, "00")

        End If
    End Sub
    Private Sub StopTheTimer()
        CallTimer.Enabled = False
        bStart = False
        lblEndValue.Text = Now.ToLocalTime.ToString
    End Sub
    Private Sub btn_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Stop.Click
        StopTheTimer()
    End Sub
    Private Sub btn_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Start.Click
        bStart = True
        m_IsDirty = True
        tLogStartTime = Now.ToLocalTime
        lblStartValue.Text = tLogStartTime.ToString
        lblEndValue.Text = ""
        CallTimer.Interval = 100
        CallTimer.Enabled = True
    End Sub

    Private Sub btn_Transfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Transfer.Click

        If bStart Then
            StopTheTimer()
        End If
        ' If Start was never pressed, the start and end lines are empty and the duration is the
        ' "00:00" set on load.
        Dim lInfo As String = "Call Log :" & vbNewLine
        lInfo &= " Started :" & lblStartValue.Text & vbNewLine
        lInfo &= " Ended :" & lblEndValue.Text & vbNewLine
        lInfo &= " Duration :" & lblDurationValue.Text & vbNewLine & vbNewLine
        lInfo &= " Regarding :" & tb_Notes.Text
        m_CallLog = lInfo
        m_IsDirty = False
        Hide()
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        If bStart Then
            StopTheTimer()
        End If
        Me.Close()
    End Sub
    Private Sub frmCommunicationCallTracker_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If m_IsDirty Then
            If MsgBox("You have started a call track would you like to transfer to the open communication?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Call Tracking") = MsgBoxResult.Yes Then
                ' Answering No lets the form close and leaves CallLog unchanged.
                e.Cancel = True
                Exit Sub
            End If
        End If

    End Sub
    Private Sub frmCommunicationCallTracker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblStartValue.Text = ""
        lblEndValue.Text = ""
        lblDurationValue.Text = "00:00"
    End Sub

#End Region

    Public Sub New()

        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager
    End Sub
End Class
