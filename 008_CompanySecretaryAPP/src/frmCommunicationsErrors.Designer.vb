<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommunicationsErrors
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
      Dim grd_Errors_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommunicationsErrors))
      Me.Panel1 = New System.Windows.Forms.Panel
      Me.btn_RemoveSals = New System.Windows.Forms.Button
      Me.btn_Print = New System.Windows.Forms.Button
      Me.btn_RemoveNoEmails = New System.Windows.Forms.Button
      Me.btn_Close = New System.Windows.Forms.Button
      Me.grd_Errors = New Janus.Windows.GridEX.GridEX
      Me.Panel1.SuspendLayout()
      CType(Me.grd_Errors, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'Panel1
      '
      Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveCaption
      Me.Panel1.Controls.Add(Me.btn_RemoveSals)
      Me.Panel1.Controls.Add(Me.btn_Print)
      Me.Panel1.Controls.Add(Me.btn_RemoveNoEmails)
      Me.Panel1.Controls.Add(Me.btn_Close)
      Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
      Me.Panel1.Location = New System.Drawing.Point(0, 323)
      Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
      Me.Panel1.Name = "Panel1"
      Me.Panel1.Size = New System.Drawing.Size(707, 60)
      Me.Panel1.TabIndex = 36
      '
      'btn_RemoveSals
      '
      Me.btn_RemoveSals.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.btn_RemoveSals.Location = New System.Drawing.Point(168, 17)
      Me.btn_RemoveSals.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
      Me.btn_RemoveSals.Name = "btn_RemoveSals"
      Me.btn_RemoveSals.Size = New System.Drawing.Size(147, 25)
      Me.btn_RemoveSals.TabIndex = 3
      Me.btn_RemoveSals.Text = "Remove No Salutations"
      Me.btn_RemoveSals.UseVisualStyleBackColor = True
      '
      'btn_Print
      '
      Me.btn_Print.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.btn_Print.Location = New System.Drawing.Point(323, 17)
      Me.btn_Print.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
      Me.btn_Print.Name = "btn_Print"
      Me.btn_Print.Size = New System.Drawing.Size(105, 25)
      Me.btn_Print.TabIndex = 2
      Me.btn_Print.Text = "Print"
      Me.btn_Print.UseVisualStyleBackColor = True
      '
      'btn_RemoveNoEmails
      '
      Me.btn_RemoveNoEmails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.btn_RemoveNoEmails.Location = New System.Drawing.Point(13, 17)
      Me.btn_RemoveNoEmails.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
      Me.btn_RemoveNoEmails.Name = "btn_RemoveNoEmails"
      Me.btn_RemoveNoEmails.Size = New System.Drawing.Size(147, 25)
      Me.btn_RemoveNoEmails.TabIndex = 1
      Me.btn_RemoveNoEmails.Text = "Remove No Emails"
      Me.btn_RemoveNoEmails.UseVisualStyleBackColor = True
      '
      'btn_Close
      '
      Me.btn_Close.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.btn_Close.Location = New System.Drawing.Point(589, 17)
      Me.btn_Close.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
      Me.btn_Close.Name = "btn_Close"
      Me.btn_Close.Size = New System.Drawing.Size(105, 25)
      Me.btn_Close.TabIndex = 0
      Me.btn_Close.Text = "&Close"
      Me.btn_Close.UseVisualStyleBackColor = True
      '
      'grd_Errors
      '
      Me.grd_Errors.ColumnAutoResize = True
      grd_Errors_DesignTimeLayout.LayoutString = resources.GetString("grd_Errors_DesignTimeLayout.LayoutString")
      Me.grd_Errors.DesignTimeLayout = grd_Errors_DesignTimeLayout
      Me.grd_Errors.Dock = System.Windows.Forms.DockStyle.Fill
      Me.grd_Errors.GroupByBoxVisible = False
      Me.grd_Errors.Location = New System.Drawing.Point(0, 0)
      Me.grd_Errors.Name = "grd_Errors"
      Me.grd_Errors.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
      Me.grd_Errors.Size = New System.Drawing.Size(707, 323)
      Me.grd_Errors.TabIndex = 37
      '
      'frmCommunicationsErrors
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.ClientSize = New System.Drawing.Size(707, 383)
      Me.Controls.Add(Me.grd_Errors)
      Me.Controls.Add(Me.Panel1)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
      Me.MaximizeBox = False
      Me.MinimizeBox = False
      Me.Name = "frmCommunicationsErrors"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
      Me.Text = "Client Selection Errors"
      Me.Panel1.ResumeLayout(False)
      CType(Me.grd_Errors, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)

   End Sub
   Friend WithEvents Panel1 As System.Windows.Forms.Panel
   Friend WithEvents btn_Close As System.Windows.Forms.Button
   Friend WithEvents grd_Errors As Janus.Windows.GridEX.GridEX
   Friend WithEvents btn_RemoveNoEmails As System.Windows.Forms.Button
   Friend WithEvents btn_Print As System.Windows.Forms.Button
   Friend WithEvents btn_RemoveSals As System.Windows.Forms.Button
End Class
