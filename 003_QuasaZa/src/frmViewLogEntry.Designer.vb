<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmViewLogEntry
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmViewLogEntry))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblStaff = New System.Windows.Forms.Label()
        Me.lblDateCreated = New System.Windows.Forms.Label()
        Me.lblProduct = New System.Windows.Forms.Label()
        Me.lbl_ClientID = New System.Windows.Forms.Label()
        Me.lbl_ClientName = New System.Windows.Forms.Label()
        Me.lbl_Description = New System.Windows.Forms.Label()
        Me.lbl_FilePath = New System.Windows.Forms.Label()
        Me.lbl_Status = New System.Windows.Forms.Label()
        Me.lbl_Staff = New System.Windows.Forms.Label()
        Me.lbl_DateCreated = New System.Windows.Forms.Label()
        Me.lbl_Product = New System.Windows.Forms.Label()
        Me.lbl_ApprovalRequested = New System.Windows.Forms.Label()
        Me.lbl_CustMes = New System.Windows.Forms.Label()
        Me.lbl_CustomMessage = New System.Windows.Forms.Label()
        Me.lbl_Rejection = New System.Windows.Forms.Label()
        Me.lblRejection = New System.Windows.Forms.Label()
        Me.btn_PreviewFile = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(13, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 14)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Client ID"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(13, 34)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 14)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Client Name"
        '
        'pnlButtons
        '
        Me.pnlButtons.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.pnlButtons.Controls.Add(Me.btn_Close)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 426)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(605, 52)
        Me.pnlButtons.TabIndex = 6
        '
        'btn_Close
        '
        Me.btn_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Close.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_Close.Location = New System.Drawing.Point(518, 17)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.btn_Close.TabIndex = 1
        Me.btn_Close.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.btn_Close, "Click here to close the form")
        Me.btn_Close.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(13, 74)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 14)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Description"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(13, 128)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 14)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "File Path"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(13, 167)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(144, 14)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "E-approval requested"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(13, 246)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 14)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Status"
        '
        'lblStaff
        '
        Me.lblStaff.AutoSize = True
        Me.lblStaff.BackColor = System.Drawing.Color.Transparent
        Me.lblStaff.Location = New System.Drawing.Point(13, 348)
        Me.lblStaff.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStaff.Name = "lblStaff"
        Me.lblStaff.Size = New System.Drawing.Size(86, 14)
        Me.lblStaff.TabIndex = 11
        Me.lblStaff.Text = "Uploaded by"
        '
        'lblDateCreated
        '
        Me.lblDateCreated.AutoSize = True
        Me.lblDateCreated.BackColor = System.Drawing.Color.Transparent
        Me.lblDateCreated.Location = New System.Drawing.Point(13, 373)
        Me.lblDateCreated.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDateCreated.Name = "lblDateCreated"
        Me.lblDateCreated.Size = New System.Drawing.Size(101, 14)
        Me.lblDateCreated.TabIndex = 12
        Me.lblDateCreated.Text = "Date Uploaded"
        '
        'lblProduct
        '
        Me.lblProduct.AutoSize = True
        Me.lblProduct.BackColor = System.Drawing.Color.Transparent
        Me.lblProduct.Location = New System.Drawing.Point(13, 398)
        Me.lblProduct.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.Size = New System.Drawing.Size(55, 14)
        Me.lblProduct.TabIndex = 13
        Me.lblProduct.Text = "Product"
        '
        'lbl_ClientID
        '
        Me.lbl_ClientID.BackColor = System.Drawing.SystemColors.Window
        Me.lbl_ClientID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ClientID.Location = New System.Drawing.Point(193, 5)
        Me.lbl_ClientID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_ClientID.Name = "lbl_ClientID"
        Me.lbl_ClientID.Size = New System.Drawing.Size(355, 23)
        Me.lbl_ClientID.TabIndex = 14
        Me.lbl_ClientID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ClientName
        '
        Me.lbl_ClientName.BackColor = System.Drawing.SystemColors.Window
        Me.lbl_ClientName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ClientName.Location = New System.Drawing.Point(193, 30)
        Me.lbl_ClientName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_ClientName.Name = "lbl_ClientName"
        Me.lbl_ClientName.Size = New System.Drawing.Size(355, 23)
        Me.lbl_ClientName.TabIndex = 15
        Me.lbl_ClientName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Description
        '
        Me.lbl_Description.BackColor = System.Drawing.SystemColors.Window
        Me.lbl_Description.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Description.Location = New System.Drawing.Point(193, 55)
        Me.lbl_Description.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Description.Name = "lbl_Description"
        Me.lbl_Description.Size = New System.Drawing.Size(355, 52)
        Me.lbl_Description.TabIndex = 16
        Me.lbl_Description.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_FilePath
        '
        Me.lbl_FilePath.BackColor = System.Drawing.SystemColors.Window
        Me.lbl_FilePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_FilePath.Location = New System.Drawing.Point(193, 109)
        Me.lbl_FilePath.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_FilePath.Name = "lbl_FilePath"
        Me.lbl_FilePath.Size = New System.Drawing.Size(355, 52)
        Me.lbl_FilePath.TabIndex = 17
        Me.lbl_FilePath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Status
        '
        Me.lbl_Status.BackColor = System.Drawing.SystemColors.Window
        Me.lbl_Status.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Status.Location = New System.Drawing.Point(193, 242)
        Me.lbl_Status.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Status.Name = "lbl_Status"
        Me.lbl_Status.Size = New System.Drawing.Size(355, 23)
        Me.lbl_Status.TabIndex = 18
        Me.lbl_Status.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Staff
        '
        Me.lbl_Staff.BackColor = System.Drawing.SystemColors.Window
        Me.lbl_Staff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Staff.Location = New System.Drawing.Point(193, 344)
        Me.lbl_Staff.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Staff.Name = "lbl_Staff"
        Me.lbl_Staff.Size = New System.Drawing.Size(355, 23)
        Me.lbl_Staff.TabIndex = 19
        Me.lbl_Staff.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_DateCreated
        '
        Me.lbl_DateCreated.BackColor = System.Drawing.SystemColors.Window
        Me.lbl_DateCreated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_DateCreated.Location = New System.Drawing.Point(193, 369)
        Me.lbl_DateCreated.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_DateCreated.Name = "lbl_DateCreated"
        Me.lbl_DateCreated.Size = New System.Drawing.Size(355, 23)
        Me.lbl_DateCreated.TabIndex = 20
        Me.lbl_DateCreated.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Product
        '
        Me.lbl_Product.BackColor = System.Drawing.SystemColors.Window
        Me.lbl_Product.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Product.Location = New System.Drawing.Point(193, 394)
        Me.lbl_Product.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Product.Name = "lbl_Product"
        Me.lbl_Product.Size = New System.Drawing.Size(355, 23)
        Me.lbl_Product.TabIndex = 21
        Me.lbl_Product.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ApprovalRequested
        '
        Me.lbl_ApprovalRequested.BackColor = System.Drawing.SystemColors.Window
        Me.lbl_ApprovalRequested.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ApprovalRequested.Location = New System.Drawing.Point(193, 163)
        Me.lbl_ApprovalRequested.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_ApprovalRequested.Name = "lbl_ApprovalRequested"
        Me.lbl_ApprovalRequested.Size = New System.Drawing.Size(355, 23)
        Me.lbl_ApprovalRequested.TabIndex = 23
        Me.lbl_ApprovalRequested.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_CustMes
        '
        Me.lbl_CustMes.BackColor = System.Drawing.SystemColors.Window
        Me.lbl_CustMes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_CustMes.Location = New System.Drawing.Point(193, 188)
        Me.lbl_CustMes.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_CustMes.Name = "lbl_CustMes"
        Me.lbl_CustMes.Size = New System.Drawing.Size(355, 52)
        Me.lbl_CustMes.TabIndex = 25
        Me.lbl_CustMes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_CustomMessage
        '
        Me.lbl_CustomMessage.AutoSize = True
        Me.lbl_CustomMessage.BackColor = System.Drawing.Color.Transparent
        Me.lbl_CustomMessage.Location = New System.Drawing.Point(13, 207)
        Me.lbl_CustomMessage.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_CustomMessage.Name = "lbl_CustomMessage"
        Me.lbl_CustomMessage.Size = New System.Drawing.Size(122, 14)
        Me.lbl_CustomMessage.TabIndex = 24
        Me.lbl_CustomMessage.Text = "Approval Message"
        '
        'lbl_Rejection
        '
        Me.lbl_Rejection.AccessibleDescription = ""
        Me.lbl_Rejection.BackColor = System.Drawing.SystemColors.Window
        Me.lbl_Rejection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Rejection.Location = New System.Drawing.Point(193, 267)
        Me.lbl_Rejection.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Rejection.Name = "lbl_Rejection"
        Me.lbl_Rejection.Size = New System.Drawing.Size(355, 75)
        Me.lbl_Rejection.TabIndex = 27
        Me.lbl_Rejection.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRejection
        '
        Me.lblRejection.AutoSize = True
        Me.lblRejection.BackColor = System.Drawing.Color.Transparent
        Me.lblRejection.Location = New System.Drawing.Point(13, 297)
        Me.lblRejection.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRejection.Name = "lblRejection"
        Me.lblRejection.Size = New System.Drawing.Size(116, 14)
        Me.lblRejection.TabIndex = 26
        Me.lblRejection.Text = "Rejection Reason"
        '
        'btn_PreviewFile
        '
        Me.btn_PreviewFile.Image = My.Resources.Resources.application_vnd_oasis_opendocument_text
        Me.btn_PreviewFile.Location = New System.Drawing.Point(563, 121)
        Me.btn_PreviewFile.Name = "btn_PreviewFile"
        Me.btn_PreviewFile.Size = New System.Drawing.Size(30, 28)
        Me.btn_PreviewFile.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.btn_PreviewFile, "Click here to preview the attached file")
        Me.btn_PreviewFile.UseVisualStyleBackColor = True
        '
        'frmViewLogEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(605, 478)
        Me.Controls.Add(Me.lbl_Rejection)
        Me.Controls.Add(Me.lblRejection)
        Me.Controls.Add(Me.lbl_CustMes)
        Me.Controls.Add(Me.lbl_CustomMessage)
        Me.Controls.Add(Me.lbl_ApprovalRequested)
        Me.Controls.Add(Me.btn_PreviewFile)
        Me.Controls.Add(Me.lbl_Product)
        Me.Controls.Add(Me.lbl_DateCreated)
        Me.Controls.Add(Me.lbl_Staff)
        Me.Controls.Add(Me.lbl_Status)
        Me.Controls.Add(Me.lbl_FilePath)
        Me.Controls.Add(Me.lbl_Description)
        Me.Controls.Add(Me.lbl_ClientName)
        Me.Controls.Add(Me.lbl_ClientID)
        Me.Controls.Add(Me.lblProduct)
        Me.Controls.Add(Me.lblDateCreated)
        Me.Controls.Add(Me.lblStaff)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmViewLogEntry"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zentra OpenSpace Log Entry"
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblStaff As System.Windows.Forms.Label
    Friend WithEvents lblDateCreated As System.Windows.Forms.Label
    Friend WithEvents lblProduct As System.Windows.Forms.Label
    Friend WithEvents lbl_ClientID As System.Windows.Forms.Label
    Friend WithEvents lbl_ClientName As System.Windows.Forms.Label
    Friend WithEvents lbl_Description As System.Windows.Forms.Label
    Friend WithEvents lbl_FilePath As System.Windows.Forms.Label
    Friend WithEvents lbl_Status As System.Windows.Forms.Label
    Friend WithEvents lbl_Staff As System.Windows.Forms.Label
    Friend WithEvents lbl_DateCreated As System.Windows.Forms.Label
    Friend WithEvents lbl_Product As System.Windows.Forms.Label
    Friend WithEvents btn_PreviewFile As System.Windows.Forms.Button
    Friend WithEvents lbl_ApprovalRequested As System.Windows.Forms.Label
    Friend WithEvents lbl_CustMes As System.Windows.Forms.Label
    Friend WithEvents lbl_CustomMessage As System.Windows.Forms.Label
    Friend WithEvents lbl_Rejection As System.Windows.Forms.Label
    Friend WithEvents lblRejection As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
