' Defines control fields, private state and disposal for a Windows Forms screen derived from
' frm_Master_Basic.
Imports ClientManager_BLL
Imports ClientManager_DAL

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSAIL
    Inherits frm_Master_Basic

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose (disposing True), and the container
        ' is Nothing when the form holds no designer components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs either way, after this form's own cleanup.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents cb_RegOfPSCs_CH_EH As CheckBox
    Friend WithEvents cb_RegOfPSCs_CH_Ind As CheckBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents btn_EditCHStatus As Button
    Friend WithEvents lbl_DisableCH As Label
    Friend WithEvents pnl_4 As Panel
    Friend WithEvents cb_ReportToMembers_Ind As CheckBox
    Friend WithEvents cb_RegisterOfInterests_Ind As CheckBox
    Friend WithEvents pnl_3 As Panel

    ''' <summary>
    ''' Each field starts at its type's default until assigned.
    ''' </summary>
    Private oClientAdds As ClsClientAddresses

    Private enTabView As TabView

    Private bEFileDisabled As Boolean
End Class
