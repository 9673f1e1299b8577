' Stand-in for the report engine's shared types (CrystalDecisions.Shared): the values the main program hands to a
' report. Only the members the program uses; each one keeps what it is given.

Namespace CrystalDecisions.Shared

    Public Enum ExportFormatType
        NoFormat = 0
        PortableDocFormat = 5
    End Enum

    Public Enum ExportDestinationType
        NoDestination = 0
        DiskFile = 1
    End Enum

    Public Class ConnectionInfo
        Public Property DatabaseName As String = ""
        Public Property ServerName As String = ""
        Public Property Password As String = ""
        Public Property AllowCustomConnection As Boolean
    End Class

    Public Class TableLogOnInfo
        Public Property ConnectionInfo As New ConnectionInfo
    End Class

    Public Class ParameterDiscreteValue
        Public Property Value As Object
    End Class

    Public Class ParameterValues
        Inherits List(Of ParameterDiscreteValue)
    End Class

    ''' <summary>A report's parameter as ReportDocument.ParameterFields gives it.</summary>
    Public Class ParameterField
        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String
    End Class

    ''' <summary>
    ''' A report file here is a blank placeholder, so it has the parameters the program names: Find gives each one.
    ''' </summary>
    Public Class ParameterFields
        Inherits List(Of ParameterField)

        Public Function Find(ByVal name As String, ByVal reportName As String) As ParameterField
            Dim field = FirstOrDefault(Function(f) String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase))
            If field Is Nothing Then
                field = New ParameterField(name)
                Add(field)
            End If
            Return field
        End Function
    End Class

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String = ""
    End Class

    Public Class PdfRtfWordFormatOptions
    End Class

    Public Class ExportOptions
        Public Property ExportDestinationType As ExportDestinationType
        Public Property ExportFormatType As ExportFormatType
        Public Property DestinationOptions As Object
        Public Property FormatOptions As Object
    End Class

End Namespace
