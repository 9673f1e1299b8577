''' <summary>
''' Used to store information such as Service Status or Administration Information for the WinForm products (Payroll, PAYE, VAT etc)
''' </summary>
Public MustInherit Class absProgram
    Implements iLicensible

#Region "Members"

    ''' <summary>
    ''' Zero means the record has not been stored yet: Save inserts when it is 0 and updates
    ''' otherwise. Only derived classes can assign it; RefNo exposes it read-only.
    ''' </summary>
    Protected m_RefNo As Long
    Protected m_ClientID As String
    Protected m_REPID As String
    ''' <summary>
    ''' Exposed read-only through OldREPID, so only derived classes can set it.
    ''' </summary>
    Protected m_OldRepID As String

    ''' <summary>
    ''' Holds company details with their own Dirty and Loading flags. Each setter stores a value
    ''' only when it differs from the current one, and marks Dirty only while Loading is False, so
    ''' values assigned during loading do not count as edits.
    ''' </summary>
    Class stCompany
        Private m_CompanyName As String = String.Empty
        Public Property Name() As String
            Get
                Return m_CompanyName
            End Get
            Set(ByVal Value As String)

                ' VB string comparison treats Nothing and "" as equal, so assigning "" to an empty
                ' name neither stores it nor marks Dirty.
                If m_CompanyName <> Value Then
                    m_CompanyName = Value
                    If Loading = False Then Dirty = True
                End If
            End Set
        End Property

        Private m_VAT As String = String.Empty
        Public Property VAT() As String
            Get
                Return m_VAT
            End Get
            Set(ByVal Value As String)
                If m_VAT <> Value Then
                    m_VAT = Value
                    If Loading = False Then Dirty = True
                End If
            End Set
        End Property

        Private m_UTR As String = String.Empty
        Public Property UTR() As String
            Get
                Return m_UTR
            End Get
            Set(ByVal Value As String)
                If m_UTR <> Value Then
                    m_UTR = Value
                    If Loading = False Then Dirty = True
                End If
            End Set
        End Property

        Private m_RegNo As String = String.Empty
        Public Property RegNo() As String
            Get
                Return m_RegNo
            End Get
            Set(ByVal Value As String)
                If m_RegNo <> Value Then
                    m_RegNo = Value
                    If Loading = False Then Dirty = True
                End If
            End Set

        End Property

        ''' <summary>
        ''' Set by any changed property while not loading. It is cleared only when assigned False,
        ''' as absProgram.ClearDirty does.
        ''' </summary>
        Private m_Dirty As Boolean = False
        ''' <summary>
        ''' Loading controls only the Dirty flag; values are still stored while it is True.
        ''' </summary>
        Public Property Loading() As Boolean
            Get
                Return m_Loading
            End Get
            Set(ByVal Value As Boolean)
                m_Loading = Value
            End Set
        End Property

        Private m_Loading As Boolean = False
        Public Property Dirty() As Boolean
            Get
                Return m_Dirty
            End Get
            Set(ByVal Value As Boolean)
                m_Dirty = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Tracks person details with the same pattern as stCompany: setters act only on a change and
    ''' mark Dirty unless Loading is True.
    ''' </summary>
    Class stPerson
        Private m_Title As String = String.Empty
        Public Property Title() As String
            Get
                Return m_Title
            End Get
            Set(ByVal Value As String)
                If m_Title <> Value Then
                    m_Title = Value
                    If Loading = False Then Dirty = True
                End If
            End Set
        End Property

        Private m_Forename As String = String.Empty
        Public Property Forename() As String
            Get
                Return m_Forename
            End Get
            Set(ByVal Value As String)
                If m_Forename <> Value Then
                    m_Forename = Value
                    If Loading = False Then Dirty = True
                End If
            End Set
        End Property

        Private m_Surname As String = String.Empty
        Public Property Surname() As String
            Get
                Return m_Surname
            End Get
            Set(ByVal Value As String)
                If m_Surname <> Value Then
                    m_Surname = Value
                    If Loading = False Then Dirty = True
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nothing for a Date is Date.MinValue, so an unset DOB reads as that value; assigning
        ''' Date.MinValue therefore changes nothing.
        ''' </summary>
        Private m_DOB As Date = Nothing
        Public Property DOB() As Date
            Get
                Return m_DOB
            End Get
            Set(ByVal Value As Date)
                If m_DOB <> Value Then
                    m_DOB = Value
                    If Loading = False Then Dirty = True
                End If
            End Set
        End Property

        Private m_MaritalStatus As String = String.Empty
        Public Property MaritalStatus() As String
            Get
                Return m_MaritalStatus
            End Get
            Set(ByVal Value As String)
                ' Compares through the property getter, which returns the same field, so it
                ' behaves like the other setters.
                If MaritalStatus <> Value Then
                    m_MaritalStatus = Value
                    If Loading = False Then Dirty = True
                End If
            End Set
        End Property

        Private m_Married As Boolean = False
        Public Property Married() As Boolean
            Get
                Return m_Married
            End Get
            Set(ByVal Value As Boolean)
                If m_Married <> Value Then
                    m_Married = Value
                    If Loading = False Then Dirty = True
                End If
            End Set
        End Property

        Private m_CivilPartnership As Boolean = False
        Public Property CivilPartnership() As Boolean
            Get
                Return m_CivilPartnership
            End Get
            Set(ByVal Value As Boolean)
                If m_CivilPartnership <> Value Then
                    m_CivilPartnership = Value
                    If Loading = False Then Dirty = True
                End If
            End Set
        End Property

        Private m_NINO As String = String.Empty
        Public Property NINO() As String
            Get
                Return m_NINO
            End Get
            Set(ByVal Value As String)
                If m_NINO <> Value Then
                    m_NINO = Value
                    If Loading = False Then Dirty = True
                End If
            End Set
        End Property

        Private m_Male As Boolean = False
        ''' <summary>
        ''' Once either is set True, Male and Female stay opposite: Male = True forces Female to
        ''' False, and Female = True then flips Male back to False. Both start False, and assigning
        ''' False to a flag that is already False changes nothing, so both can stay False until one
        ''' is set True.
        ''' </summary>
        Public Property Male() As Boolean
            Get
                Return m_Male
            End Get
            Set(ByVal Value As Boolean)
                If m_Male <> Value Then
                    m_Male = Value
                    m_Female = Not m_Male
                    If Loading = False Then Dirty = True
                End If
            End Set
        End Property

        Private m_Female As Boolean = False
        Public Property Female() As Boolean
            Get
                Return m_Female
            End Get
            Set(ByVal Value As Boolean)
                If m_Female <> Value Then
                    m_Female = Value
                    m_Male = Not m_Female
                    If Loading = False Then Dirty = True
                End If
            End Set
        End Property

        Private m_Dirty As Boolean = False
        Public Property Loading() As Boolean
            Get
                Return m_Loading
            End Get
            Set(ByVal Value As Boolean)
                m_Loading = Value
            End Set
        End Property

        Private m_Loading As Boolean = False
        Public Property Dirty() As Boolean
            Get
                Return m_Dirty
            End Get
            Set(ByVal Value As Boolean)
                m_Dirty = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds address lines, postcode and salutation, tracked with the same change-only,
    ''' Loading-gated Dirty pattern as the other nested classes.
    ''' </summary>
    Class stAddress
        Private m_Address1 As String = String.Empty
        Public Property Address1() As String
            Get
                Return m_Address1
            End Get
            Set(ByVal Value As String)
                If m_Address1 <> Value Then
                    m_Address1 = Value
                    If Loading = False Then Dirty = True
                End If
            End Set
        End Property

        Private m_Address2 As String = String.Empty
        Public Property Address2() As String
            Get
                Return m_Address2
            End Get
            Set(ByVal Value As String)
                If m_Address2 <> Value Then
                    m_Address2 = Value
                    If Loading = False Then Dirty = True
                End If
            End Set
        End Property

        Private m_Address3 As String = String.Empty
        Public Property Address3() As String
            Get
                Return m_Address3
            End Get
            Set(ByVal Value As String)
                If m_Address3 <> Value Then
                    m_Address3 = Value
                    If Loading = False Then Dirty = True
                End If
            End Set
        End Property

        Private m_Address4 As String = String.Empty
        Public Property Address4() As String
            Get
                Return m_Address4
            End Get
            Set(ByVal Value As String)
                If m_Address4 <> Value Then
                    m_Address4 = Value
                    If Loading = False Then Dirty = True
                End If
            End Set
        End Property

        Private m_Address5 As String = String.Empty
        Public Property Address5() As String
            Get
                Return m_Address5
            End Get
            Set(ByVal Value As String)
                If m_Address5 <> Value Then
                    m_Address5 = Value
                    If Loading = False Then Dirty = True
                End If
            End Set
        End Property

        Private m_Postcode As String = String.Empty
        Public Property Postcode() As String
            Get
                Return m_Postcode
            End Get
            Set(ByVal Value As String)
                If m_Postcode <> Value Then
                    m_Postcode = Value
                    If Loading = False Then Dirty = True
                End If
            End Set
        End Property

        Private m_Salutation As String = String.Empty
        Public Property Salutation() As String
            Get
                Return m_Salutation
            End Get
            Set(ByVal Value As String)
                If m_Salutation <> Value Then
                    m_Salutation = Value
                    If Loading = False Then Dirty = True
                End If
            End Set
        End Property

        Private m_Dirty As Boolean = False
        Public Property Loading() As Boolean
            Get
                Return m_Loading
            End Get
            Set(ByVal Value As Boolean)
                m_Loading = Value
            End Set
        End Property

        Private m_Loading As Boolean = False
        Public Property Dirty() As Boolean
            Get
                Return m_Dirty
            End Get
            Set(ByVal Value As Boolean)
                m_Dirty = Value
            End Set
        End Property

    End Class

