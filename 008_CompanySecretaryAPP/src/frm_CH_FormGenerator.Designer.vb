<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_CH_FormGenerator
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_CH_FormGenerator))
        Me.dg_SelectFormsList = New System.Windows.Forms.DataGridView()
        Me.cb_Presenter = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ln_Preview = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.tb_DateOfChange = New System.Windows.Forms.MaskedTextBox()
        Me.ln_DateOfChange = New System.Windows.Forms.LinkLabel()
        Me.bt_Close = New System.Windows.Forms.Button()
        Me.bt_Preview_PDF = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lb_DateOfChange = New System.Windows.Forms.Label()
        Me.bt_pdfAction_View = New System.Windows.Forms.Button()
        Me.bt_pdfAction_Email = New System.Windows.Forms.Button()
        Me.lb_FileActions = New System.Windows.Forms.Label()
        Me.bt_eFile = New System.Windows.Forms.Button()
        Me.bt_ProduceForm = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PanelDisclaim = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.BtnDisclaim = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cb_OpenspacePush = New Janus.Windows.EditControls.UICheckBox()
        CType(Me.Split_main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Split_main.Panel1.SuspendLayout()
        Me.Split_main.Panel2.SuspendLayout()
        Me.Split_main.SuspendLayout()
        CType(Me.Split_Header, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Split_Header.Panel2.SuspendLayout()
        Me.Split_Header.SuspendLayout()
        CType(Me.dg_SelectFormsList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelDisclaim.SuspendLayout()
        Me.SuspendLayout()
        '
        'Split_main
        '
        Me.Split_main.Location = New System.Drawing.Point(8, 32)
        '
        'Split_main.Panel1
        '
        Me.Split_main.Panel1.Controls.Add(Me.dg_SelectFormsList)
        '
        'Split_main.Panel2
        '
        Me.Split_main.Panel2.Controls.Add(Me.cb_OpenspacePush)
        Me.Split_main.Panel2.Controls.Add(Me.Panel2)
        Me.Split_main.Panel2.Controls.Add(Me.Panel1)
        Me.Split_main.Panel2.Controls.Add(Me.Button1)
        Me.Split_main.Panel2.Controls.Add(Me.lb_FileActions)
        Me.Split_main.Panel2.Controls.Add(Me.Button2)
        Me.Split_main.Panel2.Controls.Add(Me.lb_DateOfChange)
        Me.Split_main.Panel2.Controls.Add(Me.tb_DateOfChange)
        Me.Split_main.Panel2.Controls.Add(Me.ln_DateOfChange)
        Me.Split_main.Panel2.Controls.Add(Me.bt_pdfAction_Email)
        Me.Split_main.Panel2.Controls.Add(Me.bt_pdfAction_View)
        Me.Split_main.Panel2.Controls.Add(Me.bt_Preview_PDF)
        Me.Split_main.Panel2.Controls.Add(Me.bt_Close)
        Me.Split_main.Size = New System.Drawing.Size(836, 434)
        Me.Split_main.SplitterDistance = 321
        '
        'Split_Header
        '
        Me.Split_Header.Panel1Collapsed = True
        Me.Split_Header.Size = New System.Drawing.Size(836, 25)
        '
        'lb_Title
        '
        Me.lb_Title.Size = New System.Drawing.Size(836, 25)
        Me.lb_Title.Text = "Select Form"
        '
        'dg_SelectFormsList
        '
        Me.dg_SelectFormsList.AllowUserToAddRows = False
        Me.dg_SelectFormsList.AllowUserToDeleteRows = False
        Me.dg_SelectFormsList.AllowUserToResizeColumns = False
        Me.dg_SelectFormsList.AllowUserToResizeRows = False
        Me.dg_SelectFormsList.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dg_SelectFormsList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        ' The form actions' object-valued properties are bound to columns of their own (Mono makes none for them).
        Me.dg_SelectFormsList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cb_Presenter, Me.ln_Preview,
            New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "Form_CH_FilerFields", .DataPropertyName = "Form_CH_FilerFields", .Visible = False},
            New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "FormCrystalTable", .DataPropertyName = "FormCrystalTable", .Visible = False},
            New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "Form_CH_FilerTransport", .DataPropertyName = "Form_CH_FilerTransport", .Visible = False}})
        Me.dg_SelectFormsList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg_SelectFormsList.Location = New System.Drawing.Point(0, 0)
        Me.dg_SelectFormsList.MultiSelect = False
        Me.dg_SelectFormsList.Name = "dg_SelectFormsList"
        Me.dg_SelectFormsList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_SelectFormsList.Size = New System.Drawing.Size(834, 319)
        Me.dg_SelectFormsList.TabIndex = 0
        '
        'cb_Presenter
        '
        Me.cb_Presenter.HeaderText = "Pres."
        Me.cb_Presenter.Name = "cb_Presenter"
        Me.cb_Presenter.ToolTipText = "Display Presenter details on PDF forms"
        Me.cb_Presenter.Width = 395
        '
        'ln_Preview
        '
        Me.ln_Preview.ActiveLinkColor = System.Drawing.Color.LimeGreen
        Me.ln_Preview.HeaderText = "Prev"
        Me.ln_Preview.LinkColor = System.Drawing.Color.LimeGreen
        Me.ln_Preview.Name = "ln_Preview"
        Me.ln_Preview.Text = "Data"
        Me.ln_Preview.ToolTipText = "Preview the column names and values contained within each form below"
        Me.ln_Preview.UseColumnTextForLinkValue = True
        Me.ln_Preview.VisitedLinkColor = System.Drawing.Color.LimeGreen
        Me.ln_Preview.Width = 394
        '
        'tb_DateOfChange
        '
        Me.tb_DateOfChange.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tb_DateOfChange.Location = New System.Drawing.Point(697, 9)
        Me.tb_DateOfChange.Mask = "00/00/0000"
        Me.tb_DateOfChange.Name = "tb_DateOfChange"
        Me.tb_DateOfChange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tb_DateOfChange.Size = New System.Drawing.Size(64, 20)
        Me.tb_DateOfChange.TabIndex = 66
        '
        'ln_DateOfChange
        '
        Me.ln_DateOfChange.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ln_DateOfChange.AutoSize = True
        Me.ln_DateOfChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ln_DateOfChange.Image = My.Resources.Resources.Calendar_scheduleHS
        Me.ln_DateOfChange.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ln_DateOfChange.Location = New System.Drawing.Point(769, 11)
        Me.ln_DateOfChange.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.ln_DateOfChange.MaximumSize = New System.Drawing.Size(160, 0)
        Me.ln_DateOfChange.Name = "ln_DateOfChange"
        Me.ln_DateOfChange.Size = New System.Drawing.Size(19, 15)
        Me.ln_DateOfChange.TabIndex = 65
        Me.ln_DateOfChange.TabStop = True
        Me.ln_DateOfChange.Text = "..."
        Me.ToolTip1.SetToolTip(Me.ln_DateOfChange, "Select a date using the Date Picker pop-up")
        '
        'bt_Close
        '
        Me.bt_Close.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.bt_Close.AutoSize = True
        Me.bt_Close.Location = New System.Drawing.Point(688, 41)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(100, 30)
        Me.bt_Close.TabIndex = 10
        Me.bt_Close.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.bt_Close, "Close this window")
        Me.bt_Close.UseVisualStyleBackColor = True
        '
        'bt_Preview_PDF
        '
        Me.bt_Preview_PDF.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.bt_Preview_PDF.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bt_Preview_PDF.Location = New System.Drawing.Point(37, 41)
        Me.bt_Preview_PDF.Name = "bt_Preview_PDF"
        Me.bt_Preview_PDF.Size = New System.Drawing.Size(100, 30)
        Me.bt_Preview_PDF.TabIndex = 11
        Me.bt_Preview_PDF.Text = "Preview PDF"
        Me.ToolTip1.SetToolTip(Me.bt_Preview_PDF, "Preview a PDF created from the form highlighted in the grid above. The form will " & _
                "not be marked as sent to Companies House and no event logs will be produced.")
        Me.bt_Preview_PDF.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'lb_DateOfChange
        '
        Me.lb_DateOfChange.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lb_DateOfChange.AutoSize = True
        Me.lb_DateOfChange.Location = New System.Drawing.Point(610, 12)
        Me.lb_DateOfChange.Name = "lb_DateOfChange"
        Me.lb_DateOfChange.Size = New System.Drawing.Size(81, 13)
        Me.lb_DateOfChange.TabIndex = 67
        Me.lb_DateOfChange.Text = "Date of change"
        '
        'bt_pdfAction_View
        '
        Me.bt_pdfAction_View.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.bt_pdfAction_View.Location = New System.Drawing.Point(688, 103)
        Me.bt_pdfAction_View.Name = "bt_pdfAction_View"
        Me.bt_pdfAction_View.Size = New System.Drawing.Size(48, 0)
        Me.bt_pdfAction_View.TabIndex = 6
        Me.bt_pdfAction_View.Text = "View"
        Me.ToolTip1.SetToolTip(Me.bt_pdfAction_View, "View the PDF for the highlighted form in the grid above ")
        Me.bt_pdfAction_View.UseVisualStyleBackColor = True
        Me.bt_pdfAction_View.Visible = False
        '
        'bt_pdfAction_Email
        '
        Me.bt_pdfAction_Email.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.bt_pdfAction_Email.Location = New System.Drawing.Point(742, 103)
        Me.bt_pdfAction_Email.Name = "bt_pdfAction_Email"
        Me.bt_pdfAction_Email.Size = New System.Drawing.Size(47, 0)
        Me.bt_pdfAction_Email.TabIndex = 8
        Me.bt_pdfAction_Email.Text = "Email"
        Me.ToolTip1.SetToolTip(Me.bt_pdfAction_Email, "Email the PDF for the highlighted form in the grid above")
        Me.bt_pdfAction_Email.UseVisualStyleBackColor = True
        Me.bt_pdfAction_Email.Visible = False
        '
        'lb_FileActions
        '
        Me.lb_FileActions.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lb_FileActions.AutoSize = True
        Me.lb_FileActions.Location = New System.Drawing.Point(376, 5)
        Me.lb_FileActions.Name = "lb_FileActions"
        Me.lb_FileActions.Size = New System.Drawing.Size(72, 13)
        Me.lb_FileActions.TabIndex = 69
        Me.lb_FileActions.Text = "File This Form"
        '
        'bt_eFile
        '
        Me.bt_eFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_eFile.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bt_eFile.Location = New System.Drawing.Point(44, 19)
        Me.bt_eFile.Name = "bt_eFile"
        Me.bt_eFile.Size = New System.Drawing.Size(100, 30)
        Me.bt_eFile.TabIndex = 7
        Me.bt_eFile.Text = "e-File "
        Me.ToolTip1.SetToolTip(Me.bt_eFile, "Send the form highlighted in the grid above electronically to Companies House . T" & _
                "he form will be marked as sent. Event logs and e-file logs will be produced.")
        Me.bt_eFile.UseVisualStyleBackColor = True
        '
        'bt_ProduceForm
        '
        Me.bt_ProduceForm.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.bt_ProduceForm.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bt_ProduceForm.Location = New System.Drawing.Point(49, 19)
        Me.bt_ProduceForm.Name = "bt_ProduceForm"
        Me.bt_ProduceForm.Size = New System.Drawing.Size(100, 30)
        Me.bt_ProduceForm.TabIndex = 3
        Me.bt_ProduceForm.Text = "File PDF by Post"
        Me.ToolTip1.SetToolTip(Me.bt_ProduceForm, "Create a PDF from the form highlighted in the grid above and mark it as filed to C" & _
                "ompanies House. An event log will automatically be produced.")
        Me.bt_ProduceForm.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(743, 76)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(47, 30)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Email"
        Me.ToolTip1.SetToolTip(Me.Button1, "Email the PDF for the highlighted form in the grid above")
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(689, 76)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(48, 30)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "View"
        Me.ToolTip1.SetToolTip(Me.Button2, "View the PDF for the highlighted form in the grid above ")
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.bt_ProduceForm)
        Me.Panel1.Location = New System.Drawing.Point(176, 21)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(201, 69)
        Me.Panel1.TabIndex = 70
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.bt_eFile)
        Me.Panel2.Location = New System.Drawing.Point(383, 21)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(185, 69)
        Me.Panel2.TabIndex = 71
        '
        'PanelDisclaim
        '
        Me.PanelDisclaim.Controls.Add(Me.Label13)
        Me.PanelDisclaim.Controls.Add(Me.BtnDisclaim)
        Me.PanelDisclaim.Controls.Add(Me.Label9)
        Me.PanelDisclaim.Location = New System.Drawing.Point(3, 5)
        Me.PanelDisclaim.Name = "PanelDisclaim"
        Me.PanelDisclaim.Size = New System.Drawing.Size(842, 461)
        Me.PanelDisclaim.TabIndex = 72
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(154, 108)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(497, 13)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "Terms of Usage"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BtnDisclaim
        '
        Me.BtnDisclaim.Location = New System.Drawing.Point(154, 299)
        Me.BtnDisclaim.Name = "BtnDisclaim"
        Me.BtnDisclaim.Size = New System.Drawing.Size(497, 34)
        Me.BtnDisclaim.TabIndex = 5
        Me.BtnDisclaim.Text = "I AGREE TO THE TERMS OF USEAGE DISPLAYED ABOVE."
        Me.BtnDisclaim.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Green
        Me.Label9.Location = New System.Drawing.Point(151, 132)
        Me.Label9.Margin = New System.Windows.Forms.Padding(500)
        Me.Label9.Name = "Label9"
        Me.Label9.Padding = New System.Windows.Forms.Padding(20)
        Me.Label9.Size = New System.Drawing.Size(500, 164)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = resources.GetString("Label9.Text")
        '
        'cb_OpenspacePush
        '
        Me.cb_OpenspacePush.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_OpenspacePush.Location = New System.Drawing.Point(28, 11)
        Me.cb_OpenspacePush.Name = "cb_OpenspacePush"
        Me.cb_OpenspacePush.Size = New System.Drawing.Size(118, 23)
        Me.cb_OpenspacePush.TabIndex = 72
        Me.cb_OpenspacePush.Text = "Send to OpenSpace"
        '
        'frm_CH_FormGenerator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        ' Laid out at its size as designed: scaled to another font (Mono's) in a form of the preset size, its buttons overlapped and Close lay hidden.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(846, 492)
        Me.Controls.Add(Me.PanelDisclaim)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_CH_FormGenerator"
        Me.Text = "Lanviria Company Secretarial - "
        Me.Controls.SetChildIndex(Me.PanelDisclaim, 0)
        Me.Controls.SetChildIndex(Me.Split_main, 0)
        Me.Controls.SetChildIndex(Me.Split_Header, 0)
        Me.Split_main.Panel1.ResumeLayout(False)
        Me.Split_main.Panel2.ResumeLayout(False)
        Me.Split_main.Panel2.PerformLayout()
        CType(Me.Split_main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split_main.ResumeLayout(False)
        Me.Split_Header.Panel2.ResumeLayout(False)
        CType(Me.Split_Header, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split_Header.ResumeLayout(False)
        CType(Me.dg_SelectFormsList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.PanelDisclaim.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dg_SelectFormsList As System.Windows.Forms.DataGridView
    Friend WithEvents bt_Close As System.Windows.Forms.Button
    Friend WithEvents bt_Preview_PDF As System.Windows.Forms.Button
    Friend WithEvents cb_Presenter As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ln_Preview As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents ln_DateOfChange As System.Windows.Forms.LinkLabel
    Friend WithEvents tb_DateOfChange As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents lb_DateOfChange As System.Windows.Forms.Label
    Friend WithEvents bt_pdfAction_Email As System.Windows.Forms.Button
    Friend WithEvents bt_pdfAction_View As System.Windows.Forms.Button
    Friend WithEvents lb_FileActions As System.Windows.Forms.Label
    Friend WithEvents bt_eFile As System.Windows.Forms.Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents bt_ProduceForm As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents PanelDisclaim As Panel
    Friend WithEvents Label13 As Label
    Friend WithEvents BtnDisclaim As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents cb_OpenspacePush As Janus.Windows.EditControls.UICheckBox
End Class
