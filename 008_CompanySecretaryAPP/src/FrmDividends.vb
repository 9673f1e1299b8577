' Edits one dividend record for the client selected elsewhere in the application. On load it fills
' the share-class and signer lists, then, if lRefno is set, copies the stored dividend into the
' controls and shows the member and minutes grids. Saving validates the controls, builds a
' DividendPaid, inserts or updates it, then writes each member allocation row back. dOrgDataClass
' keeps the last loaded or saved values, and CheckforChanges compares against them so closing can
' offer to save. Printing splits the ticked members into tax-voucher and waiver reports. Minutes
' files are created, opened, printed and deleted here, and extracted or zipped document paths are
' tracked in m_dicFilesGDPR for deletion on close.
Imports ClientManager_BLL
Imports ClientManager_DAL
Imports Janus.Windows.GridEX
Imports Janus.Windows.EditControls
Imports System.Linq
Imports CompanySecretary_APP.General

Public Class FrmDividends
    ''' <summary>
    ''' Used only to fetch the client's share capital rows for the share-class drop-down.
    ''' </summary>
    Dim oshareallocation As New ClsAllocationofShares
    Dim oDivData As New ClsDividendData
    ''' <summary>
    ''' Values as last loaded or saved. It stays Nothing for a new dividend until the first save, so
    ''' CheckforChanges reports a change and CreateMinutes needs a prior load or save.
    ''' </summary>
    Dim dOrgDataClass As ClsDividend.DividendPaid
    Private _lClientId As Long = -1
    Public Property lClientId() As Long
        Get
            Return _lClientId
        End Get
        Set(value As Long)
            _lClientId = value
        End Set
    End Property

    ''' <summary>
    ''' -1 marks a dividend not yet in the database. SaveData inserts while it is -1 and then stores
    ''' the new key here, so later saves update instead.
    ''' </summary>
    Private _lRefno As Long = -1
    Public Property lRefno() As Long
        Get
            Return _lRefno
        End Get
        Set(value As Long)
            _lRefno = value
        End Set
    End Property

    ''' <summary>
    ''' Refilled on each print from the ticked grid rows; members with bwaiverset go here, the rest
    ''' to lstTaxVoucher.
    ''' </summary>
    Private lstWaiver As List(Of ClsMemberAllocation)
    Private lstTaxVoucher As List(Of ClsMemberAllocation)
    Private fDocPath As String
    Private fTabMinutes As Janus.Windows.UI.Tab.UITabPage
    ''' <summary>
    ''' Maps each extracted or generated document path to its last write time. The map is handed to
    ''' Helpers.DeleteUnwantedDictionaryFiles once the form is allowed to close.
    ''' </summary>
    Dim m_dicFilesGDPR As Dictionary(Of String, Date)

    Sub New()

        ' This call is required by designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager

    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Returns True when the form may close. Yes saves only after validation passes, No discards
    ''' and Cancel keeps the form open. Any other button result falls out of the Select, so the
    ''' Function returns its default False and the form stays open.
    ''' </summary>
    Function CloseForm() As Boolean

        If CheckforChanges() Then
            Select Case MsgBox("Do you want to save your changes", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, "Save Details")
                Case MsgBoxResult.Yes
                    ' A failed validation cancels the close and leaves the error markers on the
                    ' controls for the user to correct.
                    If ValidateData() = True Then
                        'save
                        SaveData()
                        Return True
                    Else
                        Return False
                    End If
                Case MsgBoxResult.Cancel
                    Return False
                Case MsgBoxResult.No
                    Return True
            End Select

        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Tracked files are deleted only after a confirmed close, so they stay on disk while the user
    ''' can still return to them.
    ''' </summary>
    Private Sub FrmDividends_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Not CloseForm() Then
            e.Cancel = True
        Else
            Helpers.DeleteUnwantedDictionaryFiles(m_dicFilesGDPR)
        End If


    End Sub

    Private Sub FrmDividends_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CenterToScreen()
        Initializeform()
        ' The map is created after Initializeform; only later button actions add to it.
        m_dicFilesGDPR = New Dictionary(Of String, Date)


    End Sub

    ''' <summary>
    ''' Order matters here. The client id must be set before the share and officer lists are loaded,
    ''' because both queries use it, and fCompany must exist before setUpMinutesGrid asks it for
    ''' minutes.
    ''' </summary>
    Public Sub Initializeform()

        lClientId = General_SelectedClient.RefNo
        PopulateSharelist()
        LoadOfficers()
        fCompany = New Company
        ' An existing dividend gets its members and minutes shown. A new one hides both tabs until
        ' it has been saved.
        If lRefno <> -1 Then
            LoadData()

            UiTabMembers.TabVisible = True
            setUpMinutesGrid()
        Else

            UiTabMembers.TabVisible = False
            UiTabMinutes.TabVisible = False
        End If

    End Sub

    ''' <summary>
    ''' Fills the share-class drop-down from five columns per row. Column 0 is hidden and serves as
    ''' the Refno key, the Class column is displayed, and column 2's stored 0 or 1 is shown as
    ''' Ordinary or Preference. An empty result leaves the drop-down empty, which ValidateData then
    ''' flags. Errors are shown to the user, not rethrown.
    ''' </summary>
    Public Sub PopulateSharelist()
        Dim dtdata As DataTable
        Dim drdataRow As DataRow
        Try
            dtdata = oshareallocation.getShareCapitalDetailsByClient(lClientId, False)
            If dtdata.Rows.Count = 0 Then
            Else
                mdivType.DropDownList.Columns(3).Caption = "Authorised"
                mdivType.DropDownList.Columns(4).Caption = "Allotted"
                For Each drdataRow In dtdata.Rows
                    mdivType.DropDownList.AddItem(New Object() {drdataRow(0), drdataRow(1), drdataRow(2), drdataRow(3), drdataRow(4)})
                Next
                mdivType.DropDownList.Columns(0).Visible = False
                mdivType.ValueMember = "Refno"
                mdivType.DisplayMember = "Class"
                ' Preselects the first class so a new dividend starts with a value; LoadData
                ' overrides it for an existing one.
                mdivType.SelectedIndex = 0

                mdivType.DropDownList.Columns(2).HasValueList = True
                mdivType.DropDownList.Columns(2).ValueList.Add("0", "Ordinary")
                mdivType.DropDownList.Columns(2).ValueList.Add("1", "Preference")

            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub


    ''' <summary>
    ''' Reads the dividend for lRefno, keeps it as the comparison snapshot, copies it into the
    ''' controls and then loads the member grid.
    ''' </summary>
    Sub LoadData()

        Dim dDividendClass As ClsDividend.DividendPaid
        Try
            dDividendClass = oDivData.GetDividendsByRefno(lRefno)
            dOrgDataClass = dDividendClass
            With dDividendClass
                txtDivDesc.Text = .DescriptionofDiv
                mdivType.Value = .ldivtype
                txtTotalAmount.Value = (.TotalRate)
                TxtTaxRate.Value = (.TaxRate)
                ' SaveData writes this fixed date when the picker is empty, so reading it back
                ' clears the picker again.
                If .PaymentDate = "01/01/1700" Then

                    cbDate.IsNullDate = True
                ElseIf .PaymentDate = Now.Date Then
                    cbDate.Text = Now.Date
                Else
                    cbDate.Value = .PaymentDate
                End If
                If .Holdexdate = "01/01/1700" Then

                    cbexDatePaid.IsNullDate = True
                ElseIf .Holdexdate = Now.Date Then
                    cbexDatePaid.Text = Now.Date
                Else
                    cbexDatePaid.Value = .Holdexdate
                End If
                ' Selects the signer by value among the names added by LoadOfficers.
                UiSign.SelectedValue = .Signedby

            End With

            ShowMembersGrid()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Adds the first column of each returned row as a signer name. There is no error handling
    ''' here, so a failing query surfaces in the Load handler.
    ''' </summary>
    Sub LoadOfficers()
        Dim dtdata As DataTable
        Dim drdataRow As DataRow

        dtdata = oDivData.GetSecretarysForSign(lClientId)
        For Each drdataRow In dtdata.Rows
            UiSign.Items.Add(drdataRow(0))

        Next drdataRow
        UiSign.DisplayMember = "Name"
    End Sub

    ''' <summary>
    ''' Puts an error marker on every missing field but moves focus only to the first one found;
    ''' blankFlag records whether any check failed. It returns True only when nothing was flagged;
    ''' otherwise it ends with the Function default, False. The share-class check sets the flag
    ''' without moving focus.
    ''' </summary>
    Function ValidateData() As Boolean
        Dim blankFlag As Boolean

        ErrorDividend.Clear()
        If mdivType.Value Is Nothing Then
            ErrorDividend.SetError(mdivType, "No share class information has been added/selected.")
            If blankFlag = False Then blankFlag = True

        End If

        If txtDivDesc.Text = "" Then
            If blankFlag = False Then
                txtDivDesc.Select()
                blankFlag = True
            End If
            ErrorDividend.SetError(txtDivDesc, "Please enter the Description of the Dividend")
        End If

        If cbDate.IsNullDate = True Then
            If blankFlag = False Then
                cbDate.Select()
                blankFlag = True
            End If
            ErrorDividend.SetError(cbDate, "Please enter the payment date")
        End If

        If cbexDatePaid.IsNullDate = True Then
            If blankFlag = False Then
                cbexDatePaid.Select()
                blankFlag = True
            End If
            ErrorDividend.SetError(cbexDatePaid, "Please enter the ex date")
        End If

        ' A zero total is treated the same as an empty one.
        If txtTotalAmount.Value = 0 Then
            If blankFlag = False Then
                txtTotalAmount.Select()
                blankFlag = True
            End If
            ErrorDividend.SetError(txtTotalAmount, "Please enter the Total Amount Paid")
        End If
        If blankFlag = False Then Return True
    End Function
    ''' <summary>
    ''' Builds a DividendPaid from the controls, clamping the tax rate into 0 to 100 and writing the
    ''' clamped value back to the box (for example, 150 becomes 100). An empty date picker is saved
    ''' as the fixed date that LoadData and CheckforChanges read as empty.
    ''' </summary>
    Public Function SaveData() As Long
        Dim dDividendClass As New ClsDividend.DividendPaid
        Dim lRef As Long
        Dim controlfile As ClsControlFile
        With dDividendClass
            .DescriptionofDiv = txtDivDesc.Text
            .ldivtype = mdivType.Value
            .TotalRate = txtTotalAmount.Value
            If TxtTaxRate.Value > 100 Then
                TxtTaxRate.Value = 100
            ElseIf TxtTaxRate.Value < 0 Then
                TxtTaxRate.Value = 0
            End If
            .TaxRate = TxtTaxRate.Value
            If cbDate.IsNullDate = True Then
                .PaymentDate = "01/01/1700"
            Else
                .PaymentDate = cbDate.Value
            End If
            If cbexDatePaid.IsNullDate = True Then
                .Holdexdate = "01/01/1700"
            Else
                .Holdexdate = cbexDatePaid.Value
            End If
            .Signedby = UiSign.Text
            .ClientNo = lClientId
            .Refno = lRefno
        End With


        ' The snapshot takes the saved values, so CheckforChanges sees no difference straight
        ' after a save.
        dOrgDataClass = dDividendClass


        ' A new dividend must have its key in lRefno before ShowMembersGrid runs, because the
        ' member grid is loaded by lRefno.
        If lRefno = -1 Then
            lRef = oDivData.InsertDividendsDetails(dDividendClass)
            lRefno = lRef
            dDividendClass.Refno = lRef
            ShowMembersGrid()
            SavedGridData()
        Else
            ' For an existing dividend this saves the grid rows, updates the record by lRefno,
            ' reloads the grid, and then saves its rows once more.
            SavedGridData()

            oDivData.UpdateDividendAllocationDetailsByRefno(dDividendClass, lRefno)
            ShowMembersGrid()
            SavedGridData()
        End If

    End Function
    ''' <summary>
    ''' Reads the list bound by ShowMembersGrid. Rows whose Refno is -1 are inserted and the others
    ''' are updated by their own Refno, then the grid is reloaded from the database.
    ''' </summary>
    Public Sub SavedGridData()
        Dim oDividendData As New ClsDividendData
        Dim lstmembers As List(Of ClsMemberAllocation) = CType(GrdMembers.DataSource, List(Of ClsMemberAllocation))

        For Each opersec In lstmembers
            If opersec.Refno = -1 Then
                'new allocation
                oDividendData.InsertMemberAllocation(opersec)

            Else
                oDividendData.UpdateMemberAllocation(opersec, opersec.Refno)
            End If
        Next

        ShowMembersGrid()

    End Sub

    ''' <summary>
    ''' Shows the second tab page and rebinds the member grid to the allocations for the current
    ''' lRefno.
    ''' </summary>
    Sub ShowMembersGrid()

        UiTabDividends.TabPages(1).TabVisible = True
        GrdMembers.DataSource = oDivData.GetMembersWhoHoldDividend(lRefno)
        GrdMembers.GetRows()

    End Sub


    Private Sub bt_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Save.Click
        CheckandSave()

    End Sub

    Sub CheckandSave()

        If ValidateData() Then
            SaveData()
        Else
            'No save. do nothing
        End If

    End Sub

    ''' <summary>
    ''' Tab 0 shows only Save, and tab 1 adds Print. Tab 2 shows the minutes document buttons and
    ''' hides Save, since there is nothing on it to save.
    ''' </summary>
    Private Sub UiTabDividends_SelectedTabChanged(ByVal sender As Object, ByVal e As Janus.Windows.UI.Tab.TabEventArgs) Handles UiTabDividends.SelectedTabChanged

        Select Case UiTabDividends.SelectedIndex
            Case 0
                BtnPrint.Visible = False
                btnEditDoc.Visible = False
                btnTemplates.Visible = False
                btnCreateMinutes.Visible = False
                btn_DeleteMinutes.Visible = False
                bt_Save.Visible = True
            Case 1
                BtnPrint.Visible = True
                btnEditDoc.Visible = False
                btnTemplates.Visible = False
                btnCreateMinutes.Visible = False
                btn_DeleteMinutes.Visible = False
                bt_Save.Visible = True
            Case 2
                btnEditDoc.Visible = True
                btnTemplates.Visible = True
                btnCreateMinutes.Visible = True
                BtnPrint.Visible = True
                btn_DeleteMinutes.Visible = True
                bt_Save.Visible = False
            Case Else
                Exit Sub

        End Select


    End Sub

    ''' <summary>
    ''' The form is disabled while this runs. On the minutes tab it prints the selected minutes file
    ''' in the background after the print dialog is confirmed. Otherwise it builds tax-voucher and
    ''' waiver reports from the ticked member rows.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Me.Enabled = False
        Dim cfControlFile As ClsControlFile

        Cursor.Current = Cursors.WaitCursor

        Dim oReport As New clsViewReport

        Dim olist As New ClsDividendData
        Dim dsDivData As DataSet
        Dim strselectionFormula As String
        Dim oRow As GridEXRow
        Dim oMemb As New ClsMemberAllocation
        Dim blnAND As Boolean

        If UiTabDividends.SelectedTab.Equals(UiTabMinutes) Then
            Dim printDialog As New PrintDialog()
            If grdMins.RowCount > 0 Then
                Dim docPath As String = grdMins.CurrentRow.Cells("location").Value
                If printDialog.ShowDialog() = DialogResult.OK Then
                    bwkrPrint.RunWorkerAsync(docPath)
                End If
            End If
            Me.Enabled = True
            Exit Sub
        End If

        lstTaxVoucher = New List(Of ClsMemberAllocation)
        lstWaiver = New List(Of ClsMemberAllocation)

        ' Only ticked rows are used, and each member's waiver flag decides which report it goes
        ' into.
        For indexRow = 0 To GrdMembers.GetRows.Count - 1
            oRow = GrdMembers.GetRow(indexRow)
            If oRow.Cells("SELECTEDITEM").Value = True Then
                oMemb = oRow.DataRow
                If oMemb.bwaiverset Then
                    lstWaiver.Add(oMemb)
                Else
                    lstTaxVoucher.Add(oMemb)
                End If
            End If
        Next

        ' Grid edits are written first so the report data includes them.
        SavedGridData()

        dsDivData = olist.CreateDatasetforPrint

        blnAND = False
        ' Example: lRefno 12 with ticked members (OfficerID 5, Officer_No 2) and (7, 0) gives
        ' "{Dividends.refno} = 12 and {MemberAllocation.Waiver} = False and
        ' (({MemberAllocation.OfficerID} = 5 AND ({MemberAllocation.Officer_No} = 2 OR
        ' ISNULL({MemberAllocation.Officer_No}) = true)) or (...7 AND ...0...)) ". The Boolean is
        ' concatenated as the text False.
        strselectionFormula = "{Dividends.refno} = " & lRefno.ToString & " and {MemberAllocation.Waiver} = " & False
        '
        If lstTaxVoucher.Count > 0 Then

            strselectionFormula = strselectionFormula & " and ("

            For index = 0 To lstTaxVoucher.Count - 1
                If blnAND = True Then
                    strselectionFormula = strselectionFormula & " or "
                End If
                strselectionFormula = strselectionFormula & "({MemberAllocation.OfficerID} = " & lstTaxVoucher(index).OfficerID.ToString
                strselectionFormula = strselectionFormula & " AND ({MemberAllocation.Officer_No} = " & lstTaxVoucher(index).Officer_No.ToString & " OR ISNULL({MemberAllocation.Officer_No}) = true))"
                blnAND = True
            Next
            strselectionFormula = strselectionFormula & ") "

            ' A payment date on or after this cutoff picks the newer report layout.
            ' cbDate_ValueChanged uses the same cutoff to zero the tax rate.
            If cbDate.Value.Date >= Convert.ToDateTime("06/04/2016") Then

                oReport.GenerateReportToView("Dividends_New.rpt", dsDivData, strselectionFormula)
            Else
                oReport.GenerateReportToView("Dividends.rpt", dsDivData, strselectionFormula)
            End If


        End If

        blnAND = False
        ' The waiver formula also filters by client. For each member, a non-joint holding pins
        ' Officer_No to 0, while a joint holding matches its Officer_No in three tables. Every
        ' member group also checks the joint flag (as True or False), the company and the officer
        ' reference.
        strselectionFormula = "{Dividends.refno} = " & lRefno.ToString & " and {MemberAllocation.Waiver} = " & True & " and {Dividends.client_no} = " & General_SelectedClient.RefNo.ToString
        '
        If lstWaiver.Count > 0 Then


            strselectionFormula = strselectionFormula & " and ("

            For index = 0 To lstWaiver.Count - 1
                If blnAND = True Then
                    strselectionFormula = strselectionFormula & " OR "
                End If
                strselectionFormula = strselectionFormula & "({MemberAllocation.OfficerID} = " & lstWaiver(index).OfficerID.ToString
                If Not lstWaiver(index).JointShareHolding Then
                    strselectionFormula = strselectionFormula & " AND {MemberAllocation.Officer_No} = " & 0

                Else
                    strselectionFormula = strselectionFormula & " AND {MemberAllocation.Officer_No} = " & lstWaiver(index).Officer_No.ToString
                    strselectionFormula = strselectionFormula & " AND {CVOfficers.CVOfficerID} = " & lstWaiver(index).Officer_No.ToString
                    strselectionFormula = strselectionFormula & " AND {CoShareAllotment.Officer_No} = " & lstWaiver(index).Officer_No.ToString
                End If

                strselectionFormula = strselectionFormula & " AND {CVOfficers.jointshareholding} = " & lstWaiver(index).JointShareHolding.ToString
                strselectionFormula = strselectionFormula & " AND {CVOfficers.CompanyID} = " & General_SelectedClient.RefNo.ToString
                strselectionFormula = strselectionFormula & " AND {CVOfficers.OfficerRefNo} = " & lstWaiver(index).OfficerID.ToString & ")"
                blnAND = True
            Next
            strselectionFormula = strselectionFormula & ") "
            oReport.GenerateReportToView("DividendWaiver.rpt", dsDivData, strselectionFormula)

        End If

        Cursor.Current = Cursors.Default

        ' Warns only when neither report was produced because no row was ticked.
        If lstWaiver.Count = 0 And lstTaxVoucher.Count = 0 Then
            MessageBox.Show("No member selected from the list.", "Tax Voucher\Waiver Report", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Me.Enabled = True

        ' Minutes are offered only after tax vouchers were printed. Exactly one minute means the
        ' minutes grid has never been built, so it needs full setup; with more than one,
        ' updateGrid only rebinds.
        If lstTaxVoucher.Count > 0 Then
            If MessageBox.Show("Do you want to create minutes? ", "Dividend Payment", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                CreateMinutes()
                Dim lstMinutes As List(Of MinuteDetails) = fCompany.getMinutesByDividend(lRefno)
                If lstMinutes.Count = 1 Then
                    '
                    setUpMinutesGrid()
                ElseIf lstMinutes.Count > 1 Then

                    updateGrid()
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Returns True at the first field that differs from the snapshot, or when there is no snapshot
    ''' at all. If every field matches, the Function ends with its default, False.
    ''' </summary>
    Function CheckforChanges() As Boolean
        If dOrgDataClass IsNot Nothing Then
            With dOrgDataClass
                If txtDivDesc.Text <> .DescriptionofDiv Then
                    Return True
                ElseIf mdivType.Value <> .ldivtype Then
                    Return True
                ElseIf txtTotalAmount.Value <> .TotalRate Then
                    Return True
                ElseIf TxtTaxRate.Value <> .TaxRate Then
                    Return True

                ElseIf cbDate.IsNullDate = False And .PaymentDate = "01/01/1700" Then
                    Return True
                ElseIf Not (cbDate.IsNullDate = True And .PaymentDate = "01/01/1700") AndAlso cbDate.Value <> .PaymentDate Then
                    Return True

                ElseIf cbexDatePaid.IsNullDate = False And .Holdexdate = "01/01/1700" Then
                    Return True
                ElseIf Not (cbexDatePaid.IsNullDate = True And .Holdexdate = "01/01/1700") AndAlso cbexDatePaid.Value <> .Holdexdate Then
                    Return True
                ElseIf UiSign.SelectedValue <> .Signedby Then
                    Return True

                End If
            End With
        Else
            Return True
        End If


    End Function

    ''' <summary>
    ''' Any nonzero joint-holding value puts the first image of the list in the JointShareHolder
    ''' cell.
    ''' </summary>
    Private Sub GrdMembers_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GrdMembers.FormattingRow

        If e.Row.Cells("JointShareHolding").Value <> 0 Then
            e.Row.Cells("JointShareHolder").ImageIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Rebinds the minutes grid without rebuilding its columns, so setUpMinutesGrid must have run
    ''' first. The tab is hidden when the dividend has no minutes.
    ''' </summary>
    Private Sub updateGrid()

        Dim lstMinutes As List(Of MinuteDetails) = fCompany.getMinutesByDividend(lRefno)
        If lstMinutes.Count > 0 Then
            UiTabMinutes.TabVisible = True
            grdMins.DataSource = lstMinutes
        Else
            UiTabMinutes.TabVisible = False
        End If


    End Sub

    Private Sub cboSubject_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the chosen template file with its associated application on the bwkrDoc worker.
    ''' </summary>
    Private Sub btnTemplates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemplates.Click


        Dim templateFile As New OpenFileDialog()
        templateFile.InitialDirectory = System_InfoBLL.MinutesTemplatesPath
        If templateFile.ShowDialog() = DialogResult.OK Then
            bwkrDoc.RunWorkerAsync(templateFile.FileName())

        End If

        templateFile.Dispose()

    End Sub

    ''' <summary>
    ''' Process.Start with a file path opens the file with the application registered for its type.
    ''' </summary>
    Private Sub bwkrDoc_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwkrDoc.DoWork
        Try
            Process.Start(e.Argument)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub bwkrDoc_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwkrDoc.RunWorkerCompleted
    End Sub

    ''' <summary>
    ''' For a zip file, the password comes from the row's stored encrypted value, or is asked for
    ''' when that cell is empty. The extracted .docx is then opened and tracked for deletion on
    ''' close. Any other file is opened directly. The extension test takes the last three characters
    ''' of the trimmed path, case-insensitively.
    ''' </summary>
    Private Sub btnEditDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditDoc.Click
        If grdMins.CurrentRow IsNot Nothing Then
            fDocPath = grdMins.CurrentRow.Cells("location").Value
            If Strings.Right(fDocPath.Trim, 3).ToLower = "zip" Then
                Dim filePath = fDocPath
                Dim filePassword As String
                If grdMins.CurrentRow.Cells("DocFilePassword").Value IsNot Nothing Then
                    filePassword = clsEncryptor.DecryptRijndael(grdMins.CurrentRow.Cells("DocFilePassword").Value)
                Else
                    Dim frmGetPassword As New frmFilePassword
                    If frmGetPassword.ShowDialog = Windows.Forms.DialogResult.OK Then
                        filePassword = frmGetPassword.tb_Password.Text

                    End If
                    frmGetPassword.Dispose()

                End If
                Try
                    filePath = Helpers.ExtractZipFile(filePassword, filePath, FileTypes.DOCX)
                    bwkrDoc.RunWorkerAsync(filePath)
                    ' Opening the same zip again extracts to the same path, and this guard avoids
                    ' a duplicate-key exception.
                    If Not m_dicFilesGDPR.ContainsKey(filePath) Then
                        m_dicFilesGDPR.Add(filePath, IO.File.GetLastWriteTime(filePath))
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

            Else
                bwkrDoc.RunWorkerAsync(fDocPath)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Prints through the shell "print" verb, waits up to 10000 ms for the printing application,
    ''' and then closes its main window.
    ''' </summary>
    Private Sub bwkrPrint_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwkrPrint.DoWork
        Dim Printer As New Process
        Printer.StartInfo.CreateNoWindow = False
        Printer.StartInfo.Verb = "print"
        Printer.StartInfo.FileName = e.Argument
        Printer.Start()
        Printer.WaitForExit(10000)
        Printer.CloseMainWindow()
        Printer.Close()

    End Sub

    Private Sub bwkrPrint_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwkrPrint.RunWorkerCompleted

    End Sub

    Private Sub btnCreateMinutes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateMinutes.Click
        CreateMinutes()
    End Sub

    ''' <summary>
    ''' Refreshes the company details and sets up the officer selection form with the dividend's
    ''' description, which requires dOrgDataClass. On OK, the snapshot fills its share capital and
    ''' member allocation and is attached to the meeting details. RecordMinutes then writes the
    ''' document and returns its path, and the minutes grid is refreshed.
    ''' </summary>
    Sub CreateMinutes()

        fCompany = fCompanySecretary.getCompanyDetails(General_SelectedClient.RefNo)


        
        frmOfficerSelection.CompanyDetails = fCompany
        frmOfficerSelection.DividendMinutes = True
        frmOfficerSelection.btnContinue.Text = "Generate Minutes"
        frmOfficerSelection.txtSubject.Text = dOrgDataClass.DescriptionofDiv

        If frmOfficerSelection.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim filePath As String

            dOrgDataClass.setShareCapitalFromDividend()
            dOrgDataClass.setMemberAllocation()
            frmOfficerSelection.MeetingDetails.DividendSelect = dOrgDataClass


            filePath = fCompanySecretary.RecordMinutes(fCompany, frmOfficerSelection.MeetingDetails, frmOfficerSelection.TemplateFilePath, lRefno, frmOfficerSelection.PDFSecureObject)
            updateGrid()
            'create zip file
            If frmOfficerSelection.PDFSecureObject IsNot Nothing AndAlso frmOfficerSelection.PDFSecureObject.Secure = True Then
                Dim password As String
                ' The zip path is the document path with ".docx" replaced case-insensitively, so
                ' "Min.DOCX" becomes "Min.zip".
                Dim filePathodc = Replace(filePath, ".docx", ".zip", , , vbTextCompare)
                Dim u As String = IO.Path.GetDirectoryName(Application.ExecutablePath)
                Dim zipApp As String = Utility.SetFilePath(u, "Lanviria Zip.exe")
                ' The zip program runs only when encryption reports success, and it is given the
                ' resulting password value.
                If clsEncryptor.EncryptRijndael(frmOfficerSelection.PDFSecureObject.Password, password) Then

                    ' Shell waits for the zip program, which reads the document.
                    Shell("""" & zipApp & """" & " -a " & """" & filePathodc & """" & " " & """" & frmOfficerSelection.PDFSecureObject.FileLocation & """" & " " & """" & frmOfficerSelection.PDFSecureObject.FileName & """" & " -p:" & password, AppWinStyle.NormalNoFocus, True)
                    ' With a protected zip made, the plain .docx is tracked so it is deleted when
                    ' the form closes.
                    If Not m_dicFilesGDPR.ContainsKey(filePath) Then
                        m_dicFilesGDPR.Add(filePath, IO.File.GetLastWriteTime(filePath))
                    End If
                End If
            End If
            ' The generated document is opened whether or not it was zipped.
            bwkrDoc.RunWorkerAsync(filePath)
        End If
        frmOfficerSelection.Dispose()

    End Sub

    Private Sub onDoubleclick(sender As System.Object, e As System.EventArgs)
        btnEditDoc_Click(sender, e)
    End Sub

    ''' <summary>
    ''' After confirmation, removes the minutes record, shows the message returned by removeMinutes,
    ''' and deletes the file if it exists. The grid is refreshed even when the user cancels.
    ''' </summary>
    Private Sub btn_DeleteMinutes_Click(sender As System.Object, e As System.EventArgs) Handles btn_DeleteMinutes.Click
        If grdMins.CurrentRow IsNot Nothing Then
            Dim fMinute As MinuteDetails = grdMins.CurrentRow.DataRow
            If fMinute IsNot Nothing Then
                fDocPath = grdMins.CurrentRow.Cells("location").Value
                Dim mins_subject As String = grdMins.CurrentRow.Cells("subject").Value
                If MessageBox.Show("Do you want to remove " & mins_subject & "?", "Deleting Minutes", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                    MessageBox.Show(fCompanySecretary.removeMinutes(fCompany, fMinute), "Minutes Deletion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    If IO.File.Exists(fDocPath) Then
                        IO.File.Delete(fDocPath)
                    Else
                        MessageBox.Show("The file does not exist", "Minutes Log", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End If
                End If

                updateGrid()
            End If
        End If
    End Sub

    Private Sub grdMins_DoubleClick(sender As System.Object, e As System.EventArgs) Handles grdMins.DoubleClick
        btnEditDoc_Click(sender, e)

    End Sub

    ''' <summary>
    ''' RetrieveStructure builds the columns from the MinuteDetails properties, so the column names
    ''' below must match them. Key and internal columns are hidden and the subject is made
    ''' read-only. The tab is shown only when at least one minute exists.
    ''' </summary>
    Sub setUpMinutesGrid()
        Dim lstMinutes As List(Of MinuteDetails) = fCompany.getMinutesByDividend(lRefno)
        If lstMinutes.Count > 0 Then
            With grdMins
                .DataSource = lstMinutes
                .RetrieveStructure()
                .RootTable.Columns("refno").Visible = False
                .RootTable.Columns("clientno").Visible = False
                .RootTable.Columns("dividendid").Visible = False
                .RootTable.Columns("meetingdetails").Visible = False
                .RootTable.Columns("isdividendnull").Visible = False
                .RootTable.Columns("location").Visible = False
                .RootTable.Columns("dategenerated").Visible = False
                .RootTable.Columns("subject").EditType = Janus.Windows.GridEX.EditType.NoEdit
                .RootTable.Columns("subject").Caption = "Subject"
                .RootTable.Columns("dateofminutes").Caption = "Date of Meeting"
                .RootTable.Columns("subject").Width = 490
                .RootTable.Columns("dateofminutes").Width = 125
                .RootTable.Columns("docfilepassword").Visible = False

            End With
            UiTabMinutes.TabVisible = True

        Else
            UiTabMinutes.TabVisible = False
        End If


    End Sub
    ''' <summary>
    ''' A payment date on or after the cutoff forces the tax rate to 0.00 and locks the box. An
    ''' earlier date resets it to 10.00 and leaves it editable.
    ''' </summary>
    Private Sub cbDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDate.ValueChanged
        If cbDate.Value.Date >= Convert.ToDateTime("06/04/2016") Then
            TxtTaxRate.Text = "0.00"
            TxtTaxRate.Enabled = False
        Else
            TxtTaxRate.Text = "10.00"
            TxtTaxRate.Enabled = True
        End If
    End Sub

End Class
