Imports System.IO

''' <summary>
''' Sub Main as 001's clsSystemManager runs it: GetCommandLine reads the arguments in pairs, and the
''' code they give is the exit code and the line WriteReturnFile leaves in OSBReturnFile.OSRF (in
''' TEMP, else the data folder; the child runs without TEMP, as on Linux).
''' </summary>
Public Class ModMainTests
    Const sControls = "Software\VB and VBA Program Settings\CM+\Controls"

    Private Function Run(sArgs As String, ByRef sReturnFile As String, Optional fPrepare As Action(Of String) = Nothing) As Integer
        Dim oChild As New ChildProgram
        Dim sData = Path.Combine(oChild.Home, "data")
        Directory.CreateDirectory(sData)
        SchemaDatabase.Make(Path.Combine(sData, "ClientDB09A.mdb"), "ClientDB09A")
        oChild.SetValues(sControls, "DataPath", sData)
        If fPrepare IsNot Nothing Then fPrepare(sData)
        Environment.SetEnvironmentVariable("TEMP", Nothing)
        Using oProxy = ChildProgram.RefusingProxy()
            Dim rc = oChild.Run(GetType(clsFileInfo).Assembly, String.Format(sArgs, sData), oProxy)
            sReturnFile = File.ReadAllText(Path.Combine(sData, "OSBReturnFile.OSRF")).Trim()
            Return rc
        End Using
    End Function

    <Theory>
    <InlineData("", 1)>
    <InlineData("-s log -sc", 2)>
    Public Sub ArgumentsGiveTheirReturnCode(sArgs As String, iCode As Integer)
        Dim sReturnFile As String = Nothing
        Assert.Equal(iCode, Run(sArgs, sReturnFile))
        Assert.Equal(CStr(iCode), sReturnFile)
    End Sub

    ''' <summary>A parameter file's line is read as the command line, and the file is deleted.</summary>
    <Fact>
    Public Sub ParamFileIsReadAsTheArgumentsAndDeleted()
        Dim sReturnFile As String = Nothing
        Dim sParams As String = Nothing
        Assert.Equal(2, Run("-pf {0}/args.txt", sReturnFile, Sub(d)
                                                                  sParams = Path.Combine(d, "args.txt")
                                                                  File.WriteAllText(sParams, "-s|log|-sc")
                                                              End Sub))
        Assert.Equal("2", sReturnFile)
        Assert.False(File.Exists(sParams))
    End Sub
End Class
