' Designer-generated part of a Windows Forms form: it releases the designer's component container
' when the form is disposed and declares the ribbon commands, panels, labels, text box and status
' strip as WithEvents fields. It also holds the form's private state: client numbers and
' identifiers, lists of selected clients, salutation and email text, signature paths, task and
' recurrence settings, and DataTables of client data.
Imports ClientManager_BLL.SalutationFunctions
Imports ClientManager_BLL
Imports ClientManager_DAL

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCommunicationsCommunicator
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base Form still dispose its own handles and controls even if
        ' disposing the component container throws.
        Try
            ' Components are released only on an explicit Dispose call, not during finalization;
            ' the Nothing check covers a form whose designer never created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these WithEvents lets event handlers elsewhere in the class attach to them through
    ''' Handles clauses, and re-attach if a field is reassigned.
    ''' </summary>
    Friend WithEvents RibbonGroup1 As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents btn_Template As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btn_Attach As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents RibbonGroup2 As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents btn_Print As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btn_Process As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents RibbonGroup3 As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents btn_Save As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btn_Close As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents pnlSubject As System.Windows.Forms.Panel
    Friend WithEvents pnlEditor As System.Windows.Forms.Panel
    Friend WithEvents btn_Reminder As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents tb_TemplatePath As System.Windows.Forms.Label
    Friend WithEvents btn_Process2 As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents dd_StandardMerge As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents dd_Openspace As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents lbl_SalutaionDefault As System.Windows.Forms.Label
    Friend WithEvents tb_SalutaionDefault As System.Windows.Forms.TextBox
    Friend WithEvents rbtn_EmailPreview As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_Salutation As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lbl_MailMergeStatus As System.Windows.Forms.ToolStripStatusLabel

#Region "    Variables "

    ''' <summary>
    ''' Until assigned, the numeric fields hold 0, the Booleans False, and the strings, lists and
    ''' objects Nothing, so readers must check for Nothing before use.
    ''' </summary>
    Private m_Client_No As Long
    Private m_Communication As absCommunication
    Private m_Communicator As clsCommunicationCommunicator
    Private m_Shared As ClientManager_BLL.SharedFunctions
    Private m_Crystal As clsViewReport
    Private m_ClientID As String
    Private m_ClientName As String
    Private m_MergeSet As Boolean
    Private m_Html As String
    Private m_ClientIDs As List(Of Long)
    Private m_SelectedClientsStr As String
    Private m_SelectedExtra As List(Of stcSelectedClients)
    Private m_SelectedEmail As String
    Private m_SelectedSalutation As String
    Private m_SelectedNoEmail As List(Of stcSelectedClients)
    Private m_SelectedSalutations As List(Of String)
    Private m_SelectedNoSalutation As List(Of stcSelectedClients)
    Private m_DT_Clients As DataTable
    Private bFlag As Boolean
    Private m_SignaturePath As String
    Private m_fileSignature As String
    Private m_OriginMemo As String
    Private m_Task As absTask
    Private m_Saved As Boolean
    Private m_AssigntoStandard As Boolean
    Private m_Occurs As String
    Private m_Frequency As String
    Private m_Fyears As Long
    ''' <summary>
    ''' A Date field defaults to Date.MinValue, which code reading it can test to tell whether a
    ''' limit was ever set.
    ''' </summary>
    Private m_UPTO As Date
    Private m_FromTask As Boolean
    Private m_RepID As String
    Private m_OSUsername As String
    Private m_SendToOpenspace As Boolean
    ''' <summary>
    ''' These three tables come from the typed ds_ClientManager dataset and expose strongly typed
    ''' rows; m_individualTable below is a plain DataTable whose columns are reached by name.
    ''' </summary>
    Private m_contactTable As ClientManager_DAL.ds_ClientManager.ContactDataTable
    Private m_clientstoreTable As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable
    Private m_companyTable As ClientManager_DAL.ds_ClientManager.ClientCompanyFieldsDataTable

    Private m_individualTable As DataTable

#End Region

End Class
