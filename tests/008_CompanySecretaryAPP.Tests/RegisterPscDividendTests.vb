Imports System.IO
Imports System.Windows.Forms
Imports CompanySecretary_APP
Imports DAC_DAL

' The register's PSC and dividend jobs, driven as RegisterJobTests drives the register.
Partial Public Class RegisterJobTests

    ' PSCs: an individual PSC added through the register's PSCs tab keeps the status chosen for him, also when he is
    ' opened again with Edit and saved, and his form closes without asking to save again; the register's PSC log lists
    ' his statements.
    <Fact>
    Public Sub IndividualPSCKeepsItsStatus()
        Dim shown As String = Nothing
        Dim steps As New List(Of DialogStep)(NewPerson("John", "Smith", Sub(f)
                                                                            f.tb_Dob.Text = "01/02/1970"
                                                                            f.cc_PSCFrom.Value = Date.Today
                                                                            f.cbo_PSCStatus.SelectedIndex = 0
                                                                            f.cbo_Condition1.SelectedIndex = 3
                                                                            f.cc_ConditionsFrom.Value = Date.Today
                                                                        End Sub))
        steps.Add(InForm(Of FrmPersonMaintain)(Sub(f)
                                                   shown = f.cbo_PSCStatus.Text
                                                   f.rbtn_Save.InvokeOnClick()
                                                   f.btn_Close.InvokeOnClick()
                                               End Sub))
        Dim logged As List(Of String) = Nothing
        steps.Add(InForm(Of frmPSCRegisterLog)(Sub(f)
                                                   logged = f.grd_PSCLog.GetRows().Select(Function(r) CStr(r.Cells("OfficerName").Value)).ToList()
                                                   f.Close()
                                               End Sub))
        ' The notification form is not generated now (the question answered No).
        Dim asked As List(Of String) = UnderPscRules(Function() AddCompany("EXAMPLE TRADING LIMITED", Sub(f)
                                                                                                           ShowTab(f, f.tp_PSCs)
                                                                                                           f.rbtn_Add.InvokeOnClick()
                                                                                                           f.grd_PSCs.Row = 0
                                                                                                           f.rbtn_Edit.InvokeOnClick()
                                                                                                           f.rbtn_PSCLogs.InvokeOnClick()
                                                                                                       End Sub, steps.ToArray()))
        Assert.Equal("PSC Details Confirmed", shown)
        Dim status As DataTable = Dac.ExecuteDataTable("SELECT q.ShortStatement FROM CVOfficers c INNER JOIN PSC_QuantificationStatements q ON c.PSCStatus = q.RefNo WHERE c.OfficerTypeID = 9", Nothing)
        Assert.Equal("PSC Details Confirmed", CStr(status.Rows(0)(0)))
        Assert.DoesNotContain(asked, Function(a) a.Contains("save") OrElse a.Contains("could not"))
        Assert.Contains("Mr John Smith", logged)
    End Sub

    ' Dividends: a dividend declared on the register's Dividends tab is saved for the holders of its class, paying
    ' each by his shares, and prints the tax voucher (the report from 6/4/2016 on) of the member selected on its Members
    ' tab; a waiver ticked there is saved with it (the holder is paid nothing), and the same selection then prints the
    ' waiver; the register lists the dividend.
    <Fact>
    Public Sub DividendIsSavedAndPrintsItsVoucherAndWaiver()
        Dim printed As New List(Of String)
        Dim paid As Decimal() = Nothing
        Dim listed As Integer
        Dim steps As List(Of DialogStep) = Shareholder(Nothing)
        steps.Add(InForm(Of FrmDividends)(Sub(f)
                                              f.txtDivDesc.Text = "Interim dividend"
                                              f.txtTotalAmount.Value = 120
                                              f.cbDate.Value = Date.Today
                                              f.cbexDatePaid.Value = Date.Today
                                              ' Save as the mouse reaches it: the button at its place.
                                              Dim atSave As New Drawing.Point(f.bt_Save.Left + f.bt_Save.Width \ 2, f.bt_Save.Top + f.bt_Save.Height \ 2)
                                              DirectCast(f.bt_Save.Parent.GetChildAtPoint(atSave, GetChildAtPointSkip.Invisible), Button).PerformClick()
                                              f.UiTabDividends.SelectedTab = f.UiTabMembers
                                              Application.DoEvents()
                                              Dim view As DataGridView = f.GrdMembers.Controls.OfType(Of DataGridView).First()
                                              GridClicks.ClickCell(f.GrdMembers, 0, view.Columns("SELECTEDITEM").Index, {&H201, &H202})
                                              f.BtnPrint.PerformClick()
                                              paid = Dac.ExecuteDataTable("SELECT RatePerShare, DividendPaid FROM MemberAllocation", Nothing).Rows(0).ItemArray.Select(Function(x) CDec(x)).ToArray()
                                              GridClicks.ClickCell(f.GrdMembers, 0, view.Columns("bwaiverset").Index, {&H201, &H202})
                                              f.bt_Save.PerformClick()
                                              ' The save reloads the members, the selection with them.
                                              GridClicks.ClickCell(f.GrdMembers, 0, view.Columns("SELECTEDITEM").Index, {&H201, &H202})
                                              f.BtnPrint.PerformClick()
                                              f.bt_Close.PerformClick()
                                          End Sub))
        For i As Integer = 1 To 2
            steps.Add(InForm(Of FrmViewer)(Sub(f)
                                               Dim report As CrystalDecisions.CrystalReports.Engine.ReportDocument = f.crviewer.ReportSource
                                               printed.Add(Path.GetFileName(report.FileName) & " " & report.RecordSelectionFormula)
                                               f.Close()
                                           End Sub))
        Next
        ' The report files beside the program (the start's blank placeholders), where the register looks for them.
        Dim folder As String = Path.Combine(GetSetting("CM+", "Controls", "DataPath"), "program")
        Directory.CreateDirectory(Path.Combine(folder, "Reports 2015"))
        For Each name As String In {"Dividends_New.rpt", "DividendWaiver.rpt"}
            File.Copy(Path.Combine(SchemaDatabase.RepositoryRoot(), "008_CompanySecretaryAPP", "Reports", name), Path.Combine(folder, "Reports 2015", name))
        Next
        Dim asked As List(Of String)
        ' Under the spelling of the key's path that ModGlobal.GetRegString opens (Mono caches each spelling apart).
        Using controls As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\\VB and VBA Program Settings\\COSEC\\Controls")
            Dim old As Object = controls.GetValue("exepath")
            controls.SetValue("exepath", folder & "/")
            Try
                asked = AddCompany("EXAMPLE TRADING LIMITED", Sub(f)
                                                                  AddShareholder(f)
                                                                  f.rib_CombReg.SelectedTab = f.rtab_MainComms
                                                                  ShowTab(f, f.tp_Dividends)
                                                                  f.rbtn_CAdd.InvokeOnClick()
                                                                  listed = f.GrdDividends.RowCount
                                                              End Sub, steps.ToArray())
            Finally
                If old Is Nothing Then controls.DeleteValue("exepath") Else controls.SetValue("exepath", old)
            End Try
        End Using
        Assert.Equal(1, listed)
        Assert.Equal({2D, 120D}, paid)
        Dim waived As DataRow = Dac.ExecuteDataTable("SELECT m.NumberofShares, m.Waiver, m.DividendPaid FROM MemberAllocation m INNER JOIN Dividends d ON m.DividendID = d.refno WHERE d.TotalRate = 120", Nothing).Rows(0)
        Assert.Equal({60L, 1L, 0L}, {CLng(waived(0)), Math.Abs(CLng(waived(1))), CLng(waived(2))})
        Dim holder As Long = CLng(Dac.ExecuteDataTable("SELECT OfficerRefNo FROM CVOfficers", Nothing).Rows(0)(0))
        Assert.Equal(2, printed.Count)
        Assert.StartsWith("Dividends_New.rpt ", printed(0))
        Assert.Contains("{MemberAllocation.Waiver} = False and (({MemberAllocation.OfficerID} = " & holder & " ", printed(0))
        Assert.StartsWith("DividendWaiver.rpt ", printed(1))
        Assert.Contains("{MemberAllocation.Waiver} = True", printed(1))
        Assert.Contains("{CVOfficers.OfficerRefNo} = " & holder & ")", printed(1))
        Assert.DoesNotContain(asked, Function(a) a.Contains("No member selected"))
    End Sub

End Class
