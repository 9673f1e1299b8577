<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTask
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
        Me.lbl_Client = New System.Windows.Forms.Label()
        Me.lbl_ClientValue = New System.Windows.Forms.Label()
        Me.lbl_Subject = New System.Windows.Forms.Label()
        Me.tb_Subject = New System.Windows.Forms.TextBox()
        Me.lbl_Start = New System.Windows.Forms.Label()
        Me.dtp_Start = New System.Windows.Forms.DateTimePicker()
        Me.lbl_End = New System.Windows.Forms.Label()
        Me.dtp_End = New System.Windows.Forms.DateTimePicker()
        Me.tb_Note = New System.Windows.Forms.TextBox()
        Me.cb_Complete = New System.Windows.Forms.CheckBox()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_Client
        '
        Me.lbl_Client.AutoSize = True
        Me.lbl_Client.Location = New System.Drawing.Point(12, 15)
        Me.lbl_Client.Name = "lbl_Client"
        Me.lbl_Client.TabIndex = 0
        Me.lbl_Client.Text = "Client"
        '
        'lbl_ClientValue
        '
        Me.lbl_ClientValue.Location = New System.Drawing.Point(90, 15)
        Me.lbl_ClientValue.Name = "lbl_ClientValue"
        Me.lbl_ClientValue.Size = New System.Drawing.Size(300, 15)
        Me.lbl_ClientValue.TabIndex = 1
        '
        'lbl_Subject
        '
        Me.lbl_Subject.AutoSize = True
        Me.lbl_Subject.Location = New System.Drawing.Point(12, 42)
        Me.lbl_Subject.Name = "lbl_Subject"
        Me.lbl_Subject.TabIndex = 2
        Me.lbl_Subject.Text = "Subject"
        '
        'tb_Subject
        '
        Me.tb_Subject.Location = New System.Drawing.Point(90, 39)
        Me.tb_Subject.Name = "tb_Subject"
        Me.tb_Subject.Size = New System.Drawing.Size(300, 20)
        Me.tb_Subject.TabIndex = 3
        '
        'lbl_Start
        '
        Me.lbl_Start.AutoSize = True
        Me.lbl_Start.Location = New System.Drawing.Point(12, 70)
        Me.lbl_Start.Name = "lbl_Start"
        Me.lbl_Start.TabIndex = 4
        Me.lbl_Start.Text = "Start"
        '
        'dtp_Start
        '
        Me.dtp_Start.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtp_Start.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_Start.Location = New System.Drawing.Point(90, 66)
        Me.dtp_Start.Name = "dtp_Start"
        Me.dtp_Start.Size = New System.Drawing.Size(140, 20)
        Me.dtp_Start.TabIndex = 5
        '
        'lbl_End
        '
        Me.lbl_End.AutoSize = True
        Me.lbl_End.Location = New System.Drawing.Point(12, 97)
        Me.lbl_End.Name = "lbl_End"
        Me.lbl_End.TabIndex = 6
        Me.lbl_End.Text = "End"
        '
        'dtp_End
        '
        Me.dtp_End.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtp_End.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_End.Location = New System.Drawing.Point(90, 93)
        Me.dtp_End.Name = "dtp_End"
        Me.dtp_End.Size = New System.Drawing.Size(140, 20)
        Me.dtp_End.TabIndex = 7
        '
        'tb_Note
        '
        Me.tb_Note.Location = New System.Drawing.Point(12, 122)
        Me.tb_Note.Multiline = True
        Me.tb_Note.Name = "tb_Note"
        Me.tb_Note.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tb_Note.Size = New System.Drawing.Size(378, 90)
        Me.tb_Note.TabIndex = 8
        '
        'cb_Complete
        '
        Me.cb_Complete.AutoSize = True
        Me.cb_Complete.Location = New System.Drawing.Point(12, 222)
        Me.cb_Complete.Name = "cb_Complete"
        Me.cb_Complete.TabIndex = 9
        Me.cb_Complete.Text = "Complete"
        Me.cb_Complete.UseVisualStyleBackColor = True
        '
        'btn_Save
        '
        Me.btn_Save.Location = New System.Drawing.Point(234, 218)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(75, 25)
        Me.btn_Save.TabIndex = 10
        Me.btn_Save.Text = "&Save"
        Me.btn_Save.UseVisualStyleBackColor = True
        '
        'btn_Close
        '
        Me.btn_Close.Location = New System.Drawing.Point(315, 218)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 25)
        Me.btn_Close.TabIndex = 11
        Me.btn_Close.Text = "&Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'frmTask
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Close
        Me.ClientSize = New System.Drawing.Size(402, 255)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.btn_Save)
        Me.Controls.Add(Me.cb_Complete)
        Me.Controls.Add(Me.tb_Note)
        Me.Controls.Add(Me.dtp_End)
        Me.Controls.Add(Me.lbl_End)
        Me.Controls.Add(Me.dtp_Start)
        Me.Controls.Add(Me.lbl_Start)
        Me.Controls.Add(Me.tb_Subject)
        Me.Controls.Add(Me.lbl_Subject)
        Me.Controls.Add(Me.lbl_ClientValue)
        Me.Controls.Add(Me.lbl_Client)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTask"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Task"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Client As System.Windows.Forms.Label
    Friend WithEvents lbl_ClientValue As System.Windows.Forms.Label
    Friend WithEvents lbl_Subject As System.Windows.Forms.Label
    Friend WithEvents tb_Subject As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Start As System.Windows.Forms.Label
    Friend WithEvents dtp_Start As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_End As System.Windows.Forms.Label
    Friend WithEvents dtp_End As System.Windows.Forms.DateTimePicker
    Friend WithEvents tb_Note As System.Windows.Forms.TextBox
    Friend WithEvents cb_Complete As System.Windows.Forms.CheckBox
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
End Class
