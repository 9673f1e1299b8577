' Drives the officer and shareholder registers of the client form. Double-clicking a record row in
' either grid opens the person maintenance dialog and then refreshes the person-based grids. The
' Populate routines fill the dropdowns with fixed lists or looked-up country and assignee data.
' Deleting an officer asks for confirmation and checks for share transactions; if any exist,
' WhatToDoWithRemovedOfficerAndShares picks one of four outcomes that reassign share keys, change
' the officer's type or remove it. Officer row formatting marks changed or downloaded rows with an
' image index, which the tooltip handler reads back, and sets bOfficechange.
Imports ClientManager_BLL
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Partial Class frm_CombRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only record rows (RowType 0) act on a double-click; clicks on other row types and clicks
    ''' with no current row do nothing.
    ''' </summary>
    Private Sub GrdShareHolders_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrdShareHolders.DoubleClick
        If sender.currentrow IsNot Nothing Then
            If sender.currentrow.RowType = 0 Then
                LoadSharemember(sender.CurrentRow)
                RefreshPersonBasedGrids(False, False, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the maintenance dialog in shareholder mode for the clicked row and passes it the
    ''' contact, its officer key and the corporate/human flag.
    ''' </summary>
    Private Sub LoadSharemember(ByVal cRow As Janus.Windows.GridEX.GridEXRow)

        Dim mError As New List(Of General.CompSec_Errors)
        Dim lOfficerRefno As String = cRow.Cells("OfficerRefno").Value.ToString()
        Dim OfficerNo As String = String.Empty
        Dim OfficerNoFromGrid As String = String.Empty

        ' A DBNull cell gives "" from ToString, so OrElse stops there and the comparison with 0 is
        ' not reached. A blank or zero Officer_No falls back to the contact's first officer ID for
        ' the selected client.
        If String.IsNullOrEmpty(cRow.Cells("Officer_No").Value.ToString()) OrElse cRow.Cells("Officer_No").Value = 0 Then
            OfficerNo = oContactBLL.GetFirstOfficerIDForContact(lOfficerRefno, General_SelectedClient.RefNo, True).ToString()
            ' OfficerNoFromGrid is "0" when the key was looked up and is the grid's own value
            ' otherwise, so the dialog receives both the key it uses and what the row held.
            OfficerNoFromGrid = "0"
        Else
            OfficerNo = CType(cRow.Cells("Officer_No").Value, String)
            OfficerNoFromGrid = OfficerNo
        End If
        Dim bIsCorporation As Boolean = cRow.Cells("IsCorporation").Value
        Dim o As New AR_Officer

        Try
            With FrmPersonMaintain
                ' In download mode the dialog gets a new, empty AR_Officer.
                If Is_Download Then .pOfficer = o
                If Not bIsCorporation Then
                    .IsHuman = True
                Else
                    .IsHuman = False
                End If
                .HasCSJob = isCoSecAdded
                .Is_Guarantee = Is_Guarantee
                .Is_LLP = Is_LLP
                ' A non-numeric refno or officer number makes these conversions throw, and the
                ' Catch below reports it as a system error.
                .RefNoIn = CInt(lOfficerRefno)
                .MyMode = FrmPersonMaintain.Modes.SHAREHOLDER
                .OfficerKey = CInt(OfficerNo)
                .OfficerNoFromGrid = CLng(OfficerNoFromGrid)
                ' ShowDialog blocks until the dialog closes, and the dialog is disposed straight
                ' after, so every call sets all of these properties afresh.
                .ShowDialog()
                .Dispose()
            End With

        Catch ex As Exception
            ' The exception is collected into mError and then shown as one message, with each
            ' entry on its own line.
            General.Helpers.LoadSysErrors(mError, ex)
            MsgBox("SYSTEM ERROR:  Amend Shareholder" & vbCrLf & vbCrLf & General.Helpers.DisplayErrors(mError, vbCrLf))
        End Try
    End Sub

    ''' <summary>
    ''' Names go in column 1 and codes in column 2. dicCountryCodes maps name to code, with a null
    ''' name stored under "".
    ''' </summary>
    Private Sub PopulateCountryList()
        Dim oCountries As New CountryLookups()
        ' The dictionary is replaced on every call, so earlier entries are dropped.
        dicCountryCodes = New Dictionary(Of String, String)
        Dim dtCountries As DataTable
        Dim drCountry As DataRow
    
        Try
            dtCountries = oCountries.bo_GetAllCountryCodes(1)

            With Me.MCountryCombo
                With .DropDownList
                    .ClearItems()
                    For Each drCountry In dtCountries.Rows
                        .AddItem(drCountry.Item(1), drCountry(2))
                        ' Two rows with a null name would both map to "". The second Add would
                        ' then throw on the duplicate key, and the Catch would leave this list
                        ' partly filled and the other two combos unbound.
                        If IsDBNull(drCountry(1)) Then
                            dicCountryCodes.Add("", CStr(drCountry(2)))
                        Else
                            dicCountryCodes.Add(CStr(drCountry(1)), CStr(drCountry(2)))
                        End If
                    Next
                End With
                .ValueMember = "Code"
                .DisplayMember = "Country"
                ' Index 0 is only selected when the lookup returned rows.
                If dtCountries.Rows.Count > 0 Then
                    .SelectedIndex = 0
                End If
            End With

            ' The second and third combos share this one DataTable, with code as the value and
            ' country as the display text.
            Dim oCountryList As DataTable = Utility.TableOfCountries
            Dim c2Dropdown As GridEXDropDown

            With MCountryCombo2
                c2Dropdown = .DropDownList
                With c2Dropdown
                    .Columns.Add("code", ColumnType.Text, EditType.NoEdit)
                    .Columns.Add("country", ColumnType.Text, EditType.NoEdit)
                    .BoundMode = BoundMode.Bound
                End With
                .DataSource = oCountryList
                .DataMember = "code"
                .DisplayMember = "country"
                .ValueMember = "code"
            End With

            'haven't renamed but third combo..
            With MCountryCombo3
                c2Dropdown = .DropDownList
                With c2Dropdown
                    .Columns.Add("code", ColumnType.Text, EditType.NoEdit)
                    .Columns.Add("country", ColumnType.Text, EditType.NoEdit)
                    .BoundMode = BoundMode.Bound
                End With
                .DataSource = oCountryList
                .DataMember = "code"
                .DisplayMember = "country"
                .ValueMember = "code"
            End With
        Catch ex As Exception
            ' Any failure here is shown as the full exception text, and the form carries on.
            MsgBox(ex.ToString)
        End Try
       
    End Sub

   
    Private Sub PopulateLegislation()
        With Me.cboCountryOfLegislation
            With .DropDownList
                .ClearItems()
                .AddItem("Not Registered")
                .AddItem("England and Wales")
                .AddItem("Scotland")
                .AddItem("Cross border")
            End With
            .ValueMember = "Country"
            .DisplayMember = "Country"
            ' Index 1 makes "England and Wales" the default. Index 0 is "Not Registered".
            .SelectedIndex = 1
        End With
    End Sub

    Private Sub PopulateExempt()
        With Me.cbo_Section60
            With .DropDownList
                .ClearItems()
                .AddItem("Not Exempt")
                .AddItem("Exempt")
                .ColumnAutoResize = True
            End With
            .AutoSize = True
            .ValueMember = "Exemption"
            .DisplayMember = "Exemption"
            ' The default is set by value rather than by index.
            .Value = "Not Exempt"
        End With
    End Sub

    Private Sub PopulatePlaceOfRegList()
        With Me.MPlaceOfReg
            With .DropDownList
                .ClearItems()
                .AddItem("England and Wales")
                .AddItem("Scotland")
                .AddItem("Northern Ireland")
                .AddItem("Isle of Man")
                ' No default is chosen here. tb_RegisteredNo_TextChanged sets this combo's value
                ' from the registration number prefix.
                .Columns(0).Width = MPlaceOfReg.Width
            End With

            .ValueMember = "Country"
            .DisplayMember = "Country"

        End With
    End Sub

    Private Sub PopulateCompanyTypeList()
        With Me.MCompanyType
            With .DropDownList
                .ClearItems()
                ' The comparison is on the lower-cased client type. Only the three charity types
                ' get the charity list; every other type, including an unrecognised one, gets the
                ' company list.
                Select Case General_SelectedClient.Type.ToLower
                    Case "charity incorporated", "charity unincorporated", "charitable trust"
                        .AddItem("Charity Incorporated")
                        .AddItem("Charity Unincorporated")
                        .AddItem("Charitable Trust")
                    Case Else
                        .AddItem("Private Company Limited by Shares")
                        .AddItem("Private Company Limited by Guarantee (no share cap)")
                        .AddItem("Private Company Limited by Shares (Exempt)")
                        .AddItem("Private Company Limited by Guarantee (Exempt)")
                        .AddItem("Private Unlimited Company with Share Capital")
                        .AddItem("Private Unlimited Company without Share Capital")
                        .AddItem("LLP")
                End Select
                .Columns(0).Width = MCompanyType.Width
            End With

            .ValueMember = "CompanyType"
            .DisplayMember = "CompanyType"
        End With
    End Sub


    Private Sub PopulateAssignedTOList()
        Try
            With MAssignedTo
                With .DropDownList
                    .ClearItems()
                    For Each item As AssignedToItem In AssignedToItems.PopulatedList
                        .AddItem(item.Name, item.Code)
                    Next

                    ' The second column takes whatever width the first column leaves in the
                    ' dropdown.
                    .Columns(1).Width = .Width - .Columns(0).Width

                    .ValueMember = "Code"
                    .DisplayMember = "Name"
                End With
                ' The first assignee is selected only when the list has entries.
                If AssignedToItems.PopulatedList.Count > 0 Then .SelectedIndex = 0
            End With
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub tb_RegisteredNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_RegisteredNo.LostFocus
        ' Writing the upper-cased text raises TextChanged again when the case actually changes, so
        ' the prefix check reruns on the final text.
        tb_RegisteredNo.Text = tb_RegisteredNo.Text.ToUpper()
    End Sub

    Private Sub tb_RegisteredNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_RegisteredNo.TextChanged
        ' Derives the place of registration from the number's prefix: "SC" gives Scotland, "NI"
        ' gives Northern Ireland, and anything else, including empty text, gives England and
        ' Wales.
        Dim sPrefix As String = General.Helpers.CheckCompanyPrefix(sender.text)
        Select Case sPrefix
            Case "SC"
                MPlaceOfReg.Value = "Scotland"
            Case "NI"
                MPlaceOfReg.Value = "Northern Ireland"
            Case Else
                MPlaceOfReg.Value = "England and Wales"
        End Select
        ' Keeps the shared company object's registered number in step with every edit, when that
        ' object exists.
        If ModGlobal.fCompany IsNot Nothing Then
            CType(ModGlobal.fCompany, clsClient).RegisteredNumber = tb_RegisteredNo.Text
        End If
    End Sub

    Private Sub tb_PostCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Marks the form as edited only outside loading and only when a company secretarial job
        ' has been added.
        If Not bLoading AndAlso isCoSecAdded Then bEdit = True
    End Sub

    Private Sub tb_PostCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_PostCode.LostFocus
        tb_PostCode.Text = sender.text.toupper
    End Sub


    ''' <summary>
    ''' Maps the officer type code to the wording of the confirmation and to the entity name that
    ''' RemoveOfficer receives. Code 5 is worded as Shareholder and 9 as PSC. Any other code is
    ''' worded as Trustee for charity entity types and Officer otherwise.
    ''' </summary>
    Private Sub Deleteofficer(ByVal LOfficerID As Integer, ByVal lOfficerRefno As Long, ByVal ltype As Short, ByVal JSH As Boolean)

        Dim oOfficerBLL As New CVOfficersBLL
        Dim oAOS As New ClsAllocationofShares
        Dim sMsg As String = " from the company?"
        Dim sMsg2 As String = "Delete Officer"
        Dim sType, sEntity As String

        If ltype = 5 Then
            sType = "Shareholder"
        ElseIf ltype = 9 Then
            sType = "PSC"
        Else
            If EntityType.ToLower.StartsWith("charit") Then
                sType = "Trustee"
                sMsg2 = "Delete Trustee"
                sMsg = " from the charity?"
            Else
                sType = "Officer"
            End If
        End If

        ' Codes not listed here, for example 3 or 7, leave sEntity unset when it is passed to
        ' RemoveOfficer.
        Select Case ltype
            Case 1
                sEntity = "Company Secretary"
            Case 2
                sEntity = "Director"
            Case 4, 5
                sEntity = "Member"
            Case 6
                sEntity = "Partner"
            Case 8
                sEntity = "Trustee"
            Case 9
                sEntity = "PSC"

        End Select


        If MsgBox("Do you want to permanently remove the " & sType & sMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, sMsg2) = MsgBoxResult.Yes Then
            ' For a holding that is not joint, the count uses 0 instead of the officer ID. When no
            ' share transactions exist, the officer is simply removed.
            If oAOS.CountSharesTransactionsByMemberAndClient(lOfficerRefno, _
                                                             General_SelectedClient.RefNo, _
                                                             IIf(JSH = False, 0, _
                                                             LOfficerID)) > 0 Then
                Dim NewID As Long = 0
                Dim RValue As Long = 0
                ' Outcome 1 moves the zero share key and member allocation to NewID and converts
                ' the officer to type 5. Outcome 2 moves them to another record and then removes
                ' the officer. Outcome 3 only removes. Outcome 4 only converts to type 5.
                RValue = WhatToDoWithRemovedOfficerAndShares(LOfficerID, lOfficerRefno, General_SelectedClient.RefNo, JSH, NewID)
                Select Case RValue
                    Case 1
                        oOfficerBLL.setZeroShareKeyTo(lOfficerRefno, General_SelectedClient.RefNo, NewID)
                        oOfficerBLL.setZeroMemberAllocationTo(lOfficerRefno, General_SelectedClient.RefNo, NewID)
                        oOfficerBLL.ChangeOfficerType(General_SelectedClient.RefNo, lOfficerRefno, LOfficerID, 5)
                    Case 2
                        oOfficerBLL.setZeroShareKeyTo(lOfficerRefno, General_SelectedClient.RefNo, NewID)
                        oOfficerBLL.setZeroMemberAllocationTo(lOfficerRefno, General_SelectedClient.RefNo, NewID)
                        oOfficerBLL.RemoveOfficer(LOfficerID, lOfficerRefno, General_SelectedClient.RefNo, sEntity)
                    Case 3
                        oOfficerBLL.RemoveOfficer(LOfficerID, lOfficerRefno, General_SelectedClient.RefNo, sEntity)
                    Case 4
                        oOfficerBLL.ChangeOfficerType(General_SelectedClient.RefNo, lOfficerRefno, LOfficerID, 5)
                End Select
            Else
                oOfficerBLL.RemoveOfficer(LOfficerID, lOfficerRefno, General_SelectedClient.RefNo, sEntity)
            End If
        End If
    End Sub
    ''' <summary>
    ''' PSC as of 6 April 2016
    ''' </summary>
    Public Sub DeleteUnidentifiedPSC(ByVal lLogNumber As Long)

        Dim bo_CVOfficerBLL As New CVOfficersBLL

        If MessageBox.Show("Do you want to delete this unidentified PSC?", "Deleting the PSC", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            Try
                ' The client reference is converted to Integer. Failures are shown as the
                ' exception message only.
                bo_CVOfficerBLL.RemoveUnidentifiedPSC(lLogNumber, CInt(General_SelectedClient.RefNo))
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order of precedence, and the first that holds decides the outcome.
    ''' A joint holding always gives 4.
    ''' </summary>
    Private Function WhatToDoWithRemovedOfficerAndShares(ByVal CVOfficerID As Long, _
                                                         ByVal OfficerRefno As Long, _
                                                         ByVal CompanyID As Long, _
                                                         ByVal JointShareHolding As Boolean, _
                                                         ByRef NewID As Long) As Long
        Dim Outcome As Long = 1
        Dim ID As Long = 0
        '' The result type defines wether the Joint ShareHolding is removed
        '' The result type defines wether the Realistic Shareholding is removed
        '' The result type defines wether it should just delete the officer
        If JointShareHolding Then
            Outcome = 4
        ElseIf oCVOfficersBLL.ExistsAsOther(CVOfficerID, OfficerRefno, CompanyID, 0, True) Then
            Outcome = 1
        ElseIf oCVOfficersBLL.ExistsAsOther(CVOfficerID, OfficerRefno, CompanyID, 0, False) Then
            Outcome = 3
        ElseIf oCVOfficersBLL.ExistsAsOther(CVOfficerID, OfficerRefno, CompanyID, 5, True) Then
            ' The checks for another role with key 0 come before those with key 5, so a match with
            ' key 0 wins even if a key 5 match also exists.
            Outcome = 1
        Else
            ' The last check's result is kept as an ID. A nonzero result gives outcome 2 and that
            ' record becomes the target; zero leaves the default outcome 1.
            ID = oCVOfficersBLL.ExistsAsOther(CVOfficerID, OfficerRefno, CompanyID, 5, False)
            If ID <> 0 Then
                Outcome = 2
            End If
        End If

        ' NewID is the found record for outcome 2 and 0 for outcome 3. For outcomes 1 and 4 it is
        ' the officer's own ID. For example, a joint holding returns 4 with NewID = CVOfficerID,
        ' and Deleteofficer then only changes its type to 5.
        If Outcome = 2 Then
            NewID = ID
        ElseIf Outcome = 3 Then
            NewID = 0
        Else
            NewID = CVOfficerID
        End If

        Return Outcome

    End Function

    Private Sub bt_CopyPresenterAddress_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_CopyPresenterAddress.Click
        ' Fills the address fields from the presenter's address.
        LoadPresentersAddress()
    End Sub

    Private Sub GrdOfficers_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrdOfficers.DoubleClick

        Dim iGridIndex As Integer
        Dim ls_ChangesArray As New List(Of CHDownloadBreakdown)
        Dim cb As CHDownloadBreakdown

        If sender.currentrow IsNot Nothing Then
            If sender.currentrow.RowType = 0 Then
                ' A non-null download difference means the officer is loaded with that change
                ' list. Otherwise the current row is loaded as it stands, so the Count test is the
                ' same as testing cb.
                cb = GetGridOfficerRow_DownloadDifferences
                If cb IsNot Nothing Then ls_ChangesArray.Add(cb)
                If ls_ChangesArray.Count > 0 Then
                    Dim cGridRow As Janus.Windows.GridEX.GridEXRow = Me.GrdOfficers.GetRow
                    LoadOfficer(cGridRow, ls_ChangesArray, cb.DownloadChanges)
                Else
                    ' iGridIndex is set only on this branch. After a download-difference load it
                    ' is still 0, and MoveTo returns the grid to its first row.
                    iGridIndex = GrdOfficers.CurrentRow.RowIndex
                    LoadOfficer(GrdOfficers.CurrentRow)
                End If
                RefreshPersonBasedGrids(False, False, False)
                GrdOfficers.MoveTo(iGridIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when any of the twelve change flags is True. OrElse stops at the first flag
    ''' that is set.
    ''' </summary>
    Private Function CheckRowStatus(ByVal cRow As Janus.Windows.GridEX.GridEXRow) As Boolean

        With cRow
            If .Cells("RegOffice_DataChanged").Value = True _
                OrElse .Cells("Name_DataChanged").Value = True _
                OrElse .Cells("ServiceAddress_DataChanged").Value = True _
                OrElse .Cells("ResAddress_DataChanged").Value = True _
                OrElse .Cells("CountryOfRes_DataChanged").Value = True _
                OrElse .Cells("PlaceOfReg_DataChanged").Value = True _
                OrElse .Cells("Nationality_DataChanged").Value = True _
                OrElse .Cells("RegNo_DataChanged").Value = True _
                OrElse .Cells("LegalForm_DataChanged").Value = True _
                OrElse .Cells("GovLaw_DataChanged").Value = True _
                OrElse .Cells("Appointed_DataChanged").Value = True _
                OrElse .Cells("Resigned_DataChanged").Value = True Then
                Return True
            Else
                Return False
            End If
        End With

    End Function

    ''' <summary>
    ''' Uses the same flags as CheckRowStatus plus Occupation and LLP member status, fourteen flags
    ''' in all.
    ''' </summary>
    Private Function CheckPSCRowStatus(ByVal cRow As Janus.Windows.GridEX.GridEXRow) As Boolean

        With cRow
            If .Cells("RegOffice_DataChanged").Value = True _
                OrElse .Cells("Name_DataChanged").Value = True _
                OrElse .Cells("ServiceAddress_DataChanged").Value = True _
                OrElse .Cells("ResAddress_DataChanged").Value = True _
                OrElse .Cells("CountryOfRes_DataChanged").Value = True _
                OrElse .Cells("PlaceOfReg_DataChanged").Value = True _
                OrElse .Cells("Nationality_DataChanged").Value = True _
                OrElse .Cells("RegNo_DataChanged").Value = True _
                OrElse .Cells("LegalForm_DataChanged").Value = True _
                OrElse .Cells("GovLaw_DataChanged").Value = True _
                OrElse .Cells("Appointed_DataChanged").Value = True _
                OrElse .Cells("Resigned_DataChanged").Value = True _
                OrElse .Cells("Occupation_DataChanged").Value = True _
                OrElse .Cells("LLPMemberStat_DataChanged").Value = True Then

                Return True
            Else
                Return False
            End If
        End With

    End Function

    Private Sub GrdOfficers_FetchCellToolTipText(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.FetchCellToolTipTextEventArgs) Handles GrdOfficers.FetchCellToolTipText
        If e.Cell IsNot Nothing AndAlso e.Cell.Row IsNot Nothing Then
            If e.Cell.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
                ' Image 17 is the marker that GrdOfficers_FormattingRow sets for rows it styles
                ' red. Every other record row gets an empty tooltip.
                If e.Cell.Row.Cells("OutStatus").ImageIndex = 17 Then
                    e.ToolTipText = "This officer is not on this company record at Companies House."
                Else
                    e.ToolTipText = ""
                End If
            End If
        End If
    End Sub

    Private Sub GrdOfficers_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GrdOfficers.FormattingRow
        Dim oGridRowStyle As New Janus.Windows.GridEX.GridEXFormatStyle
        ' -1 means no status image, 0 marks a changed row and 17 marks a red download row. This
        ' value is written to the OutStatus cell at the end.
        Dim overRiddenImage As Int64 = -1
        oGridRowStyle.BackColor = Color.White
        If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
            ' A row with any change flag set marks the form changed and starts with image 0. The
            ' download branch below may override that.
            If CheckRowStatus(e.Row) Then
                Me.bOfficechange = True
                overRiddenImage = 0
            End If
            If Is_Download Then
                If Me.oCHDownload.ls_Officers.Count > 0 Then
                    Dim iIDX As Integer = 0
                    Dim oClientStoreBLL As New ClientStoreBLL
                    ' The officer's stored name is looked up by refno. When no row comes back, the
                    ' row keeps its style and the image set so far.
                    Dim dt As DataTable = oClientStoreBLL.GetOfficerName(e.Row.Cells("OfficerRefno").Text)
                    If dt.Rows.Count > 0 Then
                        oGridRowStyle = General.DownloadView.SetCHViewRow2(dt.Rows(0), e.Row, Me.oCHDownload.ls_Officers, Me.DownloadCancelled, Me.ls_Cosec_Officers, iIDX, Is_New)
                        ' A red style is not applied, so the row keeps its earlier style and only
                        ' the image becomes 17. A non-white, non-red style is applied, marks the
                        ' form changed and sets image 0.
                        If oGridRowStyle.BackColor = Color.Red Then
                            overRiddenImage = 17
                        Else
                            e.Row.RowStyle = oGridRowStyle
                            If oGridRowStyle.BackColor <> Color.White Then
                                Me.bOfficechange = True
                                overRiddenImage = 0
                            End If
                        End If
                    End If
                Else
                    ' In download mode with an empty officer list, any image 0 from the change
                    ' flags is cleared back to -1.
                    overRiddenImage = -1
                End If
            Else
                e.Row.RowStyle = oGridRowStyle
            End If
            ' The image is written last, after both the change-flag and the download checks, so
            ' the tooltip handler sees the final value.
            e.Row.Cells("OutStatus").ImageIndex = overRiddenImage
        End If

    End Sub

End Class
