' Works out which PSC filing forms to queue for a company's officers and builds readable change
' summaries from PSC change history. ProcessPSCEntity062017 turns a person key into that person's
' companies and calls ProcessPSCEntity2 once per company. ProcessPSCEntity2 classifies each PSC
' row with GetPSCForm, compares it against the latest logged row, and appends form actions to the
' caller's FormActions_O list through AddToFormActions and CreateStatementAsWell.
' AppendChangesColumn writes a text diff into each history row using ChangesToString. The
' class-level Message and WarningMessageBoolean are shared between calls, so a submission warning
' is shown at most once until WarningMessageBoolean is reset.
Imports Microsoft.VisualBasic.FileIO


Partial Public Class General_ChangesFactory

#Region "PSC Changes"

  ''' <summary>
  ''' Returns True when the PSC data on CS01 actions holds either a PSC notification plus a Company
  ''' statement notification, or a Company statement notification plus a Company statement
  ''' withdrawal. The flags are never reset between actions, so a pair may be split across two CS01
  ''' actions. For example, a Notification on one action and a Company StatementNotification on the
  ''' next gives True. "Linked" and "Statement" types are ignored, and an empty list gives False.
  ''' </summary>
  Private Function ConfirmationStatementIsPaperOnly(ByRef FormActions As List(Of General.FormAction)) As Boolean

    Dim FoundAllData As Boolean = False
    Dim PSCNotification As Boolean = False
    Dim CompanyNotification As Boolean = False
    Dim CompanyWithdrawal As Boolean = False

    For Each formAct As General.FormAction In FormActions
      If formAct.FormName = "CS01" AndAlso formAct.Form_CH_FilerFields.ContainsKey("ListOfPSCs") Then
        ' DirectCast throws if the stored value is not a List(Of CHFiler.PSCData).
        Dim PSCDataList = DirectCast(formAct.Form_CH_FilerFields("ListOfPSCs"), List(Of CHFiler.PSCData))
        For Each ChPSCData In PSCDataList
          Dim PSCData = ChPSCData.Data
          Select Case ChPSCData.DataType
            Case CHFiler.PSCDataType.Notification
              PSCNotification = True
            Case CHFiler.PSCDataType.StatementNotification
              Select Case PSCData("StatementType")
                Case "Company"
                  CompanyNotification = True
                Case "Linked", "Statement"
                  'nothing
              End Select
            Case CHFiler.PSCDataType.StatementWithdrawal
              Select Case PSCData("StatementType")
                Case "Company"
                  CompanyWithdrawal = True
                Case "Linked", "Statement"
              End Select
          End Select
          ' Checked after every item so the scan stops at the first complete pair. The Exit For
          ' only leaves the inner loop, which is why FoundAllData is tested again below.
          If PSCNotification AndAlso CompanyNotification Then
            FoundAllData = True
            Exit For
          End If
          If CompanyNotification AndAlso CompanyWithdrawal Then
            FoundAllData = True
            Exit For
          End If

        Next
      End If
      If FoundAllData Then
        Exit For
      End If
    Next
    Return FoundAllData
  End Function

  ''' <summary>
  ''' Fills a ChangeString column, adding it if absent. The first row is summarised on its own
  ''' through PSCRowToDictionary. Every later row is diffed against the row just before it, so the
  ''' text depends on the table's row order. A Nothing or empty table is left untouched.
  ''' </summary>
  Public Sub AppendChangesColumn(ByRef SpecificLog As DataTable)

    Dim i As Long
    Dim OrgRow As DataRow
    Dim WorkRow As DataRow
    Dim SpecificLogChanges As Dictionary(Of String, Object)
    Dim IsIndividual As Boolean

    If Not SpecificLog Is Nothing AndAlso SpecificLog.Rows.Count > 0 Then
      Dim ChangesString As String = String.Empty

      If Not SpecificLog.Columns.Contains("ChangeString") Then
        SpecificLog.Columns.Add("ChangeString", GetType(String))
      End If

      PSCRowToDictionary(SpecificLog(0), SpecificLogChanges)
      ' The individual-or-corporation choice is taken from the first row only and reused for every
      ' comparison below.
      IsIndividual = Not SpecificLog(0).Item("IsCorporation")
      If SpecificLogChanges.Count > 0 Then
        ChangesString = ChangesToString(SpecificLogChanges)
        SpecificLog(0).Item("ChangeString") = ChangesString
      End If

      If SpecificLog.Rows.Count > 1 Then
        For i = 1 To SpecificLog.Rows.Count - 1
          OrgRow = SpecificLog.Rows(i)
          WorkRow = SpecificLog.Rows(i - 1)
          ' SpecificLogChanges receives each diff. A row whose diff comes back empty gets no
          ' ChangeString assignment, so a newly added column stays DBNull there.
          PSCGetWhatChanged(OrgRow, WorkRow, SpecificLogChanges, IsIndividual, New ClientManager_BLL.CHFlags(), False)

          If SpecificLogChanges.Count > 0 Then
            ChangesString = ChangesToString(SpecificLogChanges)
            SpecificLog(i).Item("ChangeString") = ChangesString
          End If
        Next
      End If

    End If

  End Sub

  ''' <summary>
  ''' Joins the entries as "Key : Value" lines separated by CrLf, skipping companykey, officerkey
  ''' and personkey in any letter case. For example, {OfficerKey=5, Surname=Smith,
  ''' Nationality=British} gives "Surname : Smith" then a new line and "Nationality : British".
  ''' Lines follow the dictionary's enumeration order, and an empty dictionary gives String.Empty.
  ''' </summary>
  Private Function ChangesToString(ByVal Changes As Dictionary(Of String, Object)) As String
    Dim Result As String = String.Empty
    Dim i As Long = 0

    If Changes.Count > 0 Then
      For i = 0 To Changes.Count - 1
        If Changes.ElementAt(i).Key.ToLower <> "companykey" AndAlso Changes.ElementAt(i).Key.ToLower <> "officerkey" AndAlso Changes.ElementAt(i).Key.ToLower <> "personkey" Then
          If Result.Length = 0 Then
            Result = Changes.ElementAt(i).Key & " : " & Changes.ElementAt(i).Value
          Else
            Result = Result & vbCrLf & Changes.ElementAt(i).Key & " : " & Changes.ElementAt(i).Value
          End If
        End If
      Next
    End If

    Return Result
  End Function

  ''' <summary>
  ''' Returns False at once when all three keys are zero. Otherwise companies are gathered from
  ''' GetCVOfficers_ByOfficerRefno(PersonKey, 9) when CompanyRefno is 0, and the results of the
  ''' per-company calls are ORed together. FormActions_O accumulates across all companies.
  ''' </summary>
  Public Function ProcessPSCEntity062017(ByVal CompanyRefno As Long, ByVal OfficerKey As Long, ByVal PersonKey As Long,
                                     ByRef FormActions_O As List(Of General.FormAction),
                                     ByVal Confirmed As Boolean, ByVal JustCommit As Boolean,
                                     Optional SessionChanges As List(Of String) = Nothing,
                                     Optional ByRef PSCDownload As DataRow = Nothing,
                                     Optional ByRef OrgRow As DataRow = Nothing,
                                     Optional ByRef WorkRow As DataRow = Nothing) As Boolean


    Dim AnyFormAction As Boolean = False
    Dim PSCWorkFM As String = String.Empty
    Dim PSCWorkFMDescription As String = String.Empty
    Dim iTrace As Double

    Dim ClientBLL As New ClientManager_BLL.ClientStoreBLL
    Dim RDBLL As New ClientManager_BLL.CVOfficersBLL

    Dim data As New List(Of CHFiler.PSCData)
    Dim ListOfCompanyRefno As List(Of Integer)
    Dim PSCData As String = String.Empty

    iTrace = GetSetting("CM+", "Controls", "PMDebugPSC", "0")
    ' Cleared so a warning text from an earlier run is not reported again; ProcessPSCEntity2 sets
    ' it when the pending-submission prompt is shown.
    Message = ""
    If PersonKey = 0 AndAlso OfficerKey = 0 AndAlso CompanyRefno = 0 Then
      ProcessPSCEntity062017 = AnyFormAction
      Exit Function
    End If

    ListOfCompanyRefno = New List(Of Integer)


    If CompanyRefno = 0 Then
      Dim t = RDBLL.GetCVOfficers_ByOfficerRefno(PersonKey, 9)
      If t IsNot Nothing AndAlso t.Rows.Count > 0 Then
        For Each row As DataRow In t.Rows
          ' The companyid value is implicitly converted to Integer.
          ListOfCompanyRefno.Add(row.Item("companyid"))
        Next
      End If
    End If

    If ListOfCompanyRefno.Count > 0 Then
      For Each cm In ListOfCompanyRefno
        CompanyRefno = cm

        ' The Long keys are narrowed to Integer parameters here, so a value above Integer.MaxValue
        ' raises an OverflowException.
        If ProcessPSCEntity2(PersonKey, OfficerKey, CompanyRefno, FormActions_O, Confirmed, JustCommit) Then
          AnyFormAction = True
        End If
      Next
    End If

    ProcessPSCEntity062017 = AnyFormAction
    Exit Function


  End Function


  Private Function ProcessPSCEntity2(ByVal iPersonKey As Integer, ByVal iOfficerKey As Integer, ByVal iCompanyRefno As Integer, ByRef FormActions_O As List(Of General.FormAction),
                                    ByVal bConfirmed As Boolean, ByVal bJustCommit As Boolean,
                                    Optional ByRef PSCDownload As DataRow = Nothing,
                                    Optional ByRef OrgRow As DataRow = Nothing,
                                    Optional ByRef WorkRow As DataRow = Nothing) As Boolean

    ' Purpose : Process PSC data entry for a specific officer in one company

    ' Parameters:
    ' iPersonKey : The Personkey of the officer
    ' iOfficerKey: The specific officer record for this company
    ' iCompanyRefno: The company refno
    ' FormActions_O: An output of the form actions to be performed
    ' bConfirmed : EffectiveFromDTP is confirmed
    ' bJustCommit: No screen is opened just commit current and parent company
    '               the rationale here is to allow for resignation of secretary for
    '               this company and others.
    ' PSCDownload: A place holder to store PSC downloads from Companies House 
    '               site..not yet implemented

    Dim ClientBLL = New ClientManager_BLL.ClientStoreBLL

    Dim bAnyFormAction As Boolean = False
    Dim bIsIndividual As Boolean = False
    Dim bIsLLP As Boolean = False
    Dim bStatementAdded As Boolean = False

    Dim PSCWorkFM As String = String.Empty
    Dim PSCWorkFMDescription As String = String.Empty
    Dim FSRefno As Integer

    Dim dtPSC As DataTable
    Dim sForm As String
    Dim sCS01 As Dictionary(Of String, Object)
    Dim sChanges As Dictionary(Of String, Object)
    Dim data As New List(Of CHFiler.PSCData)
    Dim aData As CHFiler.PSCData
    Dim Cease As Date
    Dim CompareRow As DataRow
    Dim PSCSpecificLogs As DataTable
    Dim OkForm As Boolean
    Dim Ch As ClientManager_BLL.clsPSCCompanyHeader
    Dim changecease As Boolean = True
    Dim pdt As CHFiler.PSCDataType
    Dim PSCChanges As ClientManager_BLL.CHFlags
    Dim WorkOrgDifferent As ClientManager_BLL.CHFlags
    Dim IsStatementChanged As Boolean = False
    Dim ChangeWithStatement As Boolean = False


    ' A supplied WorkRow is copied into a one-row table with the same schema, so its working
    ' values are checked instead of a fresh database read.
    If WorkRow Is Nothing Then
      dtPSC = ClientBLL.bo_Get_PSCsCheckData(iPersonKey, iOfficerKey, iCompanyRefno, bConfirmed)
    Else
      dtPSC = WorkRow.Table.Clone
      dtPSC.ImportRow(WorkRow)
    End If

    ' History is loaded once per company for all row types and then filtered per officer by
    ' GetSpecificLog in the loop.
    PSCSpecificLogs = ClientManager_BLL.clsPSCChangeManager.CompanyLevelChangeHistory(iCompanyRefno, ClientManager_BLL.PSCChangeRowType.AllTypes)

    If dtPSC IsNot Nothing Then
      For Each PSCRow As DataRow In dtPSC.Rows
        changecease = True
        IsStatementChanged = False
        pdt = GetPSCForm(ClientManager_BLL.GlobalFunctions.NzLong(PSCRow("PersonKey"), 0), ClientManager_BLL.GlobalFunctions.NzLong(PSCRow("OfficerKey"), 0), WorkOrgDifferent)
        ' Flags for what has already been filed for this PSC, used to avoid repeating an
        ' appointment or cessation filing.
        PSCChanges = ClientManager_BLL.clsPSCChangeManager.PSCGetFiledFlags(ClientManager_BLL.GlobalFunctions.NzLong(PSCRow.Item("PersonKey"), 0), ClientManager_BLL.GlobalFunctions.NzLong(PSCRow.Item("OfficerKey"), 0))
        sChanges = New Dictionary(Of String, Object)
        Dim dtLogs As DataTable = ClientManager_BLL.clsPSCChangeManager.GetSpecificLog(CLng(PSCRow("OfficerKey")), PSCSpecificLogs)
        ' A PSC that ceased on or before 30 June 2016 and already has logged history gets no form
        ' work here. For example, a PSC ceased 1 May 2016 with two log rows is skipped, while one
        ' ceased 1 July 2016 is processed. The restriction check further down still runs for
        ' skipped rows.
        If (ClientManager_BLL.GlobalFunctions.NzDate(PSCRow("Ceased"), Date.MinValue) <> Date.MinValue) Then
          If ClientManager_BLL.GlobalFunctions.NzDate(PSCRow("Ceased"), Date.MinValue) <= New Date(2016, 6, 30) Then
            If dtLogs.Rows.Count > 0 Then
              changecease = False
            End If
          End If
        End If
        If changecease Then
          Ch = New ClientManager_BLL.clsPSCCompanyHeader(CLng(PSCRow("CompanyKey")))

          ' Cleared per PSC so collected data from the previous row is not attached to this row's
          ' actions.
          data.Clear()


          bIsIndividual = Not ClientManager_BLL.GlobalFunctions.NzBoolean(PSCRow("IsCorporation"), False)
          bIsLLP = (ClientManager_BLL.GlobalFunctions.NzString(PSCRow("CompanyType"), "").Trim.ToLower = "llp")

          ' The "LL" prefix selects the LLP variant of each form, e.g. LLPSC01 instead of PSC01.
          If bIsLLP Then
            sForm = "LL"
          Else
            sForm = String.Empty
          End If
          ' A notification is built only if no appointment has been filed yet, and the inner test
          ' also requires that the PSC has not ceased.
          If pdt = CHFiler.PSCDataType.Notification _
          AndAlso Not PSCChanges.Appointed Then
            If ClientManager_BLL.GlobalFunctions.NzDate(PSCRow("Ceased"), Date.MinValue) = Date.MinValue Then
              If bIsIndividual Then
                PSCWorkFM = sForm + "PSC01"
                If bIsLLP Then
                  PSCWorkFMDescription = "Person of Significant Control notification for an individual of a Limited Liability Partnership (LLP)"
                Else
                  PSCWorkFMDescription = "Person of Significant Control notification for an individual"
                End If
              Else
                PSCWorkFM = sForm + "PSC02"
                If bIsLLP Then
                  PSCWorkFMDescription = "Person of Significant Control notification for a relevant legal entity of a Limited Liability Partnership (LLP)"
                Else
                  PSCWorkFMDescription = "Person of Significant Control notification for a relevant legal entity"
                End If
              End If

              'new
              'the data is loaded with changes
              'if we have changes then we will need to build form actions
              PSCRowToDictionary(PSCRow, sCS01)
              If sCS01 IsNot Nothing AndAlso sCS01.Count > 0 Then
                aData = New CHFiler.PSCData With {.CompanyKey = iCompanyRefno, .OfficerKey = PSCRow("OfficerKey"), .Data = sCS01, .DataType = CHFiler.PSCDataType.Notification, .PSCRow = PSCRow}
                ' Added after aData is built but still visible through aData.Data, because both
                ' refer to the same dictionary. The date text follows the current culture's short
                ' date format.
                sCS01.Add("RegisterEntryDate", Now.ToShortDateString)
                AddToFormActions(data, sChanges, FormActions_O, aData, Ch, PSCWorkFM, PSCWorkFMDescription, PSCWorkFM & ".rpt", aData.OfficerKey, iCompanyRefno, bJustCommit)
                bAnyFormAction = True

              End If
              'end new
            End If
            ' A StatementType entry means a statement form is also required; that is handled after
            ' the branch by CreateStatementAsWell.
            If sCS01 IsNot Nothing AndAlso sCS01.ContainsKey("StatementType") Then
              IsStatementChanged = True
            End If
          ElseIf pdt = CHFiler.PSCDataType.Cessation AndAlso Not PSCChanges.Resigned Then
            'not notified we had resigned -not an an active PSC then no need
            sChanges = New Dictionary(Of String, Object)

            ' A cessation form is queued only when no resignation has been filed yet.
            PSCWorkFM = sForm & "PSC07"
            If bIsLLP Then
              PSCWorkFMDescription = "Person of Significant Control cessation of a Limited Liability Partnership (LLP)"
            Else
              PSCWorkFMDescription = "Person of Significant Control cessation"
            End If
            'new
            PSCRowToDictionary(PSCRow, sCS01)
            If sCS01 IsNot Nothing And sCS01.Count > 0 Then
              aData = New CHFiler.PSCData With {.CompanyKey = iCompanyRefno, .OfficerKey = PSCRow("OfficerKey"), .Data = sCS01, .DataType = CHFiler.PSCDataType.Cessation, .PSCRow = PSCRow}
              sCS01.Add("RegisterEntryDate", Now.ToShortDateString)
              AddToFormActions(data, sChanges, FormActions_O, aData, Ch, PSCWorkFM, PSCWorkFMDescription, PSCWorkFM & ".rpt", aData.OfficerKey, iCompanyRefno, bJustCommit)
              bAnyFormAction = True

            End If
            If sCS01 IsNot Nothing AndAlso sCS01.ContainsKey("StatementType") Then
              IsStatementChanged = True
            End If
          ElseIf pdt = CHFiler.PSCDataType.ChangeDetails Then
            'new
            If dtLogs IsNot Nothing AndAlso dtLogs.Rows.Count > 0 Then
              ' Compares against the newest logged row when history exists, otherwise against the
              ' caller's OrgRow, and otherwise against the row itself.
              CompareRow = dtLogs(dtLogs.Rows.Count - 1)
            ElseIf OrgRow IsNot Nothing Then
              CompareRow = OrgRow
            Else
              CompareRow = PSCRow
            End If

            ' Only rows with a non-zero PersonKey go on to build a PSC04 or PSC05 below.
            OkForm = PSCRow("PersonKey") = 0
            Dim OKChange As Boolean = False


            ' The prompt appears only while WarningMessageBoolean is False. Answering either way
            ' sets the flag, so every later row and company continues without asking again.
            If Not WarningMessageBoolean Then 'that is first time
              If Not String.IsNullOrEmpty(ClientManager_BLL.GlobalFunctions.NzString(CompareRow.Item("SubmissionID"), "")) Then
                Dim iResult As DialogResult = MessageBox.Show("There is a submission awaiting acceptance from Companies House. Do you want to continue? ", "Submission Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                WarningMessageBoolean = True
                If iResult = DialogResult.Yes Then
                  OKChange = True
                End If
                Message = "There is a submission awaiting acceptance from Companies House. Do you want to continue?"
              Else
                OKChange = True
              End If
            Else
              OKChange = True
            End If

            If OKChange Then
              PSCGetWhatChanged(PSCRow, CompareRow, sCS01, bIsIndividual, WorkOrgDifferent, False)

              If sCS01.ContainsKey("StatementType") Then
                IsStatementChanged = True
                ChangeWithStatement = sCS01.Item("ChangesAsWell")
              End If

              ' After PSCGetWhatChanged, sCS01 must contain ChangesAsWell, because the indexer
              ' throws otherwise. This flag decides whether a change-of-details form is needed.
              ChangeWithStatement = sCS01.Item("ChangesAsWell")

              If Not OkForm Then
                'Normally we should not need to amend because they moved into the new world but may have statements attached
                If ChangeWithStatement Then
                  sChanges = New Dictionary(Of String, Object)
                  If bIsIndividual Then
                    PSCWorkFM = sForm & "PSC04"
                    If bIsLLP Then
                      PSCWorkFMDescription = "Person of Significant Control change of details for an individual of a Limited Liability Partnership (LLP)"
                    Else
                      PSCWorkFMDescription = "Person of Significant Control change of details for an individual"
                    End If

                  Else
                    PSCWorkFM = sForm & "PSC05"
                    If bIsLLP Then
                      PSCWorkFMDescription = "Person of Significant Control change of details for a relevant legal entity of a Limited Liability Partnership (LLP)"
                    Else
                      PSCWorkFMDescription = "Person of Significant Control change of details for a relevant legal entity"
                    End If

                  End If

                  ' Requires more than 4 entries for an individual and more than 3 for an entity
                  ' before a change form is queued. For example, an individual with 5 entries
                  ' qualifies, but an entity with exactly 3 does not.
                  If sCS01 IsNot Nothing AndAlso ((sCS01.Count > 4 AndAlso bIsIndividual) OrElse (sCS01.Count > 3 AndAlso Not bIsIndividual)) Then
                    aData = New CHFiler.PSCData With {.CompanyKey = iCompanyRefno, .OfficerKey = PSCRow("OfficerKey"), .Data = sCS01, .DataType = CHFiler.PSCDataType.ChangeDetails, .PSCRow = PSCRow}
                    AddToFormActions(data, sChanges, FormActions_O, aData, Ch, PSCWorkFM, PSCWorkFMDescription, PSCWorkFM & ".rpt", aData.OfficerKey, iCompanyRefno, bJustCommit)
                    bAnyFormAction = True

                  End If

                End If
              End If
            End If

          ElseIf pdt = CHFiler.PSCDataType.StatementNotification Or WorkOrgDifferent.PSCEvent Then
            If dtLogs IsNot Nothing AndAlso dtLogs.Rows.Count > 0 Then
              CompareRow = dtLogs(dtLogs.Rows.Count - 1)
            ElseIf OrgRow IsNot Nothing Then
              CompareRow = OrgRow
            Else
              CompareRow = PSCRow
            End If
            IsStatementChanged = PSCGetWhatChanged(PSCRow, CompareRow, sCS01, bIsIndividual, WorkOrgDifferent, True)
            bAnyFormAction = True
          End If

        End If
        ' Uses the same data list and FormActions_O as the branch above, so any statement form
        ' follows that PSC's own form.
        If IsStatementChanged Then
          CreateStatementAsWell(PSCRow, sCS01, data, FormActions_O, Ch, iCompanyRefno, bJustCommit, bIsLLP, False)
        End If
        ' A restriction statement is re-filed only when a restrictions reference exists, is
        ' non-zero, PSCEvent is set, a matching logged row is found, and its STATUS differs from
        ' the current one.
        If sNullcheck(PSCRow.Item("RestrictionsRefno")) <> "" Then
          If PSCRow.Item("RestrictionsRefno") <> 0 AndAlso WorkOrgDifferent.PSCEvent Then
            CompareRow = ClientManager_BLL.clsPSCChangeManager.GetSpecificRow(dtLogs, PSCRow.Item("RestrictionsRefno"))

            If CompareRow IsNot Nothing Then

              If CompareRow.Item("STATUS") <> PSCRow.Item("STATUS") Then
                ' The logged row's REFNO is zeroed before it is attached as aData.PSCRow.
                CompareRow.Item("REFNO") = 0
                IsStatementChanged = PSCGetWhatChangedStatement(PSCRow, CompareRow("STATUS"), sCS01, bIsIndividual, WorkOrgDifferent, True)

                If bIsLLP Then
                  sForm = "LL"
                Else
                  sForm = String.Empty
                End If
                ' Both paths queue PSC09; only the description changes, and a logged withdrawal
                ' reason selects the withdrawal wording.
                If Not ClientManager_BLL.GlobalFunctions.NzString(CompareRow.Item("WithdrawalReason"), "") = "" Then

                  PSCWorkFM = sForm & "PSC09"
                  PSCWorkFMDescription = "Withdrawal of a statement with restrictions on a person of significant control "
                Else
                  PSCWorkFM = sForm & "PSC09"
                  PSCWorkFMDescription = "Update to PSC statements"
                End If

                ' A fresh empty dictionary stands in for the sChanges argument used in the other
                ' AddToFormActions calls.
                Dim DataWithdrawl As New Dictionary(Of String, Object)
                aData = New CHFiler.PSCData With {.CompanyKey = iCompanyRefno, .OfficerKey = PSCRow("OfficerKey"), .Data = sCS01, .DataType = CHFiler.PSCDataType.StatementWithdrawal, .PSCRow = CompareRow}

                AddToFormActions(data, DataWithdrawl, FormActions_O, aData, Ch, PSCWorkFM, PSCWorkFMDescription, PSCWorkFM & ".rpt", aData.OfficerKey, iCompanyRefno, bJustCommit)

                bAnyFormAction = True

              End If

            End If
          End If
        End If

      Next
    End If
    ' True if any branch queued a form or reached the statement-comparison branch for at least one
    ' row.
    Return bAnyFormAction
  End Function

#End Region


End Class
