' Carries a document's file name, location, secure flag, password and application path as plain
' values between callers. The constructor sets the first four; ApplicationPath is set only through
' its property.
#Region "Imports"

#End Region ' Imports

#Region "Class clsDocumentSecure"
Public Class clsDocumentSecure

#Region "Members"
    Private m_sFilename As String
    Private m_sFileLocation As String
    Private m_bSecure As Boolean
    Private m_sPassword As String
    ''' <summary>
    ''' The constructor does not set this, so it stays Nothing until the property is assigned.
    ''' </summary>
    Private m_sApplicationPath As String
#End Region

#Region "Properties"
    Public Property FileName() As String
        Get
            Return m_sFilename
        End Get
        Set(ByVal Value As String)
            m_sFilename = Value
        End Set
    End Property

    Public Property FileLocation() As String
        Get
            Return m_sFileLocation
        End Get
        Set(ByVal Value As String)
            m_sFileLocation = Value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return m_sPassword
        End Get
        Set(ByVal Value As String)
            m_sPassword = Value
        End Set
    End Property

    Public Property Secure() As Boolean
        Get
            Return m_bSecure
        End Get
        Set(ByVal Value As Boolean)
            m_bSecure = Value
        End Set
    End Property

    Public Property ApplicationPath() As String
        Get
            Return m_sApplicationPath
        End Get
        Set(ByVal Value As String)
            m_sApplicationPath = Value
        End Set
    End Property
#End Region ' Properties

#Region "Constructor"
    ''' <summary>
    ''' Stores the values as given, without checks. Secure and Password are independent, so a
    ''' password can be held while Secure is False.
    ''' </summary>
    Public Sub New(ByVal sFile As String, ByVal sLoc As String, ByVal bSec As Boolean, ByVal sPwd As String)
        m_sFilename = sFile
        m_sFileLocation = sLoc
        m_bSecure = bSec
        m_sPassword = sPwd
    End Sub
#End Region

End Class
#End Region ' Class clsDocumentSecure
