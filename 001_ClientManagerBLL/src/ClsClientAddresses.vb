' Reads the business, billing, registered and provider address sets for one client number in a
' single SQL query and exposes them either as a raw DataTable or as the inherited bo_ClientAddress
' properties. The query always reads the inherited Client_Id and writes its result into the
' private dt field. PopulateClass and ConvertRowtoclass then read columns from that table by the
' aliases the query assigns. So Client_Id must be set before the query runs, and the query must
' run before any row is converted; the integer constructor does the steps in that order.
Imports DAC_DAL
Imports System.Text

Public Class ClsClientAddresses
    Inherits bo_ClientAddress
    ''' <summary>
    ''' Holds the most recent query result; GetClientAddressByClient() replaces it and PopulateClass
    ''' reads its first row.
    ''' </summary>
    Private dt As New DataTable


    ''' <summary>
    ''' Returns the raw result table without calling PopulateClass, so only Client_Id on this
    ''' instance changes; the inherited address properties keep whatever values they held before.
    ''' </summary>
    Public Function GetClientAddressByClient(ByVal Refno_In As Integer) As DataTable

        ' A new table is used here so any table an earlier call on this instance returned keeps
        ' its rows until the query below replaces dt.
        dt = New DataTable

        ' The parameterless query reads Client_Id, so it has to be assigned before that call.
        Client_Id = Refno_In

        GetClientAddressByClient()


        Return dt
    End Function

    ''' <summary>
    ''' Builds a separate bo_ClientAddress from one row, using the same column-to-property mapping
    ''' as PopulateClass, and leaves this instance untouched. A Nothing row gives Nothing back. Any
    ''' column name that is absent from the row makes the DataRow indexer throw.
    ''' </summary>
    Private Function ConvertRowtoclass(ByVal drow As DataRow) As bo_ClientAddress
        If drow Is Nothing Then
            Return Nothing
        Else
            Dim bo As New bo_ClientAddress

            Try
                ' Refno is converted with CInt and is not checked for DBNull, so a null client
                ' number throws InvalidCastException, which reaches the caller through the Catch
                ' below.
                bo.Client_Id = CInt(drow("Refno"))

                ' Each address column follows the same rule: DBNull becomes "" and any other value
                ' goes through CStr. For example, a null BUS_Premise with BUS_Street "High St"
                ' yields "" and "High St". After a successful conversion every address property
                ' holds a String, never DBNull.
                If IsDBNull(drow("BUS_Premise")) Then
                    bo.BUS_Premise = ""
                Else
                    bo.BUS_Premise = CStr(drow("BUS_Premise"))
                End If

                If IsDBNull(drow("BUS_Street")) Then
                    bo.BUS_Street = ""
                Else
                    bo.BUS_Street = CStr(drow("BUS_Street"))
                End If

                If IsDBNull(drow("BUS_PostTown")) Then
                    bo.BUS_PostTown = ""
                Else
                    bo.BUS_PostTown = CStr(drow("BUS_PostTown"))
                End If

                If IsDBNull(drow("BUS_County")) Then
                    bo.BUS_County = ""
                Else
                    bo.BUS_County = CStr(drow("BUS_County"))
                End If

                If IsDBNull(drow("BUS_Country")) Then
                    bo.BUS_Country = ""
                Else
                    bo.BUS_Country = CStr(drow("BUS_Country"))
                End If

                If IsDBNull(drow("BUS_Postcode")) Then
                    bo.BUS_Postcode = ""
                Else
                    bo.BUS_Postcode = CStr(drow("BUS_Postcode"))
                End If


                If IsDBNull(drow("BIL_Premise")) Then
                    bo.BIL_Premise = ""
                Else
                    bo.BIL_Premise = CStr(drow("BIL_Premise"))
                End If

                If IsDBNull(drow("BIL_Street")) Then
                    bo.BIL_Street = ""
                Else
                    bo.BIL_Street = CStr(drow("BIL_Street"))
                End If

                If IsDBNull(drow("BIL_PostTown")) Then
                    bo.BIL_PostTown = ""
                Else
                    bo.BIL_PostTown = CStr(drow("BIL_PostTown"))
                End If

                If IsDBNull(drow("BIL_County")) Then
                    bo.BIL_County = ""
                Else
                    bo.BIL_County = CStr(drow("BIL_County"))
                End If

                If IsDBNull(drow("BIL_Country")) Then
                    bo.BIL_Country = ""
                Else
                    bo.BIL_Country = CStr(drow("BIL_Country"))
                End If

                If IsDBNull(drow("BIL_Postcode")) Then
                    bo.BIL_Postcode = ""
                Else
                    bo.BIL_Postcode = CStr(drow("BIL_Postcode"))
                End If

                'Registered
                If IsDBNull(drow("REG_Premise")) Then
                    bo.REG_Premise = ""
                Else
                    bo.REG_Premise = CStr(drow("REG_Premise"))
                End If

                If IsDBNull(drow("REG_Street")) Then
                    bo.REG_Street = ""
                Else
                    bo.REG_Street = CStr(drow("REG_Street"))
                End If

                If IsDBNull(drow("REG_PostTown")) Then
                    bo.REG_PostTown = ""
                Else
                    bo.REG_PostTown = CStr(drow("REG_PostTown"))
                End If

                If IsDBNull(drow("REG_County")) Then
                    bo.REG_County = ""
                Else
                    bo.REG_County = CStr(drow("REG_County"))
                End If

                If IsDBNull(drow("REG_Country")) Then
                    bo.REG_Country = ""
                Else
                    bo.REG_Country = CStr(drow("REG_Country"))
                End If

                If IsDBNull(drow("REG_Postcode")) Then
                    bo.REG_Postcode = ""
                Else
                    bo.REG_Postcode = CStr(drow("REG_Postcode"))
                End If

                'Provider
                If IsDBNull(drow("PRS_Premise")) Then
                    bo.PRS_Premise = ""
                Else
                    bo.PRS_Premise = CStr(drow("PRS_Premise"))
                End If

                If IsDBNull(drow("PRS_Street")) Then
                    bo.PRS_Street = ""
                Else
                    bo.PRS_Street = CStr(drow("PRS_Street"))
                End If

                If IsDBNull(drow("PRS_PostTown")) Then
                    bo.PRS_PostTown = ""
                Else
                    bo.PRS_PostTown = CStr(drow("PRS_PostTown"))
                End If

                If IsDBNull(drow("PRS_County")) Then
                    bo.PRS_County = ""
                Else
                    bo.PRS_County = CStr(drow("PRS_County"))
                End If

                If IsDBNull(drow("PRS_Country")) Then
                    bo.PRS_Country = ""
                Else
                    bo.PRS_Country = CStr(drow("PRS_Country"))
                End If

                If IsDBNull(drow("PRS_Postcode")) Then
                    bo.PRS_Postcode = ""
                Else
                    bo.PRS_Postcode = CStr(drow("PRS_Postcode"))
                End If

            Catch ex As Exception
                ' Any conversion error is passed on to the caller, so a partly filled object is
                ' never returned.
                Throw ex
            End Try

            Return bo
        End If
    End Function

    ''' <summary>
    ''' Copies the first row of dt into this instance's inherited properties, with the same
    ''' DBNull-to-"" rule as ConvertRowtoclass.
    ''' </summary>
    Private Sub PopulateClass()
        ' ElementAtOrDefault(0) gives Nothing for an empty table. When no contact matches, the
        ' properties are left as they were rather than cleared.
        Dim drow As DataRow = dt.AsEnumerable.ElementAtOrDefault(0)
        If drow IsNot Nothing Then
            Try
                Client_Id = CInt(drow("Refno"))

                If IsDBNull(drow("BUS_Premise")) Then
                    BUS_Premise = ""
                Else
                    BUS_Premise = CStr(drow("BUS_Premise"))
                End If

                If IsDBNull(drow("BUS_Street")) Then
                    BUS_Street = ""
                Else
                    BUS_Street = CStr(drow("BUS_Street"))
                End If

                If IsDBNull(drow("BUS_PostTown")) Then
                    BUS_PostTown = ""
                Else
                    BUS_PostTown = CStr(drow("BUS_PostTown"))
                End If

                If IsDBNull(drow("BUS_County")) Then
                    BUS_County = ""
                Else
                    BUS_County = CStr(drow("BUS_County"))
                End If

                If IsDBNull(drow("BUS_Country")) Then
                    BUS_Country = ""
                Else
                    BUS_Country = CStr(drow("BUS_Country"))
                End If

                If IsDBNull(drow("BUS_Postcode")) Then
                    BUS_Postcode = ""
                Else
                    BUS_Postcode = CStr(drow("BUS_Postcode"))
                End If


                If IsDBNull(drow("BIL_Premise")) Then
                    BIL_Premise = ""
                Else
                    BIL_Premise = CStr(drow("BIL_Premise"))
                End If

                If IsDBNull(drow("BIL_Street")) Then
                    BIL_Street = ""
                Else
                    BIL_Street = CStr(drow("BIL_Street"))
                End If

                If IsDBNull(drow("BIL_PostTown")) Then
                    BIL_PostTown = ""
                Else
                    BIL_PostTown = CStr(drow("BIL_PostTown"))
                End If

                If IsDBNull(drow("BIL_County")) Then
                    BIL_County = ""
                Else
                    BIL_County = CStr(drow("BIL_County"))
                End If

                If IsDBNull(drow("BIL_Country")) Then
                    BIL_Country = ""
                Else
                    BIL_Country = CStr(drow("BIL_Country"))
                End If

                If IsDBNull(drow("BIL_Postcode")) Then
                    BIL_Postcode = ""
                Else
                    BIL_Postcode = CStr(drow("BIL_Postcode"))
                End If

                'Registered
                If IsDBNull(drow("REG_Premise")) Then
                    REG_Premise = ""
                Else
                    REG_Premise = CStr(drow("REG_Premise"))
                End If

                If IsDBNull(drow("REG_Street")) Then
                    REG_Street = ""
                Else
                    REG_Street = CStr(drow("REG_Street"))
                End If

                If IsDBNull(drow("REG_PostTown")) Then
                    REG_PostTown = ""
                Else
                    REG_PostTown = CStr(drow("REG_PostTown"))
                End If

                If IsDBNull(drow("REG_County")) Then
                    REG_County = ""
                Else
                    REG_County = CStr(drow("REG_County"))
                End If

                If IsDBNull(drow("REG_Country")) Then
                    REG_Country = ""
                Else
                    REG_Country = CStr(drow("REG_Country"))
                End If

                If IsDBNull(drow("REG_Postcode")) Then
                    REG_Postcode = ""
                Else
                    REG_Postcode = CStr(drow("REG_Postcode"))
                End If

                'Provider
                If IsDBNull(drow("PRS_Premise")) Then
                    PRS_Premise = ""
                Else
                    PRS_Premise = CStr(drow("PRS_Premise"))
                End If

                If IsDBNull(drow("PRS_Street")) Then
                    PRS_Street = ""
                Else
                    PRS_Street = CStr(drow("PRS_Street"))
                End If

                If IsDBNull(drow("PRS_PostTown")) Then
                    PRS_PostTown = ""
                Else
                    PRS_PostTown = CStr(drow("PRS_PostTown"))
                End If

                If IsDBNull(drow("PRS_County")) Then
                    PRS_County = ""
                Else
                    PRS_County = CStr(drow("PRS_County"))
                End If

                If IsDBNull(drow("PRS_Country")) Then
                    PRS_Country = ""
                Else
                    PRS_Country = CStr(drow("PRS_Country"))
                End If

                If IsDBNull(drow("PRS_Postcode")) Then
                    PRS_Postcode = ""
                Else
                    PRS_Postcode = CStr(drow("PRS_Postcode"))
                End If


            Catch ex As Exception
                ' An exception here can leave some properties already overwritten from the row and
                ' others still holding their earlier values.
                Throw ex
            End Try

        End If

    End Sub

    ''' <summary>
    ''' The column aliases set here are the exact names that PopulateClass and ConvertRowtoclass
    ''' read. Renaming an alias means changing both of those methods as well.
    ''' </summary>
    Public Sub GetClientAddressByClient()
        Dim sb As New StringBuilder

        sb.Append("SELECT ")

        ' ClientNo is returned as Refno, which is the column both conversion methods parse into
        ' Client_Id.
        sb.Append("CO.[ClientNo] As Refno,")

        ' The numeric prefix on the contact columns selects the address set: 1 maps to the BUS_
        ' fields, 2 to BIL_ and 3 to REG_, and within each set Address1 to Address4 map to
        ' Premise, Street, PostTown and County.
        sb.Append("CO.[1Address1] As BUS_Premise, CO.[1Address2] As BUS_Street,")
        sb.Append("CO.[1Address3] As BUS_PostTown,CO.[1Address4] As BUS_County, CO.[1Country] As BUS_Country, CO.[1Postcode] As BUS_Postcode,")

        sb.Append("CO.[2Address1] As BIL_Premise, CO.[2Address2] As BIL_Street,")
        sb.Append("CO.[2Address3] As BIL_PostTown,CO.[2Address4] As BIL_County, CO.[2Country] As BIL_Country, CO.[2Postcode] As BIL_Postcode,")

        sb.Append("CO.[3Address1] As REG_Premise, CO.[3Address2] As REG_Street,")
        sb.Append("CO.[3Address3] As REG_PostTown,CO.[3Address4] As REG_County, CO.[3Country] As REG_Country, CO.[3Postcode] As REG_Postcode,")

        ' The provider set comes from SYSTEM_INFO rather than the contact row, and its country is
        ' taken from Cosec_Country.
        sb.Append("SYS.[Address1] As PRS_Premise, SYS.[Address2] As PRS_Street,")
        sb.Append("SYS.[Address3] As PRS_PostTown,SYS.[Address4] As PRS_County, SYS.[Cosec_Country] As PRS_Country, SYS.[Postcode] As PRS_Postcode")
        sb.Append(" FROM ")

        ' The two tables are listed with a comma and no join condition, so each matching contact
        ' row is paired with every SYSTEM_INFO row. For example, one contact and two SYSTEM_INFO
        ' rows give two rows with the same BUS/BIL/REG values and different PRS values, and
        ' PopulateClass uses only the first of them.
        sb.Append(" CONTACT CO, SYSTEM_INFO SYS")

        sb.Append(" WHERE ")

        ' The integer is written straight into the SQL text, so Client_Id 42 produces " WHERE
        ' CO.ClientNo = 42".
        sb.AppendFormat(" CO.ClientNo = {0}", Client_Id)


        ' The table returned by Dac replaces dt, so a table handed out by an earlier call is not
        ' altered by this one.
        dt = Dac.ExecDataReader(sb.ToString, False)
    End Sub
    ''' <summary>
    ''' Runs no query, so callers set Client_Id themselves before calling
    ''' GetClientAddressByClient().
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Loads the client's addresses at construction. The order matters: set Client_Id, run the
    ''' query that fills dt, then copy the first row into the properties.
    ''' </summary>
    Public Sub New(ByVal ClientNo As Integer)
        dt.Clear()

        ' PopulateClass reads the dt that the query produces, so the query must run first, and the
        ' query in turn reads this value.
        Client_Id = ClientNo

        GetClientAddressByClient()

        PopulateClass()
    End Sub

End Class
