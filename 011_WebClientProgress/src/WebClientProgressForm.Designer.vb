<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WebClientProgressForm
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WebClientProgressForm))
        Me.downloadButton = New System.Windows.Forms.Button()
        Me.progressBarPanel = New System.Windows.Forms.Panel()
        Me.BtnDetails = New System.Windows.Forms.Button()
        Me.lblOf = New System.Windows.Forms.Label()
        Me.lblPercentage = New System.Windows.Forms.Label()
        Me.downloadProgressBar = New System.Windows.Forms.ProgressBar()
        Me.webClient = New System.Net.WebClient()
        Me.lblDownload = New System.Windows.Forms.Label()
        Me.LblLocationHdr = New System.Windows.Forms.Label()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.SaveDownloadtoNewLocation = New System.Windows.Forms.SaveFileDialog()
        Me.progressBarPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'downloadButton
        '
        Me.downloadButton.Location = New System.Drawing.Point(345, 21)
        Me.downloadButton.Name = "downloadButton"
        Me.downloadButton.Size = New System.Drawing.Size(105, 25)
        Me.downloadButton.TabIndex = 2
        Me.downloadButton.Text = "Download"
        '
        'progressBarPanel
        '
        Me.progressBarPanel.Controls.Add(Me.BtnDetails)
        Me.progressBarPanel.Controls.Add(Me.lblOf)
        Me.progressBarPanel.Controls.Add(Me.lblPercentage)
        Me.progressBarPanel.Controls.Add(Me.downloadProgressBar)
        Me.progressBarPanel.Location = New System.Drawing.Point(-1, 52)
        Me.progressBarPanel.Name = "progressBarPanel"
        Me.progressBarPanel.Size = New System.Drawing.Size(456, 77)
        Me.progressBarPanel.TabIndex = 3
        '
        'BtnDetails
        '
        Me.BtnDetails.Location = New System.Drawing.Point(346, 54)
        Me.BtnDetails.Name = "BtnDetails"
        Me.BtnDetails.Size = New System.Drawing.Size(105, 20)
        Me.BtnDetails.TabIndex = 8
        Me.BtnDetails.Text = "Details >>>"
        Me.BtnDetails.UseVisualStyleBackColor = True
        Me.BtnDetails.Visible = False
        '
        'lblOf
        '
        Me.lblOf.AutoSize = True
        Me.lblOf.Location = New System.Drawing.Point(195, 42)
        Me.lblOf.Name = "lblOf"
        Me.lblOf.Size = New System.Drawing.Size(48, 13)
        Me.lblOf.TabIndex = 5
        Me.lblOf.Text = "0K of 0K"
        '
        'lblPercentage
        '
        Me.lblPercentage.AutoSize = True
        Me.lblPercentage.ForeColor = System.Drawing.Color.Navy
        Me.lblPercentage.Location = New System.Drawing.Point(213, 5)
        Me.lblPercentage.Name = "lblPercentage"
        Me.lblPercentage.Size = New System.Drawing.Size(21, 13)
        Me.lblPercentage.TabIndex = 1
        Me.lblPercentage.Text = "0%"
        '
        'downloadProgressBar
        '
        Me.downloadProgressBar.Location = New System.Drawing.Point(13, 21)
        Me.downloadProgressBar.Name = "downloadProgressBar"
        Me.downloadProgressBar.Size = New System.Drawing.Size(432, 18)
        Me.downloadProgressBar.TabIndex = 0
        '
        'webClient
        '
        Me.webClient.BaseAddress = ""
        Me.webClient.CachePolicy = Nothing
        Me.webClient.Credentials = Nothing
        Me.webClient.Encoding = CType(resources.GetObject("webClient.Encoding"), System.Text.Encoding)
        Me.webClient.Headers = CType(resources.GetObject("webClient.Headers"), System.Net.WebHeaderCollection)
        Me.webClient.QueryString = CType(resources.GetObject("webClient.QueryString"), System.Collections.Specialized.NameValueCollection)
        Me.webClient.UseDefaultCredentials = False
        '
        'lblDownload
        '
        Me.lblDownload.AutoSize = True
        Me.lblDownload.Location = New System.Drawing.Point(15, 27)
        Me.lblDownload.Name = "lblDownload"
        Me.lblDownload.Size = New System.Drawing.Size(0, 13)
        Me.lblDownload.TabIndex = 4
        '
        'LblLocationHdr
        '
        Me.LblLocationHdr.Location = New System.Drawing.Point(6, 140)
        Me.LblLocationHdr.Name = "LblLocationHdr"
        Me.LblLocationHdr.Size = New System.Drawing.Size(216, 15)
        Me.LblLocationHdr.TabIndex = 5
        Me.LblLocationHdr.Text = "Download Location"
        Me.LblLocationHdr.Visible = False
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Location = New System.Drawing.Point(8, 164)
        Me.lblLocation.MaximumSize = New System.Drawing.Size(330, 0)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(0, 13)
        Me.lblLocation.TabIndex = 6
        Me.lblLocation.Visible = False
        '
        'BtnSave
        '
        Me.BtnSave.Location = New System.Drawing.Point(345, 164)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(105, 22)
        Me.BtnSave.TabIndex = 7
        Me.BtnSave.Text = "Save To"
        Me.BtnSave.UseVisualStyleBackColor = True
        Me.BtnSave.Visible = False
        '
        'WebClientProgressForm
        '
        Me.AcceptButton = Me.downloadButton
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(455, 207)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.lblLocation)
        Me.Controls.Add(Me.LblLocationHdr)
        Me.Controls.Add(Me.lblDownload)
        Me.Controls.Add(Me.progressBarPanel)
        Me.Controls.Add(Me.downloadButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "WebClientProgressForm"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lanviria Update Downloader"
        Me.progressBarPanel.ResumeLayout(False)
        Me.progressBarPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents downloadButton As System.Windows.Forms.Button
    Friend WithEvents progressBarPanel As System.Windows.Forms.Panel
    Friend WithEvents downloadProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents webClient As System.Net.WebClient
    Friend WithEvents lblPercentage As System.Windows.Forms.Label
    Friend WithEvents lblOf As System.Windows.Forms.Label
    Friend WithEvents lblDownload As System.Windows.Forms.Label
    Friend WithEvents LblLocationHdr As System.Windows.Forms.Label
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents SaveDownloadtoNewLocation As System.Windows.Forms.SaveFileDialog
    Friend WithEvents BtnDetails As System.Windows.Forms.Button

End Class
