<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWorkflow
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
        Me.components = New System.ComponentModel.Container
        Dim grd_Stages_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWorkflow))
        Dim Lanviria As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme
        Dim cbo_Frequency_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.grd_Stages = New Janus.Windows.GridEX.GridEX
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btn_Save = New System.Windows.Forms.Button
        Me.btn_Down = New System.Windows.Forms.Button
        Me.btn_Add = New System.Windows.Forms.Button
        Me.btn_Up = New System.Windows.Forms.Button
        Me.btn_Delete = New System.Windows.Forms.Button
        Me.btn_Close = New System.Windows.Forms.Button
        Me.tb_ClientID = New Janus.Windows.GridEX.EditControls.EditBox
        Me.tb_Service = New Janus.Windows.GridEX.EditControls.EditBox
        Me.nud_Years = New Janus.Windows.GridEX.EditControls.IntegerUpDown
        Me.lblOverYears = New System.Windows.Forms.Label
        Me.cbo_Frequency = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.lblFrequency = New System.Windows.Forms.Label
        CType(Me.grd_Stages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.cbo_Frequency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(13, 24)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Client ID"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(13, 63)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 19)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Service"
        '
        'grd_Stages
        '
        Me.grd_Stages.AutomaticSort = False
        Me.grd_Stages.BorderStyle = Janus.Windows.GridEX.BorderStyle.Solid
        Me.grd_Stages.ColumnAutoResize = True
        grd_Stages_DesignTimeLayout.LayoutString = resources.GetString("grd_Stages_DesignTimeLayout.LayoutString")
        Me.grd_Stages.DesignTimeLayout = grd_Stages_DesignTimeLayout
        Me.grd_Stages.FocusCellFormatStyle.Alpha = 0
        Me.grd_Stages.FocusCellFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.[Default]
        Me.grd_Stages.FocusStyle = Janus.Windows.GridEX.FocusStyle.Solid
        Me.grd_Stages.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.[Custom]
        Me.grd_Stages.GroupByBoxVisible = False
        Me.grd_Stages.GroupExpandBoxStyle = Janus.Windows.GridEX.ExpandBoxStyle.VisualStudio2005
        Me.grd_Stages.Location = New System.Drawing.Point(16, 99)
        Me.grd_Stages.Name = "grd_Stages"
        Me.grd_Stages.OfficeColorScheme = Janus.Windows.GridEX.OfficeColorScheme.Custom
        Me.grd_Stages.Size = New System.Drawing.Size(747, 229)
        Me.grd_Stages.TabIndex = 26
        Me.grd_Stages.VisualStyleManager = Me.VisualStyleManager1
        '
        'VisualStyleManager1
        '
        Lanviria.ActiveCaptionColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(209, Byte), Integer))
        Lanviria.ActiveCaptionTextColor = System.Drawing.Color.White
        Lanviria.ControlColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(209, Byte), Integer))
        Lanviria.ControlDarkColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer))
        Lanviria.ControlTextColor = System.Drawing.Color.Black
        Lanviria.DisabledColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Lanviria.GrayTextColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer))
        Lanviria.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(247, Byte), Integer))
        Lanviria.HighlightTextColor = System.Drawing.Color.Black
        Lanviria.InfoColor = System.Drawing.Color.White
        Lanviria.InfoTextColor = System.Drawing.Color.Black
        Lanviria.MenuColor = System.Drawing.Color.White
        Lanviria.MenuTextColor = System.Drawing.Color.Black
        Lanviria.Name = "Lanviria"
        Lanviria.OfficeColorScheme = Janus.Windows.Common.OfficeColorScheme.Custom
        Lanviria.OfficeCustomColor = System.Drawing.Color.Empty
        Lanviria.UseThemes = False
        Lanviria.VisualStyle = Janus.Windows.Common.VisualStyle.Office2003
        Lanviria.WindowColor = System.Drawing.Color.White
        Lanviria.WindowTextColor = System.Drawing.Color.Black
        Me.VisualStyleManager1.ColorSchemes.Add(Lanviria)
        Me.VisualStyleManager1.DefaultColorScheme = "Lanviria"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel1.Controls.Add(Me.btn_Save)
        Me.Panel1.Controls.Add(Me.btn_Down)
        Me.Panel1.Controls.Add(Me.btn_Add)
        Me.Panel1.Controls.Add(Me.btn_Up)
        Me.Panel1.Controls.Add(Me.btn_Delete)
        Me.Panel1.Controls.Add(Me.btn_Close)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 342)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(776, 56)
        Me.Panel1.TabIndex = 29
        '
        'btn_Save
        '
        Me.btn_Save.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Save.Location = New System.Drawing.Point(607, 17)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.btn_Save.TabIndex = 5
        Me.btn_Save.Text = "&Save"
        Me.btn_Save.UseVisualStyleBackColor = True
        '
        'btn_Down
        '
        Me.btn_Down.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Down.Location = New System.Drawing.Point(259, 17)
        Me.btn_Down.Name = "btn_Down"
        Me.btn_Down.Size = New System.Drawing.Size(75, 23)
        Me.btn_Down.TabIndex = 4
        Me.btn_Down.Text = "D&own"
        Me.btn_Down.UseVisualStyleBackColor = True
        '
        'btn_Add
        '
        Me.btn_Add.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Add.Location = New System.Drawing.Point(16, 17)
        Me.btn_Add.Name = "btn_Add"
        Me.btn_Add.Size = New System.Drawing.Size(75, 23)
        Me.btn_Add.TabIndex = 3
        Me.btn_Add.Text = "&Add"
        Me.btn_Add.UseVisualStyleBackColor = True
        '
        'btn_Up
        '
        Me.btn_Up.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Up.Location = New System.Drawing.Point(178, 17)
        Me.btn_Up.Name = "btn_Up"
        Me.btn_Up.Size = New System.Drawing.Size(75, 23)
        Me.btn_Up.TabIndex = 2
        Me.btn_Up.Text = "&Up"
        Me.btn_Up.UseVisualStyleBackColor = True
        '
        'btn_Delete
        '
        Me.btn_Delete.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Delete.Location = New System.Drawing.Point(97, 17)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(75, 23)
        Me.btn_Delete.TabIndex = 1
        Me.btn_Delete.Text = "&Delete"
        Me.btn_Delete.UseVisualStyleBackColor = True
        '
        'btn_Close
        '
        Me.btn_Close.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Close.Location = New System.Drawing.Point(688, 17)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.btn_Close.TabIndex = 0
        Me.btn_Close.Text = "&Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'tb_ClientID
        '
        Me.tb_ClientID.BorderStyle = Janus.Windows.GridEX.BorderStyle.Solid
        Me.tb_ClientID.Location = New System.Drawing.Point(113, 19)
        Me.tb_ClientID.Name = "tb_ClientID"
        Me.tb_ClientID.ReadOnly = True
        Me.tb_ClientID.Size = New System.Drawing.Size(221, 22)
        Me.tb_ClientID.TabIndex = 30
        Me.tb_ClientID.VisualStyleManager = Me.VisualStyleManager1
        '
        'tb_Service
        '
        Me.tb_Service.BorderStyle = Janus.Windows.GridEX.BorderStyle.Solid
        Me.tb_Service.Location = New System.Drawing.Point(113, 58)
        Me.tb_Service.Name = "tb_Service"
        Me.tb_Service.ReadOnly = True
        Me.tb_Service.Size = New System.Drawing.Size(221, 22)
        Me.tb_Service.TabIndex = 31
        Me.tb_Service.VisualStyleManager = Me.VisualStyleManager1
        '
        'nud_Years
        '
        Me.nud_Years.BorderStyle = Janus.Windows.GridEX.BorderStyle.Solid
        Me.nud_Years.Location = New System.Drawing.Point(551, 61)
        Me.nud_Years.Maximum = 5
        Me.nud_Years.Minimum = 1
        Me.nud_Years.Name = "nud_Years"
        Me.nud_Years.Size = New System.Drawing.Size(54, 22)
        Me.nud_Years.TabIndex = 35
        Me.nud_Years.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.nud_Years.UpDownStyle = Janus.Windows.GridEX.UpDownStyle.[Single]
        Me.nud_Years.Value = 1
        Me.nud_Years.VisualStyleManager = Me.VisualStyleManager1
        '
        'lblOverYears
        '
        Me.lblOverYears.AutoSize = True
        Me.lblOverYears.Location = New System.Drawing.Point(401, 64)
        Me.lblOverYears.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOverYears.Name = "lblOverYears"
        Me.lblOverYears.Size = New System.Drawing.Size(76, 14)
        Me.lblOverYears.TabIndex = 34
        Me.lblOverYears.Text = "Over Years"
        '
        'cbo_Frequency
        '
        Me.cbo_Frequency.BorderStyle = Janus.Windows.GridEX.BorderStyle.Solid
        Me.cbo_Frequency.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        cbo_Frequency_DesignTimeLayout.LayoutString = resources.GetString("cbo_Frequency_DesignTimeLayout.LayoutString")
        Me.cbo_Frequency.DesignTimeLayout = cbo_Frequency_DesignTimeLayout
        Me.cbo_Frequency.Location = New System.Drawing.Point(551, 21)
        Me.cbo_Frequency.Name = "cbo_Frequency"
        Me.cbo_Frequency.SelectedIndex = -1
        Me.cbo_Frequency.SelectedItem = Nothing
        Me.cbo_Frequency.Size = New System.Drawing.Size(202, 22)
        Me.cbo_Frequency.TabIndex = 33
        Me.cbo_Frequency.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.cbo_Frequency.VisualStyleManager = Me.VisualStyleManager1
        '
        'lblFrequency
        '
        Me.lblFrequency.AutoSize = True
        Me.lblFrequency.Location = New System.Drawing.Point(401, 24)
        Me.lblFrequency.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFrequency.Name = "lblFrequency"
        Me.lblFrequency.Size = New System.Drawing.Size(72, 14)
        Me.lblFrequency.TabIndex = 32
        Me.lblFrequency.Text = "Frequency"
        '
        'frmWorkflow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Close
        Me.ClientSize = New System.Drawing.Size(776, 398)
        Me.Controls.Add(Me.nud_Years)
        Me.Controls.Add(Me.lblOverYears)
        Me.Controls.Add(Me.cbo_Frequency)
        Me.Controls.Add(Me.lblFrequency)
        Me.Controls.Add(Me.tb_Service)
        Me.Controls.Add(Me.tb_ClientID)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grd_Stages)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWorkflow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Initial Service Workflow"
        CType(Me.grd_Stages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.cbo_Frequency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grd_Stages As Janus.Windows.GridEX.GridEX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_Add As System.Windows.Forms.Button
    Friend WithEvents btn_Up As System.Windows.Forms.Button
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents btn_Down As System.Windows.Forms.Button
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents tb_ClientID As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents tb_Service As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents VisualStyleManager1 As Janus.Windows.Common.VisualStyleManager
    Friend WithEvents nud_Years As Janus.Windows.GridEX.EditControls.IntegerUpDown
    Friend WithEvents lblOverYears As System.Windows.Forms.Label
    Friend WithEvents cbo_Frequency As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents lblFrequency As System.Windows.Forms.Label

End Class
