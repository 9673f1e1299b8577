''' <summary>
''' Shows one PSC change-log entry (who, what kind of change, and the values changed) from the
''' list of PSCs with changes after the confirmation statement; Amend Date re-dates the entry
''' through the list's EditChangeEntry.
''' </summary>
Public Class frmChangeLogView

    Private m_PSC As CHFiler.PSCData
    Private m_Owner As frmPSCsWithChangeLogAfterEvents

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager

    End Sub

    Public Sub New(ByVal pPSC As CHFiler.PSCData, ByVal pOwner As frmPSCsWithChangeLogAfterEvents)
        Me.New()
        m_PSC = pPSC
        m_Owner = pOwner
        ShowEntry()
    End Sub

    Private Sub ShowEntry()
        Dim tbl As New DataTable
        tbl.Columns.Add("Item", GetType(String))
        tbl.Columns.Add("Value", GetType(String))
        If m_PSC.Data IsNot Nothing Then
            For Each kvp As KeyValuePair(Of String, Object) In m_PSC.Data
                tbl.Rows.Add(kvp.Key, NzString(kvp.Value, ""))
            Next
        End If
        Dim sName As String = ""
        If m_PSC.PSCRow IsNot Nothing AndAlso m_PSC.PSCRow.Table.Columns.Contains("Name") Then
            sName = NzString(m_PSC.PSCRow("Name"), "").Trim
        End If
        lbl_Entry.Text = sName & " - " & m_PSC.DataType.ToString
        grd_Changes.DataSource = tbl
        grd_Changes.RetrieveStructure()
    End Sub

    Private Sub btn_AmendDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_AmendDate.Click
        If m_Owner IsNot Nothing AndAlso m_Owner.EditChangeEntry() <> DialogResult.Cancel Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

End Class
