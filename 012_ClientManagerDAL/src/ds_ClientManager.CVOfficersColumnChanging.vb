' Hooks the CVOfficers table's ColumnChanging event, which fires before a new column value is
' stored, and reacts when the changing column matches CountryOfRes_DataChanged.
Partial Class ds_ClientManager

    Partial Public Class CVOfficersDataTable
        Private Sub CVOfficersDataTable_ColumnChanging(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            ' The match compares column names, not column objects.
            If (e.Column.ColumnName = Me.CountryOfRes_DataChangedColumn.ColumnName) Then
            End If

        End Sub

    End Class

End Class
