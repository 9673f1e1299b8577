''' <summary>
''' The statement statuses 008's PSC statement filings (PSC08/PSC09) tell apart: a statement notified
''' or withdrawn, one linked to a filed PSC, and the statements of a PSC ceasing.
''' </summary>
Public Enum General_StatusType
    PSC_StatementNotification
    PSC_StatementWithdrawal
    PSC_StatementNotificationLinked
    PSC_StatementNotificationCESSATION
    PSC_StatementWithdrawalCESSATION
End Enum
