' Saves the combined register form's client data and updates its change and filed markers
' afterwards. CreateNewClientData inserts the client store row first, because the value it returns
' becomes General_SelectedClient.RefNo, which the company-fields and contact inserts then use as
' their key. UpdateNonFileableChanges writes client store, contact and company-field edits
' straight to the database, but only for sections whose change is not also flagged as needing a
' filed form. UpdateFiledStatus reads MyFormActions to turn pending-change checkboxes into filed
' ones. Populateworkrow is shared by the add and update paths. Each data routine logs exceptions
' into the caller's error list and rethrows them.
Imports CompanySecretary_APP.General
Imports ClientManager_BLL.GlobalFunctions
Imports System.IO
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO
Imports ClientManager_BLL
Imports ClientManager_DAL
Imports ClientManager_BLL.ClientStoreBLL
Imports ClientManager_BLL.clsLanviRiaADBChanges
Imports CompanySecretary_APP.File_Update_DAL
Imports ClientManager_DAL.ds_Report
Imports CompanySecretary_APP.General.Global_Constants
Imports System.Windows

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

#Region "Setup and Display of Contents of Tabs"


#End Region


#Region "SAVE Routines"


#Region "Update File Statuses"
    ''' <summary>
    ''' ChangedEntities must contain the keys AA01, NM01, NM01_SAME_DAY_SERVICE, NM04,
    ''' NM04_SAME_DAY_SERVICE, AD01 and PSCRegister, because the Dictionary indexer throws
    ''' KeyNotFoundException for a missing key. For each flagged entity it picks a form code, with
    ''' an LL prefix when Is_LLP is set. If the helper reports that form as sent in MyFormActions,
    ''' it ticks the filed box, stamps the label with the current date and time, and clears the
    ''' pending-change box.
    ''' </summary>
    Private Sub UpdateFiledStatus(ChangedEntities As Dictionary(Of String, Boolean))

        Dim nextFormCode As String = ""

        If ChangedEntities("AA01") = True Then
            nextFormCode = "AA01"
            If Is_LLP = True Then
                nextFormCode = "LLAA01"
            End If
            If General.Helpers.Get_FormsMarkedAsSentToCH(MyFormActions, nextFormCode) = True Then
                Me.cb_AccountsOfficeReferenceDateChangeFiled.Checked = True
                Me.lblAccountsOfficeChangeDateFiled.Text = Now()
                cb_AccountsReferenceDateChange.Checked = False

            End If
        End If


        ' The standard flag and the same-day flag lead to the same form code, so a same-day name
        ' change is checked as NM01 or LLNM01.
        If ChangedEntities("NM01") = True Or ChangedEntities("NM01_SAME_DAY_SERVICE") = True Then
            nextFormCode = "NM01"
            If Is_LLP = True Then
                nextFormCode = "LLNM01"
            End If
            If General.Helpers.Get_FormsMarkedAsSentToCH(MyFormActions, nextFormCode) = True Then
                Me.cb_CompanyNameChangeFiled.Checked = True
                Me.lblCompanyNameDateFiled.Text = Now()
                cb_CompanyNameChange.Checked = False
            End If
        End If


        ' NM04 has no LLP variant here and shares the company-name checkbox and label with NM01,
        ' so if both are flagged and sent, this block rewrites the same timestamp.
        If ChangedEntities("NM04") = True Or ChangedEntities("NM04_SAME_DAY_SERVICE") = True Then
            nextFormCode = "NM04"
            If General.Helpers.Get_FormsMarkedAsSentToCH(MyFormActions, nextFormCode) = True Then
                Me.cb_CompanyNameChangeFiled.Checked = True
                Me.lblCompanyNameDateFiled.Text = Now()
                cb_CompanyNameChange.Checked = False
            End If
        End If


        If ChangedEntities("AD01") = True Then
            nextFormCode = "AD01"
            If Is_LLP = True Then
                nextFormCode = "LLAD01"
            End If
            If General.Helpers.Get_FormsMarkedAsSentToCH(MyFormActions, nextFormCode) = True Then
                Me.cb_RegOfficeAddressChangeFiled.Checked = True
                Me.lblRegOfficeAddressChangeDateFiled.Text = Now()
                cb_RegOfficeAddressChange.Checked = False

            End If
        End If


        ' Either PSC08 or PSC09 being sent marks the PSC event as filed.
        If ChangedEntities("PSCRegister") = True Then
            Dim PSC08Form = "PSC08"
            Dim PSC09Form = "PSC09"
            If General.Helpers.Get_FormsMarkedAsSentToCH(MyFormActions, PSC08Form) = True Then
                Me.lbl_PSCEvent_DateChanged.Text = Now()
                Me.cb_PSCEventFiled.Checked = True

            End If

            If General.Helpers.Get_FormsMarkedAsSentToCH(MyFormActions, PSC09Form) = True Then
                Me.lbl_PSCEvent_DateChanged.Text = Now()
                Me.cb_PSCEventFiled.Checked = True

            End If

            ' Unlike the other blocks, the change box is recalculated from the forms still unsent
            ' rather than simply cleared. For example, if PSC08 has been sent but PSC09 has not,
            ' both the filed box and the change box end up ticked.
            If General.Helpers.AreThereFormsNotYetSentToCH(MyFormActions, PSC08Form, PSC09Form) = True Then
                Me.cb_PSCEventChange.Checked = True
            Else
                Me.cb_PSCEventChange.Checked = False
            End If
        End If

    End Sub

