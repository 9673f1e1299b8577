' Builds the set of outstanding officer filings by querying the client store once per filing form
' and collecting whatever rows each query returns. Each pass picks one of four query scopes from
' Filter_In and fetches a DataTable into tbl_AllRoles. It then hands that table to
' Build_FormSelector together with a form code, a .rpt file name, a description, the shared
' MyFormActions list and a form-type object, merges the table into tbl_Results and clears it. The
' passes run in a fixed order: appointments (AP01 to AP04, LLAP01, LLAP02), terminations (TM01,
' TM02, LLTM01), PSC04, then changes (CH01 to CH04, LLCH01, LLCH02). Both tables are cleared at
' the start, so nothing carries over from an earlier call.
Imports ClientManager_BLL
Imports ClientManager_BLL.ClientStoreBLL
Imports CompanySecretary_APP.CHFilerClasses
Imports CompanySecretary_APP.General
Imports CompanySecretary_APP.General.FormAction
Imports ClientManager_DAL.ClientManagerDALDataContext
Imports DocumentFormat.OpenXml
Imports Janus.Windows.GridEX.EditControls

Partial Public Class General_ChangesFactory

    ''' <summary>
    ''' The method returns NewOfficerId, so callers get 0; its results are what reaches
    ''' MyFormActions and tbl_Results. tbl_AllRoles is ByRef and is reassigned by every query, so
    ''' the caller's variable ends up pointing at the table from the last pass. Only Filter_In,
    ''' OfficerId_In, ThisCompanyID_In and ThisRoleID_In shape the queries. The company ID is read
    ''' only in the THIS_COMPANY_ONLY branch and the role ID only in the THIS_ROLE_ONLY branch.
    ''' </summary>
    Public Function ProcessAllOutstandingOfficerChanges(ByVal OfficerId_In As Integer, ByRef MyFormActions As List(Of FormAction), ByRef tbl_AllRoles As DataTable,
                                                       ByRef tbl_Results As DataTable, Optional ByVal Filter_In As String = "", Optional ByVal ThisCompanyID_In As Integer = -10, Optional ByVal ThisRoleID_In As Integer = -10,
                                                       Optional TestOnly_In As Boolean = False,
                                                       Optional SessionChanges As List(Of String) = Nothing,
                                                       Optional ByVal Bappoint As Boolean = False,
                                                       Optional ByVal AllRolesMode As Boolean = False) As Integer

        ' Set to 0 here and not assigned again anywhere in the method, so this is the value
        ' returned.
        Dim NewOfficerId As Integer = 0
        ' One ClientStoreBLL instance serves every query in the method.
        Dim ClientStoreBLL As New ClientStoreBLL
        ' One instance of each form-type object is created and passed to every Build_FormSelector
        ' call of its kind: OfficerApptType for appointments, OfficerResType for terminations,
        ' OfficerChangeDetailsType for PSC04 and the change forms.
        Dim OfficerChangeDetailsType As New CHFilerClasses.OfficerChangeDetailsType
        Dim OfficerApptType As New OfficerApptType
        Dim OfficerResType As New OfficerResignationType

        ' Appended to each form code to give the report file name, e.g. "AP01" & ".rpt" gives
        ' "AP01.rpt".
        Dim thisExt As String = ".rpt"

        ' Both are reassigned before every Build_FormSelector call, so no pass inherits the
        ' previous pass's form code or description.
        Dim thisForm As String = ""
        Dim rptFilename As String = ""

        ' Clearing the ByRef tables empties the caller's own tables before any query runs.
        ' tbl_AllRoles is then replaced by the first query's table, while tbl_Results stays the
        ' caller's instance and collects every pass.
        tbl_AllRoles.Clear()
        tbl_Results.Clear()

        ' Category values passed to the queries, identified here only by how the code pairs them
        ' with forms: 2 goes with the director forms (AP01/AP02, TM01, CH01/CH02), 1 with the
        ' secretary forms (AP03/AP04, TM02, CH03/CH04) and 4 with the LLP member forms.
        Dim Processes As Integer = 2
        Dim Filings As Integer = 1
        Dim LLPFilings As Integer = 4

        ' Each category is queried twice, once with this False flag and once with NoExclude
        ' (True). In the appointment and change sections the False pass feeds the individual form
        ' and the True pass the corporate form; the termination sections send both passes to the
        ' same form.
        Dim Exclude As Boolean = False '/(*)Appointing a future director (more than 7 days before the correspoindng role termination date)
        Dim NoExclude As Boolean = True 'Appointing an CURRENT director....they must be filed immediately 

        Dim strFilterAPPOINTMENT As String = "APPOINTMENT" 'catch the as-yet-unappointed (CycleEnd_DT = null)
        Dim strFilterTERMINATION As String = "TERMINATIONS" 'watch out for the EXCLUDE RULE (*)
        Dim strFilterCHANGE As String = "CHANGES"
        '. . . . . . . get the net-to-process (single item) DT
        Dim OfficerChangeTypeId As Integer = 9

        ' All passes share one Try block, so a failure in any query or Build_FormSelector call
        ' stops every later pass.
        Try
            ' This scope selection is repeated in every pass except PSC04. THIS_ROLE_ONLY queries
            ' the officer restricted to ThisRoleID_In and forwards Filter_In itself;
            ' THIS_COMPANY_ONLY queries by ThisCompanyID_In; ALL_COMPANIES passes no ID. Any other
            ' value, including the default empty string, queries the officer with an empty filter
            ' and -10 for both company and role.
            Select Case Filter_In
                ' The company argument is the literal -10 here, so only the role ID is added to
                ' the officer query.
                Case "THIS_ROLE_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Processes, Exclude, Filter_In, -10, ThisRoleID_In, strFilterAPPOINTMENT)
                ' Neither OfficerId_In nor ThisRoleID_In is passed in this branch.
                Case "THIS_COMPANY_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisCompany(ThisCompanyID_In, Processes, Exclude, strFilterAPPOINTMENT)
                ' No officer, company or role ID is passed in this branch.
                Case "ALL_COMPANIES" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForAllClients(Processes, Exclude, strFilterAPPOINTMENT)
                Case Else : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Processes, Exclude, "", -10, -10, strFilterAPPOINTMENT) 'True means NOt only-due-for-NAV (=False is beind "only due for NAV")
            End Select
            ' Form code and description for this pass: Build_FormSelector receives "AP01.rpt",
            ' "AP01" and "Appointment of Director".
            thisForm = "AP01"
            rptFilename = "Appointment of Director"
            ' Called even when the query returns no rows. The same MyFormActions list is handed to
            ' every call, so anything an earlier pass left in it is still present.
            Build_FormSelector(tbl_AllRoles, thisForm & thisExt, thisForm, rptFilename, MyFormActions, OfficerApptType)
            ' DataTable.Merge copies the rows into tbl_Results, so the Clear on the next line
            ' empties only this pass's table and leaves the collected results intact.
            tbl_Results.Merge(tbl_AllRoles)
            ' Because the table is cleared before the next assignment, if the next query throws,
            ' the caller's tbl_AllRoles is left empty rather than holding this pass's rows.
            tbl_AllRoles.Clear()

            ' Same category (2) as the AP01 pass but with NoExclude, and the rows go to AP02
            ' instead.
            Select Case Filter_In
                Case "THIS_ROLE_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Processes, NoExclude, Filter_In, -10, ThisRoleID_In, strFilterAPPOINTMENT)
                Case "THIS_COMPANY_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisCompany(ThisCompanyID_In, Processes, NoExclude, strFilterAPPOINTMENT)
                Case "ALL_COMPANIES" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForAllClients(Processes, NoExclude, strFilterAPPOINTMENT)
                Case Else : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Processes, NoExclude, "", -10, -10, strFilterAPPOINTMENT) 'True means NOt only-due-for-NAV (=False is beind "only due for NAV")
            End Select
            thisForm = "AP02"
            rptFilename = "Appointment of Corporate Director"
            Build_FormSelector(tbl_AllRoles, thisForm & thisExt, thisForm, rptFilename, MyFormActions, OfficerApptType)
            tbl_Results.Merge(tbl_AllRoles)
            tbl_AllRoles.Clear()

            ' Secretary appointments use category 1 (Filings); the False-flag pass feeds AP03 and
            ' the True-flag pass below feeds AP04.
            Select Case Filter_In
                Case "THIS_ROLE_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Filings, Exclude, Filter_In, -10, ThisRoleID_In, strFilterAPPOINTMENT)
                Case "THIS_COMPANY_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisCompany(ThisCompanyID_In, Filings, Exclude, strFilterAPPOINTMENT)
                Case "ALL_COMPANIES" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForAllClients(Filings, Exclude, strFilterAPPOINTMENT)
                Case Else : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Filings, Exclude, "", -10, -10, strFilterAPPOINTMENT) 'True means NOt only-due-for-NAV (=False is beind "only due for NAV")
            End Select
            thisForm = "AP03"
            rptFilename = "Appointment of Secretary"
            Build_FormSelector(tbl_AllRoles, thisForm & thisExt, thisForm, rptFilename, MyFormActions, OfficerApptType)
            tbl_Results.Merge(tbl_AllRoles)
            tbl_AllRoles.Clear()

            Select Case Filter_In
                Case "THIS_ROLE_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Filings, NoExclude, Filter_In, -10, ThisRoleID_In, strFilterAPPOINTMENT)
                Case "THIS_COMPANY_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisCompany(ThisCompanyID_In, Filings, NoExclude, strFilterAPPOINTMENT)
                Case "ALL_COMPANIES" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForAllClients(Filings, NoExclude, strFilterAPPOINTMENT)
                Case Else : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Filings, NoExclude, "", -10, -10, strFilterAPPOINTMENT) 'True means NOt only-due-for-NAV (=False is beind "only due for NAV")
            End Select
            thisForm = "AP04"
            rptFilename = "Appointment of Corporate Secretary"
            Build_FormSelector(tbl_AllRoles, thisForm & thisExt, thisForm, rptFilename, MyFormActions, OfficerApptType)
            tbl_Results.Merge(tbl_AllRoles)
            tbl_AllRoles.Clear()
            '--------------------------LLPAP01	Appointment of a Member of a Limited Liability Partnership(LLP) LLP ONLY		Member Appointment	Yes	1.01.08 / 1.03.08 Appointment LLP member nocorp Minutes required
            '>>2:4:Exclude   '/(*)Appointing a future director (more than 7 days before the correspoindng role termination date)
            Select Case Filter_In
                ' LLP appointments use category 4; the False-flag pass feeds LLAP01 and the
                ' True-flag pass feeds LLAP02.
                Case "THIS_ROLE_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, LLPFilings, Exclude, Filter_In, -10, ThisRoleID_In, strFilterAPPOINTMENT)
                Case "THIS_COMPANY_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisCompany(ThisCompanyID_In, LLPFilings, Exclude, strFilterAPPOINTMENT)
                Case "ALL_COMPANIES" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForAllClients(LLPFilings, Exclude, strFilterAPPOINTMENT)
                Case Else : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, LLPFilings, Exclude, "", -10, -10, strFilterAPPOINTMENT) 'True means NOt only-due-for-NAV (=False is beind "only due for NAV")
            End Select
            thisForm = "LLAP01"
            rptFilename = "Appointment of a Member of a Limited Liability Partnership (LLP)"
            ' The LLP passes share OfficerApptType with the company appointment forms, so one
            ' instance reaches six Build_FormSelector calls: AP01 to AP04, LLAP01 and LLAP02.
            Build_FormSelector(tbl_AllRoles, thisForm & thisExt, thisForm, rptFilename, MyFormActions, OfficerApptType) 'OfficerApptType in lew of LLPAppointMemberAppointType
            tbl_Results.Merge(tbl_AllRoles)
            tbl_AllRoles.Clear()
            '--------------------------LLPAP02J	Appointment of a Corporate Member of a Limited Liability Partnership(LLP) LLP ONLY		Member Appointment	Yes	1.01.08 / 1.03.08 Appointment corpmember Minutes required
            Select Case Filter_In
                Case "THIS_ROLE_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, LLPFilings, NoExclude, Filter_In, -10, ThisRoleID_In, strFilterAPPOINTMENT)
                Case "THIS_COMPANY_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisCompany(ThisCompanyID_In, LLPFilings, NoExclude, strFilterAPPOINTMENT)
                Case "ALL_COMPANIES" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForAllClients(LLPFilings, NoExclude, strFilterAPPOINTMENT)
                Case Else : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, LLPFilings, NoExclude, "", -10, -10, strFilterAPPOINTMENT) 'True means NOt only-due-for-NAV (=False is beind "only due for NAV")
            End Select
            thisForm = "LLAP02"
            rptFilename = "Appointment of a Corporate Member of a Limited Liability Partnership (LLP)"
            Build_FormSelector(tbl_AllRoles, thisForm & thisExt, thisForm, rptFilename, MyFormActions, OfficerApptType) 'LLPAppointCorpMemberType
            tbl_Results.Merge(tbl_AllRoles)
            tbl_AllRoles.Clear()
            '==========================================


            Select Case Filter_In
                ' Termination passes repeat the category and flag pattern, with "TERMINATIONS" as
                ' the filter string and OfficerResType as the form type.
                Case "THIS_ROLE_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Processes, Exclude, Filter_In, -10, ThisRoleID_In, strFilterTERMINATION)
                Case "THIS_COMPANY_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisCompany(ThisCompanyID_In, Processes, Exclude, strFilterTERMINATION)
                Case "ALL_COMPANIES" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForAllClients(Processes, Exclude, strFilterTERMINATION)
                Case Else : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Processes, Exclude, "", -10, -10, strFilterTERMINATION) 'True means NOt only-due-for-NAV (=False is beind "only due for NAV")
            End Select
            thisForm = "TM01"
            rptFilename = "Termination of Appointment of Director"
            Build_FormSelector(tbl_AllRoles, thisForm & thisExt, thisForm, rptFilename, MyFormActions, OfficerResType)
            tbl_Results.Merge(tbl_AllRoles)
            tbl_AllRoles.Clear()

            Select Case Filter_In
                ' Second director termination pass, with the True flag; its rows join the TM01
                ' rows from the pass above.
                Case "THIS_ROLE_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Processes, NoExclude, Filter_In, -10, ThisRoleID_In, strFilterTERMINATION)
                Case "THIS_COMPANY_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisCompany(ThisCompanyID_In, Processes, NoExclude, strFilterTERMINATION)
                Case "ALL_COMPANIES" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForAllClients(Processes, NoExclude, strFilterTERMINATION)
                Case Else : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Processes, NoExclude, "", -10, -10, strFilterTERMINATION) 'True means NOt only-due-for-NAV (=False is beind "only due for NAV")
            End Select
            ' Both category 2 passes resolve to TM01 with the same file and description.
            ' Build_FormSelector is therefore called twice with identical form arguments but
            ' different tables.
            thisForm = "TM01"
            rptFilename = "Termination of Appointment of Director"
            Build_FormSelector(tbl_AllRoles, thisForm & thisExt, thisForm, rptFilename, MyFormActions, OfficerResType)
            tbl_Results.Merge(tbl_AllRoles)
            tbl_AllRoles.Clear()

            Select Case Filter_In
                ' Secretary terminations: the False-flag pass feeds TM02.
                Case "THIS_ROLE_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Filings, Exclude, Filter_In, -10, ThisRoleID_In, strFilterTERMINATION)
                Case "THIS_COMPANY_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisCompany(ThisCompanyID_In, Filings, Exclude, strFilterTERMINATION)
                Case "ALL_COMPANIES" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForAllClients(Filings, Exclude, strFilterTERMINATION)
                Case Else : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Filings, Exclude, "", -10, -10, strFilterTERMINATION) 'True means NOt only-due-for-NAV (=False is beind "only due for NAV")
            End Select
            thisForm = "TM02"
            rptFilename = "Termination of Appointment of Secretary"
            Build_FormSelector(tbl_AllRoles, thisForm & thisExt, thisForm, rptFilename, MyFormActions, OfficerResType)
            tbl_Results.Merge(tbl_AllRoles)
            tbl_AllRoles.Clear()

            Select Case Filter_In
                ' The True-flag secretary pass also goes to TM02, repeating the doubling seen for
                ' TM01.
                Case "THIS_ROLE_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Filings, NoExclude, Filter_In, -10, ThisRoleID_In, strFilterTERMINATION)
                Case "THIS_COMPANY_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisCompany(ThisCompanyID_In, Filings, NoExclude, strFilterTERMINATION)
                Case "ALL_COMPANIES" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForAllClients(Filings, NoExclude, strFilterTERMINATION)
                Case Else : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Filings, NoExclude, "", -10, -10, strFilterTERMINATION) 'True means Not only-due-for-NAV (=False is beind "only due for NAV")
            End Select
            thisForm = "TM02"
            rptFilename = "Termination of Appointment of Secretary"
            Build_FormSelector(tbl_AllRoles, thisForm & thisExt, thisForm, rptFilename, MyFormActions, OfficerResType)
            tbl_Results.Merge(tbl_AllRoles)
            tbl_AllRoles.Clear()

            Select Case Filter_In
                ' LLP member terminations: the False-flag pass feeds LLTM01.
                Case "THIS_ROLE_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, LLPFilings, Exclude, Filter_In, -10, ThisRoleID_In, strFilterTERMINATION)
                Case "THIS_COMPANY_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisCompany(ThisCompanyID_In, LLPFilings, Exclude, strFilterTERMINATION)
                Case "ALL_COMPANIES" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForAllClients(LLPFilings, Exclude, strFilterTERMINATION)
                Case Else : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, LLPFilings, Exclude, "", -10, -10, strFilterTERMINATION) 'True means NOt only-due-for-NAV (=False is beind "only due for NAV")
            End Select
            thisForm = "LLTM01"
            rptFilename = "Termination of Appontment of a Member of a Limited Liability Partnership (LLP)"
            Build_FormSelector(tbl_AllRoles, thisForm & thisExt, thisForm, rptFilename, MyFormActions, OfficerResType)
            tbl_Results.Merge(tbl_AllRoles)
            tbl_AllRoles.Clear()

            Select Case Filter_In
                ' The True-flag LLP pass also goes to LLTM01, so both LLP termination tables reach
                ' the same form.
                Case "THIS_ROLE_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, LLPFilings, NoExclude, Filter_In, -10, ThisRoleID_In, strFilterTERMINATION)
                Case "THIS_COMPANY_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisCompany(ThisCompanyID_In, LLPFilings, NoExclude, strFilterTERMINATION)
                Case "ALL_COMPANIES" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForAllClients(LLPFilings, NoExclude, strFilterTERMINATION)
                Case Else : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, LLPFilings, NoExclude, "", -10, -10, strFilterTERMINATION) 'True means NOt only-due-for-NAV (=False is beind "only due for NAV")
            End Select
            thisForm = "LLTM01"
            rptFilename = "Termination of Appontment of a Member of a Limited Liability Partnership (LLP)"
            Build_FormSelector(tbl_AllRoles, thisForm & thisExt, thisForm, rptFilename, MyFormActions, OfficerResType)
            tbl_Results.Merge(tbl_AllRoles)
            tbl_AllRoles.Clear()
            '==========================================

            '==========================================
            tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, OfficerChangeTypeId, Exclude, "", -10, -10, "CHANGES") 'True means NOt only-due-for-NAV (=False is beind "only due for NAV")
            ' The PSC04 query above ignores Filter_In and always asks for OfficerId_In's rows. It
            ' uses category 9 (OfficerChangeTypeId), the False flag, no role or company, and the
            ' literal "CHANGES". A THIS_COMPANY_ONLY or ALL_COMPANIES run therefore still adds
            ' only this officer's PSC04 rows.
            thisForm = "PSC04"
            rptFilename = "Person of Significant Control change of details for an individual"
            ' PSC04 receives the same OfficerChangeDetailsType instance that every change form
            ' below receives.
            Build_FormSelector(tbl_AllRoles, thisForm & thisExt, thisForm, rptFilename, MyFormActions, OfficerChangeDetailsType)
            tbl_Results.Merge(tbl_AllRoles)
            tbl_AllRoles.Clear()
            '==========================================
            Select Case Filter_In
                ' Change passes use strFilterCHANGE; category 2 with the False flag feeds CH01,
                ' and with the True flag it feeds CH02.
                Case "THIS_ROLE_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Processes, Exclude, Filter_In, -10, ThisRoleID_In, strFilterCHANGE)
                Case "THIS_COMPANY_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisCompany(ThisCompanyID_In, Processes, Exclude, strFilterCHANGE)
                Case "ALL_COMPANIES" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForAllClients(Processes, Exclude, strFilterCHANGE)
                Case Else : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Processes, Exclude, "", -10, -10, strFilterCHANGE) 'True means NOt only-due-for-NAV (=False is beind "only due for NAV")
            End Select
            thisForm = "CH01"
            rptFilename = "Change of Director's Details"
            ' Here Build_FormSelector receives "CH01.rpt", "CH01" and "Change of Director's
            ' Details".
            Build_FormSelector(tbl_AllRoles, thisForm & thisExt, thisForm, rptFilename, MyFormActions, OfficerChangeDetailsType)
            tbl_Results.Merge(tbl_AllRoles)
            tbl_AllRoles.Clear()

            Select Case Filter_In
                ' Second director change pass, with the True flag, feeding the corporate form
                ' CH02.
                Case "THIS_ROLE_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Processes, NoExclude, Filter_In, -10, ThisRoleID_In, strFilterCHANGE)
                Case "THIS_COMPANY_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisCompany(ThisCompanyID_In, Processes, NoExclude, strFilterCHANGE)
                Case "ALL_COMPANIES" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForAllClients(Processes, NoExclude, strFilterCHANGE)
                Case Else : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Processes, NoExclude, "", -10, -10, strFilterCHANGE) 'True means NOt only-due-for-NAV (=False is beind "only due for NAV")
            End Select
            thisForm = "CH02"
            rptFilename = "Change of Corporate Director's Details"
            Build_FormSelector(tbl_AllRoles, thisForm & thisExt, thisForm, rptFilename, MyFormActions, OfficerChangeDetailsType)
            tbl_Results.Merge(tbl_AllRoles)
            tbl_AllRoles.Clear()

            Select Case Filter_In
                ' Secretary changes use category 1; the False-flag pass feeds CH03 and the
                ' True-flag pass feeds CH04.
                Case "THIS_ROLE_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Filings, Exclude, Filter_In, -10, ThisRoleID_In, strFilterCHANGE)
                Case "THIS_COMPANY_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisCompany(ThisCompanyID_In, Filings, Exclude, strFilterCHANGE)
                Case "ALL_COMPANIES" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForAllClients(Filings, Exclude, strFilterCHANGE)
                Case Else : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Filings, Exclude, "", -10, -10, strFilterCHANGE) 'True means NOt only-due-for-NAV (=False is beind "only due for NAV")
            End Select
            thisForm = "CH03"
            rptFilename = "Change of Secretary's Details"
            Build_FormSelector(tbl_AllRoles, thisForm & thisExt, thisForm, rptFilename, MyFormActions, OfficerChangeDetailsType)
            tbl_Results.Merge(tbl_AllRoles)
            tbl_AllRoles.Clear()

            Select Case Filter_In
                Case "THIS_ROLE_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Filings, NoExclude, Filter_In, -10, ThisRoleID_In, strFilterCHANGE)
                Case "THIS_COMPANY_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisCompany(ThisCompanyID_In, Filings, NoExclude, strFilterCHANGE)
                Case "ALL_COMPANIES" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForAllClients(Filings, NoExclude, strFilterCHANGE)
                Case Else : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, Filings, NoExclude, "", -10, -10, strFilterCHANGE) 'True means NOt only-due-for-NAV (=False is beind "only due for NAV")
            End Select
            thisForm = "CH04"
            rptFilename = "Change of Corporate Secretary's Details"
            Build_FormSelector(tbl_AllRoles, thisForm & thisExt, thisForm, rptFilename, MyFormActions, OfficerChangeDetailsType)
            tbl_Results.Merge(tbl_AllRoles)
            tbl_AllRoles.Clear()



            Select Case Filter_In
                ' LLP member changes use category 4; the False-flag pass feeds LLCH01 and the
                ' True-flag pass feeds LLCH02.
                Case "THIS_ROLE_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, LLPFilings, Exclude, Filter_In, -10, ThisRoleID_In, strFilterCHANGE)
                Case "THIS_COMPANY_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisCompany(ThisCompanyID_In, LLPFilings, Exclude, strFilterCHANGE)
                Case "ALL_COMPANIES" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForAllClients(LLPFilings, Exclude, strFilterCHANGE)
                Case Else : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, LLPFilings, Exclude, "", -10, -10, strFilterCHANGE) 'True means NOt only-due-for-NAV (=False is beind "only due for NAV")
            End Select
            thisForm = "LLCH01"
            rptFilename = "Change of Details of a Member of a Limited Liability Partnership (LLP)"
            Build_FormSelector(tbl_AllRoles, thisForm & thisExt, thisForm, rptFilename, MyFormActions, OfficerChangeDetailsType)
            tbl_Results.Merge(tbl_AllRoles)
            tbl_AllRoles.Clear()

            Select Case Filter_In
                ' Last query of the method; its table is the one the caller's tbl_AllRoles refers
                ' to on return.
                Case "THIS_ROLE_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, LLPFilings, NoExclude, Filter_In, -10, ThisRoleID_In, strFilterCHANGE)
                Case "THIS_COMPANY_ONLY" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisCompany(ThisCompanyID_In, LLPFilings, NoExclude, strFilterCHANGE)
                Case "ALL_COMPANIES" : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForAllClients(LLPFilings, NoExclude, strFilterCHANGE)
                Case Else : tbl_AllRoles = ClientStoreBLL.bo_Get_ChangeActionsForThisPerson(OfficerId_In, LLPFilings, NoExclude, "", -10, -10, strFilterCHANGE) 'True means NOt only-due-for-NAV (=False is beind "only due for NAV")
            End Select
            thisForm = "LLCH02"
            rptFilename = "Change of Details of a Corporate Member of a Limited Liability Partnership (LLP)"
            Build_FormSelector(tbl_AllRoles, thisForm & thisExt, thisForm, rptFilename, MyFormActions, OfficerChangeDetailsType)
            ' No Clear follows this final merge, so on return the caller's tbl_AllRoles still
            ' holds the LLCH02 rows while tbl_Results holds the rows of every pass.
            tbl_Results.Merge(tbl_AllRoles)
            '=======================================
        Catch ex As Exception
            ' Throw with no argument rethrows the original exception with its stack trace.
            ' tbl_Results keeps the rows merged before the failure, and MyFormActions keeps
            ' whatever the earlier Build_FormSelector calls left in it.
            Throw
        End Try
        ' Always 0, since no pass assigns NewOfficerId.
        Return NewOfficerId
    End Function

End Class
