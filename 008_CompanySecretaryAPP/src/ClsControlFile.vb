''' <summary>
''' Control file of a dividend run. FrmDividends declares it in SaveData and BtnPrint_Click and
''' uses no member of it.
''' </summary>
Public Class ClsControlFile

End Class
