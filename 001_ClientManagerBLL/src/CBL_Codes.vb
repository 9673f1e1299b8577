#Region "Code lists"
''' <summary>
''' The Lanviria products by their registration product number (RegDetails.Product, the same
''' numbers as OtherProduct, 23 for company secretarial): the keys of
''' Utility.GetLanviriaProductDic, which the licence expiry check walks by product number.
''' </summary>
Public Enum LanviriaCodesEnum As Short
    Payroll = 0
    CT = 1
    P11D = 3
    Tax = 4
    AccountsPreparation = 5
    Trusts = 6
    PensionsAdmin = 7
    Compac = 10
    CompacSL = 11
    CompacPL = 12
    CompackTT = 13
    CompacFees = 14
    CompacFA = 15
    VATFiler = 19
    eP60 = 20
    ePayslip = 21
    AccountsExamination = 22
    COSec = 23
    CharitiesConnect = 27
    OpenSpace = 28
End Enum

''' <summary>
''' Which list of the CountryCodes table CountryLookups.bo_GetAllCountryCodes gives (its Type1,
''' Type2 or Type3 column and order): 1 is the list of three-letter country codes.
''' </summary>
Public Enum CountryCodesEnum As Integer
    AlphaThree = 1
End Enum
#End Region

''' <summary>
''' The account type of a client in the Tax and Trusts databases (0 is all).
''' </summary>
Public Enum Client_Type As Long
    Individual = 1
    Company = 2
End Enum

''' <summary>
''' The bitness of the installed Outlook as clsCommunicationEmail reads it from the registry (0 when
''' it can't be told).
''' </summary>
Public Enum OutlookVersion As Long
    Office32Bit = 1
    Office64Bit = 2
End Enum
