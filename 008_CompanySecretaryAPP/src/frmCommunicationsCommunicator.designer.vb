Partial Class frmCommunicationsCommunicator
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim JanusColorScheme1 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommunicationsCommunicator))
        Dim UIComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UIComboBoxItem2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UIComboBoxItem3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UIComboBoxItem4 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UIComboBoxItem5 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim cbo_ClientIDs_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.lbl_RefNo = New System.Windows.Forms.Label
        Me.lbl_Direction = New System.Windows.Forms.Label
        Me.lbl_EmailAddress = New System.Windows.Forms.Label
        Me.lbl_SubjectType = New System.Windows.Forms.Label
        Me.lbl_Subject = New System.Windows.Forms.Label
        Me.lbl_Job = New System.Windows.Forms.Label
        Me.lbl_Status = New System.Windows.Forms.Label
        Me.lbl_Staff = New System.Windows.Forms.Label
        Me.lbl_Signature = New System.Windows.Forms.Label
        Me.cbo_DateOf = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.lbl_DateOf = New System.Windows.Forms.Label
        Me.lbl_Template = New System.Windows.Forms.Label
        Me.rtb_Memo = New System.Windows.Forms.RichTextBox
        Me.lbl_Priority = New System.Windows.Forms.Label
        Me.btn_Right = New System.Windows.Forms.Button
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_Center = New System.Windows.Forms.Button
        Me.btn_Left = New System.Windows.Forms.Button
        Me.btn_Underline = New System.Windows.Forms.Button
        Me.btn_Bold = New System.Windows.Forms.Button
        Me.btn_Italic = New System.Windows.Forms.Button
        Me.cbo_Font = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbo_FontSize = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tb_CommunicationType = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ep_Comms = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.cbo_Direction = New Janus.Windows.EditControls.UIComboBox
        Me.cbo_Status = New Janus.Windows.EditControls.UIComboBox
        Me.cbo_Priority = New Janus.Windows.EditControls.UIComboBox
        Me.tb_ClientNo = New Janus.Windows.GridEX.EditControls.EditBox
        Me.cbo_Subject = New Janus.Windows.EditControls.UIComboBox
        Me.cbo_SubjectType = New Janus.Windows.EditControls.UIComboBox
        Me.tb_Job = New Janus.Windows.GridEX.EditControls.EditBox
        Me.cbo_EmailAddress = New Janus.Windows.EditControls.UIComboBox
        Me.cbo_Signature = New Janus.Windows.EditControls.UIComboBox
        Me.cbo_Staff = New Janus.Windows.EditControls.UIComboBox
        Me.cbo_ClientIDs = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.btn_SearchClients = New System.Windows.Forms.Button
        Me.lblSep3 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Ribbon1 = New Janus.Windows.Ribbon.Ribbon
        Me.RibbonTab1 = New Janus.Windows.Ribbon.RibbonTab
        Me.grpComm = New Janus.Windows.Ribbon.RibbonGroup
        Me.btn_Letter = New Janus.Windows.Ribbon.ButtonCommand
        Me.btn_Email = New Janus.Windows.Ribbon.ButtonCommand
        Me.btn_Phone = New Janus.Windows.Ribbon.ButtonCommand
        Me.btn_Fax = New Janus.Windows.Ribbon.ButtonCommand
        Me.btn_Meeting = New Janus.Windows.Ribbon.ButtonCommand
        Me.RibbonGroup1 = New Janus.Windows.Ribbon.RibbonGroup
        Me.btn_Template = New Janus.Windows.Ribbon.ButtonCommand
        Me.btn_Attach = New Janus.Windows.Ribbon.ButtonCommand
        Me.rbtn_Salutation = New Janus.Windows.Ribbon.ButtonCommand
        Me.RibbonGroup2 = New Janus.Windows.Ribbon.RibbonGroup
        Me.rbtn_EmailPreview = New Janus.Windows.Ribbon.ButtonCommand
        Me.btn_Reminder = New Janus.Windows.Ribbon.ButtonCommand
        Me.btn_Print = New Janus.Windows.Ribbon.ButtonCommand
        Me.btn_Process = New Janus.Windows.Ribbon.ButtonCommand
        Me.btn_Process2 = New Janus.Windows.Ribbon.DropDownCommand
        Me.dd_StandardMerge = New Janus.Windows.Ribbon.DropDownCommand
        Me.dd_Openspace = New Janus.Windows.Ribbon.DropDownCommand
        Me.RibbonGroup3 = New Janus.Windows.Ribbon.RibbonGroup
        Me.btn_Save = New Janus.Windows.Ribbon.ButtonCommand
        Me.btn_Close = New Janus.Windows.Ribbon.ButtonCommand
        Me.pnlSubject = New System.Windows.Forms.Panel
        Me.tb_TemplatePath = New System.Windows.Forms.Label
        Me.pnlEditor = New System.Windows.Forms.Panel
        Me.lbl_SalutaionDefault = New System.Windows.Forms.Label
        Me.tb_SalutaionDefault = New System.Windows.Forms.TextBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lbl_MailMergeStatus = New System.Windows.Forms.ToolStripStatusLabel
        CType(Me.ep_Comms, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbo_ClientIDs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ribbon1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSubject.SuspendLayout()
        Me.pnlEditor.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_RefNo
        '
        Me.lbl_RefNo.AutoSize = True
        Me.lbl_RefNo.Location = New System.Drawing.Point(12, 210)
        Me.lbl_RefNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_RefNo.Name = "lbl_RefNo"
        Me.lbl_RefNo.Size = New System.Drawing.Size(67, 14)
        Me.lbl_RefNo.TabIndex = 3
        Me.lbl_RefNo.Text = "For Client"
        '
        'lbl_Direction
        '
        Me.lbl_Direction.AutoSize = True
        Me.lbl_Direction.Location = New System.Drawing.Point(261, 174)
        Me.lbl_Direction.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Direction.Name = "lbl_Direction"
        Me.lbl_Direction.Size = New System.Drawing.Size(62, 14)
        Me.lbl_Direction.TabIndex = 3
        Me.lbl_Direction.Text = "Direction"
        '
        'lbl_EmailAddress
        '
        Me.lbl_EmailAddress.AutoSize = True
        Me.lbl_EmailAddress.Location = New System.Drawing.Point(12, 246)
        Me.lbl_EmailAddress.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_EmailAddress.Name = "lbl_EmailAddress"
        Me.lbl_EmailAddress.Size = New System.Drawing.Size(95, 14)
        Me.lbl_EmailAddress.TabIndex = 6
        Me.lbl_EmailAddress.Text = "Email Address"
        '
        'lbl_SubjectType
        '
        Me.lbl_SubjectType.AutoSize = True
        Me.lbl_SubjectType.Location = New System.Drawing.Point(589, 34)
        Me.lbl_SubjectType.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_SubjectType.Name = "lbl_SubjectType"
        Me.lbl_SubjectType.Size = New System.Drawing.Size(88, 14)
        Me.lbl_SubjectType.TabIndex = 8
        Me.lbl_SubjectType.Text = "Subject Type"
        '
        'lbl_Subject
        '
        Me.lbl_Subject.AutoSize = True
        Me.lbl_Subject.Location = New System.Drawing.Point(12, 35)
        Me.lbl_Subject.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Subject.Name = "lbl_Subject"
        Me.lbl_Subject.Size = New System.Drawing.Size(54, 14)
        Me.lbl_Subject.TabIndex = 10
        Me.lbl_Subject.Text = "Subject"
        '
        'lbl_Job
        '
        Me.lbl_Job.AutoSize = True
        Me.lbl_Job.Location = New System.Drawing.Point(12, 73)
        Me.lbl_Job.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Job.Name = "lbl_Job"
        Me.lbl_Job.Size = New System.Drawing.Size(28, 14)
        Me.lbl_Job.TabIndex = 12
        Me.lbl_Job.Text = "Job"
        '
        'lbl_Status
        '
        Me.lbl_Status.AutoSize = True
        Me.lbl_Status.Location = New System.Drawing.Point(454, 174)
        Me.lbl_Status.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Status.Name = "lbl_Status"
        Me.lbl_Status.Size = New System.Drawing.Size(48, 14)
        Me.lbl_Status.TabIndex = 14
        Me.lbl_Status.Text = "Status"
        '
        'lbl_Staff
        '
        Me.lbl_Staff.AutoSize = True
        Me.lbl_Staff.Location = New System.Drawing.Point(12, 110)
        Me.lbl_Staff.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Staff.Name = "lbl_Staff"
        Me.lbl_Staff.Size = New System.Drawing.Size(36, 14)
        Me.lbl_Staff.TabIndex = 16
        Me.lbl_Staff.Text = "Staff"
        '
        'lbl_Signature
        '
        Me.lbl_Signature.AutoSize = True
        Me.lbl_Signature.Location = New System.Drawing.Point(589, 109)
        Me.lbl_Signature.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Signature.Name = "lbl_Signature"
        Me.lbl_Signature.Size = New System.Drawing.Size(68, 14)
        Me.lbl_Signature.TabIndex = 18
        Me.lbl_Signature.Text = "Signature"
        '
        'cbo_DateOf
        '
        Me.cbo_DateOf.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.FixedSingle
        Me.cbo_DateOf.ButtonsStyle.ButtonAppearance = Janus.Windows.CalendarCombo.ButtonAppearance.PopUp
        Me.cbo_DateOf.DropDownCalendar.OfficeColorScheme = Janus.Windows.CalendarCombo.OfficeColorScheme.Custom
        Me.cbo_DateOf.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2003
        Me.cbo_DateOf.Location = New System.Drawing.Point(113, 170)
        Me.cbo_DateOf.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbo_DateOf.Name = "cbo_DateOf"
        Me.cbo_DateOf.OfficeColorScheme = Janus.Windows.CalendarCombo.OfficeColorScheme.Custom
        Me.cbo_DateOf.Size = New System.Drawing.Size(114, 22)
        Me.cbo_DateOf.TabIndex = 1
        Me.cbo_DateOf.VisualStyleManager = Me.VisualStyleManager1
        '
        'VisualStyleManager1
        '
        JanusColorScheme1.ActiveCaptionColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(209, Byte), Integer))
        JanusColorScheme1.ActiveCaptionTextColor = System.Drawing.Color.White
        JanusColorScheme1.ControlColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(209, Byte), Integer))
        JanusColorScheme1.ControlDarkColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer))
        JanusColorScheme1.ControlTextColor = System.Drawing.Color.Black
        JanusColorScheme1.DisabledColor = System.Drawing.Color.Silver
        JanusColorScheme1.GrayTextColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer))
        JanusColorScheme1.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(247, Byte), Integer))
        JanusColorScheme1.HighlightTextColor = System.Drawing.Color.Black
        JanusColorScheme1.InfoColor = System.Drawing.Color.White
        JanusColorScheme1.InfoTextColor = System.Drawing.Color.Black
        JanusColorScheme1.MenuColor = System.Drawing.Color.White
        JanusColorScheme1.MenuTextColor = System.Drawing.Color.Black
        JanusColorScheme1.Name = "Lanviria"
        JanusColorScheme1.OfficeColorScheme = Janus.Windows.Common.OfficeColorScheme.Custom
        JanusColorScheme1.OfficeCustomColor = System.Drawing.Color.Empty
        JanusColorScheme1.UseThemes = False
        JanusColorScheme1.VisualStyle = Janus.Windows.Common.VisualStyle.Standard
        JanusColorScheme1.WindowColor = System.Drawing.Color.White
        JanusColorScheme1.WindowTextColor = System.Drawing.Color.Black
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme1)
        Me.VisualStyleManager1.DefaultColorScheme = "Lanviria"
        '
        'lbl_DateOf
        '
        Me.lbl_DateOf.AutoSize = True
        Me.lbl_DateOf.Location = New System.Drawing.Point(12, 174)
        Me.lbl_DateOf.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_DateOf.Name = "lbl_DateOf"
        Me.lbl_DateOf.Size = New System.Drawing.Size(37, 14)
        Me.lbl_DateOf.TabIndex = 20
        Me.lbl_DateOf.Text = "Date"
        '
        'lbl_Template
        '
        Me.lbl_Template.AutoSize = True
        Me.lbl_Template.Location = New System.Drawing.Point(12, 162)
        Me.lbl_Template.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Template.Name = "lbl_Template"
        Me.lbl_Template.Size = New System.Drawing.Size(65, 14)
        Me.lbl_Template.TabIndex = 22
        Me.lbl_Template.Text = "Template"
        '
        'rtb_Memo
        '
        Me.rtb_Memo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rtb_Memo.Location = New System.Drawing.Point(13, 516)
        Me.rtb_Memo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.rtb_Memo.Name = "rtb_Memo"
        Me.rtb_Memo.Size = New System.Drawing.Size(896, 125)
        Me.rtb_Memo.TabIndex = 20
        Me.rtb_Memo.Text = ""
        '
        'lbl_Priority
        '
        Me.lbl_Priority.AutoSize = True
        Me.lbl_Priority.Location = New System.Drawing.Point(717, 174)
        Me.lbl_Priority.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Priority.Name = "lbl_Priority"
        Me.lbl_Priority.Size = New System.Drawing.Size(51, 14)
        Me.lbl_Priority.TabIndex = 37
        Me.lbl_Priority.Text = "Priority"
        '
        'btn_Right
        '
        Me.btn_Right.FlatAppearance.BorderSize = 0
        Me.btn_Right.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Right.ImageIndex = 5
        Me.btn_Right.ImageList = Me.ImageList1
        Me.btn_Right.Location = New System.Drawing.Point(226, 29)
        Me.btn_Right.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Right.Name = "btn_Right"
        Me.btn_Right.Size = New System.Drawing.Size(32, 32)
        Me.btn_Right.TabIndex = 5
        Me.btn_Right.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "text_italic.png")
        Me.ImageList1.Images.SetKeyName(1, "text_bold.png")
        Me.ImageList1.Images.SetKeyName(2, "text_underline.png")
        Me.ImageList1.Images.SetKeyName(3, "format_justify_left.png")
        Me.ImageList1.Images.SetKeyName(4, "format_justify_center.png")
        Me.ImageList1.Images.SetKeyName(5, "format_justify_right.png")
        Me.ImageList1.Images.SetKeyName(6, "text_italic_S.png")
        Me.ImageList1.Images.SetKeyName(7, "text_bold_S.png")
        Me.ImageList1.Images.SetKeyName(8, "text_underline_S.png")
        Me.ImageList1.Images.SetKeyName(9, "format_justify_left_S.png")
        Me.ImageList1.Images.SetKeyName(10, "format_justify_center_S.png")
        Me.ImageList1.Images.SetKeyName(11, "format_justify_right_S.png")
        '
        'btn_Center
        '
        Me.btn_Center.FlatAppearance.BorderSize = 0
        Me.btn_Center.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Center.ImageIndex = 4
        Me.btn_Center.ImageList = Me.ImageList1
        Me.btn_Center.Location = New System.Drawing.Point(186, 29)
        Me.btn_Center.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Center.Name = "btn_Center"
        Me.btn_Center.Size = New System.Drawing.Size(32, 32)
        Me.btn_Center.TabIndex = 4
        Me.btn_Center.UseVisualStyleBackColor = True
        '
        'btn_Left
        '
        Me.btn_Left.FlatAppearance.BorderSize = 0
        Me.btn_Left.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Left.ImageIndex = 3
        Me.btn_Left.ImageList = Me.ImageList1
        Me.btn_Left.Location = New System.Drawing.Point(146, 29)
        Me.btn_Left.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Left.Name = "btn_Left"
        Me.btn_Left.Size = New System.Drawing.Size(32, 32)
        Me.btn_Left.TabIndex = 3
        Me.btn_Left.UseVisualStyleBackColor = True
        '
        'btn_Underline
        '
        Me.btn_Underline.FlatAppearance.BorderSize = 0
        Me.btn_Underline.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Underline.ImageIndex = 2
        Me.btn_Underline.ImageList = Me.ImageList1
        Me.btn_Underline.Location = New System.Drawing.Point(96, 29)
        Me.btn_Underline.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Underline.Name = "btn_Underline"
        Me.btn_Underline.Size = New System.Drawing.Size(32, 32)
        Me.btn_Underline.TabIndex = 2
        Me.btn_Underline.UseVisualStyleBackColor = True
        '
        'btn_Bold
        '
        Me.btn_Bold.FlatAppearance.BorderSize = 0
        Me.btn_Bold.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Bold.ImageIndex = 1
        Me.btn_Bold.ImageList = Me.ImageList1
        Me.btn_Bold.Location = New System.Drawing.Point(56, 29)
        Me.btn_Bold.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Bold.Name = "btn_Bold"
        Me.btn_Bold.Size = New System.Drawing.Size(32, 32)
        Me.btn_Bold.TabIndex = 1
        Me.btn_Bold.UseVisualStyleBackColor = True
        '
        'btn_Italic
        '
        Me.btn_Italic.FlatAppearance.BorderSize = 0
        Me.btn_Italic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Italic.ImageIndex = 0
        Me.btn_Italic.ImageList = Me.ImageList1
        Me.btn_Italic.Location = New System.Drawing.Point(16, 29)
        Me.btn_Italic.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Italic.Name = "btn_Italic"
        Me.btn_Italic.Size = New System.Drawing.Size(32, 32)
        Me.btn_Italic.TabIndex = 0
        Me.btn_Italic.UseVisualStyleBackColor = True
        '
        'cbo_Font
        '
        Me.cbo_Font.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Font.FormattingEnabled = True
        Me.cbo_Font.Location = New System.Drawing.Point(311, 34)
        Me.cbo_Font.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbo_Font.Name = "cbo_Font"
        Me.cbo_Font.Size = New System.Drawing.Size(125, 22)
        Me.cbo_Font.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(266, 38)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 14)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "Font"
        '
        'cbo_FontSize
        '
        Me.cbo_FontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_FontSize.FormattingEnabled = True
        Me.cbo_FontSize.Location = New System.Drawing.Point(494, 34)
        Me.cbo_FontSize.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbo_FontSize.Name = "cbo_FontSize"
        Me.cbo_FontSize.Size = New System.Drawing.Size(73, 22)
        Me.cbo_FontSize.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(448, 38)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 14)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Size"
        '
        'tb_CommunicationType
        '
        Me.tb_CommunicationType.Enabled = False
        Me.tb_CommunicationType.Location = New System.Drawing.Point(772, 206)
        Me.tb_CommunicationType.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_CommunicationType.Name = "tb_CommunicationType"
        Me.tb_CommunicationType.Size = New System.Drawing.Size(69, 22)
        Me.tb_CommunicationType.TabIndex = 43
        Me.tb_CommunicationType.Visible = False
        '
        'ep_Comms
        '
        Me.ep_Comms.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ep_Comms.ContainerControl = Me
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'cbo_Direction
        '
        Me.cbo_Direction.BorderStyle = Janus.Windows.UI.BorderStyle.FixedSingle
        Me.cbo_Direction.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UIComboBoxItem1.FormatStyle.Alpha = 0
        UIComboBoxItem1.IsSeparator = False
        UIComboBoxItem1.Text = "In"
        UIComboBoxItem1.Value = "In"
        UIComboBoxItem2.FormatStyle.Alpha = 0
        UIComboBoxItem2.IsSeparator = False
        UIComboBoxItem2.Text = "Out"
        UIComboBoxItem2.Value = "Out"
        Me.cbo_Direction.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UIComboBoxItem1, UIComboBoxItem2})
        Me.cbo_Direction.Location = New System.Drawing.Point(331, 170)
        Me.cbo_Direction.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbo_Direction.Name = "cbo_Direction"
        Me.cbo_Direction.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Custom
        Me.cbo_Direction.Size = New System.Drawing.Size(85, 22)
        Me.cbo_Direction.TabIndex = 44
        Me.cbo_Direction.VisualStyleManager = Me.VisualStyleManager1
        '
        'cbo_Status
        '
        Me.cbo_Status.BorderStyle = Janus.Windows.UI.BorderStyle.FixedSingle
        Me.cbo_Status.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cbo_Status.Location = New System.Drawing.Point(510, 170)
        Me.cbo_Status.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbo_Status.Name = "cbo_Status"
        Me.cbo_Status.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Custom
        Me.cbo_Status.Size = New System.Drawing.Size(183, 22)
        Me.cbo_Status.TabIndex = 45
        Me.cbo_Status.VisualStyleManager = Me.VisualStyleManager1
        '
        'cbo_Priority
        '
        Me.cbo_Priority.BorderStyle = Janus.Windows.UI.BorderStyle.FixedSingle
        Me.cbo_Priority.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UIComboBoxItem3.FormatStyle.Alpha = 0
        UIComboBoxItem3.IsSeparator = False
        UIComboBoxItem3.Text = "High"
        UIComboBoxItem3.Value = "High"
        UIComboBoxItem4.FormatStyle.Alpha = 0
        UIComboBoxItem4.IsSeparator = False
        UIComboBoxItem4.Text = "Medium"
        UIComboBoxItem4.Value = "Medium"
        UIComboBoxItem5.FormatStyle.Alpha = 0
        UIComboBoxItem5.IsSeparator = False
        UIComboBoxItem5.Text = "Low"
        UIComboBoxItem5.Value = "Low"
        Me.cbo_Priority.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UIComboBoxItem3, UIComboBoxItem4, UIComboBoxItem5})
        Me.cbo_Priority.Location = New System.Drawing.Point(776, 170)
        Me.cbo_Priority.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbo_Priority.Name = "cbo_Priority"
        Me.cbo_Priority.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Custom
        Me.cbo_Priority.Size = New System.Drawing.Size(124, 22)
        Me.cbo_Priority.TabIndex = 46
        Me.cbo_Priority.VisualStyleManager = Me.VisualStyleManager1
        '
        'tb_ClientNo
        '
        Me.tb_ClientNo.BorderStyle = Janus.Windows.GridEX.BorderStyle.FixedSingle
        Me.tb_ClientNo.Location = New System.Drawing.Point(113, 206)
        Me.tb_ClientNo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_ClientNo.Name = "tb_ClientNo"
        Me.tb_ClientNo.ReadOnly = True
        Me.tb_ClientNo.Size = New System.Drawing.Size(580, 22)
        Me.tb_ClientNo.TabIndex = 47
        Me.tb_ClientNo.VisualStyleManager = Me.VisualStyleManager1
        '
        'cbo_Subject
        '
        Me.cbo_Subject.BorderStyle = Janus.Windows.UI.BorderStyle.FixedSingle
        Me.cbo_Subject.Location = New System.Drawing.Point(113, 31)
        Me.cbo_Subject.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbo_Subject.Name = "cbo_Subject"
        Me.cbo_Subject.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Custom
        Me.cbo_Subject.Size = New System.Drawing.Size(381, 22)
        Me.cbo_Subject.TabIndex = 48
        Me.cbo_Subject.VisualStyleManager = Me.VisualStyleManager1
        '
        'cbo_SubjectType
        '
        Me.cbo_SubjectType.BorderStyle = Janus.Windows.UI.BorderStyle.FixedSingle
        Me.cbo_SubjectType.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cbo_SubjectType.Location = New System.Drawing.Point(684, 30)
        Me.cbo_SubjectType.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbo_SubjectType.Name = "cbo_SubjectType"
        Me.cbo_SubjectType.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Custom
        Me.cbo_SubjectType.Size = New System.Drawing.Size(216, 22)
        Me.cbo_SubjectType.TabIndex = 49
        Me.cbo_SubjectType.VisualStyleManager = Me.VisualStyleManager1
        '
        'tb_Job
        '
        Me.tb_Job.BorderStyle = Janus.Windows.GridEX.BorderStyle.FixedSingle
        Me.tb_Job.Location = New System.Drawing.Point(113, 69)
        Me.tb_Job.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Job.Name = "tb_Job"
        Me.tb_Job.Size = New System.Drawing.Size(381, 22)
        Me.tb_Job.TabIndex = 50
        Me.tb_Job.VisualStyleManager = Me.VisualStyleManager1
        '
        'cbo_EmailAddress
        '
        Me.cbo_EmailAddress.BorderStyle = Janus.Windows.UI.BorderStyle.FixedSingle
        Me.cbo_EmailAddress.Location = New System.Drawing.Point(113, 242)
        Me.cbo_EmailAddress.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbo_EmailAddress.Name = "cbo_EmailAddress"
        Me.cbo_EmailAddress.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Custom
        Me.cbo_EmailAddress.Size = New System.Drawing.Size(787, 22)
        Me.cbo_EmailAddress.TabIndex = 51
        Me.cbo_EmailAddress.VisualStyleManager = Me.VisualStyleManager1
        '
        'cbo_Signature
        '
        Me.cbo_Signature.BorderStyle = Janus.Windows.UI.BorderStyle.FixedSingle
        Me.cbo_Signature.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cbo_Signature.Location = New System.Drawing.Point(684, 105)
        Me.cbo_Signature.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbo_Signature.Name = "cbo_Signature"
        Me.cbo_Signature.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Custom
        Me.cbo_Signature.Size = New System.Drawing.Size(216, 22)
        Me.cbo_Signature.TabIndex = 53
        Me.cbo_Signature.VisualStyleManager = Me.VisualStyleManager1
        '
        'cbo_Staff
        '
        Me.cbo_Staff.BorderStyle = Janus.Windows.UI.BorderStyle.FixedSingle
        Me.cbo_Staff.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cbo_Staff.Location = New System.Drawing.Point(113, 106)
        Me.cbo_Staff.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbo_Staff.Name = "cbo_Staff"
        Me.cbo_Staff.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Custom
        Me.cbo_Staff.Size = New System.Drawing.Size(381, 22)
        Me.cbo_Staff.TabIndex = 54
        Me.cbo_Staff.VisualStyleManager = Me.VisualStyleManager1
        '
        'cbo_ClientIDs
        '
        Me.cbo_ClientIDs.BorderStyle = Janus.Windows.GridEX.BorderStyle.FixedSingle
        Me.cbo_ClientIDs.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        cbo_ClientIDs_DesignTimeLayout.LayoutString = resources.GetString("cbo_ClientIDs_DesignTimeLayout.LayoutString")
        Me.cbo_ClientIDs.DesignTimeLayout = cbo_ClientIDs_DesignTimeLayout
        Me.cbo_ClientIDs.DisplayMember = "Selected"
        Me.cbo_ClientIDs.Location = New System.Drawing.Point(113, 206)
        Me.cbo_ClientIDs.Name = "cbo_ClientIDs"
        Me.cbo_ClientIDs.SelectedIndex = -1
        Me.cbo_ClientIDs.SelectedItem = Nothing
        Me.cbo_ClientIDs.Size = New System.Drawing.Size(580, 22)
        Me.cbo_ClientIDs.TabIndex = 57
        Me.cbo_ClientIDs.ValueMember = "RefNo"
        Me.cbo_ClientIDs.VisualStyleManager = Me.VisualStyleManager1
        '
        'btn_SearchClients
        '
        Me.btn_SearchClients.Location = New System.Drawing.Point(715, 204)
        Me.btn_SearchClients.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_SearchClients.Name = "btn_SearchClients"
        Me.btn_SearchClients.Size = New System.Drawing.Size(32, 26)
        Me.btn_SearchClients.TabIndex = 56
        Me.btn_SearchClients.Text = "..."
        Me.btn_SearchClients.UseVisualStyleBackColor = True
        '
        'lblSep3
        '
        Me.lblSep3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSep3.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.lblSep3.Location = New System.Drawing.Point(4, 0)
        Me.lblSep3.Name = "lblSep3"
        Me.lblSep3.Size = New System.Drawing.Size(909, 24)
        Me.lblSep3.TabIndex = 59
        Me.lblSep3.Text = resources.GetString("lblSep3.Text")
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label3.Location = New System.Drawing.Point(4, 131)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(909, 24)
        Me.Label3.TabIndex = 60
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label4.Location = New System.Drawing.Point(4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(909, 24)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'Ribbon1
        '
        Me.Ribbon1.AllowMinimize = False
        Me.Ribbon1.BackstageMenuData = "<?xml version=""1.0"" encoding=""utf-8""?><BackstageMenu><ImageKey /><Key /><Text>File" & _
            "</Text></BackstageMenu>"
        Me.Ribbon1.ControlBoxMode = Janus.Windows.Ribbon.ControlBoxMode.MinimizeAndCloseButtons
        Me.Ribbon1.FirstTabOffset = 0
        Me.Ribbon1.HelpButton.Image = CType(resources.GetObject("Ribbon1.HelpButton.Image"), System.Drawing.Image)
        Me.Ribbon1.HelpButton.Key = "HelpButton"
        Me.Ribbon1.Location = New System.Drawing.Point(0, 0)
        Me.Ribbon1.Name = "Ribbon1"
        Me.Ribbon1.Size = New System.Drawing.Size(922, 145)
        Me.Ribbon1.SuperTipComponent.AutoPopDelay = 2000
        Me.Ribbon1.SuperTipComponent.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ribbon1.SuperTipComponent.ImageList = Nothing
        Me.Ribbon1.TabIndex = 62
        Me.Ribbon1.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.RibbonTab1})
        Me.Ribbon1.Text = ""
        Me.Ribbon1.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
        '
        'RibbonTab1
        '
        Me.RibbonTab1.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.grpComm, Me.RibbonGroup1, Me.RibbonGroup2, Me.RibbonGroup3})
        Me.RibbonTab1.Key = "RibbonTab1"
        Me.RibbonTab1.Name = "RibbonTab1"
        Me.RibbonTab1.Text = "Main"
        '
        'grpComm
        '
        Me.grpComm.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btn_Letter, Me.btn_Email, Me.btn_Phone, Me.btn_Fax, Me.btn_Meeting})
        Me.grpComm.DialogButtonSuperTipSettings.ImageListProvider = Me.grpComm
        Me.grpComm.Key = "grpComms"
        Me.grpComm.Name = "grpComm"
        Me.grpComm.Text = "Communication"
        '
        'btn_Letter
        '
        Me.btn_Letter.ActAsOptionButton = True
        Me.btn_Letter.Checked = True
        Me.btn_Letter.Image = CType(resources.GetObject("btn_Letter.Image"), System.Drawing.Image)
        Me.btn_Letter.Key = "btn_Letter"
        Me.btn_Letter.Name = "btn_Letter"
        Me.btn_Letter.Text = "Letter"
        '
        'btn_Email
        '
        Me.btn_Email.ActAsOptionButton = True
        Me.btn_Email.Image = CType(resources.GetObject("btn_Email.Image"), System.Drawing.Image)
        Me.btn_Email.Key = "btn_Email"
        Me.btn_Email.Name = "btn_Email"
        Me.btn_Email.Text = "Email"
        '
        'btn_Phone
        '
        Me.btn_Phone.ActAsOptionButton = True
        Me.btn_Phone.Image = CType(resources.GetObject("btn_Phone.Image"), System.Drawing.Image)
        Me.btn_Phone.Key = "btn_Phone"
        Me.btn_Phone.Name = "btn_Phone"
        Me.btn_Phone.Text = "Phone"
        '
        'btn_Fax
        '
        Me.btn_Fax.ActAsOptionButton = True
        Me.btn_Fax.Image = CType(resources.GetObject("btn_Fax.Image"), System.Drawing.Image)
        Me.btn_Fax.Key = "btn_Fax"
        Me.btn_Fax.Name = "btn_Fax"
        Me.btn_Fax.Text = "Fax"
        '
        'btn_Meeting
        '
        Me.btn_Meeting.ActAsOptionButton = True
        Me.btn_Meeting.Image = CType(resources.GetObject("btn_Meeting.Image"), System.Drawing.Image)
        Me.btn_Meeting.Key = "btn_Meeting"
        Me.btn_Meeting.Name = "btn_Meeting"
        Me.btn_Meeting.Text = "Meeting"
        '
        'RibbonGroup1
        '
        Me.RibbonGroup1.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btn_Template, Me.btn_Attach, Me.rbtn_Salutation})
        Me.RibbonGroup1.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup1
        Me.RibbonGroup1.Key = "RibbonGroup1"
        Me.RibbonGroup1.Name = "RibbonGroup1"
        Me.RibbonGroup1.Text = "Insert"
        '
        'btn_Template
        '
        Me.btn_Template.Image = CType(resources.GetObject("btn_Template.Image"), System.Drawing.Image)
        Me.btn_Template.Key = "btn_Template"
        Me.btn_Template.Name = "btn_Template"
        Me.btn_Template.Text = "Template"
        '
        'btn_Attach
        '
        Me.btn_Attach.Image = CType(resources.GetObject("btn_Attach.Image"), System.Drawing.Image)
        Me.btn_Attach.Key = "btn_Attach"
        Me.btn_Attach.Name = "btn_Attach"
        Me.btn_Attach.Text = "Attachments"
        '
        'rbtn_Salutation
        '
        Me.rbtn_Salutation.Image = CType(resources.GetObject("rbtn_Salutation.Image"), System.Drawing.Image)
        Me.rbtn_Salutation.Key = "rbtn_Salutation"
        Me.rbtn_Salutation.Name = "rbtn_Salutation"
        Me.rbtn_Salutation.Text = "Salutation"
        '
        'RibbonGroup2
        '
        Me.RibbonGroup2.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rbtn_EmailPreview, Me.btn_Reminder, Me.btn_Print, Me.btn_Process, Me.btn_Process2})
        Me.RibbonGroup2.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup2
        Me.RibbonGroup2.Key = "RibbonGroup2"
        Me.RibbonGroup2.Name = "RibbonGroup2"
        Me.RibbonGroup2.Text = "Output"
        '
        'rbtn_EmailPreview
        '
        Me.rbtn_EmailPreview.Image = CType(resources.GetObject("rbtn_EmailPreview.Image"), System.Drawing.Image)
        Me.rbtn_EmailPreview.Key = "rbtn_EmailPreview"
        Me.rbtn_EmailPreview.Name = "rbtn_EmailPreview"
        Me.rbtn_EmailPreview.Text = "Preview"
        '
        'btn_Reminder
        '
        Me.btn_Reminder.Image = CType(resources.GetObject("btn_Reminder.Image"), System.Drawing.Image)
        Me.btn_Reminder.Key = "btn_Reminder"
        Me.btn_Reminder.Name = "btn_Reminder"
        Me.btn_Reminder.Text = "Reminder"
        '
        'btn_Print
        '
        Me.btn_Print.Image = CType(resources.GetObject("btn_Print.Image"), System.Drawing.Image)
        Me.btn_Print.Key = "btn_Print"
        Me.btn_Print.Name = "btn_Print"
        Me.btn_Print.Text = "Print"
        '
        'btn_Process
        '
        Me.btn_Process.Image = CType(resources.GetObject("btn_Process.Image"), System.Drawing.Image)
        Me.btn_Process.Key = "btn_Process"
        Me.btn_Process.Name = "btn_Process"
        Me.btn_Process.Text = "Process"
        '
        'btn_Process2
        '
        Me.btn_Process2.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.dd_StandardMerge, Me.dd_Openspace})
        Me.btn_Process2.Image = CType(resources.GetObject("btn_Process2.Image"), System.Drawing.Image)
        Me.btn_Process2.Key = "dd_Process"
        Me.btn_Process2.Name = "btn_Process2"
        Me.btn_Process2.Text = "Merge"
        '
        'dd_StandardMerge
        '
        Me.dd_StandardMerge.Key = "DropDownCommand1"
        Me.dd_StandardMerge.Name = "dd_StandardMerge"
        Me.dd_StandardMerge.Text = "Merge only"
        '
        'dd_Openspace
        '
        Me.dd_Openspace.Image = CType(resources.GetObject("dd_Openspace.Image"), System.Drawing.Image)
        Me.dd_Openspace.Key = "DropDownCommand2"
        Me.dd_Openspace.Name = "dd_Openspace"
        Me.dd_Openspace.Text = "Merge && OpenSpace"
        '
        'RibbonGroup3
        '
        Me.RibbonGroup3.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btn_Save, Me.btn_Close})
        Me.RibbonGroup3.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup3
        Me.RibbonGroup3.Key = "RibbonGroup3"
        Me.RibbonGroup3.Name = "RibbonGroup3"
        Me.RibbonGroup3.Text = "Control"
        '
        'btn_Save
        '
        Me.btn_Save.Image = CType(resources.GetObject("btn_Save.Image"), System.Drawing.Image)
        Me.btn_Save.Key = "btn_Save"
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Text = "Save"
        '
        'btn_Close
        '
        Me.btn_Close.Image = CType(resources.GetObject("btn_Close.Image"), System.Drawing.Image)
        Me.btn_Close.Key = "btn_Close"
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Text = "Close"
        '
        'pnlSubject
        '
        Me.pnlSubject.Controls.Add(Me.tb_TemplatePath)
        Me.pnlSubject.Controls.Add(Me.cbo_Subject)
        Me.pnlSubject.Controls.Add(Me.lblSep3)
        Me.pnlSubject.Controls.Add(Me.Label3)
        Me.pnlSubject.Controls.Add(Me.lbl_SubjectType)
        Me.pnlSubject.Controls.Add(Me.lbl_Subject)
        Me.pnlSubject.Controls.Add(Me.lbl_Job)
        Me.pnlSubject.Controls.Add(Me.cbo_Staff)
        Me.pnlSubject.Controls.Add(Me.lbl_Staff)
        Me.pnlSubject.Controls.Add(Me.cbo_Signature)
        Me.pnlSubject.Controls.Add(Me.lbl_Signature)
        Me.pnlSubject.Controls.Add(Me.lbl_Template)
        Me.pnlSubject.Controls.Add(Me.cbo_SubjectType)
        Me.pnlSubject.Controls.Add(Me.tb_Job)
        Me.pnlSubject.Location = New System.Drawing.Point(0, 263)
        Me.pnlSubject.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlSubject.Name = "pnlSubject"
        Me.pnlSubject.Size = New System.Drawing.Size(924, 180)
        Me.pnlSubject.TabIndex = 63
        '
        'tb_TemplatePath
        '
        Me.tb_TemplatePath.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.tb_TemplatePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_TemplatePath.Location = New System.Drawing.Point(113, 158)
        Me.tb_TemplatePath.Name = "tb_TemplatePath"
        Me.tb_TemplatePath.Size = New System.Drawing.Size(788, 22)
        Me.tb_TemplatePath.TabIndex = 61
        Me.tb_TemplatePath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlEditor
        '
        Me.pnlEditor.Controls.Add(Me.lbl_SalutaionDefault)
        Me.pnlEditor.Controls.Add(Me.tb_SalutaionDefault)
        Me.pnlEditor.Controls.Add(Me.Label4)
        Me.pnlEditor.Controls.Add(Me.btn_Italic)
        Me.pnlEditor.Controls.Add(Me.btn_Bold)
        Me.pnlEditor.Controls.Add(Me.btn_Underline)
        Me.pnlEditor.Controls.Add(Me.btn_Left)
        Me.pnlEditor.Controls.Add(Me.btn_Center)
        Me.pnlEditor.Controls.Add(Me.btn_Right)
        Me.pnlEditor.Controls.Add(Me.Label1)
        Me.pnlEditor.Controls.Add(Me.cbo_Font)
        Me.pnlEditor.Controls.Add(Me.Label2)
        Me.pnlEditor.Controls.Add(Me.cbo_FontSize)
        Me.pnlEditor.Location = New System.Drawing.Point(0, 446)
        Me.pnlEditor.Name = "pnlEditor"
        Me.pnlEditor.Size = New System.Drawing.Size(922, 68)
        Me.pnlEditor.TabIndex = 64
        '
        'lbl_SalutaionDefault
        '
        Me.lbl_SalutaionDefault.AutoSize = True
        Me.lbl_SalutaionDefault.Location = New System.Drawing.Point(595, 38)
        Me.lbl_SalutaionDefault.Name = "lbl_SalutaionDefault"
        Me.lbl_SalutaionDefault.Size = New System.Drawing.Size(120, 14)
        Me.lbl_SalutaionDefault.TabIndex = 64
        Me.lbl_SalutaionDefault.Text = "Default Salutation"
        '
        'tb_SalutaionDefault
        '
        Me.tb_SalutaionDefault.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_SalutaionDefault.Location = New System.Drawing.Point(721, 34)
        Me.tb_SalutaionDefault.Name = "tb_SalutaionDefault"
        Me.tb_SalutaionDefault.Size = New System.Drawing.Size(179, 22)
        Me.tb_SalutaionDefault.TabIndex = 9
        Me.tb_SalutaionDefault.Text = "Customer"
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblStatus.Location = New System.Drawing.Point(0, 145)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(922, 19)
        Me.lblStatus.TabIndex = 65
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblStatus.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbl_MailMergeStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 646)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(922, 22)
        Me.StatusStrip1.TabIndex = 66
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lbl_MailMergeStatus
        '
        Me.lbl_MailMergeStatus.Name = "lbl_MailMergeStatus"
        Me.lbl_MailMergeStatus.Size = New System.Drawing.Size(102, 17)
        Me.lbl_MailMergeStatus.Text = "Mail Merge Status"
        '
        'frmCommunicationsCommunicator
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(922, 668)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.Ribbon1)
        Me.Controls.Add(Me.cbo_ClientIDs)
        Me.Controls.Add(Me.btn_SearchClients)
        Me.Controls.Add(Me.cbo_EmailAddress)
        Me.Controls.Add(Me.tb_ClientNo)
        Me.Controls.Add(Me.cbo_Priority)
        Me.Controls.Add(Me.cbo_Status)
        Me.Controls.Add(Me.cbo_Direction)
        Me.Controls.Add(Me.tb_CommunicationType)
        Me.Controls.Add(Me.lbl_Priority)
        Me.Controls.Add(Me.rtb_Memo)
        Me.Controls.Add(Me.lbl_DateOf)
        Me.Controls.Add(Me.cbo_DateOf)
        Me.Controls.Add(Me.lbl_Status)
        Me.Controls.Add(Me.lbl_EmailAddress)
        Me.Controls.Add(Me.lbl_Direction)
        Me.Controls.Add(Me.lbl_RefNo)
        Me.Controls.Add(Me.pnlEditor)
        Me.Controls.Add(Me.pnlSubject)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCommunicationsCommunicator"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Communication"
        CType(Me.ep_Comms, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbo_ClientIDs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ribbon1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSubject.ResumeLayout(False)
        Me.pnlSubject.PerformLayout()
        Me.pnlEditor.ResumeLayout(False)
        Me.pnlEditor.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
