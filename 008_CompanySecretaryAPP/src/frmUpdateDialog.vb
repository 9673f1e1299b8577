''' <summary>
''' Told of a database update. UpgradeFlag 1: an upgrade is under way or waiting (another
''' workstation holds the upgrade lock), so Practice Manager stops here and the user is asked to
''' close and start again once it is done. UpgradeFlag 0: the update has been applied by another
''' workstation; a message, then work goes on.
''' </summary>
Public Class frmUpdateDialog

    Private _UpgradeFlag As Integer

    Public Property UpgradeFlag() As Integer
        Get
            Return _UpgradeFlag
        End Get
        Set(ByVal value As Integer)
            _UpgradeFlag = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager
    End Sub

    Private Sub frmUpdateDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If _UpgradeFlag = 1 Then
            lbl_Message.Text = "Practice Manager is being updated." & vbCrLf & vbCrLf & _
                "Please close Practice Manager on this workstation and start it again once the update has finished."
            btn_OK.Text = "&Close"
        Else
            lbl_Message.Text = "Practice Manager has been updated by another workstation." & vbCrLf & vbCrLf & _
                "You can carry on working."
            btn_OK.Text = "&OK"
        End If
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
