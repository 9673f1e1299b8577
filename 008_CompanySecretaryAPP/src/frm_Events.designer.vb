<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Events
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.gbxEvents = New System.Windows.Forms.GroupBox()
        Me.gbxDateRange = New System.Windows.Forms.GroupBox()
        Me.btnRefresh = New Janus.Windows.EditControls.UIButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtEnd = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.dtStart = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.chkShareAllotment = New Janus.Windows.EditControls.UICheckBox()
        Me.chkShareTransfer = New Janus.Windows.EditControls.UICheckBox()
        Me.chkDividends = New Janus.Windows.EditControls.UICheckBox()
        Me.chkOfficerResignations = New Janus.Windows.EditControls.UICheckBox()
        Me.chkOfficerAppointment = New Janus.Windows.EditControls.UICheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbxEvents.SuspendLayout()
        Me.gbxDateRange.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 57.9646!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 42.0354!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(134, 297)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(226, 49)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Image = My.Resources.Resources.close
        Me.Cancel_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cancel_Button.Location = New System.Drawing.Point(135, 9)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(85, 31)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Image = My.Resources.Resources._return
        Me.OK_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OK_Button.Location = New System.Drawing.Point(5, 9)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(119, 31)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Create Minutes"
        '
        'gbxEvents
        '
        Me.gbxEvents.Controls.Add(Me.gbxDateRange)
        Me.gbxEvents.Controls.Add(Me.chkShareAllotment)
        Me.gbxEvents.Controls.Add(Me.chkShareTransfer)
        Me.gbxEvents.Controls.Add(Me.chkDividends)
        Me.gbxEvents.Controls.Add(Me.chkOfficerResignations)
        Me.gbxEvents.Controls.Add(Me.chkOfficerAppointment)
        Me.gbxEvents.Location = New System.Drawing.Point(12, 12)
        Me.gbxEvents.Name = "gbxEvents"
        Me.gbxEvents.Size = New System.Drawing.Size(348, 276)
        Me.gbxEvents.TabIndex = 37
        Me.gbxEvents.TabStop = False
        '
        'gbxDateRange
        '
        Me.gbxDateRange.Controls.Add(Me.btnRefresh)
        Me.gbxDateRange.Controls.Add(Me.Label2)
        Me.gbxDateRange.Controls.Add(Me.Label1)
        Me.gbxDateRange.Controls.Add(Me.dtEnd)
        Me.gbxDateRange.Controls.Add(Me.dtStart)
        Me.gbxDateRange.Location = New System.Drawing.Point(30, 19)
        Me.gbxDateRange.Name = "gbxDateRange"
        Me.gbxDateRange.Size = New System.Drawing.Size(300, 107)
        Me.gbxDateRange.TabIndex = 36
        Me.gbxDateRange.TabStop = False
        Me.gbxDateRange.Text = "Select date range for events"
        '
        'btnRefresh
        '
        Me.btnRefresh.Image = My.Resources.Resources._return
        Me.btnRefresh.Location = New System.Drawing.Point(201, 60)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(75, 33)
        Me.btnRefresh.TabIndex = 13
        Me.btnRefresh.Text = "Refresh"
        Me.ToolTip1.SetToolTip(Me.btnRefresh, "Finds events within the date range")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(155, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "End: "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Start: "
        '
        'dtEnd
        '
        Me.dtEnd.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.dtEnd.Location = New System.Drawing.Point(158, 34)
        Me.dtEnd.Name = "dtEnd"
        Me.dtEnd.Size = New System.Drawing.Size(118, 20)
        Me.dtEnd.TabIndex = 10
        '
        'dtStart
        '
        Me.dtStart.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.dtStart.Location = New System.Drawing.Point(33, 34)
        Me.dtStart.Name = "dtStart"
        Me.dtStart.Size = New System.Drawing.Size(118, 20)
        Me.dtStart.TabIndex = 9
        '
        'chkShareAllotment
        '
        Me.chkShareAllotment.Location = New System.Drawing.Point(30, 248)
        Me.chkShareAllotment.Name = "chkShareAllotment"
        Me.chkShareAllotment.Size = New System.Drawing.Size(139, 23)
        Me.chkShareAllotment.TabIndex = 35
        Me.chkShareAllotment.Text = "Allotment of shares"
        '
        'chkShareTransfer
        '
        Me.chkShareTransfer.Location = New System.Drawing.Point(30, 219)
        Me.chkShareTransfer.Name = "chkShareTransfer"
        Me.chkShareTransfer.Size = New System.Drawing.Size(152, 23)
        Me.chkShareTransfer.TabIndex = 34
        Me.chkShareTransfer.Text = "Transfer of shares"
        '
        'chkDividends
        '
        Me.chkDividends.Location = New System.Drawing.Point(30, 190)
        Me.chkDividends.Name = "chkDividends"
        Me.chkDividends.Size = New System.Drawing.Size(223, 23)
        Me.chkDividends.TabIndex = 28
        Me.chkDividends.Text = "Dividends paid"
        '
        'chkOfficerResignations
        '
        Me.chkOfficerResignations.Location = New System.Drawing.Point(30, 161)
        Me.chkOfficerResignations.Name = "chkOfficerResignations"
        Me.chkOfficerResignations.Size = New System.Drawing.Size(223, 23)
        Me.chkOfficerResignations.TabIndex = 27
        Me.chkOfficerResignations.Text = "Officer resignations"
        '
        'chkOfficerAppointment
        '
        Me.chkOfficerAppointment.Location = New System.Drawing.Point(30, 132)
        Me.chkOfficerAppointment.Name = "chkOfficerAppointment"
        Me.chkOfficerAppointment.Size = New System.Drawing.Size(223, 23)
        Me.chkOfficerAppointment.TabIndex = 26
        Me.chkOfficerAppointment.Text = "Officer appointments"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_Events
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(386, 358)
        Me.Controls.Add(Me.gbxEvents)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Events"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Events"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.gbxEvents.ResumeLayout(False)
        Me.gbxDateRange.ResumeLayout(False)
        Me.gbxDateRange.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents gbxEvents As System.Windows.Forms.GroupBox
    Friend WithEvents gbxDateRange As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtEnd As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents dtStart As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents chkShareAllotment As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkShareTransfer As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkDividends As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkOfficerResignations As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkOfficerAppointment As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btnRefresh As Janus.Windows.EditControls.UIButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider

End Class
