<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_DatePicker
    Inherits CompanySecretary_APP.frm_Master_BottomSplit

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_DatePicker))
        Me.bt_Cancel = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.bt_SelectDate = New System.Windows.Forms.Button
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar
        Me.lb_DateName = New System.Windows.Forms.Label
        CType(Me.Split_main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Split_main.Panel1.SuspendLayout()
        Me.Split_main.Panel2.SuspendLayout()
        Me.Split_main.SuspendLayout()
        CType(Me.Split_Header, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Split_Header.Panel2.SuspendLayout()
        Me.Split_Header.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Split_main
        '
        Me.Split_main.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        '
        'Split_main.Panel1
        '
        Me.Split_main.Panel1.BackColor = System.Drawing.Color.White
        Me.Split_main.Panel1.Controls.Add(Me.lb_DateName)
        Me.Split_main.Panel1.Controls.Add(Me.MonthCalendar1)
        '
        'Split_main.Panel2
        '
        Me.Split_main.Panel2.Controls.Add(Me.Panel1)
        Me.Split_main.Size = New System.Drawing.Size(248, 254)
        Me.Split_main.SplitterDistance = 192
        '
        'Split_Header
        '
        Me.Split_Header.Panel1Collapsed = True
        Me.Split_Header.Size = New System.Drawing.Size(248, 25)
        '
        'lb_Title
        '
        Me.lb_Title.Dock = System.Windows.Forms.DockStyle.None
        Me.lb_Title.Size = New System.Drawing.Size(206, 25)
        Me.lb_Title.Text = "Select a Date"
        '
        'bt_Cancel
        '
        Me.bt_Cancel.Location = New System.Drawing.Point(129, 18)
        Me.bt_Cancel.Name = "bt_Cancel"
        Me.bt_Cancel.Size = New System.Drawing.Size(90, 25)
        Me.bt_Cancel.TabIndex = 2
        Me.bt_Cancel.Text = "Cancel"
        Me.bt_Cancel.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.bt_SelectDate)
        Me.Panel1.Controls.Add(Me.bt_Cancel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(246, 59)
        Me.Panel1.TabIndex = 1
        '
        'bt_SelectDate
        '
        Me.bt_SelectDate.Location = New System.Drawing.Point(21, 18)
        Me.bt_SelectDate.Name = "bt_SelectDate"
        Me.bt_SelectDate.Size = New System.Drawing.Size(90, 25)
        Me.bt_SelectDate.TabIndex = 3
        Me.bt_SelectDate.Text = "Select"
        Me.ToolTip1.SetToolTip(Me.bt_SelectDate, "Select the date displayed in the calendar above")
        Me.bt_SelectDate.UseVisualStyleBackColor = True
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MonthCalendar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthCalendar1.Location = New System.Drawing.Point(10, 20)
        Me.MonthCalendar1.Margin = New System.Windows.Forms.Padding(10)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.TabIndex = 0
        '
        'lb_DateName
        '
        Me.lb_DateName.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lb_DateName.AutoSize = True
        Me.lb_DateName.Location = New System.Drawing.Point(19, 4)
        Me.lb_DateName.Name = "lb_DateName"
        Me.lb_DateName.Size = New System.Drawing.Size(117, 13)
        Me.lb_DateName.TabIndex = 1
        Me.lb_DateName.Text = "Please select your date"
        '
        'frm_DatePicker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.bForm_CenterScreen = True
        Me.bForm_Fixed_Height = 337
        Me.bForm_Fixed_Width = 264
        Me.bForm_ScreenSize = CompanySecretary_APP.frm_Master_Parent.ScreenSize.FIXED
        Me.ClientSize = New System.Drawing.Size(258, 309)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_DatePicker"
        Me.Text = "Lanviria Company Secretarial - "
        Me.Split_main.Panel1.ResumeLayout(False)
        Me.Split_main.Panel1.PerformLayout()
        Me.Split_main.Panel2.ResumeLayout(False)
        CType(Me.Split_main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split_main.ResumeLayout(False)
        Me.Split_Header.Panel2.ResumeLayout(False)
        CType(Me.Split_Header, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split_Header.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents bt_Cancel As System.Windows.Forms.Button
    Friend WithEvents bt_SelectDate As System.Windows.Forms.Button
    Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents lb_DateName As System.Windows.Forms.Label
End Class
