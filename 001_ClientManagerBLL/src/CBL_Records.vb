' Plain value structures that carry a record's integer reference, GUID string and period or year
' fields; the CT record also holds a second reference and a Boolean.
#Region "Structures"
Public Structure stCTRecord
    Public irefno As Integer
    Public irefno2 As Integer
    Public sGUID As String
    Public bCTFull As Boolean
    Public PeriodTo As Date
End Structure

Public Structure stP11DRecord
    Public irefno As Integer
    Public sName As String
    Public sGUID As String
    Public sYear As String
    Public iDBYear As Integer
End Structure

Public Structure stTaxRecord
    Public irefno As Integer
    Public sName As String
    Public sGUID As String
    Public sYear As String
End Structure
#End Region
