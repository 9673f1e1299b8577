''' <summary>
''' The full version of the confirmation statement report (CS01Full.rpt).
''' </summary>
Public Class CS01Full

    ''' <summary>
    ''' True when CS01Full.rpt is in the "Reports 2015" folder that General_ReportFactory prints
    ''' from; otherwise the short CS01.rpt is printed.
    ''' </summary>
    Public Shared ReadOnly Property IsCS01FullDownloaded As Boolean
        Get
            Return IO.File.Exists(IO.Path.Combine(GetRegString("exepath"), "Reports 2015\", "CS01Full.rpt"))
        End Get
    End Property

End Class
