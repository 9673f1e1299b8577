<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicenseLimitReached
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
        Me.lblProduct = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.llblBrochure = New System.Windows.Forms.LinkLabel()
        Me.btn_Close = New Janus.Windows.EditControls.UIButton()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(352, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "You have reached the maximum limit of your licence for"
        '
        'lblProduct
        '
        Me.lblProduct.AutoSize = True
        Me.lblProduct.BackColor = System.Drawing.Color.Transparent
        Me.lblProduct.Location = New System.Drawing.Point(12, 33)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.Size = New System.Drawing.Size(49, 14)
        Me.lblProduct.TabIndex = 1
        Me.lblProduct.Text = "Label2"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(12, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(364, 48)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "If you want to increase your licence limit, please call Example Software Limited" & _
            " on 0000 000 0000."
        '
        'Label3
        '
        Me.Label3.AutoEllipsis = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(12, 143)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(364, 46)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "If you would like to view Example Software Limited's latest on-line brochure fir" & _
            "st, please click "
        '
        'llblBrochure
        '
        Me.llblBrochure.AutoSize = True
        Me.llblBrochure.BackColor = System.Drawing.Color.Transparent
        Me.llblBrochure.Location = New System.Drawing.Point(268, 157)
        Me.llblBrochure.Name = "llblBrochure"
        Me.llblBrochure.Size = New System.Drawing.Size(36, 14)
        Me.llblBrochure.TabIndex = 4
        Me.llblBrochure.TabStop = True
        Me.llblBrochure.Text = "here"
        '
        'btn_Close
        '
        Me.btn_Close.Location = New System.Drawing.Point(301, 192)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.btn_Close.TabIndex = 5
        Me.btn_Close.Text = "&Close"
        '
        'frmLicenseLimitReached
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(382, 225)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.llblBrochure)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblProduct)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicenseLimitReached"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Maximum Licence Limit"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblProduct As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents llblBrochure As System.Windows.Forms.LinkLabel
    Friend WithEvents btn_Close As Janus.Windows.EditControls.UIButton
End Class
