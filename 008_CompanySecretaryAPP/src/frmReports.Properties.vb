' Holds the report form's client and display settings as four read/write properties over backing
' fields, and controls when the form may close. A modeless instance refuses to close while the
' main MDI window stays open, unless report debugging is switched on.
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Windows.Forms
Imports CompanySecretary_APP.CrystalReportClass
Imports System.ComponentModel
Imports CrystalDecisions.Windows.Forms
Imports Janus.Windows.GridEX

Partial Public Class frmReports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets methods of this class handle the viewer's events through Handles clauses.
    ''' </summary>
    Private WithEvents cryRptViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer

#Region "Properties"

    ''' <summary>
    ''' The setter stores the value as given, with no check for empty or null IDs.
    ''' </summary>
    Public Property SelectedClientID As String
        Get
            Return fSelectedClientID
        End Get
        Set(value As String)
            fSelectedClientID = value
        End Set
    End Property

    Public Property HasPSCs As Boolean
        Get
            Return bHasPSC
        End Get
        Set(value As Boolean)
            bHasPSC = value
        End Set
    End Property

    Public Overloads Property IsHuman As Boolean
        Get
            Return bIsHuman
        End Get
        Set(value As Boolean)
            bIsHuman = value
        End Set
    End Property

    Public Property ShowClientBased As Boolean
        Get
            Return bShowClientBased
        End Get
        Set(value As Boolean)
            bShowClientBased = value
        End Set
    End Property

#End Region


    Private Sub frmReports_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' With the debug flag set, the close is never cancelled here.
        If Not PMDebugReports Then

            ' A form shown with ShowDialog closes normally, and a modeless one closes only once
            ' the MDI parent is shutting down.
            If Not Me.Modal AndAlso Not MDIMain.MDIIsClosing Then e.Cancel = True

        End If

    End Sub

End Class
