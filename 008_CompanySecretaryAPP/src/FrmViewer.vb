' Hosts a Crystal Reports viewer on a form and holds the clsViewReport object that callers assign
' through ReportView before showing it.
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class FrmViewer

    Dim _ReportView As clsViewReport

    Public Property ReportView() As clsViewReport
        Get
            Return _ReportView
        End Get
        Set(ByVal value As clsViewReport)
            Me._ReportView = value
        End Set
    End Property

    Private Sub crviewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles crviewer.Load

    End Sub

    Private Sub crviewer_ReportRefresh(ByVal source As Object, ByVal e As CrystalDecisions.Windows.Forms.ViewerEventArgs) Handles crviewer.ReportRefresh

    End Sub

    ''' <summary>
    ''' Designer controls must exist before anything else touches the form, so the icon is set only
    ''' after InitializeComponent.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager
    End Sub
End Class
