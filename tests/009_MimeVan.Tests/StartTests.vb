' Starts the checker on a history database holding one pending filing that is not company
' secretarial, with TransactionID 12, behind a proxy that refuses connections and records them. It
' then checks that the request went to the gateway host on port 443 and that the SubmissionNo
' table now holds 1.
Imports System.IO
Imports Mono.Data.Sqlite

''' <summary>
''' The checker as it starts: it reads the history database named by DBPATH and asks the gateway
''' about a filing still pending, under the next submission number.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub PendingFilingIsCheckedUnderTheNextSubmissionNumber()
        Dim oChild As New ChildProgram
        Dim sDB = Path.Combine(oChild.Home, "chhistory.mdb")
        Directory.CreateDirectory(oChild.Home)
        Using cn As New SqliteConnection("Data Source=" & sDB)
            cn.Open()
            Dim sSchema = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "015_DACDAL", "schema", "CHHistory.sql")
            Using cmd As New SqliteCommand(File.ReadAllText(sSchema) & ";INSERT INTO History ([Date],FORM_NAME,USERID,[PASSWORD],PERIOD,TransactionID,SubType,CoSec) VALUES ('" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "','ACME LTD','P1','pw','a@b.example',12,'PENDING',0)", cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        oChild.SetValues("Software\VB and VBA Program Settings\CH FIler\Paths", "DBPATH", oChild.Home)
        Using oProxy = ChildProgram.RefusingProxy()
            ' The function passed in is the condition that ends the run: here, the proxy having
            ' seen at least one request.
            oChild.Run(GetType(CheckSubmissions).Assembly, "", oProxy, Function() oProxy.Requests.Count > 0)
            Assert.Equal({"xmlgw.companieshouse.gov.uk:443"}, oProxy.Requests)
        End Using
        Using cn As New SqliteConnection("Data Source=" & sDB), cmd As New SqliteCommand("SELECT SubmissionNO FROM SubmissionNo", cn)
            cn.Open()
            ' 1 is the submission number stored after one check of the pending row.
            Assert.Equal(1L, CLng(cmd.ExecuteScalar()))
        End Using
    End Sub
End Class