#Region "Constants"
    ''' <summary>
    ''' Fixed sizes of the person and address arrays. The index checks in Person and Address use the
    ''' same constants, so changing one keeps them in step.
    ''' </summary>
    Private Const cAddresses As Long = 3
    Private Const cPersons As Long = 2
#End Region

    Protected m_Company As New stCompany
    ''' <summary>
    ''' VB array declarations give the upper index, so cPersons - 1 yields two slots (0 and 1) and
    ''' cAddresses - 1 yields three (0 to 2). The slots start as Nothing until the constructor fills
    ''' them.
    ''' </summary>
    Protected m_Person(cPersons - 1) As stPerson
    Protected m_Address(cAddresses - 1) As stAddress

    Protected m_TelNo As String
    Protected m_FaxNo As String
    Protected m_Type As String

    Protected m_PartCreate As Boolean
    ''' <summary>
    ''' These flags cover only this class's own properties; the nested objects keep their own flags,
    ''' which Dirty combines and SetLoading and ClearDirty set together.
    ''' </summary>
    Protected m_Dirty As Boolean, m_Loading As Boolean
    ''' <summary>
    ''' A plain flag outside the dirty tracking: changing PMTypeChange never makes Dirty True.
    ''' </summary>
    Protected m_PMTypeChange As Boolean
    Public Property PMTypeChange() As Boolean
        Get
            Return m_PMTypeChange

        End Get
        Set(ByVal value As Boolean)
            m_PMTypeChange = value
        End Set
    End Property

