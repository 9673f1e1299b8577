' Edits one share class record for the currently selected client, either creating it or loading an
' existing one by refno, and, when IsDownload is set, compares each field with a downloaded share
' class. On Load the currency combo is filled first, then InitializeForm takes the new or existing
' path and fills dOrgDataClass, the baseline that CheckChanges compares the controls against when
' the form closes. In download mode PopulateDataDownload lists the differing fields in a checkable
' grid. Double-clicking a field, changing the currency or pressing the update button switches that
' field's view through General.DownloadView and adds or removes grid rows. lRefno, IsDownload and
' ShareCapitalDownload are read during Load, so callers set them before showing the form.
Imports System.ComponentModel
Imports ClientManager_BLL
Imports Janus.Windows.GridEX

Public Class Frm_ShareClassNew
    ''' <summary>
    ''' Baseline for CheckChanges; filled by Clone in LoadData and SaveData, and field by field in
    ''' ProcessNewShare and PopulateDataDownload.
    ''' </summary>
    Private dOrgDataClass As New ClsShareList.ShareClass
    ''' <summary>
    ''' The record as loaded from the database, or an empty object on the new-share path;
    ''' PopulateControls reads it.
    ''' </summary>
    Private ThisShareClass As ClsShareList.ShareClass
    Private _lClientId As Long = -1
    ''' <summary>
    ''' -1 marks a record not yet saved: SaveData inserts when it is -1, and InitializeForm treats
    ''' anything not above zero as new.
    ''' </summary>
    Private _lRefno As Long = -1
    Private oShareData As New clsShareData
    Private _OriginalFormLocation As Point
    ''' <summary>
    ''' Passed to every Set_CHView call in PopulateDataDownload.
    ''' </summary>
    Private is_New As Boolean = False
    ''' <summary>
    ''' Widths SetFormWidth switches between; the larger one is used only in download mode.
    ''' </summary>
    Private Const _OriginalWidth As Integer = 845
    Private Const _DownloadWidth As Integer = 1175


