Imports System.Windows.Forms
Imports ClientManager_BLL
Imports CompanySecretary_APP
Imports DAC_DAL

''' <summary>
''' A client of the practice taken on as a company's shareholder (issue 23), driven as RegisterJobTests drives the
''' register, on its database and licence row.
''' </summary>
Public Class RegisterShareholderAndOfficerTests
    Implements IDisposable

    Private ReadOnly m_Register As New RegisterJobTests

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Register.Dispose()
    End Sub

    ' Corporate shareholder: an LLP of the client list, picked on a company's Shareholders tab, opens as an LLP and
    ' is saved as the company's shareholder, listed on the tab, and stays an LLP.
    <Fact>
    Public Sub LlpClientIsTakenOnAsAShareholder()
        m_Register.AddClient(m_Register.m_List.dd_CreateLLP, "EXAMPLE PARTNERS LLP", {}, Sub(f)
                                                                                        End Sub)
        Dim shown As String = Nothing
        Dim listed As List(Of String) = Nothing
        Dim asked As List(Of String) = m_Register.AddClient(m_Register.m_List.dd_CreateCoShares, "EXAMPLE TRADING LIMITED", {}, Sub(f)
                                                                                                   RegisterJobTests.ShowTab(f, f.tp_ShareHolders)
                                                                                                   f.rbtn_Add.InvokeOnClick()
                                                                                                   listed = f.GrdShareHolders.GetRows().Select(Function(r) CStr(r.Cells("Name").Value)).ToList()
                                                                                               End Sub,
            RegisterJobTests.InForm(Of FrmSelection)(Sub(f)
                                                         Dim names As List(Of String) = f.GRDSelection.GetRows().Select(Function(r) CStr(r.Cells("Name").Value)).ToList()
                                                         GridClicks.ClickCell(f.GRDSelection, names.IndexOf("EXAMPLE PARTNERS LLP"), 0, {&H201, &H202})
                                                         f.bt_Select.PerformClick()
                                                     End Sub),
            RegisterJobTests.InForm(Of FrmPersonMaintain)(Sub(f)
                                                              shown = f.cboEntityType.Text
                                                              f.rbtn_Save.InvokeOnClick()
                                                              f.btn_Close.InvokeOnClick()
                                                          End Sub))
        Assert.True(Not asked.Any(Function(a) a.Contains("ERROR") OrElse a.Contains("Error")), String.Join(vbLf, asked))
        Assert.Equal("LLP", shown)
        Assert.Equal({"EXAMPLE PARTNERS LLP"}, listed)
        Assert.Equal("LLP", Dac.ExecuteDataTable("SELECT CosecType FROM ClientStore WHERE NAME = 'EXAMPLE PARTNERS LLP'", Nothing).Rows(0)(0))
    End Sub

End Class
