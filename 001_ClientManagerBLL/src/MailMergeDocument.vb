''' <summary>
''' Holds everything a mail-merge run needs for one generated document: a document type, flags
''' saying which sections apply, the source record lists, and many string arrays that hold formatted
''' text, one entry per row. Bookmark names and their values sit in two parallel 90-slot arrays that
''' are filled by position through SetBookMark or SetBookMarkValueOnly. The per-row arrays start
''' unallocated. SetNewArrayIndex grows them and SetArray fills them, and both pick the target array
''' from the same string key. The read-only properties hand those same arrays back to callers.
''' Adding a row needs the grow call first and the write second, because writing to an unallocated
''' or too-short array throws.
''' </summary>
Public Class MailMergeDocument

#Region "Declaration"
    ''' <summary>
    ''' Members start at 1, so a new instance's DocType is 0 until it is set, and 0 matches no
    ''' member of this enum.
    ''' </summary>
    Public Enum TypeOfDoc As Integer
        Minutes = 1
        ShareCertificate = 2
        Letter = 3
        Email = 4
    End Enum
#End Region

#Region "  ************************************************* Methods  *************************************************  "
    ''' <summary>
    ''' Bookmark names, preallocated with 90 slots (indices 0 to 89) so SetBookMark can write by
    ''' position without growing first. Writing at index 90 or above throws IndexOutOfRangeException
    ''' unless SetNewBookmarkIndex has enlarged the array.
    ''' </summary>
    Dim fBookmarks() As String = New String(89) {}
    ''' <summary>
    ''' Paired with fBookmarks by index: fBookmarkValues(i) is the text for the bookmark named in
    ''' fBookmarks(i). Both arrays must keep the same length and order for that pairing to hold.
    ''' </summary>
    Dim fBookmarkValues() As String = New String(89) {}
    ''' <summary>
    ''' Every per-row array from here down to fShareTransferFroms starts as Nothing. Each one is
    ''' created on the first SetNewArrayIndex call for its key. Arrays with a shared prefix such as
    ''' Appointment, Resignation, ShareAllotment or ShareTransfer are still grown and filled one at
    ''' a time, so the caller must keep their lengths in step.
    ''' </summary>
    Dim fAppointmentDates() As String
    Dim fAppointmentNames() As String
    Dim fAppointmentRoles() As String
    Dim fResignationDates() As String
    Dim fResignationNames() As String
    Dim fResignationRoles() As String
    Dim fDividendPaymentDates() As String
    Dim fShareCurrencies() As String
    Dim fShareValues() As String
    Dim fDividendAmounts() As String
    Dim fShareholdersAsOfDates() As String
    Dim fShareClasses() As String
    Dim fShareDescs() As String
    Dim fDividendRatePerShare() As String
    Dim fDividendDescs() As String
    Dim fOfficerNames() As String
    Dim fOfficerRoles() As String
    Dim fShareAllotmentDates() As String
    Dim fShareAllotmentNames() As String
    Dim fShareAllotmentNumberOfShares() As String
    Dim fShareAllotmentPayableByShareAmounts() As String
    Dim fShareAllotmentShareTypes() As String
    Dim fShareAllotmentShareCurrencies() As String
    Dim fShareAllotmentTotalPayable() As String
    Dim fShareAllotmentTotalPaid() As String
    Dim fShareAllotmentNominalValues() As String
    Dim fShareAllotmentDescs() As String
    Dim fShareTransferDates() As String
    Dim fShareTransferTypes() As String
    Dim fShareTransferDescs() As String
    Dim fShareTransferNominalValues() As String
    Dim fShareTransferNumberOfShares() As String
    Dim fShareTransferCurrencies() As String
    Dim fShareTransferPayableByShareAmounts() As String
    Dim fShareTransferTotalPayable() As String
    Dim fShareTransferTotalPaid() As String
    Dim fShareTransferTos() As String
    Dim fShareTransferFroms() As String
    'Sets the shareholder address style default(0), commax(1), slash(2)
    Dim fShareholderAddressStyle As Short
    ''' <summary>
    ''' These section flags are only stored. Nothing in this class sets them from the lists or
    ''' arrays, so the caller must keep them consistent with the data it supplies.
    ''' </summary>
    Dim _OfficersPresent As Boolean
    Dim _AppointedOfficers As Boolean
    Dim _ResignedOfficers As Boolean
    Dim _DividendsPaid As Boolean
    Dim _SharesAllocated As Boolean
    Dim _SharesTransferred As Boolean
    Dim _DividendSelect As Boolean
    Dim _ShareCertificate As Boolean
    Dim _DocType As TypeOfDoc
    ''' <summary>
    ''' The record lists and share dictionaries keep whatever object reference is assigned, so
    ''' changes the caller later makes to that list or dictionary show up here. Each stays Nothing
    ''' until assigned.
    ''' </summary>
    Dim _ListOfOfficers As List(Of Officer)
    Dim _ListOfAppointedOfficers As List(Of Officer)
    Dim _ListOfResignedOfficers As List(Of Officer)
    Dim _ListOfDividendPaid As List(Of ClsDividend.DividendPaid)
    ''' <summary>
    ''' Each share class maps to its list of allotment records. The transfer dictionary below uses
    ''' the same key and record types.
    ''' </summary>
    Dim _DicOfAllottedShares As Dictionary(Of ClsShareList.ShareClass, List(Of ClsShareAllocated.ShareAllotted))
    Dim _DicOfTransferredShares As Dictionary(Of ClsShareList.ShareClass, List(Of ClsShareAllocated.ShareAllotted))
    ''' <summary>
    ''' Set wholesale through VenueDetails and ShareholdersAddress. No method here grows or writes
    ''' into these two, and neither has a key in SetNewArrayIndex or SetArray.
    ''' </summary>
    Dim _VenueDetails() As String
    Dim _ShareholdersAddress() As String

    ''' <summary>
    ''' Does no setup. Only the two bookmark arrays are allocated, by their field initialisers.
    ''' Every other array and list stays Nothing, all flags are False, the address style is 0 and
    ''' DocType is 0.
    ''' </summary>
    Public Sub New()
    End Sub
    Public Property OfficersPresent() As Boolean
        Get
            Return _OfficersPresent
        End Get
        Set(ByVal value As Boolean)
            _OfficersPresent = value
        End Set
    End Property
    Public Property AppointedOfficers() As Boolean
        Get
            Return _AppointedOfficers
        End Get
        Set(ByVal value As Boolean)
            _AppointedOfficers = value
        End Set
    End Property
    Public Property ResignedOfficers() As Boolean
        Get
            Return _ResignedOfficers
        End Get
        Set(ByVal value As Boolean)
            _ResignedOfficers = value
        End Set
    End Property
    Public Property DividendsPaid() As Boolean
        Get
            Return _DividendsPaid
        End Get
        Set(ByVal value As Boolean)
            _DividendsPaid = value
        End Set
    End Property
    Public Property SharesAllocated() As Boolean
        Get
            Return _SharesAllocated
        End Get
        Set(ByVal value As Boolean)
            _SharesAllocated = value
        End Set
    End Property
    Public Property SharesTransferred() As Boolean
        Get
            Return _SharesTransferred
        End Get
        Set(ByVal value As Boolean)
            _SharesTransferred = value
        End Set
    End Property
    Public Property DividendSelect() As Boolean
        Get
            Return _DividendSelect
        End Get
        Set(ByVal value As Boolean)
            _DividendSelect = value
        End Set
    End Property
    Public Property ShareCertificate() As Boolean
        Get
            Return _ShareCertificate
        End Get
        Set(ByVal value As Boolean)
            _ShareCertificate = value
        End Set
    End Property
    ''' <summary>
    ''' Stores any TypeOfDoc value without checking it, including values outside the enum's four
    ''' members.
    ''' </summary>
    Public Property DocType() As TypeOfDoc
        Get
            Return _DocType
        End Get
        Set(ByVal value As TypeOfDoc)
            _DocType = value
        End Set
    End Property
    Public Property ListOfOfficers() As List(Of Officer)
        Get
            Return _ListOfOfficers
        End Get
        Set(ByVal value As List(Of Officer))
            _ListOfOfficers = value
        End Set
    End Property
    Public Property ListOfAppointedOfficers() As List(Of Officer)
        Get
            Return _ListOfAppointedOfficers
        End Get
        Set(ByVal value As List(Of Officer))
            _ListOfAppointedOfficers = value
        End Set
    End Property
    Public Property ListOfResignedOfficers() As List(Of Officer)
        Get
            Return _ListOfResignedOfficers
        End Get
        Set(ByVal value As List(Of Officer))
            _ListOfResignedOfficers = value
        End Set
    End Property
    Public Property ListOfDividendPaid() As List(Of ClsDividend.DividendPaid)
        Get
            Return _ListOfDividendPaid
        End Get
        Set(ByVal value As List(Of ClsDividend.DividendPaid))
            _ListOfDividendPaid = value
        End Set
    End Property
    Public Property DicOfAllottedShares() As Dictionary(Of ClsShareList.ShareClass, List(Of ClsShareAllocated.ShareAllotted))
        Get
            Return _DicOfAllottedShares
        End Get
        Set(ByVal value As Dictionary(Of ClsShareList.ShareClass, List(Of ClsShareAllocated.ShareAllotted)))
            _DicOfAllottedShares = value
        End Set
    End Property
    Public Property DicOfTransferredShares() As Dictionary(Of ClsShareList.ShareClass, List(Of ClsShareAllocated.ShareAllotted))
        Get
            Return _DicOfTransferredShares
        End Get
        Set(ByVal value As Dictionary(Of ClsShareList.ShareClass, List(Of ClsShareAllocated.ShareAllotted)))
            _DicOfTransferredShares = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the live array, not a copy, so element writes by a caller change this object's
    ''' bookmarks. SetNewBookmarkIndex replaces the field with a new array, so a reference taken
    ''' before that call no longer sees later writes.
    ''' </summary>
    Public ReadOnly Property Bookmarks() As String()
        Get
            Return fBookmarks
        End Get
    End Property
    ''' <summary>
    ''' Also returns the live array, with the same caveat about SetNewBookmarkValueIndex replacing
    ''' it.
    ''' </summary>
    Public ReadOnly Property BookmarkValues() As String()
        Get
            Return fBookmarkValues
        End Get
    End Property
    ''' <summary>
    ''' Stored as given, with no copying or length check.
    ''' </summary>
    Public Property VenueDetails() As String()
        Get
            Return _VenueDetails
        End Get
        Set(ByVal value As String())
            _VenueDetails = value
        End Set
    End Property
    Public Property ShareholdersAddress() As String()
        Get
            Return _ShareholdersAddress
        End Get
        Set(ByVal value As String())
            _ShareholdersAddress = value
        End Set
    End Property
    ''' <summary>
    ''' This and the read-only per-row properties below return the field itself. The result is
    ''' Nothing until SetNewArrayIndex has run for the matching key.
    ''' </summary>
    Public ReadOnly Property AppointmentDates() As String()
        Get
            Return fAppointmentDates
        End Get
    End Property
    Public ReadOnly Property AppointmentNames() As String()
        Get
            Return fAppointmentNames
        End Get
    End Property
    Public ReadOnly Property AppointmentRoles() As String()
        Get
            Return fAppointmentRoles
        End Get
    End Property
    Public ReadOnly Property ResignationDates() As String()
        Get
            Return fResignationDates
        End Get
    End Property
    Public ReadOnly Property ResignationNames() As String()
        Get
            Return fResignationNames
        End Get
    End Property
    Public ReadOnly Property ResignationRoles() As String()
        Get
            Return fResignationRoles
        End Get
    End Property
    Public ReadOnly Property DividendPaymentDates() As String()
        Get
            Return fDividendPaymentDates
        End Get
    End Property
    Public ReadOnly Property ShareCurrencies() As String()
        Get
            Return fShareCurrencies
        End Get
    End Property
    Public ReadOnly Property ShareValues() As String()
        Get
            Return fShareValues
        End Get
    End Property
    Public ReadOnly Property DividendAmounts() As String()
        Get
            Return fDividendAmounts
        End Get
    End Property
    Public ReadOnly Property ShareHoldersAsOfDates() As String()
        Get
            Return fShareholdersAsOfDates
        End Get
    End Property
    Public ReadOnly Property ShareClasses() As String()
        Get
            Return fShareClasses
        End Get
    End Property
    Public ReadOnly Property ShareDescriptions() As String()
        Get
            Return fShareDescs
        End Get
    End Property
    Public ReadOnly Property DividendRatePerShares() As String()
        Get
            Return fDividendRatePerShare
        End Get
    End Property
    Public ReadOnly Property DividendDescriptions() As String()
        Get
            Return fDividendDescs
        End Get
    End Property
    Public ReadOnly Property OfficerNames() As String()
        Get
            Return fOfficerNames
        End Get
    End Property
    Public ReadOnly Property OfficerRoles() As String()
        Get
            Return fOfficerRoles
        End Get
    End Property
    ''' <summary>
    ''' The key that grows and fills this array is "ShareAllotmentNumberOfShares". Several other
    ''' properties are reached through keys that differ from their own names.
    ''' </summary>
    Public ReadOnly Property ShareAllotmentNumberOfShares() As String()
        Get
            Return fShareAllotmentNumberOfShares
        End Get
    End Property
    ''' <summary>
    ''' The only per-row array that can be replaced from outside. Assigning here swaps the array
    ''' that the "ShareAllotmentDates" key later grows and writes into.
    ''' </summary>
    Public Property ShareAllotmentDates() As String()
        Get
            Return fShareAllotmentDates
        End Get
        Set(ByVal value As String())
            fShareAllotmentDates = value
        End Set
    End Property
    Public ReadOnly Property ShareAllotmentShareholderNames() As String()
        Get
            Return fShareAllotmentNames
        End Get
    End Property
    Public ReadOnly Property ShareAllotmentNominalValues() As String()
        Get
            Return fShareAllotmentNominalValues
        End Get
    End Property
    Public ReadOnly Property ShareAllotmentAmountPayablePer() As String()
        Get
            Return fShareAllotmentPayableByShareAmounts
        End Get
    End Property
    Public ReadOnly Property ShareAllotmentShareTypes() As String()
        Get
            Return fShareAllotmentShareTypes
        End Get
    End Property
    Public ReadOnly Property ShareAllotmentShareDescriptions() As String()
        Get
            Return fShareAllotmentDescs
        End Get
    End Property
    ''' <summary>
    ''' Filled through the key "ShareAllotmentCurrencies", not through this property's name.
    ''' </summary>
    Public ReadOnly Property ShareAllotmentShareCurrencies() As String()
        Get
            Return fShareAllotmentShareCurrencies
        End Get
    End Property
    Public ReadOnly Property ShareAllotmentTotalPayable() As String()
        Get
            Return fShareAllotmentTotalPayable
        End Get
    End Property
    Public ReadOnly Property ShareAllotmentTotalPaid() As String()
        Get
            Return fShareAllotmentTotalPaid
        End Get
    End Property
    Public ReadOnly Property SharesTransferredDates() As String()
        Get
            Return fShareTransferDates
        End Get
    End Property
    ''' <summary>
    ''' Filled through the key "ShareTypesTransferred". In the same way,
    ''' SharesTransferredNominalValues uses "NominalShareValuesTransferred",
    ''' SharesTransferredPerShareAmounts uses "AmountsPerShareTransferred", and
    ''' SharesTransferredDescriptions uses "ShareDescsTransferred".
    ''' </summary>
    Public ReadOnly Property SharesTransferredTypes() As String()
        Get
            Return fShareTransferTypes
        End Get
    End Property
    Public ReadOnly Property SharesTransferredDescriptions() As String()
        Get
            Return fShareTransferDescs
        End Get
    End Property
    Public ReadOnly Property SharesTransferredNumberOfSharesTransferred() As String()
        Get
            Return fShareTransferNumberOfShares
        End Get
    End Property
    Public ReadOnly Property SharesTransferredNominalValues() As String()
        Get
            Return fShareTransferNominalValues
        End Get
    End Property
    Public ReadOnly Property SharesTransferredCurrencies() As String()
        Get
            Return fShareTransferCurrencies
        End Get
    End Property
    Public ReadOnly Property SharesTransferredPerShareAmounts() As String()
        Get
            Return fShareTransferPayableByShareAmounts
        End Get
    End Property
    Public ReadOnly Property SharesTransferredTotalPayable() As String()
        Get
            Return fShareTransferTotalPayable
        End Get
    End Property
    Public ReadOnly Property SharesTransferredTotalPaid() As String()
        Get
            Return fShareTransferTotalPaid
        End Get
    End Property
    ''' <summary>
    ''' Filled through the key "TransferredFrom". SharesTransferredTos below uses "TransferredTo".
    ''' </summary>
    Public ReadOnly Property SharesTransferredFroms() As String()
        Get
            Return fShareTransferFroms
        End Get
    End Property
    Public ReadOnly Property SharesTransferredTos() As String()
        Get
            Return fShareTransferTos
        End Get
    End Property

    ''' <summary>
    ''' Accepts any Short without a range check. Values other than 0, 1 and 2 are stored as given.
    ''' </summary>
    Public Sub SetShareholderAddressStyle(ByVal iNo As Short)
        fShareholderAddressStyle = iNo
    End Sub
    Public Function GetShareholderAddressStyle() As Short
        Return fShareholderAddressStyle
    End Function
    ''' <summary>
    ''' Writes the name and its value into the same slot of the two parallel arrays. iCount must be
    ''' below the current length of both arrays, which is 90 unless they were resized. Repeating a
    ''' name at a second slot keeps both entries, while reusing a slot overwrites the earlier pair.
    ''' </summary>
    Public Sub SetBookMark(ByVal sKey As String, ByVal sValue As String, ByVal iCount As Integer)
        fBookmarks(iCount) = sKey
        fBookmarkValues(iCount) = sValue
    End Sub
    ''' <summary>
    ''' Replaces only the value and leaves the bookmark name at that slot unchanged. This updates
    ''' the text for a name that SetBookMark already placed at iCount.
    ''' </summary>
    Public Sub SetBookMarkValueOnly(ByVal sValue As String, ByVal iCount As Integer)
        fBookmarkValues(iCount) = sValue
    End Sub
    ''' <summary>
    ''' ReDim Preserve sets the upper bound to iIndex, giving a length of iIndex + 1 and keeping
    ''' existing elements. For example, a 2-element array grown with iIndex 2 becomes 3 long, and
    ''' the new slot holds Nothing. A smaller iIndex truncates: a 3-element array with iIndex 0
    ''' keeps only element 0. When the field is Nothing, a new array of that length is created. A
    ''' key that matches no Case is ignored silently.
    ''' </summary>
    Public Sub SetNewArrayIndex(ByVal sProperty As String, ByVal iIndex As Integer)
        Select Case sProperty
            Case "OfficerNames"
                ' Officer names and roles are grown separately. Call this for both keys with the
                ' same index to keep each name paired with its role.
                ReDim Preserve fOfficerNames(iIndex)
            Case "OfficerRoles"
                ReDim Preserve fOfficerRoles(iIndex)

            Case "AppointmentDates"
                ReDim Preserve fAppointmentDates(iIndex)
            Case "AppointmentNames"
                ReDim Preserve fAppointmentNames(iIndex)
            Case "AppointmentRoles"
                ReDim Preserve fAppointmentRoles(iIndex)

            Case "ResignationDates"
                ReDim Preserve fResignationDates(iIndex)
            Case "ResignationNames"
                ReDim Preserve fResignationNames(iIndex)
            Case "ResignationRoles"
                ReDim Preserve fResignationRoles(iIndex)

            Case "ShareAllotmentDates"
                ReDim Preserve fShareAllotmentDates(iIndex)
            Case "ShareAllotmentShareholderNames"
                ReDim Preserve fShareAllotmentNames(iIndex)
            Case "ShareAllotmentNumberOfShares"
                ReDim Preserve fShareAllotmentNumberOfShares(iIndex)
            Case "ShareAllotmentAmountPayablePer"
                ReDim Preserve fShareAllotmentPayableByShareAmounts(iIndex)
            Case "ShareAllotmentShareTypes"
                ReDim Preserve fShareAllotmentShareTypes(iIndex)
            Case "ShareAllotmentShareDescriptions"
                ReDim Preserve fShareAllotmentDescs(iIndex)
            Case "ShareAllotmentTotalPayable"
                ReDim Preserve fShareAllotmentTotalPayable(iIndex)
            Case "ShareAllotmentTotalPaid"
                ReDim Preserve fShareAllotmentTotalPaid(iIndex)
            ' The key here is "ShareAllotmentCurrencies", while the property reading this array is
            ' ShareAllotmentShareCurrencies.
            Case "ShareAllotmentCurrencies"
                ReDim Preserve fShareAllotmentShareCurrencies(iIndex)
            Case "ShareAllotmentNominalValues"
                ReDim Preserve fShareAllotmentNominalValues(iIndex)
            Case "DividendPaymentDates"
                ReDim Preserve fDividendPaymentDates(iIndex)
            Case "ShareCurrencies"
                ReDim Preserve fShareCurrencies(iIndex)
            Case "ShareValues"
                ReDim Preserve fShareValues(iIndex)
            Case "DividendAmounts"
                ReDim Preserve fDividendAmounts(iIndex)
            Case "ShareholdersAsOfDates"
                ReDim Preserve fShareholdersAsOfDates(iIndex)
            Case "ShareClasses"
                ReDim Preserve fShareClasses(iIndex)
            Case "ShareDescs"
                ReDim Preserve fShareDescs(iIndex)
            Case "DividendRatePerShares"
                ReDim Preserve fDividendRatePerShare(iIndex)
            Case "DividendDescs"
                ReDim Preserve fDividendDescs(iIndex)
            ' The transfer keys from here down mostly put the topic last ("ShareTypesTransferred",
            ' "TotalPaidTransferred"), unlike the property names. They must be passed exactly as
            ' written in these Case labels.
            Case "ShareTransferDates"
                ReDim Preserve fShareTransferDates(iIndex)
            Case "ShareTypesTransferred"
                ReDim Preserve fShareTransferTypes(iIndex)
            Case "NominalShareValuesTransferred"
                ReDim Preserve fShareTransferNominalValues(iIndex)
            Case "NumberOfSharesTransferred"
                ReDim Preserve fShareTransferNumberOfShares(iIndex)
            Case "AmountsPerShareTransferred"
                ReDim Preserve fShareTransferPayableByShareAmounts(iIndex)
            Case "CurrenciesTransferred"
                ReDim Preserve fShareTransferCurrencies(iIndex)
            Case "TotalPayableTransferred"
                ReDim Preserve fShareTransferTotalPayable(iIndex)
            Case "TotalPaidTransferred"
                ReDim Preserve fShareTransferTotalPaid(iIndex)
            Case "TransferredFrom"
                ReDim Preserve fShareTransferFroms(iIndex)
            Case "TransferredTo"
                ReDim Preserve fShareTransferTos(iIndex)
            Case "ShareDescsTransferred"
                ReDim Preserve fShareTransferDescs(iIndex)
        End Select
    End Sub
    ''' <summary>
    ''' Counts the array through LINQ's Count and subtracts one. A 3-element array returns 2, an
    ''' empty array returns -1, and Nothing throws ArgumentNullException. To append, pass
    ''' GetLastArrayIndex(arr) + 1 to SetNewArrayIndex, then SetArray at that same index. The first
    ''' row of a still-unallocated array needs SetNewArrayIndex(key, 0) instead.
    ''' </summary>
    Public Function GetLastArrayIndex(ByVal sProperty() As String) As Integer
        'index is zero based ie. start with zero
        Return sProperty.Count - 1
    End Function
    ''' <summary>
    ''' Uses the same key set as SetNewArrayIndex but only writes into an existing slot. It throws
    ''' NullReferenceException if that key's array was never allocated, and IndexOutOfRangeException
    ''' if iIndex is past its upper bound. An unknown key is ignored silently, so a mistyped key
    ''' drops the value.
    ''' </summary>
    Public Sub SetArray(ByVal sProperty As String, ByVal sValue As String, ByVal iIndex As Integer)
        Select Case sProperty
            Case "OfficerNames"
                ' Writing the same index again overwrites the earlier value.
                fOfficerNames(iIndex) = sValue
            Case "OfficerRoles"
                fOfficerRoles(iIndex) = sValue

            Case "AppointmentDates"
                fAppointmentDates(iIndex) = sValue
            Case "AppointmentNames"
                fAppointmentNames(iIndex) = sValue
            Case "AppointmentRoles"
                fAppointmentRoles(iIndex) = sValue

            Case "ResignationDates"
                fResignationDates(iIndex) = sValue
            Case "ResignationNames"
                fResignationNames(iIndex) = sValue
            Case "ResignationRoles"
                fResignationRoles(iIndex) = sValue

            Case "ShareAllotmentDates"
                fShareAllotmentDates(iIndex) = sValue
            Case "ShareAllotmentShareholderNames"
                fShareAllotmentNames(iIndex) = sValue
            Case "ShareAllotmentNumberOfShares"
                fShareAllotmentNumberOfShares(iIndex) = sValue
            Case "ShareAllotmentAmountPayablePer"
                fShareAllotmentPayableByShareAmounts(iIndex) = sValue
            Case "ShareAllotmentShareTypes"
                fShareAllotmentShareTypes(iIndex) = sValue
            Case "ShareAllotmentShareDescriptions"
                fShareAllotmentDescs(iIndex) = sValue
            Case "ShareAllotmentTotalPayable"
                fShareAllotmentTotalPayable(iIndex) = sValue
            Case "ShareAllotmentTotalPaid"
                fShareAllotmentTotalPaid(iIndex) = sValue
            Case "ShareAllotmentCurrencies"
                fShareAllotmentShareCurrencies(iIndex) = sValue
            Case "ShareAllotmentNominalValues"
                fShareAllotmentNominalValues(iIndex) = sValue
            Case "DividendPaymentDates"
                fDividendPaymentDates(iIndex) = sValue
            Case "ShareCurrencies"
                fShareCurrencies(iIndex) = sValue
            Case "ShareValues"
                fShareValues(iIndex) = sValue
            Case "DividendAmounts"
                fDividendAmounts(iIndex) = sValue
            Case "ShareholdersAsOfDates"
                fShareholdersAsOfDates(iIndex) = sValue
            Case "ShareClasses"
                fShareClasses(iIndex) = sValue
            Case "ShareDescs"
                fShareDescs(iIndex) = sValue
            Case "DividendRatePerShares"
                fDividendRatePerShare(iIndex) = sValue
            Case "DividendDescs"
                fDividendDescs(iIndex) = sValue
            Case "ShareTransferDates"
                fShareTransferDates(iIndex) = sValue
            Case "ShareTypesTransferred"
                fShareTransferTypes(iIndex) = sValue
            Case "NominalShareValuesTransferred"
                fShareTransferNominalValues(iIndex) = sValue
            Case "NumberOfSharesTransferred"
                fShareTransferNumberOfShares(iIndex) = sValue
            Case "AmountsPerShareTransferred"
                fShareTransferPayableByShareAmounts(iIndex) = sValue
            Case "CurrenciesTransferred"
                fShareTransferCurrencies(iIndex) = sValue
            Case "TotalPayableTransferred"
                fShareTransferTotalPayable(iIndex) = sValue
            Case "TotalPaidTransferred"
                fShareTransferTotalPaid(iIndex) = sValue
            Case "TransferredFrom"
                fShareTransferFroms(iIndex) = sValue
            Case "TransferredTo"
                fShareTransferTos(iIndex) = sValue
            Case "ShareDescsTransferred"
                fShareTransferDescs(iIndex) = sValue
        End Select
    End Sub
    ''' <summary>
    ''' Resizes only the names array, to iIndex + 1 slots. For example, iIndex 99 gives 100 slots.
    ''' Call SetNewBookmarkValueIndex with the same index so SetBookMark's paired writes stay in
    ''' range. A smaller index truncates and drops trailing names.
    ''' </summary>
    Public Sub SetNewBookmarkIndex(ByVal iIndex As Integer)
        ReDim Preserve fBookmarks(iIndex)
    End Sub
    ''' <summary>
    ''' Counterpart of SetNewBookmarkIndex for the values array. Calling only one of the two leaves
    ''' the arrays with different lengths.
    ''' </summary>
    Public Sub SetNewBookmarkValueIndex(ByVal iIndex As Integer)
        ReDim Preserve fBookmarkValues(iIndex)
    End Sub

#End Region

End Class
