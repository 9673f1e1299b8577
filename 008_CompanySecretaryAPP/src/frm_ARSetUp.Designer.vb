<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ARSetUp
    Inherits CompanySecretary_APP.frm_Master_Basic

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_ARSetUp))
        Me.gp_ReturnDetails = New System.Windows.Forms.GroupBox
        Me.cb_FullyPaid = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tb_FullMembersDisp = New System.Windows.Forms.MaskedTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tb_IncorporationDisp = New System.Windows.Forms.MaskedTextBox
        Me.lb_DissolvedDate = New System.Windows.Forms.Label
        Me.ln_LastFullMembersListDate = New System.Windows.Forms.LinkLabel
        Me.tb_LastReturnDate = New System.Windows.Forms.MaskedTextBox
        Me.cb_PresenterDetails = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ln_DateOfReturn = New System.Windows.Forms.LinkLabel
        Me.tb_DateOfReturn = New System.Windows.Forms.MaskedTextBox
        Me.gp_MembersList = New System.Windows.Forms.GroupBox
        Me.cb_FullMembersList = New System.Windows.Forms.CheckBox
        Me.cb_ChangesOnly = New System.Windows.Forms.CheckBox
        Me.cb_NoChanges = New System.Windows.Forms.CheckBox
        Me.bt_Cancel = New System.Windows.Forms.Button
        Me.bt_Select = New System.Windows.Forms.Button
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.gp_ReturnDetails.SuspendLayout()
        Me.gp_MembersList.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gp_ReturnDetails
        '
        Me.gp_ReturnDetails.Controls.Add(Me.cb_FullyPaid)
        Me.gp_ReturnDetails.Controls.Add(Me.Label3)
        Me.gp_ReturnDetails.Controls.Add(Me.tb_FullMembersDisp)
        Me.gp_ReturnDetails.Controls.Add(Me.Label2)
        Me.gp_ReturnDetails.Controls.Add(Me.tb_IncorporationDisp)
        Me.gp_ReturnDetails.Controls.Add(Me.lb_DissolvedDate)
        Me.gp_ReturnDetails.Controls.Add(Me.ln_LastFullMembersListDate)
        Me.gp_ReturnDetails.Controls.Add(Me.tb_LastReturnDate)
        Me.gp_ReturnDetails.Location = New System.Drawing.Point(18, 12)
        Me.gp_ReturnDetails.Name = "gp_ReturnDetails"
        Me.gp_ReturnDetails.Size = New System.Drawing.Size(313, 210)
        Me.gp_ReturnDetails.TabIndex = 0
        Me.gp_ReturnDetails.TabStop = False
        Me.gp_ReturnDetails.Text = "Annual Return Details"
        '
        'cb_FullyPaid
        '
        Me.cb_FullyPaid.Location = New System.Drawing.Point(22, 32)
        Me.cb_FullyPaid.Name = "cb_FullyPaid"
        Me.cb_FullyPaid.Size = New System.Drawing.Size(258, 36)
        Me.cb_FullyPaid.TabIndex = 0
        Me.cb_FullyPaid.Text = "Treat share transactions without payable values as ""fully paid"""
        Me.cb_FullyPaid.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(19, 108)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Last full members list"
        '
        'tb_FullMembersDisp
        '
        Me.tb_FullMembersDisp.AllowPromptAsInput = False
        Me.tb_FullMembersDisp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_FullMembersDisp.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.tb_FullMembersDisp.Location = New System.Drawing.Point(202, 106)
        Me.tb_FullMembersDisp.Mask = "00/00/0000"
        Me.tb_FullMembersDisp.Name = "tb_FullMembersDisp"
        Me.tb_FullMembersDisp.ReadOnly = True
        Me.tb_FullMembersDisp.Size = New System.Drawing.Size(69, 20)
        Me.tb_FullMembersDisp.TabIndex = 2
        Me.tb_FullMembersDisp.ValidatingType = GetType(Date)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(19, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 15)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Date of Incorporation"
        '
        'tb_IncorporationDisp
        '
        Me.tb_IncorporationDisp.AllowPromptAsInput = False
        Me.tb_IncorporationDisp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_IncorporationDisp.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.tb_IncorporationDisp.Location = New System.Drawing.Point(202, 74)
        Me.tb_IncorporationDisp.Mask = "00/00/0000"
        Me.tb_IncorporationDisp.Name = "tb_IncorporationDisp"
        Me.tb_IncorporationDisp.ReadOnly = True
        Me.tb_IncorporationDisp.Size = New System.Drawing.Size(69, 20)
        Me.tb_IncorporationDisp.TabIndex = 1
        Me.tb_IncorporationDisp.ValidatingType = GetType(Date)
        '
        'lb_DissolvedDate
        '
        Me.lb_DissolvedDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_DissolvedDate.Location = New System.Drawing.Point(19, 149)
        Me.lb_DissolvedDate.Name = "lb_DissolvedDate"
        Me.lb_DissolvedDate.Size = New System.Drawing.Size(167, 50)
        Me.lb_DissolvedDate.TabIndex = 7
        Me.lb_DissolvedDate.Text = "Include share transactions in list of past && present members from:"
        '
        'ln_LastFullMembersListDate
        '
        Me.ln_LastFullMembersListDate.AutoSize = True
        Me.ln_LastFullMembersListDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ln_LastFullMembersListDate.Image = My.Resources.Resources.Calendar_scheduleHS
        Me.ln_LastFullMembersListDate.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ln_LastFullMembersListDate.Location = New System.Drawing.Point(286, 173)
        Me.ln_LastFullMembersListDate.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.ln_LastFullMembersListDate.MaximumSize = New System.Drawing.Size(160, 0)
        Me.ln_LastFullMembersListDate.Name = "ln_LastFullMembersListDate"
        Me.ln_LastFullMembersListDate.Size = New System.Drawing.Size(19, 15)
        Me.ln_LastFullMembersListDate.TabIndex = 4
        Me.ln_LastFullMembersListDate.TabStop = True
        Me.ln_LastFullMembersListDate.Text = "..."
        Me.ToolTip1.SetToolTip(Me.ln_LastFullMembersListDate, "Select a date using the Date Picker pop-up")
        '
        'tb_LastReturnDate
        '
        Me.tb_LastReturnDate.AllowPromptAsInput = False
        Me.tb_LastReturnDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LastReturnDate.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.tb_LastReturnDate.Location = New System.Drawing.Point(202, 169)
        Me.tb_LastReturnDate.Mask = "00/00/0000"
        Me.tb_LastReturnDate.Name = "tb_LastReturnDate"
        Me.tb_LastReturnDate.Size = New System.Drawing.Size(69, 20)
        Me.tb_LastReturnDate.TabIndex = 3
        '
        'cb_PresenterDetails
        '
        Me.cb_PresenterDetails.AutoSize = True
        Me.cb_PresenterDetails.Location = New System.Drawing.Point(378, 181)
        Me.cb_PresenterDetails.Name = "cb_PresenterDetails"
        Me.cb_PresenterDetails.Size = New System.Drawing.Size(212, 17)
        Me.cb_PresenterDetails.TabIndex = 4
        Me.cb_PresenterDetails.Text = "Include presenter's details on final page"
        Me.cb_PresenterDetails.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(37, 236)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 15)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Date of this Annual Return"
        '
        'ln_DateOfReturn
        '
        Me.ln_DateOfReturn.AutoSize = True
        Me.ln_DateOfReturn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ln_DateOfReturn.Image = My.Resources.Resources.Calendar_scheduleHS
        Me.ln_DateOfReturn.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ln_DateOfReturn.Location = New System.Drawing.Point(304, 238)
        Me.ln_DateOfReturn.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.ln_DateOfReturn.MaximumSize = New System.Drawing.Size(160, 0)
        Me.ln_DateOfReturn.Name = "ln_DateOfReturn"
        Me.ln_DateOfReturn.Size = New System.Drawing.Size(19, 15)
        Me.ln_DateOfReturn.TabIndex = 2
        Me.ln_DateOfReturn.TabStop = True
        Me.ln_DateOfReturn.Text = "..."
        Me.ToolTip1.SetToolTip(Me.ln_DateOfReturn, "Select a date using the Date Picker pop-up")
        '
        'tb_DateOfReturn
        '
        Me.tb_DateOfReturn.AllowPromptAsInput = False
        Me.tb_DateOfReturn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_DateOfReturn.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.tb_DateOfReturn.Location = New System.Drawing.Point(220, 234)
        Me.tb_DateOfReturn.Mask = "00/00/0000"
        Me.tb_DateOfReturn.Name = "tb_DateOfReturn"
        Me.tb_DateOfReturn.Size = New System.Drawing.Size(69, 20)
        Me.tb_DateOfReturn.TabIndex = 1
        '
        'gp_MembersList
        '
        Me.gp_MembersList.Controls.Add(Me.cb_FullMembersList)
        Me.gp_MembersList.Controls.Add(Me.cb_ChangesOnly)
        Me.gp_MembersList.Controls.Add(Me.cb_NoChanges)
        Me.gp_MembersList.Location = New System.Drawing.Point(346, 11)
        Me.gp_MembersList.Name = "gp_MembersList"
        Me.gp_MembersList.Size = New System.Drawing.Size(315, 146)
        Me.gp_MembersList.TabIndex = 3
        Me.gp_MembersList.TabStop = False
        Me.gp_MembersList.Text = "Members List Details"
        '
        'cb_FullMembersList
        '
        Me.cb_FullMembersList.AutoSize = True
        Me.cb_FullMembersList.Location = New System.Drawing.Point(32, 69)
        Me.cb_FullMembersList.Name = "cb_FullMembersList"
        Me.cb_FullMembersList.Size = New System.Drawing.Size(195, 17)
        Me.cb_FullMembersList.TabIndex = 1
        Me.cb_FullMembersList.Text = "A full list of shareholders is enclosed"
        Me.cb_FullMembersList.UseVisualStyleBackColor = True
        '
        'cb_ChangesOnly
        '
        Me.cb_ChangesOnly.AutoSize = True
        Me.cb_ChangesOnly.Location = New System.Drawing.Point(32, 46)
        Me.cb_ChangesOnly.Name = "cb_ChangesOnly"
        Me.cb_ChangesOnly.Size = New System.Drawing.Size(218, 17)
        Me.cb_ChangesOnly.TabIndex = 0
        Me.cb_ChangesOnly.Text = "A list of shareholder changes is enclosed"
        Me.cb_ChangesOnly.UseVisualStyleBackColor = True
        '
        'cb_NoChanges
        '
        Me.cb_NoChanges.AutoSize = True
        Me.cb_NoChanges.Location = New System.Drawing.Point(32, 92)
        Me.cb_NoChanges.Name = "cb_NoChanges"
        Me.cb_NoChanges.Size = New System.Drawing.Size(258, 17)
        Me.cb_NoChanges.TabIndex = 2
        Me.cb_NoChanges.Text = "There were no shareholder changes in the period"
        Me.cb_NoChanges.UseVisualStyleBackColor = True
        '
        'bt_Cancel
        '
        Me.bt_Cancel.Location = New System.Drawing.Point(570, 228)
        Me.bt_Cancel.Name = "bt_Cancel"
        Me.bt_Cancel.Size = New System.Drawing.Size(90, 28)
        Me.bt_Cancel.TabIndex = 7
        Me.bt_Cancel.Text = "Cancel"
        Me.bt_Cancel.UseVisualStyleBackColor = True
        '
        'bt_Select
        '
        Me.bt_Select.Location = New System.Drawing.Point(400, 228)
        Me.bt_Select.Name = "bt_Select"
        Me.bt_Select.Size = New System.Drawing.Size(164, 28)
        Me.bt_Select.TabIndex = 6
        Me.bt_Select.Text = "Produce Annual Return"
        Me.bt_Select.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_ARSetUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(678, 333)
        Me.Controls.Add(Me.bt_Cancel)
        Me.Controls.Add(Me.cb_PresenterDetails)
        Me.Controls.Add(Me.bt_Select)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ln_DateOfReturn)
        Me.Controls.Add(Me.gp_MembersList)
        Me.Controls.Add(Me.tb_DateOfReturn)
        Me.Controls.Add(Me.gp_ReturnDetails)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_ARSetUp"
        Me.Text = "Lanviria Company Secretarial"
        Me.Controls.SetChildIndex(Me.gp_ReturnDetails, 0)
        Me.Controls.SetChildIndex(Me.tb_DateOfReturn, 0)
        Me.Controls.SetChildIndex(Me.gp_MembersList, 0)
        Me.Controls.SetChildIndex(Me.ln_DateOfReturn, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.bt_Select, 0)
        Me.Controls.SetChildIndex(Me.cb_PresenterDetails, 0)
        Me.Controls.SetChildIndex(Me.bt_Cancel, 0)
        Me.gp_ReturnDetails.ResumeLayout(False)
        Me.gp_ReturnDetails.PerformLayout()
        Me.gp_MembersList.ResumeLayout(False)
        Me.gp_MembersList.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gp_ReturnDetails As System.Windows.Forms.GroupBox
    Friend WithEvents gp_MembersList As System.Windows.Forms.GroupBox
    Friend WithEvents bt_Cancel As System.Windows.Forms.Button
    Friend WithEvents bt_Select As System.Windows.Forms.Button
    Friend WithEvents lb_DissolvedDate As System.Windows.Forms.Label
    Friend WithEvents ln_LastFullMembersListDate As System.Windows.Forms.LinkLabel
    Friend WithEvents tb_LastReturnDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cb_PresenterDetails As System.Windows.Forms.CheckBox
    Friend WithEvents cb_FullMembersList As System.Windows.Forms.CheckBox
    Friend WithEvents cb_ChangesOnly As System.Windows.Forms.CheckBox
    Friend WithEvents cb_NoChanges As System.Windows.Forms.CheckBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cb_FullyPaid As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ln_DateOfReturn As System.Windows.Forms.LinkLabel
    Friend WithEvents tb_DateOfReturn As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tb_FullMembersDisp As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tb_IncorporationDisp As System.Windows.Forms.MaskedTextBox
End Class
