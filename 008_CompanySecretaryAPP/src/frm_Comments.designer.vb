<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Comments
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Comments))
        Me.bt_Cancel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.bt_Save = New System.Windows.Forms.Button()
        Me.tb_MemoString = New System.Windows.Forms.TextBox()
        Me.dd_StatusString = New System.Windows.Forms.ComboBox()
        Me.lb_MemoText = New System.Windows.Forms.Label()
        Me.lb_status_dd = New System.Windows.Forms.Label()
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
        Me.Split_main.Panel1.Controls.Add(Me.lb_status_dd)
        Me.Split_main.Panel1.Controls.Add(Me.lb_MemoText)
        Me.Split_main.Panel1.Controls.Add(Me.dd_StatusString)
        Me.Split_main.Panel1.Controls.Add(Me.tb_MemoString)
        Me.Split_main.Panel2.Controls.Add(Me.Panel1)
        Me.Split_main.Size = New System.Drawing.Size(434, 263)
        Me.Split_main.SplitterDistance = 201
        '
        'Split_Header
        '
        Me.Split_Header.Panel1Collapsed = True
        Me.Split_Header.Size = New System.Drawing.Size(434, 25)
        '
        'lb_Title
        '
        Me.lb_Title.Size = New System.Drawing.Size(434, 25)
        Me.lb_Title.Text = "Edit Comments"
        '
        'bt_Cancel
        '
        Me.bt_Cancel.Location = New System.Drawing.Point(220, 18)
        Me.bt_Cancel.Name = "bt_Cancel"
        Me.bt_Cancel.Size = New System.Drawing.Size(90, 25)
        Me.bt_Cancel.TabIndex = 2
        Me.bt_Cancel.Text = "Close"
        Me.bt_Cancel.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.bt_Save)
        Me.Panel1.Controls.Add(Me.bt_Cancel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(432, 59)
        Me.Panel1.TabIndex = 1
        '
        'bt_Save
        '
        Me.bt_Save.Location = New System.Drawing.Point(110, 18)
        Me.bt_Save.Name = "bt_Save"
        Me.bt_Save.Size = New System.Drawing.Size(90, 25)
        Me.bt_Save.TabIndex = 3
        Me.bt_Save.Text = "Save"
        Me.bt_Save.UseVisualStyleBackColor = True
        '
        'tb_MemoString
        '
        Me.tb_MemoString.Location = New System.Drawing.Point(15, 27)
        Me.tb_MemoString.Multiline = True
        Me.tb_MemoString.Name = "tb_MemoString"
        Me.tb_MemoString.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tb_MemoString.Size = New System.Drawing.Size(403, 161)
        Me.tb_MemoString.TabIndex = 0
        '
        'dd_StatusString
        '
        Me.dd_StatusString.FormattingEnabled = True
        Me.dd_StatusString.Items.AddRange(New Object() {"FORM FILED", "FORM e-FILED", "NORMAL", "UPDATED", "URGENT ATTENTION", "COMPLETED", "ARCHIVE", "DELETE", "Test"})
        Me.dd_StatusString.Location = New System.Drawing.Point(96, 167)
        Me.dd_StatusString.Name = "dd_StatusString"
        Me.dd_StatusString.Size = New System.Drawing.Size(215, 21)
        Me.dd_StatusString.TabIndex = 1
        Me.dd_StatusString.Visible = False
        '
        'lb_MemoText
        '
        Me.lb_MemoText.AutoSize = True
        Me.lb_MemoText.Location = New System.Drawing.Point(183, 11)
        Me.lb_MemoText.Name = "lb_MemoText"
        Me.lb_MemoText.Size = New System.Drawing.Size(60, 13)
        Me.lb_MemoText.TabIndex = 2
        Me.lb_MemoText.Text = "Memo Text"
        '
        'lb_status_dd
        '
        Me.lb_status_dd.AutoSize = True
        Me.lb_status_dd.Location = New System.Drawing.Point(12, 167)
        Me.lb_status_dd.Name = "lb_status_dd"
        Me.lb_status_dd.Size = New System.Drawing.Size(63, 13)
        Me.lb_status_dd.TabIndex = 3
        Me.lb_status_dd.Text = "Form Status"
        Me.lb_status_dd.Visible = False
        '
        'frm_Comments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.bForm_CenterScreen = True
        Me.bForm_Fixed_Height = 350
        Me.bForm_Fixed_Width = 450
        Me.bForm_ScreenSize = CompanySecretary_APP.frm_Master_Parent.ScreenSize.FIXED
        Me.ClientSize = New System.Drawing.Size(444, 318)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_Comments"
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
    Friend WithEvents lb_status_dd As System.Windows.Forms.Label
    Friend WithEvents lb_MemoText As System.Windows.Forms.Label
    Friend WithEvents dd_StatusString As System.Windows.Forms.ComboBox
    Friend WithEvents tb_MemoString As System.Windows.Forms.TextBox
    Friend WithEvents bt_Save As System.Windows.Forms.Button
End Class
