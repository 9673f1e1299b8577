' Keeps a single counter row in Cosec_SubNo and turns it into submission numbers made of two
' letters and four digits, such as AB0042. bo_GetNextSubmissionNumber drives the usual path. It
' calls bo_GetCurrentSubNoRecord, which reads the first row (or seeds AA and 1 when the table is
' empty) and maps it with ConvertRowToClass; IncrementSubNo and IncrementPrefixes then advance the
' object in memory, and bo_Update_SubNo writes it back by ID. bo_ResetSubmissionNumber and
' GetCurrentNumber skip the increment and overwrite or inspect the row directly.
Imports ClientManager_DAL
Imports System.Text
Public Class SubmissionNo_BLL

    ''' <summary>
    ''' Returns the first row of Cosec_SubNo as a raw DataTable. Unlike bo_GetCurrentSubNoRecord it
    ''' does not seed an empty table, so callers may receive zero rows.
    ''' </summary>
    Public Function GetCurrentNumber() As DataTable
        Dim qrystr As String = ""
        Dim dt As New DataTable
        Dim SQLStr As New StringBuilder
        SQLStr.AppendFormat("Select TOP 1 * From  Cosec_SubNo")
        qrystr = SQLStr.ToString
        Try
            dt = DAC_DAL.Dac.ExecDataTable(qrystr)
        Catch ex As Exception
            Throw ex
        End Try
        GetCurrentNumber = dt
    End Function

    Public Function bo_GetCurrentSubNoRecord() As SubmissionNo_BO
        Dim qrystr As String = ""
        Dim oSubmissionNo_BO As New SubmissionNo_BO
        Dim dt As New DataTable
        Dim drw As DataRow
        Dim SQLStr As New StringBuilder
        SQLStr.Append("Select TOP 1 * From  Cosec_SubNo")
        qrystr = SQLStr.ToString
        Try
            dt = DAC_DAL.Dac.ExecDataTable(qrystr)
        Catch ex As Exception
            Throw ex
        End Try
        ' An empty table is seeded with AA and 1, and the returned object takes the new row's ID.
        If dt.Rows.Count > 0 Then
            drw = dt(0)
            oSubmissionNo_BO = ConvertRowToClass(drw)
        Else
            oSubmissionNo_BO.PrefixChars = "AA"
            oSubmissionNo_BO.SubmissionNo = 1
            oSubmissionNo_BO.ID = bo_InsertSubNo(oSubmissionNo_BO)
        End If
        Return oSubmissionNo_BO

    End Function

    ''' <summary>
    ''' Overwrites both columns of the row whose ID equals ID_In and returns whatever
    ''' ExecNonQueryParam reports; an ID with no matching row changes nothing. The three parameter
    ''' names match the placeholders in the SQL built below.
    ''' </summary>
    Public Function bo_Update_SubNo(ByVal oData As SubmissionNo_BO,
                                     ByVal ID_In As Long) As Integer
        Dim RetVal As Integer = 0
        Dim qrystr As String = ""
        Dim SQLStr As New System.Text.StringBuilder
        Dim aParams(2) As Common.DbParameter
        aParams(0) = DAC_DAL.Dac.Parameter("@PrefixChars", oData.PrefixChars)
        aParams(1) = DAC_DAL.Dac.Parameter("@SubmissionNo", oData.SubmissionNo)
        aParams(2) = DAC_DAL.Dac.Parameter("@ID", ID_In)

        SQLStr.Append("UPDATE Cosec_SubNo ")
        SQLStr.Append(" SET ")

        SQLStr.Append(" Cosec_SubNo.PrefixChars = @PrefixChars,")
        SQLStr.Append(" Cosec_SubNo.SubmissionNo = @SubmissionNo")
        SQLStr.Append(" WHERE Cosec_SubNo.ID = @ID")

        qrystr = SQLStr.ToString
        Try
            RetVal = DAC_DAL.Dac.ExecNonQueryParam(qrystr, aParams)
        Catch ex As Exception
            Throw ex
        End Try
        Return RetVal
    End Function

    ''' <summary>
    ''' Adds a row with the given prefix and counter, leaving ID to the database, and returns the
    ''' value that ExecNonQueryParam reports.
    ''' </summary>
    Public Function bo_InsertSubNo(ByVal oData As SubmissionNo_BO) As Long
        Dim retVal As Integer = 0
        Dim SQLStr As New Text.StringBuilder
        Try
            '' WE have an identity, so we do not want to Insert a value into it !
            Dim aParams(1) As Common.DbParameter
            aParams(0) = DAC_DAL.Dac.Parameter("@PrefixChars", oData.PrefixChars)
            aParams(1) = DAC_DAL.Dac.Parameter("@SubmissionNo", oData.SubmissionNo)

            SQLStr.Append("INSERT INTO Cosec_SubNo ")
            SQLStr.Append("(PrefixChars, ")
            SQLStr.Append("SubmissionNo)")

            SQLStr.Append("VALUES ")
            SQLStr.Append("(@PrefixChars, ")
            SQLStr.Append(" @SubmissionNo);")

            retVal = DAC_DAL.Dac.ExecNonQueryParam(SQLStr.ToString, aParams)
        Catch ex As Exception
            Throw ex
        End Try
        Return retVal
    End Function

    ''' <summary>
    ''' Advances a two-letter prefix like a two-digit odometer. The second letter steps forward, and
    ''' on Z it wraps to A and carries into the first letter, so AC gives AD, AZ gives BA and ZZ
    ''' wraps to AA. Only the first two characters are read, so the input needs at least two.
    ''' Letters are stepped by character code, so the carry only behaves this way for A to Z.
    ''' </summary>
    Private Function IncrementPrefixes(ByVal PrefixesIn As String) As String
        Dim C1 As Char, C2 As Char
        C1 = PrefixesIn(0)
        C2 = PrefixesIn(1)

        If C2 = "Z" Then
            C2 = "A"
            If C1 <> "Z" Then
                C1 = Chr(Asc(C1) + 1)
            Else
                C1 = "A"
            End If
        Else
            C2 = Chr(Asc(C2) + 1)
        End If

        Return C1 & C2
    End Function

    ''' <summary>
    ''' Mutates and returns the same object it is given; oSubNoBO is only a second reference, so
    ''' setting it to Nothing leaves the caller's object intact. A counter of exactly 9999 resets to
    ''' 1 and advances the prefix, so AB9999 becomes AC0001. Any other value simply adds one, so a
    ''' counter already above 9999 keeps growing.
    ''' </summary>
    Private Function IncrementSubNo(ByVal SubmissionNo_BO_In As SubmissionNo_BO) As SubmissionNo_BO
        Dim oSubNoBO As SubmissionNo_BO
        oSubNoBO = SubmissionNo_BO_In

        Select Case oSubNoBO.SubmissionNo
            Case 9999
                oSubNoBO.SubmissionNo = 1
                oSubNoBO.PrefixChars = IncrementPrefixes(oSubNoBO.PrefixChars)
            Case Else
                oSubNoBO.SubmissionNo = oSubNoBO.SubmissionNo + 1
        End Select
        oSubNoBO = Nothing
        Return SubmissionNo_BO_In
    End Function

    ''' <summary>
    ''' Returns the incremented value, not the stored one: a stored AA0041 yields AA0042, and AA0042
    ''' is saved. The update targets the ID of the row that was read.
    ''' </summary>
    Public Function bo_GetNextSubmissionNumber() As String

        Dim qrystr As New Text.StringBuilder
        Dim oSubmissionNo_BO As New SubmissionNo_BO
        oSubmissionNo_BO = bo_GetCurrentSubNoRecord()

        Dim IUsedNumber As Long = 0
        IUsedNumber = oSubmissionNo_BO.SubmissionNo
        oSubmissionNo_BO = IncrementSubNo(oSubmissionNo_BO)
        ' The row is written before the string is built, so the returned number is already stored
        ' as the current value when the caller receives it.
        bo_Update_SubNo(oSubmissionNo_BO, oSubmissionNo_BO.ID)
        With oSubmissionNo_BO
            Dim SubNo As String
            SubNo = .SubmissionNo
            ' PadLeft only widens, so 42 becomes 0042, while a counter of five or more digits
            ' comes out unpadded and untruncated.
            SubNo = SubNo.PadLeft(4, "0")
            ' Only the first two prefix characters are emitted, matching the two that
            ' IncrementPrefixes manages.
            qrystr.AppendFormat("{0}", .PrefixChars(0))
            qrystr.AppendFormat("{0}", .PrefixChars(1))
            qrystr.AppendFormat("{0}", SubNo)
        End With

        Return qrystr.ToString
    End Function

    ''' <summary>
    ''' Writes oData's prefix and counter to the row that bo_GetCurrentSubNoRecord reads.
    ''' </summary>
    Public Function bo_ResetSubmissionNumber(ByVal oData As SubmissionNo_BO) As Integer
        Dim retVal As Integer = 0
        ' Targets oData.ID, so oData must carry the ID of the row to change, as an object from
        ' bo_GetCurrentSubNoRecord does; the return is what bo_Update_SubNo reports.
        retVal = bo_Update_SubNo(oData, oData.ID)
        Return retVal
    End Function

    ''' <summary>
    ''' Maps one Cosec_SubNo row to a business object. A null PrefixChars becomes an empty string
    ''' and a null SubmissionNo becomes 0, so a null counter advances to 1 on the next increment. ID
    ''' is converted without a null check.
    ''' </summary>
    Private Function ConvertRowToClass(ByVal drow As DataRow) As SubmissionNo_BO
        Dim aobjSubmissionNo_BO As New SubmissionNo_BO
        With aobjSubmissionNo_BO
            .ID = drow.Item("ID")

            If IsDBNull(drow.Item("PrefixChars")) Then
                .PrefixChars = ""
            Else
                .PrefixChars = drow.Item("PrefixChars")
            End If

            If IsDBNull(drow.Item("SubmissionNo")) Then
                .SubmissionNo = 0
            Else
                .SubmissionNo = drow.Item("SubmissionNo")
            End If

        End With
        Return aobjSubmissionNo_BO
    End Function
End Class
