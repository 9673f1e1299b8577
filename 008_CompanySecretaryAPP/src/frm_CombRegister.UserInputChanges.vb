' Moves data between the combined register form and its typed CombinedRegister table, and detects
' whether the user has unsaved edits. Refresh_OriginalTable takes a snapshot: it copies the table
' into tbl_CombinedRegister_Orig and stores each tracked control's current value in its Tag.
' CheckForCMChanges later compares each control's Text or Value with that Tag, then compares the
' filing checkboxes with the rows of Origin_Company_Changes. LoadUserInput_Table writes the form's
' values back into the table's first row. Three helpers search a list of column changes for
' particular column names, and SetARCSCaptions picks the wording for the annual filing labels from
' a date.
Imports ClientManager_DAL.ds_ClientManagerTableAdapters
Imports ClientManager_BLL
Imports ClientManager_DAL
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports CompanySecretary_APP.ABI

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

#Region "Functions/ Subs"

    ''' <summary>
    ''' Leaves every caption unchanged when the next made-up-to box is empty or can't be parsed as a
    ''' date. Labels are switched by replacing the token with a space on each side, so they must
    ''' contain " AR " or " CS " for this to work. Calling it again with the same date does nothing
    ''' more, because the token has already been swapped.
    ''' </summary>
    Private Sub SetARCSCaptions()
        If Not String.IsNullOrEmpty(Me.tb_Next_AR_MadeUpTo.Text) Then
            If IsDate(Me.tb_Next_AR_MadeUpTo.Text) Then
                ' The VB date literal is always month/day, so the cutoff is 30 June 2016, but
                ' CDate reads the box using the current culture. For example, 29/06/2016 keeps
                ' "Annual Return", while 30/06/2016 and any later date get "Confirmation
                ' Statement".
                If CDate(Me.tb_Next_AR_MadeUpTo.Text) < #6/30/2016# Then
                    'AR is still in use
                    Me.UiAnnualReturn.Text = "Annual Return"
                    Me.lb_Last_AR_MadeUpTo.Text = Replace(Me.lb_Last_AR_MadeUpTo.Text, " CS ", " AR ")
                    Me.lb_Next_AR_MadeUpTo.Text = Replace(Me.lb_Next_AR_MadeUpTo.Text, " CS ", " AR ")
                    Me.lb_Next_AR_Due.Text = Replace(Me.lb_Next_AR_Due.Text, " CS ", " AR ")
                    Me.gb_AnnualReturn.Text = "Annual Return"
                Else
                    'CS is now used
                    Me.UiAnnualReturn.Text = "Confirmation Statement"
                    Me.lb_Last_AR_MadeUpTo.Text = Replace(Me.lb_Last_AR_MadeUpTo.Text, " AR ", " CS ")
                    Me.lb_Next_AR_MadeUpTo.Text = Replace(Me.lb_Next_AR_MadeUpTo.Text, " AR ", " CS ")
                    Me.lb_Next_AR_Due.Text = Replace(Me.lb_Next_AR_Due.Text, " AR ", " CS ")
                    Me.gb_AnnualReturn.Text = "Confirmation Statement"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the form's values into the first row in place and returns the same table instance. An
    ''' empty table returns Nothing, so callers must check for that. Rows after the first are never
    ''' touched.
    ''' </summary>
    Private Function LoadUserInput_Table(ByVal tbl_in As ds_ClientManager.CombinedRegisterDataTable) As ds_ClientManager.CombinedRegisterDataTable
        If tbl_in.Rows.Count < 1 Then
            Return Nothing
        Else
            With tbl_in.Item(0)
                ' The proposed name is always cleared here, whatever it held before.
                .ProposedCompanyName = ""

                .CompanyName = tb_CompanyName.Text
                .RegisteredNo = tb_RegisteredNo.Text
                .Premise = tb_Premise.Text
                .Street = tb_Street.Text
                .CareOfName = tb_CareOf.Text
                .County = tb_County.Text
                .Country = Me.MCountryCombo.Value
                .Manager = Me.MAssignedTo.Value
                .Postcode = tb_PostCode.Text
                .PostTown = tb_PostTown.Text

                ' Always stored as False; no control on the form supplies this value.
                .RegOfficeAtPresenter = False

                .CompanyType = Me.MCompanyType.Value
                .PlaceOfReg = Me.MPlaceOfReg.Value
                .CAC = tb_CAC.Text

                .Last_ACS_MadeUpTo = tb_LastAccountsMadeUpTo.Text
                .Next_ACS_MadeUpTo = tb_NextAccountsMadeUpTo.Text
                .Next_ACS_Due = tb_NextAccountsDue.Text

                .Last_AR_MadeUpTo = tb_Last_AR_MadeUpTo.Text
                .Next_AR_MadeUpTo = tb_Next_AR_MadeUpTo.Text
                .Next_AR_Due = tb_Next_AR_Due.Text

                .LastFullMembersList = tb_LastMembersList.Text
                .DateOfIncorporation = tb_DateOfIncorporation.Text
                .ClientRef = tb_ClientRef.Text
                .Manager = Me.MAssignedTo.Value

                .DateDissolved = tb_DissolvedDate.Text
                .SIC1 = tb_SIC1.Text
                .SIC2 = tb_SIC2.Text
                .SIC3 = tb_SIC3.Text
                .SIC4 = tb_SIC4.Text

                ' The flag decides which set of contact boxes fills the row's contact fields. When
                ' it is set, the main boxes are used; otherwise the "3" boxes are used.
                If fContactDetailsLoaded Then
                    .ContactTelephone = tb_ContactTelephone.Text
                    .ContactFax = tb_ContactFax.Text
                    .ContactName = tb_ContactName.Text
                    .ContactEmail = tb_ContactEmail.Text
                Else
                    .ContactName = tb_ContactName3.Text
                    .ContactTelephone = tb_ContactTelephone3.Text
                    .ContactEmail = tb_ContactEmail3.Text
                    .ContactFax = tb_ContactFax3.Text
                End If



                .DoormantCompany = Me.cb_DoormantCompany.Checked

                .MemberOfProof = Me.cb_Proof.Checked

                .CharityRegistrationNumber = tb_CharityRegno.Text

                .CountryOfLegislation = Me.cboCountryOfLegislation.Value

                .OpenspaceUsername = tb_OSUsername.Text

                .ClientConsentGiven = Me.cb_ConsentGiven.Checked

                ' Section60 stores the combo's displayed Text, whereas PSCRegisterState below
                ' stores SelectedValue.
                .Section60 = Me.cbo_Section60.Text

                .PSCRegisterState = cbo_CompanyStatement.SelectedValue

                ' An empty date picker clears the column through the typed row's null setter
                ' instead of writing a value. Otherwise only the date part is kept, written as a
                ' short date string in the current culture.
                If cc_DateFrom.IsNullDate Then
                    .SetPSCRegisterLastChangedNull()
                Else
                    .PSCRegisterLastChanged = cc_DateFrom.Value.Date.ToShortDateString
                End If

            End With

            Return tbl_in
        End If
    End Function

    ''' <summary>
    ''' Returns True at the first control whose current value differs from the snapshot in its Tag.
    ''' The order of the checks only affects which comparison stops the search, not the result.
    ''' </summary>
    Private Function CheckForCMChanges() As Boolean
        If tb_Premise2.Tag <> tb_Premise2.Text Then
            Return True
        ElseIf tb_Street2.Tag <> tb_Street2.Text Then
            Return True
        ElseIf tb_PostTown2.Tag <> tb_PostTown2.Text Then
            Return True
        ElseIf tb_County2.Tag <> tb_County2.Text Then
            Return True
        ElseIf tb_PostCode2.Tag <> tb_PostCode2.Text Then
            Return True
        ElseIf MCountryCombo2.Tag <> MCountryCombo2.Value Then
            Return True

        ElseIf tb_ContactName2.Tag <> tb_ContactName2.Text Then
            Return True
        ElseIf tb_ContactTelephone2.Tag <> tb_ContactTelephone2.Text Then
            Return True
        ElseIf tb_ContactFax2.Tag <> tb_ContactFax2.Text Then
            Return True
        ElseIf tb_ContactEmail2.Tag <> tb_ContactEmail2.Text Then
            Return True
        ElseIf tb_Salutation2.Tag <> tb_Salutation2.Text Then
            Return True
        ElseIf tb_Mobile2.Tag <> tb_Mobile2.Text Then
            Return True
            '!!separate contact below or we get multiple postal conversation failures
        ElseIf tb_Premise3.Tag <> tb_Premise3.Text Then
            Return True
        ElseIf tb_Street3.Tag <> tb_Street3.Text Then
            Return True
        ElseIf tb_PostTown3.Tag <> tb_PostTown3.Text Then
            Return True
        ElseIf tb_County3.Tag <> tb_County3.Text Then
            Return True
        ElseIf tb_PostCode3.Tag <> tb_PostCode3.Text Then
            Return True
        ElseIf MCountryCombo3.Tag <> MCountryCombo3.Value Then
            Return True

        ElseIf tb_ContactName3.Tag <> tb_ContactName3.Text Then
            Return True
        ElseIf tb_ContactTelephone3.Tag <> tb_ContactTelephone3.Text Then
            Return True
        ElseIf tb_ContactFax3.Tag <> tb_ContactFax3.Text Then
            Return True
        ElseIf tb_ContactEmail3.Tag <> tb_ContactEmail3.Text Then
            Return True
        ElseIf tb_Salutation3.Tag <> tb_Salutation3.Text Then
            Return True
        ElseIf tb_Mobile3.Tag <> tb_Mobile3.Text Then
            Return True
        ElseIf tb_Salutation.Tag <> tb_Salutation.Text Then
            Return True
        ElseIf tb_Mobile.Tag <> tb_Mobile.Text Then
            Return True
        ElseIf tb_ContactTelephone.Tag <> tb_ContactTelephone.Text Then
            Return True
        ElseIf tb_ContactFax.Tag <> tb_ContactFax.Text Then
            Return True
        ElseIf tb_ContactEmail.Tag <> tb_ContactEmail.Text Then
            Return True
        ElseIf tb_ContactName.Tag <> tb_ContactName.Text Then
            Return True
        ElseIf tb_AccountsOfficeRef.Tag <> tb_AccountsOfficeRef.Text Then
            Return True
        ElseIf tb_UTR.Tag <> tb_UTR.Text Then
            Return True
        ElseIf tb_TaxDistrict.Tag <> tb_TaxDistrict.Text Then
            Return True
        ElseIf tb_PAYEDistrict.Tag <> tb_PAYEDistrict.Text Then
            Return True
        ElseIf tb_PAYERef.Tag <> tb_PAYERef.Text.ToUpper Then
            Return True
        ElseIf tb_YearEndDate.Tag <> tb_YearEndDate.Text Then
            Return True
        ElseIf tb_VATNo.Tag <> tb_VATNo.Text Then
            Return True
        ElseIf Me.cboUType.Tag <> Me.cboUType.Text Then
            Return True
        ElseIf Me.cboStatus.Tag <> Me.cboStatus.Text Then
            Return True
        ElseIf tb_Website.Tag <> tb_Website.Text Then
            Return True
        ElseIf tb_ContactEmail.Tag <> tb_ContactEmail.Text Then
            Return True
        ElseIf tb_Info.Tag <> tb_Info.Text Then
            Return True
        ElseIf tb_CAC.Tag <> tb_CAC.Text Then
            Return True
        ElseIf cbo_CommPreference.Tag <> cbo_CommPreference.SelectedValue Then
            Return True
        End If

        ' The filing checkboxes are checked only after every control comparison has found no
        ' difference.
        If CHDataChangesAndFiledEvents() Then Return True

        Return False
    End Function

    ''' <summary>
    ''' Compares eight checkboxes with their matching flag columns in each row of
    ''' Origin_Company_Changes. NzBoolean turns a null column into False, so an unchecked box
    ''' matches a null flag. With several rows, each checkbox must match every row, or the first
    ''' mismatch returns True. A Nothing table returns False.
    ''' </summary>
    Private Function CHDataChangesAndFiledEvents() As Boolean
        'check that for each line
        If Not Origin_Company_Changes Is Nothing Then
            For Each CHChangeItem As DataRow In Origin_Company_Changes.Rows
                If (cb_CompanyNameChangeFiled.Checked <> NzBoolean(CHChangeItem("coname_filed"), False)) OrElse _
                    (cb_AccountsOfficeReferenceDateChangeFiled.Checked <> NzBoolean(CHChangeItem("accounts_refdate_filed"), False)) OrElse _
                    (cb_RegOfficeAddressChangeFiled.Checked <> NzBoolean(CHChangeItem("regoffice_address_filed"), False)) OrElse _
                    (cb_RegOfficeAddressChange.Checked <> NzBoolean(CHChangeItem("regadd_cosec_change"), False)) OrElse
                    (cb_AccountsReferenceDateChange.Checked <> NzBoolean(CHChangeItem("accounts_refdate_datachanged"), False)) OrElse
                    (cb_CompanyNameChange.Checked <> NzBoolean(CHChangeItem("coname_cosec_change"), False)) OrElse
                    (cb_PSCEventChange.Checked <> NzBoolean(CHChangeItem("pscevent_datachanged"), False)) OrElse
                    (cb_PSCEventFiled.Checked <> NzBoolean(CHChangeItem("pscevent_filed"), False)) Then
                    Return True
                End If
            Next
        End If

        'not sure how to work out if any changes have been made to check this unfortunately

        Return False
    End Function

    Private Sub Refresh_OriginalTable()
        Try
            ' The deep copy becomes the baseline for later comparisons, so later edits to
            ' tbl_CombinedRegister don't change it.
            tbl_CombinedRegister_Orig = CType(tbl_CombinedRegister.Copy, ds_ClientManager.CombinedRegisterDataTable)

            ' These Tag assignments are the snapshot values that CheckForCMChanges compares
            ' against. Call this after loading or saving so that only edits made afterwards count
            ' as changes.
            tb_ClientRef.Tag = tb_ClientRef.Text
            tb_UTR.Tag = tb_UTR.Text
            tb_TaxDistrict.Tag = tb_TaxDistrict.Text
            tb_VATNo.Tag = tb_VATNo.Text
            tb_AccountsOfficeRef.Tag = tb_AccountsOfficeRef.Text
            tb_PAYEDistrict.Tag = tb_PAYEDistrict.Text
            tb_PAYERef.Tag = tb_PAYERef.Text.ToUpper
            tb_YearEndDate.Tag = tb_YearEndDate.Text
            Me.cboUType.Tag = Me.cboUType.SelectedValue
            Me.cboStatus.Tag = Me.cboStatus.SelectedValue
            tb_Website.Tag = tb_Website.Text
            tb_ContactEmail.Tag = tb_ContactEmail.Text
            tb_Info.Tag = tb_Info.Text
            tb_CAC.Tag = tb_CAC.Text
            ' Runs after the snapshot, so the client name pushed out matches the saved company
            ' name box.
            Me.Sync_General_SelectedClient()


        Catch Ex As Exception
            Throw Ex
        End Try
    End Sub

    ''' <summary>
    ''' Skipped while bLoading is True, so the selected client's name and the window caption are
    ''' only updated once loading has finished.
    ''' </summary>
    Private Sub Sync_General_SelectedClient()
        'to avoid problems with setting client name and clientid when form not loaded
        If bLoading = False Then
            General_SelectedClient.Update_ClientName(tb_CompanyName.Text)
            ' The caption uses the ClientName read back after the update, not the text box value
            ' directly.
            Me.Text = "Lanviria Practice Manager - " & General_SelectedClient.ClientName
        End If
    End Sub

    ''' <summary>
    ''' An unparseable string returns the default Date (01/01/0001 00:00:00). Callers therefore
    ''' can't tell a failed parse from that date.
    ''' </summary>
    Private Function CleanDateString(ByVal DateStringIn As String) As Date
        Dim DateReturn As Date = Nothing
        ' IsDate and CDate both use the current culture, so "03/04/2020" is parsed as day/month or
        ' month/day depending on the machine's settings.
        If IsDate(DateStringIn) Then DateReturn = CDate(DateStringIn)
        Return DateReturn
    End Function

    ''' <summary>
    ''' True when any entry's ColumName is exactly "CompanyName". The comparison is case-sensitive
    ''' string equality.
    ''' </summary>
    Private Function NM01Changes(ByVal ColumnChangesIn As List(Of General.ColumnChanges)) As Boolean
        If ColumnChangesIn.Find(Function(ColumnChanges As General.ColumnChanges) ColumnChanges.ColumName = "CompanyName") IsNot Nothing Then Return True
        Return False
    End Function
    ''' <summary>
    ''' True if any one of seven address column names appears in the list. Checks stop at the first
    ''' match, and an empty list returns False.
    ''' </summary>
    Private Function AD01Changes(ByVal ColumnChangesIn As List(Of General.ColumnChanges)) As Boolean
        If ColumnChangesIn.Find(Function(ColumnChanges As General.ColumnChanges) ColumnChanges.ColumName = "CareOfName") IsNot Nothing Then Return True

        If ColumnChangesIn.Find(Function(ColumnChanges As General.ColumnChanges) ColumnChanges.ColumName = "Premise") IsNot Nothing Then Return True
        If ColumnChangesIn.Find(Function(ColumnChanges As General.ColumnChanges) ColumnChanges.ColumName = "Street") IsNot Nothing Then Return True
        If ColumnChangesIn.Find(Function(ColumnChanges As General.ColumnChanges) ColumnChanges.ColumName = "PostTown") IsNot Nothing Then Return True
        If ColumnChangesIn.Find(Function(ColumnChanges As General.ColumnChanges) ColumnChanges.ColumName = "County") IsNot Nothing Then Return True
        If ColumnChangesIn.Find(Function(ColumnChanges As General.ColumnChanges) ColumnChanges.ColumName = "Country") IsNot Nothing Then Return True
        If ColumnChangesIn.Find(Function(ColumnChanges As General.ColumnChanges) ColumnChanges.ColumName = "Postcode") IsNot Nothing Then Return True

        Return False
    End Function

    ''' <summary>
    ''' Only Next_ACS_MadeUpTo counts here; changes to Last_ACS_MadeUpTo or Next_ACS_Due alone
    ''' return False.
    ''' </summary>
    Private Function AA01Changes(ByVal ColumnChangesIn As List(Of General.ColumnChanges)) As Boolean
        If ColumnChangesIn.Find(Function(ColumnChanges As General.ColumnChanges) ColumnChanges.ColumName = "Next_ACS_MadeUpTo") IsNot Nothing Then Return True
        Return False
    End Function

#End Region

End Class
