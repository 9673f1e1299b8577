<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfirmationStatementSetup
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
        Me.cb_FullyPaid = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cc_DateOfCS = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.ep_CSSetup = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cb_IncludeSOC = New System.Windows.Forms.CheckBox()
        Me.btn_PreviewCNC = New System.Windows.Forms.Button()
        Me.lbl_CNC = New System.Windows.Forms.Label()
        Me.btn_PDFCNC = New System.Windows.Forms.Button()
        Me.lbl_Review = New System.Windows.Forms.Label()
        Me.btn_Review = New System.Windows.Forms.Button()
        Me.lbl_DisabledCNC = New System.Windows.Forms.Label()
        Me.lbl_BlurbCNC = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.ep_CSSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cb_FullyPaid
        '
        Me.cb_FullyPaid.Location = New System.Drawing.Point(12, 54)
        Me.cb_FullyPaid.Name = "cb_FullyPaid"
        Me.cb_FullyPaid.Size = New System.Drawing.Size(446, 36)
        Me.cb_FullyPaid.TabIndex = 0
        Me.cb_FullyPaid.Text = "Treat share transactions without payable values as ""fully paid"""
        Me.cb_FullyPaid.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(234, 14)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Date of this Confirmation Statement"
        '
        'cc_DateOfCS
        '
        Me.cc_DateOfCS.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.FlatBorder
        Me.cc_DateOfCS.Location = New System.Drawing.Point(329, 15)
        Me.cc_DateOfCS.Name = "cc_DateOfCS"
        Me.cc_DateOfCS.Size = New System.Drawing.Size(119, 22)
        Me.cc_DateOfCS.TabIndex = 3
        Me.cc_DateOfCS.ThemedAreas = Janus.Windows.CalendarCombo.ThemedArea.None
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel1.Controls.Add(Me.btn_OK)
        Me.Panel1.Controls.Add(Me.btn_Close)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 192)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(462, 65)
        Me.Panel1.TabIndex = 5
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.Location = New System.Drawing.Point(238, 19)
        Me.btn_OK.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(100, 25)
        Me.btn_OK.TabIndex = 0
        Me.btn_OK.Text = "&Ok"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_Close
        '
        Me.btn_Close.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Close.Location = New System.Drawing.Point(348, 19)
        Me.btn_Close.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(100, 25)
        Me.btn_Close.TabIndex = 1
        Me.btn_Close.Text = "&Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'ep_CSSetup
        '
        Me.ep_CSSetup.ContainerControl = Me
        '
        'cb_IncludeSOC
        '
        Me.cb_IncludeSOC.Location = New System.Drawing.Point(12, 96)
        Me.cb_IncludeSOC.Name = "cb_IncludeSOC"
        Me.cb_IncludeSOC.Size = New System.Drawing.Size(446, 36)
        Me.cb_IncludeSOC.TabIndex = 1
        Me.cb_IncludeSOC.Text = "Include statement of capital"
        Me.cb_IncludeSOC.UseVisualStyleBackColor = True
        '
        'btn_PreviewCNC
        '
        Me.btn_PreviewCNC.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btn_PreviewCNC.Location = New System.Drawing.Point(348, 75)
        Me.btn_PreviewCNC.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_PreviewCNC.Name = "btn_PreviewCNC"
        Me.btn_PreviewCNC.Size = New System.Drawing.Size(100, 25)
        Me.btn_PreviewCNC.TabIndex = 6
        Me.btn_PreviewCNC.Text = "Preview"
        Me.btn_PreviewCNC.UseVisualStyleBackColor = True
        Me.btn_PreviewCNC.Visible = False
        '
        'lbl_CNC
        '
        Me.lbl_CNC.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lbl_CNC.AutoSize = True
        Me.lbl_CNC.Location = New System.Drawing.Point(9, 133)
        Me.lbl_CNC.Name = "lbl_CNC"
        Me.lbl_CNC.Size = New System.Drawing.Size(165, 14)
        Me.lbl_CNC.TabIndex = 7
        Me.lbl_CNC.Text = "Check and confirm report"
        '
        'btn_PDFCNC
        '
        Me.btn_PDFCNC.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btn_PDFCNC.Location = New System.Drawing.Point(348, 128)
        Me.btn_PDFCNC.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_PDFCNC.Name = "btn_PDFCNC"
        Me.btn_PDFCNC.Size = New System.Drawing.Size(100, 25)
        Me.btn_PDFCNC.TabIndex = 8
        Me.btn_PDFCNC.Text = "PDF"
        Me.btn_PDFCNC.UseVisualStyleBackColor = True
        '
        'lbl_Review
        '
        Me.lbl_Review.AutoSize = True
        Me.lbl_Review.Location = New System.Drawing.Point(9, 148)
        Me.lbl_Review.Name = "lbl_Review"
        Me.lbl_Review.Size = New System.Drawing.Size(286, 14)
        Me.lbl_Review.TabIndex = 9
        Me.lbl_Review.Text = "There are PSCs with changes after this date"
        Me.lbl_Review.Visible = False
        '
        'btn_Review
        '
        Me.btn_Review.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_Review.Location = New System.Drawing.Point(348, 143)
        Me.btn_Review.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Review.Name = "btn_Review"
        Me.btn_Review.Size = New System.Drawing.Size(100, 25)
        Me.btn_Review.TabIndex = 10
        Me.btn_Review.Text = "Review"
        Me.btn_Review.UseVisualStyleBackColor = True
        Me.btn_Review.Visible = False
        '
        'lbl_DisabledCNC
        '
        Me.lbl_DisabledCNC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_DisabledCNC.ForeColor = System.Drawing.Color.DarkRed
        Me.lbl_DisabledCNC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_DisabledCNC.Location = New System.Drawing.Point(12, 156)
        Me.lbl_DisabledCNC.Name = "lbl_DisabledCNC"
        Me.lbl_DisabledCNC.Size = New System.Drawing.Size(450, 32)
        Me.lbl_DisabledCNC.TabIndex = 11
        Me.lbl_DisabledCNC.Text = "Check and confirm is disabled because Practice Manager is unable to contact Comp" & _
    "anies House or access the full company record"
        Me.lbl_DisabledCNC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_BlurbCNC
        '
        Me.lbl_BlurbCNC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_BlurbCNC.ForeColor = System.Drawing.Color.DarkGreen
        Me.lbl_BlurbCNC.Location = New System.Drawing.Point(12, 158)
        Me.lbl_BlurbCNC.Name = "lbl_BlurbCNC"
        Me.lbl_BlurbCNC.Size = New System.Drawing.Size(446, 30)
        Me.lbl_BlurbCNC.TabIndex = 12
        Me.lbl_BlurbCNC.Text = "Check and confirm will show what Companies House have, compared to what it will lo" & _
    "ok like after the Confirmation Statement"
        Me.lbl_BlurbCNC.Visible = False
        '
        'frmConfirmationStatementSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(462, 257)
        Me.Controls.Add(Me.btn_Review)
        Me.Controls.Add(Me.lbl_Review)
        Me.Controls.Add(Me.btn_PDFCNC)
        Me.Controls.Add(Me.lbl_CNC)
        Me.Controls.Add(Me.btn_PreviewCNC)
        Me.Controls.Add(Me.cb_IncludeSOC)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cc_DateOfCS)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cb_FullyPaid)
        Me.Controls.Add(Me.lbl_BlurbCNC)
        Me.Controls.Add(Me.lbl_DisabledCNC)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfirmationStatementSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Confirmation Statement Setup"
        Me.Panel1.ResumeLayout(False)
        CType(Me.ep_CSSetup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cb_FullyPaid As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cc_DateOfCS As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents ep_CSSetup As System.Windows.Forms.ErrorProvider
    Friend WithEvents cb_IncludeSOC As System.Windows.Forms.CheckBox
    Friend WithEvents btn_PreviewCNC As System.Windows.Forms.Button
    Friend WithEvents lbl_CNC As System.Windows.Forms.Label
    Friend WithEvents btn_PDFCNC As System.Windows.Forms.Button
    Friend WithEvents btn_Review As System.Windows.Forms.Button
    Friend WithEvents lbl_Review As System.Windows.Forms.Label
    Friend WithEvents lbl_BlurbCNC As System.Windows.Forms.Label
    Friend WithEvents lbl_DisabledCNC As System.Windows.Forms.Label
End Class
