''' <summary>
''' Statement ordinals of the company statements (condition ordinal 6 in
''' PSC_QuantificationStatements): 1 no registrable person is known, 2 the steps to find one
''' are not yet complete (the PSC is unidentified).
''' </summary>
Public Enum Statement_CompanyStatement
    NoRegistrablePerson = 1
    Unidentified_PSC = 2
End Enum
