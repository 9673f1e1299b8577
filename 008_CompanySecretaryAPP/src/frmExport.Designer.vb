<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExport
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tb_Location = New System.Windows.Forms.TextBox()
        Me.btn_Browse = New System.Windows.Forms.Button()
        Me.cb_Clients = New System.Windows.Forms.CheckBox()
        Me.cb_Officers = New System.Windows.Forms.CheckBox()
        Me.cb_Staff = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tb_FiledAs = New System.Windows.Forms.TextBox()
        Me.btn_Export = New System.Windows.Forms.Button()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Folder"
        '
        'tb_Location
        '
        Me.tb_Location.Location = New System.Drawing.Point(90, 12)
        Me.tb_Location.Name = "tb_Location"
        Me.tb_Location.Size = New System.Drawing.Size(270, 20)
        Me.tb_Location.TabIndex = 1
        '
        'btn_Browse
        '
        Me.btn_Browse.Location = New System.Drawing.Point(366, 10)
        Me.btn_Browse.Name = "btn_Browse"
        Me.btn_Browse.Size = New System.Drawing.Size(30, 23)
        Me.btn_Browse.TabIndex = 2
        Me.btn_Browse.Text = "..."
        Me.btn_Browse.UseVisualStyleBackColor = True
        '
        'cb_Clients
        '
        Me.cb_Clients.AutoSize = True
        Me.cb_Clients.Checked = True
        Me.cb_Clients.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_Clients.Location = New System.Drawing.Point(90, 45)
        Me.cb_Clients.Name = "cb_Clients"
        Me.cb_Clients.Size = New System.Drawing.Size(57, 17)
        Me.cb_Clients.TabIndex = 3
        Me.cb_Clients.Text = "Clients"
        Me.cb_Clients.UseVisualStyleBackColor = True
        '
        'cb_Officers
        '
        Me.cb_Officers.AutoSize = True
        Me.cb_Officers.Checked = True
        Me.cb_Officers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_Officers.Location = New System.Drawing.Point(170, 45)
        Me.cb_Officers.Name = "cb_Officers"
        Me.cb_Officers.Size = New System.Drawing.Size(127, 17)
        Me.cb_Officers.TabIndex = 4
        Me.cb_Officers.Text = "Officers and individuals"
        Me.cb_Officers.UseVisualStyleBackColor = True
        '
        'cb_Staff
        '
        Me.cb_Staff.AutoSize = True
        Me.cb_Staff.Checked = True
        Me.cb_Staff.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_Staff.Location = New System.Drawing.Point(320, 45)
        Me.cb_Staff.Name = "cb_Staff"
        Me.cb_Staff.Size = New System.Drawing.Size(48, 17)
        Me.cb_Staff.TabIndex = 5
        Me.cb_Staff.Text = "Staff"
        Me.cb_Staff.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Filed as"
        '
        'tb_FiledAs
        '
        Me.tb_FiledAs.Location = New System.Drawing.Point(90, 74)
        Me.tb_FiledAs.Name = "tb_FiledAs"
        Me.tb_FiledAs.Size = New System.Drawing.Size(270, 20)
        Me.tb_FiledAs.TabIndex = 7
        Me.tb_FiledAs.Text = "<surname>, <forename>"
        '
        'btn_Export
        '
        Me.btn_Export.Location = New System.Drawing.Point(229, 110)
        Me.btn_Export.Name = "btn_Export"
        Me.btn_Export.Size = New System.Drawing.Size(80, 25)
        Me.btn_Export.TabIndex = 8
        Me.btn_Export.Text = "Export"
        Me.btn_Export.UseVisualStyleBackColor = True
        '
        'btn_Close
        '
        Me.btn_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Close.Location = New System.Drawing.Point(316, 110)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(80, 25)
        Me.btn_Close.TabIndex = 9
        Me.btn_Close.Text = "Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'frmExport
        '
        Me.AcceptButton = Me.btn_Export
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Close
        Me.ClientSize = New System.Drawing.Size(410, 147)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.btn_Export)
        Me.Controls.Add(Me.tb_FiledAs)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cb_Staff)
        Me.Controls.Add(Me.cb_Officers)
        Me.Controls.Add(Me.cb_Clients)
        Me.Controls.Add(Me.btn_Browse)
        Me.Controls.Add(Me.tb_Location)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AML Export"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tb_Location As System.Windows.Forms.TextBox
    Friend WithEvents btn_Browse As System.Windows.Forms.Button
    Friend WithEvents cb_Clients As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Officers As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Staff As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tb_FiledAs As System.Windows.Forms.TextBox
    Friend WithEvents btn_Export As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
End Class
