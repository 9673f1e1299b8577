' Saves the person maintenance form and drives its share-allocation grid, title, nationality and
' country lists. SaveData branches on PersonKey: a zero key inserts the person and then officer or
' link rows chosen by the form's mode. A nonzero key fixes PSC condition 4, updates the person
' through UpdatePerson, renames client ID links and updates the officer link and its type. Both
' branches then write PSC history or ceased entries when a PSC is involved, and clear
' bJointChanged. Share dialogs are set up through FrmShareAllocation before ShowDialog, and
' LoadShareClassGrid rebinds the grid afterwards.
Imports ClientManager_BLL
Imports clsFullAuditReport_BLL
Imports Janus.Windows.GridEX


Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters: the person row is created or updated before any officer work, so
    ''' CreateNewOfficer and UpdateOfficer run after PersonKey has been handled. The PSC step and
    ''' the bJointChanged reset at the end run on both the insert and the update path.
    ''' </summary>
    Public Sub SaveData()

        ' A zero PersonKey is treated as a person not yet saved, so this branch inserts rather
        ' than updates.
        If Me.PersonKey = 0 Then
            Me.CreateNewPerson()
            ' The non-download path picks tabs and creates the officer link by mode; the download
            ' path below always creates the officer link and may add a PSC.
            If Me.Is_Download = False Then
                ' setup tabs
                ' create officer or shareholder according to modes - will require database setup.
                ' determined by me.modes setting
                Select Case Me._MyMode
                    ' The shares tab is shown for shareholders; with no officer key yet, the
                    ' person tab stays selected, otherwise the share tab opens.
                    Case Modes.SHAREHOLDER
                        Me.UiLinks.TabPages("UIShares").TabVisible = True
                        If Me._OfficerKey = 0 Then
                            Me.UiLinks.SelectedTab = Me.UiTabPerson
                        Else
                            Me.UiLinks.SelectedTab = Me.UiTabShare
                        End If
                        Me.CreateNewOfficer(False)
                    Case Modes.OFFICER, Modes.CHARITYOFFICER, Modes.PSC
                        ' Officer, charity officer and PSC modes share one tab page; only its
                        ' caption changes, "PSC" for PSC mode and "Officer" for the others.
                        If Me._MyMode = Modes.PSC Then
                            Me.UiLinks.TabPages("UIOfficer").Text = "PSC"
                        Else
                            Me.UiLinks.TabPages("UIOfficer").Text = "Officer"
                        End If
                        Me.UiLinks.TabPages("UIOfficer").TabVisible = True
                        Me.UiLinks.SelectedTab = Me.UiTabOfficer
                        Me.CreateNewOfficer(False)
                    ' Partnership members and trustees have the shares tab hidden.
                    Case Modes.PARTNERSHIPMEMBER, Modes.TRUSTEE
                        Me.UiLinks.TabPages("UIShares").TabVisible = False
                        Me.UiLinks.SelectedTab = Me.UiTabPerson
                        Me.CreateNewOfficer(False)

                End Select
            Else
                ' create office if required then setup officer tab
                Me.CreateNewOfficer(False)
                ' A second, PSC officer is created only when PSCAdditional is requested and no PSC
                ' key exists yet, so a save made after PSCKey is set does not add another.
                If (Me.PSCKey = 0 AndAlso Me.PSCAdditional) Then Me.CreateNewOfficer(True)
                ' For entities that are neither human nor LLP, the shares tab is hidden for
                ' guarantee companies and the Companies House tab follows _HasCSJob.
                If Me._IsHuman = False AndAlso Me._Is_LLP = False Then
                    ' corps should have shareholder (exceptions inaccounts soon)
                    ' off tab
                    Me.UiLinks.TabPages("UIShares").TabVisible = Not Me.Is_Guarantee
                    Me.UiLinks.TabPages("UICompaniesHouse").TabVisible = Me._HasCSJob
                End If
            End If

        Else

            ' update client store values
            ' if psc things are moving around and u need to update the condition 4 then do so and remove changelog rows

            ' first an update of condition 4... main concern is being seen to update an officer when the relavant changelog item has been checked and already updated on the officer record
            ' so - get the PSCKey
            Dim lPSCKey As Long
            ' The PSC row comes from a different place by mode: in PSC mode the form's own first
            ' CVofficers row is the PSC and OfficerKey is its key; otherwise PSCOrigin and PSCKey
            ' are used.
            Dim pscrow As ClientManager_DAL.ds_ClientManager.CVOfficersRow

            If Me._MyMode = Modes.PSC Then
                lPSCKey = Me.OfficerKey
                ' An empty officer table leaves pscrow as Nothing, which skips the condition 4
                ' check below.
                If Me.tbl_CVofficers.Rows.Count > 0 Then
                    pscrow = Me.tbl_CVofficers(0)
                Else
                    pscrow = Nothing
                End If
            Else
                lPSCKey = Me.PSCKey
                pscrow = Me.PSCOrigin
            End If

            ' Condition 4 is fixed only when the stored row has a nonzero condition 4 and the key
            ' is nonzero, the user has unchecked condition 4, and some other condition is now set.
            ' For example, stored PSCCondition4 = 2, box unchecked and cbo_Condition1 at index 1
            ' calls FixThisPSCsCondition4. With all three other conditions empty (combo index 0
            ' means no choice), nothing happens.
            If pscrow IsNot Nothing AndAlso Not pscrow.IsPSCCondition4Null AndAlso lPSCKey <> 0 AndAlso pscrow.PSCCondition4 <> 0 AndAlso Not Me.cb_Condition4.Checked Then
                If Me.cbo_Condition1.SelectedIndex > 0 OrElse Me.cbo_Condition2.SelectedIndex > 0 OrElse Me.cb_Condition3.Checked Then
                    ClientManager_BLL.clsPSCChangeManager.FixThisPSCsCondition4(lPSCKey)
                End If
            End If


            ' The person update runs after the condition 4 fix, so the fix has already been
            ' applied to the PSC record.
            Me.UpdatePerson()

            ' change any links if necessary
            ' most of the time this wont occur and we really should have a flag setting (maybe we will one day)
            If m_OldID <> Me.tb_Reference.Text.Trim Then
                ' m_OldID is compared with the trimmed reference text; when they differ,
                ' Update_ClientID is given the client's RefNo with the new and old IDs.
                ClientManager_BLL.clsReflection.Update_ClientID(General_SelectedClient.RefNo, Me.tb_Reference.Text.Trim, m_OldID, False, "")
            End If

            ' ALLROLES and CONTACT modes save only the person; the officer link is neither loaded
            ' nor created.
            If Me._MyMode <> Modes.ALLROLES AndAlso Me._MyMode <> Modes.CONTACT Then
                If Me._OfficerKey <> 0 Then
                    ' The first loaded Person row is passed to LoadOfficerDetails before the
                    ' officer type is read from tbl_CVofficers(0).
                    Dim row As ClientManager_DAL.ds_ClientManager.PersonRow = CType(Me._tbl_Person.Rows(0), ClientManager_DAL.ds_ClientManager.PersonRow)
                    LoadOfficerDetails(row) ' load officer details for existing officer

                    ' Trustee, shareholder, partnership member and PSC modes keep the stored
                    ' OfficerTypeID; all other modes recompute it with SetOfficerType.
                    Select Case Me._MyMode
                        Case Modes.TRUSTEE, Modes.SHAREHOLDER, Modes.PARTNERSHIPMEMBER, Modes.PSC
                        Case Else
                            ' update officer type
                            Me.tbl_CVofficers(0).OfficerTypeID = SetOfficerType()
                    End Select

                    ' OfficerTypeID is mapped to the link type text: for example 2 gives sDirector
                    ' and 4 or 5 give "Member". Types with no case here (such as 3 or 7) leave the
                    ' text as Nothing when it is passed on. LLPs always use "Member" whatever the
                    ' type.
                    Dim changeOfficerLinkType As String = Nothing
                    If Me._Is_LLP = False Then
                        Select Case Me.tbl_CVofficers(0).OfficerTypeID
                            Case 1
                                changeOfficerLinkType = "Company Secretary"
                            Case 2
                                changeOfficerLinkType = sDirector
                            Case 4, 5
                                changeOfficerLinkType = "Member"
                            Case 6
                                changeOfficerLinkType = "Partner"
                            Case 8
                                changeOfficerLinkType = "Trustee"
                            Case 9
                                changeOfficerLinkType = "PSC"
                        End Select
                    Else
                        changeOfficerLinkType = "Member"
                    End If

                    ' now update linkmanagement type via personkey  officerkey
                    Me.oCVofficersBLL.ChangeLinkManagementTypeByAllKeys(General_SelectedClient.RefNo, Me.PersonKey, Me._OfficerKey, changeOfficerLinkType)

                    ' The additional PSC officer is created before UpdateOfficer, under the same
                    ' PSCKey/PSCAdditional rule as the insert path.
                    If (Me.PSCKey = 0 AndAlso Me.PSCAdditional) Then Me.CreateNewOfficer(True)
                    Me.UpdateOfficer() ' update existing officer ( link )

                    '' if this is a psc then fix the changelog values by reflecting the new values added when officer was created
                    If (Me._MyMode = Modes.PSC AndAlso Me.OfficerKey <> 0) OrElse Me.PSCKey <> 0 Then
                        ' lPSCKey was chosen earlier by mode (OfficerKey in PSC mode, PSCKey
                        ' otherwise), so the change log is corrected against the same PSC as the
                        ' condition 4 fix.
                        ClientManager_BLL.clsPSCChangeManager.ReflectNewValuesToEmptyChangeLogValues(lPSCKey, General_SelectedClient.RefNo)
                    End If

                Else

                    ' create new officer
                    Me.CreateNewOfficer(False)
                    ' Same rule as the download path: add a PSC only if none exists and one is
                    ' requested.
                    If (Me.PSCKey = 0 AndAlso Me.PSCAdditional) Then Me.CreateNewOfficer(True)
                    ' Tab visibility for corporate non-LLP entities is reset here too, because a
                    ' new officer link was just created.
                    If Me._IsHuman = False AndAlso Me._Is_LLP = False Then
                        Me.UiLinks.TabPages("UIShares").TabVisible = Not Me.Is_Guarantee
                        Me.UiLinks.TabPages("UICompaniesHouse").TabVisible = Me._HasCSJob
                    End If

                End If
            End If

        End If

        ' psc history is created on the base record here; ceased flags write their own changelog entry.

        '' create a change log entry if ONE of the two types of cease flags has been set - could even fire for two on a screen.
        If (Me._MyMode = Modes.PSC AndAlso Me.OfficerKey <> 0) OrElse Me.PSCKey <> 0 Then
            ' History is written only while the PSC end date is empty; the ceased check below is
            ' independent, so one save can do both.
            If Me.cc_PSCTo.IsNullDate Then
                CreatePSCHistory()
            End If
            If Me.m_PSCFlagConCeased Then
                WriteCeasedChangeLogEntry()
            End If

        End If

        ' mark joint as saved...
        bJointChanged = False


    End Sub

    ''' <summary>
    ''' Runs the person-side saves as a chain: client store, a person-change note, name propagation,
    ''' contact, corporate, then the downstream client update. Each later stage needs bWasError to
    ''' be False from the stage before it. Exceptions are rethrown unchanged to SaveData.
    ''' </summary>
    Private Sub UpdatePerson()

        ' this sub updates the person record - it _shouldnt_ know anything about an officer - the linked officer record is updated by other methods

        ' this sub calls clientstore updates in the business layer.

        Dim bWasError As Boolean = False
        Dim strMessage As String = String.Empty

        ' update client store
        Try
            ' Update_ClientStore returns True on error; a True result skips every step below.
            bWasError = Update_ClientStore()
        Catch ex As Exception
            Throw
        End Try

        If Not bWasError Then
            ' A change summary is recorded only in ALLROLES mode when the person is filed or has a
            ' CS job; an empty summary writes nothing.
            If Me._MyMode = Modes.ALLROLES AndAlso (Me.bFiled Or Me._HasCSJob = True) Then
                Dim sMessage As String = String.Empty

                sMessage = CheckPersonDataChanges()

                If sMessage <> String.Empty Then
                    Me.oCVofficersBLL.bo_Update_PersonChanges(Me._RefNoIn, sMessage, -1)
                End If

            End If


            ' IF NAME SIGNAL THEN CHANGE THE OFFICER NAMES FOR THIS PERSON
            If Me.m_NameSignal Then
                ' The display name joins title, forenames and surname with single spaces, then
                ' trims the ends. For example, an empty title with "Jane" and "Smith" gives " Jane
                ' Smith", trimmed to "Jane Smith". "Mr" with empty forenames gives "Mr  Smith",
                ' because Trim leaves the inner double space.
                strMessage = String.Concat((Me.MTitle.Text), " ", Me.tb_Forenames.Text, " ", Me.tb_Surname.Text).Trim()
                ' should be the officer type but thats a mess here at the moment and counter productive given the personrow base record here...
                ' lets change every officer name for that client regardless of type...

                Me.oCVofficersBLL.bo_JustChangeAllOfficerNamesForThisClient(Me.PersonKey, strMessage)

                ' Joint shareholder names are updated only for a person that already has a key,
                ' using trimmed forename and surname.
                If Me.PersonKey <> 0 Then
                    Me.oCVofficersBLL.Update_JointShareholderName_ByPerson(Me.PersonKey, Me.tb_Forenames.Text.Trim, Me.tb_Surname.Text.Trim)
                End If


            End If


            ' update contact
            Try
                ' A True result from Update_Contact stops the corporate and downstream updates.
                bWasError = Update_Contact()
            Catch ex As Exception
                Throw
            End Try
            If Not bWasError Then

                Try
                    ' bWasError is set from update_Corporate, but nothing after this reads the
                    ' flag, so the downstream update below runs either way.
                    bWasError = update_Corporate()
                Catch ex As Exception
                    Throw
                End Try

                '' update OTHER details via AP for now
                Dim oClientGUIDs As New ClientStoreBLL()
                ' The first client store row and the GUID values looked up by PersonKey are passed
                ' together to UpdateClient.
                Dim clientStoreRow As ClientManager_DAL.ds_ClientManager.CLIENTSTORERow = Me.tbl_ClientStore(0)
                Dim oclientContact As clsOTHERGUIDs = CType(oClientGUIDs.getClientGUIDValues(Me.PersonKey, False), clsOTHERGUIDs)

                Dim iReturn As Integer = CInt(ClientManager_BLL.clsClientM.UpdateClient(clientStoreRow, oclientContact, False, ""))

                ' Return codes 1 to 5 each show an error box naming the store that failed; codes 3
                ' and 4 show clsClientM.ErrorMessage instead of fixed text. Any other value shows
                ' nothing. No exception is raised, so SaveData carries on after a failed
                ' downstream update.
                Select Case iReturn
                    Case 0 ' success
                        ''Clients updates completed successfully
                    Case 1
                        Dim sTitle = "Accounts Production Database"
                        Dim sMessage = "Error updating Accounts Production."
                        MessageBox.Show(sMessage, sTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case 2
                        Dim sTitle = "Corporation Tax Database"
                        Dim sMessage = "Error updating Corporation Tax."
                        MessageBox.Show(sMessage, sTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case 3
                        Dim sTitle = "Validation Tax"
                        Dim sMessage = CStr(clsClientM.ErrorMessage)
                        MessageBox.Show(sMessage, sTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case 4
                        Dim sTitle = "Validation Trusts"
                        Dim sMessage = CStr(clsClientM.ErrorMessage)
                        MessageBox.Show(sMessage, sTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case 5
                        Dim sTitle = "P11D Database"
                        Dim sMessage = "Error updating P11D."
                        MessageBox.Show(sMessage, sTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Select
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds a new Contact row from the form's three address and contact blocks and copies the
    ''' GUIDs from the client's GUID table. The row is added to tbl_Contact and tbl_Contact(0) is
    ''' saved. That is the new row only when the table was empty beforehand. Returns True on error.
    ''' </summary>
    Private Function Add_Contact() As Boolean
        ' update existing client - add client to the mix.
        Dim bError As Boolean = False
        ' dtGuid must hold at least one row; a DBNull GUID column makes CStr throw, and the Catch
        ' rethrows that to the caller.
        Dim dtGuid As DataTable = oClientStoreBLL.getClientGUIDValues(Me._RefNoIn)


        Try
            Dim row As ClientManager_DAL.ds_ClientManager.ContactRow = CType(Me.tbl_Contact.NewRow, ClientManager_DAL.ds_ClientManager.ContactRow)
            row.Clientno = Me.PersonKey

            row.item1Address1 = Me.tb_Premise.Text.Trim
            row.item1Address2 = Me.tb_Street.Text.Trim
            row.item1Address3 = Me.tb_Town.Text.Trim
            row.item1Address4 = Me.tb_County.Text.Trim
            row.item1Postcode = Me.tb_Postcode.Text.Trim
            row._1Country = CStr(Me.MCountryCombo.Value)
            row.Item1Contact = Me.tb_ContactName.Text.Trim
            row.item1Salutation = Me.tb_Salutation.Text.Trim
            row.item1Telephone = Me.tb_ContactTelephone.Text.Trim
            row.item1Fax = Me.tb_ContactFax.Text.Trim
            row.item1Email = Me.tb_EmailAddress.Text.Trim
            row.item1Mobile = Me.tb_Mobile.Text.Trim

            row.item2Address1 = Me.tb_Premise2.Text.Trim
            row.item2Address2 = Me.tb_Street2.Text.Trim
            row.item2Address3 = Me.tb_Town2.Text.Trim
            row.item2Address4 = Me.tb_County2.Text.Trim
            row.item2Postcode = Me.tb_Postcode2.Text.Trim
            row._2Country = CStr(Me.MCountryCombo2.Value)
            row.item2Contact = Me.tb_ContactName2.Text.Trim
            row.item2Salutation = Me.tb_Salutation2.Text.Trim
            row.item2Telephone = Me.tb_ContactTelephone2.Text.Trim
            row.item2Fax = Me.tb_ContactFax2.Text.Trim
            row.item2Email = Me.tb_EmailAddress2.Text.Trim
            row.item2Mobile = Me.tb_Mobile2.Text.Trim

            row.item3Address1 = Me.tb_Premise3.Text.Trim
            row.item3Address2 = Me.tb_Street3.Text.Trim
            row.item3Address3 = Me.tb_Town3.Text.Trim
            row.item3Address4 = Me.tb_County3.Text.Trim
            row.item3Postcode = Me.tb_Postcode3.Text.Trim
            row._3Country = CStr(Me.MCountryCombo3.Value)
            row.item3Contact = Me.tb_ContactName3.Text.Trim
            row.item3Salutation = Me.tb_Salutation3.Text.Trim
            row.item3Telephone = Me.tb_ContactTelephone3.Text.Trim
            row.item3Fax = Me.tb_ContactFax3.Text.Trim
            row.item3Email = Me.tb_EmailAddress3.Text.Trim
            row.item3Mobile = Me.tb_Mobile3.Text.Trim

            row.GUIDAP = CStr(dtGuid(0).Item("GUIDAP"))
            row.GUIDCT = CStr(dtGuid(0).Item("GUIDCT"))
            row.GUIDP11D = CStr(dtGuid(0).Item("GUIDP11D"))
            row.GUIDPay = CStr(dtGuid(0).Item("GUIDPay"))
            row.GUIDTAX = CStr(dtGuid(0).Item("GUIDTAX"))
            row.GUIDTRUSTS = CStr(dtGuid(0).Item("GUIDTRUSTS"))

            ' The communication preference is saved as the combo's selected value, not its display
            ' text.
            row.communication_preference = CStr(cbo_CommPreference.SelectedValue)

            Me.tbl_Contact.Rows.Add(row)

            ' do the database update here:
            If Me.oContactBLL.Add(Me.tbl_Contact(0)) <> 1 Then
                bError = True
            End If
        Catch ex As Exception
            Throw
        End Try

        Return bError

    End Function

    ''' <summary>
    ''' Opens the share allocation dialog for one existing share class, lRefno. It sets member,
    ''' client, officer key and joint-holding state on FrmShareAllocation before ShowDialog, and
    ''' disposes the form once the modal call returns.
    ''' </summary>
    Public Sub LoadShareClass(ByVal lRefno As Long)


        FrmShareAllocation.lMember = _RefNoIn
        FrmShareAllocation.lClientId = General_SelectedClient.RefNo
        FrmShareAllocation.lOfficerNo = SharesKey
        FrmShareAllocation.JointShareHolding = JointShareHoldingsHasRows()
        FrmShareAllocation.lRefno = lRefno

        ' for debug_ start
        SetFormText()

        FrmShareAllocation.ShowDialog()
        FrmShareAllocation.Dispose()


    End Sub

    ''' <summary>
    ''' Same set-up as LoadShareClass but with no class ref, for entering a new share. After the
    ''' dialog closes, the grid is reloaded so the new allocation shows.
    ''' </summary>
    Public Sub AddNewShare()

        'changed 101207

        Dim officerkey As Long = 0

        FrmShareAllocation.lMember = _RefNoIn
        FrmShareAllocation.lClientId = General_SelectedClient.RefNo
        FrmShareAllocation.lOfficerNo = SharesKey
        FrmShareAllocation.JointShareHolding = JointShareHoldingsHasRows()

        ' for debug
        SetFormText()

        FrmShareAllocation.ShowDialog()

        ' The "pmdebugsharesfix" value read through GetSetting (default 0) chooses between the
        ' explicit-key reload and the plain overload.
        If GetSetting("cm+", "controls", "pmdebugsharesfix", 0) = 1 Then
            ' The joint-holding state is read back from the dialog before it is disposed.
            Dim JointShareHolding As Boolean = FrmShareAllocation.JointShareHolding
            FrmShareAllocation.Dispose()

            ' fix possible problem with share details from more than one shareholding being loaded.
            If JointShareHolding Then
                officerkey = SharesKey
            End If

            ' officerkey stays 0 unless the holding is joint; for example SharesKey 57 with a
            ' joint holding passes 57. CInt throws OverflowException if the Long key exceeds
            ' Integer range.
            LoadShareClassGrid(General_SelectedClient.RefNo, _RefNoIn, CInt(officerkey))
        Else

            FrmShareAllocation.Dispose()
            LoadShareClassGrid(General_SelectedClient.RefNo, _RefNoIn)

        End If

    End Sub

    ''' <summary>
    ''' The dialog title uses forename and surname while the forenames box is visible, otherwise the
    ''' surname text alone.
    ''' </summary>
    Public Sub SetFormText()

        If Me.tb_Forenames.Visible = True Then
            FrmShareAllocation.Text = "Share transaction - " & Me.tb_Forenames.Text & " " & Me.tb_Surname.Text
        Else
            FrmShareAllocation.Text = "Share transaction - " & Me.tb_Surname.Text
        End If

    End Sub

    ''' <summary>
    ''' Differs from the two-argument overload only in taking the officer/joint key from the caller
    ''' instead of SharesKey. The grid layout is saved before the DataSource is swapped and reloaded
    ''' after, so column settings survive the rebind.
    ''' </summary>
    Private Sub LoadShareClassGrid(ByVal lClientId As Long, ByVal LmemberId As Long, ByVal lOfficerJointShareskey As Integer)
        Dim ogrid As GridEX = Me.GrdAllocated
        Dim oReturnTable As DataTable
        Dim pclass As New ClientManager_BLL.ClsAllocationofShares
        Dim bWarning As Boolean = False

        ' The class value list is filled before binding, so the Ltype column shows class names
        ' from the first render.
        FillClassValueList("Ltype", lClientId)

        With ogrid
            .SaveSettings = True
            .SaveComponentSettings()
            oReturnTable = pclass.GetAllocatedDetailsByMemberandClient(LmemberId, lClientId, lOfficerJointShareskey, bWarning)
            .DataSource = oReturnTable
            .LoadComponentSettings()
            .ExpandGroups()

        End With

        ' The warning label appears when bWarning comes back True; nothing here hides it again on
        ' a later successful load.
        If bWarning Then
            Me.lblSharesWarn.Text = "Practice Manager was unable to retrieve the share allocation for this client. If this problem persists please call support!"
            Me.lblSharesWarn.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' Reloads with Me.SharesKey as the officer key; this is the path used when the
    ''' pmdebugsharesfix setting is not 1.
    ''' </summary>
    Private Sub LoadShareClassGrid(ByVal lClientId As Long, ByVal LmemberId As Long)
        Dim ogrid As GridEX = Me.GrdAllocated
        Dim oReturnTable As DataTable
        Dim pclass As New ClientManager_BLL.ClsAllocationofShares
        Dim bWarning As Boolean = False

        FillClassValueList("Ltype", lClientId)

        With ogrid
            .SaveSettings = True
            .SaveComponentSettings()
            oReturnTable = pclass.GetAllocatedDetailsByMemberandClient(LmemberId, lClientId, Me.SharesKey, bWarning)
            .DataSource = oReturnTable
            .LoadComponentSettings()
            .ExpandGroups()

        End With

        If bWarning Then
            Me.lblSharesWarn.Text = "Practice Manager was unable to retrieve the share allocation for this client. If this problem persists please call support!"
            Me.lblSharesWarn.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the value list of the named grid column from the client's share capital rows. It is
    ''' cleared first so repeated loads do not add duplicates.
    ''' </summary>
    Private Sub FillClassValueList(ByVal sColName As String, ByVal lClientId As Long)
        Dim tblshareClass As DataTable = (New ClientManager_BLL.ClsAllocationofShares).getShareCapitalDetailsByClient(lClientId, False)
        Dim VrTbl As DataRow
        With Me.GrdAllocated.RootTable.Columns(sColName)
            .HasValueList = True
            With .ValueList
                .Clear()
                For Each VrTbl In tblshareClass.Rows
                    ' use ref_no as the value and class as the text to show the class rather than refnos in the grid
                    .Add(VrTbl("Ref_no"), CStr(VrTbl("class")))
                Next
            End With
            ' Sorting and grouping use the shown class text rather than the underlying Ref_no
            ' values.
            .CompareTarget = ColumnCompareTarget.Text
            .DefaultGroupInterval = GroupInterval.Text
        End With

    End Sub

    ''' <summary>
    ''' Fills the title drop-down with a fixed list and sizes its single column to the combo width;
    ''' value and display both use that column.
    ''' </summary>
    Private Sub PopulateMTitleList()
        With Me.MTitle
            With .DropDownList
                .ClearItems()
                .AddItem(New Object() {"Mr"})
                .AddItem(New Object() {"Miss"})
                .AddItem(New Object() {"Mrs"})
                .AddItem(New Object() {"Ms"})
                .AddItem(New Object() {"Dame"})
                .AddItem(New Object() {"Dr"})
                .AddItem(New Object() {"Lady"})
                .AddItem(New Object() {"Lord"})
                .AddItem(New Object() {"Prof"})
                .AddItem(New Object() {"Rev"})
                .AddItem(New Object() {"Sir"})
                .Columns(0).Width = Me.MTitle.Width
            End With
            .ValueMember = "Title"
            .DisplayMember = "Title"

            Me.MTitle.DropDownList.KeepRowSettings = True
        End With
    End Sub

    ''' <summary>
    ''' Reacts only to record rows, not group or header rows. It opens the class dialog when Refno
    ''' is positive, then reloads the grid for any record row. sender is Object, so the CurrentRow
    ''' calls are late bound.
    ''' </summary>
    Private Sub GrdShareType_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

        If sender.CurrentRow IsNot Nothing AndAlso sender.CurrentRow.RowType = RowType.Record Then
            Dim ltype As Long = CLng(sender.CurrentRow.Cells("Refno").Value)
            If ltype > 0 Then
                LoadShareClass(ltype)
            End If
            ' Same reload choice as AddNewShare, except SharesKey is always passed here when the
            ' setting is 1.
            If GetSetting("cm+", "controls", "pmdebugsharesfix", 0) = 1 Then
                LoadShareClassGrid(General_SelectedClient.RefNo, _RefNoIn, CInt(SharesKey))
            Else
                LoadShareClassGrid(General_SelectedClient.RefNo, _RefNoIn)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binds the nationality combo to the utility table (name shown, refno as value) and keeps the
    ''' name dictionary in m_DicNats.
    ''' </summary>
    Sub PopulateNaltionalityList()
        Me.cbo_Nationality.DataSource = ClientManager_BLL.Utility.DataTableNationality
        Me.cbo_Nationality.DisplayMember = "nationality"
        Me.cbo_Nationality.ValueMember = "refno"
        m_DicNats = ClientManager_BLL.Utility.DictionaryOfNationality
    End Sub

    ''' <summary>
    ''' Loads every country row into five drop-downs and into dicCountryCodes, mapping name to code,
    ''' with a DBNull name stored under "". Dictionary.Add throws on a repeated name, for example a
    ''' second null-named row. MsgBox then shows the exception, and the remaining rows and the
    ''' member and default set-up below are skipped.
    ''' </summary>
    Sub PopulateCountryList()
        Dim oCountryLookups As New CountryLookups
        Dim tblCountry As DataTable
        Dim vrrowid As DataRow

        dicCountryCodes = New Dictionary(Of String, String)
        Try
            ' get all countries in data base from the Lookups.Dvcountry table - faster than service but does need updating manually
            tblCountry = oCountryLookups.bo_GetAllCountryCodes(2)

            ' An empty country table leaves all five combos without value/display members or a
            ' default.
            If tblCountry.Rows.Count > 0 Then
                For Each vrrowid In tblCountry.Rows
                    ' Column 1 of the lookup row is the country name and column 2 is the code, in
                    ' the order of the drop-down's columns (DisplayMember and ValueMember below).
                    Me.MCountryCombo.DropDownList.AddItem(New Object() {vrrowid.Item(1), vrrowid.Item(2)})
                    Me.MCountryCombo2.DropDownList.AddItem(New Object() {vrrowid.Item(1), vrrowid.Item(2)})
                    Me.MCountryCombo3.DropDownList.AddItem(New Object() {vrrowid.Item(1), vrrowid.Item(2)})
                    Me.MServiceCountry.DropDownList.AddItem(New Object() {vrrowid.Item(1), vrrowid.Item(2)})
                    ' mod 170512
                    Me.MServiceCountryPSC.DropDownList.AddItem(New Object() {vrrowid.Item(1), vrrowid.Item(2)})
                    ' populate the dictionary
                    If IsDBNull(vrrowid(1)) Then
                        dicCountryCodes.Add("", CStr(vrrowid(2)))
                    Else
                        dicCountryCodes.Add(CStr(vrrowid(1)), CStr(vrrowid(2)))
                    End If

                Next

                Me.MCountryCombo.ValueMember = "Code"
                Me.MCountryCombo.DisplayMember = "Country"
                ' Each combo starts on the "UNDEF" code until a saved value is loaded.
                Me.MCountryCombo.Value = "UNDEF"

                Me.MCountryCombo2.ValueMember = "Code"
                Me.MCountryCombo2.DisplayMember = "Country"
                Me.MCountryCombo2.Value = "UNDEF"

                Me.MCountryCombo3.ValueMember = "Code"
                Me.MCountryCombo3.DisplayMember = "Country"
                Me.MCountryCombo3.Value = "UNDEF"

                Me.MServiceCountry.ValueMember = "Code"
                Me.MServiceCountry.DisplayMember = "Country"
                Me.MServiceCountry.Value = "UNDEF"

                ' mod 170512
                Me.MServiceCountryPSC.ValueMember = "Code"
                Me.MServiceCountryPSC.DisplayMember = "Country"
                Me.MServiceCountryPSC.Value = "UNDEF"

            End If
        Catch ex As Exception
            MsgBox(ex)
        End Try

    End Sub

    ''' <summary>
    ''' For each flag, a null stored value or a stored value different from the checkbox counts as
    ''' changed. The name is appended only if the checkbox is now ticked, so unticking a flag never
    ''' appears. For example, stored Name_DataChanged False with the box ticked adds "Name,"; stored
    ''' True with the box ticked adds nothing; stored null with the box unticked adds nothing.
    ''' </summary>
    Public Overloads Function CheckPersonChanges(ByVal tblcheckrow As ClientManager_DAL.ds_ClientManager.CVOfficersRow) As String
        ' NOTE THIS SUB IS INTENTIONALLY PROPERLY ODD NAME-WISE:
        ' THE CHECKPERSONCHANGES SUBS (PERSON AND THE ONE VIA THE PSC) THAT ARE OVERLOADED, DO THE SAME THING (MABEY DIFFERENT IS SOME DETAILS) 
        ' FOR DIFFERENT PURPOSES - THIS ONE COMPARES THE DATACHANGED FLAGS OF THE PASSED ROW WITH THE FLAGS ON THE SCREEN
        ' AND RETURNS A COMMA SEPARATED LIST OF THE ITEMS THAT HAVE NEWLY BEEN FLAGGED AS CHANGED

        Dim s As New System.Text.StringBuilder

        Dim bdatachanged As Boolean


        With tblcheckrow

            ' Humans are checked on name, nationality, residential address and country of
            ' residence. Corporates are checked on name (against the corporate name box),
            ' registration number, place of registration, legal form, governing law and registered
            ' office.
            If Me._IsHuman Then

                bdatachanged = False
                If Not .IsName_DataChangedNull Then
                    If .Name_DataChanged <> Me.cb_Name_DataChanged.Checked Then
                        bdatachanged = True
                    End If
                Else
                    bdatachanged = True
                End If

                If bdatachanged = True AndAlso Me.cb_Name_DataChanged.Checked = True Then
                    s.Append("Name,")
                End If


                bdatachanged = False
                If Not .IsNationality_DataChangedNull Then
                    If .Nationality_DataChanged <> Me.cb_Nationality_DataChanged.Checked Then
                        bdatachanged = True
                    End If
                Else
                    bdatachanged = True
                End If

                If bdatachanged = True AndAlso Me.cb_Nationality_DataChanged.Checked = True Then
                    s.Append("Nationality,")
                End If


                bdatachanged = False
                If Not .IsResAddress_DataChangedNull Then
                    If .ResAddress_DataChanged <> Me.cb_ResAddress_DataChanged.Checked Then
                        bdatachanged = True
                    End If
                Else
                    bdatachanged = True
                End If


                bdatachanged = False
                If Not .IsResAddress_DataChangedNull Then
                    If .ResAddress_DataChanged <> Me.cb_ResAddress_DataChanged.Checked Then
                        bdatachanged = True
                    End If
                Else
                    bdatachanged = True
                End If

                ' ResAddress is appended under the same rule as the other flags: changed or null
                ' stored value and the box now ticked.
                If bdatachanged = True AndAlso Me.cb_ResAddress_DataChanged.Checked = True Then
                    s.Append("ResAddress,")
                End If


                bdatachanged = False
                If Not .IsCountryOfRes_DataChangedNull Then
                    If .CountryOfRes_DataChanged <> Me.cb_CountryOfRes_DataChanged.Checked Then
                        bdatachanged = True
                    End If
                Else
                    bdatachanged = True
                End If

                If bdatachanged = True AndAlso Me.cb_CountryOfRes_DataChanged.Checked = True Then
                    s.Append("CountryOfRes,")
                End If
            Else


                bdatachanged = False
                If Not .IsName_DataChangedNull Then
                    ' The corporate branch reads the same stored Name flag as the human branch but
                    ' compares it with the corporate name checkbox.
                    If .Name_DataChanged <> Me.cb_CorpName_DataChanged.Checked Then
                        bdatachanged = True
                    End If
                Else
                    bdatachanged = True
                End If

                If bdatachanged = True AndAlso Me.cb_CorpName_DataChanged.Checked = True Then
                    s.Append("Name,")
                End If


                bdatachanged = False
                If Not .IsRegNo_DataChangedNull Then
                    If .RegNo_DataChanged <> Me.cb_RegNo_DataChanged.Checked Then
                        bdatachanged = True
                    End If
                Else
                    bdatachanged = True
                End If

                If bdatachanged = True AndAlso Me.cb_RegNo_DataChanged.Checked = True Then
                    s.Append("RegNo,")
                End If

                bdatachanged = False
                If Not .IsPlaceOfReg_DataChangedNull Then
                    If .PlaceOfReg_DataChanged <> Me.cb_PlaceOfReg_DataChanged.Checked Then
                        bdatachanged = True
                    End If
                Else
                    bdatachanged = True
                End If

                If bdatachanged = True AndAlso Me.cb_PlaceOfReg_DataChanged.Checked = True Then
                    s.Append("PlaceOfReg,")
                End If

                bdatachanged = False
                If Not .IsLegalForm_DataChangedNull Then
                    If .LegalForm_DataChanged <> Me.cb_LegalForm_DataChanged.Checked Then
                        bdatachanged = True
                    End If
                Else
                    bdatachanged = True
                End If

                If bdatachanged = True AndAlso Me.cb_LegalForm_DataChanged.Checked = True Then
                    s.Append("LegalForm,")
                End If

                bdatachanged = False
                If Not .IsGovLaw_DataChangedNull Then
                    If .GovLaw_DataChanged <> Me.cb_GovLaw_DataChanged.Checked Then
                        bdatachanged = True
                    End If
                Else
                    bdatachanged = True
                End If

                If bdatachanged = True AndAlso Me.cb_GovLaw_DataChanged.Checked = True Then
                    s.Append("GovLaw,")
                End If


                bdatachanged = False
                If Not .IsRegOffice_DataChangedNull Then
                    If .RegOffice_DataChanged <> Me.cb_RegOffice_DataChanged.Checked Then
                        bdatachanged = True
                    End If
                Else
                    bdatachanged = True
                End If

                If bdatachanged = True AndAlso Me.cb_RegOffice_DataChanged.Checked = True Then
                    s.Append("RegOffice,")
                End If

            End If

        End With

        ' Each item ends with a comma, so a non-empty result has a trailing comma, for example
        ' "Name,RegNo,". An empty string means nothing was newly flagged.
        Return s.ToString

    End Function



End Class
