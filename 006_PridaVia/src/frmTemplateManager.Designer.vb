<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTemplateManager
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTemplateManager))
        Dim ButtonBarGroup1 As Janus.Windows.ButtonBar.ButtonBarGroup = New Janus.Windows.ButtonBar.ButtonBarGroup
        Dim ButtonBarItem1 As Janus.Windows.ButtonBar.ButtonBarItem = New Janus.Windows.ButtonBar.ButtonBarItem
        Dim ButtonBarItem2 As Janus.Windows.ButtonBar.ButtonBarItem = New Janus.Windows.ButtonBar.ButtonBarItem
        Dim ButtonBarItem3 As Janus.Windows.ButtonBar.ButtonBarItem = New Janus.Windows.ButtonBar.ButtonBarItem
        Dim ButtonBarItem4 As Janus.Windows.ButtonBar.ButtonBarItem = New Janus.Windows.ButtonBar.ButtonBarItem
        Dim ButtonBarItem5 As Janus.Windows.ButtonBar.ButtonBarItem = New Janus.Windows.ButtonBar.ButtonBarItem
        Dim ButtonBarItem6 As Janus.Windows.ButtonBar.ButtonBarItem = New Janus.Windows.ButtonBar.ButtonBarItem
        Dim ButtonBarItem7 As Janus.Windows.ButtonBar.ButtonBarItem = New Janus.Windows.ButtonBar.ButtonBarItem
        Dim ButtonBarItem8 As Janus.Windows.ButtonBar.ButtonBarItem = New Janus.Windows.ButtonBar.ButtonBarItem
        Dim ButtonBarItem9 As Janus.Windows.ButtonBar.ButtonBarItem = New Janus.Windows.ButtonBar.ButtonBarItem
        Dim ButtonBarItem10 As Janus.Windows.ButtonBar.ButtonBarItem = New Janus.Windows.ButtonBar.ButtonBarItem
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.bbrTemplate = New Janus.Windows.ButtonBar.ButtonBar
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.btn_Select = New Janus.Windows.EditControls.UIButton
        Me.btn_Close = New Janus.Windows.EditControls.UIButton
        CType(Me.bbrTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TreeView1
        '
        Me.TreeView1.AllowDrop = True
        Me.TreeView1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.LabelEdit = True
        Me.TreeView1.Location = New System.Drawing.Point(12, 89)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(628, 323)
        Me.TreeView1.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "folderopened_yellow.png")
        Me.ImageList1.Images.SetKeyName(1, "page_white_text.png")
        Me.ImageList1.Images.SetKeyName(2, "stock_new_master_document.png")
        '
        'bbrTemplate
        '
        Me.bbrTemplate.BorderStyle = Janus.Windows.ButtonBar.BorderStyle.Tab
        Me.bbrTemplate.Dock = System.Windows.Forms.DockStyle.Top
        ButtonBarItem1.Image = CType(resources.GetObject("bbrTemplate_Item_0_0.Image"), System.Drawing.Image)
        ButtonBarItem1.Key = "btnCategoriesNew"
        ButtonBarItem1.Text = "Add Category"
        ButtonBarItem2.Image = CType(resources.GetObject("bbrTemplate_Item_0_1.Image"), System.Drawing.Image)
        ButtonBarItem2.Key = "btnCategoriesDelete"
        ButtonBarItem2.Text = "Delete Category"
        ButtonBarItem3.Enabled = False
        ButtonBarItem3.Image = CType(resources.GetObject("bbrTemplate_Item_0_2.Image"), System.Drawing.Image)
        ButtonBarItem3.ImageAlignment = Janus.Windows.ButtonBar.Alignment.Far
        ButtonBarItem3.Key = "sep1"
        ButtonBarItem4.Image = CType(resources.GetObject("bbrTemplate_Item_0_3.Image"), System.Drawing.Image)
        ButtonBarItem4.Key = "btnTemplateAdd"
        ButtonBarItem4.Text = "Add Template"
        ButtonBarItem5.Image = CType(resources.GetObject("bbrTemplate_Item_0_4.Image"), System.Drawing.Image)
        ButtonBarItem5.Key = "btnTemplateNew"
        ButtonBarItem5.Text = "New Template"
        ButtonBarItem5.Visible = False
        ButtonBarItem6.Image = CType(resources.GetObject("bbrTemplate_Item_0_5.Image"), System.Drawing.Image)
        ButtonBarItem6.Key = "btnTemplateEdit"
        ButtonBarItem6.Text = "Edit Template"
        ButtonBarItem7.Image = CType(resources.GetObject("bbrTemplate_Item_0_6.Image"), System.Drawing.Image)
        ButtonBarItem7.Key = "btnTemplateDelete"
        ButtonBarItem7.Text = "Delete Template"
        ButtonBarItem8.Enabled = False
        ButtonBarItem8.Image = CType(resources.GetObject("bbrTemplate_Item_0_7.Image"), System.Drawing.Image)
        ButtonBarItem8.Key = "sep2"
        ButtonBarItem9.Image = CType(resources.GetObject("bbrTemplate_Item_0_8.Image"), System.Drawing.Image)
        ButtonBarItem9.Key = "btnCopyToMaster"
        ButtonBarItem9.Text = "Copy To Master"
        ButtonBarItem10.Image = CType(resources.GetObject("bbrTemplate_Item_0_9.Image"), System.Drawing.Image)
        ButtonBarItem10.Key = "btnCopytoCompany"
        ButtonBarItem10.Text = "Copy To Company"
        ButtonBarGroup1.Items.AddRange(New Janus.Windows.ButtonBar.ButtonBarItem() {ButtonBarItem1, ButtonBarItem2, ButtonBarItem3, ButtonBarItem4, ButtonBarItem5, ButtonBarItem6, ButtonBarItem7, ButtonBarItem8, ButtonBarItem9, ButtonBarItem10})
        ButtonBarGroup1.Key = "Group1"
        ButtonBarGroup1.Text = "New Group"
        Me.bbrTemplate.Groups.AddRange(New Janus.Windows.ButtonBar.ButtonBarGroup() {ButtonBarGroup1})
        Me.bbrTemplate.HeaderGroupVisible = False
        Me.bbrTemplate.KeepSelection = False
        Me.bbrTemplate.Location = New System.Drawing.Point(0, 0)
        Me.bbrTemplate.Name = "bbrTemplate"
        Me.bbrTemplate.Orientation = Janus.Windows.ButtonBar.ButtonBarOrientation.Horizontal
        Me.bbrTemplate.Size = New System.Drawing.Size(655, 85)
        Me.bbrTemplate.TabIndex = 1
        Me.bbrTemplate.Text = "Category Add"
        Me.bbrTemplate.VisualStyle = Janus.Windows.ButtonBar.VisualStyle.Office2007
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog1"
        '
        'btn_Select
        '
        Me.btn_Select.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Select.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_Select.Location = New System.Drawing.Point(486, 419)
        Me.btn_Select.Name = "btn_Select"
        Me.btn_Select.Size = New System.Drawing.Size(75, 23)
        Me.btn_Select.TabIndex = 2
        Me.btn_Select.Text = "&Select"
        '
        'btn_Close
        '
        Me.btn_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Close.Location = New System.Drawing.Point(567, 419)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.btn_Close.TabIndex = 3
        Me.btn_Close.Text = "&Close"
        '
        'frmTemplateManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(655, 448)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.btn_Select)
        Me.Controls.Add(Me.bbrTemplate)
        Me.Controls.Add(Me.TreeView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTemplateManager"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Template Manager"
        CType(Me.bbrTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents bbrTemplate As Janus.Windows.ButtonBar.ButtonBar
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btn_Select As Janus.Windows.EditControls.UIButton
    Friend WithEvents btn_Close As Janus.Windows.EditControls.UIButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
