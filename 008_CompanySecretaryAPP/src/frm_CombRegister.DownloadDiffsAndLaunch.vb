' Shows the differences between downloaded company data and the form, writes the ones the user
' picks into the form, and opens the dialogs used to act on officer and PSC differences.
' PopulateDDiffBindList binds the company differences to a grid with every row checked. The Update
' button walks the checked rows, writes each value into its control and removes each applied row
' from the shared binding list. It then refetches the grid and closes the download panel. The
' Launch helpers copy the form's LLP, download, guarantee and company-secretary flags into a modal
' dialog, show it, dispose it, and in two Launch_Selection overloads return the new officer and
' person keys by reference.
Imports System.ComponentModel
Imports ClientManager_BLL
Imports ClientManager_BLL.Utility
Imports CompanySecretary_APP.General
Imports CompanySecretary_APP.General.DownloadView

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

#Region " Properties "

#End Region

#Region " Controls "

    ''' <summary>
    ''' Each checked difference is written into its matching control on the Company tab, and the row
    ''' is marked Dirty. Any runtime error jumps to Error_Handler, which clears bUpdate, refetches
    ''' the grid, closes the panel and shows the error. Rows handled before the error stay applied
    ''' and removed.
    ''' </summary>
    Private Sub btn_UpdateCompanyChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_UpdateCompanyChanges.Click
        On Error GoTo Error_Handler

        TAB_CombinedRegister.SelectedTab = tp_Company

        ' Copied before the loop removes applied rows from m_blstCompanyDownloadDiffs, so this
        ' list keeps every difference as it stood when the button was clicked.
        m_lstCompanyDownloadDiffs = m_blstCompanyDownloadDiffs.ToList

        ' Only checked rows are visited; unchecked rows stay in the list untouched.
        For Each row As Janus.Windows.GridEX.GridEXRow In grdCompanyDownloadDiffs.GetCheckedRows
            Dim dd As New DownloadDifference
            ' The row's bound DownloadDifference object, so setting Dirty and the Remove call
            ' below act on the same instance the binding list holds.
            dd = row.DataRow

            ' FieldName is matched against CompanyFields member names via ToString; a name
            ' matching no case leaves Dirty as it was, and only Dirty rows are removed below.
            Select Case dd.FieldName

                Case CompanyFields.CompanyName.ToString
                    Set_CHView(Me.tb_CompanyName, ToolTip1)
                    dd.Dirty = True
                    ' Runs after the name has been written, so the check sees the downloaded name.
                    checkCompanyNameChanges()
                Case CompanyFields.RegisteredNo.ToString
                    Set_CHView(Me.tb_RegisteredNo, ToolTip1)
                    dd.Dirty = True
                Case CompanyFields.County.ToString
                    Set_CHView(Me.tb_County, ToolTip1)
                    dd.Dirty = True
                Case CompanyFields.Premise.ToString
                    Set_CHView(Me.tb_Premise, ToolTip1)
                    dd.Dirty = True
                Case CompanyFields.Street.ToString
                    Set_CHView(Me.tb_Street, ToolTip1)
                    dd.Dirty = True
                Case CompanyFields.PostTown.ToString
                    Set_CHView(Me.tb_PostTown, ToolTip1)
                    dd.Dirty = True
                Case CompanyFields.PostCode.ToString
                    Set_CHView(Me.tb_PostCode, ToolTip1)
                    dd.Dirty = True
                Case CompanyFields.DissolvedDate.ToString
                    Set_CHView(Me.tb_DissolvedDate, ToolTip1)
                    dd.Dirty = True
                Case CompanyFields.AddressBlock.ToString
                    ' bUpdate is True only while download values are written into the controls. An
                    ' error in between exits through Error_Handler, which clears it.
                    bUpdate = True
                    SetAddressBlockView()
                    bUpdate = False
                    dd.Dirty = True
                    ' Called after bUpdate has gone back to False, so the address check runs with
                    ' the flag cleared, as it does after a user edit.
                    checkUIAddressChanges()
                Case CompanyFields.YearEndDate.ToString
                    Set_CHView(Me.tb_YearEndDate, ToolTip1)
                    dd.Dirty = True

                Case CompanyFields.DateOfIncorporation.ToString
                    Set_CHView(Me.tb_DateOfIncorporation, ToolTip1)
                    dd.Dirty = True
                Case CompanyFields.LastAccountsMadeUpTo.ToString
                    Set_CHView(Me.tb_LastAccountsMadeUpTo, ToolTip1)
                    dd.Dirty = True

                Case CompanyFields.NextAccountsMadeUpTo.ToString
                    Set_CHView(Me.tb_NextAccountsMadeUpTo, ToolTip1)
                    dd.Dirty = True
                    ' Follows the write, so the check works on the downloaded date.
                    checkNextAccountsMadeUpTo()

                Case CompanyFields.NextAccountsDue.ToString
                    Set_CHView(Me.tb_NextAccountsDue, ToolTip1)
                    dd.Dirty = True

                Case CompanyFields.NextARMadeUpTo.ToString
                    Set_CHView(Me.tb_Next_AR_MadeUpTo, ToolTip1)
                    dd.Dirty = True

                Case CompanyFields.LastARMadeUpTo.ToString
                    Set_CHView(Me.tb_Last_AR_MadeUpTo, ToolTip1)
                    dd.Dirty = True

                Case CompanyFields.NextARDue.ToString
                    Set_CHView(Me.tb_Next_AR_Due, ToolTip1)
                    dd.Dirty = True

                Case CompanyFields.LastMembersList.ToString
                    Set_CHView(Me.tb_LastMembersList, ToolTip1)
                    dd.Dirty = True

                Case CompanyFields.EntityType.ToString

                    ' Combo fields take the raw download value rather than going through
                    ' Set_CHView, because the value must match an existing list item.
                    Dim sDownloadValue As String = dd.DownloadValue
                    bUpdate = True
                    Dim sInvalidItem As String = SetCHComboBoxView(MCompanyType, 0, sDownloadValue, False, "")
                    ' A non-empty return means the value was not found. The warning is then shown
                    ' on the combo and Dirty stays unset, so the row remains in the grid. For
                    ' example, if the helper returns "X", the message reads "The download value X
                    ' is not present in the items list."
                    If sInvalidItem.Length > 0 Then
                        ep_Warn.SetError(MCompanyType, String.Format("The download value {0} is not present in the items list.", sInvalidItem))
                    Else
                        dd.Dirty = True
                    End If
                    bUpdate = False
                    ' The validation handler is invoked directly with Nothing for sender and e
                    ' once bUpdate is False, so that handler must not use either argument.
                    MCompanyType_Validating(Nothing, Nothing)

                ' Same pattern as EntityType, but no validation handler is called afterwards.
                Case CompanyFields.PlaceOfReg.ToString

                    Dim sDownloadValue As String = dd.DownloadValue
                    bUpdate = True
                    Dim sInvalidItem As String = SetCHComboBoxView(MPlaceOfReg, 0, sDownloadValue, False, "")
                    If sInvalidItem.Length > 0 Then
                        ep_Warn.SetError(MPlaceOfReg, String.Format("The download value {0} is not present in the items list.", sInvalidItem))
                    Else
                        dd.Dirty = True
                    End If
                    bUpdate = False

                Case CompanyFields.SICCode1.ToString
                    Set_CHView(Me.tb_SIC1, ToolTip1)
                    dd.Dirty = True
                Case CompanyFields.SICCode2.ToString
                    Set_CHView(Me.tb_SIC2, ToolTip1)
                    dd.Dirty = True
                Case CompanyFields.SICCode3.ToString
                    Set_CHView(Me.tb_SIC3, ToolTip1)
                    dd.Dirty = True
                Case CompanyFields.SICCode4.ToString
                    Set_CHView(Me.tb_SIC4, ToolTip1)
                    dd.Dirty = True

                Case CompanyFields.AccountsStatus.ToString
                    bUpdate = True
                    ' The tooltip text is read before Set_CHView runs and is then used to choose
                    ' the selected item, so the selection follows the tooltip as it was before the
                    ' update.
                    Dim origToolTipText As String = ToolTip1.GetToolTip(cbo_CompanyStatement)

                    Set_CHView(Me.cbo_CompanyStatement, ToolTip1)

                    cbo_CompanyStatement.SelectedItem = cbo_CompanyStatement.Items(origToolTipText)
                    dd.Dirty = True
                    bUpdate = False
                Case CompanyFields.AccountsStatusDateFrom.ToString
                    bUpdate = True
                    ' Written while bUpdate is True, like the other non-text controls.
                    Set_CHView(Me.cc_DateFrom, ToolTip1)
                    dd.Dirty = True
                    bUpdate = False

            End Select

            ' Removing from the binding list also removes the row from the bound grid; rows not
            ' marked Dirty, such as a combo value that was not found, stay visible.
            If dd.Dirty Then
                m_blstCompanyDownloadDiffs.Remove(dd)
            End If
        Next

        'refresh bc grid??
        DDiffBindListRefetch()
        ' Both the success path and the error path refetch the grid and close the panel.
        OpenAndCloseDownloadPanel(False)
        Exit Sub

