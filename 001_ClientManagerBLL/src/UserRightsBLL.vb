''' <summary>
''' Holds plain user records for the viewing and diary-access lists: each class pairs a user Code
''' with a display Name, and two of them add OChecked and NChecked flags. UserWhoCanSeeMyDiary can
''' also serve as a Find predicate over allowed-diary links. The constructors start every string as
''' empty and every flag as False, so a new instance never holds Nothing in these properties.
''' </summary>
Public Class UserICanView
    Public Sub New()
        Code = String.Empty
        Name = String.Empty
        ' OChecked and NChecked are independent flags; nothing in these classes ties one to the
        ' other or to Code.
        OChecked = False
        NChecked = False
    End Sub
    Public Property Code() As String
        Get
            Return _Code
        End Get
        Set(ByVal value As String)
            _Code = value
        End Set
    End Property
    Private _Code As String
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    Private _Name As String
    Public Property OChecked() As Boolean
        Get
            Return _OChecked
        End Get
        Set(ByVal value As Boolean)
            _OChecked = value
        End Set
    End Property
    Private _OChecked As Boolean
    Public Property NChecked() As Boolean
        Get
            Return _NChecked
        End Get
        Set(ByVal value As Boolean)
            _NChecked = value
        End Set
    End Property
    Private _NChecked As Boolean
End Class

''' <summary>
''' Carries only Code and Name, with no flags, unlike UserICanView.
''' </summary>
Public Class UserWhoCanViewClient
    Public Sub New()
        Code = String.Empty
        Name = String.Empty
    End Sub
    Public Property Code() As String
        Get
            Return _Code
        End Get
        Set(ByVal value As String)
            _Code = value
        End Set
    End Property
    Private _Code As String
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    Private _Name As String
End Class

''' <summary>
''' Same shape as UserICanView, plus the Match predicate below for locating this user's entry among
''' allowed-diary links.
''' </summary>
Public Class UserWhoCanSeeMyDiary
    Public Sub New()
        Code = String.Empty
        Name = String.Empty
        OChecked = False
        NChecked = False
    End Sub
    Public Property Code() As String
        Get
            Return _Code
        End Get
        Set(ByVal value As String)
            _Code = value
        End Set
    End Property
    Private _Code As String
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    Private _Name As String
    Public Property OChecked() As Boolean
        Get
            Return _OChecked
        End Get
        Set(ByVal value As Boolean)
            _OChecked = value
        End Set
    End Property
    Private _OChecked As Boolean
    Public Property NChecked() As Boolean
        Get
            Return _NChecked
        End Get
        Set(ByVal value As Boolean)
            _NChecked = value
        End Set
    End Property
    Private _NChecked As Boolean
    ''' <summary>
    ''' Predicate for List(Of clsAllowedDiaryUser).Find: the allowed-diary link for this user.
    ''' </summary>
    Public Function Match(ByVal pAllowed As clsAllowedDiaryUser) As Boolean
        ' Only codes are compared, so Find returns the first link whose AllowedCode equals this
        ' user's Code. Because VB string equality treats Nothing as empty, a Code still empty from
        ' the constructor matches links whose AllowedCode is empty or Nothing.
        Return pAllowed.AllowedCode = Code
    End Function
End Class

''' <summary>
''' Lighter counterpart of UserWhoCanSeeMyDiary holding just Code and Name.
''' </summary>
Public Class UserDiaryICanSee
    Public Sub New()
        Code = String.Empty
        Name = String.Empty
    End Sub
    Public Property Code() As String
        Get
            Return _Code
        End Get
        Set(ByVal value As String)
            _Code = value
        End Set
    End Property
    Private _Code As String
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    Private _Name As String
End Class
