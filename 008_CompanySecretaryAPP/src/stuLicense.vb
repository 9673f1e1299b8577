''' <summary>
''' The licence state of one product code, as checkregistrationdetails reads it from the registration
''' table (ClsRegistration): active, trial, and the most clients it allows.
''' </summary>
Public Structure stuLicense
    Public Active As Boolean
    Public Trial As Boolean
    Public Max As Long
End Structure
