''' <summary>
''' Condition ordinals of the company's PSC statements in PSC_QuantificationStatements; the number
''' ends each name. RegistedOfficeNotKnown6: the statements that no registrable person is known
''' (ordinal 6).
''' </summary>
Public Enum CH8_IceberSituation
    RegistedOfficeNotKnown6 = 6
End Enum
