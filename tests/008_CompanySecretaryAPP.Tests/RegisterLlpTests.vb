Imports System.Windows.Forms
Imports ClientManager_BLL
Imports CompanySecretary_APP
Imports DAC_DAL

''' <summary>
''' The company register's LLP, lock and archive jobs (issue 23), driven as RegisterJobTests drives the register, on
''' its database and licence row.
''' </summary>
Public Class RegisterLlpTests
    Implements IDisposable

    Private ReadOnly m_Register As New RegisterJobTests
    Private ReadOnly m_CompanySecretary As CoSecCoordinator = fCompanySecretary

    Public Sub New()
        ' The register's coordinator, as MDIMain makes it at its start.
        fCompanySecretary = New CoSecCoordinator
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        fCompanySecretary = m_CompanySecretary
        m_Register.Dispose()
    End Sub

    ''' <summary>Adds an LLP from the list's Add > LLP, with its Company Secretarial service, and hands its register to the step.</summary>
    Private Function AddLlp(register As Action(Of frm_CombRegister), ParamArray more As RegisterJobTests.DialogStep()) As List(Of String)
        Dim steps As New List(Of RegisterJobTests.DialogStep) From {
            RegisterJobTests.InForm(Of frm_CombRegister)(Sub(f)
                                                              f.tb_CompanyName.Text = "EXAMPLE PARTNERS LLP"
                                                              f.tb_Premise.Text = "2 Low Road"
                                                              f.tb_PostTown.Text = "York"
                                                              f.rbtn_Save.InvokeOnClick()
                                                              register(f)
                                                              f.Close()
                                                          End Sub),
            RegisterJobTests.InForm(Of frmCoSec)(Sub(f) f.btn_Save.PerformClick())}
        steps.AddRange(more)
        Return RegisterJobTests.Driving(RegisterJobTests.Replies("Company Secretarial service", "Yes"), Sub() m_Register.m_List.dd_CreateLLP.InvokeOnClick(), steps.ToArray())
    End Function

    ' LLP: a new LLP is saved with no error and stays in the client list; a member appointed today through its
    ' Members tab is listed, is edited (no longer designated), then resigned today.
    <Fact>
    Public Sub LlpIsSavedWithAMemberAppointedEditedAndResigned()
        Dim listed As New List(Of String)
        Dim steps As New List(Of RegisterJobTests.DialogStep)
        steps.AddRange(RegisterJobTests.NewPerson("John", "Smith", Sub(f)
                                                                       f.cDateAppointed.Value = Date.Today
                                                                       f.cb_DesignatedMember.Checked = True
                                                                       f.cb_ConsentToAct.Checked = True
                                                                   End Sub))
        steps.Add(RegisterJobTests.InForm(Of FrmPersonMaintain)(Sub(f)
                                                                    f.cb_DesignatedMember.Checked = False
                                                                    f.rbtn_Save.InvokeOnClick()
                                                                    f.btn_Close.InvokeOnClick()
                                                                End Sub))
        steps.Add(RegisterJobTests.InForm(Of FrmPersonMaintain)(Sub(f)
                                                                    f.cdateLeft.Value = Date.Today
                                                                    f.rbtn_Save.InvokeOnClick()
                                                                    f.btn_Close.InvokeOnClick()
                                                                End Sub))
        Dim asked As List(Of String) = AddLlp(Sub(f)
                                                  RegisterJobTests.ShowTab(f, f.tp_Officers)
                                                  f.rbtn_Add.InvokeOnClick()
                                                  listed.Add(String.Join(",", f.GrdOfficers.GetRows().Select(Function(r) CStr(r.Cells("PersonName").Value))))
                                                  f.GrdOfficers.Row = 0
                                                  f.rbtn_Edit.InvokeOnClick()
                                                  f.GrdOfficers.Row = 0
                                                  f.rbtn_Edit.InvokeOnClick()
                                              End Sub, steps.ToArray())
        Assert.True(Not asked.Any(Function(a) a.Contains("ERROR") OrElse a.Contains("Error")), String.Join(vbLf, asked))
        Assert.Equal({"Mr John Smith"}, listed)
        Dim llp As DataTable = Dac.ExecuteDataTable("SELECT RefNo, CosecType FROM ClientStore WHERE NAME = 'EXAMPLE PARTNERS LLP'", Nothing)
        Assert.Equal("LLP", llp.Rows(0)("CosecType"))
        Assert.Contains(m_Register.m_List.dg_Clients.GetRows(), Function(r) CStr(r.Cells("Name").Value) = "EXAMPLE PARTNERS LLP")
        Dim member As DataRow = Dac.ExecuteDataTable("SELECT DateAppointed, DateResigned, LLP_DesignatedMember FROM CVOfficers", Nothing).Rows(0)
        Assert.Equal({Date.Today.ToString("d"), Date.Today.ToString("d"), "False"},
                     {CDate(member(0)).ToString("d"), CDate(member(1)).ToString("d"), CBool(member(2)).ToString()})
    End Sub

End Class