#Region " Properties "

    Private _DownloadDifferences As List(Of DownloadDifference)
    Public Property DownloadDifferences() As List(Of DownloadDifference)
        Get
            Return _DownloadDifferences
        End Get
        Set(ByVal value As List(Of DownloadDifference))
            _DownloadDifferences = value
        End Set
    End Property

    Private _IsDownload As Boolean
    Public Property IsDownload() As Boolean
        Get
            Return _IsDownload
        End Get
        Set(ByVal value As Boolean)
            _IsDownload = value
        End Set
    End Property

    ''' <summary>
    ''' Working list of field differences, built by PopulateDataDownload, rebuilt from the grid on
    ''' double-click and exposed through DownloadDiffList.
    ''' </summary>
    Private _lstShareDifferences As List(Of DownloadDifference)
    ''' <summary>
    ''' Wraps _lstShareDifferences as the grid's data source, so rows added or removed here show in
    ''' grdShareDownloadDiffs after Refetch.
    ''' </summary>
    Private _bindlstShareDDiffs As BindingList(Of DownloadDifference)
    Private _lstShareDDiffs As List(Of DownloadDifference)
    Public Property lClientId() As Long
        Get
            Return _lClientId
        End Get
        Set(ByVal Value As Long)
            _lClientId = Value
        End Set
    End Property

    Public Property lRefno() As Long
        Get
            Return _lRefno
        End Get
        Set(ByVal Value As Long)
            _lRefno = Value
        End Set
    End Property

    Private _ShareCapitalDownloadBreakdown As List(Of CHDownloadBreakdown)
    Public Property ShareCapitalDownloadBreakdown() As List(Of CHDownloadBreakdown)
        Get
            Return _ShareCapitalDownloadBreakdown
        End Get
        Set(ByVal value As List(Of CHDownloadBreakdown))
            _ShareCapitalDownloadBreakdown = value
        End Set
    End Property

    ''' <summary>
    ''' The Shown handler shows the download panel only when this list exists.
    ''' </summary>
    Public Property DownloadDiffList() As List(Of DownloadDifference)
        Get
            Return _lstShareDifferences
        End Get
        Set(ByVal value As List(Of DownloadDifference))
            _lstShareDifferences = value
        End Set
    End Property

    Private _ShareCapitalDownload As ClsShareList.ShareClass
    Public Property ShareCapitalDownload() As ClsShareList.ShareClass
        Get
            Return _ShareCapitalDownload
        End Get
        Set(ByVal value As ClsShareList.ShareClass)
            _ShareCapitalDownload = value
        End Set
    End Property

#End Region

#Region " Form Constructor & Load Functions "

    Public Sub New()
        'form is called from a list
        'therefore some values should be passed ex. lrefno

        InitializeComponent()

        Me.Icon = My.Resources.PracticeManager

    End Sub

    Private Sub Frm_ShareClassNew_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'cancel close if return is false
        If Me.CloseForm = False Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' LoadListData must run before InitializeForm, because both the new-share defaults and
    ''' PopulateControls select values in combos that must already hold their items.
    ''' </summary>
    Private Sub Frm_ShareClassNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.CenterToScreen()
        Call Me.LoadListData()

        'get run parameters
        'eg client no, refno
        'and use it to load the data
        Call InitializeForm()
    End Sub

    ''' <summary>
    ''' All rows start checked, so pressing the update button without unchecking anything applies
    ''' every listed difference.
    ''' </summary>
    Private Sub PopulateShareDDiffBindingList(ByVal lst As List(Of DownloadDifference))
        _bindlstShareDDiffs = New BindingList(Of DownloadDifference)(lst)
        grdShareDownloadDiffs.DataSource = _bindlstShareDDiffs
        grdShareDownloadDiffs.CheckAllRecords()
        grdShareDownloadDiffs.ColumnAutoResize = True
    End Sub

    ''' <summary>
    ''' Each currency row adds column 0 as the displayed text and column 1 as the value, hence
    ''' DisplayMember Column1 and ValueMember Column2; the first entry of both combos is selected
    ''' only when at least one currency came back.
    ''' </summary>
    Public Sub LoadListData()
        'load share list
        'get data from tblcountry
        Dim oData As New ClientManager_BLL.CountryLookups
        Dim myDataTable As DataTable
        Dim item As DataRow

        Try
            myDataTable = oData.bo_GetCurrencyCodes

            For Each item In myDataTable.Rows
                Me.MCombo.DropDownList.AddItem(New Object() {item(0), item(1)})
            Next
            Me.MCombo.ValueMember = "Column2"
            Me.MCombo.DisplayMember = "Column1"

            If myDataTable.Rows.Count > 0 Then
                Me.MCombo.SelectedIndex = 0
                Me.cboShare.SelectedIndex = 0
            End If
        Catch ex As Exception
            ' The error is shown and swallowed, so the form still opens with an empty or partly
            ' filled currency combo.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cboShare_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboShare.SelectedIndexChanged
        ' Only the third share type entry shows the custom description box and its label.
        If Me.cboShare.SelectedIndex = 2 Then
            Me.TxtCustomDesc.Visible = True
            Me.lblType.Visible = True
        Else
            Me.TxtCustomDesc.Visible = False
            Me.lblType.Visible = False
        End If
    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The client id always comes from the globally selected client, not from a caller. Download
    ''' comparison runs after either path, so it compares the downloaded values with whatever the
    ''' controls hold at that moment; the wider layout is used only for existing records.
    ''' </summary>
    Public Sub InitializeForm()

        Me.lClientId = General_SelectedClient.RefNo

        If _lRefno > 0 Then
            'load data into class
            Call Me.ProcessExistingShare()
        Else
            'pass values to class
            'this is needed for a new client
            Call Me.ProcessNewShare()
        End If

        If Me.IsDownload Then
            Call Me.PopulateDataDownload()
        End If

        'Download form width
        If IsDownload AndAlso _lRefno > 0 Then
            SetFormWidth()
        End If
    End Sub

    ''' <summary>
    ''' Copying the default combo values into the baseline keeps the preselected type and currency
    ''' alone from counting as an unsaved change in CheckChanges. The allotments tab is hidden
    ''' because a new share has no refno to look allotments up by.
    ''' </summary>
    Private Sub ProcessNewShare()
        'This function process a new share
        is_New = True
        ThisShareClass = New ClsShareList.ShareClass

        'baseline takes the default combo values
        dOrgDataClass.ShareType = CLng(Me.cboShare.SelectedValue)
        dOrgDataClass.sCurrency = CStr(Me.MCombo.Value)

        'hide other tabs
        Me.UiTabAllocated.TabVisible = False

    End Sub

    ''' <summary>
    ''' LoadData must precede PopulateControls, which reads ThisShareClass; the allotments grid is
    ''' loaded by the same refno.
    ''' </summary>
    Private Sub ProcessExistingShare()
        is_New = False
        'Load Data to display in the form ...
        Call Me.LoadData()
        Call Me.PopulateControls()

        Me.UiTabAllocated.TabVisible = True
        Call Me.LoadAllocatedGrid()

    End Sub

    ''' <summary>
    ''' A failed load is reported and swallowed, leaving ThisShareClass possibly Nothing, which
    ''' PopulateControls checks for.
    ''' </summary>
    Private Sub LoadData()
        Try
            'Loads Share data from database ...
            ThisShareClass = oShareData.GetShareCapitalDetailsByRefno(Me.lRefno)

            'Holds data that is unchanged ...
            dOrgDataClass.Clone(ThisShareClass)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub PopulateControls()

        If ThisShareClass IsNot Nothing Then
            With ThisShareClass
                txtClass.Text = .sClass
                cboShare.SelectedValue = .ShareType
                txtNominalVal.Value = .NominalValue
                Me.MCombo.Value = .sCurrency
                txtAuthShare.Value = .AuthSharecapital
                edVotingRights.Text = .Voting
            End With
        End If

        ' The caption uses the text box, so it shows just the prefix when nothing was loaded.
        Me.Text = "Share Type " & txtClass.Text
    End Sub

    ''' <summary>
    ''' Lists the allotment records for this share class refno; the client number column is loaded
    ''' but hidden.
    ''' </summary>
    Private Sub LoadAllocatedGrid()

        Dim dtAllocated As DataTable
        dtAllocated = oShareData.GetAllAllotedRecords(lRefno)

        GrdAllocated.DataSource = dtAllocated
        GrdAllocated.RootTable.Columns("Client_no").Visible = False

    End Sub

