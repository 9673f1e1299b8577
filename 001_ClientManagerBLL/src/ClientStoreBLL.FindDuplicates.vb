' Searches the client store for records that may duplicate a client, and reads and writes single
' ClientStore fields. FindDuplicates builds one SQL statement: a bracketed group of name,
' surname-plus-birth-date, UTR and NINO tests joined by OR, followed by an entity-type filter and
' an exclusion of the client's own RefNo. ProcessString decides whether each test gets an "OR "
' prefix through a flag passed ByRef, which FindDuplicates then checks before it runs the query.
' The other methods save a previous date, read the highest RefNo of a table, get or set
' CHAlignment, and fetch contact details for a comma-separated list of RefNos.
Imports ClientManager_DAL
Imports DAC_DAL
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Collections.Generic

Partial Public Class ClientStoreBLL

#Region "Check For Duplicates on Add"

    ''' <summary>
    ''' Example: forename "Ann", surname "Lee", birth date 5 March 1980, empty UTR, NINO "AB1", type
    ''' "Individual", RefNo 42 give "SELECT * FROM [Clientstore] WHERE (([Forename] = 'Ann' AND
    ''' [Surname] = 'Lee') OR ([Surname] = 'Lee' AND [DateOfBirth] = #03/05/1980#) OR [NINO] = 'AB1'
    ''' ) AND (TYPE = 'Individual' OR TYPE = 'Sole Trader') AND Refno &lt;&gt; 42". The function
    ''' returns Nothing when the RefNo is not positive or when no test was added.
    ''' </summary>
    Public Function FindDuplicates(ByVal pClientRefNo As Long, ByVal pClientForename As String, ByVal pClientSurname As String, ByVal pUTR As String _
                                   , ByVal pNINO As String, ByVal pDOB As Date, ByVal pEntityType As String) As DataTable

        Const SQLAllDetails As String = "SELECT * FROM [Clientstore] WHERE ("
        Const SQLNameOnly As String = "([Forename] = '{0}' AND [Surname] = '{1}') "
        Const SQLSurnameDOB As String = "{0}([Surname] = '{1}' AND [DateOfBirth] = #{2}#) "
        Const SQLUTR As String = "{0}[UTR] = '{1}' "
        Const SQLNINO As String = "{0}[NINO] = '{1}' "
        Dim SQLTail As String = ") AND [TYPE] = '{0}' AND [RefNo] <> {1}"
        Dim sbSQL As New StringBuilder


        Try

            ' A RefNo of zero or below skips the whole search, so the function returns Nothing
            ' without querying.
            If pClientRefNo > 0 Then
                sbSQL.Clear()
                sbSQL.Append(SQLAllDetails)

                'Check if forename/surname is blank
                Dim bAdded As Boolean
                If Not String.IsNullOrEmpty(pClientForename) AndAlso Not String.IsNullOrEmpty(pClientSurname) Then
                    bAdded = True
                    sbSQL.AppendFormat(SQLNameOnly, EscapeSingleQuotes(pClientForename), EscapeSingleQuotes(pClientSurname))
                End If
                ''This condition where DOB and surname are the same takes precedence over UTR/NINO and name

                'If DOB is zero(not used) then do not add to SQL
                'If DOB has not been entered because this is an Individual Entity Type then do not add to SQL
                If pDOB <> Date.MinValue Then
                    ' The date is written month-first inside # delimiters. It goes in as
                    ' ProcessString's second value, so this test is left out when the surname is
                    ' empty, even if a date was given.
                    sbSQL.Append(ProcessString(bAdded, SQLSurnameDOB, pClientSurname, Format(pDOB, "MM/dd/yyyy"), "OR "))
                End If
                sbSQL.Append(ProcessString(bAdded, SQLUTR, pUTR, "", "OR "))
                sbSQL.Append(ProcessString(bAdded, SQLNINO, pNINO, "", "OR "))
                ' "individual" and "sole trader" are matched without regard to case and are
                ' treated as one group, so clients of either type can match each other. Any other
                ' type must match exactly.
                If pEntityType.ToLower = "individual" Or pEntityType.ToLower = "sole trader" Then
                    SQLTail = ") AND (TYPE = 'Individual' OR TYPE = 'Sole Trader') AND Refno <>  " + pClientRefNo.ToString
                Else

                    SQLTail = ") AND [TYPE] = '" + EscapeSingleQuotes(pEntityType) + "' AND Refno <> " + pClientRefNo.ToString
                End If

                sbSQL.Append(SQLTail)

                'Check if forename/surname/DOB/UTR/NINO has been added to the query
                'and do not execute if nothing has been added, this would then return all client in the Clientstore table
                If bAdded = True Then
                    Return Dac.ExecDataTable(sbSQL.ToString)
                End If

            End If

        Catch ex As Exception
            FindDuplicates = Nothing
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns an empty string when StringToInsert is empty, and pAdded is left unchanged.
    ''' Otherwise the first test added gets no prefix and sets pAdded, and each later test gets pOP.
    ''' The format uses placeholder {2} only when SecondString is not empty.
    ''' </summary>
    Private Function ProcessString(ByRef pAdded As Boolean, ByVal StringToFormat As String, ByVal StringToInsert As String, ByVal SecondString As String, ByVal pOP As String) As String
        Dim sQLString As String = String.Empty
        Dim sNewString As String = String.Empty

        If Not String.IsNullOrEmpty(StringToInsert) Then
            If pAdded Then
                sNewString = pOP
            Else
                sNewString = String.Empty
                pAdded = True
            End If

            If String.IsNullOrEmpty(SecondString) THEN
                sQLString = String.Format(StringToFormat, sNewString, EscapeSingleQuotes(StringToInsert))
            Else
                sQLString = String.Format(StringToFormat, sNewString, EscapeSingleQuotes(StringToInsert), EscapeSingleQuotes(SecondString))
            End If
        End If

        Return sQLString
    End Function

    Public Function SavePreviousCSDate(ByVal pRefNo As Long, ByVal pPLCMUT As DateTime) As Boolean
        Dim SQLString As String
        Dim params(1) As DbParameter
        SavePreviousCSDate = False
        Try
            SQLString = "UPDATE [ClientStore] SET [PreviousLCSMUT] = @PLMUT WHERE [RefNo] = @RNO"
            ' Date.MinValue is treated as "no date" and stored as a database null.
            If pPLCMUT = Date.MinValue Then
                params(0) = Dac.Parameter("@PLMUT", DBNull.Value)
            Else
                params(0) = Dac.Parameter("@PLMUT", pPLCMUT)
            End If

            params(1) = Dac.Parameter("@RNO", pRefNo)

            Dac.ExecNonQueryParam(SQLString, params)
            Return True

        Catch ex As Exception
            SavePreviousCSDate = False
            Throw
        End Try
    End Function

    Public Function getLatestRefno(ByVal aTable As String) As Long
        Dim SQLString As String = "SELECT max(refno) as maxrefno FROM " & aTable
        Dim refNo As Long = 0
        Try

            ' MAX over an empty table gives a null. That case, like a missing table result or no
            ' rows, leaves the result at 0. The table name is appended straight into the statement
            ' text.
            Dim Refrec As DataTable = Dac.ExecDataReader(SQLString, False)
            If Not Refrec Is Nothing AndAlso Refrec.Rows.Count > 0 AndAlso Not IsDBNull(Refrec(0).Item("maxrefno")) Then
                refNo = Refrec(0).Item("maxrefno")
            End If
            Return refNo
        Catch ex As Exception
            Throw ex
        End Try


    End Function

#End Region

    ' 1168 : Under Send Template section - Modify BLL, DAl & DAC - Create Get & Set methods
    Public Function CH_Alignment(ByVal iRefNo As Long) As Long
        Dim sbSQL As String = _
            String.Format( _
                "SELECT [CHAlignment] FROM [CLIENTSTORE] WHERE [RefNo] = {0}" _
                , iRefNo)
        CH_Alignment = 0

        Try
            ' Returns 0 when no row has this RefNo.
            Dim dr As DataRow = Dac.ExecuteFirstDataRow(sbSQL, Nothing)
            If Not dr Is Nothing Then
                CH_Alignment = NzLong(dr.Item("CHAlignment"), 0)
            End If

        Catch ex As Exception
            CH_Alignment = 0
            Throw
        End Try
    End Function
    Public Function CH_Alignment(ByVal iRefNo As Long, ByVal iValue As Long) As Boolean
        Dim sbSQL As String = _
            String.Format( _
                "UPDATE [CLIENTSTORE] SET [CHAlignment] = {0} WHERE [RefNo] = {1}" _
                , iValue, iRefNo)
        CH_Alignment = False
        Try
            ' Returns True only after the update call completes. Exceptions are rethrown.
            Dac.ExecNonQuery(sbSQL)
            CH_Alignment = True
        Catch ex As Exception
            CH_Alignment = False
            Throw
        End Try
    End Function

#Region "Send Template"
    Public Function GetClientBasicCommunicationDetails(ByVal ConditionString As String) As DataTable
        Dim sbSQL As New StringBuilder

        sbSQL.Append("SELECT c.Refno, c.CLIENTID, c.Name, c.Forename, c.Surname, c.Type, c.repid, c.openspaceusername, co.[1Email], co.[1Postcode], co.[1Salutation], co.[2Email], co.[2Postcode], co.[2Salutation], ")
        sbSQL.Append("co.[3Email], co.[3Postcode], co.[3Salutation]")
        sbSQL.Append("FROM CLIENTSTORE c INNER JOIN Contact co ON c.Refno = co.Clientno ")
        Dim params As New List(Of DbParameter)
        Dim sbIn As New StringBuilder
        ' Blank entries are skipped, and any entry that does not parse as a Long aborts with
        ' ArgumentException. Each value becomes its own parameter, so "12, ,34" produces "@R0,
        ' @R1", bound to 12 and 34.
        For Each sValue As String In ConditionString.Split(","c)
            If String.IsNullOrEmpty(sValue.Trim) Then Continue For
            Dim refNo As Long
            If Not Long.TryParse(sValue.Trim, refNo) Then
                Throw New ArgumentException("Client reference list contains an invalid value.", "ConditionString")
            End If
            Dim sName As String = "@R" & params.Count.ToString
            If sbIn.Length > 0 Then sbIn.Append(", ")
            sbIn.Append(sName)
            params.Add(Dac.Parameter(sName, refNo))
        Next
        sbSQL.Append("WHERE c.refno IN (" & sbIn.ToString & ")")

        Dim sSQL As String = sbSQL.ToString
        Try
            Return Dac.ExecuteDataTable(sSQL, params.ToArray)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

End Class
