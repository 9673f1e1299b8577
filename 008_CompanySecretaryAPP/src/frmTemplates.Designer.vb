<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTemplates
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTemplates))
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.btn_Clear = New System.Windows.Forms.Button()
    Me.btn_Select = New System.Windows.Forms.Button()
    Me.btn_Close = New System.Windows.Forms.Button()
    Me.tv_Templates = New System.Windows.Forms.TreeView()
    Me.il_Template = New System.Windows.Forms.ImageList(Me.components)
    Me.ofd_Template = New System.Windows.Forms.OpenFileDialog()
    Me.UITabTemplateBar = New Janus.Windows.UI.Tab.UITab()
    Me.tp_Main = New Janus.Windows.UI.Tab.UITabPage()
    Me.grp_Template = New System.Windows.Forms.Panel()
    Me.btn_NewTemplate = New Janus.Windows.EditControls.UIButton()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.btn_DeleteTemplate = New Janus.Windows.EditControls.UIButton()
    Me.btn_EditTemplate = New Janus.Windows.EditControls.UIButton()
    Me.btn_AddTemplate = New Janus.Windows.EditControls.UIButton()
    Me.grp_Categories = New System.Windows.Forms.Panel()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.btn_DeleteCategory = New Janus.Windows.EditControls.UIButton()
    Me.btn_AddCategory = New Janus.Windows.EditControls.UIButton()
    Me.Panel1.SuspendLayout()
    CType(Me.UITabTemplateBar, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.UITabTemplateBar.SuspendLayout()
    Me.tp_Main.SuspendLayout()
    Me.grp_Template.SuspendLayout()
    Me.grp_Categories.SuspendLayout()
    Me.SuspendLayout()
    '
    'Panel1
    '
    Me.Panel1.BackColor = System.Drawing.SystemColors.InactiveCaption
    Me.Panel1.Controls.Add(Me.btn_Clear)
    Me.Panel1.Controls.Add(Me.btn_Select)
    Me.Panel1.Controls.Add(Me.btn_Close)
    Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.Panel1.Location = New System.Drawing.Point(0, 427)
    Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(496, 60)
    Me.Panel1.TabIndex = 2
    '
    'btn_Clear
    '
    Me.btn_Clear.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btn_Clear.Location = New System.Drawing.Point(13, 18)
    Me.btn_Clear.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
    Me.btn_Clear.Name = "btn_Clear"
    Me.btn_Clear.Size = New System.Drawing.Size(100, 25)
    Me.btn_Clear.TabIndex = 2
    Me.btn_Clear.Text = "Clear"
    Me.btn_Clear.UseVisualStyleBackColor = True
    '
    'btn_Select
    '
    Me.btn_Select.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btn_Select.Location = New System.Drawing.Point(274, 18)
    Me.btn_Select.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
    Me.btn_Select.Name = "btn_Select"
    Me.btn_Select.Size = New System.Drawing.Size(100, 25)
    Me.btn_Select.TabIndex = 0
    Me.btn_Select.Text = "&Select"
    Me.btn_Select.UseVisualStyleBackColor = True
    '
    'btn_Close
    '
    Me.btn_Close.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btn_Close.Location = New System.Drawing.Point(382, 18)
    Me.btn_Close.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
    Me.btn_Close.Name = "btn_Close"
    Me.btn_Close.Size = New System.Drawing.Size(100, 25)
    Me.btn_Close.TabIndex = 1
    Me.btn_Close.Text = "&Close"
    Me.btn_Close.UseVisualStyleBackColor = True
    '
    'tv_Templates
    '
    Me.tv_Templates.AllowDrop = True
    Me.tv_Templates.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.tv_Templates.ImageIndex = 0
    Me.tv_Templates.ImageList = Me.il_Template
    Me.tv_Templates.LabelEdit = True
    Me.tv_Templates.Location = New System.Drawing.Point(0, 118)
    Me.tv_Templates.Name = "tv_Templates"
    Me.tv_Templates.SelectedImageIndex = 0
    Me.tv_Templates.Size = New System.Drawing.Size(496, 309)
    Me.tv_Templates.TabIndex = 1
    '
    'il_Template
    '
    Me.il_Template.ImageStream = CType(resources.GetObject("il_Template.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.il_Template.TransparentColor = System.Drawing.Color.Transparent
    Me.il_Template.Images.SetKeyName(0, "folderopened_yellow.png")
    Me.il_Template.Images.SetKeyName(1, "page_white_text.png")
    Me.il_Template.Images.SetKeyName(2, "document_microsoft_word_01.ico")
    Me.il_Template.Images.SetKeyName(3, "document_microsoft_excel_01.ico")
    Me.il_Template.Images.SetKeyName(4, "pdf_document.ico")
    Me.il_Template.Images.SetKeyName(5, "html_file.ico")
    Me.il_Template.Images.SetKeyName(6, "text_xml.ico")
    '
    'ofd_Template
    '
    Me.ofd_Template.FileName = "OpenFileDialog1"
    '
    'UITabTemplateBar
    '
    Me.UITabTemplateBar.Dock = System.Windows.Forms.DockStyle.Top
    Me.UITabTemplateBar.Location = New System.Drawing.Point(0, 0)
    Me.UITabTemplateBar.Name = "UITabTemplateBar"
    Me.UITabTemplateBar.Size = New System.Drawing.Size(496, 118)
    Me.UITabTemplateBar.TabIndex = 0
    Me.UITabTemplateBar.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.tp_Main})
    Me.UITabTemplateBar.VisualStyle = CType(7, Janus.Windows.UI.Tab.TabVisualStyle)
    '
    'tp_Main
    '
    Me.tp_Main.Controls.Add(Me.grp_Template)
    Me.tp_Main.Controls.Add(Me.grp_Categories)
    Me.tp_Main.Location = New System.Drawing.Point(1, 23)
    Me.tp_Main.Name = "tp_Main"
    Me.tp_Main.Size = New System.Drawing.Size(494, 94)
    Me.tp_Main.TabStop = True
    Me.tp_Main.Text = "Main"
    '
    'grp_Template
    '
    Me.grp_Template.BackColor = System.Drawing.Color.Transparent
    Me.grp_Template.Controls.Add(Me.btn_NewTemplate)
    Me.grp_Template.Controls.Add(Me.Label4)
    Me.grp_Template.Controls.Add(Me.Label2)
    Me.grp_Template.Controls.Add(Me.btn_DeleteTemplate)
    Me.grp_Template.Controls.Add(Me.btn_EditTemplate)
    Me.grp_Template.Controls.Add(Me.btn_AddTemplate)
    Me.grp_Template.Location = New System.Drawing.Point(118, 3)
    Me.grp_Template.Name = "grp_Template"
    Me.grp_Template.Size = New System.Drawing.Size(206, 95)
    Me.grp_Template.TabIndex = 1
    '
    'btn_NewTemplate
    '
    Me.btn_NewTemplate.BackColor = System.Drawing.Color.Transparent
    Me.btn_NewTemplate.HighlightActiveButton = False
    Me.btn_NewTemplate.Image = CType(resources.GetObject("btn_NewTemplate.Image"), System.Drawing.Image)
    Me.btn_NewTemplate.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Near
    Me.btn_NewTemplate.ImageSize = New System.Drawing.Size(32, 32)
    Me.btn_NewTemplate.ImageVerticalAlignment = Janus.Windows.EditControls.ImageVerticalAlignment.Center
    Me.btn_NewTemplate.Location = New System.Drawing.Point(6, 2)
    Me.btn_NewTemplate.Name = "btn_NewTemplate"
    Me.btn_NewTemplate.Size = New System.Drawing.Size(40, 59)
    Me.btn_NewTemplate.TabIndex = 0
    Me.btn_NewTemplate.Text = "New"
    Me.btn_NewTemplate.TextVerticalAlignment = Janus.Windows.EditControls.TextAlignment.Far
    Me.btn_NewTemplate.VisualStyle = CType(7, Janus.Windows.UI.VisualStyle)
    '
    'Label4
    '
    Me.Label4.BackColor = System.Drawing.Color.Transparent
    Me.Label4.Image = CType(resources.GetObject("Label4.Image"), System.Drawing.Image)
    Me.Label4.Location = New System.Drawing.Point(190, 2)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(14, 85)
    Me.Label4.TabIndex = 5
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.Color.Transparent
    Me.Label2.Location = New System.Drawing.Point(3, 67)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(190, 21)
    Me.Label2.TabIndex = 4
    Me.Label2.Text = "Templates"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'btn_DeleteTemplate
    '
    Me.btn_DeleteTemplate.BackColor = System.Drawing.Color.Transparent
    Me.btn_DeleteTemplate.HighlightActiveButton = False
    Me.btn_DeleteTemplate.Image = CType(resources.GetObject("btn_DeleteTemplate.Image"), System.Drawing.Image)
    Me.btn_DeleteTemplate.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Near
    Me.btn_DeleteTemplate.ImageSize = New System.Drawing.Size(32, 32)
    Me.btn_DeleteTemplate.ImageVerticalAlignment = Janus.Windows.EditControls.ImageVerticalAlignment.Center
    Me.btn_DeleteTemplate.Location = New System.Drawing.Point(144, 2)
    Me.btn_DeleteTemplate.Name = "btn_DeleteTemplate"
    Me.btn_DeleteTemplate.Size = New System.Drawing.Size(40, 59)
    Me.btn_DeleteTemplate.TabIndex = 3
    Me.btn_DeleteTemplate.Text = "Delete"
    Me.btn_DeleteTemplate.TextVerticalAlignment = Janus.Windows.EditControls.TextAlignment.Far
    Me.btn_DeleteTemplate.VisualStyle = CType(7, Janus.Windows.UI.VisualStyle)
    '
    'btn_EditTemplate
    '
    Me.btn_EditTemplate.BackColor = System.Drawing.Color.Transparent
    Me.btn_EditTemplate.HighlightActiveButton = False
    Me.btn_EditTemplate.Image = CType(resources.GetObject("btn_EditTemplate.Image"), System.Drawing.Image)
    Me.btn_EditTemplate.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Near
    Me.btn_EditTemplate.ImageSize = New System.Drawing.Size(32, 32)
    Me.btn_EditTemplate.ImageVerticalAlignment = Janus.Windows.EditControls.ImageVerticalAlignment.Center
    Me.btn_EditTemplate.Location = New System.Drawing.Point(98, 2)
    Me.btn_EditTemplate.Name = "btn_EditTemplate"
    Me.btn_EditTemplate.Size = New System.Drawing.Size(40, 59)
    Me.btn_EditTemplate.TabIndex = 2
    Me.btn_EditTemplate.Text = "Edit"
    Me.btn_EditTemplate.TextVerticalAlignment = Janus.Windows.EditControls.TextAlignment.Far
    Me.btn_EditTemplate.VisualStyle = CType(7, Janus.Windows.UI.VisualStyle)
    '
    'btn_AddTemplate
    '
    Me.btn_AddTemplate.BackColor = System.Drawing.Color.Transparent
    Me.btn_AddTemplate.HighlightActiveButton = False
    Me.btn_AddTemplate.Image = CType(resources.GetObject("btn_AddTemplate.Image"), System.Drawing.Image)
    Me.btn_AddTemplate.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Near
    Me.btn_AddTemplate.ImageSize = New System.Drawing.Size(32, 32)
    Me.btn_AddTemplate.ImageVerticalAlignment = Janus.Windows.EditControls.ImageVerticalAlignment.Center
    Me.btn_AddTemplate.Location = New System.Drawing.Point(52, 2)
    Me.btn_AddTemplate.Name = "btn_AddTemplate"
    Me.btn_AddTemplate.Size = New System.Drawing.Size(40, 59)
    Me.btn_AddTemplate.TabIndex = 1
    Me.btn_AddTemplate.Text = "Add"
    Me.btn_AddTemplate.TextVerticalAlignment = Janus.Windows.EditControls.TextAlignment.Far
    Me.btn_AddTemplate.VisualStyle = CType(7, Janus.Windows.UI.VisualStyle)
    '
    'grp_Categories
    '
    Me.grp_Categories.BackColor = System.Drawing.Color.Transparent
    Me.grp_Categories.Controls.Add(Me.Label3)
    Me.grp_Categories.Controls.Add(Me.Label1)
    Me.grp_Categories.Controls.Add(Me.btn_DeleteCategory)
    Me.grp_Categories.Controls.Add(Me.btn_AddCategory)
    Me.grp_Categories.Location = New System.Drawing.Point(3, 3)
    Me.grp_Categories.Name = "grp_Categories"
    Me.grp_Categories.Size = New System.Drawing.Size(110, 95)
    Me.grp_Categories.TabIndex = 0
    '
    'Label3
    '
    Me.Label3.BackColor = System.Drawing.Color.Transparent
    Me.Label3.Image = CType(resources.GetObject("Label3.Image"), System.Drawing.Image)
    Me.Label3.Location = New System.Drawing.Point(95, 2)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(14, 85)
    Me.Label3.TabIndex = 3
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.Color.Transparent
    Me.Label1.Location = New System.Drawing.Point(5, 67)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(90, 21)
    Me.Label1.TabIndex = 2
    Me.Label1.Text = "Categories"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'btn_DeleteCategory
    '
    Me.btn_DeleteCategory.BackColor = System.Drawing.Color.Transparent
    Me.btn_DeleteCategory.HighlightActiveButton = False
    Me.btn_DeleteCategory.Image = CType(resources.GetObject("btn_DeleteCategory.Image"), System.Drawing.Image)
    Me.btn_DeleteCategory.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Near
    Me.btn_DeleteCategory.ImageSize = New System.Drawing.Size(32, 32)
    Me.btn_DeleteCategory.ImageVerticalAlignment = Janus.Windows.EditControls.ImageVerticalAlignment.Center
    Me.btn_DeleteCategory.Location = New System.Drawing.Point(49, 2)
    Me.btn_DeleteCategory.Name = "btn_DeleteCategory"
    Me.btn_DeleteCategory.Size = New System.Drawing.Size(40, 59)
    Me.btn_DeleteCategory.TabIndex = 1
    Me.btn_DeleteCategory.Text = "Delete "
    Me.btn_DeleteCategory.TextVerticalAlignment = Janus.Windows.EditControls.TextAlignment.Far
    Me.btn_DeleteCategory.VisualStyle = CType(7, Janus.Windows.UI.VisualStyle)
    '
    'btn_AddCategory
    '
    Me.btn_AddCategory.BackColor = System.Drawing.Color.Transparent
    Me.btn_AddCategory.HighlightActiveButton = False
    Me.btn_AddCategory.Image = CType(resources.GetObject("btn_AddCategory.Image"), System.Drawing.Image)
    Me.btn_AddCategory.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Near
    Me.btn_AddCategory.ImageSize = New System.Drawing.Size(32, 32)
    Me.btn_AddCategory.ImageVerticalAlignment = Janus.Windows.EditControls.ImageVerticalAlignment.Center
    Me.btn_AddCategory.Location = New System.Drawing.Point(3, 2)
    Me.btn_AddCategory.Name = "btn_AddCategory"
    Me.btn_AddCategory.Size = New System.Drawing.Size(40, 59)
    Me.btn_AddCategory.TabIndex = 0
    Me.btn_AddCategory.Text = "Add"
    Me.btn_AddCategory.TextVerticalAlignment = Janus.Windows.EditControls.TextAlignment.Far
    Me.btn_AddCategory.VisualStyle = CType(7, Janus.Windows.UI.VisualStyle)
    '
    'frmTemplates
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(496, 487)
    Me.Controls.Add(Me.UITabTemplateBar)
    Me.Controls.Add(Me.tv_Templates)
    Me.Controls.Add(Me.Panel1)
    Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmTemplates"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Templates"
    Me.Panel1.ResumeLayout(False)
    CType(Me.UITabTemplateBar, System.ComponentModel.ISupportInitialize).EndInit()
    Me.UITabTemplateBar.ResumeLayout(False)
    Me.tp_Main.ResumeLayout(False)
    Me.grp_Template.ResumeLayout(False)
    Me.grp_Categories.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents btn_Select As System.Windows.Forms.Button
  Friend WithEvents btn_Close As System.Windows.Forms.Button
  Friend WithEvents tv_Templates As System.Windows.Forms.TreeView
  Friend WithEvents il_Template As System.Windows.Forms.ImageList
  Friend WithEvents ofd_Template As System.Windows.Forms.OpenFileDialog
  Friend WithEvents UITabTemplateBar As Janus.Windows.UI.Tab.UITab
  Friend WithEvents tp_Main As Janus.Windows.UI.Tab.UITabPage
  Friend WithEvents grp_Template As System.Windows.Forms.Panel
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents btn_DeleteTemplate As Janus.Windows.EditControls.UIButton
  Friend WithEvents btn_EditTemplate As Janus.Windows.EditControls.UIButton
  Friend WithEvents btn_AddTemplate As Janus.Windows.EditControls.UIButton
  Friend WithEvents grp_Categories As System.Windows.Forms.Panel
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents btn_DeleteCategory As Janus.Windows.EditControls.UIButton
  Friend WithEvents btn_AddCategory As Janus.Windows.EditControls.UIButton
  Friend WithEvents btn_NewTemplate As Janus.Windows.EditControls.UIButton
  Friend WithEvents btn_Clear As System.Windows.Forms.Button
End Class
