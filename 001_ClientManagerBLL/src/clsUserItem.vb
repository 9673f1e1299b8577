' Plain holder for one user's id, code, name and two role flags, filled row by row by
' clsUserItems. The setters store values without any change tracking.
Imports DAC_DAL.Dac

Public Class clsUserItem
    Private m_RefNo As Long
    Private m_Code As String
    Private m_Name As String
    Private m_Supervisor As Boolean
    Private m_Partner As Boolean

    ''' <summary>
    ''' The strings start as String.Empty and the flags as False, and RefNo keeps the Long default
    ''' of 0.
    ''' </summary>
    Public Sub New()
        m_Code = String.Empty
        m_Name = String.Empty
        m_Supervisor = False
        m_Partner = False
    End Sub

    Public Property RefNo() As Long
        Get
            Return m_RefNo
        End Get
        Set(ByVal value As Long)
            m_RefNo = value
        End Set
    End Property

    Public Property Code() As String
        Get
            Return m_Code
        End Get
        Set(ByVal value As String)
            m_Code = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
        End Set
    End Property

    Public Property Supervisor() As Boolean
        Get
            Return m_Supervisor
        End Get
        Set(ByVal value As Boolean)
            m_Supervisor = value
        End Set
    End Property

    Public Property Partner() As Boolean
        Get
            Return m_Partner
        End Get
        Set(ByVal value As Boolean)
            m_Partner = value
        End Set
    End Property

    ''' <summary>
    ''' Joins the name and code for display; for example, Name Admin and Code ADM give Admin (ADM).
    ''' </summary>
    Public ReadOnly Property NameAndCode() As String
        Get
            Return m_Name + " (" + m_Code + ")"
        End Get
    End Property

End Class
