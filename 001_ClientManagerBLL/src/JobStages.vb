Namespace JobStages
    ''' <summary>
    ''' Adds a Lanviria product's service, with its job stages and deadlines, to the client that
    ''' holds the product's GUID, as the product links and imports do: open the databases, add one
    ''' or more services, close them.
    ''' </summary>
    Public Class JobStage

        ''' <summary>
        ''' Opens the connection the service and job stage writes share.
        ''' </summary>
        Public Function OpenDBs() As Boolean
            Return Dac.RefereshConnection()
        End Function

        ''' <summary>
        ''' Adds the service JobName (SA100, CT600, P11D, Payroll ...) for the client whose product
        ''' GUID is RepID; see clsServiceManager.AddLanviriaService for the result (the new service
        ''' RefNo, 0 when it exists, -1 on failure).
        ''' </summary>
        Public Function AddServiceNEW(ByVal JobName As String, ByVal RepID As String, ByVal Period As String,
                                      Optional ByVal Frequency As String = Nothing, Optional ByVal bByPassDeadlines As Boolean = False) As Long
            ' The register's "Cosec" job is saved under its service item's name, the name the program finds it by.
            If JobName.ToUpper = "COSEC" Then JobName = "Company Secretarial"
            Return clsServiceManager.AddLanviriaService(JobName, RepID, Period, Frequency, bByPassDeadlines)
        End Function

        ''' <summary>
        ''' AddServiceNEW with no frequency and the deadlines worked out.
        ''' </summary>
        Public Function AddService(ByVal JobName As String, ByVal RepID As String, ByVal Period As String) As Long
            Return AddServiceNEW(JobName, RepID, Period, Nothing, False)
        End Function

        Public Sub CloseDBs()
            Dac.ClosePermconnection()
        End Sub

    End Class
End Namespace
