Imports Janus.Windows.GridEX.EditControls
Partial Class frm_CombRegister
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_CombRegister))
        Dim grd_PSCStatements_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.lbl_PSCEvent_DateChanged.MaximumSize = New System.Drawing.Size(150, 25)
        Me.lbl_PSCEvent_DateChanged.MinimumSize = New System.Drawing.Size(150, 25)
        Me.lbl_PSCEvent_DateChanged.Name = "lbl_PSCEvent_DateChanged"
        Me.lbl_PSCEvent_DateChanged.Size = New System.Drawing.Size(150, 25)
        Me.lbl_PSCEvent_DateChanged.TabIndex = 18
        Me.cb_PSCEventFiled.BackColor = System.Drawing.Color.Transparent
        Me.cb_PSCEventFiled.Location = New System.Drawing.Point(453, 212)
        Me.cb_PSCEventFiled.Name = "cb_PSCEventFiled"
        Me.cb_PSCEventFiled.Size = New System.Drawing.Size(36, 23)
        Me.cb_PSCEventFiled.TabIndex = 17
        Me.cb_PSCEventChange.BackColor = System.Drawing.Color.Transparent
        Me.cb_PSCEventChange.Location = New System.Drawing.Point(167, 212)
        Me.cb_PSCEventChange.Name = "cb_PSCEventChange"
        Me.cb_PSCEventChange.Size = New System.Drawing.Size(231, 23)
        Me.cb_PSCEventChange.TabIndex = 16
        Me.cb_PSCEventChange.Text = "PSC Event Change"
        Me.tp_Officers.Controls.Add(Me.GrdOfficers)
        Me.tp_Officers.Controls.Add(Me.lblOfficersWarn)
        Me.tp_Officers.Key = "tp_Officers"
        Me.tp_Officers.Location = New System.Drawing.Point(1, 33)
        Me.tp_Officers.Name = "tp_Officers"
        Me.tp_Officers.Size = New System.Drawing.Size(830, 413)
        Me.tp_Officers.TabStop = True
        Me.tp_Officers.Text = "Officers"
        Me.tp_PSCs.Controls.Add(Me.grd_PSCs)
        Me.tp_PSCs.Controls.Add(Me.pnlPSCReg)
        Me.tp_PSCs.Controls.Add(Me.lblPSCWarn)
        Me.tp_PSCs.Controls.Add(Me.grd_PSCStatements)
        Me.tp_PSCs.Key = "tp_PSCs"
        Me.tp_PSCs.Location = New System.Drawing.Point(1, 33)
        Me.tp_PSCs.Name = "tp_PSCs"
        Me.tp_PSCs.Size = New System.Drawing.Size(830, 413)
        Me.tp_PSCs.TabStop = True
        Me.tp_PSCs.Text = "PSCs"
        '
        'grd_PSCStatements
        '
        Me.grd_PSCStatements.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.grd_PSCStatements.BorderStyle = Janus.Windows.GridEX.BorderStyle.FixedSingle
        grd_PSCStatements_DesignTimeLayout.LayoutString = resources.GetString("grd_PSCStatements_DesignTimeLayout.LayoutString")
        Me.grd_PSCStatements.DesignTimeLayout = grd_PSCStatements_DesignTimeLayout
        Me.grd_PSCStatements.GroupByBoxVisible = False
        Me.grd_PSCStatements.ImageList = Me.imgStatus
        Me.grd_PSCStatements.Location = New System.Drawing.Point(29, 64)
        Me.grd_PSCStatements.Name = "grd_PSCStatements"
        Me.grd_PSCStatements.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grd_PSCStatements.Size = New System.Drawing.Size(792, 292)
        Me.grd_PSCStatements.TabIndex = 27
        Me.tp_Jobs.Controls.Add(Me.grd_JobsAndServices)
        Me.tp_Jobs.Controls.Add(Me.lblServicesWarn)
        Me.tp_Jobs.Key = "tp_Jobs"
        Me.tp_Jobs.Location = New System.Drawing.Point(1, 33)
        Me.tp_Jobs.Name = "tp_Jobs"
        Me.tp_Jobs.Size = New System.Drawing.Size(830, 413)
        Me.tp_Jobs.TabStop = True
        Me.tp_Jobs.Text = "Jobs"
        Me.tp_Share_Types.Controls.Add(Me.GrdShareType)
        Me.tp_Share_Types.Controls.Add(Me.lblShareTypesWarn)
        Me.tp_Share_Types.Key = "tp_Share_Types"
        Me.tp_Share_Types.Location = New System.Drawing.Point(1, 33)
        Me.tp_Share_Types.Name = "tp_Share_Types"
        Me.tp_Share_Types.Size = New System.Drawing.Size(854, 413)
        Me.tp_Share_Types.TabStop = True
        Me.tp_Share_Types.Text = "Share Types"
        Me.tp_ShareHolders.Controls.Add(Me.GrdShareHolders)
        Me.tp_ShareHolders.Controls.Add(Me.lblShareHoldersWarn)
        Me.tp_ShareHolders.Key = "tp_ShareHolders"
        Me.tp_ShareHolders.Location = New System.Drawing.Point(1, 33)
        Me.tp_ShareHolders.Name = "tp_ShareHolders"
        Me.tp_ShareHolders.Size = New System.Drawing.Size(854, 410)
        Me.tp_ShareHolders.TabStop = True
        Me.tp_ShareHolders.Text = "Shareholders"
        Me.tp_Links.Controls.Add(Me.grd_Links)
        Me.tp_Links.Controls.Add(Me.lblLinksWarn)
        Me.tp_Links.Key = "tp_Links"
        Me.tp_Links.Location = New System.Drawing.Point(1, 33)
        Me.tp_Links.Name = "tp_Links"
        Me.tp_Links.Size = New System.Drawing.Size(830, 413)
        Me.tp_Links.TabStop = True
        Me.tp_Links.Text = "Links"
        Me.tp_Communications.Controls.Add(Me.grd_Comms)
        Me.tp_Communications.Controls.Add(Me.lblCommunicationsWarn)
        Me.tp_Communications.Key = "tp_Communications"
        Me.tp_Communications.Location = New System.Drawing.Point(1, 33)
        Me.tp_Communications.Name = "tp_Communications"
        Me.tp_Communications.Size = New System.Drawing.Size(830, 413)
        Me.tp_Communications.TabStop = True
        Me.tp_Communications.Text = "Communications"
        Me.tp_Dividends.Controls.Add(Me.GrdDividends)
        Me.tp_Dividends.Controls.Add(Me.lblDividendsWarn)
        Me.tp_Dividends.Key = "tp_Dividends"
        Me.tp_Dividends.Location = New System.Drawing.Point(1, 21)
        Me.tp_Dividends.Name = "tp_Dividends"
        Me.tp_Dividends.Size = New System.Drawing.Size(851, 421)
        Me.tp_Dividends.TabStop = True
        Me.tp_Dividends.Text = "Dividends"
        Me.tp_Minutes.Controls.Add(Me.grd_Minutes)
        Me.tp_Minutes.Controls.Add(Me.lblMinutesWarn)
        Me.tp_Minutes.Key = "tp_Minutes"
        Me.tp_Minutes.Location = New System.Drawing.Point(1, 33)
        Me.tp_Minutes.Name = "tp_Minutes"
        Me.tp_Minutes.Size = New System.Drawing.Size(830, 413)
        Me.tp_Minutes.TabStop = True
        Me.tp_Minutes.Text = "Minutes"
        Me.tp_Share_Certs.Controls.Add(Me.grdShareCertificates)
        Me.tp_Share_Certs.Controls.Add(Me.lblShareCertificatesWarn)
        Me.tp_Share_Certs.Key = "tp_Share_Certs"
        Me.tp_Share_Certs.Location = New System.Drawing.Point(1, 33)
        Me.tp_Share_Certs.Name = "tp_Share_Certs"
        Me.tp_Share_Certs.Size = New System.Drawing.Size(830, 413)
        Me.tp_Share_Certs.TabStop = True
        Me.tp_Share_Certs.Text = "Share Certificates"
        Me.tp_Documents.Controls.Add(Me.GrdDocuments)
        Me.tp_Documents.Controls.Add(Me.lblDocumentsWarn)
        Me.tp_Documents.Key = "tp_Documents"
        Me.tp_Documents.Location = New System.Drawing.Point(1, 33)
        Me.tp_Documents.Name = "tp_Documents"
        Me.tp_Documents.Size = New System.Drawing.Size(830, 413)
        Me.tp_Documents.TabStop = True
        Me.tp_Documents.Text = "Documents"
        '
        'cmdClearCache1
        '
        Me.cmdClearCache1.Image = CType(resources.GetObject("cmdClearCache1.Image"), System.Drawing.Image)
        Me.cmdClearCache1.Key = "cmdClearCache"
        Me.cmdClearCache1.Name = "cmdClearCache1"
        '
        'cmdReset1
        '
        Me.cmdReset1.Image = CType(resources.GetObject("cmdReset1.Image"), System.Drawing.Image)
        Me.cmdReset1.Key = "cmdReset"
        Me.cmdReset1.Name = "cmdReset1"
        '
        'frm_CombRegister
        '
        Me.ClientSize = New System.Drawing.Size(874, 636)
        Me.Controls.Add(Me.TAB_CombinedRegister)
        Me.Controls.Add(Me.rib_CombReg)
        Me.Controls.Add(Me.rbn_StatusBar)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IsMdiContainer = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_CombRegister"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lanviria Practice Manager - "
        CType(Me.grdShareCertificates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grd_Minutes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grd_Comms, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdDocuments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdDividends, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grd_Links, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grd_PSCs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPSCReg.ResumeLayout(False)
        Me.pnlPSCReg.PerformLayout()
        CType(Me.GrdShareType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdShareHolders, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grd_JobsAndServices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdOfficers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gb_AnnualReturn.ResumeLayout(False)
        Me.gb_AnnualReturn.PerformLayout()
        Me.gb_Accounts.ResumeLayout(False)
        Me.gb_Accounts.PerformLayout()
        CType(Me.cbo_Section60, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UITabDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UITabDetails.ResumeLayout(False)
        Me.UiTabPage2.ResumeLayout(False)
        Me.UiTabPage2.PerformLayout()
        CType(Me.cboCountryOfLegislation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MPlaceOfReg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTabView.ResumeLayout(False)
        Me.UiTabView.PerformLayout()
        CType(Me.MAssignedTo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTabPage3.ResumeLayout(False)
        CType(Me.grdGroupsAndSubGroups, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UitabSIC.ResumeLayout(False)
        Me.UitabSIC.PerformLayout()
        CType(Me.TABAddresses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TABAddresses.ResumeLayout(False)
        Me.UiTabAddress1.ResumeLayout(False)
        Me.panelAddress3.ResumeLayout(False)
        Me.panelAddress3.PerformLayout()
        CType(Me.MCountryCombo3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTabAddress3.ResumeLayout(False)
        Me.panelAddress1.ResumeLayout(False)
        Me.panelAddress1.PerformLayout()
        CType(Me.MCountryCombo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTabAddress2.ResumeLayout(False)
        Me.panelAddress2.ResumeLayout(False)
        Me.panelAddress2.PerformLayout()
        CType(Me.MCountryCombo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MCompanyType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChangeAction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rib_CombReg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ep_Warn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlDownload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDownload.ResumeLayout(False)
        Me.pnlDownloadContainer.ResumeLayout(False)
        Me.pnlDDiffsButtons.ResumeLayout(False)
        CType(Me.TAB_DownloadChanges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_DownloadChanges.ResumeLayout(False)
        Me.UiTabPage1.ResumeLayout(False)
        CType(Me.grdCompanyDownloadDiffs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTabPage4.ResumeLayout(False)
        CType(Me.grdOfficerDownloadDiffs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTabPage5.ResumeLayout(False)
        CType(Me.grdPSCDownloadDiffs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTabPage6.ResumeLayout(False)
        CType(Me.grdShareCapitalDownloadDiffs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_ShareHoldingsDiffs.ResumeLayout(False)
        CType(Me.grd_ShareHoldingsDiffs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TAB_CombinedRegister, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_CombinedRegister.ResumeLayout(False)
        Me.tp_Company.ResumeLayout(False)
        Me.tp_Company.PerformLayout()
        Me.tp_More_Info.ResumeLayout(False)
        Me.tp_Companies_House.ResumeLayout(False)
        Me.tp_Companies_House.PerformLayout()
        Me.tp_Officers.ResumeLayout(False)
        Me.tp_PSCs.ResumeLayout(False)
        CType(Me.grd_PSCStatements, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_Jobs.ResumeLayout(False)
        Me.tp_Share_Types.ResumeLayout(False)
        Me.tp_ShareHolders.ResumeLayout(False)
        Me.tp_Links.ResumeLayout(False)
        Me.tp_Communications.ResumeLayout(False)
        Me.tp_Dividends.ResumeLayout(False)
        Me.tp_Minutes.ResumeLayout(False)
        Me.tp_Share_Certs.ResumeLayout(False)
        Me.tp_Documents.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