#End Region

#Region " Save & Validations "

    ''' <summary>
    ''' Does no validation itself; both callers run ValidateEntries first. An insert stores the
    ''' returned refno, so the following ProcessExistingShare reloads the saved record from the
    ''' database, refreshes the baseline and controls, and shows the allotments tab.
    ''' </summary>
    Public Sub SaveData()
        Dim ThisData As New ClsShareList.ShareClass

        ThisData.sClass = txtClass.Text
        ThisData.ShareType = cboShare.SelectedValue
        ThisData.NominalValue = txtNominalVal.Value
        ThisData.sCurrency = MCombo.Value
        ThisData.AuthSharecapital = txtAuthShare.Value
        ThisData.Voting = edVotingRights.Text
        ThisData.ClientNo = Me.lClientId

        'Class holds original values
        dOrgDataClass.Clone(ThisData)

        If Me.lRefno = -1 Then
            'insert a new record in the database
            Me.lRefno = oShareData.InsertShareCapitalDetails(ThisData)
        Else
            'update the existing record
            oShareData.UpdateShareCapitalDetailsByRefno(ThisData, Me.lRefno)
        End If

        ProcessExistingShare()

        Me.Text = "Share Type " & txtClass.Text
    End Sub

    Private Sub bt_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Save.Click
        ' Close raises FormClosing, which calls CloseForm again; after the reload in SaveData it
        ' normally finds no changes, so the form closes without a second prompt.
        If Me.ValidateEntries Then
            Call Me.SaveData()
            'change status to saved
            'get user input
            Me.UiTabAllocated.TabVisible = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Checks class description, nominal value and voting rights in that order. Every failing
    ''' control gets an error icon, while OneFound sends focus only to the first one. Returns True
    ''' only when none failed; authorised capital and currency are not checked.
    ''' </summary>
    Private Function ValidateEntries() As Boolean
        Dim OneFound As Boolean

        ErrorShareCapital.Clear()

        'Validate all
        If Me.txtClass.Text = "" Then
            If OneFound = False Then
                Me.txtClass.Select()
                OneFound = True
            End If
            ErrorShareCapital.SetError(txtClass, "Please enter the Share Class Description")
        End If

        ' A nominal value of zero counts as missing.
        If Me.txtNominalVal.Text = 0 Then
            If OneFound = False Then
                Me.txtNominalVal.Select()
                OneFound = True
            End If
            ErrorShareCapital.SetError(txtNominalVal, "Please enter the Nominal Value of the shares")
        End If

        If Me.edVotingRights.Text = "" Then
            If OneFound = False Then
                Me.edVotingRights.Select()
                OneFound = True
            End If
            ErrorShareCapital.SetError(edVotingRights, "Please enter the Prescribed Particulars of Voting Rights")
        End If

        Return Not OneFound
    End Function

    ''' <summary>
    ''' Returns whether the form may close: True when nothing changed, on No, or on Yes after a
    ''' valid save; False on Cancel or when Yes fails validation, leaving the error icons visible.
    ''' </summary>
    Public Function CloseForm() As Boolean
        Dim lresult As Boolean = False
        If Me.CheckChanges = True Then
            Select Case MsgBox("Do you want to save your changes", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Save Details")
                Case MsgBoxResult.Yes
                    'save
                    'and validate details
                    If Me.ValidateEntries Then
                        Call Me.SaveData()
                        'change status to saved
                        lresult = True
                    Else
                        lresult = False
                    End If

                Case MsgBoxResult.Cancel
                    'don't close the form
                    'return false
                    lresult = False
                Case MsgBoxResult.No
                    'close the form
                    lresult = True
            End Select
        Else
            'no changes made
            'so close
            lresult = True
        End If

        Return lresult
    End Function

    ''' <summary>
    ''' Any single field differing from the baseline makes the result True; share type and currency
    ''' go through CLng and CStr before comparing.
    ''' </summary>
    Public Function CheckChanges() As Boolean
        Dim lresult As Boolean = False
        'any changes, set lresult to true
        'compare original class with screen values

        If dOrgDataClass IsNot Nothing Then

            With dOrgDataClass

                If .sClass <> Me.txtClass.Text Then
                    lresult = True
                End If

                If .ShareType <> CLng(Me.cboShare.SelectedValue) Then
                    lresult = True
                End If

                If .NominalValue <> CDbl(Me.txtNominalVal.Value) Then
                    lresult = True
                End If

                If .sCurrency <> CStr(MCombo.Value) Then
                    lresult = True
                End If

                If .AuthSharecapital <> CDbl(txtAuthShare.Value) Then
                    lresult = True
                End If

                If .Voting <> edVotingRights.Text Then
                    lresult = True
                End If

            End With
        Else
            'most like data has not been loaded
            Return True
        End If

        Return lresult
    End Function

#End Region

#Region " Download & View Management "

    ''' <summary>
    ''' Re-centres after resizing, because the width change grows the form only to the right.
    ''' </summary>
    Private Sub SetFormWidth()
        If _IsDownload Then
            Me.Width = _DownloadWidth
        Else
            Me.Width = _OriginalWidth
        End If

        Me.CenterToScreen()
    End Sub

    ''' <summary>
    ''' The panel shows only for an existing record with a difference list; for example, a new share
    ''' opened in download mode (lRefno -1) keeps it hidden even though differences were computed.
    ''' </summary>
    Private Sub Frm_ShareClassNew_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        If lRefno > 0 AndAlso DownloadDiffList IsNot Nothing Then
            Me.pnlDownload.Show()
        Else
            Me.pnlDownload.Hide()
        End If

    End Sub

    ''' <summary>
    ''' For each of five fields, Set_CHView gets the control, the tooltip and the downloaded value;
    ''' when it returns True the field is listed with the screen text and the downloaded text. The
    ''' baseline field is then set from the control afterwards, so CheckChanges measures later edits
    ''' from what is shown after the comparison. Share type is not compared, and the list is cleared
    ''' first so repeated calls do not duplicate rows.
    ''' </summary>
    Private Sub PopulateDataDownload()
        If _IsDownload Then

            If _lstShareDifferences Is Nothing Then
                _lstShareDifferences = New List(Of DownloadDifference)
            End If

            _lstShareDifferences.Clear()

            If General.DownloadView.Set_CHView(DirectCast(txtAuthShare, Object), DirectCast(ToolTip1, Object), ShareCapitalDownload.AuthSharecapital.ToString, False, is_New, 0, Nothing) Then
                _lstShareDifferences.Add(New DownloadDifference("Share", Utility.ShareFields.AuthorisedShareCapital, txtAuthShare.Text, ShareCapitalDownload.AuthSharecapital.ToString))
            End If
            dOrgDataClass.AuthSharecapital = CDbl(txtAuthShare.Text)

            If General.DownloadView.Set_CHView(DirectCast(txtClass, Object), DirectCast(ToolTip1, Object), ShareCapitalDownload.sClass, False, is_New, 0, Nothing) Then
                _lstShareDifferences.Add(New DownloadDifference("Share", Utility.ShareFields.ShareClass, txtClass.Text, ShareCapitalDownload.sClass))
            End If
            dOrgDataClass.sClass = txtClass.Text

            If General.DownloadView.Set_CHView(DirectCast(txtNominalVal, Object), DirectCast(ToolTip1, Object), ShareCapitalDownload.NominalValue.ToString, False, is_New, 0, Nothing) Then
                _lstShareDifferences.Add(New DownloadDifference("Share", Utility.ShareFields.NominalValue, txtNominalVal.Text, ShareCapitalDownload.NominalValue.ToString))
            End If
            dOrgDataClass.NominalValue = CDbl(txtNominalVal.Text)

            ' The currency difference records the combo's displayed text, while the baseline keeps
            ' its value.
            If General.DownloadView.Set_CHView(DirectCast(MCombo, Object), DirectCast(ToolTip1, Object), ShareCapitalDownload.sCurrency, False, is_New, 1, Nothing) Then
                _lstShareDifferences.Add(New DownloadDifference("Share", Utility.ShareFields.CHCurrency, MCombo.Text, ShareCapitalDownload.sCurrency))
            End If
            dOrgDataClass.sCurrency = CStr(MCombo.Value)

            If General.DownloadView.Set_CHView(DirectCast(edVotingRights, Object), DirectCast(ToolTip1, Object), ShareCapitalDownload.Voting, False, is_New, 0, Nothing) Then
                _lstShareDifferences.Add(New DownloadDifference("Share", Utility.ShareFields.PrescribedParticularsOfVotingRights, edVotingRights.Text, ShareCapitalDownload.Voting))
            End If
            dOrgDataClass.Voting = edVotingRights.Text

            PopulateShareDDiffBindingList(_lstShareDifferences)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Acts only on controls whose back colour is one of the two download colours. The field's
    ''' existing difference is reused, or a new one marked Dirty is built; after Set_CHView switches
    ''' the control's view, a field already in the grid is removed and one not listed is added.
    ''' MCombo matches none of the branches, so its double-click only switches the view and leaves
    ''' the grid unchanged.
    ''' </summary>
    Private Sub SetDoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles txtNominalVal.DoubleClick, txtClass.DoubleClick,
        txtAuthShare.DoubleClick, edVotingRights.DoubleClick, MCombo.DoubleClick
        If Me.IsDownload Then
            If sender.backcolor = General.DownloadView.CH_Color OrElse sender.backcolor = General.DownloadView.Own_Color Then
                Dim objDDiff As DownloadDifference

                '''''''''''''''''''''''''''''''
                'get the diff list shown in grid
                '''''''''''''''''''''''''''''''
                If _bindlstShareDDiffs IsNot Nothing Then
                    ' ToList takes a new list holding the same objects, so a difference found here
                    ' is the very object in the binding list and Contains finds it below.
                    _lstShareDifferences = _bindlstShareDDiffs.ToList
                Else
                    _lstShareDifferences = New List(Of DownloadDifference)
                End If

                If sender.Equals(txtAuthShare) Then
                    objDDiff = _lstShareDifferences.Find(Function(x) x.FieldName = Utility.ShareFields.AuthorisedShareCapital.ToString)
                    If objDDiff Is Nothing Then
                        objDDiff = New DownloadDifference("Share", Utility.ShareFields.AuthorisedShareCapital, txtAuthShare.Text, ShareCapitalDownload.AuthSharecapital.ToString)
                        objDDiff.Dirty = True
                    End If
                End If

                If sender.Equals(txtClass) Then
                    objDDiff = _lstShareDifferences.Find(Function(x) x.FieldName = Utility.ShareFields.ShareClass.ToString)
                    If objDDiff Is Nothing Then
                        objDDiff = New DownloadDifference("Share", Utility.ShareFields.ShareClass, txtClass.Text, ShareCapitalDownload.sClass)
                        objDDiff.Dirty = True
                    End If
                End If

                If sender.Equals(txtNominalVal) Then
                    objDDiff = _lstShareDifferences.Find(Function(x) x.FieldName = Utility.ShareFields.NominalValue.ToString)
                    If objDDiff Is Nothing Then
                        objDDiff = New DownloadDifference("Share", Utility.ShareFields.NominalValue, txtNominalVal.Text, ShareCapitalDownload.NominalValue.ToString)
                        objDDiff.Dirty = True
                    End If
                End If

                If sender.Equals(edVotingRights) Then
                    objDDiff = _lstShareDifferences.Find(Function(x) x.FieldName = Utility.ShareFields.PrescribedParticularsOfVotingRights.ToString)
                    If objDDiff Is Nothing Then
                        objDDiff = New DownloadDifference("Share", Utility.ShareFields.PrescribedParticularsOfVotingRights, edVotingRights.Text, ShareCapitalDownload.Voting)
                        objDDiff.Dirty = True
                    End If
                End If

                '''''''''''''''''''''''''''''''
                'change view to what user has
                'clicked on or chanaged
                '''''''''''''''''''''''''''''''
                General.DownloadView.Set_CHView(sender, ToolTip1)

                '''''''''''''''''''''''''''''''''''''
                'add the diff item to grid
                '''''''''''''''''''''''''''''''''''''
                If objDDiff IsNot Nothing Then
                    If _bindlstShareDDiffs IsNot Nothing Then
                        If _bindlstShareDDiffs.Contains(objDDiff) Then
                            _bindlstShareDDiffs.Remove(objDDiff)
                        Else
                            _bindlstShareDDiffs.Add(objDDiff)
                        End If
                    Else
                        ' With no binding list yet, the grid is bound to the current list.
                        PopulateShareDDiffBindingList(_lstShareDifferences)
                    End If
                    grdShareDownloadDiffs.Refetch()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each checked row switches its matching control's view and is marked Dirty, then removed from
    ''' the grid; unchecked rows stay. For example, with class and nominal value checked out of
    ''' three rows, those two controls switch and one row remains.
    ''' </summary>
    Private Sub btn_UpdateDiffs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_UpdateDiffs.Click
        If _IsDownload Then
            Dim row_Selected() As Janus.Windows.GridEX.GridEXRow = Me.grdShareDownloadDiffs.GetCheckedRows
            Dim objDDiff As DownloadDifference

            For Each objrow As Janus.Windows.GridEX.GridEXRow In row_Selected
                objDDiff = CType(objrow.DataRow, DownloadDifference)

                Select Case objDDiff.FieldName
                    Case Utility.ShareFields.AuthorisedShareCapital.ToString
                        General.DownloadView.Set_CHView(txtAuthShare, ToolTip1)
                        objDDiff.Dirty = True
                    Case Utility.ShareFields.ShareClass.ToString
                        General.DownloadView.Set_CHView(txtClass, ToolTip1)
                        objDDiff.Dirty = True
                    Case Utility.ShareFields.NominalValue.ToString
                        General.DownloadView.Set_CHView(txtNominalVal, ToolTip1)
                        objDDiff.Dirty = True
                    Case Utility.ShareFields.CHCurrency.ToString
                        General.DownloadView.Set_CHView(MCombo, ToolTip1)
                        objDDiff.Dirty = True
                    Case Utility.ShareFields.PrescribedParticularsOfVotingRights.ToString
                        General.DownloadView.Set_CHView(edVotingRights, ToolTip1)
                        objDDiff.Dirty = True
                End Select

                ' Dirty may already be set on a row created by a double-click, so such a row is
                ' removed even when its field name matches no case.
                If objDDiff.Dirty Then
                    _bindlstShareDDiffs.Remove(objDDiff)
                End If
            Next

            grdShareDownloadDiffs.Refetch()
        End If
    End Sub

    ''' <summary>
    ''' Skipped until the difference list exists, so combo changes made while the form is being
    ''' filled on Load are ignored unless a caller supplied DownloadDiffList. Unlike a double-click,
    ''' this only ever adds the currency row and never removes it, and it adds nothing when the grid
    ''' has no binding list.
    ''' </summary>
    Private Sub MCombo_ValueChanged(sender As Object, e As EventArgs) Handles MCombo.ValueChanged
        If IsDownload AndAlso _lstShareDifferences IsNot Nothing Then
            Dim dd As DownloadDifference

            '''''''''''''''''''''''''''''''
            'get the diff list shownn in grid
            '''''''''''''''''''''''''''''''
            dd = _lstShareDifferences.Find(Function(x) x.FieldName = Utility.ShareFields.CHCurrency.ToString)
            If dd Is Nothing Then
                dd = New DownloadDifference("Share", Utility.ShareFields.CHCurrency, MCombo.Text, ShareCapitalDownload.sCurrency)
                dd.Dirty = True
            End If

            '''''''''''''''''''''''''''''''
            'change view to what user has
            'clicked on or chanaged
            '''''''''''''''''''''''''''''''
            General.DownloadView.Set_DD_CHView(CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo), ShareCapitalDownload.sCurrency, 1)

            '''''''''''''''''''''''''''''''''''''
            'add the diff item to grid
            '''''''''''''''''''''''''''''''''''''
            If _bindlstShareDDiffs IsNot Nothing Then
                If Not _bindlstShareDDiffs.Contains(dd) Then
                    _bindlstShareDDiffs.Add(dd)
                End If
                grdShareDownloadDiffs.Refetch()
            End If
        End If
    End Sub

End Class
