' Carries the state of one form action: its identity and description, the client, report settings,
' the fields and transport used for filing, and flags for whether it was sent, e-filed, printed or
' filed by post. Every member is a property over a private field with a default, and none has
' logic of its own, so all behaviour comes from callers that set and read these values.
Namespace General

    Public Class FormAction

        Private _FormName As String = "Unknown"
        Public Property FormName() As String
            Get
                Return _FormName
            End Get
            Set(ByVal Value As String)
                _FormName = Value
            End Set
        End Property

        Private _FormDescription As String = "Unknown"
        Public Property FormDescription() As String
            Get
                Return _FormDescription
            End Get
            Set(ByVal Value As String)
                _FormDescription = Value
            End Set
        End Property

        ''' <summary>
        ''' Read when each FormAction is constructed, so it captures the client selected at that
        ''' moment; a later change of selected client does not update existing instances.
        ''' </summary>
        Private _FormClient As String = General_SelectedClient.ClientName
        Public Property FormClient() As String
            Get
                Return _FormClient
            End Get
            Set(ByVal Value As String)
                _FormClient = Value
            End Set
        End Property

        Private _FormKey As String = ""
        Public Property FormKey() As String
            Get
                Return _FormKey
            End Get
            Set(ByVal Value As String)
                _FormKey = Value
            End Set
        End Property

        ''' <summary>
        ''' Starts at 0; as a plain Integer it can never be Nothing.
        ''' </summary>
        Private _UseThis_RefNo As Integer = 0
        Public Property UseThis_RefNo() As Integer
            Get
                Return _UseThis_RefNo
            End Get
            Set(ByVal Value As Integer)
                _UseThis_RefNo = Value
            End Set
        End Property

        Private _FormCrystalReportName As String = "Unknown"
        Public Property FormCrystalReportName() As String
            Get
                Return _FormCrystalReportName
            End Get
            Set(ByVal Value As String)
                _FormCrystalReportName = Value
            End Set
        End Property

        ''' <summary>
        ''' Starts as a bare New Object rather than Nothing, so an IsNothing check is False even
        ''' before a real table is assigned.
        ''' </summary>
        Private _FormCrystalTable As Object = New Object
        Public Property FormCrystalTable() As Object
            Get
                Return _FormCrystalTable
            End Get
            Set(ByVal Value As Object)
                _FormCrystalTable = Value
            End Set
        End Property

        'Companies House XML
        Private _Form_CH_FilerFields As New Dictionary(Of String, Object)
        ''' <summary>
        ''' Each instance gets its own dictionary when it is created; the setter stores the caller's
        ''' dictionary by reference without copying it, so later edits through either reference
        ''' affect both.
        ''' </summary>
        Public Property Form_CH_FilerFields() As Dictionary(Of String, Object)
            Get
                Return _Form_CH_FilerFields
            End Get
            Set(ByVal Value As Dictionary(Of String, Object))
                _Form_CH_FilerFields = Value
            End Set
        End Property

        Private _Form_CH_Sent As Boolean = False
        Public Property Form_CH_Sent() As Boolean
            Get
                Return _Form_CH_Sent
            End Get
            Set(ByVal Value As Boolean)
                _Form_CH_Sent = Value
            End Set
        End Property

        Private _Form_CH_eFIle_Sent As Boolean = False
        Public Property Form_CH_eFIle_Sent() As Boolean
            Get
                Return _Form_CH_eFIle_Sent
            End Get
            Set(ByVal Value As Boolean)
                _Form_CH_eFIle_Sent = Value
            End Set
        End Property

        Private _Form_PDF_Printed As Boolean = False
        Public Property Form_PDF_Printed() As Boolean
            Get
                Return _Form_PDF_Printed
            End Get
            Set(ByVal Value As Boolean)
                _Form_PDF_Printed = Value
            End Set
        End Property

        Private _Form_CH_Charge_Code As String = " "
        ''' <summary>
        ''' Defaults to a single space, not an empty string, so a test against "" or
        ''' String.IsNullOrEmpty sees a value even when no charge code was set.
        ''' </summary>
        Public Property Form_CH_Charge_Code() As String
            Get
                Return _Form_CH_Charge_Code
            End Get
            Set(ByVal Value As String)
                _Form_CH_Charge_Code = Value
            End Set
        End Property

        Private _Form_ReportLocation As String = "No Print File"
        ''' <summary>
        ''' The default is readable text rather than empty, so a check for a missing report has to
        ''' compare against this text.
        ''' </summary>
        Public Property Form_ReportLocation() As String
            Get
                Return _Form_ReportLocation
            End Get
            Set(ByVal Value As String)
                _Form_ReportLocation = Value
            End Set
        End Property

        Private _Form_AR_Presenter As String = "IGNORE"
        ''' <summary>
        ''' Defaults to the word IGNORE rather than empty, so an unset value and a blank one are
        ''' different states.
        ''' </summary>
        Public Property Form_AR_Presenter() As String
            Get
                Return _Form_AR_Presenter
            End Get
            Set(ByVal Value As String)
                _Form_AR_Presenter = Value
            End Set
        End Property

        Private _Form_IsPROOF As Boolean = False
        Public Property Form_IsPROOF() As Boolean
            Get
                Return _Form_IsPROOF
            End Get
            Set(ByVal Value As Boolean)
                _Form_IsPROOF = Value
            End Set
        End Property

        'Filer
        Private _Form_CH_FilerTransport As CHFilerClasses.ITransportable
        ''' <summary>
        ''' Has no initializer, so it is Nothing until a transport is assigned, and callers need to
        ''' set it before using it.
        ''' </summary>
        Public Property Form_CH_FilerTransport() As CHFilerClasses.ITransportable
            Get
                Return _Form_CH_FilerTransport
            End Get
            Set(ByVal Value As CHFilerClasses.ITransportable)
                _Form_CH_FilerTransport = Value
            End Set
        End Property

        Private _JustCommit As Boolean = False
        ''' <summary>
        ''' The property name differs from its field _JustCommit; both refer to the same flag, which
        ''' starts False.
        ''' </summary>
        Public Property CommitToRegisterOnly() As Boolean
            Get
                Return _JustCommit
            End Get
            Set(ByVal Value As Boolean)
                _JustCommit = Value
            End Set
        End Property

        Private _FiledByPost As Boolean = False
        Public Property FiledByPost() As Boolean
            Get
                Return _FiledByPost
            End Get
            Set(ByVal value As Boolean)
                _FiledByPost = value
            End Set
        End Property

    End Class

End Namespace
