''' <summary>
''' The links the calling product hands to the communications program: which product it is,
''' the company database file, the employee, the stage and whether TEMP_TABLE narrows the list.
''' </summary>
Public MustInherit Class absApplicationSettings

    Protected m_LinkedProgram As String = String.Empty
    Protected m_LinkedDataPath As String = String.Empty
    Protected m_LinkedRefno As Int64 = 0
    ''' <summary>
    ''' -1 means no stage: the list shows every employee with no stage filter.
    ''' </summary>
    Protected m_LinkedStage As Int64 = -1
    Protected m_LinkedTable As Boolean = False

    ''' <summary>
    ''' Reads the links left by the calling product. Must run before the Linked properties are used.
    ''' </summary>
    Public MustOverride Sub Get_EnvironmentLinks()

    Public ReadOnly Property LinkedProgram() As String
        Get
            Return m_LinkedProgram
        End Get
    End Property

    ''' <summary>
    ''' The full path of the company database file, e.g. "C:\Pay\Co1\data.mdb".
    ''' </summary>
    Public ReadOnly Property LinkedDataPath() As String
        Get
            Return m_LinkedDataPath
        End Get
    End Property

    Public ReadOnly Property LinkedRefno() As Int64
        Get
            Return m_LinkedRefno
        End Get
    End Property

    Public ReadOnly Property LinkedStage() As Int64
        Get
            Return m_LinkedStage
        End Get
    End Property

    Public ReadOnly Property LinkedTable() As Boolean
        Get
            Return m_LinkedTable
        End Get
    End Property

End Class