#End Region


#Region "Save New Client Data"
    ''' <summary>
    ''' Any exception from the Add_ routines propagates out of this method, so the later steps (mode
    ''' switch, UI refresh, InitLoad) run only if all three inserts succeed.
    ''' </summary>
    Private Sub CreateNewClientData(ChangedEntities As Dictionary(Of String, Boolean), ByRef ErrList_InOut As List(Of CompSec_Errors))
        Dim newGUID As String = CreateSafeGUID()
        General_SelectedClient.Update_ClientName(tb_CompanyName.Text)
        General_SelectedClient.Update_RepId(newGUID)

        ' This must come before the next two calls, because both key their new rows on
        ' General_SelectedClient.RefNo.
        General_SelectedClient.Update_ClientRefNo(Add_ClientStore(ErrList_InOut))


        Add_ClientCompanyFields(ErrList_InOut)
        Add_Contact(ErrList_InOut)

        ' The register's own type, in its names below (lowercased, so the comparison ignores case): the selected client's
        ' type takes the client list's name ("Company limited by shares") once the type box is validated, as in a download.
        Dim clType As String = CStr(MCompanyType.Value).ToLower
        ' hasLicence starts as False, so the service is added only when one of the branches below
        ' sets it.
        Dim hasLicence As Boolean
        If COSEC_License.Active = True Then
            ' Only these five lowercased type names lead to the question about a company
            ' secretarial service; any other type skips it.
            If clType = "private company limited by shares" Or _
            clType = "private company limited by guarantee (no share cap)" Or _
                clType = "private company limited by guarantee (exempt)" Or _
                clType = "llp" Or clType = "charity incorporated" Then
                If MessageBox.Show("Do you want to add a Company Secretarial service to this client record?", "Lanviria Company Secretarial", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    If COSEC_License.Active = True Then
                        ' When Max is 9999 or more, the per-client check is never consulted. With
                        ' a lower Max, such as 10, the client's RefNo is passed to
                        ' clsReg.isalicenceFree to decide.
                        If COSEC_License.Max >= 9999 Then
                            hasLicence = True
                        ElseIf clsReg.isalicenceFree(General_SelectedClient.RefNo) = True Then
                            hasLicence = True
                        Else
                            hasLicence = False
                        End If
    
                        If hasLicence = True Then
                            Dim service As clsServiceItem = clsServiceManager.GetServiceItem("company secretarial", True)
                            AddService(Me, Nothing, service, False)
                        End If
                    End If
                    
                End If
            End If


        End If

        ' The mode is switched to EXISTING_CLIENT before the grid, tabs, distribution group and
        ' InitLoad run, so they all run with the form treating the client as saved.
        MyMode = frm_CombRegister.Modes.EXISTING_CLIENT
        ShowServicesAndJobsGrid(False)
        EnableLinksAndTabs(True, False, 0)

        SaveDistributionGroup()

        ' The status label is set only for a download that has an oCHDownload object. It reads
        ' "Full Download" when the detail load had no errors, and "Basic Download" otherwise.
        If Is_Download = True Then
            If oCHDownload IsNot Nothing Then
                If oCHDownload.pDetailLoadErrors = False Then
                    SetStatusLabelText("Full Download", False)
                Else
                    SetStatusLabelText("Basic Download", False)
                End If
            End If
        End If

        InitLoad(True)
    End Sub

#End Region

    ''' <summary>
    ''' CMCHANGES makes each of the three sections a candidate for update. A section is still
    ''' skipped when its matching fileable change is flagged, because that change goes through a
    ''' form instead.
    ''' </summary>
    Private Sub UpdateNonFileableChanges(ChangedEntities As Dictionary(Of String, Boolean), ByRef ErrList_InOut As List(Of CompSec_Errors))


        If ChangedEntities("CLIENTSTORE") = True Or ChangedEntities("CMCHANGES") = True Then
            ' These empty branches leave the client store untouched when a name change (standard
            ' or same-day) or REGDATA is flagged. For example, CLIENTSTORE true together with NM01
            ' true writes nothing here.
            If ChangedEntities("NM01") = True Or ChangedEntities("NM01_SAME_DAY_SERVICE") = True Then
            ElseIf ChangedEntities("NM04") = True Or ChangedEntities("NM04_SAME_DAY_SERVICE") = True Then
            ElseIf ChangedEntities("REGDATA") = True Then

            Else
                Update_ClientStore(ErrList_InOut)
                ' When the next annual-return made-up-to date in the box differs from the original
                ' register, the first company-fields row is flagged and written. If
                ' CLIENTCOMPANYFIELDS is also flagged, Update_ClientCompanyFields can then run a
                ' second time below.
                If tbl_CombinedRegister_Orig(0).Next_AR_MadeUpTo <> tb_Next_AR_MadeUpTo.Text Then
                    tbl_ClientCompanyFields(0).annual_return_datachanged = True
                    Update_ClientCompanyFields(ErrList_InOut)
                End If

            End If
        End If

        If ChangedEntities("CONTACT") = True Or ChangedEntities("CMCHANGES") = True Then
            ' A flagged AD01 (registered office address change) skips the contact update.
            If ChangedEntities("AD01") = True Then
            Else
                Update_Contact(ErrList_InOut)
            End If
        End If


        If ChangedEntities("CLIENTCOMPANYFIELDS") = True Or ChangedEntities("CMCHANGES") = True Then
            ' A flagged AA01 (reference date change) skips the company-fields update.
            If ChangedEntities("AA01") = True Then
            Else
                Update_ClientCompanyFields(ErrList_InOut)
            End If
        End If


    End Sub


#End Region

#Region "Private Routines To Update Tables In Database "

    ''' <summary>
    ''' Returns the value from oClientStoreBLL.Insert, which CreateNewClientData stores as the
    ''' client's RefNo.
    ''' </summary>
    Private Function Add_ClientStore(ByRef ErrList_InOut As List(Of CompSec_Errors)) As Long
        Dim workRow As ds_ClientManager.CLIENTSTORERow
        Dim adding As Long
        Try

            workRow = CType(tbl_ClientStore.NewRow, ds_ClientManager.CLIENTSTORERow)
            ' These defaults are set before Populateworkrow runs, so it can overwrite them. STATUS
            ' becomes the cboStatus value, or null when nothing is selected (SelectedIndex -1),
            ' replacing "Active".
            With workRow
                .REPID = General_SelectedClient.RepID
                .STATUS = "Active"
                .invisible = False
                .GovLaw = ""
                .Gender = ""
                .Forename = ""
            End With


            Populateworkrow(workRow)

            adding = oClientStoreBLL.Insert(workRow)

            Return adding
        Catch ex As Exception
            ' The exception is logged into the caller's list and also rethrown, so the caller sees
            ' both.
            Call General.Helpers.LoadSysErrors(ErrList_InOut, ex)

            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Copies the form controls into a client store row for both insert and update. It also has
    ''' side effects: it may generate and write back tb_ClientRef.Text, and it may set
    ''' PreviousCompanyName on the combined register's first row.
    ''' </summary>
    Private Sub Populateworkrow(ByRef workRow As ds_ClientManager.CLIENTSTORERow)
        With workRow
            .NAME = tb_CompanyName.Text.Trim
            .RegisteredNo = tb_RegisteredNo.Text.Trim
            ' An empty assigned-to value falls back to the current user's code.
            If MAssignedTo.Value = "" Then
                .ASSIGNEDTO = ClientManager_BLL.ClsUser.sUserCode
            Else
                .ASSIGNEDTO = MAssignedTo.Value
            End If

            ' For a charity, both columns come from the mapping, with True for CosecType and False
            ' for TYPE. For any other type, CosecType keeps the raw combo value and only TYPE is
            ' mapped.
            If MCompanyType.Value.ToString.ToLower = "charity incorporated" Then
                .CosecType = ModGlobal.MapCompanyTypeToClientManager(MCompanyType.Value, True)
                .TYPE = ModGlobal.MapCompanyTypeToClientManager(MCompanyType.Value, False)
            Else
                .CosecType = MCompanyType.Value
                .TYPE = ModGlobal.MapCompanyTypeToClientManager(.CosecType, False)
            End If

            ' The store's main contact columns are taken from the boxes with the 3 suffix.
            .CONTACT = tb_ContactName3.Text.Trim
            .EMAIL = tb_ContactEmail3.Text.Trim
            .FAX = tb_ContactFax3.Text.Trim
            .PHONE = tb_ContactTelephone3.Text.Trim
            .MOBILE = tb_Mobile3.Text.Trim


            ' Each date follows the same rule: the empty mask "  /  /" or any text IsDate rejects
            ' stores null. For example, "31/02/2020" is rejected by IsDate, so the column becomes
            ' null.
            If tb_Next_AR_Due.Text.Equals("  /  /") Then
                .SetNext_AR_DueNull()
            ElseIf IsDate(tb_Next_AR_Due.Text.Trim) = False Then
                .SetNext_AR_DueNull()
            Else
                .Next_AR_Due = CDate(tb_Next_AR_Due.Text.Trim)
            End If

            If tb_LastAccountsMadeUpTo.Text.Equals("  /  /") Then
                .SetLast_ACS_MadeUpToNull()
            ElseIf IsDate(tb_LastAccountsMadeUpTo.Text.Trim) = False Then
                .SetLast_ACS_MadeUpToNull()
            Else
                .Last_ACS_MadeUpTo = CDate(tb_LastAccountsMadeUpTo.Text.Trim)
            End If

            If tb_NextAccountsMadeUpTo.Text.Equals("  /  /") Then
                .SetNext_ACS_MadeUpToNull()
            ElseIf IsDate(tb_NextAccountsMadeUpTo.Text.Trim) = False Then
                .SetNext_ACS_MadeUpToNull()
            Else
                .Next_ACS_MadeUpTo = CDate(tb_NextAccountsMadeUpTo.Text.Trim)
            End If

            If tb_Last_AR_MadeUpTo.Text.Equals("  /  /") Then
                .SetLast_AR_MadeUpToNull()
            ElseIf IsDate(tb_Last_AR_MadeUpTo.Text.Trim) = False Then
                .SetLast_AR_MadeUpToNull()
            Else
                .Last_AR_MadeUpTo = CDate(tb_Last_AR_MadeUpTo.Text.Trim)
            End If

            If tb_Next_AR_MadeUpTo.Text.Equals("  /  /") Then
                .SetNext_AR_MadeUpToNull()
            ElseIf IsDate(tb_Next_AR_MadeUpTo.Text.Trim) = False Then
                .SetNext_AR_MadeUpToNull()
            Else
                .Next_AR_MadeUpTo = CDate(tb_Next_AR_MadeUpTo.Text.Trim)
            End If


            If tb_NextAccountsDue.Text.Equals("  /  /") Then
                .SetNext_ACS_DueNull()
            ElseIf IsDate(tb_NextAccountsDue.Text.Trim) = False Then
                .SetNext_ACS_DueNull()
            Else
                ' The next accounts due date and the last members list date are stored through
                ' CleanDateString rather than CDate.
                .Next_ACS_Due = CleanDateString(tb_NextAccountsDue.Text.Trim)
            End If

            If tb_LastMembersList.Text.Equals("  /  /") Then
                .SetLastFullMembersListNull()
            ElseIf IsDate(tb_LastMembersList.Text.Trim) = False Then
                .SetLastFullMembersListNull()
            Else
                .LastFullMembersList = CleanDateString(tb_LastMembersList.Text.Trim)
            End If

            ' The old name is recorded only when the client is not a new manual one, the original
            ' register has a row, and the name has changed. It goes into both PrevName_Surname and
            ' the register's PreviousCompanyName, or "" when the original name is null. If the
            ' name is unchanged, PrevName_Surname keeps its existing value.
            If MyMode <> Modes.NEW_MANUAL_CLIENT Then
                If tbl_CombinedRegister_Orig.Rows.Count > 0 Then
                    If tb_CompanyName.Text <> tbl_CombinedRegister_Orig(0).CompanyName Then
                        If tbl_CombinedRegister_Orig(0).IsCompanyNameNull Then
                            .PrevName_Surname = ""
                        Else
                            .PrevName_Surname = tbl_CombinedRegister_Orig(0).CompanyName
                        End If
                        If tbl_CombinedRegister_Orig(0).IsCompanyNameNull Then
                            Me.tbl_CombinedRegister(0).PreviousCompanyName = ""
                        Else
                            Me.tbl_CombinedRegister(0).PreviousCompanyName = tbl_CombinedRegister_Orig(0).CompanyName
                        End If
                    End If
                Else
                    .PrevName_Surname = ""
                End If
            Else
                .PrevName_Surname = ""
            End If

            .CareOfName = tb_CareOf.Text.Trim
            .RegOfficeAtPresenter = False
            .CareOfPresenter = False
            .PlaceOfReg = MPlaceOfReg.Value


            .SIC1 = tb_SIC1.Text.Trim
            .SIC2 = tb_SIC2.Text.Trim
            .SIC3 = tb_SIC3.Text.Trim
            .SIC4 = tb_SIC4.Text.Trim
            .DoormantCompany = cb_DoormantCompany.Checked
            .MemberOfPROOF = cb_Proof.Checked

            ' A client code is generated only when the reference box is empty and the system uses
            ' automatic business IDs. The seed depends on CCDefault: "name" uses the company name,
            ' "contact name 1" uses the first contact name, any other value uses Custom, and an
            ' empty CCDefault uses "".
            If String.IsNullOrEmpty(tb_ClientRef.Text.Trim) Then
                If ClientManager_BLL.ClsUser.System.UseAutoBusinessID = True Then
                    Dim clTemp As New ClientManager_BLL.clsClientCode(0)
                    Dim value As String
                    If String.IsNullOrEmpty(clTemp.CCDefault) Then
                        value = ""
                    Else
                        Select Case clTemp.CCDefault.ToLower
                            Case "name"
                                value = tb_CompanyName.Text
                            Case "contact name 1"
                                value = Trim(tb_ContactName.Text.Trim)
                            Case Else
                                value = clTemp.Custom

                        End Select
                    End If

                    ' The generated code is written back to the text box so the form shows it, and
                    ' it then flows into CLIENTID below.
                    tb_ClientRef.Text = ClientManager_BLL.clsOptionsManager.getNextClientCode(clTemp, value).ToUpper

                End If
            End If

            .CLIENTID = tb_ClientRef.Text.Trim.ToUpper
            .VATNo = tb_VATNo.Text
            .UTR = tb_UTR.Text
            .TaxDistrict = tb_TaxDistrict.Text
            ' A combo with no selection (index -1) stores null instead of a value.
            If cboUType.SelectedIndex = -1 Then
                .SetUTYPENull()
            Else
                .UTYPE = (cboUType.SelectedValue)
            End If

            If cboStatus.SelectedIndex = -1 Then
                .SetSTATUSNull()
            Else
                .STATUS = (cboStatus.SelectedValue)
            End If
            .DESCRIPTION = tb_Info.Text

            .WEB = tb_Website.Text
            .CharityRegistrationNumber = tb_CharityRegno.Text

            .CountryForLegislation = cboCountryOfLegislation.Value

            .coname_cosec_change = cb_CompanyNameChange.Checked

            .OpenspaceUsername = tb_OSUsername.Text
            .ClientConsentGiven = cb_ConsentGiven.Checked

            .Section60 = cbo_Section60.Text


            ' Only a selected value above 0 is stored; 0 or less stores null.
            If cbo_CompanyStatement.SelectedValue > 0 Then
                .PSCRegisterState = cbo_CompanyStatement.SelectedValue
            Else
                .SetPSCRegisterStateNull()
            End If


            If Me.cc_DateFrom.IsNullDate = True Then
                .SetPSCRegisterLastChangedNull()
            Else
                ' The date is stored as a short date string in the current culture's format.
                .PSCRegisterLastChanged = cc_DateFrom.Value.Date.ToShortDateString
            End If


        End With

    End Sub
 
    ''' <summary>
    ''' Returns True on failure, whether from a handled date error or an Add result other than 1.
    ''' Each inner Try shows a message box and returns True without adding the row. Exceptions
    ''' outside the inner Trys are logged and rethrown.
    ''' </summary>
    Private Function Add_ClientCompanyFields(ByRef ErrList_InOut As List(Of CompSec_Errors)) As Boolean
        Dim non_unique As Boolean = False
        Dim workRow As ds_ClientManager.ClientCompanyFieldsRow
       

    Try
        workRow = CType(tbl_ClientCompanyFields.NewRow, ds_ClientManager.ClientCompanyFieldsRow)

        Dim x_Arefdate As Date
        With workRow
            .ClientRefno = General_SelectedClient.RefNo

            Dim yeAllowed As Boolean = True

            ' Mid returns "" when the start position is past the end of the text, so a short or
            ' empty year-end box sets yeAllowed to False.
            If String.IsNullOrEmpty(Mid(tb_YearEndDate.Text, 1, 2)) Then
                yeAllowed = False
            ElseIf String.IsNullOrEmpty(Mid(tb_YearEndDate.Text, 4, 2)) Then
                yeAllowed = False
            End If

            ' The jump to getOut happens only when the reference date's day or month is missing
            ' and the year-end box is also incomplete. It skips both the reference-date and
            ' incorporation-date steps, leaving IncorporationDate unset.
            If String.IsNullOrEmpty(Mid(tb_NextAccountsMadeUpTo.Text, 1, 2)) Or String.IsNullOrEmpty(Mid(tb_NextAccountsMadeUpTo.Text, 4, 2)) Then
                If yeAllowed = False Then
                    GoTo getOut
                End If
            End If

            ' Characters 1–2 and 4–5 are joined with the current year. For example, "31/03/2021"
            ' becomes "31/03/" plus this year. "29/02" in a non-leap year fails IsDate and sets
            ' YearEnd to null.
            Dim testArefdate As String = Mid(tb_NextAccountsMadeUpTo.Text, 1, 2) & "/" & Mid(tb_NextAccountsMadeUpTo.Text, 4, 2) & "/" & Today.Year.ToString()
            Try
                If IsDate(testArefdate) Then
                    x_Arefdate = CDate(testArefdate)
                    .YearEnd = x_Arefdate
                Else
                    .SetYearEndNull()
                End If
                
            Catch ex As Exception
                MsgBox("Invalid Accounting Reference Date Format - Save abandoned!")
                non_unique = True
                Return non_unique
            End Try

            Try
                If tb_DateOfIncorporation.Equals("  /  /") Then
                    .SetIncorporationDateNull()
                ElseIf IsDate(tb_DateOfIncorporation.Text.Trim) = False Then
                    .SetIncorporationDateNull()
                Else
                    .IncorporationDate = CleanDateString(tb_DateOfIncorporation.Text.Trim)
                End If
            Catch ex As Exception
                MsgBox(ex.ToString)
                MsgBox("Invalid Incorporation Date Format - Save abandoned!")
                non_unique = True
                Return non_unique
            End Try
    getOut:
            .AuthenticationCode = tb_CAC.Text.Trim

            If tb_DissolvedDate.Equals("  /  /") Then
                .SetCessationDateNull()
            ElseIf IsDate(tb_DissolvedDate.Text.Trim) = False Then
                .SetCessationDateNull()
            Else
                .CessationDate = CleanDateString(tb_DissolvedDate.Text.Trim)
            End If

            .PAYERef = tb_PAYERef.Text.ToUpper
            .PAYEDistrict = tb_PAYEDistrict.Text
            .AccountsOfficeRef = tb_AccountsOfficeRef.Text
            ' "  /" is the empty mask of the year-end box. Otherwise the current year is appended.
            ' Because this runs after the reference-date step, the value from this box is the one
            ' saved whenever both steps run.
            If tb_YearEndDate.Text.Equals("  /") Then
                .SetYearEndNull()
            Else
                .YearEnd = CDate((tb_YearEndDate.Text + "/" + CStr(Now.Year)))
            End If
            ' Add is passed the table's first row, which is the row just added only when the table
            ' was empty beforehand.
            tbl_ClientCompanyFields.Rows.Add(workRow)
        End With

            If oClientCompanyFieldsBLL.Add(tbl_ClientCompanyFields(0)) <> 1 Then
                non_unique = True
            End If


        Catch ex As Exception
            non_unique = True
            Call General.Helpers.LoadSysErrors(ErrList_InOut, ex)
            Throw ex
        End Try
        Return non_unique

    End Function


    ''' <summary>
    ''' Returns True when the Add result is not 1 or an exception occurs. The GUID lookup sits
    ''' before the Try, so it needs the client store row already inserted for RefNo, and a failure
    ''' there propagates without being logged to ErrList_InOut.
    ''' </summary>
    Private Function Add_Contact(ByRef ErrList_InOut As List(Of CompSec_Errors)) As Boolean
        Dim non_unique As Boolean = False
        Dim workRow As ds_ClientManager.ContactRow
        Dim dt_ClientGUIDS As DataTable = oClientStoreBLL.getClientGUIDValues(General_SelectedClient.RefNo)
        Try
            workRow = CType(tbl_Contact.NewRow, ds_ClientManager.ContactRow)

            With workRow

                ' The item3 columns come from the unsuffixed boxes, item1 from the boxes with the
                ' 3 suffix, and item2 from those with the 2 suffix.
                .Clientno = General_SelectedClient.RefNo
                .item3Address1 = tb_Premise.Text.Trim
                .item3Address2 = tb_Street.Text.Trim
                .item3Address3 = tb_PostTown.Text.Trim
                .item3Address4 = tb_County.Text.Trim
                .item3Postcode = tb_PostCode.Text.Trim
                ._3Country = MCountryCombo.Value
                ' Only the first row of the GUID lookup is used; with no rows, this line throws
                ' and the contact is not added.
                .GUIDTAX = dt_ClientGUIDS(0)("GUIDTAX")
                .GUIDAP = dt_ClientGUIDS(0)("GUIDAP")
                .GUIDP11D = dt_ClientGUIDS(0)("GUIDP11D")
                .GUIDPay = dt_ClientGUIDS(0)("GUIDPay")
                .GUIDTRUSTS = dt_ClientGUIDS(0)("GUIDTRUSTS")
                .GUIDCT = dt_ClientGUIDS(0)("GUIDCT")
                .item3Contact = tb_ContactName.Text
                .item3Telephone = tb_ContactTelephone.Text
                .item3Fax = tb_ContactFax.Text
                .item3Email = tb_ContactEmail.Text
                .item3Salutation = tb_Salutation.Text
                .item3Mobile = tb_Mobile.Text
                .item1Address1 = tb_Premise3.Text.Trim
                .item1Address2 = tb_Street3.Text.Trim
                .item1Address3 = tb_PostTown3.Text.Trim
                .item1Address4 = tb_County3.Text.Trim
                .item1Postcode = tb_PostCode3.Text.Trim
                ._1Country = MCountryCombo3.Value
                .Item1Contact = tb_ContactName3.Text
                .item1Telephone = tb_ContactTelephone3.Text
                .item1Fax = tb_ContactFax3.Text
                .item1Email = tb_ContactEmail3.Text
                .item1Salutation = tb_Salutation3.Text
                .item1Mobile = tb_Mobile3.Text
                .item2Address1 = tb_Premise2.Text.Trim
                .item2Address2 = tb_Street2.Text.Trim
                .item2Address3 = tb_PostTown2.Text.Trim
                .item2Address4 = tb_County2.Text.Trim
                .item2Postcode = tb_PostCode2.Text.Trim
                ._2Country = MCountryCombo2.Value
                .item2Contact = tb_ContactName2.Text
                .item2Telephone = tb_ContactTelephone2.Text
                .item2Fax = tb_ContactFax2.Text
                .item2Email = tb_ContactEmail2.Text
                .item2Salutation = tb_Salutation2.Text
                .item2Mobile = tb_Mobile2.Text

                .communication_preference = cbo_CommPreference.SelectedValue
                tbl_Contact.Rows.Add(workRow)
            End With
            If oContactBLL.Add(workRow) <> 1 Then
                non_unique = True
            End If

        Catch ex As Exception
            non_unique = True
            Call General.Helpers.LoadSysErrors(ErrList_InOut, ex)
            Throw ex
        End Try
        Return non_unique
    End Function

    ''' <summary>
    ''' Repopulates the first row already in tbl_ClientStore in place and saves it. An updated-row
    ''' count other than 1 returns True.
    ''' </summary>
    Private Function Update_ClientStore(ByRef ErrList_InOut As List(Of CompSec_Errors)) As Boolean
        Dim non_unique As Boolean = False
        Dim modifiedrows As Integer
        Try
            Dim _cls As New ClientManager_BLL.ClientStoreBLL
            Dim WR As ds_ClientManager.CLIENTSTORERow = tbl_ClientStore(0)
            Populateworkrow(WR)
            'Storing data for future non-unique check
            modifiedrows = _cls.Update(tbl_ClientStore(0))
            ' The Tag is set only after Update returns, so if Update throws, the Tag keeps its
            ' previous VAT value.
            tb_VATNo.Tag = tb_VATNo.Text
            If (modifiedrows <> 1) Then
                non_unique = True
            End If

        Catch ex As Exception
            non_unique = True
            Call General.Helpers.LoadSysErrors(ErrList_InOut, ex)
            Throw ex
        End Try
        Return non_unique
    End Function
#End Region
End Class
