Imports CompanySecretary_APP
Imports DAC_DAL

' The register's PSC and dividend jobs (issue 23 items 3 and 5), driven as RegisterJobTests drives the register.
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
        steps.Add(InForm(Of frmDialogWithDate)(Sub(f) f.btnRemind.PerformClick()))
        steps.Add(InForm(Of FrmPersonMaintain)(Sub(f)
                                                   shown = f.cbo_PSCStatus.Text
                                                   f.rbtn_Save.InvokeOnClick()
                                                   f.btn_Close.InvokeOnClick()
                                               End Sub))
        steps.Add(InForm(Of frmDialogWithDate)(Sub(f) f.btnRemind.PerformClick()))
        Dim logged As List(Of String) = Nothing
        steps.Add(InForm(Of frmPSCRegisterLog)(Sub(f)
                                                   logged = f.grd_PSCLog.GetRows().Select(Function(r) CStr(r.Cells("OfficerName").Value)).ToList()
                                                   f.Close()
                                               End Sub))
        Dim asked As List(Of String) = AddCompany("EXAMPLE TRADING LIMITED", Sub(f)
                                                                              ShowTab(f, f.tp_PSCs)
                                                                              f.rbtn_Add.InvokeOnClick()
                                                                              f.grd_PSCs.Row = 0
                                                                              f.rbtn_Edit.InvokeOnClick()
                                                                              f.rbtn_PSCLogs.InvokeOnClick()
                                                                          End Sub, steps.ToArray())
        Assert.Equal("PSC Details Confirmed", shown)
        Dim status As DataTable = Dac.ExecuteDataTable("SELECT q.ShortStatement FROM CVOfficers c INNER JOIN PSC_QuantificationStatements q ON c.PSCStatus = q.RefNo WHERE c.OfficerTypeID = 9", Nothing)
        Assert.Equal("PSC Details Confirmed", CStr(status.Rows(0)(0)))
        Assert.DoesNotContain(asked, Function(a) a.Contains("save") OrElse a.Contains("could not"))
        Assert.Contains("Mr John Smith", logged)
    End Sub

End Class
