<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDividends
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
        Dim mdivType_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDividends))
        Dim GrdMembers_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.ErrorDividend = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_DeleteMinutes = New Janus.Windows.EditControls.UIButton()
        Me.btnCreateMinutes = New System.Windows.Forms.Button()
        Me.btnEditDoc = New System.Windows.Forms.Button()
        Me.btnTemplates = New System.Windows.Forms.Button()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.bt_Save = New System.Windows.Forms.Button()
        Me.bt_Close = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuPrintDividend = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintOfficers = New System.Windows.Forms.ToolStripMenuItem()
        Me.UiTabDividends = New Janus.Windows.UI.Tab.UITab()
        Me.UiDividends = New Janus.Windows.UI.Tab.UITabPage()
        Me.TxtTaxRate = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDivDesc = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.UiSign = New Janus.Windows.EditControls.UIComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbexDatePaid = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.txtTotalAmount = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.mdivType = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbDate = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.UiTabMembers = New Janus.Windows.UI.Tab.UITabPage()
        Me.GrdMembers = New Janus.Windows.GridEX.GridEX()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.UiTabMinutes = New Janus.Windows.UI.Tab.UITabPage()
        Me.grdMins = New Janus.Windows.GridEX.GridEX()
        Me.bwkrDoc = New System.ComponentModel.BackgroundWorker()
        Me.bwkrPrint = New System.ComponentModel.BackgroundWorker()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.ErrorDividend, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.UiTabDividends, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTabDividends.SuspendLayout()
        Me.UiDividends.SuspendLayout()
        CType(Me.mdivType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTabMembers.SuspendLayout()
        CType(Me.GrdMembers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTabMinutes.SuspendLayout()
        CType(Me.grdMins, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ErrorDividend
        '
        Me.ErrorDividend.ContainerControl = Me
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.Panel1.Controls.Add(Me.btn_DeleteMinutes)
        Me.Panel1.Controls.Add(Me.btnCreateMinutes)
        Me.Panel1.Controls.Add(Me.btnEditDoc)
        Me.Panel1.Controls.Add(Me.btnTemplates)
        Me.Panel1.Controls.Add(Me.BtnPrint)
        Me.Panel1.Controls.Add(Me.bt_Save)
        Me.Panel1.Controls.Add(Me.bt_Close)
        Me.Panel1.Location = New System.Drawing.Point(1, 424)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(641, 63)
        Me.Panel1.TabIndex = 139
        '
        'btn_DeleteMinutes
        '
        Me.btn_DeleteMinutes.Image = My.Resources.Resources.Delete
        Me.btn_DeleteMinutes.Location = New System.Drawing.Point(410, 23)
        Me.btn_DeleteMinutes.Name = "btn_DeleteMinutes"
        Me.btn_DeleteMinutes.Size = New System.Drawing.Size(97, 33)
        Me.btn_DeleteMinutes.TabIndex = 4
        Me.btn_DeleteMinutes.Text = "Delete"
        Me.btn_DeleteMinutes.Visible = False
        '
        'btnCreateMinutes
        '
        Me.btnCreateMinutes.Image = My.Resources.Resources._return
        Me.btnCreateMinutes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCreateMinutes.Location = New System.Drawing.Point(307, 23)
        Me.btnCreateMinutes.Name = "btnCreateMinutes"
        Me.btnCreateMinutes.Size = New System.Drawing.Size(97, 33)
        Me.btnCreateMinutes.TabIndex = 3
        Me.btnCreateMinutes.Text = "New"
        Me.ToolTip1.SetToolTip(Me.btnCreateMinutes, "Create Minutes")
        Me.btnCreateMinutes.UseVisualStyleBackColor = True
        Me.btnCreateMinutes.Visible = False
        '
        'btnEditDoc
        '
        Me.btnEditDoc.Image = My.Resources.Resources._select
        Me.btnEditDoc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEditDoc.Location = New System.Drawing.Point(101, 23)
        Me.btnEditDoc.Name = "btnEditDoc"
        Me.btnEditDoc.Size = New System.Drawing.Size(97, 33)
        Me.btnEditDoc.TabIndex = 1
        Me.btnEditDoc.Text = "Open"
        Me.ToolTip1.SetToolTip(Me.btnEditDoc, "Open Minutes Document")
        Me.btnEditDoc.UseVisualStyleBackColor = True
        Me.btnEditDoc.Visible = False
        '
        'btnTemplates
        '
        Me.btnTemplates.Image = My.Resources.Resources._return
        Me.btnTemplates.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTemplates.Location = New System.Drawing.Point(204, 23)
        Me.btnTemplates.Name = "btnTemplates"
        Me.btnTemplates.Size = New System.Drawing.Size(97, 33)
        Me.btnTemplates.TabIndex = 2
        Me.btnTemplates.Text = "Templates"
        Me.ToolTip1.SetToolTip(Me.btnTemplates, "Open Minutes Template")
        Me.btnTemplates.UseVisualStyleBackColor = True
        Me.btnTemplates.Visible = False
        '
        'BtnPrint
        '
        Me.BtnPrint.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPrint.AutoSize = True
        Me.BtnPrint.Image = My.Resources.Resources._select
        Me.BtnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrint.Location = New System.Drawing.Point(3, 23)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(97, 33)
        Me.BtnPrint.TabIndex = 0
        Me.BtnPrint.Text = "Print"
        Me.BtnPrint.UseVisualStyleBackColor = True
        '
        'bt_Save
        '
        Me.bt_Save.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Save.AutoSize = True
        Me.bt_Save.Image = My.Resources.Resources._select
        Me.bt_Save.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_Save.Location = New System.Drawing.Point(434, 23)
        Me.bt_Save.Name = "bt_Save"
        Me.bt_Save.Size = New System.Drawing.Size(97, 33)
        Me.bt_Save.TabIndex = 9
        Me.bt_Save.Text = "Save"
        Me.bt_Save.UseVisualStyleBackColor = True
        '
        'bt_Close
        '
        Me.bt_Close.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Close.AutoSize = True
        Me.bt_Close.Image = My.Resources.Resources.close
        Me.bt_Close.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_Close.Location = New System.Drawing.Point(537, 23)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(93, 33)
        Me.bt_Close.TabIndex = 5
        Me.bt_Close.Text = "Close"
        Me.bt_Close.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrintDividend, Me.mnuPrintOfficers})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(171, 48)
        '
        'mnuPrintDividend
        '
        Me.mnuPrintDividend.Name = "mnuPrintDividend"
        Me.mnuPrintDividend.Size = New System.Drawing.Size(170, 22)
        Me.mnuPrintDividend.Text = "Print dividend"
        '
        'mnuPrintOfficers
        '
        Me.mnuPrintOfficers.Name = "mnuPrintOfficers"
        Me.mnuPrintOfficers.Size = New System.Drawing.Size(170, 22)
        Me.mnuPrintOfficers.Text = "Print Shareholders"
        '
        'UiTabDividends
        '
        Me.UiTabDividends.ItemSize = New System.Drawing.Size(50, 10)
        Me.UiTabDividends.Location = New System.Drawing.Point(0, 5)
        Me.UiTabDividends.Name = "UiTabDividends"
        Me.UiTabDividends.Size = New System.Drawing.Size(631, 415)
        Me.UiTabDividends.TabIndex = 141
        Me.UiTabDividends.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiDividends, Me.UiTabMembers, Me.UiTabMinutes})
        Me.UiTabDividends.VisualStyle = CType(4, Janus.Windows.UI.Tab.TabVisualStyle)
        '
        'UiDividends
        '
        Me.UiDividends.Controls.Add(Me.TxtTaxRate)
        Me.UiDividends.Controls.Add(Me.Label7)
        Me.UiDividends.Controls.Add(Me.txtDivDesc)
        Me.UiDividends.Controls.Add(Me.Label3)
        Me.UiDividends.Controls.Add(Me.UiSign)
        Me.UiDividends.Controls.Add(Me.Label1)
        Me.UiDividends.Controls.Add(Me.Label2)
        Me.UiDividends.Controls.Add(Me.cbexDatePaid)
        Me.UiDividends.Controls.Add(Me.txtTotalAmount)
        Me.UiDividends.Controls.Add(Me.Label6)
        Me.UiDividends.Controls.Add(Me.Label5)
        Me.UiDividends.Controls.Add(Me.mdivType)
        Me.UiDividends.Controls.Add(Me.Label4)
        Me.UiDividends.Controls.Add(Me.cbDate)
        Me.UiDividends.Location = New System.Drawing.Point(1, 21)
        Me.UiDividends.Name = "UiDividends"
        Me.UiDividends.Size = New System.Drawing.Size(627, 391)
        Me.UiDividends.TabStop = True
        Me.UiDividends.Text = "Dividend"
        '
        'TxtTaxRate
        '
        Me.TxtTaxRate.BorderStyle = CType(4, Janus.Windows.GridEX.BorderStyle)
        Me.TxtTaxRate.FormatMask = CType(3, Janus.Windows.GridEX.NumericEditFormatMask)
        Me.TxtTaxRate.Location = New System.Drawing.Point(422, 242)
        Me.TxtTaxRate.Name = "TxtTaxRate"
        Me.TxtTaxRate.Size = New System.Drawing.Size(103, 20)
        Me.TxtTaxRate.TabIndex = 4
        Me.TxtTaxRate.Text = "10.00 %"
        Me.TxtTaxRate.Value = New Decimal(New Integer() {10, 0, 0, 131072})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(98, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(117, 13)
        Me.Label7.TabIndex = 151
        Me.Label7.Text = "Description of Dividend"
        '
        'txtDivDesc
        '
        Me.txtDivDesc.Location = New System.Drawing.Point(101, 26)
        Me.txtDivDesc.Name = "txtDivDesc"
        Me.txtDivDesc.Size = New System.Drawing.Size(424, 20)
        Me.txtDivDesc.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(98, 246)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 149
        Me.Label3.Text = "Tax Rate"
        '
        'UiSign
        '
        Me.UiSign.Location = New System.Drawing.Point(101, 350)
        Me.UiSign.Name = "UiSign"
        Me.UiSign.Size = New System.Drawing.Size(424, 20)
        Me.UiSign.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(98, 334)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 147
        Me.Label1.Text = "Signed by"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(98, 186)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 146
        Me.Label2.Text = "Payment Date"
        '
        'cbexDatePaid
        '
        Me.cbexDatePaid.DropDownCalendar.FirstMonth = New Date(2014, 2, 1, 0, 0, 0, 0)
        Me.cbexDatePaid.DropDownCalendar.VisualStyle = CType(1, Janus.Windows.CalendarCombo.VisualStyle)
        Me.cbexDatePaid.IsNullDate = True
        Me.cbexDatePaid.Location = New System.Drawing.Point(408, 296)
        Me.cbexDatePaid.MaxDate = New Date(9998, 12, 31, 0, 0, 0, 0)
        Me.cbexDatePaid.MinDate = New Date(2000, 2, 1, 0, 0, 0, 0)
        Me.cbexDatePaid.Name = "cbexDatePaid"
        Me.cbexDatePaid.Nullable = True
        Me.cbexDatePaid.NullButtonText = "Clear"
        Me.cbexDatePaid.ShowNullButton = True
        Me.cbexDatePaid.Size = New System.Drawing.Size(117, 20)
        Me.cbexDatePaid.TabIndex = 5
        '
        'txtTotalAmount
        '
        Me.txtTotalAmount.BorderStyle = CType(4, Janus.Windows.GridEX.BorderStyle)
        Me.txtTotalAmount.Location = New System.Drawing.Point(393, 134)
        Me.txtTotalAmount.Name = "txtTotalAmount"
        Me.txtTotalAmount.Size = New System.Drawing.Size(132, 20)
        Me.txtTotalAmount.TabIndex = 2
        Me.txtTotalAmount.Text = "0.00"
        Me.txtTotalAmount.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(98, 138)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(115, 13)
        Me.Label6.TabIndex = 145
        Me.Label6.Text = "Total Dividend Amount"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(98, 294)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 13)
        Me.Label5.TabIndex = 144
        Me.Label5.Text = "Shareholders as at"
        '
        'mdivType
        '
        Me.mdivType.BackColor = System.Drawing.Color.White
        Me.mdivType.BorderStyle = CType(4, Janus.Windows.GridEX.BorderStyle)
        Me.mdivType.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        mdivType_DesignTimeLayout.LayoutString = resources.GetString("mdivType_DesignTimeLayout.LayoutString")
        Me.mdivType.DesignTimeLayout = mdivType_DesignTimeLayout
        Me.mdivType.Location = New System.Drawing.Point(101, 80)
        Me.mdivType.Name = "mdivType"
        Me.mdivType.SelectedIndex = -1
        Me.mdivType.SelectedItem = Nothing
        Me.mdivType.Size = New System.Drawing.Size(424, 20)
        Me.mdivType.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(98, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 143
        Me.Label4.Text = "Share Type"
        '
        'cbDate
        '
        Me.cbDate.BorderStyle = CType(1, Janus.Windows.CalendarCombo.BorderStyle)
        Me.cbDate.DropDownCalendar.FirstMonth = New Date(2014, 2, 1, 0, 0, 0, 0)
        Me.cbDate.DropDownCalendar.VisualStyle = CType(1, Janus.Windows.CalendarCombo.VisualStyle)
        Me.cbDate.IsNullDate = True
        Me.cbDate.Location = New System.Drawing.Point(408, 188)
        Me.cbDate.MaxDate = New Date(9998, 12, 31, 0, 0, 0, 0)
        Me.cbDate.MinDate = New Date(2000, 2, 1, 0, 0, 0, 0)
        Me.cbDate.Name = "cbDate"
        Me.cbDate.Nullable = True
        Me.cbDate.NullButtonText = "Clear"
        Me.cbDate.ShowNullButton = True
        Me.cbDate.Size = New System.Drawing.Size(117, 20)
        Me.cbDate.TabIndex = 3
        '
        'UiTabMembers
        '
        Me.UiTabMembers.Controls.Add(Me.GrdMembers)
        Me.UiTabMembers.Location = New System.Drawing.Point(1, 21)
        Me.UiTabMembers.Name = "UiTabMembers"
        Me.UiTabMembers.Size = New System.Drawing.Size(627, 391)
        Me.UiTabMembers.TabStop = True
        Me.UiTabMembers.Text = "Members"
        '
        'GrdMembers
        '
        Me.GrdMembers.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.True
        GrdMembers_DesignTimeLayout.LayoutString = resources.GetString("GrdMembers_DesignTimeLayout.LayoutString")
        Me.GrdMembers.DesignTimeLayout = GrdMembers_DesignTimeLayout
        Me.GrdMembers.GroupByBoxVisible = False
        Me.GrdMembers.ImageList = Me.ImageList1
        Me.GrdMembers.Location = New System.Drawing.Point(2, 0)
        Me.GrdMembers.Name = "GrdMembers"
        Me.GrdMembers.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.GrdMembers.Size = New System.Drawing.Size(624, 459)
        Me.GrdMembers.TabIndex = 1
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "chain.png")
        '
        'UiTabMinutes
        '
        Me.UiTabMinutes.Controls.Add(Me.grdMins)
        Me.UiTabMinutes.Location = New System.Drawing.Point(1, 21)
        Me.UiTabMinutes.Name = "UiTabMinutes"
        Me.UiTabMinutes.Size = New System.Drawing.Size(627, 391)
        Me.UiTabMinutes.TabStop = True
        Me.UiTabMinutes.Text = "Minutes"
        '
        'grdMins
        '
        Me.grdMins.Dock = System.Windows.Forms.DockStyle.Top
        Me.grdMins.Location = New System.Drawing.Point(0, 0)
        Me.grdMins.Name = "grdMins"
        Me.grdMins.Size = New System.Drawing.Size(627, 388)
        Me.grdMins.TabIndex = 0
        '
        'FrmDividends
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(639, 487)
        Me.Controls.Add(Me.UiTabDividends)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(645, 515)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(645, 515)
        Me.Name = "FrmDividends"
        Me.Text = "Dividends"
        CType(Me.ErrorDividend, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.UiTabDividends, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTabDividends.ResumeLayout(False)
        Me.UiDividends.ResumeLayout(False)
        Me.UiDividends.PerformLayout()
        CType(Me.mdivType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTabMembers.ResumeLayout(False)
        CType(Me.GrdMembers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTabMinutes.ResumeLayout(False)
        CType(Me.grdMins, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bt_Save As System.Windows.Forms.Button
    Friend WithEvents bt_Close As System.Windows.Forms.Button
    Friend WithEvents ErrorDividend As System.Windows.Forms.ErrorProvider
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuPrintDividend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintOfficers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UiTabDividends As Janus.Windows.UI.Tab.UITab
    Friend WithEvents UiDividends As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents TxtTaxRate As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDivDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents UiSign As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbexDatePaid As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents txtTotalAmount As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents mdivType As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbDate As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents UiTabMembers As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents GrdMembers As Janus.Windows.GridEX.GridEX
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents btnTemplates As System.Windows.Forms.Button
    Friend WithEvents btnEditDoc As System.Windows.Forms.Button
    Friend WithEvents bwkrDoc As System.ComponentModel.BackgroundWorker
    Friend WithEvents bwkrPrint As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnCreateMinutes As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btn_DeleteMinutes As Janus.Windows.EditControls.UIButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents UiTabMinutes As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents grdMins As Janus.Windows.GridEX.GridEX
End Class
