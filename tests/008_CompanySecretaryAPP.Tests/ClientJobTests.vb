Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports CompanySecretary_APP
Imports DAC_DAL
Imports Mono.Data.Sqlite

''' <summary>
''' The client jobs of the Clients tab (issue 11) as ADMINISTRATOR runs them from frm_Client's ribbon, on the
''' database of StartAndDiaryTests.
''' </summary>
Public Class ClientJobTests
    Implements IDisposable

    Private ReadOnly m_Data As New StartAndDiaryTests
    Private ReadOnly m_List As New frm_Client

    Public Sub New()
        ' The event log a new company writes to, as the start script makes it beside the client database.
        SchemaDatabase.Make(Path.Combine(GetSetting("CM+", "Controls", "DataPath"), "LOGS.mdb"), "LOGS")
        m_List.Show()
        m_List.SetFormForLoggedInUser()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_List.Dispose()
        m_Data.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the work while a timer hands the first dialog of the given type that shows to the steps; a failed step
    ''' closes the dialog and fails the test.
    ''' </summary>
    Private Shared Sub WithDialog(Of T As Form)(steps As Action(Of T), work As Action)
        Dim failed As Exception = Nothing
        Using timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       Dim f As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                       If f Is Nothing Then Return
                                       timer.Stop()
                                       Try
                                           steps(f)
                                       Catch ex As Exception
                                           failed = ex
                                           f.Hide()
                                       End Try
                                   End Sub
            timer.Start()
            work()
        End Using
        If failed IsNot Nothing Then Throw New Exception("In the dialog: " & failed.ToString())
    End Sub

    Private Function ClientNames() As List(Of String)
        Return m_List.dg_Clients.GetRows().Select(Function(r) CStr(r.Cells("Name").Value)).ToList()
    End Function

    ' J19: Add > Individual opens FrmPersonMaintain; Save stores the client with its home address, which the list
    ' then shows.
    <Fact>
    Public Sub AddIndividualSavesTheClientAndItsAddress()
        WithDialog(Of FrmPersonMaintain)(Sub(f)
                                             f.MTitle.Value = "Mr"
                                             f.cboGender.Text = "Male"
                                             f.tb_Forenames.Text = "John"
                                             f.tb_Surname.Text = "Smith"
                                             f.tb_Premise.Text = "1 High Street"
                                             f.tb_Town.Text = "Leeds"
                                             f.MCountryCombo.SelectedIndex = 0
                                             f.tb_DefaultOccupation.Text = "Builder"
                                             f.rbtn_Save.InvokeOnClick()
                                             f.Hide()
                                         End Sub,
                                         Sub() m_List.dd_CreateIndividual.InvokeOnClick())
        Assert.Equal("1 High Street", Dac.ExecuteDataTable("SELECT c.[1Address1] FROM Contact c INNER JOIN CLIENTSTORE s ON c.Clientno = s.Refno WHERE s.Surname = 'Smith'", Nothing).Rows(0)(0))
        Assert.Contains("Mr John Smith", ClientNames())
    End Sub

    ' J20: Add > Company limited by shares opens frm_CombRegister; Save creates the company, which the list shows.
    <Fact>
    Public Sub AddCompanyCreatesTheCompanyRecord()
        WithDialog(Of frm_CombRegister)(Sub(f)
                                            f.tb_CompanyName.Text = "EXAMPLE TRADING LIMITED"
                                            f.tb_Premise.Text = "2 Low Road"
                                            f.tb_PostTown.Text = "York"
                                            f.rbtn_Save.InvokeOnClick()
                                            f.Close()
                                        End Sub,
                                        Sub() m_List.dd_CreateCoShares.InvokeOnClick())
        Assert.Equal("Company limited by shares", Dac.ExecuteDataTable("SELECT [TYPE] FROM CLIENTSTORE WHERE [Name] = 'EXAMPLE TRADING LIMITED'", Nothing).Rows(0)(0))
        Assert.Contains("EXAMPLE TRADING LIMITED", ClientNames())
    End Sub

End Class
