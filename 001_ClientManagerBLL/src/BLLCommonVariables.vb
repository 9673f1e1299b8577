''' <summary>
''' Values the BLL and its callers share.
''' </summary>
Public Module BLLCommonVariables

    ''' <summary>
    ''' The status of a return in the Tax and Trusts databases (PERSONS.Status); a new return is in
    ''' progress (0, as the SA100 dialog sets it).
    ''' </summary>
    Public Enum enumStatus As Long
        InProgress = 0
    End Enum

End Module
