<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommunicationsUser
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommunicationsUser))
        Dim grd_Comms_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.ribComms = New Janus.Windows.Ribbon.Ribbon()
        Me.pnlDateRange = New System.Windows.Forms.Panel()
        Me.dtp_EndDate = New System.Windows.Forms.DateTimePicker()
        Me.dtp_StartDate = New System.Windows.Forms.DateTimePicker()
        Me.lbl_RangeEnd = New System.Windows.Forms.Label()
        Me.lbl_RangeStart = New System.Windows.Forms.Label()
        Me.il_Comms = New System.Windows.Forms.ImageList(Me.components)
        Me.rtabCommunications = New Janus.Windows.Ribbon.RibbonTab()
        Me.rGrpEdit = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rbtn_CommAdd = New Janus.Windows.Ribbon.DropDownCommand()
        Me.DDLetter = New Janus.Windows.Ribbon.DropDownCommand()
        Me.DDEmail = New Janus.Windows.Ribbon.DropDownCommand()
        Me.DDPhone = New Janus.Windows.Ribbon.DropDownCommand()
        Me.DDFax = New Janus.Windows.Ribbon.DropDownCommand()
        Me.DDMeeting = New Janus.Windows.Ribbon.DropDownCommand()
        Me.rbtn_CommEdit = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rbtn_CommDelete = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rGrpRange = New Janus.Windows.Ribbon.RibbonGroup()
        Me.ContainerControlCommand2 = New Janus.Windows.Ribbon.ContainerControlCommand()
        Me.rbtn_ResetDates = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rGrpView = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rlblPages = New Janus.Windows.Ribbon.LabelCommand()
        Me.btnGrp_View = New Janus.Windows.Ribbon.ButtonGroup()
        Me.rbtn_First = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rbtn_Previous = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rbtn_Next = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rbtn_Last = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rbtn_IncludeClosed = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rGrpExport = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rbtnExcel = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_Print = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ContainerControlCommand1 = New Janus.Windows.Ribbon.ContainerControlCommand()
        Me.grd_Comms = New Janus.Windows.GridEX.GridEX()
        Me.grd_export = New Janus.Windows.GridEX.Export.GridEXExporter(Me.components)
        Me.sfd_COMMS = New System.Windows.Forms.SaveFileDialog()
        CType(Me.ribComms, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ribComms.SuspendLayout()
        Me.pnlDateRange.SuspendLayout()
        CType(Me.grd_Comms, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ribComms
        '
        Me.ribComms.BackstageMenuData = "<?xml version=""1.0"" encoding=""utf-8""?><BackstageMenu><ImageKey /><Key /><Text>F" & _
    "ile</Text></BackstageMenu>"
        Me.ribComms.ControlBoxDoubleClickAction = Janus.Windows.Ribbon.ControlBoxDoubleClickAction.MinimizeRestoreRibbon
        Me.ribComms.ControlBoxMode = Janus.Windows.Ribbon.ControlBoxMode.MinimizeAndCloseButtons
        Me.ribComms.Controls.Add(Me.pnlDateRange)
        Me.ribComms.HelpButton.Image = CType(resources.GetObject("ribComms.HelpButton.Image"), System.Drawing.Image)
        Me.ribComms.HelpButton.Key = "HelpButton"
        Me.ribComms.ImageList = Me.il_Comms
        Me.ribComms.Location = New System.Drawing.Point(0, 0)
        Me.ribComms.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ribComms.MinimizeOnDoubleClick = False
        Me.ribComms.Name = "ribComms"
        Me.ribComms.Size = New System.Drawing.Size(886, 145)
        Me.ribComms.SuperTipComponent.AutoPopDelay = 2000
        Me.ribComms.SuperTipComponent.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ribComms.SuperTipComponent.ImageList = Me.il_Comms
        Me.ribComms.TabIndex = 0
        Me.ribComms.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.rtabCommunications})
        Me.ribComms.Text = ""
        Me.ribComms.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
        '
        'pnlDateRange
        '
        Me.pnlDateRange.BackColor = System.Drawing.Color.Transparent
        Me.pnlDateRange.Controls.Add(Me.dtp_EndDate)
        Me.pnlDateRange.Controls.Add(Me.dtp_StartDate)
        Me.pnlDateRange.Controls.Add(Me.lbl_RangeEnd)
        Me.pnlDateRange.Controls.Add(Me.lbl_RangeStart)
        Me.pnlDateRange.Location = New System.Drawing.Point(124, 58)
        Me.pnlDateRange.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnlDateRange.Name = "pnlDateRange"
        Me.pnlDateRange.Size = New System.Drawing.Size(400, 29)
        Me.pnlDateRange.TabIndex = 4
        '
        'dtp_EndDate
        '
        Me.dtp_EndDate.Location = New System.Drawing.Point(243, 5)
        Me.dtp_EndDate.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dtp_EndDate.Name = "dtp_EndDate"
        Me.dtp_EndDate.Size = New System.Drawing.Size(145, 22)
        Me.dtp_EndDate.TabIndex = 3
        '
        'dtp_StartDate
        '
        Me.dtp_StartDate.Location = New System.Drawing.Point(53, 5)
        Me.dtp_StartDate.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dtp_StartDate.Name = "dtp_StartDate"
        Me.dtp_StartDate.Size = New System.Drawing.Size(147, 22)
        Me.dtp_StartDate.TabIndex = 2
        '
        'lbl_RangeEnd
        '
        Me.lbl_RangeEnd.AutoSize = True
        Me.lbl_RangeEnd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.lbl_RangeEnd.Location = New System.Drawing.Point(208, 9)
        Me.lbl_RangeEnd.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_RangeEnd.Name = "lbl_RangeEnd"
        Me.lbl_RangeEnd.Size = New System.Drawing.Size(22, 14)
        Me.lbl_RangeEnd.TabIndex = 1
        Me.lbl_RangeEnd.Text = "To"
        '
        'lbl_RangeStart
        '
        Me.lbl_RangeStart.AutoSize = True
        Me.lbl_RangeStart.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.lbl_RangeStart.Location = New System.Drawing.Point(5, 9)
        Me.lbl_RangeStart.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_RangeStart.Name = "lbl_RangeStart"
        Me.lbl_RangeStart.Size = New System.Drawing.Size(38, 14)
        Me.lbl_RangeStart.TabIndex = 0
        Me.lbl_RangeStart.Text = "From"
        '
        'il_Comms
        '
        Me.il_Comms.ImageStream = CType(resources.GetObject("il_Comms.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.il_Comms.TransparentColor = System.Drawing.Color.Transparent
        Me.il_Comms.Images.SetKeyName(0, "paperclip4_black.png")
        Me.il_Comms.Images.SetKeyName(1, "mail_mark_read.png")
        Me.il_Comms.Images.SetKeyName(2, "email3.png")
        Me.il_Comms.Images.SetKeyName(3, "phone.png")
        Me.il_Comms.Images.SetKeyName(4, "kdeprintfa3x.png")
        Me.il_Comms.Images.SetKeyName(5, "users_two.png")
        '
        'rtabCommunications
        '
        Me.rtabCommunications.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.rGrpEdit, Me.rGrpRange, Me.rGrpView, Me.rGrpExport})
        Me.rtabCommunications.Key = "rtabCommunications"
        Me.rtabCommunications.Name = "rtabCommunications"
        Me.rtabCommunications.Text = "Communications"
        '
        'rGrpEdit
        '
        Me.rGrpEdit.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rbtn_CommAdd, Me.rbtn_CommEdit, Me.rbtn_CommDelete})
        Me.rGrpEdit.DialogButtonSuperTipSettings.ImageListProvider = Me.rGrpEdit
        Me.rGrpEdit.Key = "rGrpEdit"
        Me.rGrpEdit.Name = "rGrpEdit"
        Me.rGrpEdit.Text = "Edit"
        '
        'rbtn_CommAdd
        '
        Me.rbtn_CommAdd.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.DDLetter, Me.DDEmail, Me.DDPhone, Me.DDFax, Me.DDMeeting})
        Me.rbtn_CommAdd.Image = CType(resources.GetObject("rbtn_CommAdd.Image"), System.Drawing.Image)
        Me.rbtn_CommAdd.Key = "rbtn_CommAdd"
        Me.rbtn_CommAdd.Name = "rbtn_CommAdd"
        Me.rbtn_CommAdd.Text = "Add"
        '
        'DDLetter
        '
        Me.DDLetter.ImageIndex = 1
        Me.DDLetter.Key = "Letter"
        Me.DDLetter.Name = "DDLetter"
        Me.DDLetter.Text = "Letter"
        '
        'DDEmail
        '
        Me.DDEmail.ImageIndex = 2
        Me.DDEmail.Key = "Email"
        Me.DDEmail.Name = "DDEmail"
        Me.DDEmail.Text = "Email"
        '
        'DDPhone
        '
        Me.DDPhone.ImageIndex = 3
        Me.DDPhone.Key = "Phone"
        Me.DDPhone.Name = "DDPhone"
        Me.DDPhone.Text = "Phone"
        '
        'DDFax
        '
        Me.DDFax.ImageIndex = 4
        Me.DDFax.Key = "Fax"
        Me.DDFax.Name = "DDFax"
        Me.DDFax.Text = "Fax"
        '
        'DDMeeting
        '
        Me.DDMeeting.ImageIndex = 5
        Me.DDMeeting.Key = "Meeting"
        Me.DDMeeting.Name = "DDMeeting"
        Me.DDMeeting.Text = "Meeting"
        '
        'rbtn_CommEdit
        '
        Me.rbtn_CommEdit.Image = CType(resources.GetObject("rbtn_CommEdit.Image"), System.Drawing.Image)
        Me.rbtn_CommEdit.Key = "rbtn_CommEdit"
        Me.rbtn_CommEdit.Name = "rbtn_CommEdit"
        Me.rbtn_CommEdit.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rbtn_CommEdit.Text = "Edit"
        '
        'rbtn_CommDelete
        '
        Me.rbtn_CommDelete.Image = CType(resources.GetObject("rbtn_CommDelete.Image"), System.Drawing.Image)
        Me.rbtn_CommDelete.Key = "rbtn_CommDelete"
        Me.rbtn_CommDelete.Name = "rbtn_CommDelete"
        Me.rbtn_CommDelete.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rbtn_CommDelete.Text = "Delete"
        '
        'rGrpRange
        '
        Me.rGrpRange.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ContainerControlCommand2, Me.rbtn_ResetDates})
        Me.rGrpRange.DialogButtonSuperTipSettings.ImageListProvider = Me.rGrpRange
        Me.rGrpRange.Key = "rGrpRange"
        Me.rGrpRange.Name = "rGrpRange"
        Me.rGrpRange.Text = "Date Range"
        '
        'ContainerControlCommand2
        '
        Me.ContainerControlCommand2.Control = Me.pnlDateRange
        Me.ContainerControlCommand2.ControlWidth = 400
        Me.ContainerControlCommand2.Key = "ContainerControlCommand2"
        Me.ContainerControlCommand2.Name = "ContainerControlCommand2"
        '
        'rbtn_ResetDates
        '
        Me.rbtn_ResetDates.Image = CType(resources.GetObject("rbtn_ResetDates.Image"), System.Drawing.Image)
        Me.rbtn_ResetDates.Key = "rbtn_ResetDates"
        Me.rbtn_ResetDates.Name = "rbtn_ResetDates"
        Me.rbtn_ResetDates.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rbtn_ResetDates.Text = "Reset Dates"
        '
        'rGrpView
        '
        Me.rGrpView.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rlblPages, Me.btnGrp_View, Me.rbtn_IncludeClosed})
        Me.rGrpView.DialogButtonSuperTipSettings.ImageListProvider = Me.rGrpView
        Me.rGrpView.Key = "rGrpView"
        Me.rGrpView.Name = "rGrpView"
        Me.rGrpView.Text = "View"
        '
        'rlblPages
        '
        Me.rlblPages.Key = "rlblPages"
        Me.rlblPages.Name = "rlblPages"
        Me.rlblPages.Text = "Page x of y"
        '
        'btnGrp_View
        '
        Me.btnGrp_View.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rbtn_First, Me.rbtn_Previous, Me.rbtn_Next, Me.rbtn_Last})
        Me.btnGrp_View.Key = "btnGrp_View"
        Me.btnGrp_View.Name = "btnGrp_View"
        '
        'rbtn_First
        '
        Me.rbtn_First.Image = CType(resources.GetObject("rbtn_First.Image"), System.Drawing.Image)
        Me.rbtn_First.Key = "rbtn_First"
        Me.rbtn_First.Name = "rbtn_First"
        Me.rbtn_First.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rbtn_First.SupertipSettingsData = "<?xml version=""1.0"" encoding=""utf-8""?><SupertipSettings><Text>First Page</Text" & _
    "></SupertipSettings>"
        '
        'rbtn_Previous
        '
        Me.rbtn_Previous.Image = CType(resources.GetObject("rbtn_Previous.Image"), System.Drawing.Image)
        Me.rbtn_Previous.Key = "rbtn_Previous"
        Me.rbtn_Previous.Name = "rbtn_Previous"
        Me.rbtn_Previous.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rbtn_Previous.SupertipSettingsData = "<?xml version=""1.0"" encoding=""utf-8""?><SupertipSettings><Text>Previous Page</T" & _
    "ext></SupertipSettings>"
        '
        'rbtn_Next
        '
        Me.rbtn_Next.Image = CType(resources.GetObject("rbtn_Next.Image"), System.Drawing.Image)
        Me.rbtn_Next.Key = "rbtn_Next"
        Me.rbtn_Next.Name = "rbtn_Next"
        Me.rbtn_Next.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rbtn_Next.SupertipSettingsData = "<?xml version=""1.0"" encoding=""utf-8""?><SupertipSettings><Text>Next Page</Text>" & _
    "</SupertipSettings>"
        '
        'rbtn_Last
        '
        Me.rbtn_Last.Image = CType(resources.GetObject("rbtn_Last.Image"), System.Drawing.Image)
        Me.rbtn_Last.Key = "rbtn_Last"
        Me.rbtn_Last.Name = "rbtn_Last"
        Me.rbtn_Last.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rbtn_Last.SupertipSettingsData = "<?xml version=""1.0"" encoding=""utf-8""?><SupertipSettings><Text>Last Page</Text>" & _
    "</SupertipSettings>"
        '
        'rbtn_IncludeClosed
        '
        Me.rbtn_IncludeClosed.CheckOnClick = True
        Me.rbtn_IncludeClosed.Image = CType(resources.GetObject("rbtn_IncludeClosed.Image"), System.Drawing.Image)
        Me.rbtn_IncludeClosed.Key = "rbtn_IncludeClosed"
        Me.rbtn_IncludeClosed.Name = "rbtn_IncludeClosed"
        Me.rbtn_IncludeClosed.Text = "Include Closed"
        '
        'rGrpExport
        '
        Me.rGrpExport.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rbtnExcel, Me.btn_Print})
        Me.rGrpExport.DialogButtonSuperTipSettings.ImageListProvider = Me.rGrpExport
        Me.rGrpExport.Key = "rGrpExport"
        Me.rGrpExport.Name = "rGrpExport"
        Me.rGrpExport.Text = "Output"
        '
        'rbtnExcel
        '
        Me.rbtnExcel.Image = CType(resources.GetObject("rbtnExcel.Image"), System.Drawing.Image)
        Me.rbtnExcel.Key = "rbtnExcel"
        Me.rbtnExcel.Name = "rbtnExcel"
        Me.rbtnExcel.Text = "Excel"
        '
        'btn_Print
        '
        Me.btn_Print.Image = CType(resources.GetObject("btn_Print.Image"), System.Drawing.Image)
        Me.btn_Print.Key = "btn_Print"
        Me.btn_Print.Name = "btn_Print"
        Me.btn_Print.Text = "Print"
        '
        'ContainerControlCommand1
        '
        Me.ContainerControlCommand1.ControlWidth = 400
        Me.ContainerControlCommand1.Key = "ContainerControlCommand1"
        Me.ContainerControlCommand1.Name = "ContainerControlCommand1"
        Me.ContainerControlCommand1.Style = Janus.Windows.Ribbon.CommandStyle.TextOnly
        '
        'grd_Comms
        '
        Me.grd_Comms.ColumnAutoResize = True
        grd_Comms_DesignTimeLayout.LayoutString = resources.GetString("grd_Comms_DesignTimeLayout.LayoutString")
        Me.grd_Comms.DesignTimeLayout = grd_Comms_DesignTimeLayout
        Me.grd_Comms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd_Comms.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grd_Comms.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.grd_Comms.GroupByBoxVisible = False
        Me.grd_Comms.ImageList = Me.il_Comms
        Me.grd_Comms.Location = New System.Drawing.Point(0, 145)
        Me.grd_Comms.Name = "grd_Comms"
        Me.grd_Comms.Size = New System.Drawing.Size(886, 323)
        Me.grd_Comms.TabIndex = 1
        '
        'frmCommunicationsUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(886, 468)
        Me.Controls.Add(Me.grd_Comms)
        Me.Controls.Add(Me.ribComms)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCommunicationsUser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Communications"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.ribComms, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ribComms.ResumeLayout(False)
        Me.pnlDateRange.ResumeLayout(False)
        Me.pnlDateRange.PerformLayout()
        CType(Me.grd_Comms, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ribComms As Janus.Windows.Ribbon.Ribbon
    Friend WithEvents rtabCommunications As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents rGrpEdit As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rbtn_CommAdd As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rbtn_CommEdit As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_CommDelete As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rGrpRange As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents ContainerControlCommand1 As Janus.Windows.Ribbon.ContainerControlCommand
    Friend WithEvents pnlDateRange As System.Windows.Forms.Panel
    Friend WithEvents dtp_EndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp_StartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_RangeEnd As System.Windows.Forms.Label
    Friend WithEvents lbl_RangeStart As System.Windows.Forms.Label
    Friend WithEvents ContainerControlCommand2 As Janus.Windows.Ribbon.ContainerControlCommand
    Friend WithEvents rGrpView As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rGrpExport As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rbtnExcel As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rlblPages As Janus.Windows.Ribbon.LabelCommand
    Friend WithEvents grd_Comms As Janus.Windows.GridEX.GridEX
    Friend WithEvents il_Comms As System.Windows.Forms.ImageList
    Friend WithEvents rbtn_ResetDates As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents DDLetter As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents DDEmail As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents DDPhone As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents DDFax As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents DDMeeting As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents btnGrp_View As Janus.Windows.Ribbon.ButtonGroup
    Friend WithEvents rbtn_First As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_Previous As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_Next As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_Last As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents grd_export As Janus.Windows.GridEX.Export.GridEXExporter
    Friend WithEvents sfd_COMMS As System.Windows.Forms.SaveFileDialog
    Friend WithEvents rbtn_IncludeClosed As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btn_Print As Janus.Windows.Ribbon.ButtonCommand
End Class
