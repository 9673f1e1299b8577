Imports System.IO
Imports ClientManager_BLL
Imports DAC_DAL

''' <summary>
''' The practice's export files as the program writes them from the data folder's database.
''' </summary>
<Collection("Data folder")>
Public Class ExporterTests

    Public Sub New(ByVal data As DataFolder)
    End Sub

    ''' <summary>
    ''' The staff file, as frmExport writes it, holds its heading and then one line per user, also when no user is
    ''' named Administrator (here the built-in user renamed Anne Brown).
    ''' </summary>
    <Fact>
    Public Sub StaffExport_WritesEachUserOnItsOwnLine()
        Dim sFile As String = Path.Combine(Path.GetTempPath(), "staff-" & Guid.NewGuid().ToString("N") & ".csv")
        Dac.ExecNonQuery("UPDATE SYS_USER SET [Name] = 'Anne Brown' WHERE RefNo = 1")
        Dac.ExecNonQuery("INSERT INTO SYS_USER ([CODE], [Name]) VALUES ('JS', 'Jane Smith')")
        Try
            Dim oExporter As New clsExporter
            oExporter.SavePersonnel(sFile, "<surname>, <forename>")

            Dim lines As String() = File.ReadAllLines(sFile)
            Assert.True(oExporter.FileSavedBoolean)
            Assert.Equal(3, lines.Length)
            Assert.StartsWith("Surname, Forenames, FiledAs", lines(0))
            Assert.Single(lines, Function(l) l.StartsWith("""Brown"",""Anne"",""Brown, Anne"","))
            Assert.Single(lines, Function(l) l.StartsWith("""Smith"",""Jane"",""Smith, Jane"","))
        Finally
            Dac.ExecNonQuery("DELETE FROM SYS_USER WHERE [CODE] = 'JS'")
            Dac.ExecNonQuery("UPDATE SYS_USER SET [Name] = 'Administrator' WHERE RefNo = 1")
            File.Delete(sFile)
        End Try
    End Sub

End Class
