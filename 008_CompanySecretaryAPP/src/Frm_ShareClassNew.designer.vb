<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ShareClassNew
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
        Dim MCombo_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_ShareClassNew))
        Dim UiComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim GrdAllocated_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim grdShareDownloadDiffs_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.UiStatusBar1 = New Janus.Windows.UI.StatusBar.UIStatusBar()
        Me.UiShareTab = New Janus.Windows.UI.Tab.UITab()
        Me.UIDetails = New Janus.Windows.UI.Tab.UITabPage()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtClass = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.MCombo = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.lblShare = New System.Windows.Forms.Label()
        Me.txtAuthShare = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNominalVal = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboShare = New Janus.Windows.EditControls.UIComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtCustomDesc = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.UiTab1 = New Janus.Windows.UI.Tab.UITab()
        Me.UiTabVoiting = New Janus.Windows.UI.Tab.UITabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.edVotingRights = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.UiTabAllocated = New Janus.Windows.UI.Tab.UITabPage()
        Me.GrdAllocated = New Janus.Windows.GridEX.GridEX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.bt_Save = New System.Windows.Forms.Button()
        Me.bt_Close = New System.Windows.Forms.Button()
        Me.ErrorShareCapital = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.pnlDownload = New Janus.Windows.UI.Dock.UIPanel()
        Me.pnlDownloadContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.btn_UpdateDiffs = New Janus.Windows.EditControls.UIButton()
        Me.grdShareDownloadDiffs = New Janus.Windows.GridEX.GridEX()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.UiShareTab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiShareTab.SuspendLayout()
        Me.UIDetails.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.MCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTab1.SuspendLayout()
        Me.UiTabVoiting.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.UiTabAllocated.SuspendLayout()
        CType(Me.GrdAllocated, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.ErrorShareCapital, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlDownload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDownload.SuspendLayout()
        Me.pnlDownloadContainer.SuspendLayout()
        CType(Me.grdShareDownloadDiffs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiStatusBar1
        '
        Me.UiStatusBar1.Location = New System.Drawing.Point(0, 537)
        Me.UiStatusBar1.Name = "UiStatusBar1"
        Me.UiStatusBar1.PanelsBorderColor = System.Drawing.SystemColors.ControlLight
        Me.UiStatusBar1.Size = New System.Drawing.Size(963, 22)
        Me.UiStatusBar1.TabIndex = 1
        Me.UiStatusBar1.UseWaitCursor = True
        Me.UiStatusBar1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'UiShareTab
        '
        Me.UiShareTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiShareTab.Location = New System.Drawing.Point(3, 3)
        Me.UiShareTab.Name = "UiShareTab"
        Me.UiShareTab.Size = New System.Drawing.Size(647, 445)
        Me.UiShareTab.TabIndex = 3
        Me.UiShareTab.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UIDetails, Me.UiTabAllocated})
        Me.UiShareTab.VisualStyle = Janus.Windows.UI.Tab.TabVisualStyle.Office2003
        '
        'UIDetails
        '
        Me.UIDetails.AutoScroll = True
        Me.UIDetails.Controls.Add(Me.UiGroupBox1)
        Me.UIDetails.Location = New System.Drawing.Point(1, 21)
        Me.UIDetails.Name = "UIDetails"
        Me.UIDetails.Size = New System.Drawing.Size(643, 421)
        Me.UIDetails.TabStop = True
        Me.UIDetails.Text = "Details"
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.AutoScroll = True
        Me.UiGroupBox1.Controls.Add(Me.TableLayoutPanel2)
        Me.UiGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(643, 421)
        Me.UiGroupBox1.TabIndex = 3
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.UiTab1, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 8)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(637, 410)
        Me.TableLayoutPanel2.TabIndex = 143
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtClass)
        Me.Panel2.Controls.Add(Me.MCombo)
        Me.Panel2.Controls.Add(Me.lblShare)
        Me.Panel2.Controls.Add(Me.txtAuthShare)
        Me.Panel2.Controls.Add(Me.lblType)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.txtNominalVal)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.cboShare)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.TxtCustomDesc)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(631, 166)
        Me.Panel2.TabIndex = 144
        '
        'txtClass
        '
        Me.txtClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.txtClass.Location = New System.Drawing.Point(12, 26)
        Me.txtClass.Name = "txtClass"
        Me.txtClass.Size = New System.Drawing.Size(400, 20)
        Me.txtClass.TabIndex = 1
        Me.txtClass.Tag = "c"
        Me.txtClass.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'MCombo
        '
        Me.MCombo.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        MCombo_DesignTimeLayout.LayoutString = resources.GetString("MCombo_DesignTimeLayout.LayoutString")
        Me.MCombo.DesignTimeLayout = MCombo_DesignTimeLayout
        Me.MCombo.Location = New System.Drawing.Point(415, 108)
        Me.MCombo.Name = "MCombo"
        Me.MCombo.SelectedIndex = -1
        Me.MCombo.SelectedItem = Nothing
        Me.MCombo.Size = New System.Drawing.Size(171, 20)
        Me.MCombo.TabIndex = 6
        Me.MCombo.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'lblShare
        '
        Me.lblShare.AutoSize = True
        Me.lblShare.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShare.Location = New System.Drawing.Point(12, 8)
        Me.lblShare.Name = "lblShare"
        Me.lblShare.Size = New System.Drawing.Size(102, 15)
        Me.lblShare.TabIndex = 85
        Me.lblShare.Text = "Class Description"
        '
        'txtAuthShare
        '
        Me.txtAuthShare.Location = New System.Drawing.Point(248, 108)
        Me.txtAuthShare.Name = "txtAuthShare"
        Me.txtAuthShare.Size = New System.Drawing.Size(117, 20)
        Me.txtAuthShare.TabIndex = 5
        Me.txtAuthShare.Text = "0"
        Me.txtAuthShare.Value = 0
        Me.txtAuthShare.ValueType = Janus.Windows.GridEX.NumericEditValueType.Integer
        Me.txtAuthShare.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblType.Location = New System.Drawing.Point(7, 49)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(80, 15)
        Me.lblType.TabIndex = 88
        Me.lblType.Text = "Type of share"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(245, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(142, 15)
        Me.Label4.TabIndex = 101
        Me.Label4.Text = "Authorised Share Capital"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(245, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(258, 15)
        Me.Label1.TabIndex = 90
        Me.Label1.Text = "Please type in the description of the other  type"
        Me.Label1.Visible = False
        '
        'txtNominalVal
        '
        Me.txtNominalVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.txtNominalVal.DecimalDigits = 6
        Me.txtNominalVal.Location = New System.Drawing.Point(10, 108)
        Me.txtNominalVal.Name = "txtNominalVal"
        Me.txtNominalVal.Size = New System.Drawing.Size(171, 20)
        Me.txtNominalVal.TabIndex = 4
        Me.txtNominalVal.Tag = "c"
        Me.txtNominalVal.Text = "0.000000"
        Me.txtNominalVal.Value = 0.0R
        Me.txtNominalVal.ValueType = Janus.Windows.GridEX.NumericEditValueType.Decimal
        Me.txtNominalVal.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(143, 15)
        Me.Label2.TabIndex = 92
        Me.Label2.Text = "Nominal Value per share"
        '
        'cboShare
        '
        Me.cboShare.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UiComboBoxItem1.FormatStyle.Alpha = 0
        UiComboBoxItem1.IsSeparator = False
        UiComboBoxItem1.Text = "Ordinary"
        UiComboBoxItem1.Value = CType(0, Short)
        UiComboBoxItem2.FormatStyle.Alpha = 0
        UiComboBoxItem2.IsSeparator = False
        UiComboBoxItem2.Text = "Preference"
        UiComboBoxItem2.Value = CType(1, Short)
        Me.cboShare.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem1, UiComboBoxItem2})
        Me.cboShare.Location = New System.Drawing.Point(12, 67)
        Me.cboShare.Name = "cboShare"
        Me.cboShare.Size = New System.Drawing.Size(171, 20)
        Me.cboShare.TabIndex = 2
        Me.cboShare.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(412, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 15)
        Me.Label3.TabIndex = 97
        Me.Label3.Text = "Currency"
        '
        'TxtCustomDesc
        '
        Me.TxtCustomDesc.Location = New System.Drawing.Point(248, 67)
        Me.TxtCustomDesc.Name = "TxtCustomDesc"
        Me.TxtCustomDesc.Size = New System.Drawing.Size(201, 20)
        Me.TxtCustomDesc.TabIndex = 3
        Me.TxtCustomDesc.Visible = False
        Me.TxtCustomDesc.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'UiTab1
        '
        Me.UiTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiTab1.Location = New System.Drawing.Point(3, 175)
        Me.UiTab1.Name = "UiTab1"
        Me.UiTab1.Size = New System.Drawing.Size(631, 232)
        Me.UiTab1.TabIndex = 7
        Me.UiTab1.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabVoiting})
        Me.UiTab1.VisualStyle = Janus.Windows.UI.Tab.TabVisualStyle.Office2003
        '
        'UiTabVoiting
        '
        Me.UiTabVoiting.Controls.Add(Me.TableLayoutPanel1)
        Me.UiTabVoiting.Location = New System.Drawing.Point(1, 21)
        Me.UiTabVoiting.Name = "UiTabVoiting"
        Me.UiTabVoiting.Size = New System.Drawing.Size(627, 208)
        Me.UiTabVoiting.TabStop = True
        Me.UiTabVoiting.Text = "Prescribed Particulars of Voting Rights"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.edVotingRights, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(627, 208)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'edVotingRights
        '
        Me.edVotingRights.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.edVotingRights.Dock = System.Windows.Forms.DockStyle.Fill
        Me.edVotingRights.Location = New System.Drawing.Point(3, 3)
        Me.edVotingRights.MaxLength = 4000
        Me.edVotingRights.Multiline = True
        Me.edVotingRights.Name = "edVotingRights"
        Me.edVotingRights.Size = New System.Drawing.Size(596, 202)
        Me.edVotingRights.TabIndex = 8
        Me.edVotingRights.Tag = "c"
        Me.edVotingRights.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'UiTabAllocated
        '
        Me.UiTabAllocated.AutoScroll = True
        Me.UiTabAllocated.Controls.Add(Me.GrdAllocated)
        Me.UiTabAllocated.Location = New System.Drawing.Point(1, 21)
        Me.UiTabAllocated.Name = "UiTabAllocated"
        Me.UiTabAllocated.Size = New System.Drawing.Size(643, 421)
        Me.UiTabAllocated.TabStop = True
        Me.UiTabAllocated.Text = "Allocated"
        '
        'GrdAllocated
        '
        GrdAllocated_DesignTimeLayout.LayoutString = resources.GetString("GrdAllocated_DesignTimeLayout.LayoutString")
        Me.GrdAllocated.DesignTimeLayout = GrdAllocated_DesignTimeLayout
        Me.GrdAllocated.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrdAllocated.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.GrdAllocated.Location = New System.Drawing.Point(0, 0)
        Me.GrdAllocated.Name = "GrdAllocated"
        Me.GrdAllocated.Size = New System.Drawing.Size(626, 432)
        Me.GrdAllocated.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.Panel1.Controls.Add(Me.bt_Save)
        Me.Panel1.Controls.Add(Me.bt_Close)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 454)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(647, 74)
        Me.Panel1.TabIndex = 142
        '
        'bt_Save
        '
        Me.bt_Save.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Save.AutoSize = True
        Me.bt_Save.Location = New System.Drawing.Point(424, 27)
        Me.bt_Save.Name = "bt_Save"
        Me.bt_Save.Size = New System.Drawing.Size(101, 26)
        Me.bt_Save.TabIndex = 15
        Me.bt_Save.Text = "Save"
        Me.bt_Save.UseVisualStyleBackColor = True
        '
        'bt_Close
        '
        Me.bt_Close.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Close.AutoSize = True
        Me.bt_Close.Location = New System.Drawing.Point(531, 27)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(101, 26)
        Me.bt_Close.TabIndex = 16
        Me.bt_Close.Text = "Close"
        Me.bt_Close.UseVisualStyleBackColor = True
        '
        'ErrorShareCapital
        '
        Me.ErrorShareCapital.ContainerControl = Me
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.pnlDownload.Id = New System.Guid("917c3633-0e3f-45eb-b3b9-345f3638b6ae")
        Me.UiPanelManager1.Panels.Add(Me.pnlDownload)
        '
        'Design Time Panel Info:
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("917c3633-0e3f-45eb-b3b9-345f3638b6ae"), Janus.Windows.UI.Dock.PanelDockStyle.Left, New System.Drawing.Size(304, 531), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("917c3633-0e3f-45eb-b3b9-345f3638b6ae"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'pnlDownload
        '
        Me.pnlDownload.InnerContainer = Me.pnlDownloadContainer
        Me.pnlDownload.Location = New System.Drawing.Point(3, 3)
        Me.pnlDownload.Name = "pnlDownload"
        Me.pnlDownload.Size = New System.Drawing.Size(304, 531)
        Me.pnlDownload.TabIndex = 4
        Me.pnlDownload.Text = "Download Differences"
        '
        'pnlDownloadContainer
        '
        Me.pnlDownloadContainer.Controls.Add(Me.btn_UpdateDiffs)
        Me.pnlDownloadContainer.Controls.Add(Me.grdShareDownloadDiffs)
        Me.pnlDownloadContainer.Location = New System.Drawing.Point(1, 23)
        Me.pnlDownloadContainer.Name = "pnlDownloadContainer"
        Me.pnlDownloadContainer.Size = New System.Drawing.Size(298, 507)
        Me.pnlDownloadContainer.TabIndex = 0
        '
        'btn_UpdateDiffs
        '
        Me.btn_UpdateDiffs.Location = New System.Drawing.Point(181, 458)
        Me.btn_UpdateDiffs.Name = "btn_UpdateDiffs"
        Me.btn_UpdateDiffs.Size = New System.Drawing.Size(101, 26)
        Me.btn_UpdateDiffs.TabIndex = 1
        Me.btn_UpdateDiffs.Text = "Update"
        '
        'grdShareDownloadDiffs
        '
        Me.grdShareDownloadDiffs.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.grdShareDownloadDiffs.ColumnAutoResize = True
        grdShareDownloadDiffs_DesignTimeLayout.LayoutString = resources.GetString("grdShareDownloadDiffs_DesignTimeLayout.LayoutString")
        Me.grdShareDownloadDiffs.DesignTimeLayout = grdShareDownloadDiffs_DesignTimeLayout
        Me.grdShareDownloadDiffs.Dock = System.Windows.Forms.DockStyle.Top
        Me.grdShareDownloadDiffs.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.HighlightNoAutoEdit
        Me.grdShareDownloadDiffs.GroupByBoxVisible = False
        Me.grdShareDownloadDiffs.Location = New System.Drawing.Point(0, 0)
        Me.grdShareDownloadDiffs.Name = "grdShareDownloadDiffs"
        Me.grdShareDownloadDiffs.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdShareDownloadDiffs.Size = New System.Drawing.Size(298, 439)
        Me.grdShareDownloadDiffs.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.UiShareTab, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(307, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(653, 531)
        Me.TableLayoutPanel3.TabIndex = 143
        '
        'Frm_ShareClassNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(963, 559)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.pnlDownload)
        Me.Controls.Add(Me.UiStatusBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_ShareClassNew"
        Me.Text = "Share Type"
        CType(Me.UiShareTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiShareTab.ResumeLayout(False)
        Me.UIDetails.ResumeLayout(False)
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.MCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTab1.ResumeLayout(False)
        Me.UiTabVoiting.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.UiTabAllocated.ResumeLayout(False)
        CType(Me.GrdAllocated, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ErrorShareCapital, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlDownload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDownload.ResumeLayout(False)
        Me.pnlDownloadContainer.ResumeLayout(False)
        CType(Me.grdShareDownloadDiffs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiStatusBar1 As Janus.Windows.UI.StatusBar.UIStatusBar
    Friend WithEvents UiShareTab As Janus.Windows.UI.Tab.UITab
    Friend WithEvents UIDetails As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiTab1 As Janus.Windows.UI.Tab.UITab
    Friend WithEvents UiTabVoiting As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents edVotingRights As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtClass As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents TxtCustomDesc As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents cboShare As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents lblShare As System.Windows.Forms.Label
    Friend WithEvents MCombo As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents UiTabAllocated As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents GrdAllocated As Janus.Windows.GridEX.GridEX
    Friend WithEvents txtAuthShare As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNominalVal As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents ErrorShareCapital As System.Windows.Forms.ErrorProvider
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents bt_Save As System.Windows.Forms.Button
    Friend WithEvents bt_Close As System.Windows.Forms.Button
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents pnlDownload As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents pnlDownloadContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btn_UpdateDiffs As Janus.Windows.EditControls.UIButton
    Friend WithEvents grdShareDownloadDiffs As Janus.Windows.GridEX.GridEX
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
End Class
