Imports System.Windows.Forms
Imports ClientManager_BLL
Imports CompanySecretary_APP
Imports DAC_DAL

''' <summary>
''' Jobs of the main program's forms that rest on the Access engine's reading of their SQL and on the rows
''' a new database ships with, on the database of StartAndDiaryTests.
''' </summary>
Public Class DataLayerJobTests
    Implements IDisposable

    Private ReadOnly m_Data As New StartAndDiaryTests

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Data.Dispose()
    End Sub

    ' The 64-8 print, as the register opens it: the client's details fill the form, and OK saves its options and
    ' shows the report.
    <Fact>
    Public Sub PrintOf64_8ShowsTheClientAndSavesItsOptions()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [TYPE], UTR) VALUES (18, 'C018', 'Example Ltd', 'Company Limited by Shares', '1234567890')")
        Dac.ExecNonQuery("INSERT INTO Contact (ClientNo) VALUES (18)")
        Using closer As New Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        For Each v As FrmViewer In Application.OpenForms.OfType(Of FrmViewer).Where(Function(x) x.Visible).ToList()
                                            v.Close()
                                        Next
                                        LoginJobTests.AnswerMessageBoxes("OK")
                                    End Sub
            closer.Start()
            Using f As New frm_PrintR64_8 With {.ClientDetail = New CoSecCoordinator().GetClientDetail(18)}
                f.Show()
                Assert.Equal("Example Ltd", f.tb_BusinessName.Text)
                f.chk_PAYE.Checked = True
                f.OK_Button.PerformClick()
                Assert.Equal(DialogResult.OK, f.DialogResult)
            End Using
        End Using
        Assert.Equal("True", Dac.ExecScalarString("SELECT R64_8PAYE FROM CLIENTSTORE WHERE Refno = 18"))
    End Sub

End Class
