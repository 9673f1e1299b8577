' Holds the entries of a PSC grid: PSCNote for a PSC and PSCStatementDetail for a statement text.
' Both expose RowIndex through IGridPSCOrStatement, so either kind can be handled through that
' interface. PSCNote carries notification and cessation dates, each with a Has flag that says
' whether the date applies, plus a control-to-ordinal dictionary and a list of PSCNatureOfControl
' items. PSCCorporateNote and PSCIndividualNote add corporate or personal details, and they and
' PSCStatementDetail return fixed type tags from ToString.
Imports ClientManager_DAL
Namespace PSCs
Public Class PSCNote
    Implements IGridPSCOrStatement

    'SINGLE PSC PER PSCNOTE
    Private m_RowIndex As Integer
    Private m_dtNotification As Date
    Private m_dtCessation As Date
    Private m_bNotificationDate As Boolean
    Private m_bCessationDate As Boolean
    Private m_PSCDetail As Object
    Private m_dicControls As Generic.Dictionary(Of Integer, Integer)
    Private m_lstNatureOfControls As List(Of PSCNatureOfControl)
    ''' <summary>
    ''' Stores both dates but leaves both Has flags False, so a caller that passes real dates must
    ''' set the flags itself.
    ''' </summary>
    Public Sub New(ByVal dt1 As Date, ByVal dt2 As Date)
        m_dtNotification = dt1
        m_dtCessation = dt2
        m_dicControls = New Generic.Dictionary(Of Integer, Integer)
        m_lstNatureOfControls = New List(Of PSCNatureOfControl)
    End Sub

    ''' <summary>
    ''' The dates stay at Date's default, Date.MinValue, and both flags are set False explicitly.
    ''' </summary>
    Public Sub New()
        Me.HasCessationDate = False
        Me.HasNotificationDate = False
        m_dicControls = New Generic.Dictionary(Of Integer, Integer)
        m_lstNatureOfControls = New List(Of PSCNatureOfControl)
    End Sub

    Public Property RowIndex() As Integer Implements IGridPSCOrStatement.RowIndex
        Get
            Return m_RowIndex
        End Get
        Set(ByVal Value As Integer)
            m_RowIndex = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns the dictionary itself, not a copy, so changes a caller makes appear in this note.
    ''' </summary>
    Public Function GetDictionary() As Generic.Dictionary(Of Integer, Integer)
        Return m_dicControls
    End Function
    ''' <summary>
    ''' Dictionary.Add throws ArgumentException if iControl is already present, so each control can
    ''' be recorded only once per note.
    ''' </summary>
    Public Sub SetControlItemToList(ByVal iControl As Integer, ByVal iOrdinal As Integer)
        m_dicControls.Add(iControl, iOrdinal)
    End Sub

    Public Property HasNotificationDate() As Boolean
        Get
            Return m_bNotificationDate
        End Get
        Set(ByVal Value As Boolean)
            m_bNotificationDate = Value
        End Set
    End Property
    Public Property NotificationDate() As Date
        Get
            Return m_dtNotification
        End Get
        Set(ByVal Value As Date)
            m_dtNotification = Value
        End Set
    End Property
    Public Property HasCessationDate() As Boolean
        Get
            Return m_bCessationDate
        End Get
        Set(ByVal Value As Boolean)
            m_bCessationDate = Value
        End Set
    End Property
    Public Property CessationDate() As Date
        Get
            Return m_dtCessation
        End Get
        Set(ByVal Value As Date)
            m_dtCessation = Value
        End Set
    End Property
    ''' <summary>
    ''' Only the reference is read-only; the list itself can change, and items are added through it.
    ''' </summary>
    Public ReadOnly Property NatureOfControls() As List(Of PSCNatureOfControl)
        Get
            Return m_lstNatureOfControls
        End Get
    End Property
End Class
''' <summary>
''' The business address and corporate identification are plain references, stored and returned as
''' given and Nothing until set.
''' </summary>
Public Class PSCCorporateNote
    Inherits PSCNote

    Private oNoteType As Object
    Private m_Address As CompanyAddress
    Private m_CompanyId As CompanyIdentification
    Private _CorporateName As String
    Public Property CorporateName() As String
        Get
            Return _CorporateName
        End Get
        Set(ByVal Value As String)
            _CorporateName = Value
        End Set
    End Property

    ''' <summary>
    ''' The untyped parameters are Object; they are converted to Date when passed to the base
    ''' constructor, and a value that cannot convert throws InvalidCastException.
    ''' </summary>
    Public Sub New(ByVal dtA, ByVal dtB)
        MyBase.New(dtA, dtB)
    End Sub
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub SetBusinessAddress(ByVal oAdd As CompanyAddress)
        m_Address = oAdd
    End Sub
    Public Function GetBusinessAddress() As CompanyAddress
        Return m_Address
    End Function
    Public Sub SetCorporateId(ByVal oId As CompanyIdentification)
        m_CompanyId = oId
    End Sub
    Public Function GetCorporateId() As CompanyIdentification
        Return m_CompanyId
    End Function
    Public Overrides Function ToString() As String
        Return "PSCCorporateNote"
    End Function
End Class
Public Class PSCIndividualNote
    Inherits PSCNote

    Private m_Person As Person
    Private m_ServiceAddress As ServiceAddress
    Private m_ResidentialAddress As Address

    ''' <summary>
    ''' There is no explicit MyBase.New, but Visual Basic calls the parameterless base constructor
    ''' implicitly, so the dictionary and list are still created and both flags are False.
    ''' </summary>
    Public Sub New()
    End Sub
    Public Sub New(ByVal dtA, ByVal dtB)
        MyBase.New(dtA, dtB)
    End Sub
    Public Property Person() As Person
        Get
            Return m_Person
        End Get
        Set(ByVal Value As Person)
            m_Person = Value
        End Set
    End Property

    Public Property ServiceAddress() As ServiceAddress
        Get
            Return m_ServiceAddress
        End Get
        Set(ByVal Value As ServiceAddress)
            m_ServiceAddress = Value
        End Set
    End Property
    Public Property ResidentialAddress() As ResidentialAddress
        Get
            Return m_ResidentialAddress
        End Get
        Set(ByVal Value As ResidentialAddress)
            m_ResidentialAddress = Value
        End Set
    End Property
    Public Overrides Function ToString() As String
        Return "PSCIndividualNote"
    End Function
End Class
''' <summary>
''' Keeps only the statement text and its row; it has no dates, controls or details.
''' </summary>
Public Class PSCStatementDetail
    Implements IGridPSCOrStatement

    'Statement of no pscs
    Private m_RowIndex As Integer
    Private m_Statement As String
    Public Sub New()

    End Sub
    Public Property Statement() As String
        Get
            Return m_Statement
        End Get
        Set(ByVal Value As String)
            m_Statement = Value
        End Set
    End Property
    Public Property RowIndex() As Integer Implements IGridPSCOrStatement.RowIndex
        Get
            Return m_RowIndex
        End Get
        Set(ByVal Value As Integer)
            m_RowIndex = Value
        End Set
    End Property
    Public Overrides Function ToString() As String
        Return "PSCStatementDetail"
    End Function
End Class
End Namespace
