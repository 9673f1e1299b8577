' Lets the user edit a client's four previous SIC codes. On load, ReadData copies the stored
' history row for RefNo into m_SIC, and PopulateControls puts each value into its box's Text and
' Tag, so Tag holds the last loaded value. Changed compares each box's Text with its Tag first,
' and only then asks the BLL whether the entries differ from what is stored. Save writes all four
' boxes and then reloads so the Tags reset. Closing the form prompts to save, and each box is
' checked for length, duplicates and code existence as focus leaves it.
Imports ClientManager_BLL
Imports ClientManager_BLL.GlobalFunctions
Imports CompanySecretary_APP.General.Helpers
Imports CompanySecretary_APP.General_SelectedClient

Public Class frmPreviousSIC


    Dim oCSBLL As New ClientStoreBLL
    Dim oSICBLL As New SICBLL

    ''' <summary>
    ''' A bound of 3 gives four slots, 0 to 3, which map to boxes tb_SIC1 to tb_SIC4.
    ''' </summary>
    Dim m_SIC(3) As String

#Region " Constructor "

    Public Sub New()

        InitializeComponent()

        Icon = My.Resources.PracticeManager

    End Sub

#End Region

#Region " Form Events "

    Private Sub frmPreviousSIC_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Save returns Cancel both when the user picks Cancel and when the write fails, so either
        ' case keeps the form open.
        If Save(True) = MsgBoxResult.Cancel Then e.Cancel = True

    End Sub

    Private Sub frmPreviousSIC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ReadData()
        PopulateControls()

    End Sub

#End Region

#Region " Private(ish) Methods "

    Private Sub ReadData()

        ' When no history row exists, m_SIC keeps whatever values it already held.
        Dim oRow As DataRow = oCSBLL.SIC_History_Row(RefNo)
        If Not (oRow Is Nothing) Then

            For i As Integer = 0 To 3
                ' Slot i reads column SIC(i+1); for example, i = 2 reads SIC3.
                m_SIC(i) = NzString(oRow("SIC" & (i + 1).ToString), "")
            Next

        End If

    End Sub

    Private Function SaveData() As Boolean

        Return oCSBLL.SIC_History_Save(RefNo, tb_SIC1.Text, tb_SIC2.Text, tb_SIC3.Text, tb_SIC4.Text)

    End Function

    Private Sub PopulateControls()

        For i As Integer = 0 To 3
            Me.Controls("tb_SIC" & (i + 1).ToString).Text = m_SIC(i)
            ' Tag keeps the loaded value as the baseline that ControlsChanged compares against.
            Me.Controls("tb_SIC" & (i + 1).ToString).Tag = m_SIC(i)
            ' Blank slots skip the code lookup, so no description is fetched for them.
            If Not String.IsNullOrEmpty(m_SIC(i)) Then oSICBLL.SIC_CodeExists(m_SIC(i), Me.Controls("tb_SIC" & (i + 1).ToString & "_DESC").Text)
        Next

    End Sub

    Private Function Changed() As Boolean

        Dim blnChanged As Boolean = ControlsChanged()

        ' The stored-history comparison runs only when some box differs from its Tag.
        If blnChanged Then blnChanged = oCSBLL.SIC_History_IsDifferent(RefNo, tb_SIC1.Text, tb_SIC2.Text, tb_SIC3.Text, tb_SIC4.Text)

        Return blnChanged

    End Function

    Private Function ControlsChanged() As Boolean

        Dim blnChanged As Boolean = False

        For i As Integer = 0 To 3
            ' The loop stops at the first box that differs; if only tb_SIC3 was edited, it returns
            ' True at i = 2.
            If Me.Controls("tb_SIC" & (i + 1).ToString).Text <> CType(Me.Controls("tb_SIC" & (i + 1).ToString).Tag, String) Then
                blnChanged = True
                Exit For
            End If
        Next

        Return blnChanged

    End Function

    Private Function Save(ByVal Prompt As Boolean) As MsgBoxResult

        ' The default is Yes, so an unchanged form counts as a success and closing goes ahead.
        Save = MsgBoxResult.Yes

        If Changed() Then

            ' With no prompt, as from the Save button, the result stays Yes and the write happens
            ' at once; answering No skips the write but still lets the close continue.
            If Prompt Then Save = MsgBox("Would you like to save your changes", MsgBoxStyle.YesNoCancel, "Previous SIC Codes")

            If Save = MsgBoxResult.Yes Then

                If SaveData() Then
                    ' Reloading after a good save resets the Tags to the saved values, so the next
                    ' Changed call returns False.
                    ReadData()
                    PopulateControls()
                Else
                    Save = MsgBoxResult.Cancel
                End If

            End If

        End If

    End Function

#End Region

#Region " Private(ish) Control Events "

    Private Sub SIC_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ln_SIC1.LinkClicked, ln_SIC2.LinkClicked, ln_SIC3.LinkClicked, ln_SIC4.LinkClicked

        ' The digits after the six-character prefix of the link's name give the box index; for
        ' example, ln_SIC3 gives 3.
        Dim intIndex As Long = CType(sender, LinkLabel).Name.Substring(6)
        Dim tbSIC As MaskedTextBox = Me.Controls("tb_SIC" & intIndex.ToString)
        Dim tbSIC_Desc As TextBox = Me.Controls("tb_SIC" & intIndex.ToString & "_DESC")

        tbSIC.Text = Invoke_SIC_Picker(tbSIC.Text)

        oSICBLL.SIC_CodeExists(tbSIC.Text, tbSIC_Desc.Text)

    End Sub

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click

        Save(False)

    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click

        Me.Close()

    End Sub

    Private Sub tb_SIC_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_SIC1.Validating, tb_SIC2.Validating, tb_SIC3.Validating, tb_SIC4.Validating

        Dim tbSIC As MaskedTextBox = sender
        Dim intIndex As Long = tbSIC.Name.Substring(6)
        Dim tbSIC_Desc As TextBox = Me.Controls("tb_SIC" & intIndex.ToString & "_DESC")
        Dim blnFound As Boolean = False

        ep_SIC.RightToLeft = True

        If Not String.IsNullOrEmpty(tbSIC.Text) Then

            ' Any non-empty entry that is not five characters long is rejected, and setting
            ' e.Cancel keeps focus in the box.
            If tbSIC.Text.Length <> 5 Then

                e.Cancel = True
                ep_SIC.SetError(tbSIC, "SIC Code must be 5 digits in length")

            Else

                Dim strSIC As String = tbSIC.Text

                For i As Integer = 1 To 4

                    ' The entry is compared with the other three boxes, and the box skips itself
                    ' by index.
                    If Not i = intIndex Then
                        If Me.Controls("tb_SIC" & i.ToString).Text = strSIC Then
                            e.Cancel = True
                            ep_SIC.SetError(tbSIC, "SIC Code has already been entered")
                            blnFound = True
                        End If
                    End If
                    If blnFound Then Exit For

                Next

                If Not blnFound Then

                    If Not oSICBLL.SIC_CodeExists(tbSIC.Text, tbSIC_Desc.Text) Then

                        e.Cancel = True
                        ep_SIC.SetError(tbSIC, "That SIC Code does not exist")

                    End If

                End If

            End If

        Else

            ' Clearing a code also clears its description and raises no error.
            tbSIC_Desc.Text = ""

        End If

    End Sub

    Private Sub tb_SIC_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_SIC1.Validated, tb_SIC2.Validated, tb_SIC3.Validated, tb_SIC4.Validated

        ' Validated fires only when Validating was not cancelled, so this clears any earlier error
        ' once the entry passes.
        ep_SIC.SetError(sender, String.Empty)

    End Sub

#End Region

End Class
