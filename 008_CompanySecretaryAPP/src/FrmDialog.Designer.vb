<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDialog))
        Me.FBrowser = New System.Windows.Forms.FolderBrowserDialog()
        Me.lblSaveDataLocation = New System.Windows.Forms.Label()
        Me.lblpdflb = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.bt_Close = New System.Windows.Forms.Button()
        Me.bt_Save = New System.Windows.Forms.Button()
        Me.lblpdf = New System.Windows.Forms.Label()
        Me.BtnPdf = New System.Windows.Forms.Button()
        Me.btnxml = New System.Windows.Forms.Button()
        Me.lblxmlpath = New System.Windows.Forms.Label()
        Me.lblMinutesTemplates = New System.Windows.Forms.Label()
        Me.lblMinutesDocuments = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnTemplate = New System.Windows.Forms.Button()
        Me.BtnDoc = New System.Windows.Forms.Button()
        Me.lbl_ShareCertificateTemplate = New System.Windows.Forms.Label()
        Me.lbl_ShareCertificateDocument = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSaveDataLocation
        '
        Me.lblSaveDataLocation.AutoSize = True
        Me.lblSaveDataLocation.Location = New System.Drawing.Point(12, 15)
        Me.lblSaveDataLocation.Name = "lblSaveDataLocation"
        Me.lblSaveDataLocation.Size = New System.Drawing.Size(73, 13)
        Me.lblSaveDataLocation.TabIndex = 0
        Me.lblSaveDataLocation.Text = "Xml download"
        '
        'lblpdflb
        '
        Me.lblpdflb.AutoSize = True
        Me.lblpdflb.Location = New System.Drawing.Point(12, 60)
        Me.lblpdflb.Name = "lblpdflb"
        Me.lblpdflb.Size = New System.Drawing.Size(73, 13)
        Me.lblpdflb.TabIndex = 1
        Me.lblpdflb.Text = "Pdf document"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel4.Controls.Add(Me.bt_Close)
        Me.Panel4.Controls.Add(Me.bt_Save)
        Me.Panel4.Location = New System.Drawing.Point(1, 310)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(538, 42)
        Me.Panel4.TabIndex = 120
        '
        'bt_Close
        '
        Me.bt_Close.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Close.AutoSize = True
        Me.bt_Close.Location = New System.Drawing.Point(430, 6)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(90, 30)
        Me.bt_Close.TabIndex = 117
        Me.bt_Close.Text = "Close"
        Me.bt_Close.UseVisualStyleBackColor = True
        '
        'bt_Save
        '
        Me.bt_Save.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Save.AutoSize = True
        Me.bt_Save.Location = New System.Drawing.Point(335, 6)
        Me.bt_Save.Name = "bt_Save"
        Me.bt_Save.Size = New System.Drawing.Size(88, 30)
        Me.bt_Save.TabIndex = 116
        Me.bt_Save.Text = "Save"
        Me.bt_Save.UseVisualStyleBackColor = True
        '
        'lblpdf
        '
        Me.lblpdf.BackColor = System.Drawing.Color.White
        Me.lblpdf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblpdf.Location = New System.Drawing.Point(12, 76)
        Me.lblpdf.Name = "lblpdf"
        Me.lblpdf.Size = New System.Drawing.Size(471, 20)
        Me.lblpdf.TabIndex = 121
        Me.lblpdf.Tag = "PDF"
        '
        'BtnPdf
        '
        Me.BtnPdf.Image = CType(resources.GetObject("BtnPdf.Image"), System.Drawing.Image)
        Me.BtnPdf.Location = New System.Drawing.Point(489, 74)
        Me.BtnPdf.Name = "BtnPdf"
        Me.BtnPdf.Size = New System.Drawing.Size(38, 23)
        Me.BtnPdf.TabIndex = 122
        Me.BtnPdf.Tag = "pdf"
        Me.BtnPdf.UseVisualStyleBackColor = True
        '
        'btnxml
        '
        Me.btnxml.Image = CType(resources.GetObject("btnxml.Image"), System.Drawing.Image)
        Me.btnxml.Location = New System.Drawing.Point(489, 28)
        Me.btnxml.Name = "btnxml"
        Me.btnxml.Size = New System.Drawing.Size(38, 23)
        Me.btnxml.TabIndex = 123
        Me.btnxml.Tag = "xml"
        Me.btnxml.UseVisualStyleBackColor = True
        '
        'lblxmlpath
        '
        Me.lblxmlpath.BackColor = System.Drawing.Color.White
        Me.lblxmlpath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblxmlpath.Location = New System.Drawing.Point(12, 30)
        Me.lblxmlpath.Name = "lblxmlpath"
        Me.lblxmlpath.Size = New System.Drawing.Size(471, 20)
        Me.lblxmlpath.TabIndex = 124
        Me.lblxmlpath.Tag = "xml"
        '
        'lblMinutesTemplates
        '
        Me.lblMinutesTemplates.BackColor = System.Drawing.Color.White
        Me.lblMinutesTemplates.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMinutesTemplates.Location = New System.Drawing.Point(12, 122)
        Me.lblMinutesTemplates.Name = "lblMinutesTemplates"
        Me.lblMinutesTemplates.Size = New System.Drawing.Size(471, 20)
        Me.lblMinutesTemplates.TabIndex = 125
        Me.lblMinutesTemplates.Tag = "minutes template"
        '
        'lblMinutesDocuments
        '
        Me.lblMinutesDocuments.BackColor = System.Drawing.Color.White
        Me.lblMinutesDocuments.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMinutesDocuments.Location = New System.Drawing.Point(12, 168)
        Me.lblMinutesDocuments.Name = "lblMinutesDocuments"
        Me.lblMinutesDocuments.Size = New System.Drawing.Size(471, 20)
        Me.lblMinutesDocuments.TabIndex = 126
        Me.lblMinutesDocuments.Tag = "minutes document"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 129
        Me.Label1.Text = "Minutes template"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 152)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 13)
        Me.Label2.TabIndex = 130
        Me.Label2.Text = "Minutes document"
        '
        'BtnTemplate
        '
        Me.BtnTemplate.Image = CType(resources.GetObject("BtnTemplate.Image"), System.Drawing.Image)
        Me.BtnTemplate.Location = New System.Drawing.Point(489, 120)
        Me.BtnTemplate.Name = "BtnTemplate"
        Me.BtnTemplate.Size = New System.Drawing.Size(38, 23)
        Me.BtnTemplate.TabIndex = 131
        Me.BtnTemplate.Tag = "minutes template"
        Me.BtnTemplate.UseVisualStyleBackColor = True
        '
        'BtnDoc
        '
        Me.BtnDoc.Image = CType(resources.GetObject("BtnDoc.Image"), System.Drawing.Image)
        Me.BtnDoc.Location = New System.Drawing.Point(489, 166)
        Me.BtnDoc.Name = "BtnDoc"
        Me.BtnDoc.Size = New System.Drawing.Size(38, 23)
        Me.BtnDoc.TabIndex = 132
        Me.BtnDoc.Tag = "minutes document"
        Me.BtnDoc.UseVisualStyleBackColor = True
        '
        'lbl_ShareCertificateTemplate
        '
        Me.lbl_ShareCertificateTemplate.BackColor = System.Drawing.Color.White
        Me.lbl_ShareCertificateTemplate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ShareCertificateTemplate.Location = New System.Drawing.Point(12, 214)
        Me.lbl_ShareCertificateTemplate.Name = "lbl_ShareCertificateTemplate"
        Me.lbl_ShareCertificateTemplate.Size = New System.Drawing.Size(471, 20)
        Me.lbl_ShareCertificateTemplate.TabIndex = 133
        Me.lbl_ShareCertificateTemplate.Tag = "shares template"
        '
        'lbl_ShareCertificateDocument
        '
        Me.lbl_ShareCertificateDocument.BackColor = System.Drawing.Color.White
        Me.lbl_ShareCertificateDocument.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ShareCertificateDocument.Location = New System.Drawing.Point(12, 260)
        Me.lbl_ShareCertificateDocument.Name = "lbl_ShareCertificateDocument"
        Me.lbl_ShareCertificateDocument.Size = New System.Drawing.Size(471, 20)
        Me.lbl_ShareCertificateDocument.TabIndex = 134
        Me.lbl_ShareCertificateDocument.Tag = "shares certificate"
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(489, 213)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(38, 23)
        Me.Button1.TabIndex = 135
        Me.Button1.Tag = "shares template"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(489, 259)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(38, 23)
        Me.Button2.TabIndex = 136
        Me.Button2.Tag = "shares certificate"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 199)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 13)
        Me.Label5.TabIndex = 137
        Me.Label5.Text = "Share certificate template"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 244)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(134, 13)
        Me.Label6.TabIndex = 138
        Me.Label6.Text = "Share certificate document"
        '
        'FrmDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 355)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lbl_ShareCertificateDocument)
        Me.Controls.Add(Me.lbl_ShareCertificateTemplate)
        Me.Controls.Add(Me.BtnDoc)
        Me.Controls.Add(Me.BtnTemplate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblMinutesDocuments)
        Me.Controls.Add(Me.lblMinutesTemplates)
        Me.Controls.Add(Me.lblxmlpath)
        Me.Controls.Add(Me.btnxml)
        Me.Controls.Add(Me.BtnPdf)
        Me.Controls.Add(Me.lblpdf)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.lblpdflb)
        Me.Controls.Add(Me.lblSaveDataLocation)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Path Locations"
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblSaveDataLocation As System.Windows.Forms.Label
    Friend WithEvents lblpdflb As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents bt_Close As System.Windows.Forms.Button
    Friend WithEvents bt_Save As System.Windows.Forms.Button
    Friend WithEvents lblpdf As System.Windows.Forms.Label
    Friend WithEvents BtnPdf As System.Windows.Forms.Button
    Friend WithEvents btnxml As System.Windows.Forms.Button
    Friend WithEvents lblxmlpath As System.Windows.Forms.Label
    Friend WithEvents lblMinutesTemplates As System.Windows.Forms.Label
    Friend WithEvents lblMinutesDocuments As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnTemplate As System.Windows.Forms.Button
    Friend WithEvents BtnDoc As System.Windows.Forms.Button
    Friend WithEvents lbl_ShareCertificateTemplate As System.Windows.Forms.Label
    Friend WithEvents lbl_ShareCertificateDocument As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
