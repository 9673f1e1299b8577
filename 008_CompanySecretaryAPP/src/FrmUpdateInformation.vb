''' <summary>
''' Says which new version is available (the build number the update check found, in lversion).
''' </summary>
Public Class FrmUpdateInformation

    ''' <summary>
    ''' Holds the build number passed in through lversion. Set it before the form loads, because
    ''' Load reads it only once to build the message.
    ''' </summary>
    Private _lversion As Long

    Public Property lversion() As Long
        Get
            Return _lversion
        End Get
        Set(ByVal value As Long)
            _lversion = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager
    End Sub

    Private Sub FrmUpdateInformation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shows the found build and the running version, separated by a blank line. An unset
        ' lversion reads as build 0.
        lbl_Message.Text = "A new update of Practice Manager is available (build " & _lversion.ToString & ")." & vbCrLf & vbCrLf & _
            "You have " & My.Application.Info.Version.ToString & "."
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

End Class
