' Loads every SYS_USER row into a list of clsUserItem as soon as the object is constructed. A new
' instance therefore already holds the user list in PopulatedList.
Imports DAC_DAL.Dac
Imports System.Text

Public Class clsUserItems
    Private _PopulatedList As New List(Of clsUserItem)
    Public Property PopulatedList() As List(Of clsUserItem)
        Get
            Return _PopulatedList
        End Get
        Set(ByVal value As List(Of clsUserItem))
            _PopulatedList = value
        End Set
    End Property

    Public Sub New()
        Dim dt As DataTable
        Dim dr As DataRow
        Dim f As clsUserItem
        Dim sb As New StringBuilder

        sb.Append("Select Refno,[CODE],[Name],[SUPERVISOR],[Partner] From SYS_USER")

        Try
            dt = ExecDataTable(sb.ToString)

            Dim iCount As Long = dt.Rows.Count
            ' An empty table leaves the list empty; otherwise the capacity is set to the row count
            ' before adding. A NULL column falls back to 0, String.Empty or False.
            If iCount Then
                _PopulatedList.Capacity = CInt(iCount)
                For Each dr In dt.Rows
                    f = New clsUserItem()
                    f.RefNo = CLng(IIf(dr("Refno").Equals(DBNull.Value), 0, dr("Refno")))
                    f.Code = CStr(IIf(dr("Code").Equals(DBNull.Value), String.Empty, dr("Code")))
                    f.Name = CStr(IIf(dr("Name").Equals(DBNull.Value), String.Empty, dr("Name")))
                    f.Supervisor = CBool(IIf(dr("Supervisor").Equals(DBNull.Value), False, dr("Supervisor")))
                    f.Partner = CBool(IIf(dr("Partner").Equals(DBNull.Value), False, dr("Partner")))
                    _PopulatedList.Add(f)
                Next
            End If
        Catch ex As Exception
            ' A failed query propagates out of New, so no partly built instance is returned.
            Throw
        End Try
    End Sub
End Class
