' Runs the confirmation statement (CS01) flow for the combined register form and maps PSC data
' from three sources into AR_Officer records. ConfirmationStatement_Selected works out the
' made-up-to period from the form's text boxes and checks whether changes exist. It then shows the
' setup dialog, hands the resulting form actions to General_ChangesFactory and then to
' frm_CH_FormGenerator for filing. Only when a CS01 action comes back marked as sent does it save
' SIC history, roll the dates forward by a year with a 14-day due date, write them to
' tbl_ClientStore, tbl_CombinedRegister and the screen, and move the CoSec service deadlines. The
' three CreatePSCOfficer overloads take a downloaded PSC, a filer PSCDetail1 or a DataRow, and
' fill an AR_Officer with names, corporate details and address fields, defaulting the country to
' "UNDEF".
Imports ClientManager_DAL.ds_ClientManager.CombinedRegisterDataTable
Imports ClientManager_BLL.Validation
Imports ClientManager_BLL
Imports System.Data.OleDb
Imports ClientManager_DAL
Imports CHDownload
Imports CompanySecretary_APP.General.Helpers

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

#Region "Private variables"
#End Region
#Region "Private objects"
#End Region
#Region "Private tables"


#End Region
#Region "Variables"
#End Region


#Region "Confirmation Statement"
    ''' <summary>
    ''' Drives one CS01 filing from setup to date roll-forward. If the user declines the no-officers
    ''' warning, it runs DoTheDownload(False) instead. If the setup dialog is not OK, or no form
    ''' action results, nothing is changed. Records only move when the generator reports a CS01
    ''' action as sent.
    ''' </summary>
    Private Sub ConfirmationStatement_Selected()

        ' The wait cursor is reset in the Finally block, so it is restored even when an exception
        ' is rethrown.
        Cursor.Current = Cursors.WaitCursor
        Try

            Dim oGeneralChanges As New General_ChangesFactory

            Dim oClientStoreBLL As New ClientStoreBLL
            Dim tbl_CosecOfficers As New DataTable
            Dim tbl_CosecShareholders As New DataTable
            Dim oFormActions As New List(Of General.FormAction)
            ' Starts False and is passed to ProcessConfirmationStatement and then to the generator
            ' as ConfirmationStatementPaperOnly.
            Dim bPaperOnly As Boolean = False
            ' Gates the SIC history save, the date updates and the service deadline move; it stays
            ' False unless a CS01 action is marked as sent.
            Dim bUpdateDone As Boolean = False

            Dim oGenerateConfirmationStatement As New frmConfirmationStatementSetup
            Dim oGeneralAnnualReturn As New General_AnnualReturn

            ' Assigning Nothing gives the default Date; the value is always replaced just below.
            Dim dtCS01LastDate As Date = Nothing
            Dim dtCS01NextDate As Date = Date.Today
            Dim bCS01_FullyPaid As Boolean = False
            Dim bCS01_IncludeSIC As Boolean = True
            ' Copied from bCS01_IncludeSIC, which is True and is not changed in this method, so
            ' the SIC history save runs whenever a filing is confirmed as sent.
            Dim bCS01_SaveSICHistory As Boolean = bCS01_IncludeSIC
            Dim bCS01_IncludeSOC As Boolean = False
            Dim bChanges As Boolean = False

            Dim dtNewDOB As Date = Nothing

            ' Keeps the default Date if the stored last made-up-to date is null, and that default
            ' is what SavePreviousCSDate then receives.
            Dim dtPreviousCS As Date = Nothing

            'if the lastmadeupto date exists in the data , then use this, otherwise, use the treat it as a first CS

            If IsDate(tb_Last_AR_MadeUpTo.Text) Then
                ' The same text box is written back in dd/MM/yyyy form after an update, so the
                ' next run reads the new last date here.
                dtCS01LastDate = CDate(tb_Last_AR_MadeUpTo.Text)
            Else
                ' A fixed early start date makes the change check below cover everything up to the
                ' next date when no earlier statement is recorded.
                dtCS01LastDate = New Date(1900, 1, 1)
            End If

            If IsDate(tb_Next_AR_MadeUpTo.Text) Then
                ' The next date is capped at today. A stored next date later than today becomes
                ' today; an overdue or same-day date is used as it stands.
                If CDate(tb_Next_AR_MadeUpTo.Text) > Date.Today Then
                    dtCS01NextDate = Date.Today
                Else
                    dtCS01NextDate = CDate(tb_Next_AR_MadeUpTo.Text)
                End If
            Else
                'must be a very new company. use today as the assumed next date
                dtCS01NextDate = Date.Today
            End If

            ' Each date is formatted as dd/MM/yyyy and parsed back, which reduces it to its day
            ' part before the change check runs over the last-to-next window.
            bChanges = (oGeneralAnnualReturn.AR_ChangesExist(CDate(Format(dtCS01LastDate, "dd/MM/yyyy")), CDate(Format(dtCS01NextDate, "dd/MM/yyyy"))))

            ' With no recorded changes, an already accepted CS01 for this registered number also
            ' sets bChanges, which becomes the dialog's IncludeSOC default and the ARChanges filer
            ' field.
            If bChanges = False Then
                'check if a CS01 has been filed already
                bChanges = GlobalFunctions.CompanyHasAnAcceptedCS01(tb_RegisteredNo.Text)
            End If

            ' Defaults to yes, so the dialog opens without a prompt when officers exist; only the
            ' officers list count is tested, although the message also names PSCs and
            ' shareholders.
            Dim intCanContinue As Integer = vbYes

            If ls_Cosec_Officers.Count = 0 Then
                intCanContinue = MessageBox.Show("There are no officers, pscs or shareholders present for this client and the CS01 report requires these details. Do you want to continue?", "Confirmation Statement Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            End If

            ' A "No" answer skips the whole filing and falls through to DoTheDownload(False) at
            ' the end.
            If intCanContinue = vbYes Then

                Dim oDgRes As DialogResult

                With oGenerateConfirmationStatement

                    ' The dialog is seeded with the capped date, FullyPaid False, IncludeSOC from
                    ' bChanges and, when present, the downloaded company data; the user may change
                    ' these and they are read back after ShowDialog.
                    .DateCSMadeUpto = dtCS01NextDate



                    .FullyPaid = False
                    .IncludeSOC = bChanges

                    ' Both the download object and its company data must exist before the dialog
                    ' is given them.
                    If oCHDownload IsNot Nothing AndAlso oCHDownload.pCompanyData IsNot Nothing Then
                        .Download = oCHDownload.pCompanyData
                    End If


                    ' The dialog is modal; DoEvents lets pending messages such as repaints run
                    ' before the results are read.
                    oDgRes = .ShowDialog()
                    Application.DoEvents()

                    ' The possibly edited date, flags and FormActions list are copied out before
                    ' the dialog is disposed, and ShowDocuments runs whatever the dialog result.
                    dtCS01NextDate = .DateCSMadeUpto
                    bCS01_FullyPaid = .FullyPaid
                    bCS01_IncludeSOC = .IncludeSOC
                    oFormActions = .FormActions
                    .Dispose()
                    ShowDocuments()
                End With

                oGenerateConfirmationStatement = Nothing

                ' Any result other than OK leaves the records untouched.
                If oDgRes = Windows.Forms.DialogResult.OK Then

                    ' oFormActions is checked right after this call, and filing continues only if
                    ' the list then holds at least one action.
                    oGeneralChanges.ProcessConfirmationStatement(General_SelectedClient.RefNo, oFormActions, bPaperOnly, dtCS01NextDate)

                    If oFormActions.Count > 0 Then

                        ' The filer fields go on the first action only. Dates are passed as
                        ' dd/MM/yyyy strings, and ARIncSIC is always True here.
                        With oFormActions(0).Form_CH_FilerFields
                            .Add("ARChanges", bChanges)
                            .Add("ARFrom", Format(dtCS01LastDate, "dd/MM/yyyy"))
                            .Add("ARTo", Format(dtCS01NextDate, "dd/MM/yyyy"))
                            .Add("ARFully", bCS01_FullyPaid)
                            .Add("ARIncSIC", bCS01_IncludeSIC)
                            .Add("ARIncSOC", bCS01_IncludeSOC)
                        End With


                        ' Uses the form's default instance; the screen size, paper-only flag and
                        ' actions must be set before ShowDialog.
                        With frm_CH_FormGenerator
                            .bForm_ScreenSize = frm_Master_Parent.ScreenSize.TINY
                            .ConfirmationStatementPaperOnly = bPaperOnly
                            .FormActions = oFormActions

                            .ShowDialog()

                            ' Clearing the download when Is_Download is off means a later run does
                            ' not seed the setup dialog with this company data.
                            If Not Is_Download Then oCHDownload = Nothing

                            ' Only CS01 actions marked as sent decide whether the records move.
                            ' A filing by post marks its action as sent too, so the filed-by-post
                            ' result is not needed for bUpdateDone.
                            bUpdateDone = Get_FormsMarkedAsSentToCH(.FormActions, "CS01")
                            Get_FormsMarkedAsFiledByPost(.FormActions, "CS01")
                            ' The generator is disposed only after its FormActions have been read
                            ' for the sent and filed-by-post checks.
                            .Dispose()
                        End With

                        ' The SIC history, the dates and the service deadlines change only here;
                        ' otherwise the user is told the statement was not filed.
                        If bUpdateDone = True Then

                            'first update the SIC history, but only if the have been filed

                            If bCS01_IncludeSIC Then
                                If bCS01_SaveSICHistory Then
                                    ' A failed SIC history save only shows a message and does not
                                    ' stop the date update that follows.
                                    If oClientStoreBLL.SIC_History_Save(General_SelectedClient.RefNo, tb_SIC1.Text, tb_SIC2.Text, tb_SIC3.Text, tb_SIC4.Text) = False Then
                                        MsgBox("There is a problem with the SIC code history." & vbNewLine & _
                                               "If this error persists please contact support.", MsgBoxStyle.OkOnly, "SIC Code History")
                                        Application.DoEvents()
                                    End If
                                End If
                            End If

                            'now update the dates

                            Dim dtCS01FutureNextDate As Date
                            Dim dtCS01FutureDueDate As Date

                            'now update data from the form information, not from the cosec

                            dtCS01FutureNextDate = dtCS01NextDate.AddYears(1)
                            ' The due date is 14 days after the new next date. A made-up-to date
                            ' of 10 March rolls to 10 March of the next year, due 24 March; from
                            ' 29 February, AddYears gives 28 February.
                            dtCS01FutureDueDate = dtCS01FutureNextDate.AddDays(14)

                            ' The proposed dates are shown in the current culture's short date
                            ' format; the user can decline and still keep the filing and the SIC
                            ' history save.
                            Dim intUpdateDates As DialogResult = MessageBox.Show("Do you want to update the Confirmation Statement dates?" & vbNewLine & _
                                                                            "Next Made Up To Date = " & dtCS01FutureNextDate.ToShortDateString & " and Next Date Due = " & dtCS01FutureDueDate.ToShortDateString, "Confirmation Statement Update", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                            Application.DoEvents()

                            ' Declining leaves both tables, the screen and the service deadlines
                            ' as they were.
                            If intUpdateDates = Windows.Forms.DialogResult.Yes Then

                                ' The stored last date is captured before it is overwritten so it
                                ' can be saved as the previous statement date.
                                If tbl_ClientStore(0).IsLast_AR_MadeUpToNull = False Then
                                    dtPreviousCS = tbl_ClientStore(0).Last_AR_MadeUpTo
                                End If

                                ' Both tables get the same three dates: the filed made-up-to date
                                ' becomes the last date, with the rolled-forward next and due
                                ' dates.
                                tbl_ClientStore(0).Last_AR_MadeUpTo = dtCS01NextDate
                                tbl_ClientStore(0).Next_AR_MadeUpTo = dtCS01FutureNextDate
                                tbl_ClientStore(0).Next_AR_Due = dtCS01FutureDueDate

                                tbl_CombinedRegister(0).Last_AR_MadeUpTo = dtCS01NextDate
                                tbl_CombinedRegister(0).Next_AR_MadeUpTo = dtCS01FutureNextDate
                                tbl_CombinedRegister(0).Next_AR_Due = dtCS01FutureDueDate

                                ' bLoading is raised while the text boxes are rewritten, so code
                                ' that checks it sees a load in progress; it is then restored to
                                ' its earlier value rather than forced to False.
                                Dim bLoadingTemp As Boolean = bLoading
                                bLoading = True

                                'same for the screen! 
                                tb_Last_AR_MadeUpTo.Text = Format(dtCS01NextDate, "dd/MM/yyyy")
                                ' The Date is assigned straight to Text, so these two boxes get
                                ' the current culture's default date string rather than the
                                ' explicit dd/MM/yyyy used for the last date.
                                tb_Next_AR_MadeUpTo.Text = dtCS01FutureNextDate
                                tb_Next_AR_Due.Text = dtCS01FutureDueDate
                                bLoading = bLoadingTemp

                                ' The client store row is saved before the previous date, and
                                ' Refresh_OriginalTable runs only after both.
                                Me.oClientStoreBLL.Update(tbl_ClientStore(0))
                                Me.oClientStoreBLL.SavePreviousCSDate(General_SelectedClient.RefNo, dtPreviousCS)

                                Refresh_OriginalTable()


                                'now update task date
                                Dim oService As ClientManager_BLL.clsService = ClientManager_BLL.clsServiceManager.GetCurrentCoSecService(General_SelectedClient.RefNo)

                                ' Without a current CoSec service for the client, no deadlines are
                                ' touched. Otherwise fixed deadlines are completed first and then
                                ' moved to the new next made-up-to date.
                                If oService IsNot Nothing Then
                                    ClientManager_BLL.clsServiceManager.CompleteCosecServiceFixedDeadlines(oService)
                                    clsServiceManager.MoveDateOnCosecServiceFixedDeadlines(oService, dtCS01FutureNextDate)
                                End If


                            End If
                        Else
                            ' Reached when no CS01 action was marked as sent, including when the
                            ' generator was closed without sending.
                            MsgBox("This Confirmation Statement has not been filed", MsgBoxStyle.Exclamation, "Not filed")
                            Application.DoEvents()
                        End If

                    End If

                End If

            Else

                ' Runs only when the user answered "No" to the missing officers warning.
                DoTheDownload(False)
            End If

        Catch ex As Exception
            ' Rethrows with the original stack, so the caller sees the exception once the Finally
            ' block has reset the cursor.
            Throw
        Finally
            Cursor.Current = Cursors.Default

        End Try

    End Sub
    ''' <summary>
    ''' Maps a downloaded PSC by its Type text. "PSCNotification" fills names plus corporate or
    ''' individual details, and "PSCLinkedStatement" fills names only. Any other type returns the
    ''' officer with no fields set here.
    ''' </summary>
    Private Function CreatePSCOfficer(oPSC As CHFilerClasses.DownloadedPSC) As AR_Officer
        Dim oOfficer As New AR_Officer
        With oOfficer

            Select Case oPSC.Type

                Case "PSCNotification"

                    .OfficerForename = oPSC.ForenamesToString
                    .OfficerTitle = oPSC.Title
                    .OfficerName = oPSC.Surname
                    .OfficerPremise = ""
                    .OfficerStreet = ""
                    .OfficerPostTown = ""
                    .OfficerCounty = ""
                    .OfficerPostcode = ""
                    ' Address fields start blank with country "UNDEF", and only the branches below
                    ' that find an address overwrite them.
                    .OfficerCountry = "UNDEF"
                    If oPSC.IsCorporate Then

                        ' Requires PSCDetails.choice to be a PSCNotificationDetail whose choice1
                        ' is a corporate entity; any other runtime type makes the cast throw
                        ' InvalidCastException.
                        Dim oCorporateEntity As CHFilerClasses.PSCCorporateEntityType = _
                            CType(CType(oPSC.PSCDetails.choice, CHFilerClasses.PSCNotificationDetail).choice1, CHFilerClasses.PSCCorporateEntityType)

                        .OfficerName = oCorporateEntity.CorporateName
                        .OfficerType = "Corporate"
                        .OfficerAddressType = "BUS"

                        ' PSCCompanyIdentification is read without a null check here, so this
                        ' branch needs it present; null field values become empty strings.
                        .OfficerRegNo = GlobalFunctions.NzString(oCorporateEntity.PSCCompanyIdentification.PSCRegistrationNumber, "")
                        .OfficerPlaceOfReg = GlobalFunctions.NzString(oCorporateEntity.PSCCompanyIdentification.PSCPlaceRegistered, "")
                        .OfficerGovLaw = GlobalFunctions.NzString(oCorporateEntity.PSCCompanyIdentification.LawGoverned, "")
                        .OfficerLegalForm = GlobalFunctions.NzString(oCorporateEntity.PSCCompanyIdentification.LegalForm, "")

                        .OfficerIsCorporate = "TRUE"

                        If oCorporateEntity.Address IsNot Nothing Then

                            Dim oAddress As CHFilerClasses.CompanyAddressType = CType(oCorporateEntity.Address, CHFilerClasses.CompanyAddressType)

                            .OfficerPremise = oAddress.Premise
                            .OfficerStreet = oAddress.Street
                            .OfficerPostTown = oAddress.PostTown
                            .OfficerPostcode = oAddress.Postcode
                            .OfficerCounty = oAddress.County
                            ' The corporate address country is set to empty rather than looked up
                            ' through CountryLookups.
                            .OfficerCountry = ""

                            .OfficerIsCorporate = "TRUE"
                        End If

                    Else
                        ' Same double cast as the corporate branch, but choice1 must be an
                        ' individual return.
                        Dim oindividual As CHFilerClasses.PSCIndividualReturnType = _
                            CType(CType(oPSC.PSCDetails.choice, CHFilerClasses.PSCNotificationDetail).choice1, CHFilerClasses.PSCIndividualReturnType)


                        .OfficerNationality = oindividual.Nationality
                        ' The date of birth is stored as whatever CStr gives, not reformatted to
                        ' the dd/MM/yyyy used by the DataRow overload.
                        .OfficerDOB = CStr(oindividual.DOB)

                        .OfficerIsCorporate = "FALSE"

                        If oindividual.ResidentialAddress IsNot Nothing Then

                            ' Items are told apart by runtime type name. An address item fills the
                            ' address and converts its country through CountryLookups, only the
                            ' exact text "true" in the same-as-service flag sets RES, and a secure
                            ' address indicator is ignored.
                            For Each oObj In oindividual.ResidentialAddress.Items

                                Dim sCurrType As String = oObj.GetType.Name
                                Select Case sCurrType

                                    Case "AddressBaseType"

                                        Dim oAddress As CHFilerClasses.AddressBaseType = CType(oObj, CHFilerClasses.AddressBaseType)

                                        .OfficerPremise = oAddress.Premise
                                        .OfficerStreet = oAddress.Street
                                        .OfficerPostTown = oAddress.PostTown
                                        .OfficerPostcode = oAddress.Postcode
                                        .OfficerCounty = oAddress.County
                                        .OfficerIsCorporate = "FALSE"
                                        If oAddress.Item IsNot Nothing Then
                                            Dim coCountryLookup As New CountryLookups
                                            .OfficerCountry = coCountryLookup.bo_GetCountryCode(oAddress.Item.ToString)
                                        End If

                                    Case "PSCResidentialAddressTypeSameAsServiceAddress"
                                        If oObj.ToString = "true" Then
                                            .OfficerAddressType = "RES"
                                        End If

                                    Case "SecureAddressInd"

                                End Select


                            Next


                            ' ServiceAddress is read only inside the residential address check and
                            ' must then be present. Its address lines are ignored; only a "true"
                            ' same-as-registered-office flag acts, setting REG. Because this loop
                            ' runs second, REG replaces an earlier RES.
                            For Each oObj In oindividual.ServiceAddress.Items

                                Dim sCurrType As String = oObj.GetType.Name
                                Select Case sCurrType

                                    Case "AddressBaseType"

                                    Case "PSCServiceAddressTypeSameAsRegisteredOffice"
                                        If oObj.ToString = "true" Then
                                            .OfficerAddressType = "REG"
                                        End If

                                    Case "SecureAddressInd"

                                End Select


                            Next
                        End If
                    End If

                ' A linked statement gets names, type Individual and a blank address with country
                ' "UNDEF".
                Case "PSCLinkedStatement"
                    .OfficerName = oPSC.Surname
                    .OfficerForename = oPSC.ForenamesToString
                    .OfficerTitle = oPSC.Title
                    .OfficerType = "Individual"
                    .OfficerAddressType = ""
                    .OfficerPremise = ""
                    .OfficerStreet = ""
                    .OfficerPostTown = ""
                    .OfficerCounty = ""
                    .OfficerPostcode = ""
                    .OfficerCountry = "UNDEF"
            End Select


        End With
        Return oOfficer
    End Function

    ''' <summary>
    ''' Maps a filer PSCDetail1 by the string form of choice and then of the notification's choice1,
    ''' covering an individual return, a corporate entity and a linked statement.
    ''' </summary>
    Private Function CreatePSCOfficer(oPSC As CHFilerClasses.PSCDetail1) As AR_Officer
        Dim oOfficer As New AR_Officer
        With oOfficer

            Select Case oPSC.choice.ToString

                Case "PSCNotification"
                    If oPSC.choice.ToString = "PSCNotification" Then

                        Dim oTempPscNotif As CHFilerClasses.PSCNotificationDetail = CType(oPSC.choice, CHFilerClasses.PSCNotificationDetail)

                        Select Case oTempPscNotif.choice1.ToString
                            Case "PSCIndividualReturn"

                                Dim oPSCIndividualReturn As CHFilerClasses.PSCIndividualReturnType = _
                                                    CType(oTempPscNotif.choice1, CHFilerClasses.PSCIndividualReturnType)

                                ' IIf turns null title, forename or surname into an empty string;
                                ' the individual return gets names only, with no address.
                                Dim sTitle As String = IIf(oPSCIndividualReturn.Title Is Nothing, "", oPSCIndividualReturn.Title)
                                Dim sForename As String = IIf(oPSCIndividualReturn.Forename Is Nothing, "", oPSCIndividualReturn.Forename)
                                Dim sSurname As String = IIf(oPSCIndividualReturn.Surname Is Nothing, "", oPSCIndividualReturn.Surname)
                                .OfficerTitle = sTitle
                                .OfficerForename = sForename
                                .OfficerName = sSurname
                                .OfficerType = "Individual"
                                .OfficerPremise = ""
                                .OfficerStreet = ""
                                .OfficerPostTown = ""
                                .OfficerCounty = ""
                                .OfficerPostcode = ""
                                .OfficerCountry = "UNDEF"
                                .OfficerAddressType = ""

                            Case "PSCCorporateEntity"

                                Dim oPSCCorporateEntity As CHFilerClasses.PSCCorporateEntityType = _
                                   CType(oTempPscNotif.choice1, CHFilerClasses.PSCCorporateEntityType)

                                .OfficerName = oPSCCorporateEntity.CorporateName
                                .OfficerType = "Corporate"
                                .OfficerAddressType = "BUS"
                                ' Registration number and place are set only when the
                                ' identification block exists; governing law and legal form are
                                ' not mapped in this overload.
                                If oPSCCorporateEntity.PSCCompanyIdentification IsNot Nothing Then
                                    .OfficerRegNo = GlobalFunctions.NzString(oPSCCorporateEntity.PSCCompanyIdentification.PSCRegistrationNumber, "")
                                    .OfficerPlaceOfReg = GlobalFunctions.NzString(oPSCCorporateEntity.PSCCompanyIdentification.PSCPlaceRegistered, "")
                                End If

                                If oPSCCorporateEntity.Address IsNot Nothing Then

                                    Dim oAddress As CHFilerClasses.CompanyAddressType = _
                                    CType(oPSCCorporateEntity.Address, CHFilerClasses.CompanyAddressType)

                                    '' careful, some PSC's may have multiple addresses! (condo)
                                    .OfficerPremise = oAddress.Premise
                                    .OfficerStreet = oAddress.Street
                                    .OfficerPostTown = oAddress.PostTown
                                    .OfficerPostcode = oAddress.Postcode
                                    .OfficerCounty = oAddress.County
                                    .OfficerCountry = ""

                                    ' Here OfficerIsCorporate is set to lowercase "true", and only
                                    ' when an address is present, whereas the other overloads use
                                    ' "TRUE".
                                    .OfficerIsCorporate = "true"

                                End If

                            Case "PSCLegalPerson"

                                Dim oPSCLegalPerson As CHFilerClasses.PSCLegalPersonType =
                                    CType(oTempPscNotif.choice1, CHFilerClasses.PSCLegalPersonType)

                            Case Else

                        End Select
                    End If

                Case "PSCLinkedStatement"

                    Dim oPSCLinkedStatement As CHFilerClasses.PSCLinkedStatement =
                        CType(oPSC.choice, CHFilerClasses.PSCLinkedStatement)

                    ' Starts from a new identification object, so when the linked statement's
                    ' choice is not identification data, all three name parts come out as empty
                    ' strings.
                    Dim oPSCIdent As New CHFilerClasses.PSCIdentificationType
                    If oPSCLinkedStatement.choice.ToString = "PSCIdentificationType" Then
                        oPSCIdent = CType(oPSCLinkedStatement.choice, CHFilerClasses.PSCIdentificationType)
                    End If

                    Dim sTitle As String = IIf(oPSCIdent.Title Is Nothing, "", oPSCIdent.Title)
                    Dim sForename As String = IIf(oPSCIdent.Forename Is Nothing, "", oPSCIdent.Forename)
                    Dim sSurname As String = IIf(oPSCIdent.Surname Is Nothing, "", oPSCIdent.Surname)
                    .OfficerName = sSurname
                    .OfficerForename = sForename
                    .OfficerTitle = sTitle
                    .OfficerType = "Individual"
                    .OfficerAddressType = ""
                    .OfficerPremise = ""
                    .OfficerStreet = ""
                    .OfficerPostTown = ""
                    .OfficerCounty = ""
                    .OfficerPostcode = ""
                    .OfficerCountry = "UNDEF"


                Case Else

            End Select

        End With

        Return oOfficer
    End Function

    ''' <summary>
    ''' Maps a stored PSC row. A blank or null StatementType is treated as a full PSC, "Linked"
    ''' fills names only, and any other value returns the officer with no fields set here. Every
    ''' column read must exist in the row's table.
    ''' </summary>
    Private Function CreatePSCOfficer(oPSC As DataRow) As AR_Officer
        Dim oOfficer As New AR_Officer
        Dim oCountryLookup As New CountryLookups
        With oOfficer

            Select Case GlobalFunctions.NzString(oPSC("StatementType"), "")

                Case ""


                    .OfficerForename = GlobalFunctions.NzString(oPSC("Forename"), "")
                    .OfficerTitle = GlobalFunctions.NzString(oPSC("Title"), "")
                    .OfficerName = GlobalFunctions.NzString(oPSC("Surname"), "")
                    .OfficerPremise = String.Empty
                    .OfficerStreet = String.Empty
                    .OfficerPostTown = String.Empty
                    .OfficerCounty = String.Empty
                    .OfficerPostcode = String.Empty
                    .OfficerCountry = "UNDEF"

                    ' A corporate PSC takes its name from the Name column rather than Surname and
                    ' its address from the R columns, with RCountry copied as it stands.
                    If GlobalFunctions.NzBoolean(oPSC("IsCorporation"), False) = True Then
                        .OfficerName = GlobalFunctions.NzString(oPSC("Name"), "")
                        .OfficerType = "Corporate"
                        .OfficerAddressType = "BUS"
                        .OfficerRegNo = GlobalFunctions.NzString(oPSC("RegisteredNumber"), "")
                        .OfficerPlaceOfReg = GlobalFunctions.NzString(oPSC("PlaceOfReg"), "")
                        .OfficerGovLaw = GlobalFunctions.NzString(oPSC("GovLaw"), "")
                        .OfficerLegalForm = GlobalFunctions.NzString(oPSC("LegalForm"), "")
                        .OfficerPremise = GlobalFunctions.NzString(oPSC("RAddress1"), "")
                        .OfficerStreet = GlobalFunctions.NzString(oPSC("RAddress2"), "")
                        .OfficerPostTown = GlobalFunctions.NzString(oPSC("RAddress3"), "")
                        .OfficerPostcode = GlobalFunctions.NzString(oPSC("RPostcode"), "")
                        .OfficerCounty = GlobalFunctions.NzString(oPSC("RAddress4"), "")
                        .OfficerCountry = GlobalFunctions.NzString(oPSC("RCountry"), "")

                        .OfficerIsCorporate = "TRUE"
                    Else
                        .OfficerNationality = GlobalFunctions.NzString(oPSC("Nationality"), "")
                        ' A null DateOfBirth comes back as the default Date, which gives an empty
                        ' DOB; any other date is written as dd/MM/yyyy.
                        If GlobalFunctions.NzDate(oPSC("DateOfBirth"), CDate(Nothing)) <> CDate(Nothing) Then
                            .OfficerDOB = Format(GlobalFunctions.NzDate(oPSC("DateOfBirth"), CDate(Nothing)), "dd/MM/yyyy")
                        Else
                            .OfficerDOB = String.Empty
                        End If

                        ' An individual's officer address comes from the S columns and the
                        ' residential address from the R columns; only SCountry is converted
                        ' through CountryLookups.
                        .OfficerPremise = GlobalFunctions.NzString(oPSC("SAddress1"), "")
                        .OfficerStreet = GlobalFunctions.NzString(oPSC("SAddress2"), "")
                        .OfficerPostTown = GlobalFunctions.NzString(oPSC("SAddress3"), "")
                        .OfficerPostcode = GlobalFunctions.NzString(oPSC("SPostcode"), "")
                        .OfficerCounty = GlobalFunctions.NzString(oPSC("SAddress4"), "")

                        .ResidentialPremise = GlobalFunctions.NzString(oPSC("RAddress1"), "")
                        .ResidentialStreet = GlobalFunctions.NzString(oPSC("RAddress2"), "")
                        .ResidentialPostTown = GlobalFunctions.NzString(oPSC("RAddress3"), "")
                        .ResidentialPostcode = GlobalFunctions.NzString(oPSC("RPostcode"), "")
                        .ResidentialCounty = GlobalFunctions.NzString(oPSC("RAddress4"), "")

                        .OfficerCountry = oCountryLookup.bo_GetCountryCode(GlobalFunctions.NzString(oPSC("SCountry"), ""))

                        .OfficerIsCorporate = "FALSE"
                    End If


                ' A linked row gets names, type Individual and a blank address with country
                ' "UNDEF".
                Case "Linked"
                    .OfficerName = GlobalFunctions.NzString(oPSC("Surname"), "")
                    .OfficerForename = GlobalFunctions.NzString(oPSC("Forename"), "")
                    .OfficerTitle = GlobalFunctions.NzString(oPSC("Title"), "")
                    .OfficerType = "Individual"
                    .OfficerAddressType = String.Empty
                    .OfficerPremise = String.Empty
                    .OfficerStreet = String.Empty
                    .OfficerPostTown = String.Empty
                    .OfficerCounty = String.Empty
                    .OfficerPostcode = String.Empty
                    .OfficerCountry = "UNDEF"


            End Select

        End With
        Return oOfficer
    End Function
#End Region


End Class
