' Two enums; an unset PSCDataType reads as None, value zero.
Namespace CHFiler
    Public Enum PSCDataType
        None
        Notification
        ChangeDetails
        Cessation
        StatementNotification
        StatementWithdrawal
    End Enum

    Public Enum Restriction
        ''' <summary>
        ''' Brackets let the keyword True serve as a member name.
        ''' </summary>
        [true]
    End Enum
End Namespace
