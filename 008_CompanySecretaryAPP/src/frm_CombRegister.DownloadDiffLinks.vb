' Resolves the rows of the download-difference grids for officers and members, PSCs and share
' classes. Clicking a link opens either an edit form for a matching register record or a selection
' or creation form for a new one, and each click ends by refreshing the person-based grids. When
' IsLanviriaType is set, each handler first compares the downloaded company type with the form's
' company type and stops if they differ. ShowDownload_ShareCapital builds share classes from the
' downloaded statement of capital, records the unmatched ones as "New Share" breakdowns in
' oCHDownload, and binds the share entries to the grid that the share link handler works from.
Imports ClientManager_BLL
Imports Janus.Windows.GridEX
Imports ClientManager_BLL.ClsShareList
Imports ClientManager_DAL
Imports CompanySecretary_APP.CHFiler

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

#Region " Variable Decalration "
    ''' <summary>
    ''' Initialize new variables
    ''' </summary>
    ''' <remarks></remarks>


#End Region

#Region " Helper method for downloaded Officer, pscs and shares from CH "
    ''' <summary>
    ''' Acts only when a column is current and the current row is a data record, so clicks on group
    ''' or header rows do nothing.
    ''' </summary>
    Private Sub grdOfficerDownloadDiffs_LinkClicked(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grdOfficerDownloadDiffs.LinkClicked
        'Initialize New Local variables
        Dim lstShrBrk As New List(Of CHDownloadBreakdown)
        If Me.grdOfficerDownloadDiffs.CurrentColumn IsNot Nothing AndAlso grdOfficerDownloadDiffs.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then


            ' Compares the two company types without regard to case. On a mismatch the click is
            ' refused, so no officer is added while the company type disagrees with the download.
            If oCHDownload.IsLanviriaType AndAlso oCHDownload.oAR_CH_CompanyDetails.CompanyType.ToLower <> Me.MCompanyType.Value.ToString.ToLower Then

                ' One mismatch is allowed: the download says "private company limited by guarantee
                ' (exempt)" while the form says "charity incorporated". Both parts are evaluated,
                ' and both must be true for the click to proceed.
                Dim fCharity As Boolean = oCHDownload.oAR_CH_CompanyDetails.CompanyType.ToLower = "private company limited by guarantee (exempt)" And Me.MCompanyType.Value.ToString.ToLower = "charity incorporated"


                If Not fCharity Then

                    MessageBox.Show("Before adding officers, pscs or shares to the company record, we notice that the Company Type field does not match the download value. Please correct this before continuing.", "Download Validation", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    ' Runs the company type validation handler directly, with no sender or
                    ' arguments, before leaving. This returns the user to the field that must be
                    ' corrected.
                    Me.MCompanyType_Validating(Nothing, Nothing)
                    Exit Sub

                End If


            End If

            ' Only the viewdiffs link acts. The text shown in that cell decides whether an
            ' existing officer is opened or a new one is created.
            If e.Column.Key = "viewdiffs" Then

                ' in the future when we load an officer, there may be multiple downloadbreakdown
                If grdOfficerDownloadDiffs.CurrentRow.Cells("viewdiffs").Text = "View Officer" OrElse grdOfficerDownloadDiffs.CurrentRow.Cells("viewdiffs").Text = "View Member" Then
                    ' The row's DataRow is the breakdown object bound to this grid, so no lookup
                    ' is needed to get it.
                    Dim oDownloadBreakdown As CH_OfficerDownload_Breakdown = grdOfficerDownloadDiffs.CurrentRow.DataRow
                    lstShrBrk.Add(oDownloadBreakdown)
                    ' GetGridRowIndex gives the position of the matching record in GrdOfficers.
                    ' LoadOfficer receives that row, a one-item breakdown list and the breakdown's
                    ' recorded changes.
                    Dim rOfficer As GridEXRow = GrdOfficers.GetRow(oDownloadBreakdown.GetGridRowIndex)
                    Call LoadOfficer(rOfficer, lstShrBrk, oDownloadBreakdown.DownloadChanges)

                End If

                ' The Add branch builds no officer itself. It hands the downloaded officer to the
                ' selection form, which creates it.
                If grdOfficerDownloadDiffs.CurrentRow.Cells("viewdiffs").Text = "Add Officer" OrElse grdOfficerDownloadDiffs.CurrentRow.Cells("viewdiffs").Text = "Add Member" Then
                    Dim oDownloadBreakdown As CH_OfficerDownload_Breakdown = grdOfficerDownloadDiffs.CurrentRow.DataRow
                    Dim oOfficer As AR_Officer = oDownloadBreakdown.AssociatedObject
                    'Load selection form : 10/01/2013
                    'Perform Record filter 

                    Dim arrColumns() As String = {"Company Limited By Shares", "Company Limited By Guarantee", "LLP", "Charity Unincorporated", "Charity Incorporated", "Charitable Trust", "Trust"}
                    ' OfficerIsCorporate is a string compared with "TRUE". Corporate officers get
                    ' a selection list limited to the organisation types in arrColumns. The Else
                    ' branch uses the same list negated, so it shows all other types.
                    If oOfficer.OfficerIsCorporate = "TRUE" Then

                        Try

                            Dim fSelection As New FrmSelection

                            fSelection.GRDSelection.RemoveFilters()

                            Dim Col As GridEXColumn = fSelection.GRDSelection.RootTable.Columns("TYPE")
                            ' The In condition keeps only selection rows whose TYPE is one of the
                            ' organisation types in arrColumns.
                            Dim oCond As New GridEXFilterCondition(Col, ConditionOperator.[In], arrColumns)

                            ' The same type restriction in text form, passed to the selection form
                            ' through FilterText next to the grid condition.
                            Dim strFilter As String = "[Type] IN ('Company Limited by Shares', 'Company limited by Guarantee', 'LLP', 'Charity Unincorporated', 'Charity Incorporated', 'Charitable Trust', 'Trust')"

                            ' If a client with the officer's name is found, the type condition and
                            ' an exact NAME match are grouped into one composite condition, so the
                            ' list opens narrowed to that client. Otherwise only the type
                            ' condition applies.
                            If (fClientManager.FindClientFromName(oOfficer.OfficerName)) Then
                                Dim ColName As GridEXColumn = fSelection.GRDSelection.RootTable.Columns("NAME")
                                Dim oCond1 As New GridEXFilterCondition(ColName, ConditionOperator.Equal, oOfficer.OfficerName)
                                Dim ofltCond As New GridEXFilterCondition
                                ofltCond.AddCondition(oCond)
                                ofltCond.AddCondition(oCond1)
                                fSelection.GRDSelection.RootTable.FilterCondition = ofltCond
                            Else
                                fSelection.GRDSelection.RootTable.FilterCondition = oCond
                            End If

                            fSelection.FilterText = strFilter

                            ' WithCSJob is set only when isCoSecAdded is true and the licence is
                            ' active.
                            fSelection.WithCSJob = (isCoSecAdded And COSEC_License.Active)
                            fSelection.Is_LLP = Is_LLP

                            fSelection.Is_Download = Is_Download
                            fSelection.Is_Guarantee = Is_Guarantee
                            ' CREATE_OFFICER mode, together with pOfficer carrying the downloaded
                            ' officer, tells the selection form to create a new officer from that
                            ' data.
                            fSelection.Mode = FrmSelection.Modes.CREATE_OFFICER
                            fSelection.pOfficer = oOfficer
                            ' The form is modal, so disposal waits until the user closes it.
                            fSelection.ShowDialog()
                            fSelection.Dispose()
                            fSelection = Nothing

                        Catch ex As Exception

                            ' Any error is only shown to the user. Control then continues to the
                            ' grid refresh below.
                            MessageBox.Show(ex.Message)

                        End Try

                    Else


                        Try

                            Dim fSelection As New FrmSelection

                            fSelection.GRDSelection.RemoveFilters()

                            Dim Col As GridEXColumn = fSelection.GRDSelection.RootTable.Columns("TYPE")
                            ' NotIn gives the complement of the corporate branch, so only types
                            ' outside the organisation list appear for an individual.
                            Dim oCond As New GridEXFilterCondition(Col, ConditionOperator.NotIn, arrColumns)

                            Dim strFilter As String = "[Type] NOT IN ('Company Limited by Shares', 'Company limited by Guarantee', 'LLP', 'Charity Unincorporated', 'Charity Incorporated', 'Charitable Trust', 'Trust')"

                            ' For individuals the lookup is by surname, though it is given the
                            ' full OfficerName. The filtering that follows matches the corporate
                            ' branch.
                            If (fClientManager.FindClientFromSurname(oOfficer.OfficerName)) Then
                                Dim ColName As GridEXColumn = fSelection.GRDSelection.RootTable.Columns("NAME")
                                Dim oCond1 As New GridEXFilterCondition(ColName, ConditionOperator.Equal, oOfficer.OfficerName)
                                Dim ofltCond As New GridEXFilterCondition
                                ofltCond.AddCondition(oCond)
                                ofltCond.AddCondition(oCond1)
                                fSelection.GRDSelection.RootTable.FilterCondition = ofltCond
                            Else
                                fSelection.GRDSelection.RootTable.FilterCondition = oCond
                            End If
                            fSelection.FilterText = strFilter

                            fSelection.WithCSJob = (isCoSecAdded And COSEC_License.Active)
                            fSelection.Is_LLP = Is_LLP

                            fSelection.Is_Download = Is_Download
                            fSelection.Is_Guarantee = Is_Guarantee
                            'Open selection form in create officer mode
                            fSelection.Mode = FrmSelection.Modes.CREATE_OFFICER

                            fSelection.pOfficer = oOfficer
                            fSelection.ShowDialog()
                            fSelection.Dispose()
                            fSelection = Nothing

                        Catch ex As Exception

                            MessageBox.Show(ex.Message)

                        End Try

                    End If

                End If

                ' Runs after every viewdiffs click, whichever branch was taken, so the grids show
                ' any officer added or edited.
                Call RefreshPersonBasedGrids(False, False, False)

            End If

        End If

    End Sub
    ''' <summary>
    ''' Handles the PSC difference grid. Unlike the officer handler, it requires only that the
    ''' current row exists, not that it is a record row.
    ''' </summary>
    Private Sub grdPSCDownloadDiff_LinkClickedByPass(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grdPSCDownloadDiffs.LinkClicked
        'code to load PSC selection form

        If Me.grdPSCDownloadDiffs.CurrentColumn IsNot Nothing AndAlso Me.grdPSCDownloadDiffs.CurrentRow IsNot Nothing Then


            ' The type check here has no charity exception. Any case-insensitive mismatch stops
            ' the click.
            If oCHDownload.IsLanviriaType AndAlso oCHDownload.oAR_CH_CompanyDetails.CompanyType.ToLower <> Me.MCompanyType.Value.ToString.ToLower Then
                MessageBox.Show("Before adding officers, PSCs or shares to the company record, we notice that the company field does not match the download value. Please correct this before continuing.", "Download Validation", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Me.MCompanyType_Validating(Nothing, Nothing)
                Exit Sub

            End If
            ' Add Existing PSC (action2) takes the PSC from the existing clients of its name, as Add PSC does from the list.
            If e.Column.Key = "viewdiffs" OrElse (e.Column.Key = "action2" AndAlso Me.grdPSCDownloadDiffs.CurrentRow.Cells("action2").Text = "Add Existing PSC") Then


                ' WARNING marks a PSC type that cannot be added. The user is only informed, and no
                ' record is changed.
                If Me.grdPSCDownloadDiffs.CurrentRow.Cells("viewdiffs").Text = "WARNING" Then
                    MsgBox("The PSC Type Legal Person (Corporate Sole) is not currently supported by Practice Manager.", MsgBoxStyle.Information, "PSC Legal Person")
                ElseIf Me.grdPSCDownloadDiffs.CurrentRow.Cells("viewdiffs").Text = "View PSC" Then
                    ' For an existing PSC, the AssociatedObject is a DataRow. Its OfficerKey is
                    ' matched against the CVOfficerID of each grd_PSCs row, and the first match is
                    ' loaded. If no row matches, drPSC is still Nothing when it is passed to
                    ' LoadPSC.
                    Dim oPSCDownload As CH_PSCDownload_Breakdown = grdPSCDownloadDiffs.CurrentRow.DataRow
                    Dim oDB = DirectCast(oPSCDownload.AssociatedObject, System.Data.DataRow)
                    Dim drPSC As Janus.Windows.GridEX.GridEXRow
                    For Each drItmPSC As Janus.Windows.GridEX.GridEXRow In Me.grd_PSCs.GetDataRows()
                        If drItmPSC.Cells("CVOfficerID").Value = oDB("OfficerKey") Then
                            drPSC = drItmPSC
                            Exit For
                        End If
                    Next
                    Call LoadPSC(drPSC, oPSCDownload)

                Else
                    ' Level-statement rows describe no person, so they go to AddUnidentifiedPSC
                    ' instead of the officer selection route.
                    If grdPSCDownloadDiffs.CurrentRow.Cells("PSCType").Value = "PSCLevelStatement" Then

                        Call AddUnidentifiedPSC(True)

                    Else
                        Dim oPSCDownload As CH_PSCDownload_Breakdown = grdPSCDownloadDiffs.CurrentRow.DataRow
                        Dim oDB = DirectCast(oPSCDownload.AssociatedObject, System.Data.DataRow)

                        ' DateChanged on the row comes from the register's last made-up date. If
                        ' that date is null or not a date, today is used. If it falls before the
                        ' fixed cutoff in the code, the cutoff is used. Otherwise the made-up date
                        ' itself is used. For example, a made-up date one year before the cutoff
                        ' gives the cutoff.
                        If tbl_CombinedRegister(0).IsLast_AR_MadeUpToNull OrElse Not IsDate(tbl_CombinedRegister(0).Last_AR_MadeUpTo) Then
                            oDB("DateChanged") = Now.Date
                        Else
                            If CDate(tbl_CombinedRegister(0).Last_AR_MadeUpTo) < #4/6/2016# Then
                                oDB("DateChanged") = #4/6/2016#
                            Else
                                oDB("DateChanged") = tbl_CombinedRegister(0).Last_AR_MadeUpTo
                            End If
                        End If
                        ' DateChanged is written before the row is passed to CreatePSCOfficer and
                        ' Launch_Selection, so both receive the updated row.
                        Dim oNewPSC As AR_Officer = CreatePSCOfficer(oDB)

                        ' Both keys start at zero. The check after Launch_Selection treats zero in
                        ' either key as no PSC created.
                        Dim npOfficerKey As Long
                        Dim npPersonKey As Long
                        Try
                            ' Add Existing PSC (action2) calls the overload without the breakdown.
                            ' The viewdiffs link also passes oPSCDownload.
                            If e.Column.Key = "action2" Then
                                Call Launch_Selection(oNewPSC, oDB, npOfficerKey, npPersonKey)
                            Else
                                Call Launch_Selection(oNewPSC, oDB, oPSCDownload, npOfficerKey, npPersonKey)
                            End If
                            ' Only when both keys are non-zero and the form is in download mode
                            ' are the new keys written into the row and a change-log row inserted.
                            If npOfficerKey <> 0 AndAlso npPersonKey <> 0 Then
                                'code to create new psc officer (review if download -type)
                                If Is_Download Then

                                    oDB("OfficerKey") = npOfficerKey
                                    oDB("PersonKey") = npPersonKey

                                    'Added for CT-112
                                    If String.IsNullOrEmpty(tb_Last_AR_MadeUpTo.Text) OrElse Not IsDate(tb_Last_AR_MadeUpTo.Text) Then
                                        ' The log date comes from the last made-up date text box
                                        ' when it holds a valid date, and falls back to today.
                                        ' This differs from DateChanged above, which reads the
                                        ' register table.
                                        CHFiler_PSCCompanyDownloadManager.InsertCompaniesHouseChangeLogRow(oDB, Today.Date)
                                    Else
                                        CHFiler_PSCCompanyDownloadManager.InsertCompaniesHouseChangeLogRow(oDB, CDate(tb_Last_AR_MadeUpTo.Text))
                                    End If
                                End If
                            End If
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try

                    End If

                End If

            End If

            ' The PSC breakdown list is cleared after every handled click, whichever branch ran,
            ' before the grids are refreshed.
            oCHDownload.ClearPSCDownloadBreakdownList()

            Call RefreshPersonBasedGrids(False, False, False)

        End If

    End Sub
    ''' <summary>
    ''' Finds the officer in ls_Cosec_Officers whose CVOfficerID equals the current GrdOfficers
    ''' row's value. In download mode it returns the first "Existing Officer" breakdown whose
    ''' associated officer has the same ID. In every other case the function returns Nothing.
    ''' </summary>
    Private Function GetGridOfficerRow_DownloadDifferences() As CH_OfficerDownload_Breakdown
        'intialise new object
        Dim oOfficer As AR_Officer

        Dim col As GridEXColumn = Me.GrdOfficers.RootTable.Columns("viewdiff")

        If Me.GrdOfficers.CurrentColumn IsNot Nothing Then
            'loops the current row and returns share class
            For Each comp As AR_Officer In Me.ls_Cosec_Officers


                If Me.GrdOfficers.GetValue("CVOfficerID") = comp.Officer_CVOfficerID Then
                    oOfficer = comp
                    Exit For

                End If
            Next

            If Is_Download AndAlso oOfficer IsNot Nothing Then
                'loops download breakdown and returns matching row where download difference row's associated object matches officer object
                For Each oDownloadBreakdown As CHDownloadBreakdown In oCHDownload.DownloadBreakdownList
                    ' Checking Section first means the cast to CH_OfficerDownload_Breakdown is
                    ' applied only to officer entries of the shared breakdown list.
                    If oDownloadBreakdown.Section = "Existing Officer" Then


                        Dim oCHOf As CH_OfficerDownload_Breakdown = oDownloadBreakdown
                        If oCHOf.AssociatedObject IsNot Nothing AndAlso oCHOf.AssociatedObject.Officer_CVOfficerID = oOfficer.Officer_CVOfficerID Then
                            Return oDownloadBreakdown
                        End If

                    End If

                Next

            End If


        End If


    End Function


    ''' <summary>
    ''' Uses the same pattern for share classes. The class in the current GrdShareType row is
    ''' matched by name to m_lstCosecShareCapital, then to an "Existing Share" breakdown with the
    ''' same ShareClass. Nothing is returned when no breakdown matches.
    ''' </summary>
    Private Function GetShareCapital_DownloadDifferences() As CH_ShareCapitalDownload_Breakdown
        'intialise new object
        Dim oOfficer As ShareClass

        Dim col As GridEXColumn = Me.GrdOfficers.RootTable.Columns("viewdiff")

        If Me.GrdShareType.CurrentColumn IsNot Nothing Then
            'loops the current row and returns share class
            For Each comp As ShareClass In Me.m_lstCosecShareCapital

                If Me.GrdShareType.GetValue("class") = comp.sClass Then
                    oOfficer = comp
                    Exit For

                End If
            Next
            'loops download breakdown and returns matching row where download difference row's associated object matches officer object
            If Is_Download Then
                For Each oDownloadBreakdown As CHDownloadBreakdown In oCHDownload.DownloadBreakdownList
                    If oDownloadBreakdown.Section = "Existing Share" Then
                        Dim oCHShareCapital As CH_ShareCapitalDownload_Breakdown = oDownloadBreakdown
                        If oCHShareCapital.AssociatedObject IsNot Nothing AndAlso oCHShareCapital.ShareClass = oOfficer.sClass Then
                            Return oDownloadBreakdown
                        End If
                    End If

                Next


            End If

        End If


    End Function


    ''' <summary>
    ''' m_lstSharesDownload is rebuilt from scratch on each call. Breakdowns are added to
    ''' oCHDownload, and the share difference grid is rebound at the end.
    ''' </summary>
    Private Sub ShowDownload_ShareCapital(Optional ByVal ReverseCall As Boolean = False)


        Dim osharecls As ShareClass
        Dim lstofficer As New List(Of ShareClass)

        m_lstSharesDownload = New List(Of ShareClass)

        ' If there is no company data or no statement of capital, nothing is parsed. The view
        ' setup and grid binding below still run.
        If oCHDownload.pCompanyData IsNot Nothing AndAlso oCHDownload.pCompanyData.StatementOfCapital IsNot Nothing Then

            For Each SCR As CHFilerClasses.StatementOfCapitalTypeCapital In oCHDownload.pCompanyData.StatementOfCapital

                If SCR.Shares IsNot Nothing Then
                    For Each Scrshares In SCR.Shares
                        'Create New Object Var
                        'Add class as new object to List
                        osharecls = New ShareClass

                        ' Downloaded classes carry Refno -1. The non-existing branch of
                        ' LoadShareForm passes this on as lRefno.
                        osharecls.Refno = -1
                        ' Nominal value per share is the aggregate nominal value divided by the
                        ' share count. For example, 100 over 1000 shares gives 0.1. With zero
                        ' shares, the Double division gives infinity or NaN rather than an error.
                        osharecls.NominalValue = CDbl(CDbl(Scrshares.AggregateNominalValue) / CDbl(Scrshares.NumShares))
                        osharecls.sClass = Scrshares.ShareClass
                        osharecls.sCurrency = SCR.ShareCurrency.ToString()
                        osharecls.AuthSharecapital = CDbl(Scrshares.NumShares)
                        ' Missing prescribed particulars become an empty string, so Voting is
                        ' never Nothing.
                        osharecls.Voting = IIf(Scrshares.PrescribedParticulars Is Nothing, "", Scrshares.PrescribedParticulars)
                        ' Every downloaded class is kept in m_lstSharesDownload, whether or not
                        ' the company already holds it.
                        m_lstSharesDownload.Add(osharecls)


                        'Check if class is already in the company's share capital list
                        Dim findcls As ShareClass
                        If Me.m_lstCosecShareCapital IsNot Nothing AndAlso Me.m_lstCosecShareCapital.Count > 0 Then
                            ' Looks up an existing class by exact class name. An empty or missing
                            ' company share list counts as no match.
                            findcls = Me.m_lstCosecShareCapital.Find(Function(p) p.sClass = Scrshares.ShareClass)
                        Else
                            findcls = Nothing
                        End If


                        'ADD NEW RECORD INDICATOR
                        If findcls Is Nothing Then

                            ' Only unmatched classes get a "New Share" breakdown here. This method
                            ' adds no "Existing Share" entries; the grid binds whatever the
                            ' breakdown list already holds.
                            lstofficer.Add(osharecls)

                            Dim CHShareBrk As New CH_ShareCapitalDownload_Breakdown
                            CHShareBrk.AssociatedObject = osharecls
                            CHShareBrk.Section = "New Share"


                            CHShareBrk.ShareClass = osharecls.sClass
                            CHShareBrk.ShareCapital = osharecls.AuthSharecapital.ToString


                            oCHDownload.AddDownloadBreakdown(CHShareBrk)

                        End If


                    Next

                End If

            Next

        End If

        SetDownloadViewShareCapital()

        ' Keeps only the share sections of the shared breakdown list, so officer and PSC entries
        ' stay out of this grid.
        Dim lstsharediff As List(Of CHDownloadBreakdown) = _
             (From ShrBrk As CHDownloadBreakdown In oCHDownload.DownloadBreakdownList Where ShrBrk.Section = "New Share" Or ShrBrk.Section = "Existing Share").ToList

        Me.grdShareCapitalDownloadDiffs.DataSource = lstsharediff

    End Sub



    ''' <summary>
    ''' Sets the link text from Section and colours it green. The link handler branches on Section,
    ''' not on this text.
    ''' </summary>
    Private Sub grdShareCapitalDownloadDiffs_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grdShareCapitalDownloadDiffs.FormattingRow

        Dim forecolor As New Janus.Windows.GridEX.GridEXFormatStyle()
        forecolor.ForeColor = Color.Green
        If e.Row.Cells("Section").Value = "New Share" Then
            e.Row.Cells("viewdiffs").Text = "Add Share"
        Else
            e.Row.Cells("viewdiffs").Text = "View Share"
        End If

        e.Row.Cells("viewdiffs").FormatStyle = forecolor


    End Sub

    ''' <summary>
    ''' This overload fills the form's controls directly from the share class in the first
    ''' breakdown. Any further breakdowns are passed through the list unused here.
    ''' </summary>
    Private Sub LoadShareForm(ByVal lstShrBrk As List(Of CHDownloadBreakdown))
        'load frm_ShareclassNew form and call with new records
        Dim fshare As New Frm_ShareClassNew
        Dim ShrCapDownload_brk As CH_ShareCapitalDownload_Breakdown = lstShrBrk(0)
        Dim oShare As ShareClass = ShrCapDownload_brk.AssociatedObject
        fshare.lRefno = oShare.Refno
        fshare.txtClass.Text = oShare.sClass
        With fshare
            .txtAuthShare.Text = oShare.AuthSharecapital.ToString
            .txtNominalVal.Text = oShare.NominalValue.ToString
            .edVotingRights.Text = oShare.Voting
            .cboShare.SelectedValue = oShare.ShareType
            .MCombo.Value = oShare.sCurrency
            .ShareCapitalDownloadBreakdown = lstShrBrk
            .DownloadDifferences = ShrCapDownload_brk.DownloadChanges
            .IsDownload = Is_Download
            .ShowDialog()
        End With
        fshare.Dispose()
    End Sub

    ''' <summary>
    ''' This overload passes the share class object, the selected client and a caller-supplied
    ''' refno, instead of filling controls.
    ''' </summary>
    Private Sub LoadShareForm(ByVal lstShrBrk As List(Of CHDownloadBreakdown), ByVal lrefno As Long)
        'load frm_ShareclassNew form and call with new records
        Dim fshare As New Frm_ShareClassNew
        Dim ShrCapDownload_brk As CH_ShareCapitalDownload_Breakdown = lstShrBrk(0)
        Dim oShare As ShareClass = ShrCapDownload_brk.AssociatedObject
        With fshare
            .ShareCapitalDownloadBreakdown = lstShrBrk
            .DownloadDifferences = ShrCapDownload_brk.DownloadChanges
            .IsDownload = Is_Download
            .ShareCapitalDownload = oShare
            .lClientId = General_SelectedClient.RefNo
            .lRefno = lrefno
            .ShowDialog()

        End With
        fshare.Dispose()
    End Sub

    ''' <summary>
    ''' Calls that pass True or False bind to this Boolean overload, not to the Long refno overload.
    ''' Existing shares take their refno from the grid, and new ones keep the downloaded class's
    ''' Refno.
    ''' </summary>
    Private Sub LoadShareForm(ByVal lstShrBrk As List(Of CHDownloadBreakdown), ByVal bExisting As Boolean)
        'load frm_ShareclassNew form and call with new records

        Dim fshare As New Frm_ShareClassNew
        'objects
        Dim ShrCapDownload_brk As CH_ShareCapitalDownload_Breakdown = lstShrBrk(0)
        Dim oShare As ShareClass = ShrCapDownload_brk.AssociatedObject
        With fshare

            If bExisting Then 'if existing share capital then get refno from grid
                Dim lrefno As Long
                ' Matches the grid's class to the downloaded class after trimming and upper-casing
                ' both. If no row matches, lrefno stays 0.
                For Each GRDSHR As GridEXRow In Me.GrdShareType.GetDataRows
                    If GRDSHR.Cells("class").Value.ToString.ToUpper.Trim = oShare.sClass.ToUpper.Trim Then
                        lrefno = GRDSHR.Cells("ref_no").Value
                        Exit For
                    End If
                Next

                .ShareCapitalDownloadBreakdown = lstShrBrk
                .DownloadDifferences = ShrCapDownload_brk.DownloadChanges
                .IsDownload = Is_Download
                .ShareCapitalDownload = oShare
                ' Only the existing branch sets lClientId.
                .lClientId = General_SelectedClient.RefNo
                .lRefno = lrefno

            Else
                .lRefno = oShare.Refno
                .ShareCapitalDownloadBreakdown = lstShrBrk
                .DownloadDifferences = ShrCapDownload_brk.DownloadChanges
                .IsDownload = Is_Download
                .ShareCapitalDownload = oShare

            End If
            .ShowDialog()

        End With
        fshare.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the share form for the clicked difference. New shares also request a refresh of the
    ''' share grid.
    ''' </summary>
    Private Sub grdShareCapitalDownloadDiffs_LinkClicked(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grdShareCapitalDownloadDiffs.LinkClicked
        'Initialize New Local variables
        Dim lstShrBrk As New List(Of CHDownloadBreakdown)
        Dim osharedownload As CH_ShareCapitalDownload_Breakdown
        Dim brefreshgrid As Boolean = False
        If Me.grdShareCapitalDownloadDiffs.CurrentColumn IsNot Nothing AndAlso Me.grdShareCapitalDownloadDiffs.CurrentRow IsNot Nothing Then

            ' Any company type mismatch blocks the share action. There is no charity exception
            ' here.
            If oCHDownload.IsLanviriaType AndAlso oCHDownload.oAR_CH_CompanyDetails.CompanyType.ToLower <> Me.MCompanyType.Value.ToString.ToLower Then

                MessageBox.Show("Before adding officers, PSCs or shares to the company record, we notice that the company field does not match the download value. Please correct this before continuing.", "Download Validation", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Me.MCompanyType_Validating(Nothing, Nothing)
                Exit Sub

            End If

            If e.Column.Key = "viewdiffs" Then
                osharedownload = Me.grdShareCapitalDownloadDiffs.CurrentRow.DataRow
                lstShrBrk.Add(osharedownload)
                ' An existing share opens with the refno of the matching grid row. A new share
                ' opens with Refno -1 and sets brefreshgrid, which becomes the second argument of
                ' RefreshPersonBasedGrids.
                If osharedownload.Section = "Existing Share" Then
                    LoadShareForm(lstShrBrk, True)
                Else
                    LoadShareForm(lstShrBrk, False)
                    brefreshgrid = True
                End If

                Call RefreshPersonBasedGrids(False, brefreshgrid, False)
                ' The download panel is closed after the form returns, whichever branch ran.
                OpenAndCloseDownloadPanel(False)

            End If

        End If

    End Sub

#End Region
End Class
