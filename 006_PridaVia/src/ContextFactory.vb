' Turns a product name into that product's objects. Each Get method except GetSettingsContext
' first checks the name and throws ArgumentException unless it is PAYROLL, then returns a new
' Payroll object. Nothing is cached, so every call makes a fresh instance. The settings context
' has to exist before the company context, and both before the templates context, because each one
' is passed to the next.
Imports AEShared

''' <summary>
''' Builds the settings, and the contexts of the product named by LinkedProgram. Payroll is the
''' only product the program knows.
''' </summary>
Public Class ContextFactory

    Private Const PAYROLL As String = "PAYROLL"

    Public Function GetSettingsContext(ByVal pAppName As String) As absApplicationSettings
        Return New ApplicationSettingsContext(pAppName)
    End Function

    Public Function GetContext(ByVal pProgram As String) As IContext
        CheckProgram(pProgram)
        Return New PayrollContext()
    End Function

    Public Function GetLogFileContext(ByVal pProgram As String) As absKLogFile
        CheckProgram(pProgram)
        Return New PayrollLogFileContext()
    End Function

    Public Function GetCompanyContext(ByVal pProgram As String, ByVal pComms As absApplicationSettings) As absCompany
        CheckProgram(pProgram)
        Return New PayrollCompanyContext(pComms)
    End Function

    Public Function GetTemplateContext(ByVal pProgram As String, ByVal pComms As absApplicationSettings, ByVal pCompany As absCompany) As absTemplates
        CheckProgram(pProgram)
        Return New PayrollTemplatesContext(pComms, pCompany)
    End Function

    ''' <summary>
    ''' A null name fails the check, and the message then shows empty parentheses, because
    ''' concatenating Nothing adds no text.
    ''' </summary>
    Private Sub CheckProgram(ByVal pProgram As String)
        If Not String.Equals(pProgram, PAYROLL, StringComparison.OrdinalIgnoreCase) Then
            Throw New ArgumentException("No program is linked that Lanviria Communications can work with (" & pProgram & ").")
        End If
    End Sub

End Class
