<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListMaintenance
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
        Me.lbl_Caption = New System.Windows.Forms.Label()
        Me.lstDisplay = New System.Windows.Forms.ListBox()
        Me.btn_Add = New System.Windows.Forms.Button()
        Me.btn_Edit = New System.Windows.Forms.Button()
        Me.btn_Delete = New System.Windows.Forms.Button()
        Me.btn_Select = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_Caption
        '
        Me.lbl_Caption.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Caption.Location = New System.Drawing.Point(12, 9)
        Me.lbl_Caption.Size = New System.Drawing.Size(409, 18)
        Me.lbl_Caption.TabIndex = 0
        Me.lbl_Caption.Name = "lbl_Caption"
        '
        'lstDisplay
        '
        Me.lstDisplay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstDisplay.IntegralHeight = False
        Me.lstDisplay.Location = New System.Drawing.Point(12, 30)
        Me.lstDisplay.Size = New System.Drawing.Size(409, 250)
        Me.lstDisplay.TabIndex = 1
        Me.lstDisplay.Name = "lstDisplay"
        '
        'btn_Add
        '
        Me.btn_Add.Location = New System.Drawing.Point(433, 30)
        Me.btn_Add.Size = New System.Drawing.Size(90, 25)
        Me.btn_Add.TabIndex = 2
        Me.btn_Add.Text = "&Add"
        Me.btn_Add.UseVisualStyleBackColor = True
        Me.btn_Add.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Add.Name = "btn_Add"
        '
        'btn_Edit
        '
        Me.btn_Edit.Location = New System.Drawing.Point(433, 61)
        Me.btn_Edit.Size = New System.Drawing.Size(90, 25)
        Me.btn_Edit.TabIndex = 3
        Me.btn_Edit.Text = "&Edit"
        Me.btn_Edit.UseVisualStyleBackColor = True
        Me.btn_Edit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Edit.Name = "btn_Edit"
        '
        'btn_Delete
        '
        Me.btn_Delete.Location = New System.Drawing.Point(433, 92)
        Me.btn_Delete.Size = New System.Drawing.Size(90, 25)
        Me.btn_Delete.TabIndex = 4
        Me.btn_Delete.Text = "&Delete"
        Me.btn_Delete.UseVisualStyleBackColor = True
        Me.btn_Delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Delete.Name = "btn_Delete"
        '
        'btn_Select
        '
        Me.btn_Select.Location = New System.Drawing.Point(433, 123)
        Me.btn_Select.Size = New System.Drawing.Size(90, 25)
        Me.btn_Select.TabIndex = 5
        Me.btn_Select.Text = "&Select"
        Me.btn_Select.Visible = False
        Me.btn_Select.UseVisualStyleBackColor = True
        Me.btn_Select.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Select.Name = "btn_Select"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel1.Controls.Add(Me.btn_Close)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 291)
        Me.Panel1.Size = New System.Drawing.Size(539, 60)
        Me.Panel1.TabIndex = 6
        Me.Panel1.Name = "Panel1"
        '
        'btn_Close
        '
        Me.btn_Close.Location = New System.Drawing.Point(427, 18)
        Me.btn_Close.Size = New System.Drawing.Size(90, 25)
        Me.btn_Close.TabIndex = 0
        Me.btn_Close.Text = "&Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        Me.btn_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Close.Name = "btn_Close"
        '
        'frmListMaintenance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.CancelButton = Me.btn_Close
        Me.ClientSize = New System.Drawing.Size(539, 351)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btn_Select)
        Me.Controls.Add(Me.btn_Delete)
        Me.Controls.Add(Me.btn_Edit)
        Me.Controls.Add(Me.btn_Add)
        Me.Controls.Add(Me.lstDisplay)
        Me.Controls.Add(Me.lbl_Caption)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmListMaintenance"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Caption As System.Windows.Forms.Label
    Friend WithEvents lstDisplay As System.Windows.Forms.ListBox
    Friend WithEvents btn_Add As System.Windows.Forms.Button
    Friend WithEvents btn_Edit As System.Windows.Forms.Button
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents btn_Select As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_Close As System.Windows.Forms.Button
End Class
