' Hosts the MDI shell window. On load it builds the program context and its log-file, company and
' template handlers through ContextFactory, then shows the linked program's list form. The
' settings context named "KComms" supplies LinkedProgram, which selects every other context, so
' the settings load first. The company context must exist before the template context, which takes
' it as an argument. Button-bar clicks are routed by key to the program context (select, deselect,
' selection check) or open dialogs for template management, printing and settings. An add-in
' install check reads VB registry settings to decide whether to hide the install button or launch
' its setup.
Imports System.IO
Imports System.Windows.Forms
Imports AEShared


Public Class MDIComms
    Private m_Comms As absApplicationSettings
    Private m_ContextFactory As ContextFactory = New ContextFactory()
    ''' <summary>
    ''' Stays Nothing if loading fails, in which case every button click is ignored.
    ''' </summary>
    Private ProgramContext As IContext
    Private LogfileContext As absKLogFile
    Private TemplateContext As absTemplates
    Private CompanyContext As absCompany

    ''' <summary>
    ''' Exposes the program context built on load; it is Nothing before load and after the form
    ''' closes.
    ''' </summary>
    Public ReadOnly Property Context() As IContext
        Get
            Return ProgramContext
        End Get
    End Property

#Region " IDisposable Members "
    ''' <summary>
    ''' Only drops the form's references to the contexts and the factory; Dispose is not called on
    ''' any of them here.
    ''' </summary>
    Private Sub MDIComms_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If m_Comms IsNot Nothing Then m_Comms = Nothing
        If m_ContextFactory IsNot Nothing Then m_ContextFactory = Nothing
        If ProgramContext IsNot Nothing Then ProgramContext = Nothing
        If LogfileContext IsNot Nothing Then LogfileContext = Nothing
        If TemplateContext IsNot Nothing Then TemplateContext = Nothing
        If CompanyContext IsNot Nothing Then CompanyContext = Nothing
    End Sub

#End Region

    Private Sub MDIComms_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' The database password is set before any context is created, because the contexts read
        ' the program databases through Dac.
        Try
            'pass in the String needed to decrypt the program databases
            QuameRia.Dac.SetPassword("YOUR_DATABASE_PASSWORD", "test")

            ' LinkedProgram, read from these settings after Get_EnvironmentLinks runs, decides
            ' which program, log-file, company and template contexts the factory returns.
            m_Comms = m_ContextFactory.GetSettingsContext("KComms")
            ' A non-numeric registry value throws inside WordAddInLoaded and ends the application
            ' through the handler below.
            If WordAddInLoaded() Then
                mdiButtonBar.Groups("grpControl").Items("btnword").Visible = False
            End If

            m_Comms.Get_EnvironmentLinks()

            ProgramContext = m_ContextFactory.GetContext(m_Comms.LinkedProgram)
            ' On a PayrollContext this setter also points Dac.DataPath at the linked data and may
            ' switch it to a VirtualStore path.
            ProgramContext.ApplicationSettings = m_Comms

            LogfileContext = m_ContextFactory.GetLogFileContext(m_Comms.LinkedProgram)
            CompanyContext = m_ContextFactory.GetCompanyContext(m_Comms.LinkedProgram, m_Comms)

            ' The company context is built first because the template context receives it.
            TemplateContext = m_ContextFactory.GetTemplateContext(m_Comms.LinkedProgram, m_Comms, CompanyContext)
            ProgramContext.LogfileHandler = LogfileContext
            ProgramContext.TemplateHandler = TemplateContext
            ProgramContext.Company = CompanyContext

            ' Shown last, because PayrollContext.Show reads the settings and company assigned
            ' above.
            ProgramContext.Show()

        Catch ex As Exception
            ' Any load failure shows the message with its stack trace and shuts the application
            ' down, since nothing can run without the contexts.
            MessageBox.Show(ex.Message & vbNewLine & vbNewLine & ex.StackTrace, "Lanviria Communications " & ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's key in lower case, so keys match regardless of case; clicks
    ''' do nothing while ProgramContext is Nothing.
    ''' </summary>
    Private Sub mdiButtonBar_ItemClick(ByVal sender As System.Object, ByVal e As Janus.Windows.ButtonBar.ItemEventArgs) Handles mdiButtonBar.ItemClick
        Dim TemplateFrm As frmTemplateManager = Nothing
        Dim SettingsFrm As frmSettings = Nothing
        ' ProgressFrm is created on every click but only shown when printing; the Finally block
        ' disposes it each time.
        Dim ProgressFrm As frmProgress = New frmProgress()

        Try
            If ProgramContext IsNot Nothing Then
                Select Case e.Item.Key.ToLower
                    Case "btnselectall"
                        If ProgramContext IsNot Nothing Then
                            ProgramContext.SelectAll()
                        End If
                    Case "btndeselectall"
                        If ProgramContext IsNot Nothing Then
                            ProgramContext.DeSelectAll()
                        End If
                    Case "btntemplatemanager"
                        TemplateFrm = New frmTemplateManager
                        With TemplateFrm
                            .SetVisualStyleManager(VisualStyleManager1)
                            .TemplateHandler = TemplateContext
                            ' Management True opens the template manager for editing templates;
                            ' the print branch sets it to False so the user picks one instead.
                            .Management = True
                            .ShowDialog()
                            .Close()
                            TemplateFrm.Dispose()
                            TemplateFrm = Nothing
                        End With
                    Case "btnprint"
                        ' Printing needs at least one ticked row; Selected scans the grid and
                        ' stops at the first ticked row it finds.
                        If ProgramContext.Selected Then
                            TemplateFrm = New frmTemplateManager
                            With TemplateFrm
                                .SetVisualStyleManager(VisualStyleManager1)
                                .TemplateHandler = TemplateContext
                                .Management = False
                                .ShowDialog()
                                ' The template path and context go to the progress form, which is
                                ' then shown modally, only after an OK result with a non-empty
                                ' path.
                                If .DialogResult = Windows.Forms.DialogResult.OK Then
                                    If Not String.IsNullOrEmpty(.SelectedTemplatePath) Then

                                        'must pass the above to print progress bar as a filter template


                                        ProgressFrm.TemplatePath = .SelectedTemplatePath
                                        ProgressFrm.ProgramContext = ProgramContext

                                        ProgressFrm.ShowDialog()
                                    Else
                                        MsgBox("No template selected!", MsgBoxStyle.Information, "Print Template.")
                                    End If
                                End If
                                .Close()
                            End With
                            TemplateFrm.Dispose()
                            TemplateFrm = Nothing
                        Else
                            MsgBox("You need to select at least one employee!", MsgBoxStyle.Information, "Print")
                        End If
                    Case "btnword"
                        ' Setup.exe beside the application is preferred; otherwise the path from
                        ' SetupExePath is tried.
                        If Not WordAddInLoaded() Then
                            Dim cfgPath As String = Path.Combine(Application.StartupPath, "Setup.exe")
                            If File.Exists(cfgPath) Then
                                System.Diagnostics.Process.Start(cfgPath, "/norestart")
                            Else
                                cfgPath = SetupExePath()

                                If File.Exists(cfgPath) Then
                                    System.Diagnostics.Process.Start(SetupExePath(), "/norestart")
                                Else
                                    MessageBox.Show("Unable to find the Word Setup install", "Missing Setup file", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If

                            End If

                            ' The button is hidden after the click even when no setup file was
                            ' found, and it only reappears when the form loads again.
                            mdiButtonBar.Groups("grpControl").Items("btnword").Visible = False
                        End If
                    Case "btnsetting"
                        SettingsFrm = New frmSettings
                        With SettingsFrm
                            .ShowDialog()
                            .Close()
                            SettingsFrm.Dispose()
                            SettingsFrm = Nothing
                        End With
                End Select
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lanviria Communications", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Forms disposed in their own branch were already set to Nothing, so this only
            ' disposes those left open by an exception; ProgressFrm is disposed on every click.
            If SettingsFrm IsNot Nothing Then
                SettingsFrm.Dispose()
                SettingsFrm = Nothing
            End If
            If TemplateFrm IsNot Nothing Then
                TemplateFrm.Dispose()
                TemplateFrm = Nothing
            End If
            If ProgressFrm IsNot Nothing Then
                ProgressFrm.Dispose()
                ProgressFrm = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads "Installed" from the VB per-user registry settings under CMWORD\controls. A missing
    ''' value defaults to "0", and 2 or more counts as installed. Exceptions, such as a non-numeric
    ''' value, are rethrown to the caller.
    ''' </summary>
    Private Function WordAddInLoaded() As Boolean
        Dim ReturnCode As Boolean = False
        Try
            If CInt(GetSetting("CMWORD", "controls", "Installed", "0")) < 2 Then
                If File.Exists(SetupExePath()) Then
                    ReturnCode = False
                End If
            Else
                ReturnCode = True
            End If
        Catch ex As Exception
            Throw
        End Try
        Return ReturnCode
    End Function

    ''' <summary>
    ''' Builds the path from the "exePath" registry setting, adding a trailing backslash when it is
    ''' absent. "D:\Tools" gives "D:\Tools\Setup.exe", and a missing setting gives "\Setup.exe".
    ''' </summary>
    Public Function SetupExePath() As String
        Dim exePath As String = GetSetting("CM+", "Controls", "exePath", "")

        If Not exePath.EndsWith("\") Then exePath += "\"
        Return (exePath + "Setup.exe")
    End Function

End Class
