''' <summary>
''' The outcome of checking a filing folder (General.Helpers): not yet found after the user chose
''' a new one (check again), the user gave up, or the folder is there.
''' </summary>
Public Enum FolderCheck
    NotChecked = 0
    CancelChosen = 1
    Located = 2
End Enum
