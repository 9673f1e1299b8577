<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTasks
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
        Me.ribTasks = New Janus.Windows.Ribbon.Ribbon()
        Me.rbt_Tasks = New Janus.Windows.Ribbon.RibbonTab()
        Me.rGrpDiary = New Janus.Windows.Ribbon.RibbonGroup()
        Me.bt_NewTask = New Janus.Windows.Ribbon.ButtonCommand()
        Me.bt_Today = New Janus.Windows.Ribbon.ButtonCommand()
        Me.RibbonGroup1 = New Janus.Windows.Ribbon.RibbonGroup()
        Me.btn_ShowReminders = New Janus.Windows.Ribbon.ButtonCommand()
        Me.shd_Tasks = New Janus.Windows.Schedule.Schedule()
        CType(Me.ribTasks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ribTasks
        '
        Me.ribTasks.Location = New System.Drawing.Point(0, 0)
        Me.ribTasks.Name = "ribTasks"
        Me.ribTasks.Size = New System.Drawing.Size(900, 145)
        Me.ribTasks.TabIndex = 0
        Me.ribTasks.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.rbt_Tasks})
        Me.ribTasks.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
        '
        'rbt_Tasks
        '
        Me.rbt_Tasks.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.rGrpDiary, Me.RibbonGroup1})
        Me.rbt_Tasks.Key = "rbt_Tasks"
        Me.rbt_Tasks.Name = "rbt_Tasks"
        Me.rbt_Tasks.Text = "Diary"
        '
        'rGrpDiary
        '
        Me.rGrpDiary.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.bt_NewTask, Me.bt_Today})
        Me.rGrpDiary.Key = "rGrpDiary"
        Me.rGrpDiary.MergeOrder = 1
        Me.rGrpDiary.Name = "rGrpDiary"
        Me.rGrpDiary.Text = "Tasks"
        '
        'bt_NewTask
        '
        Me.bt_NewTask.Key = "bt_NewTask"
        Me.bt_NewTask.Name = "bt_NewTask"
        Me.bt_NewTask.Text = "New Task"
        '
        'bt_Today
        '
        Me.bt_Today.Key = "bt_Today"
        Me.bt_Today.Name = "bt_Today"
        Me.bt_Today.Text = "Today"
        '
        'RibbonGroup1
        '
        Me.RibbonGroup1.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btn_ShowReminders})
        Me.RibbonGroup1.Key = "RibbonGroup1"
        Me.RibbonGroup1.MergeOrder = 4
        Me.RibbonGroup1.Name = "RibbonGroup1"
        Me.RibbonGroup1.Text = "Window"
        '
        'btn_ShowReminders
        '
        Me.btn_ShowReminders.Key = "btn_ShowReminders"
        Me.btn_ShowReminders.Name = "btn_ShowReminders"
        Me.btn_ShowReminders.Text = "Show Reminders"
        '
        'shd_Tasks
        '
        Me.shd_Tasks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.shd_Tasks.Location = New System.Drawing.Point(0, 145)
        Me.shd_Tasks.Name = "shd_Tasks"
        Me.shd_Tasks.Size = New System.Drawing.Size(900, 455)
        Me.shd_Tasks.TabIndex = 1
        '
        'frmTasks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.shd_Tasks)
        Me.Controls.Add(Me.ribTasks)
        Me.Name = "frmTasks"
        Me.Text = "Tasks"
        CType(Me.ribTasks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ribTasks As Janus.Windows.Ribbon.Ribbon
    Friend WithEvents rbt_Tasks As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents rGrpDiary As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents bt_NewTask As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents bt_Today As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents RibbonGroup1 As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents btn_ShowReminders As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents shd_Tasks As Janus.Windows.Schedule.Schedule
End Class
