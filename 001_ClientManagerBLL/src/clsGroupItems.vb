''' <summary>
''' Builds a list of RefNo and Name pairs for every row in SYS_Groups as soon as clsGroupItems is
''' constructed. Each new clsGroupItems therefore queries the database once. clsGroupItem only holds
''' the two values, with no change tracking.
''' </summary>
Public Class clsGroupItem
    Private m_RefNo As Long = 0
    Private m_Name As String = String.Empty

    Public Sub New()

    End Sub
    Public Property RefNo() As Long
        Get
            Return m_RefNo
        End Get
        Set(ByVal value As Long)
            m_RefNo = value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)

            m_Name = value
        End Set
    End Property

End Class


Public Class clsGroupItems
    Private _PopulatedList As New List(Of clsGroupItem)
    Public Property PopulatedList() As List(Of clsGroupItem)
        Get
            Return _PopulatedList
        End Get
        Set(ByVal value As List(Of clsGroupItem))
            _PopulatedList = value
        End Set

    End Property
    Public Sub New()
        Dim aDaTable As System.Data.DataTable
        Dim aDataRow As System.Data.DataRow
        Dim aVal As clsGroupItem

        Dim sb As New System.Text.StringBuilder
        sb.Append("Select Refno,[Name] From SYS_Groups")
        Try
            ' An empty table leaves the list empty. Any exception is rethrown to the caller
            ' unchanged.
            aDaTable = DAC_DAL.Dac.ExecDataTable(sb.ToString)
            Dim virtualItemCount As Long = aDaTable.Rows.Count
            If aDaTable.Rows.Count <> 0 Then

                ' The list's capacity is set to the row count so it does not regrow inside the
                ' loop. A NULL Refno or Name becomes 0 or String.Empty.
                _PopulatedList.Capacity = CInt(virtualItemCount)
                For Each aDataRow In aDaTable.Rows

                    aVal = New clsGroupItem
                    aVal.RefNo = CLng(IIf(aDataRow.Item("Refno").Equals(System.DBNull.Value), 0, aDataRow.Item("Refno")))
                    aVal.Name = CStr(IIf(aDataRow.Item("Name").Equals(System.DBNull.Value), String.Empty, aDataRow.Item("Name")))

                    _PopulatedList.Add(aVal)
                Next
            End If


        Catch ex As Exception
            Throw
        End Try

    End Sub
End Class
