' Builds and processes batches of officer-change forms bound for Companies House or the registers.
' Build_FormSelector turns each role row that has outstanding changes into a FormAction with its
' own filer fields and one-row report table. ShowFormGenerator takes such a list and asks the user
' whether to file, commit or clear it. It then runs the shared generator form and posts the
' results. The form is the default My.Forms instance; it receives the action list and is disposed
' before ShowFormGenerator returns an outcome code.
Imports CompanySecretary_APP.CHFilerClasses
Imports ClientManager_BLL.CHFilingClasses
Imports ClientManager_DAL.CHFilingClasses
Imports ClientManager_DAL
Imports CompanySecretary_APP.CHFiler
Imports ClientManager_DAL.FileSharing

Partial Public Class General_ChangesFactory

#Region "Subs_And_Coms_Forms_MASTER_NEW_METHOD"

    ''' <summary>
    ''' Returns -1 for an empty action list, -20 or -30 when a test-mode prompt is answered No or
    ''' Cancel, 0 when nothing was filed or committed, the action count after a filing, and 1 when
    ''' only a commit succeeded. SubsOrComs 2 means commit to the registers, 3 means submit and
    ''' commit, and other values mean submit to Companies House. bFile and bClear return the user's
    ''' choice through ByRef.
    ''' </summary>
    Public Function ShowFormGenerator(ByVal OfficerId_In As Integer,
                                      ByRef MyFormActions As List(Of General.FormAction),
                                      ByRef tbl_AllRoles As DataTable,
                                      ByRef tbl_Results As DataTable,
                                      Optional ByVal Filter_In As String = "",
                                      Optional ByVal ThisCompanyID_In As Integer = -10,
                                      Optional ByVal ThisRoleID_In As Integer = -10,
                                      Optional ByVal TestOnly_In As Boolean = False,
                                      Optional ByVal SessionChanges As List(Of String) = Nothing,
                                      Optional ByVal Bappoint As Boolean = False,
                                      Optional ByVal AllRolesMode As Boolean = False,
                                      Optional ByRef bFile As Boolean = False,
                                      Optional ByRef bClear As Boolean = False,
                                      Optional ByRef SubsOrComs As Long = 1) As Integer

        ' Only the test-mode branch sets a negative value here, and CarryOn checks it so that any
        ' negative code skips all processing.
        Dim RetValue As Long = 0
        Dim bFiled As Boolean = False
        Dim bCommited As Boolean = False

        ' Both dates stay at the default Date unless SubsOrComs is 2 or 3 and the changes belong
        ' to this client. They are still passed to the dialog and, for 2 or 3, to
        ' AutoCommitToPSCRegister.
        Dim CommitDate As New Date
        Dim MaxDate As New Date

        Dim frm_CH_FormGenerator As frm_CH_FormGenerator
        ' This is the default instance, so the FormActions set below is the one the form works on
        ' when shown.
        frm_CH_FormGenerator = My.Forms.frm_CH_FormGenerator
        frm_CH_FormGenerator.FormActions = MyFormActions

        frm_CH_FormGenerator.bForm_ScreenSize = frm_Master_Parent.ScreenSize.TINY

        ' An empty list skips every prompt and returns -1.
        If frm_CH_FormGenerator.FormActions.Count > 0 Then
            bFile = False
            bClear = False
            If TestOnly_In = False Then
                ' An appointment with SubsOrComs other than 2 or 3 files at once, with no dialog
                ' and no commit.
                If Bappoint = True Then
                    If SubsOrComs <> 3 Then
                        If SubsOrComs <> 2 Then 'can't submit Company Changes to Companies house
                            bFile = True
                            bClear = False
                            GoTo CarryOn
                        End If
                    End If
                End If
                Dim SubmitMsg As String
                'The officer has changes for this client
                If ChangesForOfficerOnThisClient(frm_CH_FormGenerator.FormActions) Then 'You can submit Changes to Companies House if there are changes for this company.

                    Select Case SubsOrComs
                        Case 2
                            SubmitMsg = "Do you want to commit the changes to the registers?"
                            CommitDate = Date.Today
                            MaxDate = ClientManager_BLL.clsPSCChangeManager.PSCMaximumCommitedDate(ThisRoleID_In)

                        Case 3
                            SubmitMsg = "Do you want to submit and commit the changes?"
                            CommitDate = Date.Today
                            MaxDate = ClientManager_BLL.clsPSCChangeManager.PSCMaximumCommitedDate(ThisRoleID_In)

                        Case Else
                            SubmitMsg = "Do you want to submit the changes to Companies House?"
                    End Select

                Else
                    If AllRolesMode = False Then
                        SubmitMsg = "This Officer has outstanding changes for other companies." & vbCrLf & _
                           "Do you want to submit these changes to Companies House?"
                    Else
                        SubmitMsg = "This Client has outstanding changes as an officer for other companies." & vbCrLf & _
                           "Do you want to submit these changes to Companies House?"
                    End If
                End If
                ' Ignore leaves both flags False, so nothing is filed or cleared and the result is
                ' 0. Yes files. No clears the session's changes. The last argument marks
                ' submit-and-commit mode.
                Select Case CoSecFilingDialog(SubmitMsg, MessageBoxIcon.Question, AllRolesMode, CommitDate, MaxDate, SubsOrComs = 3)
                    Case vbIgnore
                        bFile = False
                        bClear = False
                    Case vbYes
                        bFile = True 'COMMENT OUT FOR TESTING
                        bClear = False
                    Case vbNo
                        bFile = False
                        bClear = True
                End Select
            Else 'In test mode, just ask if they want to file.

                ' Test mode uses a plain Yes/No/Cancel box. No and Cancel give negative codes that
                ' stop processing at CarryOn.
                Select Case MessageBox.Show("There are unfiled officer changes outstanding, do you want to file them now?" & vbCrLf & vbCrLf & _
                    "If you select 'No', you will only be able to preview this Annual Return's PDF - Filing will be disabled until all Officer Changes have been filed to Companies House.", "File outstanging changes", MessageBoxButtons.YesNoCancel)
                    Case vbYes
                        bFile = True
                        bClear = False
                    Case vbNo
                        RetValue = -20
                    Case vbCancel
                        RetValue = -30
                End Select
            End If
CarryOn:
            If RetValue >= 0 Then

PROCESS_FILING:
                If bFile = True Then

                    ' The commit runs before the form is shown and uses CommitDate. For example,
                    ' choosing Yes with SubsOrComs 2 commits with today's date.
                    If SubsOrComs = 3 OrElse SubsOrComs = 2 Then
                        bCommited = frm_CH_FormGenerator.AutoCommitToPSCRegister(CommitDate)
                    End If
                    ' If no actions remain at this point, the form is not shown and bFile is
                    ' reset, so no filing results are processed.
                    If frm_CH_FormGenerator.FormActions.Count > 0 Then
                        frm_CH_FormGenerator.ShowDialog()
                    Else
                        bFile = False
                    End If


                End If


                If bClear = False And bFile Then

                    ' If Process_FiledForms reports nothing filed, AnyPSCFormsFiled is checked on
                    ' the caller's list as a second source.
                    bFiled = Process_FiledForms(frm_CH_FormGenerator.FormActions, tbl_Results)

                    If bFiled = False Then
                        bFiled = CHFiler_PSC.AnyPSCFormsFiled(MyFormActions)
                    End If

                End If


                ' Clearing needs the session change list; when it is Nothing, a No answer clears
                ' nothing.
                If bClear = True AndAlso SessionChanges IsNot Nothing Then

                    Process_UnFiledForms(frm_CH_FormGenerator.FormActions, tbl_Results, SessionChanges)
                    ' When this debug flag is set, the overload without the results table also
                    ' runs on the same actions.
                    If PMDebugPSC062017 Then
                        Process_UnFiledForms(frm_CH_FormGenerator.FormActions, SessionChanges)
                    End If
                End If

                ' A filing takes precedence over a commit. For example, 3 actions filed plus a
                ' successful commit returns 3, not 1.
                If bFiled = False AndAlso bCommited = False Then
                    RetValue = 0
                ElseIf bFiled = True Then
                    RetValue = frm_CH_FormGenerator.FormActions.Count
                ElseIf bCommited = True Then
                    RetValue = 1
                End If

            End If
        Else
            RetValue = -1
        End If

        ' Disposing the default instance makes the next My.Forms access create a new form, so each
        ' call starts from fresh state.
        frm_CH_FormGenerator.Dispose()
        frm_CH_FormGenerator = Nothing

        Return RetValue
    End Function

    ''' <summary>
    ''' Appends one FormAction per role row that ProcessOutstanding_Changes accepts. Rows it rejects
    ''' add nothing, and the list passed in is extended, not replaced.
    ''' </summary>
    Private Sub Build_FormSelector(ByVal tbl_AllRoles As DataTable, _
                                   ByVal CrystalReportName_In As String, _
                                   ByVal FormName_In As String, _
                                   ByRef FormDescription_In As String, _
                                   ByRef MyFormActions_InOut As List(Of General.FormAction), _
                                   ByVal eFileData_In As CHFilerClasses.ITransportable)
        ' A single BLL instance serves the PROOF lookup for every row.
        Dim ClientStoreBLL As New ClientManager_BLL.ClientStoreBLL

        For ptr As Integer = 0 To tbl_AllRoles.Rows.Count - 1

            Dim Form_CH_FilerFields As Dictionary(Of String, Object)
            Dim FormCrystalReportTable As ds_Crystal.Officer_ChangesDataTable

            ' Each row gets a new dictionary and report table, so actions never share filer fields
            ' or report rows.
            Form_CH_FilerFields = New Dictionary(Of String, Object)

            FormCrystalReportTable = New ds_Crystal.Officer_ChangesDataTable
            FormCrystalReportTable.Clear()
            Dim CrystalReportTR As ds_Crystal.Officer_ChangesRow


            CrystalReportTR = FormCrystalReportTable.NewRow


            ' ProcessOutstanding_Changes fills both the fields dictionary and the report row for
            ' this form. The row is added to its table only when the call returns True.
            If ProcessOutstanding_Changes(tbl_AllRoles(ptr), FormName_In, Form_CH_FilerFields, CrystalReportTR, eFileData_In) Then

                Dim myRefNo As String


                FormCrystalReportTable.Rows.Add(CrystalReportTR)
                ' AcceptChanges leaves the table holding one row in Unchanged state for the
                ' report.
                FormCrystalReportTable.AcceptChanges()

                myRefNo = tbl_AllRoles(ptr).Item("Refno").ToString

                Dim CompanyOff As String = ""
                ' A row with a DOB is shown as an individual's name; otherwise the company name is
                ' used. The description then reads as FormDescription followed by that name in
                ' brackets.
                If CrystalReportTR.IsDOBNull() = False Then
                    CompanyOff = CrystalReportTR.Title & " " & CrystalReportTR.Forenames & " " & CrystalReportTR.Surname
                Else
                    CompanyOff = CrystalReportTR.CompanyName
                End If
                Dim isInROOFScheme As Boolean = False
                ' Refno goes through CInt here and below, so it must hold a numeric value.
                isInROOFScheme = ClientStoreBLL.IsInPROOFScheme(CInt(tbl_AllRoles(ptr).Item("Refno").ToString))

                ' The same eFileData_In object is attached to every action built in this loop, and
                ' each action starts with Form_CH_Sent set to False.
                MyFormActions_InOut.Add(New General.FormAction() _
                        With {.FormName = FormName_In, .FormDescription = FormDescription_In & " (" & CompanyOff & ")", _
                        .Form_CH_FilerFields = Form_CH_FilerFields, .FormCrystalReportName = CrystalReportName_In, _
                        .FormCrystalTable = FormCrystalReportTable, .Form_CH_FilerTransport = eFileData_In, _
                        .FormClient = tbl_AllRoles(ptr).Item("Client").ToString, .FormKey = tbl_AllRoles(ptr).Item("CVOfficerId").ToString, _
                        .UseThis_RefNo = CInt(tbl_AllRoles(ptr).Item("Refno").ToString), .Form_CH_Sent = False, .Form_IsPROOF = isInROOFScheme})

            End If 'NOT ProcessOutStandingChanges...

        Next

    End Sub


#End Region

End Class
