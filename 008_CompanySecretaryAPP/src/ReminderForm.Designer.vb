<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReminderForm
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
        Me.lv_Reminders = New System.Windows.Forms.ListView()
        Me.col_Subject = New System.Windows.Forms.ColumnHeader()
        Me.col_Due = New System.Windows.Forms.ColumnHeader()
        Me.btn_Dismiss = New System.Windows.Forms.Button()
        Me.btn_Open = New System.Windows.Forms.Button()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lv_Reminders
        '
        Me.lv_Reminders.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col_Subject, Me.col_Due})
        Me.lv_Reminders.FullRowSelect = True
        Me.lv_Reminders.HideSelection = False
        Me.lv_Reminders.Location = New System.Drawing.Point(12, 12)
        Me.lv_Reminders.Name = "lv_Reminders"
        Me.lv_Reminders.Size = New System.Drawing.Size(400, 180)
        Me.lv_Reminders.TabIndex = 0
        Me.lv_Reminders.UseCompatibleStateImageBehavior = False
        Me.lv_Reminders.View = System.Windows.Forms.View.Details
        '
        'col_Subject
        '
        Me.col_Subject.Text = "Subject"
        Me.col_Subject.Width = 270
        '
        'col_Due
        '
        Me.col_Due.Text = "Due"
        Me.col_Due.Width = 120
        '
        'btn_Dismiss
        '
        Me.btn_Dismiss.Location = New System.Drawing.Point(12, 200)
        Me.btn_Dismiss.Name = "btn_Dismiss"
        Me.btn_Dismiss.Size = New System.Drawing.Size(75, 25)
        Me.btn_Dismiss.TabIndex = 1
        Me.btn_Dismiss.Text = "&Dismiss"
        Me.btn_Dismiss.UseVisualStyleBackColor = True
        '
        'btn_Open
        '
        Me.btn_Open.Location = New System.Drawing.Point(93, 200)
        Me.btn_Open.Name = "btn_Open"
        Me.btn_Open.Size = New System.Drawing.Size(75, 25)
        Me.btn_Open.TabIndex = 2
        Me.btn_Open.Text = "&Open"
        Me.btn_Open.UseVisualStyleBackColor = True
        '
        'btn_Close
        '
        Me.btn_Close.Location = New System.Drawing.Point(337, 200)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 25)
        Me.btn_Close.TabIndex = 3
        Me.btn_Close.Text = "&Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'ReminderForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Close
        Me.ClientSize = New System.Drawing.Size(424, 237)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.btn_Open)
        Me.Controls.Add(Me.btn_Dismiss)
        Me.Controls.Add(Me.lv_Reminders)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReminderForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reminders"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lv_Reminders As System.Windows.Forms.ListView
    Friend WithEvents col_Subject As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_Due As System.Windows.Forms.ColumnHeader
    Friend WithEvents btn_Dismiss As System.Windows.Forms.Button
    Friend WithEvents btn_Open As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
End Class
