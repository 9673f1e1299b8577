' Carries the details of one error as text fields, together with a category from ErrorType and the
' time the object was created. It holds data only, so callers fill it and read it back.
Namespace General

    Public Class CompSec_Errors

        Private _ErrNo As String = ""
        Public Property ErrNo() As String
            Get
                Return _ErrNo
            End Get
            Set(ByVal Value As String)
                _ErrNo = Value
            End Set
        End Property

        Private _FriendlyErrMessage As String = ""
        Public Property FriendlyErrMessage() As String
            Get
                Return _FriendlyErrMessage
            End Get
            Set(ByVal Value As String)
                _FriendlyErrMessage = Value
            End Set
        End Property

        Private _ErrMessage As String = ""
        Public Property ErrMessage() As String
            Get
                Return _ErrMessage
            End Get
            Set(ByVal Value As String)
                _ErrMessage = Value
            End Set
        End Property

        Private _ErrSource As String = ""
        Public Property ErrSource() As String
            Get
                Return _ErrSource
            End Get
            Set(ByVal Value As String)
                _ErrSource = Value
            End Set
        End Property

        Private _ErrFurtherDetails As String = ""
        Public Property ErrFurtherDetails() As String
            Get
                Return _ErrFurtherDetails
            End Get
            Set(ByVal Value As String)
                _ErrFurtherDetails = Value
            End Set
        End Property

        Private _ErrType As ErrorType = ErrorType.Validation_Problem
        ''' <summary>
        ''' The property is String while the field is ErrorType, so VB converts on each access:
        ''' reading gives the number as text, e.g. Validation_Problem reads as "3", and writing
        ''' needs numeric text such as "8" for CH_Business; a name like "Fatal" cannot convert and
        ''' throws InvalidCastException.
        ''' </summary>
        Public Property ErrType() As String
            Get
                Return _ErrType
            End Get
            Set(ByVal Value As String)
                _ErrType = Value
            End Set
        End Property

        ''' <summary>
        ''' Now is taken when the instance is built, so ErrDate records the creation time unless a
        ''' caller overwrites it.
        ''' </summary>
        Private _ErrDate As Date = Now
        Public Property ErrDate() As Date
            Get
                Return _ErrDate
            End Get
            Set(ByVal Value As Date)
                _ErrDate = Value
            End Set
        End Property

        Private _ErrSpare1 As String = ""
        Public Property ErrSpare1() As String
            Get
                Return _ErrSpare1
            End Get
            Set(ByVal Value As String)
                _ErrSpare1 = Value
            End Set
        End Property

        ''' <summary>
        ''' Values are set explicitly, so adding a member cannot renumber the others; codes 6 to 10
        ''' are the Companies House categories and 11 covers printing.
        ''' </summary>
        Public Enum ErrorType
            Fatal = 0
            System_Error = 1
            File_Error = 2
            Validation_Problem = 3
            Warning = 4
            Undefined = 5

            '--------------------------
            '   Companies House Errors (Fatal, Recoverable, Business, Warning)
            '--------------------------
            CH_Fatal = 6
            CH_Recoverable = 7
            CH_Business = 8
            CH_Warning = 9
            CH_Undefined = 10

            Print_Error = 11

        End Enum

    End Class

End Namespace
