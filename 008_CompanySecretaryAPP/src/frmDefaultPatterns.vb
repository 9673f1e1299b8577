' Shows the distinct pattern codes held in DefaultPatterns through the frmListMaintenance base,
' with the Add, Edit and Delete buttons hidden so the codes can only be viewed.
Imports ClientManager_BLL

''' <summary>
''' The default working patterns (DefaultPatterns, one row a weekday per pattern).
''' </summary>
Public Class frmDefaultPatterns
    Inherits frmListMaintenance

    Public Sub New()
        MyBase.New()
        Me.Text = "Working Patterns"
        Me.LabelCaption = "Working patterns"
        Me.btn_Add.Visible = False
        Me.btn_Edit.Visible = False
        Me.btn_Delete.Visible = False
    End Sub

    Protected Overrides Function GetItems() As IList
        Dim lstCodes As New List(Of String)
        ' DISTINCT turns the several weekday rows of one pattern into a single code. Null codes
        ' are skipped because CStr would throw on DBNull.
        For Each row As DataRow In DAC_DAL.Dac.ExecuteDataTable("SELECT DISTINCT DefaultCode FROM DefaultPatterns ORDER BY DefaultCode").Rows
            If Not IsDBNull(row(0)) Then lstCodes.Add(CStr(row(0)))
        Next
        Return lstCodes
    End Function

End Class
