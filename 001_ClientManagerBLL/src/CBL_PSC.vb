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
End Enum

Public Enum PSCType
    PSC = 1
    FIRM = 2
    TRUST = 3
    REGISTER = 4
    STATUS = 5
End Enum
#End Region
