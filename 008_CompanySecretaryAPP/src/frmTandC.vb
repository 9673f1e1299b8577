''' <summary>
''' Shows the licence terms from an RTF file in the folder held by the exePath registry setting.
''' With ShowAsAgreement off, the form is a read-only viewer. With ShowAsAgreement set before the
''' form loads, it becomes an agreement with accept and close buttons, and it refuses to close until
''' one is pressed. Accepting records the agreement through the business layer. Closing sets
''' ExitApplication so the caller can quit.
''' </summary>
Public Class frmTandC
    Private m_ShowAsAgreement As Boolean = False
    Private m_NoRTF As Boolean = False
    Private m_ChoiceMade As Boolean = False
    Private m_ExitApp As Boolean = False

    Public Property ShowAsAgreement() As Boolean
        Get
            Return m_ShowAsAgreement
        End Get
        Set(ByVal Value As Boolean)
            m_ShowAsAgreement = Value
        End Set
    End Property

    Public ReadOnly Property ExitApplication() As Boolean
        Get
            ' Outside agreement mode the close button is hidden, so this is False whatever
            ' m_ExitApp holds.
            If m_ShowAsAgreement Then
                Return m_ExitApp
            Else
                Return False
            End If
        End Get
    End Property

    Private Sub frmTandC_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' This blocks the title-bar close and every other close until a button sets m_ChoiceMade.
        If m_ShowAsAgreement And Not m_ChoiceMade Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmTandC_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        If (m_ShowAsAgreement = False) Then
            pnlButtons.Visible = False
            RTB.Dock = DockStyle.Fill
        End If

        Dim strPath As String = GetSetting("CM+", "Controls", "exePath", "")

        ' A separator is added only when missing, so "C:\App" and "C:\App\" both become
        ' "C:\App\licencedownload.rtf".
        If Not strPath.EndsWith("\") Then
            strPath += "\licencedownload.rtf"
        Else
            strPath += "licencedownload.rtf"
        End If

        If System.IO.File.Exists(strPath) Then
            RTB.LoadFile(strPath)
        Else
            ' If the downloaded copy is absent, the form falls back to licence.rtf in the same
            ' folder.
            strPath = GetSetting("CM+", "Controls", "exePath", "")

            If Not strPath.EndsWith("\") Then
                strPath += "\licence.rtf"
            Else
                strPath += "licence.rtf"
            End If

            If System.IO.File.Exists(strPath) Then
                RTB.LoadFile(strPath)
            Else
                m_NoRTF = True
                ' In agreement mode this close is cancelled by FormClosing, because no choice has
                ' been made yet.
                Me.Close()
            End If
        End If

    End Sub

    Private Sub btn_Accept_Click(sender As System.Object, e As System.EventArgs) Handles btn_Accept.Click
        ClientManager_BLL.System_InfoBLL.Set_Agreement_Accept_Flag(True)
        m_ExitApp = False
        m_ChoiceMade = True
        Me.Close()
    End Sub

    Private Sub btn_Close_Click(sender As System.Object, e As System.EventArgs) Handles btn_Close.Click
        m_ExitApp = True
        m_ChoiceMade = True
        Me.Close()
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.Resources.PracticeManager
    End Sub
End Class
