' Handles the PSC register part of the client register form, and how some company details behave
' in download mode. In download mode, changes to place of registration, company type and the
' company statement combo are compared with the downloaded company data. A DownloadDifference is
' then added to or removed from the bound difference list. The statement combo and its valid-from
' date only enforce their rules while the grids show no current PSC and no open PSC statement, and
' they share ErrorProvider1 with the separate ep_Warn provider. The bLoading and bUpdate flags
' keep most handlers quiet during programmatic loads, and the dialog-opening handlers refresh
' grids or document views once their modal form closes.
Imports ClientManager_BLL
Imports CompanySecretary_APP.General
Imports CompanySecretary_APP.General.DownloadView
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports Janus.Windows.GridEX

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Make drop-down menu controls for Download"
    ''' <summary>
    ''' Runs only in download mode, with a difference list present and no load or update in
    ''' progress. It copies the binding list into m_lstCompanyDownloadDiffs so Find can search it.
    ''' For each of the two company fields it asks Set_DD_CHView whether the control now matches the
    ''' downloaded value. A match removes that field's difference, and a mismatch adds one if none
    ''' exists. Country combo senders pass through with no change.
    ''' </summary>
    Private Sub SetDropDownCtrlForDownload(ByVal sender As Object, ByVal e As System.EventArgs) Handles MPlaceOfReg.ValueChanged, MCompanyType.ValueChanged, MCountryCombo2.ValueChanged
        If Not bLoading AndAlso Not bUpdate AndAlso Me.Is_Download AndAlso Not m_blstCompanyDownloadDiffs Is Nothing Then
            m_lstCompanyDownloadDiffs = m_blstCompanyDownloadDiffs.ToList()
            ' sender is late bound, so its name property is resolved at run time from whichever
            ' combo raised the event.
            If Not (sender.name = "MCountryCombo" Or sender.name = "MCountryCombo2" Or sender.name = "MCountryCombo3") Then
                If sender.name = "MPlaceOfReg" Then
                    If Set_DD_CHView(sender, oCHDownload.oAR_CH_CompanyDetails.PlaceOfReg, 0) Then
                        'Remove if exists in grid
                        Dim o As DownloadDifference
                        ' The search runs on the list copy, but the removal is made on the binding
                        ' list so the bound grid sees the change.
                        o = m_lstCompanyDownloadDiffs.Find(AddressOf o.IsPlaceOfRegistration)
                        If Not o Is Nothing Then
                            m_blstCompanyDownloadDiffs.Remove(o)
                        End If
                    Else
                        'Add to the listing
                        Dim o As DownloadDifference
                        o = m_lstCompanyDownloadDiffs.Find(AddressOf o.IsPlaceOfRegistration)
                        ' Only one difference per field is kept; an entry that already exists is
                        ' left as it is rather than rebuilt with the newer control value.
                        If o Is Nothing Then
                            ' The difference holds the control's current value next to the
                            ' downloaded place of registration.
                            o = New DownloadDifference("Company", Utility.CompanyFields.Place_Of_Reg, MPlaceOfReg.Value(), oCHDownload.oAR_CH_CompanyDetails.PlaceOfReg)
                            m_blstCompanyDownloadDiffs.Add(o)
                        End If
                    End If

                ElseIf sender.name = "MCompanyType" Then
                    If Set_DD_CHView(sender, oCHDownload.oAR_CH_CompanyDetails.CompanyType, 0) Then
                        'Remove if exists in grid
                        Dim o As DownloadDifference
                        o = m_lstCompanyDownloadDiffs.Find(AddressOf o.IsCompanyType)
                        If Not o Is Nothing Then
                            m_blstCompanyDownloadDiffs.Remove(o)
                        End If
                    Else
                        'Add to the listing
                        Dim o As DownloadDifference
                        o = m_lstCompanyDownloadDiffs.Find(AddressOf o.IsCompanyType)
                        If o Is Nothing Then
                            o = New DownloadDifference("Company", Utility.CompanyFields.Company_Type, MCompanyType.Value(), oCHDownload.oAR_CH_CompanyDetails.CompanyType)
                            m_blstCompanyDownloadDiffs.Add(o)
                        End If
                    End If

                    ' Refetches the bound difference grid so the added or removed company-type row
                    ' shows at once.
                    Call DDiffBindListRefetch()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The date is built directly from the year, month and last day of the month. For any date
    ''' in February of a leap year the day part is 29.
    ''' </summary>
    Public Function GetLastDateOfTheMonth(ByVal dt1 As Date) As Date
        Dim intYear, intMonth, intDay As Integer

        intYear = DateAndTime.Year(dt1)
        intMonth = DateAndTime.Month(dt1)
        ' DaysInMonth gives the day count for dt1's year and month, so any value in month 4 yields
        ' day 30. The new Date has no time of day, so any time carried by dt1 is dropped.
        intDay = System.DateTime.DaysInMonth(intYear, DateAndTime.Month(dt1))
        Return New Date(intYear, intMonth, intDay)
    End Function

#End Region

    ''' <summary>
    ''' Opens the reports dialog, sized to the primary screen, for the selected client. HasPSCs is
    ''' set from rows whose LogRef is 0, and IsHuman is False. The form is disposed once the modal
    ''' dialog returns.
    ''' </summary>
    Private Sub rbtn_ClientReports_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_ClientReports.Click
        Dim oRForm As New frmReports
        oRForm.WindowState = FormWindowState.Normal
        oRForm.MaximizeBox = True
        oRForm.MinimizeBox = True

        oRForm.SetClientReport(General_SelectedClient.RefNo)

        oRForm.StartPosition = FormStartPosition.CenterScreen
        With oRForm
            oRForm.Size = Screen.PrimaryScreen.Bounds.Size
            .SelectedClientID = tb_ClientRef.Text
            .Text = oRForm.Text & " " & General_SelectedClient.ClientName
            .HasPSCs = HasPSCsForReport()
            .IsHuman = False
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Only record rows are opened, through LoadPSC. The row index is captured before the
    ''' person-based grids are rebuilt, and the selection is moved back to it only when LoadPSC
    ''' reports a save.
    ''' </summary>
    Private Sub grd_PSCs_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd_PSCs.DoubleClick
        If sender.currentrow IsNot Nothing Then
            If sender.currentrow.RowType = RowType.Record Then
                Dim iRowIndex As Integer = grd_PSCs.CurrentRow.RowIndex
                Dim bSaved As Boolean = LoadPSC(sender.CurrentRow)
                RefreshPersonBasedGrids(False, False, False)
                If bSaved Then
                    grd_PSCs.MoveTo(iRowIndex)

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the user's task-group permission to the groups grid, but only while the tab page
    ''' named UITabPage3 is visible.
    ''' </summary>
    Private Sub Security()
        If UITabDetails.TabPages("UITabPage3").TabVisible Then
            grdGroupsAndSubGroups.Enabled = ClsUser.SystemUser.Group.TaskPermissions.TaskGroups
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if attached at run time. Group headers and other
    ''' non-record rows are ignored.
    ''' </summary>
    Private Sub grd_PSCStatements_DoubleClick(sender As Object, e As EventArgs)
        If grd_PSCStatements.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            LoadPSCStatement((grd_PSCStatements.CurrentRow))
        End If
    End Sub

    ''' <summary>
    ''' Copies the row's reference and statement into the statement form. DBNull dates are skipped
    ''' so the form keeps its own values for them. After the modal form closes and is disposed, the
    ''' person-based grids are refreshed to show any change.
    ''' </summary>
    Private Sub LoadPSCStatement(pRow As Janus.Windows.GridEX.GridEXRow)
        Dim oForm As New frmPSCStatement
        oForm.Refno = pRow.Cells("RefNo").Value
        oForm.Statement = pRow.Cells("Statement").Value
        If Not IsDBNull(pRow.Cells("DateFrom").Value) Then
            oForm.DateFrom = pRow.Cells("DateFrom").Value
        End If
        If Not IsDBNull(pRow.Cells("DateTo").Value) Then
            oForm.DateTo = pRow.Cells("DateTo").Value
        End If
        oForm.ShowDialog()
        oForm.Dispose()
        RefreshPersonBasedGrids(False, False, False)
        oForm = Nothing
    End Sub


    ''' <summary>
    ''' Fills the value lists that turn stored reference numbers into short statement text for the
    ''' PSC status and company statement columns. Each list comes from a filtered condition table. A
    ''' Nothing table leaves that list without items.
    ''' </summary>
    Private Sub PopulatePSCStaticLists()
        Dim f As GridEXValueListItem

        Dim dbCon As DataTable
        dbCon = clsConditionManager.GetFilteredConditions(ConditionType.PSC_Status, PSCType.PSC, 9, False, "Does not apply", "DOES NOT APPLY")

        With grd_PSCs.RootTable.Columns("PSCStatus").ValueList
            If Not dbCon Is Nothing Then
                For Each oRow As DataRow In dbCon.Rows
                    ' Each item maps the condition's Refno, which is the value stored in the cell,
                    ' to its ShortStatement display text.
                    f = New GridEXValueListItem(oRow("Refno"), oRow("ShortStatement"))
                    .Add(f)
                    f = Nothing
                Next
                ' An extra item with value 999 and text Unidentified is appended, but only when
                ' the status table loaded.
                f = New GridEXValueListItem(999, "Unidentified")
                .Add(f)
                f = Nothing
            End If
        End With
        With grd_PSCs.RootTable.Columns("PSCStatus")
            ' Comparing by text makes sorting and grouping follow the displayed statement rather
            ' than the underlying number.
            .CompareTarget = ColumnCompareTarget.Text
            .DefaultGroupInterval = GroupInterval.Value
        End With

        ' Same pattern for the statements grid with different filter arguments; no Unidentified
        ' item is added here.
        dbCon = clsConditionManager.GetFilteredConditions(ConditionType.Company_Statement, PSCType.Company_Statement, 6, True, "Does not apply", "DOES NOT APPLY")

        With grd_PSCStatements.RootTable.Columns("Statement").ValueList
            If Not dbCon Is Nothing Then
                For Each oRow As DataRow In dbCon.Rows
                    f = New GridEXValueListItem(oRow("Refno"), oRow("ShortStatement"))
                    .Add(f)
                    f = Nothing
                Next
            End If
        End With
        With grd_PSCStatements.RootTable.Columns("Statement")
            .CompareTarget = ColumnCompareTarget.Text
            .DefaultGroupInterval = GroupInterval.Value
        End With

        dbCon = Nothing

    End Sub

    ''' <summary>
    ''' True when at least one PSC row has no DateResigned, which marks a current PSC. The RowCount
    ''' check skips the search on an empty grid.
    ''' </summary>
    Private Function HasPSCs() As Boolean
        Dim bHasPSCs As Boolean = False
        If grd_PSCs.RowCount > 0 Then
            If grd_PSCs.FindAll(New GridEXFilterCondition(grd_PSCs.RootTable.Columns("DateResigned"), ConditionOperator.IsNull, 0)) > 0 Then
                bHasPSCs = True
            End If
        End If
        Return bHasPSCs
    End Function

    ''' <summary>
    ''' Unlike HasPSCs, this counts rows whose LogRef equals 0, whether or not they are resigned.
    ''' </summary>
    Private Function HasPSCsForReport() As Boolean
        Dim bHasPSCs As Boolean = False
        If grd_PSCs.RowCount > 0 Then
            If grd_PSCs.FindAll(New GridEXFilterCondition(grd_PSCs.RootTable.Columns("LogRef"), ConditionOperator.Equal, 0)) > 0 Then
                bHasPSCs = True
            End If
        End If
        Return bHasPSCs
    End Function

    ''' <summary>
    ''' True when any statement row has no DateTo, meaning that statement is still open.
    ''' </summary>
    Private Function HasPSCStatements() As Boolean
        Dim bHasPSCStatements As Boolean = False
        If grd_PSCStatements.RowCount > 0 Then
            If grd_PSCStatements.FindAll(New GridEXFilterCondition(grd_PSCStatements.RootTable.Columns("DateTo"), ConditionOperator.IsNull, 0)) > 0 Then
                bHasPSCStatements = True
            End If
        End If
        Return bHasPSCStatements
    End Function


    ''' <summary>
    ''' The statement is required only while there are no current PSCs and no open PSC statements.
    ''' With nothing selected, validation is cancelled so focus stays on the combo.
    ''' </summary>
    Private Sub cbo_CompanyStatement_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbo_CompanyStatement.Validating
        If HasPSCs() = False AndAlso HasPSCStatements() = False Then
            If cbo_CompanyStatement.SelectedIndex = -1 Then
                e.Cancel = True
                ErrorProvider1.SetError(cbo_CompanyStatement, "Please set the register status.")
                Exit Sub
            Else
                If cbo_CompanyStatement.SelectedValue = 1 Then
                    If HasPSCs() OrElse HasPSCStatements() Then
                        e.Cancel = True
                        ErrorProvider1.SetError(cbo_CompanyStatement, "This register status cannot be used if you have PSCs or PSC Statements.")
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clears the message after a successful validation, since the Validating handler never clears
    ''' this control's error itself.
    ''' </summary>
    Private Sub cbo_CompanyStatement_Validated(sender As Object, e As System.EventArgs) Handles cbo_CompanyStatement.Validated
        ErrorProvider1.SetError(cbo_CompanyStatement, String.Empty)
    End Sub

    Private Sub cc_DateFrom_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cc_DateFrom.Validated

        ErrorProvider1.SetError(cc_DateFrom, String.Empty)
        ep_Warn.SetError(cc_DateFrom, String.Empty)

    End Sub

    ''' <summary>
    ''' Applies only when there are no current PSCs or open statements. An empty date cancels
    ''' validation. A date before the fixed limit shows an error but does not cancel, so focus can
    ''' still leave the control.
    ''' </summary>
    Private Sub cc_DateFrom_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cc_DateFrom.Validating
        Dim dtLimit As DateTime = CDate("2016-04-06")
        If HasPSCs() = False AndAlso HasPSCStatements() = False Then
            If cc_DateFrom.IsNullDate Then
                e.Cancel = True
                ErrorProvider1.SetError(cc_DateFrom, "Please set the date this statement is valid from")
                Exit Sub
            Else
                If cc_DateFrom.Value < dtLimit Then
                    ErrorProvider1.SetError(cc_DateFrom, "The date this statement is valid from cannot be before 06/04/2016")
                    Exit Sub
                Else
                    ' sender is cc_DateFrom for this handler, so this clears the same control's
                    ' error.
                    ErrorProvider1.SetError(sender, String.Empty)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the statement choice as an edit and, in download mode, reconciles it with the
    ''' downloaded company statement. The downloaded string is translated to a reference number and
    ''' back to short statement text, so both sides are compared in the form the combo displays.
    ''' Missing or empty downloaded data gives an empty string.
    ''' </summary>
    Private Sub cbo_CompanyStatement_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_CompanyStatement.SelectedIndexChanged
        Dim sStatement As String
        Dim sNewStatement As String
        Dim statementDiff As DownloadDifference

        If bLoading OrElse bUpdate Then Exit Sub

        bEdit = True '-- Validating event is not calling when tabbing

        If Not Me.Is_Download OrElse bLoading OrElse bUpdate OrElse m_blstCompanyDownloadDiffs Is Nothing Then Exit Sub
        ' bLoading stays set until the end of the method so change handlers triggered by the view
        ' and grid updates return early.
        bLoading = True

        If oCHDownload IsNot Nothing Then

            sStatement = cbo_CompanyStatement.Text
            If Not oCHDownload Is Nothing AndAlso Not oCHDownload.pCompanyData Is Nothing AndAlso Not oCHDownload.pCompanyData.PSCs Is Nothing AndAlso Not String.IsNullOrEmpty(oCHDownload.pCompanyData.PSCs.CompanyStatement) Then
                sNewStatement = ClientManager_BLL.clsConditionManager.TranslateRefNoToShortStatement(ClientManager_BLL.clsConditionManager.TranslateStatement_CHStringToRefNo(oCHDownload.pCompanyData.PSCs.CompanyStatement.ToString, Is_LLP, True))
            Else
                sNewStatement = String.Empty
            End If

            m_lstCompanyDownloadDiffs = m_blstCompanyDownloadDiffs.ToList()
            ' Matches on the field name text, so one Statement difference is reused instead of a
            ' new one being built each time.
            statementDiff = m_lstCompanyDownloadDiffs.Find(Function(x) x.FieldName = ClientManager_BLL.Utility.CompanyFields.Statement.ToString)
            If Not statementDiff Is Nothing Then
                'Set current control value on the instance
                statementDiff.SetCurrentValueToPersist(sStatement)
            Else
                statementDiff = New ClientManager_BLL.DownloadDifference("Company", Utility.CompanyFields.Statement, sStatement, sNewStatement)
                statementDiff.Dirty = True
            End If

            If Not statementDiff Is Nothing Then
                'Set CH View
                Call General.DownloadView.Set_CHView(sender, ToolTip1)

                ' Equal texts remove a listed difference and differing texts add an unlisted one;
                ' otherwise the list is unchanged. For example, choosing the same short statement
                ' as the download removes the entry, and the refetch then drops its grid row.
                If m_blstCompanyDownloadDiffs.Contains(statementDiff) Then
                    If sStatement = sNewStatement Then
                        statementDiff.Dirty = True
                        m_blstCompanyDownloadDiffs.Remove(statementDiff)
                    End If
                Else
                    If sStatement <> sNewStatement Then
                        statementDiff.Dirty = False
                        m_blstCompanyDownloadDiffs.Add(statementDiff)
                    End If
                End If

                Call DDiffBindListRefetch()
                Call OpenAndCloseDownloadPanel(False)

            End If

        End If

        bLoading = False

    End Sub

    ''' <summary>
    ''' Checks each change made outside loads. A date before the fixed limit sets an error.
    ''' Otherwise the error is cleared and, when the company has a maximum withdrawn date, ep_Warn
    ''' warns if the new date is earlier. bEdit is set in every case past the load check.
    ''' </summary>
    Private Sub cc_DateFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cc_DateFrom.ValueChanged
        If bLoading OrElse bUpdate Then Exit Sub
        Dim dtLimit As DateTime = CDate("2016-04-06")
        Dim dtMaxWithdrawn As DateTime = clsConditionManager.PSCRegisterForCompanyMaxWithdrawnDate(General_SelectedClient.RefNo)

        If cc_DateFrom.Value < dtLimit Then
            ErrorProvider1.SetError(cc_DateFrom, "The date this statement is valid from cannot be before 06/04/2016")
        Else
            ErrorProvider1.SetError(sender, String.Empty)
            ' Comparing with Nothing tests against the default Date value, so no warning is set or
            ' cleared when the lookup returns that default.
            If dtMaxWithdrawn <> Nothing Then
                If cc_DateFrom.Value < dtMaxWithdrawn Then
                    ep_Warn.SetError(cc_DateFrom, "Warning the applies from date should be " & Format(dtMaxWithdrawn, "dd/MM/yyyy") & " or greater")
                Else
                    ep_Warn.SetError(cc_DateFrom, String.Empty)
                End If
            End If
        End If
        bEdit = True
    End Sub

    ''' <summary>
    ''' In download mode the list is refilled on each drop-down, before Set_DD_CHView marks it
    ''' against the downloaded company type.
    ''' </summary>
    Private Sub MCompanyType_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles MCompanyType.DropDown
        If Me.Is_Download Then
            Call PopulateCompanyTypeList()
            Call Set_DD_CHView(MCompanyType, oCHDownload.oAR_CH_CompanyDetails.CompanyType, 0)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the drop-down from dicCountryCodes, one row per key paired with its dictionary
    ''' value. Code and Country become the value and display members only when the dictionary has
    ''' entries. Errors are shown in a message box rather than raised.
    ''' </summary>
    Private Sub PopulateDropDownList(ByVal controlIn As Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        Dim clAR_LKCountry As New ClientManager_BLL.CountryLookups
        controlIn.DropDownList.ClearItems()
        Try
            If dicCountryCodes.Count > 0 Then
                For Each strKey As String In dicCountryCodes.Keys
                    controlIn.DropDownList.AddItem(strKey, dicCountryCodes(strKey))
                Next

                controlIn.ValueMember = "Code"
                controlIn.DisplayMember = "Country"
                controlIn.DropDownList.KeepRowSettings = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Refills the country list each time it drops down; in download mode the event is also passed
    ''' to SetDropDownCtrlForDownload.
    ''' </summary>
    Private Sub MCountryCombo_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles MCountryCombo.DropDown
        Call PopulateDropDownList(MCountryCombo)

        If Me.Is_Download Then
            Call PopulateDropDownList(MCountryCombo)
            Call SetDropDownCtrlForDownload(sender, e)


        End If
    End Sub

    ''' <summary>
    ''' Handles the same event as SetDropDownCtrlForDownload and refreshes the CH view of the
    ''' control against the downloaded place of registration.
    ''' </summary>
    Private Sub MPlaceOfReg_ValueChanged(sender As Object, e As EventArgs) Handles MPlaceOfReg.ValueChanged
        If Me.Is_Download Then
            'Download Set up
            Call Set_CHView(MPlaceOfReg,
                            ToolTip1,
                            oCHDownload.oAR_CH_CompanyDetails.PlaceOfReg,
                            False,
                            False,
                            0,
                            Nothing)
        End If
    End Sub

    Private Sub MPlaceOfReg_DropDown(sender As Object, e As EventArgs) Handles MPlaceOfReg.DropDown
        If Me.Is_Download Then
            Call PopulatePlaceOfRegList()
            Call Set_DD_CHView(MPlaceOfReg, oCHDownload.oAR_CH_CompanyDetails.PlaceOfReg, 0)
        End If
    End Sub

    ''' <summary>
    ''' Saves a new active history line for the selected company. It records the chosen statement
    ''' ordinal and only the date part of the valid-from value, stamped with the current user and
    ''' today's date.
    ''' </summary>
    Private Sub WritePSCRegisterCompanyStatementHistory()
        Dim clHistLog As New ClientManager_BLL.PSC_QS_HistoryLine
        With clHistLog
            .CompanyRefNo = General_SelectedClient.RefNo
            .Active = True
            .ConditionOrdinal = 8
            .ConditionType = 5
            .PSCType = 4
            .StatementOrdinal = cbo_CompanyStatement.SelectedValue
            .DateFrom = cc_DateFrom.Value.Date
            .StaffEntered = ClsUser.sUserCode
            .DateEntered = System.DateTime.Today
            .Save()
        End With
        clHistLog = Nothing
    End Sub

#Region "Register Update Control"

    ''' <summary>
    ''' Once the modal PSC control form closes, the documents and the e-log button are refreshed to
    ''' reflect anything it changed.
    ''' </summary>
    Private Sub rbtn_PSCReg_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_PSCReg.Click
        Dim oRF As New frmPSCControl(General_SelectedClient.RefNo, General_SelectedClient.ClientName, HasPSCsForReport())
        oRF.ShowDialog()
        oRF.Dispose()
        Call ShowDocuments()
        Call UpdateView_eLogButton()

    End Sub

    Private Sub rbtn_PSCLogs_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_PSCLogs.Click
        Dim oRF As New frmPSCRegisterLog(General_SelectedClient.RefNo)
        oRF.ShowDialog()
        oRF.Dispose()
    End Sub

    ''' <summary>
    ''' The register counts as empty only when the company has no stored active statement and the
    ''' grids show no current PSC and no open statement. OrElse skips the grid searches once an
    ''' earlier check is true.
    ''' </summary>
    Private Function PSCRegisterEmpty() As Boolean
        Dim bEmpty As Boolean = True

        If clsConditionManager.HasActiveCompanyStatement(General_SelectedClient.RefNo) OrElse
        Me.HasPSCs OrElse
        Me.HasPSCStatements Then
            bEmpty = False
        End If

        PSCRegisterEmpty = bEmpty
    End Function

    ''' <summary>
    ''' Replaces the company statement with an unidentified-PSC one. Any active statement is given
    ''' today as its end date and reset, then a new history line is saved. On success, a change-log
    ''' row is saved and the two records are linked. Returns False on any exception, after showing
    ''' it in a message box.
    ''' </summary>
    Private Function AddUnidentifiedPSC(Optional ByVal bFromDownload As Boolean = False) As Boolean

        Dim bOk As Boolean = False
        Dim o As New ClientManager_BLL.PSC_QS_HistoryLine
        Dim pc As New ClientManager_BLL.clsPSCChangeRow

        Try
            'Does the client have an active company statement 
            If clsConditionManager.HasActiveCompanyStatement(General_SelectedClient.RefNo) Then
                clsConditionManager.SetCurrentPSCCompanyStatementDateTo(General_SelectedClient.RefNo, System.DateTime.Today, ClsUser.sUserCode)
                clsConditionManager.ResetCompanyPSCStatement(General_SelectedClient.RefNo)
            End If


            o.ConditionOrdinal = 6
            o.PSCType = 4
            o.ConditionType = ConditionType.Company_Statement
            o.DateFrom = Date.Today()
            o.Active = True
            o.CVOfficerRefNo = 0
            o.StatementOrdinal = Statement_CompanyStatement.Unidentified_PSC
            o.CompanyRefNo = General_SelectedClient.RefNo
            o.StaffEntered = ClsUser.sUserCode
            o.DateEntered = Date.Today()


            bOk = o.Save()

            If bOk Then
                'Retrive RefNo of SaveType
                Dim iGetLastRefNoFromPSCQSLog As Integer = o.GetLastRefNo_FromPSCQSLogForCompany(General_SelectedClient.RefNo)

                pc.CompanyKey = General_SelectedClient.RefNo
                pc.PSCRowType = 2

                pc.NotificationRow = False
                pc.StatementType = "Statement"

                ' Status comes from a translation of fixed ordinals, and its short statement text
                ' is then looked up for the change row.
                pc.Status = clsConditionManager.TranslateStatement_OrdinalToRefNo(4, 3, 6, 1)
                pc.Statement = clsConditionManager.GetCHShortStatement(pc.Status, True)


                pc.DateChanged = Date.Today()

                bOk = pc.Save()

                Dim iGetLastUnidentifiedRefNoFromPSCChangeLog As Integer = pc.GetLastUnidentifiedRefNoFromPSCChangeLog(
                                                                            General_SelectedClient.RefNo)

                ' The link is written before bOk is checked; if the change row did not save, the
                ' new history line is deleted by its RefNo and False is returned.
                pc.UpdatePSCQSLogWithChangeLogID(iGetLastRefNoFromPSCQSLog,
                                                 iGetLastUnidentifiedRefNoFromPSCChangeLog)

                If Not bOk Then
                    clsConditionManager.DeletePSCStatement(o.RefNo)
                End If



                ' Ticking cb_PSCEventChange is skipped when the call comes from a download.
                If Not bFromDownload Then
                    cb_PSCEventChange.Checked = True
                End If

            End If

        Catch ex As Exception
            bOk = False
            MsgBox(ex.Message, vbCritical, "Add Unidentified PSC")
        End Try



        Return bOk
    End Function

    ''' <summary>
    ''' Clears the date by setting Date.MinValue and flagging it null. Because IsNullDate is already
    ''' True, the limit check below is passed over and ErrorProvider1 keeps whatever message it had.
    ''' </summary>
    Private Sub cc_DateFrom_NoneButtonClick(sender As Object, e As EventArgs) Handles cc_DateFrom.NoneButtonClick

        cc_DateFrom.Value = Date.MinValue
        cc_DateFrom.IsNullDate = True

        Dim dt As DateTime = cc_DateFrom.Value
        Dim dtLimit As DateTime = CDate("2016-04-06")
        If Not cc_DateFrom.IsNullDate Then
            If dt < dtLimit Then
                ErrorProvider1.SetError(cc_DateFrom, "The date this statement is valid from cannot be before 06/04/2016")
                Exit Sub
            Else
                ErrorProvider1.SetError(cc_DateFrom, String.Empty)
            End If
        End If
    End Sub

#End Region

End Class
