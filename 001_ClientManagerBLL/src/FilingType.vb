''' <summary>
''' The kinds of PSC statement filing whose short statement clsConditionManager.GetCHShortStatement
''' gives for the XML.
''' </summary>
Public Enum FilingType
    Notification_of_a_PSC_Statement
    PSC_Statement_Withdrawal
    Notification_of_a_linked_PSC_Statement
    Ceasing_to_be_a_PSC_Statement
End Enum
