' Stand-in for "Lanviria Zip.exe", another program of the suite that can't be had here, written from its callers
' (008's secured PDF and Word documents, General.Helpers). The zip work is SharpZipLib's. The callers that make a zip
' pass the password as the program encrypts it (clsEncryptor.EncryptRijndael(password, key)), those that extract one pass it as the
' user knows it: the zip's key is the encrypted password, which -x makes with the program's own encryptor.
'   -a <zip> <folder> <file> -p:<key>   writes <zip> holding <folder>\<file>, protected by the key
'   -x <zip> <folder> -p:<password>     extracts the files of <zip> into <folder>
Imports ICSharpCode.SharpZipLib.Zip

Module modMain

    Function Main(ByVal args As String()) As Integer
        ' The callers join the program's folder and name with a backslash, which Mono's file mapping opens but leaves
        ' in the folder it looks in for SharpZipLib: it is loaded from this program's own folder.
        Dim folder As String = IO.Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location.Replace("\"c, "/"c))
        AddHandler AppDomain.CurrentDomain.AssemblyResolve, Function(sender, e) Reflection.Assembly.LoadFrom(IO.Path.Combine(folder, New Reflection.AssemblyName(e.Name).Name & ".dll"))
        Return Run(args)
    End Function

    Private Function Run(ByVal args As String()) As Integer
        Dim password As String = args.Where(Function(a) a.StartsWith("-p:")).Select(Function(a) a.Substring(3)).FirstOrDefault()
        Dim paths As String() = args.Where(Function(a) Not a.StartsWith("-")).ToArray()
        Try
            Select Case args.FirstOrDefault()
                Case "-a"
                    Using zip As New ZipOutputStream(IO.File.Create(paths(0))) With {.Password = password}
                        zip.PutNextEntry(New ZipEntry(paths(2)) With {.DateTime = Date.Now})
                        Using file As IO.FileStream = IO.File.OpenRead(IO.Path.Combine(paths(1), paths(2)))
                            file.CopyTo(zip)
                        End Using
                    End Using
                Case "-x"
                    Dim key As String = Nothing
                    If password IsNot Nothing Then ClientManager_BLL.clsEncryptor.EncryptRijndael(password, key)
                    Call New FastZip() With {.Password = key}.ExtractZip(paths(0), paths(1), Nothing)
                Case Else
                    Console.Error.WriteLine("Usage: ""Lanviria Zip.exe"" -a <zip> <folder> <file> -p:<password> | -x <zip> <folder> -p:<password>")
                    Return 2
            End Select
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
            Return 1
        End Try
        Return 0
    End Function

End Module
