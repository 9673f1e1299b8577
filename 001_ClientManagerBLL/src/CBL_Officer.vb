#Region "Enumerations"
Public Enum ConditionType
    Company = 1
    LLP = 2
    PSCStatement = 3
    PSCLinkedStatement = 4
    CompanyStatement = 5
    PSCConfirmation = 6
    ' The names 008's register forms use for the same kinds: a company's PSC conditions, an LLP's,
    ' the company statements (with their withdrawal) and the PSC statuses.
    PSC = Company
    CompanyPSC = Company
    Secretary = Company
    LLPPSC = LLP
    RelevantLegalEntity = LLP
    A = LLP
    Company_Statement = PSCStatement
    withdrawal = PSCStatement
    WITHDRAW = PSCStatement
    Status = PSCConfirmation
    PSCStatus = PSCConfirmation
    PSCStatuses = PSCConfirmation
    PSC_Status = PSCConfirmation
End Enum

''' <summary>
''' Numbers are explicit with gaps (2, 8, 9 unused); add members at unused numbers rather than
''' renumbering.
''' </summary>
Public Enum OtherProduct As Long
    Payroll = 0
    CT = 1
    P11D = 3
    Tax = 4
    AP = 5
    Trust = 6
    CM = 7
    CQ = 10
    CompacSLedger = 11
    CompacPLedger = 12
    CompacTRecording = 13
    CompacLLedger = 14
    CompacFAssets = 15
    VAT = 19
    P60 = 20
    Payslip = 21
    APCharities = 27
    KIOpenSpace = 28
End Enum

''' <summary>
''' Same names carry different numbers than OtherProduct (CT is 2 here, 1 there), so never cast
''' between them.
''' </summary>
Public Enum LanviriaDatabase
    PM = 1
    CT = 2
    CTV3 = 3
    AP = 4
    TAX = 5
    TRUSTS = 6
    P11D = 7
    VAT = 8
End Enum
#End Region