' Only a runtime error reaches this label.
Error_Handler:
        bUpdate = False
        ' The refetch re-checks every remaining row, so rows the user had unchecked come back
        ' checked after an error.
        DDiffBindListRefetch()
        OpenAndCloseDownloadPanel(False)
        MessageBox.Show(Err.Description)
        Exit Sub

    End Sub

#Region " Officers and CoSec "

    ''' <summary>
    ''' Sets the action text of each officer difference row. Rows whose section is exactly "Existing
    ''' Officer" get View wording and all other sections get Add wording. LLP forms say Member
    ''' instead of Officer, so an existing row on an LLP reads "View Member".
    ''' </summary>
    Private Sub grdOfficerDownloadDiffs_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grdOfficerDownloadDiffs.FormattingRow

        ' A new style object per row, so colour changes on one row do not carry over to others.
        Dim gxStyle As New Janus.Windows.GridEX.GridEXFormatStyle
        gxStyle.ForeColor = Color.Green
        e.Row.Cells("viewdiffs").FormatStyle = gxStyle

        If e.Row.Cells("section").Value = "Existing Officer" Then
            If Is_LLP Then
                e.Row.Cells("viewdiffs").Text = "View Member"
            Else
                e.Row.Cells("viewdiffs").Text = "View Officer"
            End If
        Else
            If Is_LLP Then
                e.Row.Cells("viewdiffs").Text = "Add Member"
            Else
                e.Row.Cells("viewdiffs").Text = "Add Officer"
            End If
        End If

    End Sub

    ''' <summary>
    ''' BindingList(Of T) built from an IList wraps that list rather than copying it, so removals
    ''' made through m_blstCompanyDownloadDiffs also remove items from lst.
    ''' </summary>
    Public Sub PopulateDDiffBindList(ByVal lst As List(Of DownloadDifference))

        m_blstCompanyDownloadDiffs = New BindingList(Of DownloadDifference)(lst)
        grdCompanyDownloadDiffs.DataSource = m_blstCompanyDownloadDiffs

        ' Every row starts checked, so clicking Update applies all differences unless the user
        ' unchecks some.
        grdCompanyDownloadDiffs.CheckAllRecords()

        grdCompanyDownloadDiffs.ColumnAutoResize = True

        m_lstCHDownloadDiffs = New List(Of DownloadDifference)

        ' A separate copy taken at population time, unaffected by the removals made later through
        ' the binding list.
        m_lstCHDownloadDiffs = lst.ToList

    End Sub

    ''' <summary>
    ''' Refetch reloads the rows from the binding list after removals, then all remaining rows are
    ''' checked again.
    ''' </summary>
    Public Sub DDiffBindListRefetch()
        grdCompanyDownloadDiffs.Refetch()
        grdCompanyDownloadDiffs.CheckAllRecords()
    End Sub
    ''' <summary>
    ''' Appends to blst rather than replacing its contents, so calling this twice with the same list
    ''' binds each difference twice.
    ''' </summary>
    Public Sub PopulateDownDiffBindList(lst As List(Of DownloadDifference), blst As System.ComponentModel.IBindingList, grd As Janus.Windows.GridEX.GridEX)

        For Each dd As DownloadDifference In lst
            blst.Add(dd)
        Next
        grd.DataSource = blst
        grd.CheckAllRecords()
        grd.ColumnAutoResize = True

    End Sub
#End Region
#Region " PSC "

    ''' <summary>
    ''' New PSC rows whose type is a legal person are flagged with a red WARNING. Other new PSC rows
    ''' offer Add PSC and Add Existing PSC, and every other section gets View PSC.
    ''' </summary>
    Private Sub grdPSCDownloadDiffs_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grdPSCDownloadDiffs.FormattingRow

        Dim gxStyle As New Janus.Windows.GridEX.GridEXFormatStyle

        gxStyle.ForeColor = Color.Green

        e.Row.Cells("viewdiffs").FormatStyle = gxStyle

        If e.Row.Cells("section").Value = "New PSC" Then

            ' ToLower makes the match case-insensitive, so "PSCLegalPerson" also matches.
            If e.Row.Cells("PSCType").Value.ToString.ToLower = "psclegalperson" Then
                ' This FormatStyle is the per-row gxStyle set above, so red replaces green for
                ' this row only.
                e.Row.Cells("viewdiffs").FormatStyle.ForeColor = Color.Red
                e.Row.Cells("viewdiffs").Text = "WARNING"

            Else

                e.Row.Cells("viewdiffs").Text = "Add PSC"
                e.Row.Cells("action2").Text = "Add Existing PSC"

            End If

        Else
            ' existing
            e.Row.Cells("viewdiffs").Text = "View PSC"
        End If

    End Sub

#End Region

#Region " Launch Forms "

    ''' <summary>
    ''' Opens FrmPersonMaintain modally, configured from this form's flags. HasCSJob is True only
    ''' when a company-secretary job was added and the licence is active.
    ''' </summary>
    Private Sub Launch_PersonMaint(ByVal PersonTypeIn As PersonType, ByVal lrefno As Long, ByVal sEntityType As String, ByVal TheDownloadOfficer As AR_Officer, ByVal TheMode As MaintainModes)
        Dim ffrm As New FrmPersonMaintain
        ffrm.HasCSJob = isCoSecAdded And COSEC_License.Active
        ffrm.Is_LLP = Is_LLP
        ffrm.Is_Download = Is_Download
        ffrm.Is_Guarantee = Is_Guarantee
        ffrm.EntityType = sEntityType

        ' For other person types IsHuman is not set, so it keeps whatever value the dialog starts
        ' with.
        If PersonTypeIn = PersonType.HUMAN Then
            ffrm.IsHuman = True
        End If
        ' Mode set - if Officer we shld bring the newly created officer straight'
        ' onto that officers form
        Select Case TheMode
            Case MaintainModes.OFFICER
                ffrm.MyMode = FrmPersonMaintain.Modes.OFFICER
            Case MaintainModes.PERSON
                ffrm.MyMode = FrmPersonMaintain.Modes.PERSON
            Case MaintainModes.PSC
                ffrm.MyMode = FrmPersonMaintain.Modes.PSC
            ' Any other MaintainModes value is cast by its underlying number, so it maps to the
            ' FrmPersonMaintain.Modes member with the same value.
            Case Else
                ffrm.MyMode = CType(TheMode, FrmPersonMaintain.Modes)
        End Select
        ffrm.OfficerKey = 0
        ' A reference number of 0 opens the dialog with no record loaded and HideNewTabs called.
        If lrefno = 0 Then
            ffrm.HideNewTabs()
            ffrm.RefNoIn = 0
        Else
            ffrm.RefNoIn = lrefno
        End If
        ffrm.pOfficer = TheDownloadOfficer
        ffrm.ShowDialog()
        ' Forms shown with ShowDialog are not disposed when they close, hence the explicit
        ' Dispose.
        ffrm.Dispose()
        ffrm = Nothing

    End Sub

    ''' <summary>
    ''' Same set-up as Launch_PersonMaint, plus the downloaded PSC row passed as PSCDownload before
    ''' the dialog opens.
    ''' </summary>
    Private Sub Launch_PersonMaintWithPSCDownload(ByVal PersonTypeIn As PersonType, ByVal lrefno As Long, ByVal sEntityType As String, ByVal TheDownloadOfficer As AR_Officer, ByVal TheMode As MaintainModes, ByVal PSCDnld As DataRow)
        Dim ffrm As New FrmPersonMaintain
        ffrm.HasCSJob = isCoSecAdded And COSEC_License.Active
        ffrm.Is_LLP = Is_LLP
        ffrm.Is_Download = Is_Download
        ffrm.Is_Guarantee = Is_Guarantee
        ffrm.EntityType = sEntityType
        ffrm.PSCDownload = PSCDnld

        If PersonTypeIn = PersonType.HUMAN Then
            ffrm.IsHuman = True
        End If
        ' Mode set - if Officer we shld bring the newly created officer straight'
        ' onto that officers form
        Select Case TheMode
            Case MaintainModes.OFFICER
                ffrm.MyMode = FrmPersonMaintain.Modes.OFFICER
            Case MaintainModes.PERSON
                ffrm.MyMode = FrmPersonMaintain.Modes.PERSON
            Case MaintainModes.PSC
                ffrm.MyMode = FrmPersonMaintain.Modes.PSC
            Case Else
                ffrm.MyMode = CType(TheMode, FrmPersonMaintain.Modes)
        End Select
        ffrm.OfficerKey = 0
        If lrefno = 0 Then
            ffrm.HideNewTabs()
            ffrm.RefNoIn = 0
        Else
            ffrm.RefNoIn = lrefno
        End If
        ffrm.Is_LLP = Is_LLP
        ffrm.pOfficer = TheDownloadOfficer
        ffrm.ShowDialog()
        ffrm.Dispose()
        ffrm = Nothing

    End Sub
    ''' <summary>
    ''' Prefills the selection grid's name cell with the officer name and commits it with UpdateData
    ''' before the dialog opens in CREATE_PSC mode.
    ''' </summary>
    Private Sub Launch_Selection(ByVal oOfficer As AR_Officer)

        Dim ffrm As New FrmSelection
        ffrm.GRDSelection.RemoveFilters()
        ffrm.GRDSelection.Row = -2
        ffrm.GRDSelection.SetValue("name", oOfficer.OfficerName)
        ffrm.GRDSelection.UpdateData()
        ffrm.WithCSJob = isCoSecAdded And COSEC_License.Active

        ffrm.Is_LLP = Is_LLP
        ffrm.Is_Download = Is_Download
        ffrm.Is_Guarantee = Is_Guarantee
        ffrm.Mode = FrmSelection.Modes.CREATE_PSC
        ffrm.Mode = FrmSelection.Modes.CREATE_PSC
        ffrm.pOfficer = oOfficer
        ffrm.ShowDialog()
        ffrm.Dispose()

    End Sub
    'FrmSelection This is the change to add person stuff
    Private Sub Launch_Selection(ByVal oOfficer As AR_Officer, ThePSCDetails As DataRow, Optional ByRef NewOfficerKey As Long = 0, Optional ByRef NewPersonKey As Long = 0)

        Dim ffrm As New FrmSelection
        ffrm.GRDSelection.RemoveFilters()
        ffrm.GRDSelection.Row = -2
        ffrm.GRDSelection.SetValue("name", oOfficer.OfficerName)
        ffrm.GRDSelection.UpdateData()

        ffrm.WithCSJob = isCoSecAdded And COSEC_License.Active

        ffrm.Is_LLP = Is_LLP
        ffrm.Is_Download = Is_Download
        ffrm.Is_Guarantee = Is_Guarantee
        ffrm.Mode = FrmSelection.Modes.CREATE_PSC
        ffrm.Mode = FrmSelection.Modes.CREATE_PSC
        ffrm.PSCDetail = ThePSCDetails
        ffrm.pOfficer = oOfficer
        ffrm.ShowDialog()
        NewOfficerKey = ffrm.OfficerKey
        NewPersonKey = ffrm.PersonKey
        ffrm.Dispose()
        ffrm = Nothing

    End Sub

    ''' <summary>
    ''' Filters the selection grid before it opens. Corporate PSCs are limited to the listed entity
    ''' types and everyone else is limited to other types. When a client with the same name or
    ''' surname exists, rows are further limited to that name. FilterText carries the type filter as
    ''' text for the dialog.
    ''' </summary>
    Private Sub Launch_Selection(ByVal oOfficer As AR_Officer, ThePSCDetails As DataRow, TheBreakDown As CHDownloadBreakdown, Optional ByRef NewOfficerKey As Long = 0, Optional ByRef NewPersonKey As Long = 0)

        Dim ffrm As New FrmSelection
        ffrm.GRDSelection.RemoveFilters()

        Dim entities() As String = {"Company Limited By Shares", "Company Limited By Guarantee", "LLP",
                                    "Charity Unincorporated", "Charity Incorporated", "Charitable Trust",
                                    "Trust"}
        ' Any value other than "TRUE" is treated as an individual and goes to the surname branch.
        If ThePSCDetails("iscorporation") = "TRUE" Then

            Dim colType As Janus.Windows.GridEX.GridEXColumn = ffrm.GRDSelection.RootTable.Columns("TYPE")
            Dim valuecondition As New Janus.Windows.GridEX.GridEXFilterCondition(colType, Janus.Windows.GridEX.ConditionOperator.In,
                                                                                  entities)
            Dim FilterText = "[Type] IN ('Company Limited by Shares', 'Company limited by Guarantee', 'LLP', 'Charity Unincorporated', 'Charity Incorporated', 'Charitable Trust', 'Trust')"

            If fClientManager.FindClientFromName(ThePSCDetails("name")) Then

                Dim colName As Janus.Windows.GridEX.GridEXColumn = ffrm.GRDSelection.RootTable.Columns("NAME")
                Dim namecondition As New Janus.Windows.GridEX.GridEXFilterCondition(colName, Janus.Windows.GridEX.ConditionOperator.Equal, ThePSCDetails("name"))

                ' Both the type and the name conditions are combined into one filter on the root
                ' table.
                Dim f As New Janus.Windows.GridEX.GridEXFilterCondition()
                f.AddCondition(valuecondition)
                f.AddCondition(namecondition)
                ffrm.GRDSelection.RootTable.FilterCondition = f

            Else
                ffrm.GRDSelection.RootTable.FilterCondition = valuecondition
            End If
            ffrm.FilterText = FilterText

        Else

            Dim colType As Janus.Windows.GridEX.GridEXColumn = ffrm.GRDSelection.RootTable.Columns("TYPE")
            Dim valuecondition As New Janus.Windows.GridEX.GridEXFilterCondition(colType, Janus.Windows.GridEX.ConditionOperator.NotIn,
                                                                                  entities)
            Dim FilterText = "[Type] NOT IN ('Company Limited by Shares', 'Company limited by Guarantee', 'LLP', 'Charity Unincorporated', 'Charity Incorporated', 'Charitable Trust', 'Trust')"

            If fClientManager.FindClientFromSurname(ThePSCDetails("surname")) Then

                Dim colName As Janus.Windows.GridEX.GridEXColumn = ffrm.GRDSelection.RootTable.Columns("NAME")
                ' The surname is compared with the NAME column for equality, so the grid only
                ' keeps rows whose whole name equals the surname.
                Dim namecondition As New Janus.Windows.GridEX.GridEXFilterCondition(colName, Janus.Windows.GridEX.ConditionOperator.Equal, ThePSCDetails("surname"))

                Dim f As New Janus.Windows.GridEX.GridEXFilterCondition()
                f.AddCondition(valuecondition)
                f.AddCondition(namecondition)
                ffrm.GRDSelection.RootTable.FilterCondition = f

            Else
                ffrm.GRDSelection.RootTable.FilterCondition = valuecondition
            End If
            ffrm.FilterText = FilterText

        End If


        ffrm.WithCSJob = isCoSecAdded And COSEC_License.Active

        ffrm.Is_LLP = Is_LLP
        ffrm.Is_Download = Is_Download
        ffrm.Is_Guarantee = Is_Guarantee
        ffrm.Mode = FrmSelection.Modes.CREATE_PSC
        ffrm.Mode = FrmSelection.Modes.CREATE_PSC
        ffrm.BreakDown = TheBreakDown
        ffrm.PSCDetail = ThePSCDetails
        ffrm.pOfficer = oOfficer
        ffrm.ShowDialog()
        ' Read before Dispose so the keys chosen or created in the dialog reach the caller.
        NewOfficerKey = ffrm.OfficerKey
        NewPersonKey = ffrm.PersonKey
        ffrm.Dispose()
        ffrm = Nothing

    End Sub


#End Region

#End Region

End Class
