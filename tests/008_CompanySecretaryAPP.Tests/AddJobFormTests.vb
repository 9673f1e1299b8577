Imports CompanySecretary_APP
Imports DAC_DAL

''' <summary>
''' The company secretarial add-job dialog, as modServices.AddService opens it for a company, adds the
''' client's Cosec job at the made-up-to date it shows.
''' </summary>
Public Class AddJobFormTests

    <Fact>
    Public Sub CoSecStartAddsTheClientsJobAtTheMadeUpToDate()
        Using data As New StartAndDiaryTests
            Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [TYPE], REPID) VALUES (5, 'C005', 'Example Ltd', 'Private Company Limited by Shares', 'GUID-5')")
            General_SelectedClient.RefNo = 5
            General_SelectedClient.RepID = "GUID-5"
            Using f As New frmCoSec With {.RefNo = 5, .NextAnnualReturnMadeUptoDate = #3/14/2027#}
                f.Show()
                f.btn_Save.PerformClick()
                Assert.True(f.ServiceRefNo > 0)
            End Using
            Dim job As DataRow = Dac.ExecuteDataTable("SELECT ClientNo, [Year] FROM Services", Nothing).Rows(0)
            Assert.Equal(5, CInt(job("ClientNo")))
            Assert.Equal(#3/14/2027#.ToShortDateString, job("Year"))
        End Using
    End Sub

End Class
