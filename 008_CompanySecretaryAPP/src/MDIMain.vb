<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MDIMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lbl_ZIPCloudTax As System.Windows.Forms.Label
    Friend WithEvents btn_ImportZIPCloud As System.Windows.Forms.Button
    Friend WithEvents btn_Export As System.Windows.Forms.Button
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' ImageList1 follows the same index rule as il_OtherMods.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents rbtn_VATF As Janus.Windows.Ribbon.ButtonCommand


#Region "Private Variables"

    Private sHelpFile As String


    'Forms to be displayed in a panel
    ''' <summary>
    ''' Each field holds at most one instance. A form that has been closed is disposed and cannot be
    ''' shown again, so IsDisposed tells a usable instance from a stale one.
    ''' </summary>
    Private frmShowTimesheets As frmTimesheetGridView
    Private frmShowBillings As frmBillingView
    Private frmShowReports As frmReports

    Private dtToday As DataTable
    Private dtUnassigned As DataTable
    Private dtAppDeadlines As DataTable

    Private m_ReminderForm As ReminderForm
    ''' <summary>
    ''' An unassigned DateTime field holds DateTime.MinValue, which is earlier than any real
    ''' timestamp.
    ''' </summary>
    Private m_TasksLastRead As DateTime
    Private m_MergeSet As DataTable
    Private m_DiaryList As List(Of ClientManager_BLL.AssignedToItem)
    Private m_ATU() As ClientManager_BLL.UserWhoCanSeeMyDiary

    ''' <summary>
    ''' A StreamReader keeps its underlying stream open until Close or Dispose is called. Holding
    ''' one in a field keeps the file handle open beyond the method that created it.
    ''' </summary>
    Private m_Stream As IO.StreamReader
    ''' <summary>
    ''' This reader follows the same open-handle rule as m_Stream.
    ''' </summary>
    Private m_UserStream As IO.StreamReader
    ''' <summary>
    ''' This reader follows the same open-handle rule as m_Stream.
    ''' </summary>
    Private m_UpgradeStream As IO.StreamReader
    Private m_CurrentForm As CurrentView

    Private lNewversion As Long

    Private cmdbPath As String
    Private m_LastSelectedTab As String

    ''' <summary>
    ''' Public, so any code holding this form can replace the dialog or close it. A closed modeless
    ''' dialog is disposed, and IsDisposed shows whether the reference is still usable.
    ''' </summary>
    Public frmShowUpdateDialog As frmUpdateDialog

    ''' <summary>
    ''' This field is Nothing until a New List is assigned, so calling Add or reading Count before
    ''' that throws.
    ''' </summary>
    Private m_lstReadline As List(Of String)

    ''' <summary>
    '''  Flag to tell if the form has been closed/disposed yet
    '''  This is to prevent a race condition of the form being displayed in the timers tick
    ''' </summary>
    Private m_bFormClosed As Boolean

    Private bsaveusersetting As Boolean

#End Region


End Class
