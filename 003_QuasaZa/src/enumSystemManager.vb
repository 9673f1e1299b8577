''' <summary>
''' Results of the BLL system manager's lock calls as this program compares them: RemoveAllLocks
''' returns how many lock files it could not delete, so none left is NoError.
''' </summary>
Public Enum enumSystemManager
    NoError = 0
End Enum
