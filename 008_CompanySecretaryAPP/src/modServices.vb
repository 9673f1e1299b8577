''' <summary>
''' Adds, starts, deletes and moves services (jobs) for a client from the client screens. AddService
''' opens the entry dialog for the chosen service item and reads the new service reference numbers
''' back from it. It then shows a job start reminder, starts each new service through
''' StartServiceNow, or opens a workflow form. DeleteService and MoveService run a chain of checks
''' and confirmation prompts before one call into clsServiceManager, and stop at the first refusal.
''' AddService relies on General_SelectedClient being set, and every routine shows modal dialogs or
''' touches MDIMain, so calls belong on the UI thread.
''' </summary>
Module modServices

    ''' <summary>
    ''' Returns True only when the dialog closed with OK and produced a service reference number;
    ''' what happens at the later start, reminder or workflow step does not change it. frmCR or
    ''' frmPM supplies display values, and when both are Nothing the function returns False at once.
    ''' PeriodEnding lets a service the selected client already has be added again.
    ''' </summary>
    Public Function AddService(ByRef frmCR As frm_CombRegister, ByRef frmPM As FrmPersonMaintain, ByRef pServiceItem As ClientManager_BLL.clsServiceItem, Optional ByVal PeriodEnding As Boolean = False) As Boolean
        'Add Service screen for selected type of service
        Dim pname As String
        ' Declared As Object so each case can assign a different form type. Members such as RefNo,
        ' ShowDialog and ServiceRefNo are therefore bound late at run time, and that binding
        ' ignores case, so DisplayName and displayname reach the same property. A form that lacks
        ' a member fails only when that line runs.
        Dim newform As Object
        Dim sItem As ClientManager_BLL.clsServiceItem = pServiceItem

        ' Payroll dialogs return up to four reference numbers, one per payroll schedule; all other
        ' dialogs return the single pServiceRefNo. A number above zero means that service was
        ' created.
        Dim pServiceRefNo As Long = 0
        Dim pServiceRefNoWDF As Long = 0
        Dim pServiceRefNoFort As Long = 0

        Dim pServiceRefNoLuna As Long = 0
        Dim pServiceRefNoMont As Long = 0

        Dim pWeekDate As Date = Nothing 'last day of week employees paid based on
        Dim pFortDate As Date = Nothing ' end date of previos week employee paid 
        Dim pLunaDate As Date = Nothing 'first date one week before the first stage startdate
        Dim pMontDate As Date = Nothing  'third date - end of the next month one week before the first stage startdate

        Dim pService As New ClientManager_BLL.clsService
        Dim pTask As ClientManager_BLL.absTask
        Dim pStartServiceNow As Boolean = False

        Dim pNoOfLicenses As Long = 0
        Dim pBreachedLicense As Boolean = False
        Dim pValidLicense As Boolean = False

        ' Set only from the company type text on frmCR, so a person record leaves it False. It
        ' changes the AP product name and is passed to the AP licence check.
        Dim pCharity As Boolean = False
        Dim serviceAdded As Boolean = False
        If frmCR Is Nothing And frmPM Is Nothing Then Exit Function
        ' Returns False without showing anything when the selected client already has this
        ' service, unless PeriodEnding forces a new one.
        If PeriodEnding OrElse Not ClientManager_BLL.clsServiceManager.ServiceExistsForClient(sItem, General_SelectedClient.RefNo) Then
            If sItem.Lanviria Then
                If frmCR IsNot Nothing Then
                    ' The type text is lower-cased first, so "Charitable Trust" matches
                    ' "charitable trust".
                    Select Case frmCR.MCompanyType.Text.ToLower
                        Case "charity incorporated", "charity unincorporated", "charitable trust"
                            pCharity = True
                        Case Else
                            pCharity = False
                    End Select
                End If
                ' Each case builds the product object for the licence check, sets pname for
                ' messages and creates the dialog only when CheckLicense succeeds. On failure
                ' newform stays unset and the code falls to the licence message branch below. A
                ' name not listed reaches Case Else and leaves pValidLicense False.
                Select Case sItem.ServiceName.ToLower
                    Case "vat"
                        Dim vprog As New ClientManager_BLL.clsProgramVAT

                        pname = "VAT"
                        Dim msg As String = ""
                        ' CheckLicense fills pNoOfLicenses and pBreachedLicense by reference;
                        ' those two values choose which message the failure branch shows.
                        pValidLicense = ClientManager_BLL.clsClientM.CheckLicense(vprog, pNoOfLicenses, pBreachedLicense, msg)
                        If pValidLicense Then
                            newform = New frmVAT

                            newform.m_ServiceItem = pServiceItem
                        Else
                            Exit Select
                        End If
                    Case "sa100"
                        Dim taxprog100 As New ClientManager_BLL.clsProgramTAX

                        ' The three personal tax cases share one product type and differ only in
                        ' the Assessment string and the dialog created.
                        taxprog100.Assessment = "100"
                        pname = "Personal Tax"
                        Dim msg As String = ""
                        pValidLicense = ClientManager_BLL.clsClientM.CheckLicense(taxprog100, pNoOfLicenses, pBreachedLicense, msg)
                        If pValidLicense Then
                            newform = New frmSA100
                        Else
                            Exit Select
                        End If
                    Case "sa800"
                        Dim taxprog100 As New ClientManager_BLL.clsProgramTAX
                        taxprog100.Assessment = "800"
                        pname = "Personal Tax"
                        Dim msg As String = ""
                        pValidLicense = ClientManager_BLL.clsClientM.CheckLicense(taxprog100, pNoOfLicenses, pBreachedLicense, msg)
                        If pValidLicense Then
                            newform = New frmSA800
                        Else
                            Exit Select
                        End If
                    Case "sa900"
                        Dim taxprog100 As New ClientManager_BLL.clsProgramTAX
                        taxprog100.Assessment = "900"
                        pname = "Personal Tax"
                        Dim msg As String = ""
                        pValidLicense = ClientManager_BLL.clsClientM.CheckLicense(taxprog100, pNoOfLicenses, pBreachedLicense, msg)
                        If pValidLicense Then
                            newform = New frmSA900
                        Else
                            Exit Select
                        End If
                    Case "ap", "accounts production"
                        ' Both spellings are normalised to "AP" on the item before the dialog uses
                        ' it.
                        sItem.ServiceName = "AP"
                        Dim apProg As New ClientManager_BLL.clsProgramAP

                        If pCharity Then
                            pname = "Accounts Production (Charities)"

                        Else
                            pname = "Accounts Production"
                        End If
                        Dim msg As String = ""
                        pValidLicense = ClientManager_BLL.clsClientM.CheckLicense(apProg, pNoOfLicenses, pBreachedLicense, msg, pCharity)
                        If pValidLicense Then
                            newform = New frmAP
                            newform.ischarity = pCharity
                            If frmCR IsNot Nothing Then
                                newform.DisplayName = frmCR.tb_CompanyName.Text
                                newform.DisplayType = frmCR.MCompanyType.Text
                                ' "  /  /" is the text of an empty date mask, so only filled-in
                                ' dates are passed on. The year end is also skipped when it is
                                ' blank or empty.
                                If Not frmCR.tb_LastAccountsMadeUpTo.Text.Equals("  /  /") Then newform.lastaccountsmadeupto = frmCR.tb_LastAccountsMadeUpTo.Text
                                If Not frmCR.tb_NextAccountsMadeUpTo.Text.Equals("  /  /") Then newform.nextaccountsmadeupto = frmCR.tb_NextAccountsMadeUpTo.Text
                                If frmCR.tb_YearEndDate.Text.Equals("  /") OrElse String.IsNullOrEmpty(frmCR.tb_YearEndDate.Text) Then
                                Else
                                    newform.yearend = frmCR.tb_YearEndDate.Text
                                End If
                            Else
                                ' Trim strips the outer spaces left by empty parts; for example ""
                                ' & " " & "Ann" & " " & "Lee" gives "Ann Lee".
                                newform.displayname = Trim(frmPM.MTitle.Text & " " & frmPM.tb_Forenames.Text & " " & frmPM.tb_Surname.Text)
                                newform.displaytype = frmPM.cboEntityType.Text
                            End If
                        End If
                    Case "ct600"
                        Dim ctProg As New ClientManager_BLL.clsProgramCT
                        ' The stored CT password is copied onto the product before the licence
                        ' check reads it.
                        ctProg.CTPassword = ClientManager_BLL.clsClientM.CTPassword
                        pname = "Corporation Tax"
                        Dim msg As String = ""
                        pValidLicense = ClientManager_BLL.clsClientM.CheckLicense(ctProg, pNoOfLicenses, pBreachedLicense, msg)
                        If pValidLicense Then
                            newform = New frmCT600
                            If frmCR IsNot Nothing Then
                                newform.DisplayName = frmCR.tb_CompanyName.Text
                                newform.DisplayType = frmCR.MCompanyType.Text
                                If Not frmCR.tb_LastAccountsMadeUpTo.Text.Equals("  /  /") Then newform.lastaccountsmadeupto = frmCR.tb_LastAccountsMadeUpTo.Text
                                If Not frmCR.tb_NextAccountsMadeUpTo.Text.Equals("  /  /") Then newform.nextaccountsmadeupto = frmCR.tb_NextAccountsMadeUpTo.Text
                                If frmCR.tb_YearEndDate.Text.Equals("  /") OrElse String.IsNullOrEmpty(frmCR.tb_YearEndDate.Text) Then
                                Else
                                    newform.yearend = frmCR.tb_YearEndDate.Text
                                End If
                            Else
                                newform.displayname = Trim(frmPM.MTitle.Text & " " & frmPM.tb_Forenames.Text & " " & frmPM.tb_Surname.Text)
                                newform.displaytype = frmPM.cboEntityType.Text
                            End If
                        Else
                            Exit Select
                        End If
                    Case "p11d"
                        Dim p11dprog As New ClientManager_BLL.clsProgramP11D

                        pname = "P11D"
                        Dim msg As String = ""
                        pValidLicense = ClientManager_BLL.clsClientM.CheckLicense(p11dprog, pNoOfLicenses, pBreachedLicense, msg)
                        If pValidLicense Then
                            newform = New frmP11D
                            If frmCR IsNot Nothing Then
                                newform.DisplayName = frmCR.tb_CompanyName.Text
                            Else
                                newform.DisplayName = Trim(frmPM.MTitle.Text & " " & frmPM.tb_Forenames.Text & " " & frmPM.tb_Surname.Text)
                            End If
                        Else
                            Exit Select
                        End If


                    Case "payroll"
                        Dim payProg As New ClientManager_BLL.clsProgramPayroll

                        pname = "Payroll"
                        Dim msg As String = ""
                        pValidLicense = ClientManager_BLL.clsClientM.CheckLicense(payProg, pNoOfLicenses, pBreachedLicense, msg)
                        If pValidLicense Then
                            newform = New frmPayroll
                        Else
                            Exit Select
                        End If

                    Case "accounts plus"
                        Dim accProg As New ClientManager_BLL.clsProgramCompac

                        pname = "Accounts Plus"
                        Dim msg As String = ""
                        pValidLicense = ClientManager_BLL.clsClientM.CheckLicense(accProg, pNoOfLicenses, pBreachedLicense, msg)
                        If pValidLicense Then
                            newform = New frmAccountsPlus
                            If frmCR IsNot Nothing Then
                                ' Accounts Plus receives the client reference text rather than a
                                ' display name.
                                newform.ClientID = frmCR.tb_ClientRef.Text
                            Else
                                newform.clientid = frmPM.tb_Reference.Text
                            End If
                        Else
                            Exit Select
                        End If

                    ' No licence check is made here. pValidLicense is set directly, and the annual
                    ' return and incorporation dates are copied from frmCR only when IsDate
                    ' accepts their text.
                    Case "company secretarial"
                        pValidLicense = True
                        newform = New frmCoSec
                        If IsDate(frmCR.tb_Next_AR_MadeUpTo.Text) = True Then newform.NextAnnualReturnMadeUptoDate = frmCR.tb_Next_AR_MadeUpTo.Text
                        If IsDate(frmCR.tb_Next_AR_Due.Text) = True Then newform.NextAnnualReturnDueDate = frmCR.tb_Next_AR_Due.Text
                        If IsDate(frmCR.tb_DateOfIncorporation.Text) = True Then newform.IncorporationDate = frmCR.tb_DateOfIncorporation.Text
                    Case Else
                End Select
            Else 'non-lanviria service
                ' Non-Lanviria services need no licence; PeriodYearEnd picks the form that takes a
                ' period.
                pValidLicense = True
                If sItem.PeriodYearEnd Then
                    newform = New frmNonLanviriaPeriod
                Else
                    newform = New frmNonLanviria
                End If
                ' Both form variants receive the service name and the item itself.
                newform.ServiceName = sItem.ServiceName
                newform.ServiceItem = sItem
            End If
            If pValidLicense Then
                ' Ties the new service to the selected client before the dialog opens.
                newform.RefNo = General_SelectedClient.RefNo
                Dim res As Integer
                ' The result is kept as an integer, and every output property is read before the
                ' form is disposed and released.
                res = CInt(newform.ShowDialog)
                ' Payroll reads four reference numbers and four schedule dates from the dialog;
                ' every other service reads only ServiceRefNo.
                If sItem.Lanviria AndAlso sItem.ServiceName.ToLower = "payroll" Then
                    pServiceRefNoWDF = newform.ServiceRefNoWeek
                    pServiceRefNoFort = newform.ServiceRefNoFort
                    pServiceRefNoLuna = newform.ServiceRefNoLuna
                    pServiceRefNoMont = newform.ServiceRefNoMont
                    'New New Code---20100201
                    pWeekDate = newform.WeekDate
                    pFortDate = newform.FortDate
                    pLunaDate = newform.LunaDate
                    pMontDate = newform.MontDate
                Else
                    pServiceRefNo = newform.ServiceRefNo
                End If
                ' The choice made in the dialog decides between deferring with a reminder and
                ' starting now.
                pStartServiceNow = newform.StartServiceNow
                newform.Dispose()
                newform = Nothing ' 08 Apr 08 - trying to get form to unload properly to release resources
                ' Any result other than OK leaves serviceAdded False and skips all starting.
                If res = System.Windows.Forms.DialogResult.OK Then
                    ' A dialog that returned OK but created no reference number counts as not
                    ' added.
                    If pServiceRefNo > 0 OrElse pServiceRefNoWDF > 0 OrElse pServiceRefNoFort <> 0 OrElse pServiceRefNoLuna > 0 OrElse pServiceRefNoMont > 0 Then 'New New COde----20100201


                        serviceAdded = True
                        ' When deferred, payroll schedules get nothing here. Other services open
                        ' frmTask as a Job Start Reminder built from the service's matching task,
                        ' so the user can schedule the start.
                        If Not pStartServiceNow Then 'Defer'
                            If sItem.Lanviria AndAlso sItem.ServiceName.ToLower = "payroll" Then
                                'Do nothing

                                'New 201100201
                            Else
                                'Non lanviria service or not payroll
                                pService.Load(pServiceRefNo)
                                pTask = ClientManager_BLL.clsServiceManager.GetMatchingTaskForService(pService)
                                Dim bll As New ClientManager_BLL.ClientStoreBLL

                                Dim newfrm As New frmTask
                                newfrm.TheSchedule = Nothing
                                newfrm.FormCaption = "Job Start Reminder"
                                newfrm.ServiceReminder = True
                                newfrm.ClientRefNo = General_SelectedClient.RefNo
                                If frmCR IsNot Nothing Then
                                    newfrm.ClientID = frmCR.tb_ClientRef.Text
                                Else
                                    newfrm.ClientID = frmPM.tb_Reference.Text
                                End If

                                newfrm.Task = pTask
                                newfrm.Defer = Not pStartServiceNow
                                newfrm.ShowDialog()
                                newfrm.Dispose()
                                newfrm = Nothing
                            End If
                        ElseIf sItem.Lanviria AndAlso sItem.ServiceName.ToLower = "payroll" Then
                            ' Each payroll schedule that was created starts on its own date; a
                            ' weekly schedule, for example, gets its first stage deadline set to
                            ' WeekDate.
                            If pServiceRefNoWDF > 0 Then StartServiceNow(pServiceRefNoWDF, pWeekDate, sItem)
                            If pServiceRefNoFort > 0 Then StartServiceNow(pServiceRefNoFort, pFortDate, sItem)
                            If pServiceRefNoLuna > 0 Then StartServiceNow(pServiceRefNoLuna, pLunaDate, sItem)
                            If pServiceRefNoMont > 0 Then StartServiceNow(pServiceRefNoMont, pMontDate, sItem)
                        Else
                            ' Starts at once with today's date when the user's Search value is 0
                            ' or COSEC_License is not active. Otherwise frmServiceWorkflow opens
                            ' on a freshly loaded copy of the service, with today as its initial
                            ' start date.
                            If ClientManager_BLL.ClsUser.SystemUser.Search = 0 OrElse Not COSEC_License.Active Then
                                StartServiceNow(pServiceRefNo, Now.Date, sItem)
                            Else
                                'Start the workflow
                                Dim frmWorkflow As New frmServiceWorkflow
                                Dim svc As New ClientManager_BLL.clsService
                                svc.Load(pServiceRefNo)
                                frmWorkflow.Service = svc
                                frmWorkflow.InitialStartDate = Date.Today
                                frmWorkflow.ShowDialog()
                                frmWorkflow.Dispose()
                            End If
                        End If
                    End If
                End If
            Else
                ' frmLicenseLimitReached appears only when the limit was breached and zero
                ' licences were reported. A breach with licences left shows nothing, and a failure
                ' without a breach reports the product as not registered.
                If pBreachedLicense Then
                    If pNoOfLicenses = 0 Then
                        Dim frm As New frmLicenseLimitReached
                        frm.Product = pname
                        frm.ShowDialog()
                        frm.Dispose()
                    End If
                Else
                    MsgBox(pname & " is not registered")
                End If
            End If
        End If
        Return serviceAdded
    End Function
    ''' <summary>
    ''' Loads the service and takes the item's default job stages, then fixes the first stage's
    ''' deadline at pStageStartDate. It recalculates the other stages' dates from index 0, creates
    ''' the job stages and tasks, and starts the service with its matching task. With no default
    ''' stages nothing is created or started. Exceptions are rethrown to the caller.
    ''' </summary>
    Function StartServiceNow(ByVal pServiceRefNo As Long, ByVal pStageStartDate As Date, ByRef pServiceItem As ClientManager_BLL.clsServiceItem) As Boolean
        Dim obj As New ClientManager_BLL.clsService
        Dim defaultStages As List(Of ClientManager_BLL.clsDefaultJobStage)
        Dim pTask As ClientManager_BLL.absTask

        Dim pStartServiceFlag As Boolean = False
        Try
            obj.Load(pServiceRefNo)
            defaultStages = ClientManager_BLL.clsServiceManager.GetDefaultJobStages(pServiceItem)
            'start service set start date to today

            If defaultStages.Count > 0 Then
                'Get the defaultstages and update the first stage deadline date to the stage start date'
                'Call routine to recalc stage Relativedates From Stage 1
                'Then create the job stages and tasks with the recalculated dates
                defaultStages(0).DeadlineDate = pStageStartDate
                ClientManager_BLL.clsServiceManager.RecalculateDefaultStagesDatesAndDays(0, defaultStages)
                ClientManager_BLL.clsServiceManager.CreateInitialJobStagesAndTasks(obj, defaultStages)

                pTask = ClientManager_BLL.clsServiceManager.GetMatchingTaskForService(obj)
                ' The service itself starts on Date.Today even when pStageStartDate is a payroll
                ' schedule date; only the stage deadlines follow that date.
                obj.Start(pTask, Date.Today)
            End If
        Catch ex As Exception
            pStartServiceFlag = False
            Throw
        End Try
        Return pStartServiceFlag
    End Function
    ''' <summary>
    ''' Returns True only when clsServiceManager.DeleteService reports success. Each check can stop
    ''' the delete in this order: a timesheet entry, a found status, a refused completeness prompt,
    ''' then Cancel on the diary prompt.
    ''' </summary>
    Function DeleteService(ByVal pService As ClientManager_BLL.clsService) As Boolean
        Dim ok As Boolean = False
        Dim pDeleteServiceFlag As Boolean = True
        Dim status As Long = -1

        Dim si As New ClientManager_BLL.clsServiceItem
        Dim dt As DataTable
        Dim pDeleteDiaryEntries As Boolean = False
        Dim pNumDiaryEntries As Long = 0
        Dim pMessage As String = String.Empty
        si.Load(pService.ServiceRefNo)
        ' A service already on a timesheet is never deleted; the user only sees a message.
        If Not ClientManager_BLL.clsServiceManager.IsServiceOnATimesheet(pService) Then
            ' VAT and non-Lanviria services skip the status lookup, so dt stays Nothing, status
            ' stays -1 and the check below does not block them.
            If si.Lanviria And pService.Name.ToLower <> "vat" Then
                dt = ClientManager_BLL.clsClientM.GetServiceStatus(pService)
            End If
            If Not dt Is Nothing Then
                ' FindStatus looks for an entry for the service's year. Any value of 0 or above
                ' blocks the delete, while -1 lets it go on.
                status = ClientManager_BLL.clsServiceManager.FindStatus(dt, pService.Year)
            End If
            If status >= 0 Then
                MsgBox("The job cannot be deleted.", MsgBoxStyle.Information, "Delete Job")
                pDeleteServiceFlag = False
            End If

            If pDeleteServiceFlag Then
                ' A complete service, or one with some stages complete, needs an explicit Yes
                ' before the delete continues.
                If pService.Complete OrElse ClientManager_BLL.clsServiceManager.IsServicePartiallyComplete(pService) Then
                    If MsgBox("The job is, or the stages associated with it are, complete." & vbNewLine & _
                        "Continue with delete?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Delete Job") = MsgBoxResult.Yes Then
                        pDeleteServiceFlag = True

                    Else
                        pDeleteServiceFlag = False
                    End If


                End If
                If pDeleteServiceFlag Then
                    ' No prompt appears when there are no linked diary entries, and they are then
                    ' kept. Otherwise Yes deletes them with the job, No keeps them, and Cancel
                    ' stops the delete.
                    pNumDiaryEntries = ClientManager_BLL.clsServiceManager.CountDeadlinesAssociatedWithService(pService)
                    If pNumDiaryEntries > 0 Then
                        If pNumDiaryEntries = 1 Then
                            pMessage = "The diary has an entry that may relate to this job." & vbNewLine & _
                             "Delete the diary entry?"
                        Else
                            pMessage = "The diary has entries that may relate to this job." & vbNewLine & _
                             "Delete the diary entries?"

                        End If
                        Select Case MsgBox(pMessage, vbYesNoCancel + MsgBoxStyle.Question, "Delete Job")
                            Case MsgBoxResult.Yes
                                pDeleteServiceFlag = True
                                pDeleteDiaryEntries = True
                            Case MsgBoxResult.No
                                pDeleteServiceFlag = True
                                pDeleteDiaryEntries = False
                            Case MsgBoxResult.Cancel
                                pDeleteServiceFlag = False

                        End Select
                    End If
                End If
                If pDeleteServiceFlag Then
                    ok = ClientManager_BLL.clsServiceManager.DeleteService(pService, pDeleteDiaryEntries)
                End If
            End If
        Else
            MsgBox("You cannot delete the job, it has been added to a timesheet.", MsgBoxStyle.Information, "Delete Job")
        End If

        si = Nothing
        ' The main window is synchronised on every path, including refusals and failures.
        MDIMain.SYNC()
        Return ok
    End Function

    ''' <summary>
    ''' Returns False for the listed non-company entity types and True for anything else, including
    ''' unknown text. For example "Limited" gives True, while "trust" is upper-cased to "TRUST" and
    ''' gives False.
    ''' </summary>
    Function IsCHFilingType(ByVal pType As String) As Boolean
        Dim result As Boolean = False
        Try
            Select Case pType.ToUpper
                Case "INDIVIDUAL", "SOLE TRADER", "PARTNERSHIP", "TRUST", "OTHER", "CHARITABLE TRUST", "CHARITY UNINCORPORATED"
                    result = False
                Case Else
                    result = True
            End Select
        Catch ex As Exception
            ' Input that throws, such as a Nothing pType on ToUpper, is treated as not a filing
            ' type.
            result = False
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Returns True when the requested move, or the whole multi-job move, succeeded. False means
    ''' the user declined at a prompt or a move step failed.
    ''' </summary>
    Function MoveService(ByVal pFromClientRefNo As Long, ByVal pFromClientName As String, ByVal pToClientRefNo As Long, ByVal pToClientName As String, ByVal pServiceRefNo As Long, ByVal BackedUp As Boolean) As Boolean
        Dim ok As Boolean = False
        Dim pCh As Boolean = False
        Dim pMoveMultiple As Boolean = False
        ' BackedUp skips the backup warning; otherwise OK continues and Cancel ends with False.
        If BackedUp OrElse MsgBox("It is advisable that you back-up your data before attempting to move jobs." & vbNewLine & vbNewLine & "Please click Cancel if you wish to do this now." & vbNewLine & vbNewLine & "Do you want to continue with the job move?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.Critical, "Move Job Warning (backup)") = MsgBoxResult.Ok Then
            pCh = True
        End If
        If pCh Then
            pCh = False
            ' When the source client has timesheets, the single-job move is replaced by moving
            ' every job, and pServiceRefNo is ignored.
            If ClientManager_BLL.clsServiceManager.HasTimeSheets(pFromClientRefNo) Then
                If MsgBox(String.Format("Client '{0}' has timesheets: all the jobs will be moved in one procedure to client '{1}'.", pFromClientName, pToClientName) & vbNewLine & vbNewLine & "This action is irreversable: are you sure you want to continue?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.Critical, "Move Job Warning (unbilled timesheets)") = MsgBoxResult.Ok Then
                    pCh = True
                    pMoveMultiple = True
                End If
            Else
                If MsgBox(String.Format("Move job from client '{0}' to  client '{1}', are you sure you want to continue?", pFromClientName, pToClientName), MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "Move Job Check") = MsgBoxResult.Ok Then
                    pCh = True
                End If
            End If
            ' Lets the closed message box repaint before the long move begins.
            Application.DoEvents()
            If pCh Then
                If pMoveMultiple Then
                    Application.UseWaitCursor = True
                    MDIMain.Cursor = Cursors.WaitCursor
                    Dim jobs As List(Of ClientManager_BLL.clsService) = ClientManager_BLL.clsServiceManager.GetServicesForClient(pFromClientRefNo)
                    ' Only the first instance of each service is moved, by its RefNo.
                    Dim filteredjobs As List(Of ClientManager_BLL.clsService) = ClientManager_BLL.clsServiceManager.GetFirstInstanceOfEachService(jobs)
                    ' An empty or missing list leaves ok False and shows no message.
                    If filteredjobs IsNot Nothing AndAlso filteredjobs.Count > 0 Then
                        For Each job As ClientManager_BLL.clsService In filteredjobs
                            ok = ClientManager_BLL.clsServiceManager.MoveServiceTo(pFromClientRefNo, pToClientRefNo, job.RefNo)
                            ' Stops at the first failure; jobs already moved stay with the new
                            ' client.
                            If Not ok Then Exit For
                        Next
                        ' Timesheets and invoices move only after every job has moved.
                        If ok Then
                            ok = ClientManager_BLL.clsServiceManager.MoveTimeSheetsAndInvoicesTo(pFromClientRefNo, pToClientRefNo)
                            If Not ok Then
                                ' The cursor is reset before the message box so the error is not
                                ' shown under a wait cursor; the lines after the block reset it
                                ' again on every path.
                                MDIMain.Cursor = Cursors.Default
                                Application.UseWaitCursor = False
                                MsgBox("Move timesheets and invoices section of the move multiple jobs process has errored. Please contact Lanviria.", MsgBoxStyle.Critical, "Move Job")
                            End If
                        Else
                            MDIMain.Cursor = Cursors.Default
                            Application.UseWaitCursor = False
                            MsgBox("Move multiple jobs process has errored. Please contact Lanviria.", MsgBoxStyle.Critical, "Move Job")
                        End If

                    End If
                    Application.DoEvents()
                    MDIMain.Cursor = Cursors.Default
                    Application.UseWaitCursor = False
                Else
                    Application.UseWaitCursor = True
                    MDIMain.Cursor = Cursors.WaitCursor
                    ' Moves only the requested service.
                    ok = ClientManager_BLL.clsServiceManager.MoveServiceTo(pFromClientRefNo, pToClientRefNo, pServiceRefNo)
                    If Not ok Then
                        MDIMain.Cursor = Cursors.Default
                        Application.UseWaitCursor = False
                        MsgBox("Move job process has errored. Please contact Lanviria.", MsgBoxStyle.Critical, "Move Job")
                    End If
                    Application.DoEvents()
                    MDIMain.Cursor = Cursors.Default
                    Application.UseWaitCursor = False
                End If
            End If
        End If
        Return ok
    End Function
End Module
