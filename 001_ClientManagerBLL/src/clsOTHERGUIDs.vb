''' <summary>
''' Holds seven string values with change tracking: each setter stores a value that differs from the
''' current one and sets Dirty unless Loading is True. The class never sets Loading or clears Dirty
''' itself. Both are public, so code that fills or saves an instance has to switch Loading on around
''' the fill and clear Dirty after a save for the flag to mean unsaved changes.
''' </summary>
Public Class clsOTHERGUIDs
    Dim m_GUIDTAX As String = String.Empty
    Dim m_GUIDCT As String = String.Empty
    Dim m_GUIDAP As String = String.Empty
    Dim m_GUIDPay As String = String.Empty
    Dim m_GUIDTRUSTS As String = String.Empty
    Dim m_GUIDP11D As String = String.Empty
    Dim m_GUIDAccountsPlus As String = String.Empty
    Dim m_Dirty As Boolean = False
    Dim m_Loading As Boolean = False
    Public Property Dirty() As Boolean
        'When a Property is True then a value on the class
        'has changed and will need saving to the DB
        Get
            Return m_Dirty
        End Get
        Set(ByVal value As Boolean)
            ' Writable so that code outside the class can clear the flag once the values are
            ' stored, since the class has no save of its own.
            m_Dirty = value
        End Set
    End Property
    '************************************************************
    'When loading data into the class this is set so that the 
    'class knows whether or not to mark a property as dirty 
    'as the class loads.
    '************************************************************
    Public Property Loading() As Boolean
        Get
            Return m_Loading
        End Get
        Set(ByVal value As Boolean)
            ' While it stays False, every assignment of a new value marks the object dirty,
            ' including a first fill from stored data.
            m_Loading = value
        End Set
    End Property

    Public Property TAX() As String

        Get
            Return m_GUIDTAX

        End Get
        Set(ByVal value As String)

            ' Assigning the same text again leaves Dirty untouched; all seven setters use this
            ' same check.
            If m_GUIDTAX <> value Then
                m_GUIDTAX = value
                If m_Loading = False Then m_Dirty = True
            End If
        End Set

    End Property
    Public Property CT() As String
        Get
            Return m_GUIDCT
        End Get
        Set(ByVal value As String)
            If m_GUIDCT <> value Then
                m_GUIDCT = value
                If m_Loading = False Then m_Dirty = True
            End If
        End Set
    End Property
    Public Property AP() As String
        Get
            Return m_GUIDAP
        End Get
        Set(ByVal value As String)
            If m_GUIDAP <> value Then
                m_GUIDAP = value
                If m_Loading = False Then m_Dirty = True
            End If
        End Set
    End Property
    Public Property Pay() As String
        Get
            Return m_GUIDPay
        End Get
        Set(ByVal value As String)
            If m_GUIDPay <> value Then
                m_GUIDPay = value
                If m_Loading = False Then m_Dirty = True
            End If
        End Set
    End Property
    Public Property Trusts() As String
        Get
            Return m_GUIDTRUSTS
        End Get
        Set(ByVal value As String)
            If m_GUIDTRUSTS <> value Then
                m_GUIDTRUSTS = value
                If m_Loading = False Then m_Dirty = True
            End If
        End Set
    End Property
    Public Property P11D() As String
        Get
            Return m_GUIDP11D
        End Get
        Set(ByVal value As String)
            If m_GUIDP11D <> value Then
                m_GUIDP11D = value
                If m_Loading = False Then m_Dirty = True
            End If
        End Set
    End Property
    Public Property AccountsPlus() As String
        Get
            Return m_GUIDAccountsPlus
        End Get
        Set(ByVal value As String)
            If m_GUIDAccountsPlus <> value Then
                m_GUIDAccountsPlus = value
                If m_Loading = False Then m_Dirty = True
            End If
        End Set
    End Property
End Class
