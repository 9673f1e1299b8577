''' <summary>
''' Shows the template paths held by MDIComms.Context.TemplateHandler and lets the user change its
''' payroll output path. On load the master and payroll template paths go into disabled text boxes,
''' so only the output path can be edited, by typing or through the folder browser. Apply first runs
''' the folder check, which may create the folder after asking the user, and only on success writes
''' the path to the handler and saves it. Each handler shows errors in a message box instead of
''' raising them.
''' </summary>
Public Class frmSettings

    Private Sub btn_Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Apply.Click
        'Save the output path for payroll
        Try
            'Check that the specified path exists
            'Create it if not (permissions exceptions may be triggered)
            If CheckAndCreate(tb_PayrollOutputPath.Text) = True Then
                'If connected to a database, make sure to save it...
                MDIComms.Context.TemplateHandler.OutputPath = tb_PayrollOutputPath.Text
                ' Save runs after OutputPath is set, so the new value is the one saved.
                MDIComms.Context.TemplateHandler.Save()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Try
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub



    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            tb_MasterTemplatePath.Text = MDIComms.Context.TemplateHandler.MasterPath
            tb_PayrollTemplatePath.Text = MDIComms.Context.TemplateHandler.SpecificPath
            tb_MasterTemplatePath.Enabled = False
            tb_PayrollTemplatePath.Enabled = False
            tb_PayrollOutputPath.Text = MDIComms.Context.TemplateHandler.OutputPath
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the folder already exists or the user agrees and it is created, and False
    ''' when the user declines or any error occurs. One trailing backslash is dropped first, so
    ''' "C:\Pay\" is checked as "C:\Pay".
    ''' </summary>
    Private Function CheckAndCreate(ByVal pPath As String) As Boolean
        Dim vBooResponse As Boolean = False
        Try
            Dim vTmpPath As String
            vTmpPath = pPath
            'Ensure the last character is not a "\"
            If pPath.EndsWith("\") Then vTmpPath = pPath.Substring(0, pPath.Length - 1)

            'Check if the directory exists
            If (My.Computer.FileSystem.DirectoryExists(vTmpPath) = False) Then

                If MsgBox(vTmpPath & vbCrLf & "Does not exist! Would you like to create it?", MsgBoxStyle.YesNo, "Paths") = MsgBoxResult.Yes Then
                    My.Computer.FileSystem.CreateDirectory(vTmpPath)
                    vBooResponse = True
                End If
            Else
                'Yes exists! 
                vBooResponse = True
            End If
        Catch ex As Exception
            vBooResponse = False
            MsgBox(ex.Message)
        End Try

        Return vBooResponse
    End Function

    Private Sub btn_ChoosePayrollOutputPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ChoosePayrollOutputPath.Click
        ' The trimmed current text becomes the browser's starting folder.
        tb_PayrollOutputPath.Text = BrowseFor("Please select or create the Payroll output path for this company", tb_PayrollOutputPath.Text.Trim)
    End Sub

    Private Function BrowseFor(ByVal pDescription As String, ByVal pPath As String) As String
        Dim vResponse As String = ""
        With FolderBrowserDialog
            .Description = pDescription
            .SelectedPath = pPath
            .ShowDialog()
            ' The ShowDialog result is not checked, so closing without choosing keeps SelectedPath
            ' as passed in and returns it trimmed.
            If String.IsNullOrEmpty(.SelectedPath.Trim) = False Then vResponse = .SelectedPath.Trim
        End With
        Return vResponse
    End Function

End Class
