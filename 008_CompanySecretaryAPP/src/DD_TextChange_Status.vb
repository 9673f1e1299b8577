''' <summary>
''' How a download drop-down's text change is shown (DownloadView.Set_DD_CHView's value cell):
''' None shows the first cell.
''' </summary>
Public Enum DD_TextChange_Status
    None = 0
End Enum
