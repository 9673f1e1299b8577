' Provides a dialog for adding or editing a company PSC statement line in the selected client's
' register. The caller sets Refno, Statement, DateFrom and DateTo before showing it, and Load
' fills the statement combo and copies those values into the controls while m_Loading is set.
' Control events then set m_Dirty. The Save button and FormClosing both go through CheckSave,
' which validates the entry, checks Changed, copies the controls back into the fields with
' FormToClass, and writes a PSC_QS_HistoryLine in SaveData.
Imports ClientManager_BLL

Public Class frmPSCStatement
    'Passed in properties
    Private m_RefNo As Long = 0
    ''' <summary>
    ''' Holds the statement ordinal, the combo's ValueMember; 0 means no statement has been chosen.
    ''' </summary>
    Private m_Statement As Integer = 0
    ''' <summary>
    ''' A Date compared with Nothing is compared with Date.MinValue, which stands for "no date"
    ''' throughout this form.
    ''' </summary>
    Private m_DateFrom As Date = Nothing
    Private m_DateTo As Date = Nothing

    ''' <summary>
    ''' Set by the control events after loading and cleared only by a successful SaveData.
    ''' </summary>
    Private m_Dirty As Boolean = False
    Private m_Loading As Boolean = False

    Public Sub New()
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager
    End Sub

    Public Property Refno() As Long
        Get
            Refno = m_RefNo
        End Get
        Set(ByVal pRefNo As Long)
            m_RefNo = pRefNo
        End Set
    End Property
    Public Property Statement() As Integer
        Get
            Statement = m_Statement
        End Get
        Set(ByVal pStatement As Integer)
            m_Statement = pStatement
        End Set
    End Property
    Public Property DateFrom() As Date
        Get
            DateFrom = m_DateFrom
        End Get
        Set(ByVal pDateFrom As Date)
            m_DateFrom = pDateFrom
        End Set
    End Property
    Public Property DateTo() As Date
        Get
            DateTo = m_DateTo
        End Get
        Set(ByVal pDateTo As Date)
            m_DateTo = pDateTo
        End Set
    End Property


    ' _FormClosing()
    '
    Private Sub frmPSCStatement_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' CheckSave is called with prompting on. It returns Cancel for an invalid entry, a Cancel
        ' answer or a failed save, and any of these keeps the form open.
        If m_Dirty OrElse Changed() Then
            e.Cancel = (CheckSave(True) = MsgBoxResult.Cancel)
        End If
    End Sub

    Private Sub frmPSCStatement_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Keeps the change handlers from marking the form dirty while Init sets the controls.
        m_Loading = True
        Init()
        m_Loading = False
    End Sub

    ' Init()
    '
    ' Initialisation
    Private Sub Init()
        Populate_Combos()
        'Pass values to the form
        UpdateDisplay()
    End Sub

    ' Populate_Combos()
    '
    ' Populate combo-boxes
    Private Sub Populate_Combos()
        ' Lists PSC company-statement conditions for ordinal 6, the same ConditionOrdinal that
        ' SaveData writes.
        Dim dt As DataTable = clsConditionManager.GetFilteredConditions(ConditionType.PSC, PSCType.CompanyStatement, 6, True, "", "")
        cbo_Statement.DataSource = dt
        cbo_Statement.DisplayMember = "ShortStatement"
        cbo_Statement.ValueMember = "StatementOrdinal"
        ' Starts with value 0, which Valid rejects, so the user must pick a statement.
        cbo_Statement.SelectedValue = 0
    End Sub

    ' UpdateDisplay()
    '
    ' Pass values to the form
    Public Sub UpdateDisplay()
        ' The date-to controls appear only when editing an existing line. For a new line they stay
        ' hidden, so FormToClass stores no date-to.
        lblDateTo.Visible = (m_RefNo <> 0)
        cc_DateTo.Visible = (m_RefNo <> 0)

        ' For an Integer, Nothing is 0, so only a non-zero ordinal changes the selection.
        If Not m_Statement = Nothing Then cbo_Statement.SelectedValue = m_Statement

        If DateFrom <> Nothing Then
            cc_DateFrom.Text = m_DateFrom
            cc_DateFrom.Value = m_DateFrom
        Else
            cc_DateFrom.IsNullDate = True
        End If

        If DateTo <> Nothing Then
            cc_DateTo.Text = DateTo
            cc_DateTo.Value = DateTo
        Else
            cc_DateTo.IsNullDate = True
        End If

    End Sub

    ' Changed()
    '
    ' Have the details been changed?
    Private Function Changed() As Boolean
        Changed = False

        ' For example, a stored ordinal of 0 with selection 2 counts as a change.
        If m_Statement <> cbo_Statement.SelectedValue Then Changed = True

        If Not Changed Then
            ' A stored date that has been cleared in the picker counts as a change. Otherwise only
            ' the date part of the picker value is compared, so a time part alone never marks a
            ' change.
            If m_DateFrom <> Nothing AndAlso cc_DateFrom.IsNullDate Then
                Changed = True
            ElseIf Not cc_DateFrom.IsNullDate Then
                If m_DateFrom <> cc_DateFrom.Value.Date Then Changed = True
            End If
        End If

        If Not Changed Then
            If m_DateTo <> Nothing AndAlso cc_DateTo.IsNullDate Then
                Changed = True
            ElseIf Not cc_DateTo.IsNullDate Then
                If m_DateTo <> cc_DateTo.Value.Date Then Changed = True
            End If
        End If
    End Function

    ' Valid() : Is data entry valid?
    Private Function Valid() As Boolean
        Valid = True
        ' Clears earlier error marks. Every check below runs, so several errors can show at once.
        ep_PSCStatements.Clear()

        If cbo_Statement.SelectedValue <= 0 Then
            ep_PSCStatements.SetError(cbo_Statement, "Select a PSC statement to add to the register.")
            Valid = False
        End If

        If cc_DateFrom.IsNullDate Then
            ep_PSCStatements.SetError(cc_DateFrom, "Enter the date this PSC statement applies from.")
            Valid = False
        End If

        ' Checked only when the date-to is visible and both dates are filled. Equal dates are
        ' rejected and a later date-to is accepted.
        If cc_DateTo.Visible AndAlso Not cc_DateTo.IsNullDate AndAlso Not cc_DateFrom.IsNullDate Then
            If cc_DateTo.Value.Date <= cc_DateFrom.Value.Date Then
                ep_PSCStatements.SetError(cc_DateTo, "The date the statement was withdrawn cannot be before, or the same as, the date from.")
                Valid = False
            End If
        End If


    End Function

    Private Sub cbo_Statement_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_Statement.SelectedIndexChanged
        ' The same guard in each handler means only user edits made after Load set m_Dirty.
        If m_Loading Then Exit Sub
        m_Dirty = True
    End Sub

    Private Sub cc_DateFrom_NoneButtonClick(sender As Object, e As EventArgs) Handles cc_DateFrom.NoneButtonClick
        If m_Loading Then Exit Sub
        m_Dirty = True
    End Sub

    Private Sub cc_DateFrom_TodayButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles cc_DateFrom.TodayButtonClick
        If m_Loading Then Exit Sub
        m_Dirty = True
    End Sub

    Private Sub cc_DateFrom_ValueChanged(sender As Object, e As EventArgs) Handles cc_DateFrom.ValueChanged
        If m_Loading Then Exit Sub
        m_Dirty = True
    End Sub

    Private Sub cc_DateTo_NoneButtonClick(sender As Object, e As EventArgs) Handles cc_DateTo.NoneButtonClick

        If m_Loading Then Exit Sub
        m_Dirty = True
    End Sub
    Private Sub cc_DateTo_TodayButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles cc_DateTo.TodayButtonClick
        If m_Loading Then Exit Sub
        m_Dirty = True
    End Sub

    Private Sub cc_DateTo_ValueChanged(sender As Object, e As EventArgs) Handles cc_DateTo.ValueChanged
        If m_Loading Then Exit Sub
        m_Dirty = True
    End Sub

    ' CheckSave()
    '
    ' Check whether there are outstanding (unsaved) changes, and offer to save them.
    Private Function CheckSave(Optional ByVal pPrompt As Boolean = False) As MsgBoxResult
        ' Defaults to Yes, so an unchanged entry lets the Save button close the form without
        ' writing anything.
        CheckSave = MsgBoxResult.Yes

        If Valid() Then

            If m_Dirty AndAlso Changed() Then
                ' Save, prompting user if requested
                ' SaveData reads the fields rather than the controls, so FormToClass must run
                ' before it.
                If pPrompt Then
                    ' Only FormClosing asks this question. A No answer skips the save and lets the
                    ' form close, and Cancel keeps it open.
                    CheckSave = MsgBox("Would you like to save your changes?", CType(MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, MsgBoxStyle), "PSC Statement")
                End If
                If CheckSave = MsgBoxResult.Yes Then
                    FormToClass()
                    ' A failed save becomes Cancel, so the form does not close.
                    If Not SaveData() Then CheckSave = MsgBoxResult.Cancel
                End If
            End If
        Else
            CheckSave = MsgBoxResult.Cancel
        End If

    End Function


    '=========================================================================
    ' DATA INPUT/OUTPUT
    '=========================================================================

    Private Function SaveData() As Boolean
        SaveData = False

        Dim po_hist As New PSC_QS_HistoryLine

        Try

            ' An existing line is loaded and overwritten. For a new line, any active company
            ' statement first has its date-to set to this entry's from date, and then
            ' ResetCompanyPSCStatement is called for the client.
            If m_RefNo > 0 Then
                po_hist.Load(m_RefNo)
            Else
                If clsConditionManager.HasActiveCompanyStatement(General_SelectedClient.RefNo) Then
                    Call clsConditionManager.SetCurrentPSCCompanyStatementDateTo(General_SelectedClient.RefNo, cc_DateFrom.Value.Date, ClsUser.sUserCode)
                    Call clsConditionManager.ResetCompanyPSCStatement(General_SelectedClient.RefNo)
                End If
            End If

            '********************************************************
            'Items that needs to be set for any register type
            'Mark as other significant influence or control
            po_hist.ConditionOrdinal = 6
            'This a company PSC statement
            po_hist.PSCType = PSCType.CompanyStatement
            'This a company PSC statement
            po_hist.ConditionType = ConditionType.PSC
            '********************************************************
            po_hist.DateFrom = m_DateFrom
            ' Active is True only when there is no date-to, so every new line is saved as active.
            po_hist.Active = m_DateTo = Nothing
            po_hist.CVOfficerRefNo = 0
            '********************************************************
            'Store the date the narrative was withdrawn on the history
            po_hist.StatementOrdinal = m_Statement
            po_hist.DateTo = Me.m_DateTo
            '********************************************************

            '********************************************************
            'Set the company reference
            po_hist.CompanyRefNo = General_SelectedClient.RefNo
            po_hist.StaffEntered = ClsUser.sUserCode
            ' Records the current user and today's date as the entry details.
            po_hist.DateEntered = Date.Today

            SaveData = po_hist.Save

            ' A failed save or an exception leaves the form dirty.
            If SaveData Then m_Dirty = False
        Catch ex As Exception
            SaveData = False
            ' An exception is shown to the user and reported as a failed save.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "PSC Statement")
        End Try
    End Function

    Private Sub FormToClass()
        m_Statement = cbo_Statement.SelectedValue

        If cc_DateFrom.IsNullDate Then
            m_DateFrom = Nothing
        Else
            m_DateFrom = cc_DateFrom.Value
        End If

        ' A hidden date-to always stores Nothing.
        If cc_DateTo.Visible Then
            If cc_DateTo.IsNullDate Then
                m_DateTo = Nothing
            Else
                m_DateTo = cc_DateTo.Value
            End If
        Else
            m_DateTo = Nothing
        End If
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        ' Closing raises FormClosing, which offers to save any outstanding changes.
        Close()
    End Sub

    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        ' Saves without asking. Closes only on Yes, so an invalid entry or a failed save keeps the
        ' form open.
        If CheckSave() = MsgBoxResult.Yes Then
            Close()
        End If
    End Sub



End Class
