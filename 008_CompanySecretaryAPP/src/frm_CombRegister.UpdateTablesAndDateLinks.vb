' Saves the combined-register form's contact details and company fields into their data rows and
' through the business-layer objects. It also fills the first address block from system info,
' checks the year-end box against the next-accounts date, and wires link labels to the date and
' SIC pickers. Both save functions follow the same steps: if the table is empty, add a row keyed
' by the selected client's reference number; copy control values into row 0; copy saved values
' into the controls' Tag; then call Add/Insert or Update. They return True when the save did not
' succeed. Exceptions are logged into the error list and rethrown. Some date link handlers raise
' bEdit only when isCoSecAdded is set and the picked date differs from the current text.
Imports System.Data
Imports System.Drawing
Imports System.Linq
Imports System.Windows.Forms
Imports ClientManager_DAL
Imports CompanySecretary_APP.General
Imports Janus.Windows.GridEX
Imports Microsoft
Imports VB = Microsoft.VisualBasic

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

#Region "Buttons"

    ''' <summary>
    ''' Writes the three address and contact blocks from the form into the single Contact row for
    ''' the selected client, then saves it. Returns True when the business layer does not report 1.
    ''' An exception is added to ErrList_InOut through LoadSysErrors and then rethrown, so the
    ''' caller gets both the logged entry and the exception.
    ''' </summary>
    Private Function Update_Contact(ByRef ErrList_InOut As List(Of CompSec_Errors)) As Boolean
        Dim MyRet As Boolean = False
        Dim GUIDString_tbl As DataTable
        Dim bInsertNewRecord As Boolean = False


        ' The GUID lookup runs before the Try, so a failure here is not logged by this function.
        ' Row 0 of the result is read below, so the lookup must return at least one row.
        GUIDString_tbl = oClientStoreBLL.getClientGUIDValues(General_SelectedClient.RefNo)

        Try
            Dim ret_val As Integer = 0      '1=Success

            ' With no contact row yet, a new row is added holding only the client number, and the
            ' flag sends the save below to Add instead of Update. CInt throws if RefNo is not
            ' numeric, and that lands in the Catch.
            If tbl_Contact.Rows.Count = 0 Then
                CType(tbl_Contact.Rows.Add(), ds_ClientManager.ContactRow).Clientno = CInt(General_SelectedClient.RefNo)
                bInsertNewRecord = True
            End If

            ' Only row 0 is written and saved, so any further rows in the table are left as they
            ' are.
            With tbl_Contact(0)
                ' The item3 block is fed from the unsuffixed controls, item1 from the controls
                ' ending in 3, and item2 from those ending in 2. Only the item3 address lines are
                ' trimmed.
                .item3Address1 = tb_Premise.Text.Trim
                .item3Address2 = tb_Street.Text.Trim
                .item3Address3 = tb_PostTown.Text.Trim
                .item3Address4 = tb_County.Text.Trim
                .item3Postcode = tb_PostCode.Text.Trim
                ._3Country = MCountryCombo.Value

                ' Each GUID column is copied from the first lookup row. CStr throws on a DBNull
                ' value there, which is caught, logged and rethrown below.
                .GUIDAP = CStr(GUIDString_tbl(0)("GUIDAP"))
                .GUIDCT = CStr(GUIDString_tbl(0)("GUIDCT"))
                .GUIDP11D = CStr(GUIDString_tbl(0)("GUIDP11D"))
                .GUIDPay = CStr(GUIDString_tbl(0)("GUIDPay"))
                .GUIDTAX = CStr(GUIDString_tbl(0)("GUIDTAX"))
                .GUIDTRUSTS = CStr(GUIDString_tbl(0)("GUIDTRUSTS"))

                .item1Address1 = tb_Premise3.Text
                .item1Address2 = tb_Street3.Text
                .item1Address3 = tb_PostTown3.Text
                .item1Address4 = tb_County3.Text
                .item1Postcode = tb_PostCode3.Text
                ._1Country = MCountryCombo3.Value
                .Item1Contact = tb_ContactName3.Text
                .item1Telephone = tb_ContactTelephone3.Text
                .item1Fax = tb_ContactFax3.Text
                .item1Email = tb_ContactEmail3.Text
                .item1Salutation = tb_Salutation3.Text
                .item1Mobile = tb_Mobile3.Text

                .item2Address1 = tb_Premise2.Text
                .item2Address2 = tb_Street2.Text
                .item2Address3 = tb_PostTown2.Text
                .item2Address4 = tb_County2.Text
                .item2Postcode = tb_PostCode2.Text
                ._2Country = MCountryCombo2.Value
                .item2Contact = tb_ContactName2.Text
                .item2Telephone = tb_ContactTelephone2.Text
                .item2Fax = tb_ContactFax2.Text
                .item2Email = tb_ContactEmail2.Text
                .item2Salutation = tb_Salutation2.Text
                .item2Mobile = tb_Mobile2.Text

                .item3Contact = tb_ContactName.Text
                .item3Telephone = tb_ContactTelephone.Text
                .item3Fax = tb_ContactFax.Text
                .item3Email = tb_ContactEmail.Text
                .item3Salutation = tb_Salutation.Text
                .item3Mobile = tb_Mobile.Text

                ' Each Tag is set to the value just written to the row, so the Tag holds the value
                ' as of this save. This happens before the database call, so the Tags change even
                ' when the save returns a code other than 1.
                tb_Premise.Tag = tb_Premise.Text
                tb_Street.Tag = tb_Street.Text
                tb_PostTown.Tag = tb_PostTown.Text
                tb_County.Tag = tb_County.Text
                tb_PostCode.Tag = tb_PostCode.Text
                MCountryCombo.Tag = MCountryCombo.Value
                tb_ContactName.Tag = tb_ContactName.Text
                tb_ContactTelephone.Tag = tb_ContactTelephone.Text
                tb_ContactFax.Tag = tb_ContactFax.Text
                tb_ContactEmail.Tag = tb_ContactEmail.Text
                tb_Salutation.Tag = tb_Salutation.Text

                tb_Premise2.Tag = tb_Premise2.Text
                tb_Street2.Tag = tb_Street2.Text
                tb_PostTown2.Tag = tb_PostTown2.Text
                tb_County2.Tag = tb_County2.Text
                tb_PostCode2.Tag = tb_PostCode2.Text
                MCountryCombo2.Tag = MCountryCombo2.Value
                tb_ContactName2.Tag = tb_ContactName2.Text
                tb_ContactTelephone2.Tag = tb_ContactTelephone2.Text
                tb_ContactFax2.Tag = tb_ContactFax2.Text
                tb_ContactEmail2.Tag = tb_ContactEmail2.Text
                tb_Salutation2.Tag = tb_Salutation2.Text

                tb_Premise3.Tag = tb_Premise3.Text
                tb_Street3.Tag = tb_Street3.Text
                tb_PostTown3.Tag = tb_PostTown3.Text
                tb_County3.Tag = tb_County3.Text
                tb_PostCode3.Tag = tb_PostCode3.Text
                MCountryCombo3.Tag = MCountryCombo3.Value
                tb_ContactName3.Tag = tb_ContactName3.Text
                tb_ContactTelephone3.Tag = tb_ContactTelephone3.Text
                tb_ContactFax3.Tag = tb_ContactFax3.Text
                tb_ContactEmail3.Tag = tb_ContactEmail3.Text
                tb_Salutation3.Tag = tb_Salutation3.Text


                .regadd_cosec_change = cb_RegOfficeAddressChange.Checked

                tb_Info.Tag = tb_Info.Text

                .communication_preference = cbo_CommPreference.SelectedValue
            End With


            ' The flag set when the row was created chooses the business-layer call, and its
            ' integer result decides the return value below.
            If bInsertNewRecord = True Then
                ret_val = oContactBLL.Add(tbl_Contact(0))
            Else
                ret_val = oContactBLL.Update(tbl_Contact(0))
            End If

            ' Any result other than 1 makes the function return True. Only a 0 also shows a
            ' message; other codes fail without telling the user.
            If ret_val = 1 Then
                'Do nowt
            Else
                '0=Concurrency error
                If ret_val = 0 Then
                    MsgBox("Someone is currently updating the record containing Registered Address - please try again later")
                    MyRet = True
                Else
                    MyRet = True
                End If
            End If
        Catch ex As Exception
            MyRet = True
            LoadSysErrors(ErrList_InOut, ex)
            ' The exception is logged first and then rethrown, so the caller receives it instead
            ' of the True set above.
            Throw ex
        End Try

        Return MyRet
    End Function
    ''' <summary>
    ''' Copies company identifiers, key dates and filing flags from the form into the
    ''' ClientCompanyFields row for the selected client, then saves it. Returns True when a date
    ''' conversion hits a Catch or the save does not return 1. On an early return, row 0 may already
    ''' hold some new values but nothing is saved. Other exceptions are logged into ErrList_InOut
    ''' and rethrown.
    ''' </summary>
    Private Function Update_ClientCompanyFields(ByRef ErrList_InOut As List(Of CompSec_Errors)) As Boolean
        Dim bErrored As Boolean = False
        Dim bInsertNewRecord As Boolean = False

        Try
            Dim ret_val As Integer = 0      '1=Success

            ' Creates the row keyed by ClientRefno when none exists and marks it for Insert below.
            If tbl_ClientCompanyFields.Rows.Count = 0 Then
                CType(tbl_ClientCompanyFields.Rows.Add(), ds_ClientManager.ClientCompanyFieldsRow).ClientRefno = CInt(General_SelectedClient.RefNo)
                bInsertNewRecord = True
            End If

            With tbl_ClientCompanyFields(0)
                ' Mid only yields an empty string when the text is too short to reach that
                ' position. A blank mask still yields spaces, which is why the exact mask string
                ' is also tested. When this condition is met, YearEnd is not set from the
                ' next-accounts box.
                If String.IsNullOrEmpty(Mid(tb_NextAccountsMadeUpTo.Text, 1, 2)) Or _
                String.IsNullOrEmpty(Mid(tb_NextAccountsMadeUpTo.Text, 4, 2)) Or tb_NextAccountsMadeUpTo.Text.Equals("  /  /") Then
                Else

                    ' The day (characters 1-2) and month (4-5) are kept and the year is replaced
                    ' by the current year, so an entry of 31/03 with any year becomes 31/03 with
                    ' today's year. IsDate and CDate read the day/month order by the current
                    ' culture.
                    Dim MadeUpToDate As String = Mid(tb_NextAccountsMadeUpTo.Text, 1, 2) & "/" & Mid(tb_NextAccountsMadeUpTo.Text, 4, 2) & "/" & VB.DateAndTime.Today.Year.ToString
                    Dim AccountingRefDate As Date

                    Try
                        ' IsDate guards CDate, so an impossible day such as 31/02 clears YearEnd
                        ' instead of reaching the Catch.
                        If IsDate(MadeUpToDate) Then
                            AccountingRefDate = CDate(MadeUpToDate)
                            .YearEnd = AccountingRefDate
                        Else
                            .SetYearEndNull()
                        End If
                    Catch ex As Exception
                        MsgBox("Invalid Accounting Reference Date Format - Save abandoned!")
                        bErrored = True
                        Return bErrored
                    End Try
                End If
                .AuthenticationCode = tb_CAC.Text.Trim
                Try

                    If tb_DateOfIncorporation.Equals("  /  /") Then
                        .SetIncorporationDateNull()
                    Else
                        ' Only text that IsDate accepts is stored, after passing through
                        ' CleanDateString. Anything else clears IncorporationDate; the blank mask
                        ' trims to "/  /", which IsDate rejects.
                        If IsDate(tb_DateOfIncorporation.Text.Trim) Then
                            .IncorporationDate = CleanDateString(tb_DateOfIncorporation.Text.Trim)
                        Else
                            .SetIncorporationDateNull()
                        End If
                    End If

                Catch ex As Exception
                    ' Two message boxes appear, the full exception text and then the abandon
                    ' notice. Returning True here skips the save call entirely.
                    MsgBox(ex.ToString)
                    MsgBox("Invalid Incorporation Date Format - Save abandoned!")
                    bErrored = True

                    Return bErrored
                End Try

                Try
                    If tb_DissolvedDate.Equals("  /  /") Then
                        .SetCessationDateNull()
                    Else
                        ' Handled like the incorporation date: parseable text goes through
                        ' CleanDateString into CessationDate, and anything else clears it.
                        If IsDate(tb_DissolvedDate.Text.Trim) Then
                            .CessationDate = CleanDateString(tb_DissolvedDate.Text.Trim)
                        Else
                            .SetCessationDateNull()
                        End If
                    End If
                Catch ex As Exception
                    MsgBox(ex.ToString)
                    MsgBox("Invalid Dissolved Date Format - Save abandoned!")
                    bErrored = True

                    Return bErrored
                End Try
                .AccountsOfficeRef = tb_AccountsOfficeRef.Text
                .PAYEDistrict = tb_PAYEDistrict.Text
                ' PAYERef is stored upper-cased, and its Tag below gets the same upper-cased text
                ' so the two stay equal.
                .PAYERef = tb_PAYERef.Text.ToUpper

                ' YearEnd is set again here from the day/month year-end box, replacing any value
                ' derived from the next-accounts box above. The current year is appended, so 31/03
                ' becomes 31/03 of this year. A blank mask clears it. Any other text CDate cannot
                ' read throws to the outer Catch, which logs and rethrows.
                If tb_YearEndDate.Text.Equals("  /") Then
                    .SetYearEndNull()
                Else
                    .YearEnd = CDate(tb_YearEndDate.Text & "/" & Now.Year)
                End If

                tb_AccountsOfficeRef.Tag = tb_AccountsOfficeRef.Text
                tb_PAYEDistrict.Tag = tb_PAYEDistrict.Text
                tb_PAYERef.Tag = tb_PAYERef.Text.ToUpper
                tb_YearEndDate.Tag = tb_YearEndDate.Text
                ' Each filing group stores its checkbox flags and a filed date read from a label
                ' or text box. When that text is not a date, the column is set to null instead of
                ' keeping its earlier value.
                tbl_ClientCompanyFields(0).coname_filed = cb_CompanyNameChangeFiled.Checked
                If IsDate(lblCompanyNameDateFiled.Text) Then
                    tbl_ClientCompanyFields(0).coname_datefiled = System.Convert.ToDateTime(lblCompanyNameDateFiled.Text)
                Else
                    tbl_ClientCompanyFields(0).Setconame_datefiledNull()
                End If
                tbl_ClientCompanyFields(0).regoffice_address_filed = cb_RegOfficeAddressChangeFiled.Checked
                If IsDate(lblRegOfficeAddressChangeDateFiled.Text) Then
                    tbl_ClientCompanyFields(0).regoffice_address_datefiled = System.Convert.ToDateTime(lblRegOfficeAddressChangeDateFiled.Text)
                Else
                    tbl_ClientCompanyFields(0).Setregoffice_address_datefiledNull()
                End If

                tbl_ClientCompanyFields(0).annual_return_datachanged = cb_AnnualReturnDateChange.Checked
                tbl_ClientCompanyFields(0).annual_return_filed = cb_AnnualReturnDateChangeFiled.Checked
                ' The annual return filed date is read from a text box, while the other filed
                ' dates come from labels.
                If IsDate(tb_AnnualReturnDateChangeDateFiled.Text) Then
                    tbl_ClientCompanyFields(0).annual_return_datefiled = System.Convert.ToDateTime(tb_AnnualReturnDateChangeDateFiled.Text)
                Else
                    tbl_ClientCompanyFields(0).Setannual_return_datefiledNull()
                End If

                tbl_ClientCompanyFields(0).accounts_refdate_datachanged = cb_AccountsReferenceDateChange.Checked
                tbl_ClientCompanyFields(0).accounts_refdate_filed = cb_AccountsOfficeReferenceDateChangeFiled.Checked
                If IsDate(lblAccountsOfficeChangeDateFiled.Text) Then
                    tbl_ClientCompanyFields(0).accounts_refdate_datefiled = System.Convert.ToDateTime(lblAccountsOfficeChangeDateFiled.Text)
                Else
                    tbl_ClientCompanyFields(0).Setaccounts_refdate_datefiledNull()
                End If

                tbl_ClientCompanyFields(0).PSCEvent_datachanged = cb_PSCEventChange.Checked
                tbl_ClientCompanyFields(0).PSCEvent_filed = cb_PSCEventFiled.Checked
                If IsDate(lbl_PSCEvent_DateChanged.Text) Then
                    tbl_ClientCompanyFields(0).PSCEvent_datefiled = System.Convert.ToDateTime(lbl_PSCEvent_DateChanged.Text)
                Else
                    tbl_ClientCompanyFields(0).SetPSCEvent_datefiledNull()
                End If
            End With

            ' Insert is used for a row created above and Update otherwise; the returned code is
            ' judged below.
            If bInsertNewRecord = True Then
                ret_val = oClientCompanyFieldsBLL.Insert(tbl_ClientCompanyFields(0))
            Else
                ret_val = oClientCompanyFieldsBLL.Update(tbl_ClientCompanyFields(0))
            End If

            ' Only a 0 shows a message, but every result other than 1 makes the function return
            ' True.
            If ret_val = 1 Then
                'Do nowt
            Else
                '0=Concurrency error
                If ret_val = 0 Then
                    MsgBox("Someone is currently updating the record containing company fields Address")
                    bErrored = True
                Else
                    bErrored = True
                End If
            End If
        Catch ex As Exception
            bErrored = True
            LoadSysErrors(ErrList_InOut, ex)

            Throw ex
        End Try

        Return bErrored
    End Function
    ''' <summary>
    ''' Fills the unsuffixed address controls, which Update_Contact saves into the item3 block, from
    ''' the first system-info row. It clears the care-of box, turns each null column into an empty
    ''' string, and sets a null country to "UNDEF". Get_All()(0) throws if there is no system-info
    ''' row, and the exception is rethrown to the caller.
    ''' </summary>
    Private Sub LoadPresentersAddress()
        Try
            Dim this_Comp As ds_ClientManager.SYSTEM_INFORow = ClientManager_BLL.System_InfoBLL.Get_All()(0) : With this_Comp
                tb_CareOf.Text = ""
                If .IsADDRESS1Null Then tb_Premise.Text = "" Else tb_Premise.Text = .ADDRESS1
                If .IsADDRESS2Null Then tb_Street.Text = "" Else tb_Street.Text = .ADDRESS2
                If .IsADDRESS3Null Then tb_PostTown.Text = "" Else tb_PostTown.Text = .ADDRESS3
                If .IsADDRESS4Null Then tb_County.Text = "" Else tb_County.Text = .ADDRESS4
                If .IsPOSTCODENull Then tb_PostCode.Text = "" Else tb_PostCode.Text = .POSTCODE
                If .IsCosec_CountryNull Then MCountryCombo.Value = "UNDEF" Else MCountryCombo.Value = .Cosec_Country
            End With

            ' For an existing client with isCoSecAdded set, checkUIAddressChanges then runs
            ' against the address just loaded.
            If MyMode = Modes.EXISTING_CLIENT And isCoSecAdded = True Then
                checkUIAddressChanges()
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Shows a Yes/No warning when the year-end box disagrees with the next-accounts date. Returns
    ''' True only when the warning was shown and the user chose Yes. A blank next-accounts mask
    ''' returns False at once with no check.
    ''' </summary>
    Private Function TestDate_Consistency() As Boolean
        If tb_NextAccountsMadeUpTo.Text = "  /  /" Then
            Return False
        End If

        Dim bReturn As Boolean = False

        Dim ClientDaySelected As Integer = 0
        Dim ClientMonthSelected As Integer = 0
        Dim AccountingRefDate As Date = Nothing
        Dim AccountingRefDate_Formatted As String = ""
        ' A parse failure is not reported. When IsDate rejects the text, AccountingRefDate stays
        ' Nothing, which for a Date is the minimum value, and the formatted text becomes a single
        ' space.
        Try
            If IsDate(tb_NextAccountsMadeUpTo.Text) Then
                AccountingRefDate = CDate(tb_NextAccountsMadeUpTo.Text)

                AccountingRefDate_Formatted = AccountingRefDate.ToShortDateString
            Else
                AccountingRefDate = Nothing
                AccountingRefDate_Formatted = " "
            End If
        Catch ex As Exception

        End Try

        ' With an unparseable next-accounts date these are both 1, so only a year-end of 01/01
        ' avoids the warning.
        ClientDaySelected = AccountingRefDate.Day
        ClientMonthSelected = AccountingRefDate.Month

        ' Positions 1-2 of the year-end box are read as the day and 4-5 as the month. These must
        ' agree with CDate's culture-based reading of the next-accounts date, or the warning appears.
        Dim bol_Formatted As String = Mid(tb_YearEndDate.Text, 1, 2)
        Dim Mon_Formatted As String = Mid(tb_YearEndDate.Text, 4, 2)

        Dim bol_num As Integer = 0
        Dim mon_num As Integer = 0

        ' A non-numeric slot, such as the blank mask's spaces, stays 0, which never equals a real
        ' day or month. A blank year-end against a valid next-accounts date therefore always
        ' warns.
        If IsNumeric(bol_Formatted) Then
            bol_num = CInt(bol_Formatted)
        End If
        If IsNumeric(Mon_Formatted) Then
            mon_num = CInt(Mon_Formatted)
        End If

        Dim msg_ As String = ""
        If tb_NextAccountsMadeUpTo.Text = "  /" Then
            ' Does the Accounting Reference Date aligns with the "Next A/C's made up to" date
            msg_ = "An empty Accounting Reference Date  is inconsistent with the 'Next A/C's made up to' date: " & AccountingRefDate_Formatted & _
                    vbNewLine & vbNewLine & "Do you want to re-edit the date values?"

        Else
            ' A next-accounts date on the 31st of March against a year-end of 30/09 gives 31
            ' against 30, so the warning is built. A year-end of 31/03 builds none and the
            ' function returns False.
            If ClientDaySelected <> bol_num Or ClientMonthSelected <> mon_num Then

                Dim s As String = Mid(tb_YearEndDate.Text, 1, 2).ToString & "/" & Mid(tb_YearEndDate.Text, 4, 2).ToString
                msg_ = "The Accounting Reference Date of " & s & " is inconsistent with the 'Next A/C's made up to' date: " & AccountingRefDate_Formatted & _
                            vbNewLine & vbNewLine & "Do you want to re-edit the date values?"
            End If

        End If

        If msg_ <> "" Then
            Dim MyResp As DialogResult
            ' Yes means the user wants to go back and edit, hence True; No gives False. DoEvents
            ' lets pending window messages run after the dialog closes.
            MyResp = MessageBox.Show(msg_, "Accounting Reference Date", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            Application.DoEvents()
            If MyResp = Windows.Forms.DialogResult.Yes Then
                bReturn = True
            Else
                bReturn = False
            End If
        Else
            bReturn = False
        End If

        Return bReturn
    End Function

#End Region

#Region "CHANGE DATES"

    ''' <summary>
    ''' Opens the date picker titled with the column caption, starting from the current text, and
    ''' writes the result straight back. The handlers below follow this pattern unless noted.
    ''' </summary>
    Private Sub ln_DateOfIncorporation_LinkClicked(ByVal sender As Object, ByVal e As Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ln_DateOfIncorporation.LinkClicked

        tb_DateOfIncorporation.Text = Invoke_DatePicker(tbl_ClientCompanyFields.IncorporationDateColumn.Caption, tb_DateOfIncorporation.Text)

    End Sub
    Private Sub ln_LastAccountsMadeUpTo_LinkClicked(ByVal sender As Object, ByVal e As Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ln_LastAccountsMadeUpTo.LinkClicked

        tb_LastAccountsMadeUpTo.Text = Invoke_DatePicker(tbl_ClientStore.Last_ACS_MadeUpToColumn.Caption, tb_LastAccountsMadeUpTo.Text)

    End Sub
    Private Sub ln_LastMembersList_LinkClicked(ByVal sender As Object, ByVal e As Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ln_LastMembersList.LinkClicked

        tb_LastMembersList.Text = Invoke_DatePicker(tbl_ClientStore.LastFullMembersListColumn.Caption, tb_LastMembersList.Text)

    End Sub
    Private Sub ln_Next_AR_Due_LinkClicked(ByVal sender As Object, ByVal e As Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ln_Next_AR_Due.LinkClicked
        Dim s As String = "Next CS Due"
        tb_Next_AR_Due.Text = Invoke_DatePicker(s, tb_Next_AR_Due.Text)
    End Sub
    ''' <summary>
    ''' The picked date is written only when it differs from the current text and isCoSecAdded is
    ''' set. In that case bEdit is raised and SetARCSCaptions refreshes the captions. Without
    ''' isCoSecAdded, a changed date is discarded.
    ''' </summary>
    Private Sub ln_Next_AR_MadeUpTo_LinkClicked(ByVal sender As Object, ByVal e As Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ln_Next_AR_MadeUpTo.LinkClicked

        Dim _DAte_txt As String
        _DAte_txt = Invoke_DatePicker("Next CS Made Up To", tb_Next_AR_MadeUpTo.Text)

        If tb_Next_AR_MadeUpTo.Text = _DAte_txt Then

        Else
            If isCoSecAdded Then
                bEdit = True
                tb_Next_AR_MadeUpTo.Text = _DAte_txt
                SetARCSCaptions()
            End If
        End If

    End Sub
    Private Sub ln_Last_AR_MadeUpTo_LinkClicked(ByVal sender As Object, ByVal e As Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ln_Last_AR_MadeUpTo.LinkClicked
        Dim s As String = "Last CS Made Up To"
        tb_Last_AR_MadeUpTo.Text = Invoke_DatePicker(s, tb_Last_AR_MadeUpTo.Text)
    End Sub
    Private Sub ln_NextAccountsDue_LinkClicked(ByVal sender As Object, ByVal e As Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ln_NextAccountsDue.LinkClicked

        tb_NextAccountsDue.Text = Invoke_DatePicker(tbl_ClientStore.Next_ACS_DueColumn.Caption, tb_NextAccountsDue.Text)

    End Sub
    ''' <summary>
    ''' Here the picked date is always written back, but bEdit is raised only when the text changed
    ''' and isCoSecAdded is set.
    ''' </summary>
    Private Sub ln_NextAccountsMadeUpTo_LinkClicked(ByVal sender As Object, ByVal e As Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ln_NextAccountsMadeUpTo.LinkClicked

        Dim _DAte_txt As String
        _DAte_txt = Invoke_DatePicker(tbl_ClientStore.Next_ACS_MadeUpToColumn.Caption, tb_NextAccountsMadeUpTo.Text)

        If tb_NextAccountsMadeUpTo.Text = _DAte_txt Then

        Else
            If isCoSecAdded Then
                bEdit = True
            End If
        End If

        tb_NextAccountsMadeUpTo.Text = _DAte_txt

    End Sub
    Private Sub ln_DissolvedDate_LinkClicked(ByVal sender As Object, ByVal e As Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ln_DissolvedDate.LinkClicked

        tb_DissolvedDate.Text = Invoke_DatePicker(tbl_ClientCompanyFields.CessationDateColumn.Caption, tb_DissolvedDate.Text)

    End Sub

#End Region

#Region "BUTTONS"
    ''' <summary>
    ''' Puts the picked SIC code in the box, then passes it and the description box text to
    ''' oSICBLL.SIC_CodeExists, whose result is not used here. Focus then goes to the code box and
    ''' on to the description box, firing the code box's focus-change events.
    ''' </summary>
    Private Sub ln_SIC4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ln_SIC4.LinkClicked

        tb_SIC4.Text = Invoke_SIC_Picker(tb_SIC4.Text)
        oSICBLL.SIC_CodeExists(tb_SIC4.Text, tb_SIC4_DESC.Text)
        tb_SIC4.Focus()
        tb_SIC4_DESC.Focus()

    End Sub
    Private Sub ln_SIC3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ln_SIC3.LinkClicked
        tb_SIC3.Text = Invoke_SIC_Picker(tb_SIC3.Text)
        oSICBLL.SIC_CodeExists(tb_SIC3.Text, tb_SIC3_DESC.Text)
        tb_SIC3.Focus()
        tb_SIC3_DESC.Focus()
    End Sub
    Private Sub ln_SIC2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ln_SIC2.LinkClicked
        tb_SIC2.Text = Invoke_SIC_Picker(tb_SIC2.Text)
        oSICBLL.SIC_CodeExists(tb_SIC2.Text, tb_SIC2_DESC.Text)
        tb_SIC2.Focus()
        tb_SIC2_DESC.Focus()
    End Sub
    Private Sub ln_SIC1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ln_SIC1.LinkClicked
        tb_SIC1.Text = Invoke_SIC_Picker(tb_SIC1.Text)
        oSICBLL.SIC_CodeExists(tb_SIC1.Text, tb_SIC1_DESC.Text)
        tb_SIC1.Focus()
        tb_SIC1_DESC.Focus()
    End Sub
    ''' <summary>
    ''' Edits the previous company name through frm_PreviousName, seeded with the stored previous
    ''' surname and the current company name, each empty when null. After the dialog closes, the
    ''' returned name is written to both the client-store row and the combined-register row,
    ''' whichever way the dialog was closed. Nothing happens when there is no client-store row.
    ''' </summary>
    Private Sub bt_LastName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_LastName.Click

        If tbl_ClientStore.Rows.Count < 1 Then Exit Sub
        ' frm_PreviousName here is the form's default instance. It is disposed below, so the next
        ' reference to the default instance gets a new form.
        Dim frm As frm_PreviousName = frm_PreviousName

        If tbl_ClientStore(0).IsPrevName_SurnameNull Then
            frm.PreviousNameString = ""
        Else
            frm.PreviousNameString = tbl_ClientStore(0).PrevName_Surname
        End If

        If tbl_CombinedRegister(0).IsCompanyNameNull Then
            frm.CurrentNameString = ""
        Else
            frm.CurrentNameString = tbl_CombinedRegister(0).CompanyName
        End If

        frm.ShowDialog()

        tbl_ClientStore(0).PrevName_Surname = frm.PreviousNameString
        tbl_CombinedRegister(0).PreviousCompanyName = frm.PreviousNameString

        frm.Dispose()
        frm = Nothing

    End Sub

#End Region

End Class
