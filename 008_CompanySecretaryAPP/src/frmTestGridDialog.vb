''' <summary>
''' Shows a list of download differences in grdTest; the caller sets the data source and
''' calls RetrieveStructure before showing it.
''' </summary>
Public Class frmTestGridDialog

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager

    End Sub

End Class