#End Region

#Region "Protected Methods"
    ''' <summary>
    ''' Derived classes supply the product identity and the storage. InsertData handles records
    ''' whose RefNo is 0 and UpdateData handles existing ones; Save chooses between them.
    ''' </summary>
    Public MustOverride ReadOnly Property ProductID() As OtherProduct

    Protected MustOverride Function InsertData(Optional ByVal pClientStore_RefNo As Long = 0) As Boolean
    Protected MustOverride Function UpdateData(Optional ByVal pClientStore_RefNo As Long = 0, Optional ByVal pGUID As String = "N/A", Optional ByVal pOldGUID As String = "") As Boolean

#End Region

#Region "Constructor"
    ''' <summary>
    ''' Every person and address slot must be created here, because Dirty, SetLoading and ClearDirty
    ''' loop over all of them and would throw on a slot left as Nothing.
    ''' </summary>
    Public Sub New()
        Dim lLoop As Long

        'Create all 'Person' objects.
        For lLoop = 0 To cPersons - 1
            m_Person(lLoop) = New stPerson
        Next

        'Create all 'Address' objects.
        For lLoop = 0 To cAddresses - 1
            m_Address(lLoop) = New stAddress
        Next
    End Sub
#End Region

#Region "Public Properties"

    ''' <summary>ServiceManager RefNo</summary>
    Public ReadOnly Property RefNo() As Long
        Get
            Return m_RefNo
        End Get
    End Property

    ''' <summary>
    ''' Returns the live stCompany instance, so edits made through it set its own Dirty flag, which
    ''' the Dirty property then reports.
    ''' </summary>
    Public ReadOnly Property CompanyDetail() As stCompany
        Get
            Return m_Company
        End Get
    End Property

    ''' <summary>
    ''' Default property, so obj(1) returns the second person. Only indexes 0 and 1 are valid; any
    ''' other index throws IndexOutOfRangeException.
    ''' </summary>
    Default Public ReadOnly Property Person(ByVal Index As Long) As stPerson
        Get
            If Index >= 0 AndAlso Index <= cPersons - 1 Then
                Return m_Person(Index)
            Else
                Throw New IndexOutOfRangeException
            End If
        End Get
    End Property

    ''' <summary>
    ''' Only indexes 0 to 2 are valid; any other index throws IndexOutOfRangeException.
    ''' </summary>
    Public ReadOnly Property Address(ByVal Index As Long) As stAddress
        Get
            If Index >= 0 AndAlso Index <= cAddresses - 1 Then
                Return m_Address(Index)
            Else
                Throw New IndexOutOfRangeException
            End If
        End Get
    End Property

    Public Property ClientID() As String
        Get
            Return m_ClientID
        End Get
        Set(ByVal Value As String)
            ' Uses the same change-only pattern, but with the class-level m_Loading and m_Dirty;
            ' Type, REPID and PartCreate follow it too.
            If m_ClientID <> Value Then
                m_ClientID = Value
                If m_Loading = False Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property [Type]() As String
        Get
            Return m_Type
        End Get
        Set(ByVal Value As String)
            If m_Type <> Value Then
                m_Type = Value
                If m_Loading = False Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property REPID() As String
        Get
            Return m_REPID
        End Get
        Set(ByVal Value As String)
            If m_REPID <> Value Then
                m_REPID = Value
                If m_Loading = False Then m_Dirty = True
            End If
        End Set
    End Property

    Public ReadOnly Property OldREPID() As String
        Get
            Return m_OldRepID
        End Get
    End Property

    Public Property PartCreate() As Boolean
        Get
            Return m_PartCreate
        End Get
        Set(ByVal Value As Boolean)
            If m_PartCreate <> Value Then
                m_PartCreate = Value
                If m_Loading = False Then m_Dirty = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' True when this object's own flag, the company, any address or any person is dirty. For
    ''' example, changing Address(2).Postcode while not loading makes Dirty True even though m_Dirty
    ''' is still False.
    ''' </summary>
    Public ReadOnly Property Dirty() As Boolean
        Get
            Dim lLoop As Long

            Dirty = False
            If m_Dirty OrElse m_Company.Dirty Then
                Dirty = True
            End If

            'Addresses are dirty?
            For lLoop = 0 To cAddresses - 1
                If m_Address(lLoop).Dirty = True Then
                    Dirty = True
                    Exit For
                End If
            Next lLoop

            'Persons are dirty?
            For lLoop = 0 To cPersons - 1
                If m_Person(lLoop).Dirty Then
                    Dirty = True
                    Exit For
                End If
            Next lLoop
        End Get
    End Property

    ''' <summary>
    ''' Sets the loading state on this object and on every nested object together. Calling
    ''' SetLoading(True) before filling properties from storage and SetLoading(False) afterwards
    ''' keeps the load from marking anything dirty; it does not clear flags that were already set.
    ''' </summary>
    Public Sub SetLoading(ByVal value As Boolean)
        Dim lLoop As Long

        m_Loading = value
        For lLoop = 0 To cAddresses - 1
            m_Address(lLoop).Loading = value
        Next
        For lLoop = 0 To cPersons - 1
            m_Person(lLoop).Loading = value
        Next
        m_Company.Loading = value
    End Sub

    ''' <summary>
    ''' Clear the Dirty State
    ''' </summary>
    Protected Sub ClearDirty()
        ' Resets every flag that Dirty reads, so Dirty returns False afterwards until a property
        ' changes outside loading.
        Dim lLoop As Long

        m_Dirty = False
        For lLoop = 0 To cAddresses - 1
            m_Address(lLoop).Dirty = False
        Next
        For lLoop = 0 To cPersons - 1
            m_Person(lLoop).Dirty = False
        Next
        m_Company.Dirty = False
    End Sub

    ''' <summary>
    ''' Chooses insert or update from m_RefNo alone. A value of 0 calls InsertData; any other value
    ''' calls UpdateData with "N/A" as the GUID and pOldGUID passed on. Returns the derived method's
    ''' result and does not clear the dirty flags itself.
    ''' </summary>
    Public Function Save(Optional ByVal pClientStore_Refno As Long = 0, Optional ByVal pOldGUID As String = "") As Boolean
        Save = False
        If m_RefNo = 0 Then
            Save = InsertData(pClientStore_Refno)
        Else
            Save = UpdateData(pClientStore_Refno, "N/A", pOldGUID)
        End If
    End Function
#End Region

#Region "Overridables"
    ''' <summary>
    ''' Derived classes load either by the ServiceManager reference number or by REPID. CheckLicense
    ''' fulfils iLicensible and reports through its ByRef arguments as well as its return value.
    ''' </summary>
    Public MustOverride Function Load(ByVal pRefNo As Long) As Boolean
    Public MustOverride Function Load(ByVal pREPID As String) As Boolean
    Protected MustOverride Function GetCMData(ByVal pRefNo As Long) As Boolean
    Public MustOverride Function CheckLicense(ByRef pRemaining As Long, ByRef pRegistered As Boolean, Optional ByRef pGUID As String = "", Optional pIsCharity As Boolean = False) As Boolean Implements iLicensible.CheckLicense
    Public MustOverride Function GetServiceStatus(ByVal pRepID As String) As DataTable
    Public MustOverride Function Launch(ByVal RepID As String) As Boolean
#End Region

End Class
