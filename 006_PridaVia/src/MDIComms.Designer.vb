<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIComms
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
        Dim JanusColorScheme1 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme()
        Dim ButtonBarGroup1 As Janus.Windows.ButtonBar.ButtonBarGroup = New Janus.Windows.ButtonBar.ButtonBarGroup()
        Dim ButtonBarItem1 As Janus.Windows.ButtonBar.ButtonBarItem = New Janus.Windows.ButtonBar.ButtonBarItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIComms))
        Dim ButtonBarItem2 As Janus.Windows.ButtonBar.ButtonBarItem = New Janus.Windows.ButtonBar.ButtonBarItem()
        Dim ButtonBarItem3 As Janus.Windows.ButtonBar.ButtonBarItem = New Janus.Windows.ButtonBar.ButtonBarItem()
        Dim ButtonBarItem4 As Janus.Windows.ButtonBar.ButtonBarItem = New Janus.Windows.ButtonBar.ButtonBarItem()
        Dim ButtonBarItem5 As Janus.Windows.ButtonBar.ButtonBarItem = New Janus.Windows.ButtonBar.ButtonBarItem()
        Dim ButtonBarItem6 As Janus.Windows.ButtonBar.ButtonBarItem = New Janus.Windows.ButtonBar.ButtonBarItem()
        Dim ButtonBarItem7 As Janus.Windows.ButtonBar.ButtonBarItem = New Janus.Windows.ButtonBar.ButtonBarItem()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.UiStatusBar1 = New Janus.Windows.UI.StatusBar.UIStatusBar()
        Me.mdiButtonBar = New Janus.Windows.ButtonBar.ButtonBar()
        CType(Me.mdiButtonBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        JanusColorScheme1.ActiveCaptionColor = System.Drawing.SystemColors.ButtonShadow
        JanusColorScheme1.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme1.Name = "Style1"
        JanusColorScheme1.OfficeCustomColor = System.Drawing.Color.Empty
        JanusColorScheme1.VisualStyle = Janus.Windows.Common.VisualStyle.Office2010
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme1)
        Me.VisualStyleManager1.DefaultColorScheme = "Style1"
        '
        'UiStatusBar1
        '
        Me.UiStatusBar1.Location = New System.Drawing.Point(0, 548)
        Me.UiStatusBar1.Name = "UiStatusBar1"
        Me.UiStatusBar1.Size = New System.Drawing.Size(765, 23)
        Me.UiStatusBar1.TabIndex = 14
        '
        'mdiButtonBar
        '
        Me.mdiButtonBar.AllowDragGroups = False
        Me.mdiButtonBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.mdiButtonBar.GroupAppearance = Janus.Windows.ButtonBar.GroupAppearance.Flat
        ButtonBarGroup1.BackGroundImageDrawMode = Janus.Windows.ButtonBar.ImageDrawMode.Stretch
        ButtonBarItem1.Image = CType(resources.GetObject("mdiButtonBar_Item_0_0.Image"), System.Drawing.Image)
        ButtonBarItem1.Key = "btnSelectAll"
        ButtonBarItem1.Text = "&Select All"
        ButtonBarItem2.Image = CType(resources.GetObject("mdiButtonBar_Item_0_1.Image"), System.Drawing.Image)
        ButtonBarItem2.Key = "btnDeselectAll"
        ButtonBarItem2.Text = "&Deselect All"
        ButtonBarItem3.Image = CType(resources.GetObject("mdiButtonBar_Item_0_2.Image"), System.Drawing.Image)
        ButtonBarItem3.Key = "btnTemplateManager"
        ButtonBarItem3.Text = "&Templates"
        ButtonBarItem4.Image = CType(resources.GetObject("mdiButtonBar_Item_0_3.Image"), System.Drawing.Image)
        ButtonBarItem4.Key = "btnPrint"
        ButtonBarItem4.Text = "&Generate"
        ButtonBarItem5.Image = CType(resources.GetObject("mdiButtonBar_Item_0_4.Image"), System.Drawing.Image)
        ButtonBarItem5.Key = "btnWord"
        ButtonBarItem5.Text = "Install Addin"
        ButtonBarItem6.Enabled = False
        ButtonBarItem6.Image = CType(resources.GetObject("mdiButtonBar_Item_0_5.Image"), System.Drawing.Image)
        ButtonBarItem6.Key = "SEP1"
        ButtonBarItem7.Image = CType(resources.GetObject("mdiButtonBar_Item_0_6.Image"), System.Drawing.Image)
        ButtonBarItem7.Key = "btnSetting"
        ButtonBarItem7.Text = "S&ettings"
        ButtonBarGroup1.Items.AddRange(New Janus.Windows.ButtonBar.ButtonBarItem() {ButtonBarItem1, ButtonBarItem2, ButtonBarItem3, ButtonBarItem4, ButtonBarItem5, ButtonBarItem6, ButtonBarItem7})
        ButtonBarGroup1.Key = "grpControl"
        ButtonBarGroup1.Text = "Control"
        ButtonBarGroup1.TextAlignment = Janus.Windows.ButtonBar.Alignment.Near
        Me.mdiButtonBar.Groups.AddRange(New Janus.Windows.ButtonBar.ButtonBarGroup() {ButtonBarGroup1})
        Me.mdiButtonBar.HeaderGroupVisible = False
        Me.mdiButtonBar.ItemAppearance = Janus.Windows.ButtonBar.ItemAppearance.Flat
        Me.mdiButtonBar.KeepSelection = False
        Me.mdiButtonBar.LargeImageSize = New System.Drawing.Size(48, 48)
        Me.mdiButtonBar.Location = New System.Drawing.Point(0, 0)
        Me.mdiButtonBar.Margin = New System.Windows.Forms.Padding(0)
        Me.mdiButtonBar.Name = "mdiButtonBar"
        Me.mdiButtonBar.Orientation = Janus.Windows.ButtonBar.ButtonBarOrientation.Horizontal
        Me.mdiButtonBar.SelectionArea = Janus.Windows.ButtonBar.SelectionArea.Items
        Me.mdiButtonBar.Size = New System.Drawing.Size(765, 90)
        Me.mdiButtonBar.TabIndex = 18
        Me.mdiButtonBar.UnfoldEffect = Janus.Windows.ButtonBar.UnfoldEffect.Increase
        Me.mdiButtonBar.VisualStyle = Janus.Windows.ButtonBar.VisualStyle.Office2010
        Me.mdiButtonBar.VisualStyleAreas.ControlBorderStyle = CType(6, Janus.Windows.ButtonBar.VisualStyle)
        Me.mdiButtonBar.VisualStyleAreas.GroupsStyle = CType(6, Janus.Windows.ButtonBar.VisualStyle)
        Me.mdiButtonBar.VisualStyleAreas.ItemsStyle = CType(6, Janus.Windows.ButtonBar.VisualStyle)
        Me.mdiButtonBar.VisualStyleManager = Me.VisualStyleManager1
        '
        'MDIComms
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(765, 571)
        Me.Controls.Add(Me.mdiButtonBar)
        Me.Controls.Add(Me.UiStatusBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "MDIComms"
        Me.Text = "Lanviria Communications"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.mdiButtonBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents VisualStyleManager1 As Janus.Windows.Common.VisualStyleManager
    Friend WithEvents UiStatusBar1 As Janus.Windows.UI.StatusBar.UIStatusBar
    Friend WithEvents mdiButtonBar As Janus.Windows.ButtonBar.ButtonBar
End Class
