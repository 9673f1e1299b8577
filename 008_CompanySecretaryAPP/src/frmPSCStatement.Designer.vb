<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPSCStatement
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
        Me.lblPSCStatement = New System.Windows.Forms.Label()
        Me.cc_DateFrom = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.lblDateFrom = New System.Windows.Forms.Label()
        Me.cbo_Statement = New Janus.Windows.EditControls.UIComboBox()
        Me.lblDateTo = New System.Windows.Forms.Label()
        Me.cc_DateTo = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.pnlButtonBar = New System.Windows.Forms.Panel()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.ep_PSCStatements = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.pnlButtonBar.SuspendLayout()
        CType(Me.ep_PSCStatements, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPSCStatement
        '
        Me.lblPSCStatement.AutoSize = True
        Me.lblPSCStatement.Location = New System.Drawing.Point(13, 16)
        Me.lblPSCStatement.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPSCStatement.Name = "lblPSCStatement"
        Me.lblPSCStatement.Size = New System.Drawing.Size(73, 14)
        Me.lblPSCStatement.TabIndex = 0
        Me.lblPSCStatement.Text = "Statement"
        '
        'cc_DateFrom
        '
        Me.cc_DateFrom.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.Flat
        Me.cc_DateFrom.CausesValidation = False
        Me.cc_DateFrom.IsNullDate = True
        Me.cc_DateFrom.Location = New System.Drawing.Point(138, 47)
        Me.cc_DateFrom.Name = "cc_DateFrom"
        Me.cc_DateFrom.NullButtonText = "Clear"
        Me.cc_DateFrom.ShowNullButton = True
        Me.cc_DateFrom.Size = New System.Drawing.Size(122, 22)
        Me.cc_DateFrom.TabIndex = 1
        Me.cc_DateFrom.ThemedAreas = CType(0, Janus.Windows.CalendarCombo.ThemedArea)
        '
        'lblDateFrom
        '
        Me.lblDateFrom.AutoSize = True
        Me.lblDateFrom.Location = New System.Drawing.Point(13, 51)
        Me.lblDateFrom.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDateFrom.Name = "lblDateFrom"
        Me.lblDateFrom.Size = New System.Drawing.Size(72, 14)
        Me.lblDateFrom.TabIndex = 2
        Me.lblDateFrom.Text = "Date From"
        '
        'cbo_Statement
        '
        Me.cbo_Statement.BorderStyle = Janus.Windows.UI.BorderStyle.FixedSingle
        Me.cbo_Statement.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cbo_Statement.Location = New System.Drawing.Point(138, 12)
        Me.cbo_Statement.Name = "cbo_Statement"
        Me.cbo_Statement.Size = New System.Drawing.Size(410, 22)
        Me.cbo_Statement.TabIndex = 3
        Me.cbo_Statement.UseThemes = False
        '
        'lblDateTo
        '
        Me.lblDateTo.AutoSize = True
        Me.lblDateTo.Location = New System.Drawing.Point(301, 51)
        Me.lblDateTo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDateTo.Name = "lblDateTo"
        Me.lblDateTo.Size = New System.Drawing.Size(108, 14)
        Me.lblDateTo.TabIndex = 5
        Me.lblDateTo.Text = "Date withdrawn"
        Me.lblDateTo.Visible = False
        '
        'cc_DateTo
        '
        Me.cc_DateTo.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.Flat
        Me.cc_DateTo.IsNullDate = True
        Me.cc_DateTo.Location = New System.Drawing.Point(426, 47)
        Me.cc_DateTo.Name = "cc_DateTo"
        Me.cc_DateTo.NullButtonText = "Clear"
        Me.cc_DateTo.ShowNullButton = True
        Me.cc_DateTo.Size = New System.Drawing.Size(122, 22)
        Me.cc_DateTo.TabIndex = 4
        Me.cc_DateTo.ThemedAreas = CType(0, Janus.Windows.CalendarCombo.ThemedArea)
        Me.cc_DateTo.Visible = False
        '
        'pnlButtonBar
        '
        Me.pnlButtonBar.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.pnlButtonBar.Controls.Add(Me.btn_Close)
        Me.pnlButtonBar.Controls.Add(Me.btn_Save)
        Me.pnlButtonBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtonBar.Location = New System.Drawing.Point(0, 92)
        Me.pnlButtonBar.Name = "pnlButtonBar"
        Me.pnlButtonBar.Size = New System.Drawing.Size(572, 42)
        Me.pnlButtonBar.TabIndex = 121
        '
        'btn_Close
        '
        Me.btn_Close.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Close.AutoSize = True
        Me.btn_Close.Location = New System.Drawing.Point(470, 9)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(90, 24)
        Me.btn_Close.TabIndex = 117
        Me.btn_Close.Text = "Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'btn_Save
        '
        Me.btn_Save.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Save.AutoSize = True
        Me.btn_Save.Location = New System.Drawing.Point(376, 9)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(88, 24)
        Me.btn_Save.TabIndex = 116
        Me.btn_Save.Text = "Save"
        Me.btn_Save.UseVisualStyleBackColor = True
        '
        'ep_PSCStatements
        '
        Me.ep_PSCStatements.ContainerControl = Me
        '
        'frmPSCStatement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(572, 134)
        Me.Controls.Add(Me.pnlButtonBar)
        Me.Controls.Add(Me.lblDateTo)
        Me.Controls.Add(Me.cc_DateTo)
        Me.Controls.Add(Me.cbo_Statement)
        Me.Controls.Add(Me.lblDateFrom)
        Me.Controls.Add(Me.cc_DateFrom)
        Me.Controls.Add(Me.lblPSCStatement)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPSCStatement"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PSC Statement"
        Me.pnlButtonBar.ResumeLayout(False)
        Me.pnlButtonBar.PerformLayout()
        CType(Me.ep_PSCStatements, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPSCStatement As System.Windows.Forms.Label
    Friend WithEvents cc_DateFrom As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents lblDateFrom As System.Windows.Forms.Label
    Friend WithEvents cbo_Statement As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblDateTo As System.Windows.Forms.Label
    Friend WithEvents cc_DateTo As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents pnlButtonBar As System.Windows.Forms.Panel
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents ep_PSCStatements As System.Windows.Forms.ErrorProvider
End Class
