' Holds a login's code, password and reset flag, plus enums naming credential sources, timestamp
' columns and lock kinds.
#Region "Structures"
Public Structure stUserLogin
    Dim sCode As String
    Dim sPwd As String
    Dim bResetPwd As Boolean
End Structure
#End Region

#Region "Enumerations"

Public Enum eOpenSpaceCredentials
    None
    Own
    Group
End Enum

Public Enum eTimeStampColumn
    Users = 1
    Billing = 2
    OpenspaceRead = 3
End Enum

Public Enum eLockType
    loc
    usr
    upg
    osr
End Enum

#End Region
