<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommunicationCallTracker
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommunicationCallTracker))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lblDurationValue = New System.Windows.Forms.Label()
        Me.lblEndValue = New System.Windows.Forms.Label()
        Me.lblStartValue = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_Stop = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_Start = New System.Windows.Forms.Button()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.tb_Notes = New System.Windows.Forms.TextBox()
        Me.btn_Transfer = New System.Windows.Forms.Button()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.CallTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblDurationValue)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblEndValue)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblStartValue)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btn_Stop)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btn_Start)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblNotes)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tb_Notes)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.SplitContainer1.Panel2.Controls.Add(Me.btn_Transfer)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btn_Close)
        Me.SplitContainer1.Size = New System.Drawing.Size(429, 321)
        Me.SplitContainer1.SplitterDistance = 270
        Me.SplitContainer1.TabIndex = 0
        '
        'lblDurationValue
        '
        Me.lblDurationValue.AutoSize = True
        Me.lblDurationValue.Location = New System.Drawing.Point(263, 57)
        Me.lblDurationValue.Name = "lblDurationValue"
        Me.lblDurationValue.Size = New System.Drawing.Size(39, 13)
        Me.lblDurationValue.TabIndex = 10
        Me.lblDurationValue.Text = "Label6"
        '
        'lblEndValue
        '
        Me.lblEndValue.AutoSize = True
        Me.lblEndValue.Location = New System.Drawing.Point(263, 35)
        Me.lblEndValue.Name = "lblEndValue"
        Me.lblEndValue.Size = New System.Drawing.Size(39, 13)
        Me.lblEndValue.TabIndex = 9
        Me.lblEndValue.Text = "Label5"
        '
        'lblStartValue
        '
        Me.lblStartValue.AutoSize = True
        Me.lblStartValue.Location = New System.Drawing.Point(263, 13)
        Me.lblStartValue.Name = "lblStartValue"
        Me.lblStartValue.Size = New System.Drawing.Size(39, 13)
        Me.lblStartValue.TabIndex = 8
        Me.lblStartValue.Text = "Label4"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(146, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Duration :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(146, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "End : "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(146, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Start :"
        '
        'btn_Stop
        '
        Me.btn_Stop.ImageIndex = 2
        Me.btn_Stop.ImageList = Me.ImageList1
        Me.btn_Stop.Location = New System.Drawing.Point(69, 13)
        Me.btn_Stop.Name = "btn_Stop"
        Me.btn_Stop.Size = New System.Drawing.Size(48, 48)
        Me.btn_Stop.TabIndex = 4
        Me.btn_Stop.Text = "Stop"
        Me.btn_Stop.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Stop.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Play.bmp")
        Me.ImageList1.Images.SetKeyName(1, "Pause.bmp")
        Me.ImageList1.Images.SetKeyName(2, "stop.bmp")
        '
        'btn_Start
        '
        Me.btn_Start.ImageIndex = 0
        Me.btn_Start.ImageList = Me.ImageList1
        Me.btn_Start.Location = New System.Drawing.Point(15, 13)
        Me.btn_Start.Name = "btn_Start"
        Me.btn_Start.Size = New System.Drawing.Size(48, 48)
        Me.btn_Start.TabIndex = 2
        Me.btn_Start.Text = "Start"
        Me.btn_Start.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Start.UseVisualStyleBackColor = True
        '
        'lblNotes
        '
        Me.lblNotes.AutoSize = True
        Me.lblNotes.Location = New System.Drawing.Point(12, 72)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(35, 13)
        Me.lblNotes.TabIndex = 1
        Me.lblNotes.Text = "Notes"
        '
        'tb_Notes
        '
        Me.tb_Notes.Location = New System.Drawing.Point(12, 88)
        Me.tb_Notes.Multiline = True
        Me.tb_Notes.Name = "tb_Notes"
        Me.tb_Notes.Size = New System.Drawing.Size(405, 167)
        Me.tb_Notes.TabIndex = 0
        '
        'btn_Transfer
        '
        Me.btn_Transfer.Location = New System.Drawing.Point(261, 12)
        Me.btn_Transfer.Name = "btn_Transfer"
        Me.btn_Transfer.Size = New System.Drawing.Size(75, 23)
        Me.btn_Transfer.TabIndex = 1
        Me.btn_Transfer.Text = "&Transfer"
        Me.btn_Transfer.UseVisualStyleBackColor = True
        '
        'btn_Close
        '
        Me.btn_Close.Location = New System.Drawing.Point(342, 12)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.btn_Close.TabIndex = 0
        Me.btn_Close.Text = "&Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'frmCommunicationCallTracker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(429, 321)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCommunicationCallTracker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Telephone Call Time Tracking"
        Me.SplitContainer1.Panel1.ResumeLayout(false)
        Me.SplitContainer1.Panel1.PerformLayout
        Me.SplitContainer1.Panel2.ResumeLayout(false)
        CType(Me.SplitContainer1,System.ComponentModel.ISupportInitialize).EndInit
        Me.SplitContainer1.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents lblDurationValue As System.Windows.Forms.Label
    Friend WithEvents lblEndValue As System.Windows.Forms.Label
    Friend WithEvents lblStartValue As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_Stop As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btn_Start As System.Windows.Forms.Button
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents tb_Notes As System.Windows.Forms.TextBox
    Friend WithEvents btn_Transfer As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents CallTimer As System.Windows.Forms.Timer
End Class
