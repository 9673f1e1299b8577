<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Master_BottomSplit
    Inherits CompanySecretary_APP.frm_Master_Parent

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Split_main = New System.Windows.Forms.SplitContainer()
        CType(Me.Split_Header, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Split_Header.Panel2.SuspendLayout()
        Me.Split_Header.SuspendLayout()
        CType(Me.Split_main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Split_main.SuspendLayout()
        Me.SuspendLayout()
        '
        'Split_Header
        '
        Me.Split_Header.Size = New System.Drawing.Size(884, 25)
        '
        'lb_Title
        '
        Me.lb_Title.Size = New System.Drawing.Size(680, 25)
        '
        'Split_main
        '
        Me.Split_main.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Split_main.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Split_main.Location = New System.Drawing.Point(5, 29)
        Me.Split_main.Name = "Split_main"
        Me.Split_main.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.Split_main.Size = New System.Drawing.Size(884, 467)
        Me.Split_main.SplitterDistance = 400
        Me.Split_main.SplitterWidth = 1
        Me.Split_main.TabIndex = 15
        '
        'frm_Master_BottomSplit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(894, 522)
        Me.Controls.Add(Me.Split_main)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Master_BottomSplit"
        Me.Text = "Lanviria Company Secretary - "
        Me.Controls.SetChildIndex(Me.Split_main, 0)
        Me.Controls.SetChildIndex(Me.Split_Header, 0)
        Me.Split_Header.Panel2.ResumeLayout(False)
        CType(Me.Split_Header, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split_Header.ResumeLayout(False)
        CType(Me.Split_main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split_main.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Split_main As System.Windows.Forms.SplitContainer
End Class
