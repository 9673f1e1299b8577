#Region "Enumerations"
''' <summary>
''' None is 0, the default value, so an unset variable reads as None.
''' </summary>
Public Enum PSCChangeRowType
    None = 0
    PSCRow = 1
    StatementRow = 2
    WithdrawalRow = 3
    LinkedStatementRow = 4
    CompanyStatementRow = 5
    CompanyWithdrawalRow = 6
    CompaniesHouseRow = 7
    Initial = 8
    NoPSC = 9
    Unidentified = 10
    ' The names 008 gives the same rows: all rows, PSC rows, and statement notifications and
    ' withdrawals (company-level rows of type 2 file a PSC08, of type 3 a PSC09).
    AllTypes = None
    Change = PSCRow
    PSCEntity = PSCRow
    Statement = StatementRow
    StatementNotification = StatementRow
    Notification = StatementRow
    EntityAdded = StatementRow
    ManualStatement = StatementRow
    Withdrawal = WithdrawalRow
    StatementWithdrawal = WithdrawalRow
    CHSaveSuccess = WithdrawalRow
    CompanyStatement = CompanyStatementRow
    CompanyStatementNotification = CompanyStatementRow
    CompanyStatementWithdrawal = CompanyWithdrawalRow
    ' Row kinds 008 tests for that no row of the log is written as.
    PSCCeased = 11
    Intervening_Officer = 12
    Undertied = 13
    PSCAdded = 14
End Enum

Public Enum PSCType
    PSC = 1
    FIRM = 2
    TRUST = 3
    REGISTER = 4
    STATUS = 5
    ' The names 008's register forms use: a person, a legal entity, and the company's own
    ' statements (with their withdrawal).
    INDIVIDUAL = PSC
    Human = PSC
    Company = FIRM
    ListedLegalEntity = FIRM
    RegisterableInAnotherEEAState = FIRM
    CompanyStatement = REGISTER
    Company_Statement = REGISTER
    outsiders = REGISTER
End Enum
#End Region
