' Fills the inherited employer fields from the first row of sys_Company, read from the database
' whose path the settings carry. If the table has no rows, every field keeps its empty default.
' Text columns come back trimmed, with null as empty, and the two AE dates come back as dd/MM/yyyy
' text.
Imports QuameRia

''' <summary>
''' The employer as the payroll company database holds it: the first sys_Company row.
''' </summary>
Public Class PayrollCompanyContext
    Inherits absCompany

    Sub New(pComms As absApplicationSettings)
        Dim oTable As DataTable = Nothing
        Dim oRow As DataRow = Nothing

        ' The path comes from the settings, so their Get_EnvironmentLinks must already have run;
        ' otherwise LinkedDataPath is still empty.
        Dac.DataPath = pComms.LinkedDataPath
        oTable = Dac.ExecDataTable("SELECT Company_Name, ContactTitle, ContactForename, ContactSurname, " _
                                   & "Address1, Address2, Address3, Address4, Postcode, " _
                                   & "AEDefer, AEDeferDate, AEStagingDate FROM sys_Company")
        If oTable.Rows.Count > 0 Then
            oRow = oTable.Rows(0)
            CompanyName = NzString(oRow("Company_Name"))
            ContactTitle = NzString(oRow("ContactTitle"))
            ContactForename = NzString(oRow("ContactForename"))
            ContactSurname = NzString(oRow("ContactSurname"))
            Address1 = NzString(oRow("Address1"))
            Address2 = NzString(oRow("Address2"))
            Address3 = NzString(oRow("Address3"))
            Address4 = NzString(oRow("Address4"))
            Postcode = NzString(oRow("Postcode"))
            ' A null AEDefer reads as False, and AndAlso stops CBool from ever being given the
            ' DBNull.
            Defer = Not IsDBNull(oRow("AEDefer")) AndAlso CBool(oRow("AEDefer"))
            DeferDate = NzDate(oRow("AEDeferDate"))
            AEStaging = NzDate(oRow("AEStagingDate"))
        End If
        oTable = Nothing
        oRow = Nothing
    End Sub

    Private Function NzString(pValue As Object) As String
        ' A null column gives "", and padding is trimmed, so " Acme Ltd " becomes "Acme Ltd".
        Return CStr(IIf(IsDBNull(pValue), "", pValue)).Trim
    End Function

    ''' <summary>
    ''' Dates print in the same dd/MM/yyyy form as the DateShort field; a null date prints blank.
    ''' </summary>
    Private Function NzDate(pValue As Object) As String
        If IsDBNull(pValue) Then Return ""
        Return CDate(pValue).ToString("dd/MM/yyyy")
    End Function

End Class
