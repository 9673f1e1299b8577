' Builds and runs a parameterised INSERT into the ClientStore table from one DataRow whose table
' may hold only some of the store's columns. InsertDataRow first loads the column defaults through
' GetClientStoreDatabaseFieldDefaults. It then walks a fixed list of columns in order. For each
' one it adds the column name to the SQL text, a placeholder to a second builder, and a
' DbParameter at a matching array index. The value comes from the row if the column exists,
' otherwise from the loaded default or a hard-coded value. The two builders are joined and the
' statement is sent to ExecNonQueryParam.
Imports System.Data.Common
Imports System.Text
Imports DAC_DAL.Dac

Partial Public Class ClientStoreBLL

    ''' <summary>
    ''' Returns whatever ExecNonQueryParam reports for the statement. Any exception is rethrown to
    ''' the caller rather than turned into a return value. The column names in strSql, the
    ''' placeholders in strParamTerms and the indexes in objParams must stay in the same order. A
    ''' column added or removed in one place has to be mirrored in the other two and in the array
    ''' size chosen below.
    ''' </summary>
    Public Function InsertDataRow(ByVal drRow As DataRow) As Integer

        Dim strSql As New Text.StringBuilder
        Dim strParamTerms As New Text.StringBuilder

        Dim objParams() As DbParameter

        ' Starts at -1 and is only replaced by the result of ExecNonQueryParam.
        Dim insertCount As Integer = -1
        Dim dtDefaults As DataTable

        ' Called outside the Try. Any failure here yields Nothing rather than an exception. The
        ' result is only read in the fallback branches below, when the row's table lacks a column.
        dtDefaults = GetClientStoreDatabaseFieldDefaults()

        Try

            strSql.Append("INSERT INTO [ClientStore](")
            strParamTerms.Append("(")

            ' The array has 29 slots (indexes 0 to 28) for the fixed columns, plus a 30th for
            ' index 29 only when a usable DateOfBirth exists. A date counts as usable when NzDate
            ' gives something other than the default Date value that CDate(Nothing) produces. This
            ' test must match the one at the end that appends DateOfBirth, or a slot is left empty
            ' or index 29 is out of range.
            If drRow.Table.Columns.Contains("DateOfBirth") Then
                If GlobalFunctions.NzDate(drRow("DateOfBirth"), CDate(Nothing)) <> CDate(Nothing) Then
                    ReDim objParams(29)
                Else
                    ReDim objParams(28)
                End If
            Else
                ReDim objParams(28)
            End If

            '/// INSERT THE VALUES ACCORDING TO DATAROW COLUMNS

            strSql.Append("[Name],")
            ' The same pattern repeats for most columns. A column present in the row is used, with
            ' text columns passed through NzString using an empty-string fallback. A column absent
            ' from the row uses the DataColumn.DefaultValue from the defaults table, converted
            ' with CStr, or DBNull when that default is Nothing or DBNull.
            If drRow.Table.Columns.Contains("Name") Then
                objParams(0) = Parameter("@NAME", GlobalFunctions.NzString(drRow("Name"), ""))
            Else
                If dtDefaults.Columns("Name").DefaultValue Is Nothing OrElse IsDBNull(dtDefaults.Columns("Name").DefaultValue) Then
                    objParams(0) = Parameter("@NAME", DBNull.Value)
                Else
                    objParams(0) = Parameter("@NAME", CStr(dtDefaults.Columns("Name").DefaultValue))
                End If
            End If
            ' Every placeholder except the last one ends with a comma, matching the comma after
            ' each column name in strSql.
            strParamTerms.Append("@NAME,")

            strSql.Append("[Title],")
            If drRow.Table.Columns.Contains("Title") Then
                objParams(1) = Parameter("@Title", GlobalFunctions.NzString(drRow("Title"), ""))
            Else
                If dtDefaults.Columns("Title").DefaultValue Is Nothing OrElse IsDBNull(dtDefaults.Columns("Title").DefaultValue) Then
                    objParams(1) = Parameter("@Title", DBNull.Value)
                Else
                    objParams(1) = Parameter("@Title", CStr(dtDefaults.Columns("Title").DefaultValue))
                End If
            End If
            strParamTerms.Append("@Title,")

            strSql.Append("Forename,")
            If drRow.Table.Columns.Contains("Forename") Then
                objParams(2) = Parameter("@FORENAME", GlobalFunctions.NzString(drRow("Forename"), ""))
            Else
                If dtDefaults.Columns("Forename").DefaultValue Is Nothing OrElse IsDBNull(dtDefaults.Columns("Forename").DefaultValue) Then
                    objParams(2) = Parameter("@FORENAME", DBNull.Value)
                Else
                    objParams(2) = Parameter("@FORENAME", CStr(dtDefaults.Columns("Forename").DefaultValue))
                End If
            End If
            strParamTerms.Append("@FORENAME,")

            strSql.Append("Surname,")
            If drRow.Table.Columns.Contains("Surname") Then
                objParams(3) = Parameter("@SURNAME", GlobalFunctions.NzString(drRow("Surname"), ""))
            Else
                If dtDefaults.Columns("Surname").DefaultValue Is Nothing OrElse IsDBNull(dtDefaults.Columns("Surname").DefaultValue) Then
                    objParams(3) = Parameter("@SURNAME", DBNull.Value)
                Else
                    objParams(3) = Parameter("@SURNAME", CStr(dtDefaults.Columns("Surname").DefaultValue))
                End If
            End If
            strParamTerms.Append("@SURNAME,")

            strSql.Append("ClientID,")
            If drRow.Table.Columns.Contains("ClientID") Then
                objParams(4) = Parameter("@CID", GlobalFunctions.NzString(drRow("ClientID"), ""))
            Else
                If dtDefaults.Columns("ClientID").DefaultValue Is Nothing OrElse IsDBNull(dtDefaults.Columns("ClientID").DefaultValue) Then
                    objParams(4) = Parameter("@CID", DBNull.Value)
                Else
                    objParams(4) = Parameter("@CID", CStr(dtDefaults.Columns("ClientID").DefaultValue))
                End If
            End If
            strParamTerms.Append("@CID,")

            strSql.Append("RegisteredNo,")
            If drRow.Table.Columns.Contains("RegisteredNo") Then
                objParams(5) = Parameter("@RNO", GlobalFunctions.NzString(drRow("RegisteredNo"), ""))
            Else
                If dtDefaults.Columns("RegisteredNo").DefaultValue Is Nothing OrElse IsDBNull(dtDefaults.Columns("RegisteredNo").DefaultValue) Then
                    objParams(5) = Parameter("@RNO", DBNull.Value)
                Else
                    objParams(5) = Parameter("@RNO", CStr(dtDefaults.Columns("RegisteredNo").DefaultValue))
                End If
            End If
            strParamTerms.Append("@RNO,")

            strSql.Append("Nationality,")
            If drRow.Table.Columns.Contains("Nationality") Then
                objParams(6) = Parameter("@NATION", GlobalFunctions.NzString(drRow("Nationality"), ""))
            Else
                If dtDefaults.Columns("Nationality").DefaultValue Is Nothing OrElse IsDBNull(dtDefaults.Columns("Nationality").DefaultValue) Then
                    objParams(6) = Parameter("@NATION", DBNull.Value)
                Else
                    objParams(6) = Parameter("@NATION", CStr(dtDefaults.Columns("Nationality").DefaultValue))
                End If
            End If
            strParamTerms.Append("@NATION,")

            strSql.Append("Contact,")
            If drRow.Table.Columns.Contains("Contact") Then
                objParams(7) = Parameter("@CONTACT", GlobalFunctions.NzString(drRow("Contact"), ""))
            Else
                If dtDefaults.Columns("Contact").DefaultValue Is Nothing OrElse IsDBNull(dtDefaults.Columns("Contact").DefaultValue) Then
                    objParams(7) = Parameter("@CONTACT", DBNull.Value)
                Else
                    objParams(7) = Parameter("@CONTACT", CStr(dtDefaults.Columns("Contact").DefaultValue))
                End If
            End If
            strParamTerms.Append("@CONTACT,")

            strSql.Append("DateCreated,")
            If drRow.Table.Columns.Contains("DateCreated") Then
                ' A DateCreated column that is present but holds no usable date is treated the
                ' same as a missing column.
                If GlobalFunctions.NzDate(drRow("DateCreated"), CDate(Nothing)) <> CDate(Nothing) Then
                    objParams(8) = Parameter("@DATECREATE", drRow("DateCreated"))
                Else
                    ' Date.Today carries a zero time, so the formatted string always ends in
                    ' 00:00:00. For example, a run on 5 March 2024 sends "2024-03-05 00:00:00".
                    objParams(8) = Parameter("@DATECREATE", Format(Date.Today, "yyyy-MM-dd HH:mm:ss"))
                End If
            Else
                objParams(8) = Parameter("@DATECREATE", Format(Date.Today, "yyyy-MM-dd HH:mm:ss"))
            End If
            strParamTerms.Append("@DATECREATE,")

            strSql.Append("Gender,")
            If drRow.Table.Columns.Contains("Gender") Then
                objParams(9) = Parameter("@GENDER", GlobalFunctions.NzString(drRow("Gender"), ""))
            Else
                If dtDefaults.Columns("Gender").DefaultValue Is Nothing OrElse IsDBNull(dtDefaults.Columns("Gender").DefaultValue) Then
                    objParams(9) = Parameter("@GENDER", DBNull.Value)
                Else
                    objParams(9) = Parameter("@GENDER", CStr(dtDefaults.Columns("Gender").DefaultValue))
                End If
            End If
            strParamTerms.Append("@GENDER,")

            strSql.Append("AssignedTo,")
            If drRow.Table.Columns.Contains("AssignedTo") Then
                objParams(10) = Parameter("@ASSIGNED", GlobalFunctions.NzString(drRow("AssignedTo"), ""))
            Else
                ' This column does not consult the defaults table: a missing AssignedTo column
                ' always becomes "ADMINISTRATOR".
                objParams(10) = Parameter("@ASSIGNED", "ADMINISTRATOR")
            End If
            strParamTerms.Append("@ASSIGNED,")

            strSql.Append("UTYPE,")
            If drRow.Table.Columns.Contains("UTYPE") Then
                ' Unlike the text columns above, UTYPE and the columns that follow pass the row
                ' value as is, so a DBNull in the row goes through unchanged rather than being
                ' replaced.
                objParams(11) = Parameter("@UTYPE", drRow("UTYPE"))
            Else
                objParams(11) = Parameter("@UTYPE", "Current")
            End If
            strParamTerms.Append("@UTYPE,")

            strSql.Append("NINO,")
            If drRow.Table.Columns.Contains("NINO") Then
                objParams(12) = Parameter("@NINO", drRow("NINO"))
            Else
                If dtDefaults.Columns("NINO").DefaultValue Is Nothing OrElse IsDBNull(dtDefaults.Columns("NINO").DefaultValue) Then
                    objParams(12) = Parameter("@NINO", DBNull.Value)
                Else
                    objParams(12) = Parameter("@NINO", CStr(dtDefaults.Columns("NINO").DefaultValue))
                End If
            End If
            strParamTerms.Append("@NINO,")

            strSql.Append("UTR,")
            If drRow.Table.Columns.Contains("UTR") Then
                objParams(13) = Parameter("@UTR", drRow("UTR"))
            Else
                If dtDefaults.Columns("UTR").DefaultValue Is Nothing OrElse IsDBNull(dtDefaults.Columns("UTR").DefaultValue) Then
                    objParams(13) = Parameter("@UTR", DBNull.Value)
                Else
                    objParams(13) = Parameter("@UTR", CStr(dtDefaults.Columns("UTR").DefaultValue))
                End If
            End If
            strParamTerms.Append("@UTR,")

            strSql.Append("GUIDTAX,")
            If drRow.Table.Columns.Contains("GUIDTAX") Then
                ' Each GUID column missing from the row is filled with the literal "N/A", never
                ' with a database default.
                objParams(14) = Parameter("@TAX", drRow("GUIDTAX"))
            Else
                objParams(14) = Parameter("@TAX", "N/A")
            End If
            strParamTerms.Append("@TAX,")

            strSql.Append("GUIDCT,")
            If drRow.Table.Columns.Contains("GUIDCT") Then
                objParams(15) = Parameter("@CT", drRow("GUIDCT"))
            Else
                objParams(15) = Parameter("@CT", "N/A")
            End If
            strParamTerms.Append("@CT,")

            strSql.Append("GUIDAP,")
            If drRow.Table.Columns.Contains("GUIDAP") Then
                objParams(16) = Parameter("@AP", drRow("GUIDAP"))
            Else
                objParams(16) = Parameter("@AP", "N/A")
            End If
            strParamTerms.Append("@AP,")

            strSql.Append("GUIDPAY,")
            If drRow.Table.Columns.Contains("GUIDPAY") Then
                objParams(17) = Parameter("@PAY", drRow("GUIDPAY"))
            Else
                objParams(17) = Parameter("@PAY", "N/A")
            End If
            strParamTerms.Append("@PAY,")

            strSql.Append("GUIDTRUSTS,")
            If drRow.Table.Columns.Contains("GUIDTRUSTS") Then
                objParams(18) = Parameter("@TRST", drRow("GUIDTRUSTS"))
            Else
                objParams(18) = Parameter("@TRST", "N/A")
            End If
            strParamTerms.Append("@TRST,")

            strSql.Append("GUIDP11D,")
            If drRow.Table.Columns.Contains("GUIDP11D") Then
                objParams(19) = Parameter("@P11D", drRow("GUIDP11D"))
            Else
                objParams(19) = Parameter("@P11D", "N/A")
            End If
            strParamTerms.Append("@P11D,")

            '// 20110418 NEW FIELDS ADDED

            strSql.Append("[Invisible],")
            If drRow.Table.Columns.Contains("Invisible") Then
                objParams(20) = Parameter("@INV", drRow("Invisible"))
            Else
                If dtDefaults.Columns("Invisible").DefaultValue Is Nothing OrElse IsDBNull(dtDefaults.Columns("Invisible").DefaultValue) Then
                    ' A missing Invisible column falls back to False when no default is defined;
                    ' otherwise the default is converted with CBool rather than CStr.
                    objParams(20) = Parameter("@INV", False)
                Else
                    objParams(20) = Parameter("@INV", CBool(dtDefaults.Columns("Invisible").DefaultValue))
                End If
            End If
            strParamTerms.Append("@INV,")

            strSql.Append("[BNAME],")
            If drRow.Table.Columns.Contains("BNAME") Then
                objParams(21) = Parameter("@BN", drRow("BNAME"))
            Else
                If dtDefaults.Columns("BNAME").DefaultValue Is Nothing OrElse IsDBNull(dtDefaults.Columns("BNAME").DefaultValue) Then
                    ' BNAME falls back to String.Empty instead of DBNull when no default exists.
                    objParams(21) = Parameter("@BN", String.Empty)
                Else
                    objParams(21) = Parameter("@BN", CStr(dtDefaults.Columns("BNAME").DefaultValue))
                End If
            End If
            strParamTerms.Append("@BN,")

            strSql.Append("[Status],")
            If drRow.Table.Columns.Contains("Status") Then
                objParams(22) = Parameter("@STS", drRow("Status"))
            Else
                If dtDefaults.Columns("Status").DefaultValue Is Nothing OrElse IsDBNull(dtDefaults.Columns("Status").DefaultValue) Then
                    ' Status falls back to "Active" when neither the row nor the defaults table
                    ' supplies a value.
                    objParams(22) = Parameter("@STS", "Active")
                Else
                    objParams(22) = Parameter("@STS", CStr(dtDefaults.Columns("Status").DefaultValue))
                End If
            End If
            strParamTerms.Append("@STS,")

            strSql.Append("[RepID],")
            ' RepID is never read from the row. Every insert gets a fresh value from
            ' CreateSafeGUID, even when the row already holds one.
            objParams(23) = Parameter("@SREPID", GlobalFunctions.CreateSafeGUID())
            strParamTerms.Append("@SREPID,")

            strSql.Append("[VATNo],")
            If drRow.Table.Columns.Contains("VATNo") Then
                objParams(24) = Parameter("@VAT", drRow("VATNo"))
            Else
                If dtDefaults.Columns("VATNo").DefaultValue Is Nothing OrElse IsDBNull(dtDefaults.Columns("VATNo").DefaultValue) Then
                    objParams(24) = Parameter("@VAT", DBNull.Value)
                Else
                    objParams(24) = Parameter("@VAT", CStr(dtDefaults.Columns("VATNo").DefaultValue))
                End If
            End If
            strParamTerms.Append("@VAT,")

            strSql.Append("[PlaceOfReg],")
            ' The row column read here is RegPlace, while the database column and the defaults
            ' lookup use PlaceOfReg. A row whose table has PlaceOfReg but not RegPlace therefore
            ' gets the default.
            If drRow.Table.Columns.Contains("RegPlace") Then
                objParams(25) = Parameter("@PLACEREG", drRow("RegPlace"))
            Else
                If dtDefaults.Columns("PlaceOfReg").DefaultValue Is Nothing OrElse IsDBNull(dtDefaults.Columns("PlaceOfReg").DefaultValue) Then
                    objParams(25) = Parameter("@PLACEREG", DBNull.Value)
                Else
                    objParams(25) = Parameter("@PLACEREG", CStr(dtDefaults.Columns("PlaceOfReg").DefaultValue))
                End If
            End If
            strParamTerms.Append("@PLACEREG,")

            strSql.Append("[TYPE],")
            If drRow.Table.Columns.Contains("TYPE") Then
                objParams(26) = Parameter("@TYPE", drRow("TYPE"))
            Else
                If dtDefaults.Columns("TYPE").DefaultValue Is Nothing OrElse IsDBNull(dtDefaults.Columns("TYPE").DefaultValue) Then
                    objParams(26) = Parameter("@TYPE", DBNull.Value)
                Else
                    objParams(26) = Parameter("@TYPE", CStr(dtDefaults.Columns("TYPE").DefaultValue))
                End If
            End If
            strParamTerms.Append("@TYPE,")

            strSql.Append("[CosecType],")
            If drRow.Table.Columns.Contains("CosecType") Then
                objParams(27) = Parameter("@COSEC", drRow("CosecType"))
            Else
                If dtDefaults.Columns("CosecType").DefaultValue Is Nothing OrElse IsDBNull(dtDefaults.Columns("CosecType").DefaultValue) Then
                    objParams(27) = Parameter("@COSEC", DBNull.Value)
                Else
                    ' CosecType defaults are converted with CBool, so a non-Boolean default would
                    ' make CBool throw, and the Catch below would rethrow it.
                    objParams(27) = Parameter("@COSEC", CBool(dtDefaults.Columns("CosecType").DefaultValue))
                End If
            End If
            strParamTerms.Append("@COSEC,")

            strSql.Append("[DoormantCompany]") '' Changed fieldname 20190103
            ' The row column checked is DormantCompany, while the SQL column and the defaults
            ' lookup use DoormantCompany.
            If drRow.Table.Columns.Contains("DormantCompany") Then
                objParams(28) = Parameter("@DORM", drRow("DormantCompany"))
            Else
                If dtDefaults.Columns("DoormantCompany").DefaultValue Is Nothing OrElse IsDBNull(dtDefaults.Columns("DoormantCompany").DefaultValue) Then
                    objParams(28) = Parameter("@DORM", DBNull.Value)
                Else
                    objParams(28) = Parameter("@DORM", CBool(dtDefaults.Columns("DoormantCompany").DefaultValue))
                End If
            End If
            ' This is the last fixed placeholder, so it carries no trailing comma. The optional
            ' DateOfBirth pieces below add their own leading comma.
            strParamTerms.Append("@DORM")

            ' This repeats the sizing test at the top so that index 29 is filled exactly when that
            ' slot was allocated.
            If drRow.Table.Columns.Contains("DateOfBirth") Then
                If GlobalFunctions.NzDate(drRow("DateOfBirth"), CDate(Nothing)) <> CDate(Nothing) Then
                    strSql.Append(",DateOfBirth")
                    ' Only the date portion of DateOfBirth is kept; the time in the format string
                    ' is written as zeros.
                    objParams(29) = Parameter("@DOB", Format(drRow("DateOfBirth"), "yyyy-MM-dd 00:00:00"))
                    strParamTerms.Append(",@DOB")
                End If
            End If

            ' For example, with no usable DateOfBirth the text ends
            ' "...,[CosecType],[DoormantCompany]) VALUES (...,@COSEC,@DORM)". With one it ends
            ' "...[DoormantCompany],DateOfBirth) VALUES (...,@DORM,@DOB)".
            strSql.Append(") VALUES ")
            strParamTerms.Append(")")

            strSql.Append(strParamTerms.ToString)

            ' The value reaches the database only as the 29 or 30 parameters; the SQL text itself
            ' contains just column names and placeholders.
            insertCount = ExecNonQueryParam(strSql.ToString, objParams)

        Catch ex As Exception
            ' The reset is overwritten by nothing, since Throw immediately passes the original
            ' exception to the caller with its stack trace kept.
            insertCount = -1
            Throw
        End Try

        Return insertCount

    End Function

    ''' <summary>
    ''' Runs a SELECT over ClientStore and returns the resulting DataTable, whose columns supply
    ''' DefaultValue entries for InsertDataRow. Any exception from ExecDataTable is swallowed and
    ''' Nothing is returned. Every fallback lookup in InsertDataRow then fails, and InsertDataRow's
    ''' Catch rethrows that failure.
    ''' </summary>
    Public Function GetClientStoreDatabaseFieldDefaults() As DataTable
        Dim dtStore As DataTable
        ' The filter on RefNo = -1 is there so the result carries the table's column layout. No
        ' row returned by this query is read; only the Columns collection is used.
        Dim strSql As String = "SELECT * FROM [ClientStore] WHERE [RefNo] = -1"
        Try
            dtStore = ExecDataTable(strSql)
        Catch ex As Exception
            dtStore = Nothing
        End Try
        Return dtStore

    End Function

End Class
