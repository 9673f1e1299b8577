' Holds the reports form's state as private fields: a Crystal Reports document, staff and job
' lists, the chosen client and tree node, and Boolean flags for loading and for which views are
' showing.
Imports ClientManager_BLL.clsWorkType
Imports ClientManager_BLL.SpecialUsers

Imports Shared_Procedures

Imports CrystalDecisions.CrystalReports.Engine
Imports ClientManager_BLL

Partial Public Class frmReports

#Region "Variables"

    Private fLstAccountants As List(Of AssignedToItem)
    ''' <summary>
    ''' Typed as the Crystal Reports engine's ReportDocument class.
    ''' </summary>
    Private fReportDocument As ReportDocument
    Private fFormula As String
    Private fSelectedReport As ReportName    'The current report selected
    Private fLstJobs As List(Of clsServiceItem)
    Private fSelectedClientID As String
    Private fSelectedNode As System.Windows.Forms.TreeNode
    Private bSelectedAllClients As Boolean
    Private bReportViewShowing As Boolean
    Private bCriteriaShowing As Boolean
    Private eView As ReportViewer
    Private bLoading As Boolean
    Private fLstAllStaff As List(Of AssignedToItem)
    Private fReportFileString As String
    Private fDicParams As Dictionary(Of String, Object)
    Private f As Object

#End Region
End Class
