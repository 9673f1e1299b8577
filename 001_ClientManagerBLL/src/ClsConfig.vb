' Holds process-wide settings in shared fields. UserID and Password are read from the first row of
' the config table the first time the class is touched. The other Boolean flags start False and
' change only when callers set them. Loading runs once through the bSetup field initializer, and
' Refresh clears that guard and loads again. Because everything is shared, every caller in the
' process sees the same values.
Imports DAC_DAL.Dac
Public Class ClsConfig

    ''' <summary>
    ''' Runs SetConfigDetails during type initialisation, before the later field initialisers. At
    ''' that moment bSetup is still False, so the guard inside lets the query run. Any exception
    ''' thrown here reaches callers as a TypeInitializationException on first use of ClsConfig, and
    ''' the type cannot be used after that.
    ''' </summary>
    Shared bSetup As Boolean = SetConfigDetails()
    Private Shared _UserID As String
    Private Shared _Password As String
    ''' <summary>
    ''' This class never reads these flags from the database; they hold whatever callers last
    ''' assigned.
    ''' </summary>
    Private Shared _FirstLogIn As Boolean = False
    Private Shared _SortBy As Boolean = False
    Private Shared _Partnership As Boolean = False
    Private Shared _Corporation As Boolean = False
    Private Shared _Internet As Boolean = False
    Private Shared _TypeOfBar As Boolean = False
    Private Shared _SA100 As Boolean = False
    Private Shared _SA800 As Boolean = False
    Private Shared _SA900 As Boolean = False
    Private Shared _CT600 As Boolean = False
    Private Shared _AP As Boolean = False
    Private Shared _P11D As Boolean = False
    Private Shared _AccountsPlus As Boolean = False

    Public Shared Property UserID() As String
        Get
            Return ClsConfig._UserID
        End Get
        Set(ByVal value As String)
            ClsConfig._UserID = value
        End Set
    End Property

    Public Shared Property Password() As String
        Get
            Return ClsConfig._Password
        End Get
        Set(ByVal value As String)
            ClsConfig._Password = value
        End Set
    End Property

    Public Shared Property FirstLogIn() As Boolean
        Get
            Return ClsConfig._FirstLogIn
        End Get
        Set(ByVal value As Boolean)
            ClsConfig._FirstLogIn = value
        End Set
    End Property

    Public Shared Property SortBy() As Boolean
        Get
            Return ClsConfig._SortBy
        End Get
        Set(ByVal value As Boolean)
            ClsConfig._SortBy = value
        End Set
    End Property

    Public Shared Property Partnership() As Boolean
        Get
            Return ClsConfig._Partnership
        End Get
        Set(ByVal value As Boolean)
            ClsConfig._Partnership = value
        End Set
    End Property

    Public Shared Property Corporation() As Boolean
        Get
            Return ClsConfig._Corporation
        End Get
        Set(ByVal value As Boolean)
            ClsConfig._Corporation = value
        End Set
    End Property

    Public Shared Property Internet() As Boolean
        Get
            Return ClsConfig._Internet
        End Get
        Set(ByVal value As Boolean)
            ClsConfig._Internet = value
        End Set
    End Property

    Public Shared Property TypeOfBar() As Boolean
        Get
            Return ClsConfig._TypeOfBar
        End Get
        Set(ByVal value As Boolean)
            ClsConfig._TypeOfBar = value
        End Set
    End Property

    Public Shared Property SA100() As Boolean
        Get
            Return ClsConfig._SA100
        End Get
        Set(ByVal value As Boolean)
            ClsConfig._SA100 = value
        End Set
    End Property

    Public Shared Property SA800() As Boolean
        Get
            Return ClsConfig._SA800
        End Get
        Set(ByVal value As Boolean)
            ClsConfig._SA800 = value
        End Set
    End Property

    Public Shared Property SA900() As Boolean
        Get
            Return ClsConfig._SA900
        End Get
        Set(ByVal value As Boolean)
            ClsConfig._SA900 = value
        End Set
    End Property

    Public Shared Property CT600() As Boolean
        Get
            Return ClsConfig._CT600
        End Get
        Set(ByVal value As Boolean)
            ClsConfig._CT600 = value
        End Set
    End Property

    Public Shared Property AP() As Boolean
        Get
            Return ClsConfig._AP
        End Get
        Set(ByVal value As Boolean)
            ClsConfig._AP = value
        End Set
    End Property

    Public Shared Property P11D() As Boolean
        Get
            Return ClsConfig._P11D
        End Get
        Set(ByVal value As Boolean)
            ClsConfig._P11D = value
        End Set
    End Property

    Public Shared Property AccountsPlus() As Boolean
        Get
            Return ClsConfig._AccountsPlus
        End Get
        Set(ByVal value As Boolean)
            ClsConfig._AccountsPlus = value
        End Set
    End Property


    ''' <summary>
    ''' Copies userid and password from the first row only, passing "" as the fallback to NzString.
    ''' When the table is empty the fields keep their current values: Nothing at start-up, or the
    ''' previous values on Refresh. Returns True on every path that does not throw, and that is what
    ''' marks the class as loaded.
    ''' </summary>
    Private Shared Function SetConfigDetails() As Boolean
        If Not bSetup Then
            Dim sCmd As String = "SELECT * FROM config"
            Dim dt As DataTable
            Try
                dt = ExecDataReader(sCmd, False)
                If dt.Rows.Count > 0 Then
                    _UserID = NzString(dt.Rows(0).Item("userid"), "")
                    _Password = NzString(dt.Rows(0).Item("password"), "")
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End If

        Return True
    End Function


    ''' <summary>
    ''' bSetup must be reset first, or the guard in SetConfigDetails would skip the query. If the
    ''' query throws, the assignment never happens, so bSetup stays False and the old UserID and
    ''' Password remain.
    ''' </summary>
    Public Shared Sub Refresh()

        bSetup = False
        bSetup = SetConfigDetails()
    End Sub
End Class
