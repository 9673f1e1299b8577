Imports System.IO

''' <summary>
''' Test helper: runs a built program under Mono (MONO_IOMAP=all) with a HOME of its own (so a
''' registry of its own, filled beforehand) and an http_proxy on this machine, which sees the host
''' each HTTPS call asks for.
''' </summary>
Public Class ChildProgram
    Public ReadOnly Home As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    ''' <summary>Writes string values under HKEY_CURRENT_USER\sKey of the child's registry.</summary>
    Public Sub SetValues(sKey As String, ParamArray nameValues() As String)
        Dim sDir = Path.Combine(Home, ".mono", "registry", "CurrentUser", sKey.ToLowerInvariant().Replace("\", "/"))
        Directory.CreateDirectory(sDir)
        Dim oValues As New XElement("values")
        For i = 0 To nameValues.Length - 1 Step 2
            oValues.Add(New XElement("value", New XAttribute("name", nameValues(i)), New XAttribute("type", "string"), nameValues(i + 1)))
        Next
        oValues.Save(Path.Combine(sDir, "values.xml"))
    End Sub

    ''' <summary>
    '''   Runs the program of the assembly to its end, or until fDone holds (at most 30 s), and returns
    '''   its exit code. It starts from the build folder, where its references are, not from xunit's
    '''   shadow copy.
    ''' </summary>
    Public Function Run(oProgram As Reflection.Assembly, sArgs As String, oProxy As LocalHttpServer, Optional fDone As Func(Of Boolean) = Nothing) As Integer
        Dim psi As New ProcessStartInfo("mono", """" & New Uri(oProgram.CodeBase).LocalPath & """ " & sArgs) With {.UseShellExecute = False, .RedirectStandardError = True}
        psi.EnvironmentVariables("HOME") = Home
        psi.EnvironmentVariables("http_proxy") = oProxy.BaseUrl
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p = Process.Start(psi)
            p.StandardError.ReadToEndAsync() ' drained, so a long crash report never blocks the program
            If fDone IsNot Nothing Then LocalHttpServer.WaitFor(Function() fDone() OrElse p.HasExited, 30)
            If Not p.WaitForExit(If(fDone Is Nothing, 30000, 0)) Then p.Kill()
            p.WaitForExit()
            Return p.ExitCode
        End Using
    End Function

    ''' <summary>A proxy that refuses every tunnel, so the program's call ends there.</summary>
    Public Shared Function RefusingProxy() As LocalHttpServer
        Return New LocalHttpServer(Function(t) New LocalHttpServer.Reply With {.Status = 502, .Body = New Byte() {}})
    End Function
End Class
