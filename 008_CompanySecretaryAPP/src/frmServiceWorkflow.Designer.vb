<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmServiceWorkflow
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
        Dim GridEXLayout9 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmServiceWorkflow))
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_PrintService = New System.Windows.Forms.Button()
        Me.btn_Down = New System.Windows.Forms.Button()
        Me.btn_Up = New System.Windows.Forms.Button()
        Me.btn_Add = New System.Windows.Forms.Button()
        Me.btn_Delete = New System.Windows.Forms.Button()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.btn_StartService = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grd_Stages = New Janus.Windows.GridEX.GridEX()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.lblDateComplete = New System.Windows.Forms.Label()
        Me.cc_Start = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.cc_Complete = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.cb_Complete = New Janus.Windows.EditControls.UICheckBox()
        Me.lblClient = New System.Windows.Forms.Label()
        Me.lblService = New System.Windows.Forms.Label()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.grd_Stages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        JanusColorScheme1.OfficeColorScheme = Janus.Windows.Common.OfficeColorScheme.Silver
        JanusColorScheme1.OfficeCustomColor = System.Drawing.Color.Empty
        JanusColorScheme1.UseThemes = False
        JanusColorScheme1.VisualStyle = Janus.Windows.Common.VisualStyle.Standard
        JanusColorScheme1.WindowColor = System.Drawing.Color.White
        JanusColorScheme1.WindowTextColor = System.Drawing.Color.Black
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme1)
        Me.VisualStyleManager1.DefaultColorScheme = "Lanviria"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(11, 17)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 20)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Client"
        '
        'btn_Save
        '
        Me.btn_Save.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Save.Location = New System.Drawing.Point(751, 17)
        Me.btn_Save.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(90, 25)
        Me.btn_Save.TabIndex = 5
        Me.btn_Save.Text = "&Save"
        Me.btn_Save.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel1.Controls.Add(Me.btn_PrintService)
        Me.Panel1.Controls.Add(Me.btn_Down)
        Me.Panel1.Controls.Add(Me.btn_Up)
        Me.Panel1.Controls.Add(Me.btn_Save)
        Me.Panel1.Controls.Add(Me.btn_Add)
        Me.Panel1.Controls.Add(Me.btn_Delete)
        Me.Panel1.Controls.Add(Me.btn_Close)
        Me.Panel1.Controls.Add(Me.btn_StartService)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 428)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(956, 60)
        Me.Panel1.TabIndex = 35
        '
        'btn_PrintService
        '
        Me.btn_PrintService.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_PrintService.Location = New System.Drawing.Point(416, 17)
        Me.btn_PrintService.Name = "btn_PrintService"
        Me.btn_PrintService.Size = New System.Drawing.Size(90, 25)
        Me.btn_PrintService.TabIndex = 47
        Me.btn_PrintService.Text = "&Print Job"
        Me.btn_PrintService.UseVisualStyleBackColor = True
        Me.btn_PrintService.Visible = False
        '
        'btn_Down
        '
        Me.btn_Down.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_Down.Location = New System.Drawing.Point(306, 17)
        Me.btn_Down.Name = "btn_Down"
        Me.btn_Down.Size = New System.Drawing.Size(90, 25)
        Me.btn_Down.TabIndex = 7
        Me.btn_Down.Text = "D&own"
        Me.btn_Down.UseVisualStyleBackColor = True
        '
        'btn_Up
        '
        Me.btn_Up.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_Up.Location = New System.Drawing.Point(210, 17)
        Me.btn_Up.Name = "btn_Up"
        Me.btn_Up.Size = New System.Drawing.Size(90, 25)
        Me.btn_Up.TabIndex = 6
        Me.btn_Up.Text = "&Up"
        Me.btn_Up.UseVisualStyleBackColor = True
        '
        'btn_Add
        '
        Me.btn_Add.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_Add.Location = New System.Drawing.Point(15, 17)
        Me.btn_Add.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Add.Name = "btn_Add"
        Me.btn_Add.Size = New System.Drawing.Size(90, 25)
        Me.btn_Add.TabIndex = 3
        Me.btn_Add.Text = "&Add"
        Me.btn_Add.UseVisualStyleBackColor = True
        '
        'btn_Delete
        '
        Me.btn_Delete.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_Delete.Location = New System.Drawing.Point(113, 17)
        Me.btn_Delete.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(90, 25)
        Me.btn_Delete.TabIndex = 1
        Me.btn_Delete.Text = "&Delete"
        Me.btn_Delete.UseVisualStyleBackColor = True
        '
        'btn_Close
        '
        Me.btn_Close.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Close.Location = New System.Drawing.Point(849, 17)
        Me.btn_Close.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(90, 25)
        Me.btn_Close.TabIndex = 0
        Me.btn_Close.Text = "&Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'btn_StartService
        '
        Me.btn_StartService.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_StartService.Location = New System.Drawing.Point(653, 17)
        Me.btn_StartService.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_StartService.Name = "btn_StartService"
        Me.btn_StartService.Size = New System.Drawing.Size(90, 25)
        Me.btn_StartService.TabIndex = 46
        Me.btn_StartService.Text = "S&tart Job"
        Me.btn_StartService.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(11, 55)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 20)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Service"
        '
        'grd_Stages
        '
        Me.grd_Stages.AutomaticSort = False
        Me.grd_Stages.BackColor = System.Drawing.Color.White
        Me.grd_Stages.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.grd_Stages.ColumnAutoResize = True
        GridEXLayout9.LayoutString = resources.GetString("grd_Stages_DesignTimeLayout.LayoutString")
        Me.grd_Stages.DesignTimeLayout = GridEXLayout9
        Me.grd_Stages.FocusCellFormatStyle.Alpha = 0
        Me.grd_Stages.FocusCellFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.ThemedHighlight
        Me.grd_Stages.FocusStyle = Janus.Windows.GridEX.FocusStyle.Highlight
        Me.grd_Stages.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.DotNet
        Me.grd_Stages.GroupByBoxVisible = False
        Me.grd_Stages.GroupExpandBoxStyle = Janus.Windows.GridEX.ExpandBoxStyle.Style3
        Me.grd_Stages.Location = New System.Drawing.Point(15, 166)
        Me.grd_Stages.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.grd_Stages.Name = "grd_Stages"
        Me.grd_Stages.OfficeColorScheme = Janus.Windows.GridEX.OfficeColorScheme.Silver
        Me.grd_Stages.Size = New System.Drawing.Size(928, 247)
        Me.grd_Stages.TabIndex = 34
        Me.grd_Stages.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        Me.grd_Stages.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(11, 92)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 20)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Year"
        '
        'lblStartDate
        '
        Me.lblStartDate.BackColor = System.Drawing.Color.Transparent
        Me.lblStartDate.Location = New System.Drawing.Point(11, 130)
        Me.lblStartDate.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(112, 20)
        Me.lblStartDate.TabIndex = 40
        Me.lblStartDate.Text = "Started"
        '
        'lblDateComplete
        '
        Me.lblDateComplete.BackColor = System.Drawing.Color.Transparent
        Me.lblDateComplete.Location = New System.Drawing.Point(413, 130)
        Me.lblDateComplete.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblDateComplete.Name = "lblDateComplete"
        Me.lblDateComplete.Size = New System.Drawing.Size(112, 20)
        Me.lblDateComplete.TabIndex = 42
        Me.lblDateComplete.Text = "Date Completed"
        '
        'cc_Start
        '
        Me.cc_Start.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.FixedSingle
        Me.cc_Start.ButtonsStyle.ButtonAppearance = Janus.Windows.CalendarCombo.ButtonAppearance.Regular
        Me.cc_Start.DropDownCalendar.OfficeColorScheme = Janus.Windows.CalendarCombo.OfficeColorScheme.Silver
        Me.cc_Start.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.OfficeXP
        Me.cc_Start.Location = New System.Drawing.Point(145, 128)
        Me.cc_Start.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.cc_Start.Name = "cc_Start"
        Me.cc_Start.Nullable = True
        Me.cc_Start.OfficeColorScheme = Janus.Windows.CalendarCombo.OfficeColorScheme.Silver
        Me.cc_Start.Size = New System.Drawing.Size(131, 22)
        Me.cc_Start.TabIndex = 43
        Me.cc_Start.VisualStyleManager = Me.VisualStyleManager1
        '
        'cc_Complete
        '
        Me.cc_Complete.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.FixedSingle
        Me.cc_Complete.ButtonsStyle.ButtonAppearance = Janus.Windows.CalendarCombo.ButtonAppearance.Regular
        Me.cc_Complete.DropDownCalendar.OfficeColorScheme = Janus.Windows.CalendarCombo.OfficeColorScheme.Silver
        Me.cc_Complete.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.OfficeXP
        Me.cc_Complete.Location = New System.Drawing.Point(561, 128)
        Me.cc_Complete.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.cc_Complete.Name = "cc_Complete"
        Me.cc_Complete.Nullable = True
        Me.cc_Complete.OfficeColorScheme = Janus.Windows.CalendarCombo.OfficeColorScheme.Silver
        Me.cc_Complete.ShowNullButton = True
        Me.cc_Complete.Size = New System.Drawing.Size(131, 22)
        Me.cc_Complete.TabIndex = 44
        Me.cc_Complete.VisualStyleManager = Me.VisualStyleManager1
        '
        'cb_Complete
        '
        Me.cb_Complete.BackColor = System.Drawing.Color.Transparent
        Me.cb_Complete.Location = New System.Drawing.Point(709, 128)
        Me.cb_Complete.Name = "cb_Complete"
        Me.cb_Complete.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Silver
        Me.cb_Complete.Size = New System.Drawing.Size(126, 21)
        Me.cb_Complete.TabIndex = 45
        Me.cb_Complete.Text = "Job Complete"
        Me.cb_Complete.VisualStyleManager = Me.VisualStyleManager1
        '
        'lblClient
        '
        Me.lblClient.BackColor = System.Drawing.Color.Transparent
        Me.lblClient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblClient.Location = New System.Drawing.Point(145, 17)
        Me.lblClient.Name = "lblClient"
        Me.lblClient.Size = New System.Drawing.Size(417, 22)
        Me.lblClient.TabIndex = 50
        Me.lblClient.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblService
        '
        Me.lblService.BackColor = System.Drawing.Color.Transparent
        Me.lblService.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblService.Location = New System.Drawing.Point(145, 54)
        Me.lblService.Name = "lblService"
        Me.lblService.Size = New System.Drawing.Size(417, 22)
        Me.lblService.TabIndex = 51
        Me.lblService.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblYear
        '
        Me.lblYear.BackColor = System.Drawing.Color.Transparent
        Me.lblYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblYear.Location = New System.Drawing.Point(145, 91)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(251, 22)
        Me.lblYear.TabIndex = 52
        Me.lblYear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmServiceWorkflow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(956, 488)
        Me.Controls.Add(Me.lblYear)
        Me.Controls.Add(Me.lblService)
        Me.Controls.Add(Me.lblClient)
        Me.Controls.Add(Me.cb_Complete)
        Me.Controls.Add(Me.cc_Complete)
        Me.Controls.Add(Me.cc_Start)
        Me.Controls.Add(Me.lblDateComplete)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.grd_Stages)
        Me.Controls.Add(Me.lblStartDate)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmServiceWorkflow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Job Workflow"
        Me.Panel1.ResumeLayout(False)
        CType(Me.grd_Stages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents VisualStyleManager1 As Janus.Windows.Common.VisualStyleManager
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_Add As System.Windows.Forms.Button
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grd_Stages As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents lblDateComplete As System.Windows.Forms.Label
    Friend WithEvents cc_Start As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cc_Complete As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cb_Complete As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btn_Down As System.Windows.Forms.Button
    Friend WithEvents btn_Up As System.Windows.Forms.Button
    Friend WithEvents btn_StartService As System.Windows.Forms.Button
    Friend WithEvents lblClient As System.Windows.Forms.Label
    Friend WithEvents lblService As System.Windows.Forms.Label
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents btn_PrintService As System.Windows.Forms.Button
End Class
