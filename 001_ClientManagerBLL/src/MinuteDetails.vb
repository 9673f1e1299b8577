' Holds the state behind one generated set of minutes: meeting, client and reference details,
' 92-slot bookmark name and value arrays, and parallel string arrays for officers, appointments,
' resignations, dividends, share allotments and share transfers. Alongside these sit per-field
' counters, section flags and lists of Open XML paragraphs. The public properties pass the fields
' through. The meeting, supplied to the constructor or through MeetingDetails, is what
' DateOfMinutes reads from.
Imports ClientManager_DAL
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing

Partial Public Class MinuteDetails

    ''' <summary>
    ''' A VB bound of 91 gives each array 92 elements, indices 0 to 91, so bookmarkcount holds the
    ''' highest index rather than the element count.
    ''' </summary>
    Dim fBookmarks(91), fBookMarkValues(91) As String
    Dim bookmarkcount As Integer = 91
    ''' <summary>
    ''' These arrays have no bounds, so they are Nothing until something assigns them, and their
    ''' read-only properties return Nothing until then.
    ''' </summary>
    Dim fAppointmentDates(), fAppointmentNames(), fAppointmentRoles() As String
    Dim fResignationDates(), fResignationNames(), fResignationRoles() As String
    Dim fDividendPaymentDates(), fShareCurrencies(), fShareValues() As String
    Dim fDividendAmounts(), fShareholdersAsOfDates(), fShareClasses() As String
    Dim fShareDesc(), fDividendRatePerShare(), fDividendDesc() As String
    Dim fOfficerNames(), fOfficerRoles() As String

    Dim fShareAllotmentDates(), fShareAllotmentNames() As String
    Dim fShareAllotmentNumberOfShares(), fShareAllotmentPayableByShareAmounts(), fShareAllotmentShareTypes() As String
    Dim fShareAllotmentShareCurrencies(), fShareAllotmentTotalPayable(), fShareAllotmentTotalPaid() As String
    Dim fShareAllotmentNominalValue(), fShareAllotmentDesc() As String

    Dim fShareTransferDates(), fShareTransferTypes(), fShareTransferDesc() As String
    Dim fShareTransferNominalValues(), fShareTransferNumberOfShares() As String
    Dim fShareTransferCurrencies(), fShareTransferPayableByShareAmounts() As String
    Dim fShareTransferTotalPayable(), fShareTransferTotalPaid(), fShareTransferTos() As String
    Dim fShareTransferFroms() As String

    Dim fClientNo As Long

    Dim fLocation, fDocPassword As String

    Dim fDateGenerated As Date
    Dim fSubject As String

    Dim fRefno As Long
    Dim fIsDividendNull As Boolean
    Dim fDividendID As Long

    ''' <summary>
    ''' Boolean fields start as False, so every section flag begins cleared.
    ''' </summary>
    Dim bNoOffs, bNoAppts, bNoResigs, bNoDivs, bNoShars, bNoTrans As Boolean

    ''' <summary>
    ''' Paragraph resolves to DocumentFormat.OpenXml.Wordprocessing.Paragraph through the Imports
    ''' above, so these lists hold Word paragraph elements.
    ''' </summary>
    Dim lstParagraphsRemoved As New List(Of Paragraph)

    Dim lstOfficerParasAdded As New List(Of Paragraph)
    Dim lstApptParasAdded As New List(Of Paragraph)
    Dim lstResignationsParasAdded As New List(Of Paragraph)
    ''' <summary>
    ''' With "As New" on a multi-name declaration, VB creates a separate list for each name, so
    ''' allotment and transfer paragraphs never share a list.
    ''' </summary>
    Dim lstShareAllotParasAdded, lstShareTransParasAdded As New List(Of Paragraph)
    Dim lstDivsParasAdded As New List(Of Paragraph)

    Dim bSimpField, bFieldCd As Boolean
    ''' <summary>
    ''' Integer counters start at 0, so each starts at the first array element when used as an
    ''' index.
    ''' </summary>
    Dim apptDateCtr, apptNameCtr, apptRoleCtr, resDateCtr, resNameCtr, resRoleCtr As Integer
    Dim divPaidCtr, divCurCtr, divValCtr, divAmtCtr, divHoldCtr, divSharCtr, divSharDescCtr, divRateShareCtr, divDescCtr As Integer
    Dim offNameCtr, offRoleCtr As Integer
    Dim shrDateCtr, shrNameCtr, shrNoCtr, shrPayableCtr, shrTypeCtr, shrDescCtr, shrCurCtr, shrTotPayableCtr, shrPaidCtr As Integer
    Dim shrNomCtr, shrTranDateCtr, shrTranTypCtr, shrTranDescCtr, shrTranNumCtr, shrTranNomValCtr, shrTranPayableCtr As Integer
    Dim shrTranTotPayableCtr, shrTranTotPaidCtr, shrTranCurCtr, shrTranFromCtr, shrTranToCtr As Integer

    Dim lstShr As List(Of ClsShareAllocated.ShareAllotted)
    Dim fParagraphType As String

    ''' <summary>
    ''' Each of the four names gets its own Address instance, so setting one address leaves the
    ''' others unchanged.
    ''' </summary>
    Dim busAdd, bilAdd, regAdd, homeAdd As New Address

    Dim bShareAllotmentParagraphUsed, bShareTransferParagraphUsed As Boolean

    Dim fMeeting As Meeting
    Dim fUser As ClsUser
    Dim fShareCert As ShareCertificate

    Public Property Refno() As Long
        Get
            Return fRefno
        End Get
        Set(ByVal value As Long)
            fRefno = value
        End Set
    End Property


    Public Property DateGenerated() As Date
        Get
            Return fDateGenerated
        End Get
        Set(ByVal value As Date)
            fDateGenerated = value
        End Set
    End Property

    ''' <summary>
    ''' If no meeting has been set, the getter ends without a Return and yields Date's default
    ''' value, 1 January of year 1, rather than raising an error.
    ''' </summary>
    Public ReadOnly Property DateOfMinutes() As Date
        Get
            If Not fMeeting Is Nothing Then
                Return fMeeting.DateOfMeeting
            End If
        End Get

    End Property

    Public Property Subject() As String
        Get
            Return fSubject
        End Get
        Set(ByVal value As String)
            fSubject = value
        End Set
    End Property


    Public Property ClientNo() As Long
        Get
            Return fClientNo
        End Get
        Set(ByVal value As Long)
            fClientNo = value
        End Set
    End Property

    Public Property Location() As String
        Get
            Return fLocation
        End Get

        Set(ByVal value As String)
            fLocation = value
        End Set
    End Property

    ''' <summary>
    ''' The value is only stored and returned here, with no checks.
    ''' </summary>
    Public Property DocFilePassword() As String
        Get
            Return fDocPassword
        End Get

        Set(ByVal value As String)
            fDocPassword = value
        End Set
    End Property

    ''' <summary>
    ''' The flag is only stored here and is independent of DividendID; setting one does not change
    ''' the other.
    ''' </summary>
    Public Property isDividendNull() As Boolean
        Get
            Return fIsDividendNull
        End Get
        Set(ByVal value As Boolean)
            fIsDividendNull = value
        End Set
    End Property

    Public Property DividendID() As Long
        Get
            Return fDividendID
        End Get
        Set(ByVal value As Long)
            fDividendID = value
        End Set
    End Property

    ''' <summary>
    ''' This property and the one-argument constructor write the same field that DateOfMinutes
    ''' reads.
    ''' </summary>
    Public Property MeetingDetails() As Meeting
        Get
            Return fMeeting
        End Get
        Set(ByVal value As Meeting)
            fMeeting = value
        End Set
    End Property

    ''' <summary>
    ''' The array reference itself is returned, so a caller that writes into an element changes the
    ''' class's own bookmark array.
    ''' </summary>
    Public ReadOnly Property Bookmarks() As String()
        Get
            Return fBookmarks
        End Get
    End Property

    Public ReadOnly Property BookmarkValues() As String()
        Get
            Return fBookMarkValues
        End Get
    End Property

    ''' <summary>
    ''' Like the other array properties, this returns the field as it stands: Nothing before
    ''' assignment, otherwise the live array.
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
    ''' Passing a meeting here makes DateOfMinutes return its date immediately.
    ''' </summary>
    Public Sub New(ByVal oMeeting As Meeting)
        fMeeting = oMeeting
    End Sub
    ''' <summary>
    ''' fMeeting stays Nothing after this constructor until MeetingDetails is set.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' An auto-implemented property typed as Object, so any member access on it is late-bound.
    ''' </summary>
    Private Property par As Object

End Class
