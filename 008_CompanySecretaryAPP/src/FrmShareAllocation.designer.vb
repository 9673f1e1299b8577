<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmShareAllocation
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
        Dim mShareholders_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmShareAllocation))
        Dim UIComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim mShareType_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.bt_Close = New System.Windows.Forms.Button()
        Me.bt_Save = New System.Windows.Forms.Button()
        Me.lnkNoShares = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblShareHolder = New System.Windows.Forms.Label()
        Me.mShareholders = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.UiType = New Janus.Windows.EditControls.UIComboBox()
        Me.cbDatePaid = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtTotalPaid = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtTotalPayable = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.txtAmountPayable = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNoofShares = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.mShareType = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.lblShareType = New System.Windows.Forms.Label()
        Me.cbDate = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.mShareholders, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mShareType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.Panel1.Controls.Add(Me.bt_Close)
        Me.Panel1.Controls.Add(Me.bt_Save)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 247)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(701, 63)
        Me.Panel1.TabIndex = 118
        '
        'bt_Close
        '
        Me.bt_Close.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bt_Close.AutoSize = True
        Me.bt_Close.Location = New System.Drawing.Point(599, 19)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(90, 23)
        Me.bt_Close.TabIndex = 106
        Me.bt_Close.Text = "Close"
        Me.bt_Close.UseVisualStyleBackColor = True
        '
        'bt_Save
        '
        Me.bt_Save.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bt_Save.AutoSize = True
        Me.bt_Save.Location = New System.Drawing.Point(503, 19)
        Me.bt_Save.Name = "bt_Save"
        Me.bt_Save.Size = New System.Drawing.Size(90, 23)
        Me.bt_Save.TabIndex = 105
        Me.bt_Save.Text = "Save"
        Me.bt_Save.UseVisualStyleBackColor = True
        '
        'lnkNoShares
        '
        Me.lnkNoShares.Location = New System.Drawing.Point(11, 79)
        Me.lnkNoShares.Name = "lnkNoShares"
        Me.lnkNoShares.Size = New System.Drawing.Size(533, 13)
        Me.lnkNoShares.TabIndex = 117
        Me.lnkNoShares.TabStop = True
        Me.lnkNoShares.Text = "There are no share types setup click here to add a share type"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 122)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 116
        Me.Label2.Text = "Date"
        '
        'lblShareHolder
        '
        Me.lblShareHolder.AutoSize = True
        Me.lblShareHolder.Location = New System.Drawing.Point(256, 29)
        Me.lblShareHolder.Name = "lblShareHolder"
        Me.lblShareHolder.Size = New System.Drawing.Size(64, 13)
        Me.lblShareHolder.TabIndex = 115
        Me.lblShareHolder.Text = "Shareholder"
        Me.lblShareHolder.Visible = False
        '
        'mShareholders
        '
        Me.mShareholders.BackColor = System.Drawing.Color.White
        Me.mShareholders.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        mShareholders_DesignTimeLayout.LayoutString = resources.GetString("mShareholders_DesignTimeLayout.LayoutString")
        Me.mShareholders.DesignTimeLayout = mShareholders_DesignTimeLayout
        Me.mShareholders.ImageList = Me.ImageList1
        Me.mShareholders.Location = New System.Drawing.Point(353, 25)
        Me.mShareholders.Name = "mShareholders"
        Me.mShareholders.SelectedIndex = -1
        Me.mShareholders.SelectedItem = Nothing
        Me.mShareholders.Size = New System.Drawing.Size(331, 20)
        Me.mShareholders.TabIndex = 114
        Me.mShareholders.ValueMember = "OfficerRefNo"
        Me.mShareholders.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Zero")
        Me.ImageList1.Images.SetKeyName(1, "One")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 113
        Me.Label1.Text = "Type"
        '
        'UiType
        '
        Me.UiType.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UIComboBoxItem1.FormatStyle.Alpha = 0
        UIComboBoxItem1.IsSeparator = False
        UIComboBoxItem1.Text = "Allocation"
        UIComboBoxItem1.Value = CType(0, Short)
        UIComboBoxItem2.FormatStyle.Alpha = 0
        UIComboBoxItem2.IsSeparator = False
        UIComboBoxItem2.Text = "Transfer"
        UIComboBoxItem2.Value = CType(1, Short)
        UIComboBoxItem3.FormatStyle.Alpha = 0
        UIComboBoxItem3.IsSeparator = False
        UIComboBoxItem3.Text = "B/Fwd"
        UIComboBoxItem3.Value = "2"
        Me.UiType.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UIComboBoxItem1, UIComboBoxItem2, UIComboBoxItem3})
        Me.UiType.Location = New System.Drawing.Point(15, 25)
        Me.UiType.Name = "UiType"
        Me.UiType.Size = New System.Drawing.Size(211, 20)
        Me.UiType.TabIndex = 112
        '
        'cbDatePaid
        '
        Me.cbDatePaid.IsNullDate = True
        Me.cbDatePaid.Location = New System.Drawing.Point(168, 142)
        Me.cbDatePaid.MaxDate = New Date(9998, 12, 31, 0, 0, 0, 0)
        Me.cbDatePaid.MinDate = New Date(1900, 2, 1, 0, 0, 0, 0)
        Me.cbDatePaid.Name = "cbDatePaid"
        Me.cbDatePaid.Nullable = True
        Me.cbDatePaid.NullButtonText = "Clear"
        Me.cbDatePaid.ShowNullButton = True
        Me.cbDatePaid.Size = New System.Drawing.Size(117, 20)
        Me.cbDatePaid.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(475, 185)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 13)
        Me.Label8.TabIndex = 111
        Me.Label8.Text = "Total Paid"
        '
        'TxtTotalPaid
        '
        Me.TxtTotalPaid.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.TxtTotalPaid.Location = New System.Drawing.Point(478, 201)
        Me.TxtTotalPaid.Name = "TxtTotalPaid"
        Me.TxtTotalPaid.Size = New System.Drawing.Size(125, 20)
        Me.TxtTotalPaid.TabIndex = 6
        Me.TxtTotalPaid.Text = "0.00"
        Me.TxtTotalPaid.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(318, 185)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 13)
        Me.Label7.TabIndex = 109
        Me.Label7.Text = "Total Payable"
        '
        'TxtTotalPayable
        '
        Me.TxtTotalPayable.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.TxtTotalPayable.Location = New System.Drawing.Point(321, 201)
        Me.TxtTotalPayable.Name = "TxtTotalPayable"
        Me.TxtTotalPayable.Size = New System.Drawing.Size(125, 20)
        Me.TxtTotalPayable.TabIndex = 5
        Me.TxtTotalPayable.Text = "0.00"
        Me.TxtTotalPayable.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtAmountPayable
        '
        Me.txtAmountPayable.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.txtAmountPayable.DecimalDigits = 6
        Me.txtAmountPayable.Location = New System.Drawing.Point(168, 201)
        Me.txtAmountPayable.Name = "txtAmountPayable"
        Me.txtAmountPayable.Size = New System.Drawing.Size(132, 20)
        Me.txtAmountPayable.TabIndex = 4
        Me.txtAmountPayable.Text = "0.000000"
        Me.txtAmountPayable.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(165, 185)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(133, 13)
        Me.Label6.TabIndex = 106
        Me.Label6.Text = "Amount Payable per Share"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(165, 122)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 104
        Me.Label5.Text = "Date Paid"
        '
        'txtNoofShares
        '
        Me.txtNoofShares.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.txtNoofShares.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.txtNoofShares.Location = New System.Drawing.Point(18, 201)
        Me.txtNoofShares.Name = "txtNoofShares"
        Me.txtNoofShares.Size = New System.Drawing.Size(117, 20)
        Me.txtNoofShares.TabIndex = 3
        Me.txtNoofShares.Text = "0"
        Me.txtNoofShares.Value = 0
        Me.txtNoofShares.ValueType = Janus.Windows.GridEX.NumericEditValueType.Int32
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 185)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Number of Shares"
        '
        'mShareType
        '
        Me.mShareType.BackColor = System.Drawing.Color.White
        Me.mShareType.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        mShareType_DesignTimeLayout.LayoutString = resources.GetString("mShareType_DesignTimeLayout.LayoutString")
        Me.mShareType.DesignTimeLayout = mShareType_DesignTimeLayout
        Me.mShareType.Location = New System.Drawing.Point(15, 75)
        Me.mShareType.Name = "mShareType"
        Me.mShareType.SelectedIndex = -1
        Me.mShareType.SelectedItem = Nothing
        Me.mShareType.Size = New System.Drawing.Size(413, 20)
        Me.mShareType.TabIndex = 0
        '
        'lblShareType
        '
        Me.lblShareType.AutoSize = True
        Me.lblShareType.Location = New System.Drawing.Point(12, 59)
        Me.lblShareType.Name = "lblShareType"
        Me.lblShareType.Size = New System.Drawing.Size(62, 13)
        Me.lblShareType.TabIndex = 4
        Me.lblShareType.Text = "Share Type"
        '
        'cbDate
        '
        Me.cbDate.IsNullDate = True
        Me.cbDate.Location = New System.Drawing.Point(18, 142)
        Me.cbDate.MaxDate = New Date(9998, 12, 31, 0, 0, 0, 0)
        Me.cbDate.MinDate = New Date(1900, 2, 1, 0, 0, 0, 0)
        Me.cbDate.Name = "cbDate"
        Me.cbDate.Nullable = True
        Me.cbDate.NullButtonText = "Clear"
        Me.cbDate.ShowNullButton = True
        Me.cbDate.Size = New System.Drawing.Size(117, 20)
        Me.cbDate.TabIndex = 1
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'FrmShareAllocation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(701, 310)
        Me.Controls.Add(Me.lnkNoShares)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblShareHolder)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.mShareholders)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.UiType)
        Me.Controls.Add(Me.txtNoofShares)
        Me.Controls.Add(Me.cbDatePaid)
        Me.Controls.Add(Me.txtAmountPayable)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtTotalPayable)
        Me.Controls.Add(Me.mShareType)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblShareType)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtTotalPaid)
        Me.Controls.Add(Me.cbDate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmShareAllocation"
        Me.Text = "Share Allotments"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.mShareholders, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mShareType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mShareType As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents lblShareType As System.Windows.Forms.Label
    Friend WithEvents cbDate As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents txtNoofShares As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAmountPayable As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtTotalPaid As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtTotalPayable As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents bt_Close As System.Windows.Forms.Button
    Friend WithEvents bt_Save As System.Windows.Forms.Button
    Friend WithEvents cbDatePaid As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UiType As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblShareHolder As System.Windows.Forms.Label
    Friend WithEvents mShareholders As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lnkNoShares As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
