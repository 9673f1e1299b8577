' Stand-in for the Access (Jet 4.0) database engine: translates the Jet SQL the code sends into
' SQLite, and maps values both ways.
'
' Declared column types (for database files made with the sqlite3 CLI as well as for Jet DDL run
' through the stand-in). The reader maps the declared type name (its first word, size ignored) to
' the .NET type Jet gives:
'   COUNTER / AUTOINCREMENT  -> declare "INTEGER PRIMARY KEY AUTOINCREMENT"      Int32
'   LONG, INTEGER, INT                                                           Int32
'   SHORT, SMALLINT                                                              Int16
'   BYTE, TINYINT                                                                Byte
'   YESNO, BIT, LOGICAL, BOOLEAN   stored -1 (True) / 0 (False), never Null: declare
'                                  "NOT NULL ON CONFLICT REPLACE DEFAULT 0"       Boolean (Null reads False)
'   DATETIME, DATE, TIME           stored as text 'yyyy-MM-dd HH:mm:ss'           DateTime
'   CURRENCY, MONEY, DECIMAL, NUMERIC                                            Decimal
'   DOUBLE, FLOAT, NUMBER                                                        Double
'   SINGLE, REAL                                                                 Single
'   TEXT(n), VARCHAR(n), NVARCHAR(n), CHAR(n)  add "COLLATE NOCASE" (Jet compares text without case)
'   MEMO, LONGTEXT                 declare "LONGTEXT COLLATE NOCASE"              String
'   GUID                                                                         Guid
'   LONGBINARY, OLEOBJECT, BLOB                                                  Byte()
' A column of an expression (no declared type) takes the type of its values: whole numbers Int32
' (Int64 when one does not fit), other numbers Double, text that is all 'yyyy-MM-dd HH:mm:ss'
' DateTime, other text String; with no value, the type of its literals (ExpressionType), else String.
' A database password is the row of table MSysDbPassword (Pwd TEXT); no such table: no password.
'
' The SQL: "..." and #date# literals become '...' text, True/False -1/0, ? and @name parameters are
' numbered by position (a @name used again is the same parameter, as Jet binds each name once), & joins text (Null as "", a date as CStr writes it), + joins text or adds (jet_plus), a text parameter
' compared with a date column is a date (jet_datearg), one written into a date column is stored as the date
' Jet makes of it (DateWrites; a year below 100 as 2000-2029 or 1930-1999), TOP n becomes LIMIT n, DISTINCTROW goes, IIf,
' Nz and IsNull become CASE/ifnull, the VBA functions run as jet_* SQLite functions (JetFunctions),
' Mod is %, @@IDENTITY is last_insert_rowid(), [MS Access;DATABASE=...].[t] reads an attached file,
' [t.c] is [t].[c], DELETE and UPDATE through joins are rewritten, TRANSFORM ... PIVOT (crosstab) gets
' a column per value, and the DDL types take the forms above.
' LIKE keeps % and _ (the ANSI-92 wildcards Jet takes through OLE DB). A UNION's ORDER BY names the
' first SELECT's columns. A name SQLite finds no column for is, as in Jet, an alias of the same SELECT
' list or else a parameter (the command translates again, UnresolvedNames).
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Data.Common

Namespace Global.System.Data.OleDb

    Friend Enum JetTok
        Space
        Text
        Word
        Bracket
        Number
        Param
        Op
        Raw
        Group
    End Enum

    Friend NotInheritable Class JetNode
        Public Kind As JetTok
        Public Text As String
        Public Items As List(Of JetNode)

        Public Sub New(ByVal kind As JetTok, ByVal text As String)
            Me.Kind = kind
            Me.Text = text
        End Sub

        Public Function IsWord(ByVal ParamArray words As String()) As Boolean
            If Kind <> JetTok.Word Then Return False
            For Each w As String In words
                If String.Equals(Text, w, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function

        Public Function IsOp(ByVal s As String) As Boolean
            Return Kind = JetTok.Op AndAlso Text = s
        End Function

        Public Overrides Function ToString() As String
            If Kind = JetTok.Group Then Return "(" & JetSql.Render(Items) & ")"
            Return Text
        End Function
    End Class

    Friend NotInheritable Class JetSql

        Private Sub New()
        End Sub

        Private Const IsoDate As String = "yyyy-MM-dd HH:mm:ss"
        Private Shared ReadOnly IsoPattern As New Regex("^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d$")
        ''' <summary>[a.b]: a Jet name holds no dot, so Jet reads it as column b of table (or alias) a.</summary>
        Private Shared ReadOnly DottedName As New Regex("^\[([^.\[\];]+)\.([^.\[\];]+)\]$")

        ''' <summary>VBA functions of Jet SQL that run as jet_* SQLite functions (JetFunctions).</summary>
        Private Shared ReadOnly JetFunctionNames As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "Format", "Year", "Month", "Day", "DateAdd", "DateDiff", "CDate", "Now", "Date", "Len", "Mid", "Left", "Right",
            "UCase", "LCase", "Val", "CStr", "CLng", "CInt", "IsDate", "First", "Last"}

#Region "Connection strings and paths"

        ''' <summary>One value of an OLE DB connection string; quotes around it are dropped.</summary>
        Public Shared Function ConnectionValue(ByVal connectionString As String, ByVal key As String) As String
            For Each part As String In connectionString.Split(";"c)
                Dim i As Integer = part.IndexOf("="c)
                If i > 0 AndAlso String.Equals(part.Substring(0, i).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                    Return Unquote(part.Substring(i + 1).Trim())
                End If
            Next
            Return ""
        End Function

        Private Shared Function Unquote(ByVal s As String) As String
            If s.Length >= 2 AndAlso (s(0) = "'"c OrElse s(0) = """"c) AndAlso s(s.Length - 1) = s(0) Then Return s.Substring(1, s.Length - 2)
            Return s
        End Function

        ''' <summary>A Windows-style path as the code builds it, as a file here: backslashes become
        ''' slashes, and where the exact name is missing a name differing only in case is taken.</summary>
        Public Shared Function ResolvePath(ByVal path As String) As String
            Dim s As String = path.Trim().Replace("\"c, "/"c)
            While s.Contains("//")
                s = s.Replace("//", "/")
            End While
            If s = "" OrElse File.Exists(s) Then Return s
            Dim parts As String() = s.Split("/"c)
            Dim cur As String = If(s.StartsWith("/"), "/", Directory.GetCurrentDirectory())
            For Each part As String In parts
                If part = "" Then Continue For
                Dim nextPath As String = IO.Path.Combine(cur, part)
                If Not File.Exists(nextPath) AndAlso Not Directory.Exists(nextPath) AndAlso Directory.Exists(cur) Then
                    For Each entry As String In Directory.GetFileSystemEntries(cur)
                        If String.Equals(IO.Path.GetFileName(entry), part, StringComparison.OrdinalIgnoreCase) Then nextPath = entry : Exit For
                    Next
                End If
                cur = nextPath
            Next
            Return cur
        End Function

#End Region

#Region "Types and values"

        ''' <summary>The .NET type Jet gives a column of this declared type; Nothing for an expression.</summary>
        Public Shared Function ClrType(ByVal declared As String) As Type
            Select Case BaseType(declared)
                Case "" : Return Nothing
                Case "COUNTER", "AUTOINCREMENT", "IDENTITY", "LONG", "INTEGER", "INT", "INTEGER4", "INT4" : Return GetType(Integer)
                Case "SHORT", "SMALLINT", "INTEGER2", "INT2" : Return GetType(Short)
                Case "BYTE", "TINYINT", "INTEGER1" : Return GetType(Byte)
                Case "YESNO", "BIT", "LOGICAL", "LOGICAL1", "BOOLEAN", "BOOL" : Return GetType(Boolean)
                Case "DATETIME", "DATE", "TIME", "TIMESTAMP", "SMALLDATETIME" : Return GetType(Date)
                Case "CURRENCY", "MONEY", "DECIMAL", "NUMERIC", "DEC" : Return GetType(Decimal)
                Case "DOUBLE", "FLOAT", "FLOAT8", "NUMBER", "IEEEDOUBLE" : Return GetType(Double)
                Case "SINGLE", "REAL", "FLOAT4", "IEEESINGLE" : Return GetType(Single)
                Case "GUID", "UNIQUEIDENTIFIER" : Return GetType(Guid)
                Case "BLOB", "BINARY", "VARBINARY", "LONGBINARY", "OLEOBJECT", "IMAGE", "GENERAL" : Return GetType(Byte())
                Case Else : Return GetType(String)
            End Select
        End Function

        Private Shared Function BaseType(ByVal declared As String) As String
            If String.IsNullOrEmpty(declared) Then Return ""
            Dim m As Match = Regex.Match(declared, "^\s*([A-Za-z_0-9]+)")
            Return If(m.Success, m.Groups(1).Value.ToUpperInvariant(), "")
        End Function

        ''' <summary>The type of an expression column, from the values in it; Nothing when none shows it.</summary>
        Public Shared Function InferType(ByVal rows As List(Of Object()), ByVal i As Integer) As Type
            Dim bInt As Boolean, bBig As Boolean, bReal As Boolean, bText As Boolean, bDate As Boolean = True, bBlob As Boolean
            For Each row As Object() In rows
                Dim v As Object = row(i)
                If TypeOf v Is Long Then
                    bInt = True
                    If CLng(v) > Integer.MaxValue OrElse CLng(v) < Integer.MinValue Then bBig = True
                ElseIf TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then
                    bInt = True
                ElseIf TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Decimal Then
                    bReal = True
                ElseIf TypeOf v Is String Then
                    bText = True
                    If Not IsoPattern.IsMatch(CStr(v)) Then bDate = False
                ElseIf TypeOf v Is Byte() Then
                    bBlob = True
                ElseIf TypeOf v Is Date Then
                    Return GetType(Date)
                ElseIf TypeOf v Is Boolean Then
                    Return GetType(Boolean)
                End If
            Next
            If bText Then Return If(bDate AndAlso Not bInt AndAlso Not bReal, GetType(Date), GetType(String))
            If bBlob Then Return GetType(Byte())
            If bReal Then Return GetType(Double)
            If bInt Then Return If(bBig, GetType(Long), GetType(Integer))
            Return Nothing
        End Function

        ''' <summary>The type Jet gives the statement's expression column of that name where no value shows it (an
        ''' empty result): a number or text literal, or a CASE (IIf) whose results all are one; through SELECT * the
        ''' saved queries (views) read. Nothing when it can't be told.</summary>
        Public Shared Function ExpressionType(ByVal sql As String, ByVal column As String, ByVal query As Func(Of String, List(Of Object)), Optional ByVal depth As Integer = 0) As Type
            Dim iCount As Integer
            Dim nodes As List(Of JetNode) = Parse(Tokenize(sql, iCount))
            Dim iSelect As Integer = nodes.FindIndex(Function(x) x.IsWord("SELECT"))
            Dim iFrom As Integer = If(iSelect < 0, -1, nodes.FindIndex(iSelect, Function(x) x.IsWord("FROM")))
            If iFrom < 0 OrElse depth > 4 Then Return Nothing
            For Each item As List(Of JetNode) In SplitArgs(nodes.GetRange(iSelect + 1, iFrom - iSelect - 1))
                Dim w As List(Of JetNode) = item.FindAll(Function(x) x.Kind <> JetTok.Space)
                If w.Count = 0 Then Continue For
                If w(w.Count - 1).IsOp("*") Then
                    For Each n As JetNode In nodes.Skip(iFrom + 1).Where(Function(x) x.Kind = JetTok.Bracket OrElse x.Kind = JetTok.Word AndAlso Not Keywords.Contains(x.Text))
                        Dim view As List(Of Object) = query("SELECT sql FROM sqlite_master WHERE type = 'view' AND name = '" & QueryName(n).Replace("'", "''") & "' COLLATE NOCASE")
                        Dim t As Type = If(view.Count = 0, Nothing, ExpressionType(CStr(view(0)), column, query, depth + 1))
                        If t IsNot Nothing Then Return t
                    Next
                ElseIf w.Count > 2 AndAlso w(w.Count - 2).IsWord("AS") AndAlso String.Equals(QueryName(w(w.Count - 1)), column, StringComparison.OrdinalIgnoreCase) Then
                    Return LiteralType(w.GetRange(0, w.Count - 2))
                End If
            Next
            Return Nothing
        End Function

        Private Shared Function LiteralType(ByVal nodes As List(Of JetNode)) As Type
            Dim w As List(Of JetNode) = nodes.FindAll(Function(x) x.Kind <> JetTok.Space)
            If w.Count = 2 AndAlso w(0).IsOp("-") Then w.RemoveAt(0)
            If w.Count = 1 AndAlso w(0).Kind = JetTok.Number Then Return If(w(0).Text.Contains("."), GetType(Double), GetType(Integer))
            If w.Count = 1 AndAlso w(0).Kind = JetTok.Text Then Return GetType(String)
            If w.Count = 1 AndAlso w(0).Kind = JetTok.Group Then Return LiteralType(w(0).Items)
            If w.Count = 0 OrElse Not w(0).IsWord("CASE") OrElse Not w(w.Count - 1).IsWord("END") Then Return Nothing
            Dim t As Type = Nothing
            For k As Integer = 1 To w.Count - 1
                If Not w(k).IsWord("THEN", "ELSE") Then Continue For
                Dim e As Integer = w.FindIndex(k + 1, Function(x) x.IsWord("WHEN", "ELSE", "END", "CASE"))
                Dim r As Type = LiteralType(w.GetRange(k + 1, e - k - 1))
                If r Is Nothing OrElse (t IsNot Nothing AndAlso t IsNot r) Then Return Nothing
                t = r
            Next
            Return t
        End Function

        ''' <summary>A value read from SQLite, as the .NET type of its column.</summary>
        Public Shared Function ToJet(ByVal v As Object, ByVal t As Type) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then
                If t Is GetType(Boolean) Then Return False
                Return DBNull.Value
            End If
            If v.GetType() Is t Then Return v
            Try
                If t Is GetType(Boolean) Then
                    If TypeOf v Is String Then Return CBool(v)
                    Return Convert.ToDouble(v, CultureInfo.InvariantCulture) <> 0
                End If
                If t Is GetType(Date) Then
                    If TypeOf v Is String Then Return If(CStr(v).Trim() = "", DBNull.Value, CObj(ParseDate(CStr(v))))
                    Return Date.FromOADate(Convert.ToDouble(v, CultureInfo.InvariantCulture))
                End If
                If t Is GetType(String) Then
                    If TypeOf v Is Date Then Return CDate(v).ToString(IsoDate, CultureInfo.InvariantCulture)
                    If TypeOf v Is Byte() Then Return Encoding.UTF8.GetString(DirectCast(v, Byte()))
                    Return Convert.ToString(v, CultureInfo.InvariantCulture)
                End If
                If t Is GetType(Guid) Then Return New Guid(CStr(v))
                If t Is GetType(Byte()) Then
                    If TypeOf v Is String Then Return Encoding.UTF8.GetBytes(CStr(v))
                    Return DBNull.Value
                End If
                Return Convert.ChangeType(v, t, CultureInfo.InvariantCulture)
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException OrElse TypeOf ex Is ArgumentException
                Return DBNull.Value
            End Try
        End Function

        ''' <summary>A parameter's value as SQLite keeps it: True -1, dates as ISO text.</summary>
        Public Shared Function ToSqlite(ByVal p As DbParameter) As Object
            Dim v As Object = p.Value
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            Dim ole As OleDbParameter = TryCast(p, OleDbParameter)
            If ole IsNot Nothing AndAlso ole.TypeWasSet AndAlso TypeOf v Is String Then
                Select Case ole.OleDbType
                    Case OleDbType.Date, OleDbType.DBDate, OleDbType.DBTimeStamp
                        If CStr(v) = "" Then Return DBNull.Value
                        v = ParseDate(CStr(v))
                    Case OleDbType.Boolean
                        v = CBool(v)
                End Select
            End If
            If TypeOf v Is Boolean Then Return If(CBool(v), -1L, 0L)
            If TypeOf v Is Date Then Return CDate(v).ToString(IsoDate, CultureInfo.InvariantCulture)
            If TypeOf v Is Decimal Then Return Convert.ToDouble(v)
            If TypeOf v Is Single Then Return Convert.ToDouble(v)
            If TypeOf v Is Guid Then Return DirectCast(v, Guid).ToString("B").ToUpperInvariant()
            If TypeOf v Is [Enum] OrElse TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte OrElse TypeOf v Is UInteger OrElse TypeOf v Is UShort OrElse TypeOf v Is SByte Then Return Convert.ToInt64(v)
            If TypeOf v Is Char Then Return v.ToString()
            Return v
        End Function

        ''' <summary>A date as Jet reads one: ISO text, or the forms the current culture writes; a year below 100 (Jet
        ''' holds 100 to 9999) is read as OLE Automation reads it, 0-29 as 2000-2029 and 30-99 as 1930-1999.</summary>
        Public Shared Function ParseDate(ByVal s As String) As Date
            Dim d As Date
            If Not Date.TryParseExact(s, {IsoDate, "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-ddTHH:mm:ss"}, CultureInfo.InvariantCulture, DateTimeStyles.None, d) AndAlso
               Not Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then d = Date.Parse(s, CultureInfo.InvariantCulture)
            Return If(d.Year < 100, d.AddYears(If(d.Year < 30, 2000, 1900)), d)
        End Function

        Public Shared Function ToIso(ByVal d As Date) As String
            Return d.ToString(IsoDate, CultureInfo.InvariantCulture)
        End Function

        Public Shared Function OleDbTypeOf(ByVal value As Object) As OleDbType
            Return OleDbTypeOf(If(TypeOf value Is Type, DirectCast(value, Type), value.GetType()))
        End Function

        Public Shared Function OleDbTypeOf(ByVal t As Type) As OleDbType
            Select Case Type.GetTypeCode(t)
                Case TypeCode.Boolean : Return OleDbType.Boolean
                Case TypeCode.Byte : Return OleDbType.UnsignedTinyInt
                Case TypeCode.Int16 : Return OleDbType.SmallInt
                Case TypeCode.Int32 : Return OleDbType.Integer
                Case TypeCode.Int64 : Return OleDbType.BigInt
                Case TypeCode.Single : Return OleDbType.Single
                Case TypeCode.Double : Return OleDbType.Double
                Case TypeCode.Decimal : Return OleDbType.Currency
                Case TypeCode.DateTime : Return OleDbType.Date
                Case TypeCode.String, TypeCode.Char : Return OleDbType.VarWChar
            End Select
            If t Is GetType(Guid) Then Return OleDbType.Guid
            If t Is GetType(Byte()) Then Return OleDbType.VarBinary
            Return OleDbType.Variant
        End Function

        Public Shared Function OleDbTypeOf(ByVal t As DbType) As OleDbType
            Select Case t
                Case DbType.Boolean : Return OleDbType.Boolean
                Case DbType.Byte : Return OleDbType.UnsignedTinyInt
                Case DbType.Int16 : Return OleDbType.SmallInt
                Case DbType.Int32 : Return OleDbType.Integer
                Case DbType.Int64 : Return OleDbType.BigInt
                Case DbType.Single : Return OleDbType.Single
                Case DbType.Double : Return OleDbType.Double
                Case DbType.Currency : Return OleDbType.Currency
                Case DbType.Decimal : Return OleDbType.Decimal
                Case DbType.Date, DbType.DateTime : Return OleDbType.Date
                Case DbType.Guid : Return OleDbType.Guid
                Case DbType.Binary : Return OleDbType.VarBinary
                Case DbType.Object : Return OleDbType.Variant
                Case Else : Return OleDbType.VarWChar
            End Select
        End Function

        Public Shared Function DbTypeOf(ByVal t As OleDbType) As DbType
            Select Case t
                Case OleDbType.Boolean : Return DbType.Boolean
                Case OleDbType.UnsignedTinyInt : Return DbType.Byte
                Case OleDbType.SmallInt : Return DbType.Int16
                Case OleDbType.Integer : Return DbType.Int32
                Case OleDbType.BigInt : Return DbType.Int64
                Case OleDbType.Single : Return DbType.Single
                Case OleDbType.Double : Return DbType.Double
                Case OleDbType.Currency : Return DbType.Currency
                Case OleDbType.Decimal, OleDbType.Numeric : Return DbType.Decimal
                Case OleDbType.Date, OleDbType.DBDate, OleDbType.DBTimeStamp : Return DbType.DateTime
                Case OleDbType.Guid : Return DbType.Guid
                Case OleDbType.Binary, OleDbType.VarBinary, OleDbType.LongVarBinary : Return DbType.Binary
                Case OleDbType.Variant, OleDbType.Empty : Return DbType.Object
                Case Else : Return DbType.String
            End Select
        End Function

#End Region

#Region "Errors"

        ''' <summary>The Jet wording of an SQLite error, where the code looks at it.</summary>
        Public Shared Function JetMessage(ByVal sqliteMessage As String, ByVal sql As String) As String
            Dim m As Match = Regex.Match(sqliteMessage, "table ""?([^""\s]+)""? already exists")
            If m.Success Then Return "Table '" & m.Groups(1).Value & "' already exists."
            m = Regex.Match(sqliteMessage, "duplicate column name: (\S+)")
            If m.Success Then Return "Field '" & m.Groups(1).Value & "' already exists in table '" & Regex.Match(sql, "(?i)ALTER\s+TABLE\s+\[?([^\]\s]+)").Groups(1).Value & "'."
            m = Regex.Match(sqliteMessage, "no such table: (\S+)")
            If m.Success Then Return "The Microsoft Jet database engine cannot find the input table or query '" & m.Groups(1).Value & "'.  Make sure it exists and that its name is spelled correctly."
            If sqliteMessage.Contains("no such column") Then Return "No value given for one or more required parameters."
            If sqliteMessage.Contains("UNIQUE constraint failed") Then Return "The changes you requested to the table were not successful because they would create duplicate values in the index, primary key, or relationship.  Change the data in the field or fields that contain duplicate data, remove the index, or redefine the index to permit duplicate entries and try again."
            If sqliteMessage.Contains("database is locked") Then Return "Could not update; currently locked."
            If sqliteMessage.Contains("syntax error") Then Return "Syntax error in SQL statement. (" & sqliteMessage.Trim() & ")"
            Return sqliteMessage.Trim()
        End Function

#End Region

#Region "Translation"

        ''' <summary>ALTER DATABASE PASSWORD new old ([..] or NULL each).</summary>
        Public Shared Function IsAlterPassword(ByVal sql As String, ByRef sNew As String, ByRef sOld As String) As Boolean
            Dim m As Match = Regex.Match(sql, "^\s*ALTER\s+DATABASE\s+PASSWORD\s+(\[[^\]]*\]|\S+)\s+(\[[^\]]*\]|\S+)\s*;?\s*$", RegexOptions.IgnoreCase)
            If Not m.Success Then Return False
            sNew = PasswordValue(m.Groups(1).Value)
            sOld = PasswordValue(m.Groups(2).Value)
            Return True
        End Function

        Private Shared Function PasswordValue(ByVal s As String) As String
            If s.StartsWith("[") Then Return s.Substring(1, s.Length - 2)
            If String.Equals(s, "NULL", StringComparison.OrdinalIgnoreCase) Then Return Nothing
            Return Unquote(s)
        End Function

        ''' <summary>Jet SQL as SQLite runs it; placeholders comes back as the number of parameters
        ''' (@p1, @p2 ... in the order Jet binds them). Nothing: a statement with nothing to do here.
        ''' unresolved: the names SQLite found no column for (Unresolved).</summary>
        Public Shared Function Translate(ByVal sql As String, ByVal attach As Func(Of String, String, String), ByVal query As Func(Of String, List(Of Object)), ByRef placeholders As Integer, Optional ByVal unresolved As ICollection(Of String) = Nothing) As String
            placeholders = 0
            Dim nodes As List(Of JetNode) = Parse(Tokenize(sql, placeholders))
            If unresolved IsNot Nothing AndAlso unresolved.Count > 0 Then placeholders = UnresolvedNames(nodes, unresolved, placeholders)
            UnionOrderBy(nodes)
            Dim first As List(Of JetNode) = Words(nodes, 3)
            If first.Count >= 2 AndAlso first(0).IsWord("ALTER") AndAlso first(1).IsWord("TABLE") Then
                If Not AlterTable(nodes) Then Return Nothing
            ElseIf first.Count >= 2 AndAlso first(0).IsWord("CREATE") AndAlso first(1).IsWord("TABLE") Then
                CreateTable(nodes)
            End If
            SavedQueryQualifiers(nodes)
            DateWrites(nodes, query)
            Xlate(nodes, attach)
            If first.Count > 0 AndAlso first(0).IsWord("TRANSFORM") Then nodes = Crosstab(nodes, query)
            If first.Count > 0 AndAlso first(0).IsWord("DELETE") Then nodes = DeleteJoin(nodes)
            If first.Count > 0 AndAlso first(0).IsWord("UPDATE") Then nodes = UpdateJoin(nodes)
            Return Render(nodes)
        End Function

        Public Shared Function Render(ByVal nodes As List(Of JetNode)) As String
            Dim sb As New StringBuilder
            For Each n As JetNode In nodes
                sb.Append(n.ToString())
            Next
            Return sb.ToString()
        End Function

        Private Shared Function Tokenize(ByVal s As String, ByRef placeholders As Integer) As List(Of JetNode)
            Dim list As New List(Of JetNode)
            Dim named As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
            Dim i As Integer = 0
            While i < s.Length
                Dim c As Char = s(i)
                Dim j As Integer = i + 1
                If Char.IsWhiteSpace(c) Then
                    While j < s.Length AndAlso Char.IsWhiteSpace(s(j))
                        j += 1
                    End While
                    list.Add(New JetNode(JetTok.Space, " "))
                ElseIf c = "'"c OrElse c = """"c Then
                    Dim sb As New StringBuilder
                    While j < s.Length
                        If s(j) = c Then
                            If j + 1 < s.Length AndAlso s(j + 1) = c Then
                                sb.Append(c) : j += 2 : Continue While
                            End If
                            Exit While
                        End If
                        sb.Append(s(j)) : j += 1
                    End While
                    j += 1
                    list.Add(TextNode(sb.ToString()))
                ElseIf c = "["c OrElse c = "`"c Then
                    j = s.IndexOf(If(c = "["c, "]"c, "`"c), i + 1)
                    If j < 0 Then j = s.Length - 1
                    j += 1
                    Dim dotted As Match = DottedName.Match(s.Substring(i, j - i))
                    If dotted.Success Then
                        list.Add(New JetNode(JetTok.Bracket, "[" & dotted.Groups(1).Value & "]"))
                        list.Add(New JetNode(JetTok.Op, "."))
                        list.Add(New JetNode(JetTok.Bracket, "[" & dotted.Groups(2).Value & "]"))
                    Else
                        list.Add(New JetNode(JetTok.Bracket, s.Substring(i, j - i)))
                    End If
                ElseIf c = "#"c AndAlso s.IndexOf("#"c, i + 1) > 0 Then
                    j = s.IndexOf("#"c, i + 1) + 1
                    list.Add(TextNode(ToIso(DateLiteral(s.Substring(i + 1, j - i - 2)))))
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso j < s.Length AndAlso Char.IsDigit(s(j))) Then
                    While j < s.Length AndAlso (Char.IsDigit(s(j)) OrElse s(j) = "."c OrElse
                          ((s(j) = "E"c OrElse s(j) = "e"c) AndAlso j + 1 < s.Length AndAlso (Char.IsDigit(s(j + 1)) OrElse s(j + 1) = "-"c OrElse s(j + 1) = "+"c)) OrElse
                          ((s(j) = "-"c OrElse s(j) = "+"c) AndAlso (s(j - 1) = "E"c OrElse s(j - 1) = "e"c)))
                        j += 1
                    End While
                    list.Add(New JetNode(JetTok.Number, s.Substring(i, j - i)))
                ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse (c = "@"c AndAlso j < s.Length AndAlso s(j) = "@"c) Then
                    If c = "@"c Then j += 1
                    While j < s.Length AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "_"c)
                        j += 1
                    End While
                    If j < s.Length AndAlso s(j) = "$"c Then j += 1
                    list.Add(New JetNode(JetTok.Word, s.Substring(i, j - i)))
                ElseIf c = "?"c OrElse c = "@"c Then
                    If c = "@"c Then
                        While j < s.Length AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "_"c)
                            j += 1
                        End While
                    End If
                    ' A @name used again in the statement is the same parameter: Jet binds each name once.
                    Dim n As String = s.Substring(i, j - i)
                    If c = "@"c AndAlso n.Length > 1 AndAlso named.ContainsKey(n) Then
                        list.Add(New JetNode(JetTok.Param, "@p" & named(n).ToString()))
                        i = j
                        Continue While
                    End If
                    placeholders += 1
                    If c = "@"c AndAlso n.Length > 1 Then named(n) = placeholders
                    list.Add(New JetNode(JetTok.Param, "@p" & placeholders.ToString()))
                Else
                    If j < s.Length AndAlso ((c = "<"c AndAlso (s(j) = ">"c OrElse s(j) = "="c)) OrElse (c = ">"c AndAlso s(j) = "="c) OrElse (c = "!"c AndAlso s(j) = "="c)) Then j += 1
                    list.Add(New JetNode(JetTok.Op, s.Substring(i, j - i)))
                End If
                i = j
            End While
            Return list
        End Function

        Private Shared Function TextNode(ByVal value As String) As JetNode
            Return New JetNode(JetTok.Text, "'" & value.Replace("'", "''") & "'")
        End Function

        ''' <summary>#...# : month first, as Jet reads it, unless that gives no date.</summary>
        Private Shared Function DateLiteral(ByVal s As String) As Date
            Dim d As Date
            If Date.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            If Date.TryParse(s, New CultureInfo("en-GB"), DateTimeStyles.None, d) Then Return d
            Throw New OleDbException("Syntax error in date in query expression '#" & s & "#'.")
        End Function

        ''' <summary>Nests the tokens between ( and ) into Group nodes.</summary>
        Private Shared Function Parse(ByVal tokens As List(Of JetNode)) As List(Of JetNode)
            Dim stack As New Stack(Of List(Of JetNode))
            Dim cur As New List(Of JetNode)
            For Each t As JetNode In tokens
                If t.IsOp("(") Then
                    stack.Push(cur)
                    cur = New List(Of JetNode)
                ElseIf t.IsOp(")") AndAlso stack.Count > 0 Then
                    Dim g As New JetNode(JetTok.Group, Nothing) With {.Items = cur}
                    cur = stack.Pop()
                    cur.Add(g)
                Else
                    cur.Add(t)
                End If
            Next
            While stack.Count > 0
                Dim g As New JetNode(JetTok.Group, Nothing) With {.Items = cur}
                cur = stack.Pop()
                cur.Add(g)
            End While
            Return cur
        End Function

        ''' <summary>The first n nodes that are not spaces.</summary>
        Private Shared Function Words(ByVal nodes As List(Of JetNode), ByVal n As Integer) As List(Of JetNode)
            Dim r As New List(Of JetNode)
            For Each x As JetNode In nodes
                If x.Kind <> JetTok.Space Then r.Add(x)
                If r.Count = n Then Exit For
            Next
            Return r
        End Function

        Private Shared Function NextIndex(ByVal nodes As List(Of JetNode), ByVal i As Integer) As Integer
            i += 1
            While i < nodes.Count AndAlso nodes(i).Kind = JetTok.Space
                i += 1
            End While
            Return i
        End Function

        Private Shared Function PrevIndex(ByVal nodes As List(Of JetNode), ByVal i As Integer) As Integer
            i -= 1
            While i >= 0 AndAlso nodes(i).Kind = JetTok.Space
                i -= 1
            End While
            Return i
        End Function

        ''' <summary>The arguments of a group, split at its top-level commas.</summary>
        Private Shared Function SplitArgs(ByVal items As List(Of JetNode)) As List(Of List(Of JetNode))
            Dim r As New List(Of List(Of JetNode)) From {New List(Of JetNode)}
            For Each x As JetNode In items
                If x.IsOp(",") Then
                    r.Add(New List(Of JetNode))
                Else
                    r(r.Count - 1).Add(x)
                End If
            Next
            Return r
        End Function

        ''' <summary>
        ''' Jet merges a saved query into the statement that reads it, so a column can be named through a table alias
        ''' of the saved query (SELECT * FROM MAINCLIENT WHERE CS.[Status] ...). A qualifier that the statement itself
        ''' never names as a table or alias is such an alias: it goes, and the view's column answers.
        ''' </summary>
        Private Shared Sub SavedQueryQualifiers(ByVal nodes As List(Of JetNode))
            Dim named As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim qualifiers As New List(Of KeyValuePair(Of List(Of JetNode), JetNode))
            CollectNames(nodes, named, qualifiers)
            For Each q In qualifiers
                If Not named.Contains(QueryName(q.Value)) Then
                    Dim i As Integer = q.Key.IndexOf(q.Value)
                    q.Key.RemoveRange(i, NextIndex(q.Key, i) - i + 1)
                End If
            Next
        End Sub

        Private Shared Sub CollectNames(ByVal nodes As List(Of JetNode), ByVal named As HashSet(Of String), ByVal qualifiers As List(Of KeyValuePair(Of List(Of JetNode), JetNode)))
            For i As Integer = 0 To nodes.Count - 1
                Dim n As JetNode = nodes(i)
                If n.Kind = JetTok.Group Then
                    CollectNames(n.Items, named, qualifiers)
                ElseIf n.Kind = JetTok.Word OrElse (n.Kind = JetTok.Bracket AndAlso Not n.Text.Contains(";")) Then
                    Dim nx As Integer = NextIndex(nodes, i)
                    Dim p As Integer = PrevIndex(nodes, i)
                    If nx < nodes.Count AndAlso nodes(nx).IsOp(".") AndAlso Not (p >= 0 AndAlso nodes(p).IsOp(".")) Then
                        qualifiers.Add(New KeyValuePair(Of List(Of JetNode), JetNode)(nodes, n))
                    Else
                        named.Add(QueryName(n))
                    End If
                End If
            Next
        End Sub

        Private Shared Function QueryName(ByVal n As JetNode) As String
            If n.Kind = JetTok.Bracket Then Return n.Text.Substring(1, n.Text.Length - 2)
            Return n.Text
        End Function

        ''' <summary>Translates one level of the statement, groups first.</summary>
        Private Shared Sub Xlate(ByVal nodes As List(Of JetNode), ByVal attach As Func(Of String, String, String))
            For Each n As JetNode In nodes
                If n.Kind = JetTok.Group Then Xlate(n.Items, attach)
            Next
            Dim i As Integer = 0
            While i < nodes.Count
                Dim n As JetNode = nodes(i)
                Dim p As Integer = PrevIndex(nodes, i)
                Dim bQualified As Boolean = p >= 0 AndAlso nodes(p).IsOp(".")
                If n.Kind = JetTok.Word AndAlso Not bQualified Then
                    Dim nx As Integer = NextIndex(nodes, i)
                    If nx < nodes.Count AndAlso nodes(nx).Kind = JetTok.Group Then
                        If Functions(nodes, i, nx) Then Continue While
                    End If
                    If n.IsWord("True") Then
                        nodes(i) = New JetNode(JetTok.Raw, "-1")
                    ElseIf n.IsWord("False") Then
                        nodes(i) = New JetNode(JetTok.Raw, "0")
                    ElseIf n.IsWord("@@IDENTITY") Then
                        nodes(i) = New JetNode(JetTok.Raw, "last_insert_rowid()")
                    ElseIf n.IsWord("Mod") AndAlso p >= 0 Then
                        nodes(i) = New JetNode(JetTok.Op, "%")
                    ElseIf n.IsWord("DISTINCTROW") Then
                        nodes.RemoveAt(i)
                        If i < nodes.Count AndAlso nodes(i).Kind = JetTok.Space Then nodes.RemoveAt(i)
                        Continue While
                    End If
                ElseIf n.Kind = JetTok.Bracket AndAlso Regex.IsMatch(n.Text, "^\[\s*(MS\s+Access)?\s*;.*DATABASE\s*=", RegexOptions.IgnoreCase) Then
                    Dim spec As String = n.Text.Substring(1, n.Text.Length - 2)
                    nodes(i) = New JetNode(JetTok.Raw, attach(ConnectionValue(spec, "DATABASE"), ConnectionValue(spec, "PWD")))
                End If
                i += 1
            End While
            DateParameters(nodes)
            Addition(nodes)
            Top(nodes)
            Concatenation(nodes)
        End Sub

        ''' <summary>A function call at i (name) and g (its argument group). True when it was replaced.</summary>
        Private Shared Function Functions(ByVal nodes As List(Of JetNode), ByVal i As Integer, ByVal g As Integer) As Boolean
            Dim name As String = nodes(i).Text.TrimEnd("$"c)
            Dim args As List(Of List(Of JetNode)) = SplitArgs(nodes(g).Items)
            Dim sRaw As String = Nothing
            Select Case name.ToUpperInvariant()
                Case "IIF"
                    ' With no false part Jet gives Null, as CASE does without ELSE.
                    If args.Count = 2 OrElse args.Count = 3 Then sRaw = "(CASE WHEN (" & Render(args(0)) & ") THEN (" & Render(args(1)) & ")" & If(args.Count = 3, " ELSE (" & Render(args(2)) & ")", "") & " END)"
                Case "NZ"
                    sRaw = "ifnull(" & Render(args(0)) & ", " & If(args.Count > 1, Render(args(1)), "''") & ")"
                Case "ISNULL"
                    If args.Count = 1 Then sRaw = "(CASE WHEN (" & Render(args(0)) & ") IS NULL THEN -1 ELSE 0 END)"
                Case Else
                    If JetFunctionNames.Contains(name) Then
                        nodes(i) = New JetNode(JetTok.Word, "jet_" & name.ToLowerInvariant())
                        Return False
                    End If
            End Select
            If sRaw Is Nothing Then Return False
            nodes.RemoveRange(i, g - i + 1)
            nodes.Insert(i, New JetNode(JetTok.Raw, sRaw))
            Return True
        End Function

        ''' <summary>Words that end an operand: Addition and DateParameters read the names between them as columns.</summary>
        Private Shared ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "SELECT", "DISTINCT", "TOP", "PERCENT", "FROM", "WHERE", "GROUP", "BY", "HAVING", "ORDER", "ASC", "DESC", "AS",
            "ON", "JOIN", "INNER", "LEFT", "RIGHT", "OUTER", "UNION", "ALL", "AND", "OR", "NOT", "XOR", "EQV", "IMP", "LIKE",
            "BETWEEN", "IN", "IS", "CASE", "WHEN", "THEN", "ELSE", "END", "SET", "VALUES", "INSERT", "INTO", "UPDATE",
            "DELETE", "EXISTS", "TRANSFORM", "PIVOT"}

        ''' <summary>
        ''' Names SQLite found no column for, as Jet reads them: a name given as an alias (AS name) in the same SELECT
        ''' list stands for that item's expression; any other is a parameter, taken in its place among the others (a
        ''' column listed for an INSERT stays). Gives the number of parameters.
        ''' </summary>
        Private Shared Function UnresolvedNames(ByVal nodes As List(Of JetNode), ByVal names As ICollection(Of String), ByVal placeholders As Integer) As Integer
            Dim bParams As Boolean
            For Each sName As String In names
                If Not AliasUse(nodes, sName) Then bParams = NameParameters(nodes, sName.Split("."c)) OrElse bParams
            Next
            If Not bParams Then Return placeholders
            placeholders = 0
            Renumber(nodes, placeholders)
            Return placeholders
        End Function

        ''' <summary>nodes(i) names name, unqualified, and is not an alias being given (AS name).</summary>
        Private Shared Function IsName(ByVal nodes As List(Of JetNode), ByVal i As Integer, ByVal name As String) As Boolean
            Dim n As JetNode = nodes(i)
            If n.Kind <> JetTok.Word AndAlso n.Kind <> JetTok.Bracket Then Return False
            If Not String.Equals(QueryName(n), name, StringComparison.OrdinalIgnoreCase) Then Return False
            Dim p As Integer = PrevIndex(nodes, i)
            Dim nx As Integer = NextIndex(nodes, i)
            Return Not (p >= 0 AndAlso (nodes(p).IsOp(".") OrElse nodes(p).IsWord("AS"))) AndAlso Not (nx < nodes.Count AndAlso nodes(nx).IsOp("."))
        End Function

        ''' <summary>In a SELECT list that gives the alias name (expr AS name), the other items' uses of name become
        ''' (expr). True when one was found.</summary>
        Private Shared Function AliasUse(ByVal nodes As List(Of JetNode), ByVal name As String) As Boolean
            Dim bDone As Boolean
            For Each g As JetNode In nodes.Where(Function(x) x.Kind = JetTok.Group)
                bDone = AliasUse(g.Items, name) OrElse bDone
            Next
            Dim iSelect As Integer = nodes.FindIndex(Function(x) x.IsWord("SELECT"))
            If iSelect < 0 Then Return bDone
            Dim iEnd As Integer = nodes.FindIndex(iSelect, Function(x) x.IsWord("FROM"))
            If iEnd < 0 Then iEnd = nodes.Count
            ' The aliased item: from the comma (or SELECT [DISTINCT] [TOP n]) before it to AS.
            Dim iStart As Integer = NextIndex(nodes, iSelect)
            While iStart < iEnd AndAlso (nodes(iStart).IsWord("DISTINCT", "DISTINCTROW", "ALL", "TOP") OrElse nodes(iStart).Kind = JetTok.Number AndAlso nodes(PrevIndex(nodes, iStart)).IsWord("TOP"))
                iStart = NextIndex(nodes, iStart)
            End While
            Dim expr As List(Of JetNode) = Nothing
            Dim iItem As Integer = iStart, iAlias As Integer = -1
            For k As Integer = iStart To iEnd - 1
                If nodes(k).IsOp(",") Then iItem = k + 1
                If expr Is Nothing AndAlso (nodes(k).Kind = JetTok.Word OrElse nodes(k).Kind = JetTok.Bracket) AndAlso nodes(PrevIndex(nodes, k)).IsWord("AS") AndAlso
                   String.Equals(QueryName(nodes(k)), name, StringComparison.OrdinalIgnoreCase) Then
                    expr = nodes.GetRange(iItem, PrevIndex(nodes, k) - iItem)
                    iAlias = k
                End If
            Next
            If expr Is Nothing Then Return bDone
            Dim iOwn As Integer = iAlias - expr.Count - 1
            For j As Integer = iStart To iEnd - 1
                If j >= iOwn AndAlso j <= iAlias Then Continue For
                If ReplaceName(nodes, j, name, expr) Then bDone = True
            Next
            Return bDone
        End Function

        ''' <summary>nodes(j), or a use within it, that names name becomes (expr).</summary>
        Private Shared Function ReplaceName(ByVal nodes As List(Of JetNode), ByVal j As Integer, ByVal name As String, ByVal expr As List(Of JetNode)) As Boolean
            If nodes(j).Kind = JetTok.Group Then
                Dim bFound As Boolean
                For k As Integer = 0 To nodes(j).Items.Count - 1
                    bFound = ReplaceName(nodes(j).Items, k, name, expr) OrElse bFound
                Next
                Return bFound
            End If
            If Not IsName(nodes, j, name) Then Return False
            nodes(j) = New JetNode(JetTok.Group, Nothing) With {.Items = Clone(expr)}
            Return True
        End Function

        Private Shared Function Clone(ByVal nodes As List(Of JetNode)) As List(Of JetNode)
            Return nodes.ConvertAll(Function(x) New JetNode(x.Kind, x.Text) With {.Items = If(x.Items Is Nothing, Nothing, Clone(x.Items))})
        End Function

        ''' <summary>The uses of the name (parts: [table.]column) become parameters, but for the columns an INSERT
        ''' lists. True when one was found.</summary>
        Private Shared Function NameParameters(ByVal nodes As List(Of JetNode), ByVal parts As String()) As Boolean
            Dim bFound As Boolean
            For i As Integer = nodes.Count - 1 To 0 Step -1
                Dim p As Integer = PrevIndex(nodes, i)
                If nodes(i).Kind = JetTok.Group Then
                    If Not (p > 0 AndAlso nodes(PrevIndex(nodes, p)).IsWord("INTO")) Then bFound = NameParameters(nodes(i).Items, parts) OrElse bFound
                    Continue For
                End If
                If parts.Length = 1 Then
                    If Not IsName(nodes, i, parts(0)) Then Continue For
                Else
                    If (nodes(i).Kind <> JetTok.Word AndAlso nodes(i).Kind <> JetTok.Bracket) OrElse p < 1 OrElse Not nodes(p).IsOp(".") Then Continue For
                    Dim q As Integer = PrevIndex(nodes, p)
                    If q < 0 OrElse Not String.Equals(QueryName(nodes(i)), parts(1), StringComparison.OrdinalIgnoreCase) OrElse
                       Not String.Equals(QueryName(nodes(q)), parts(0), StringComparison.OrdinalIgnoreCase) Then Continue For
                    nodes.RemoveRange(q, i - q)
                    i = q
                End If
                nodes(i) = New JetNode(JetTok.Param, "")
                bFound = True
            Next
            Return bFound
        End Function

        ''' <summary>The parameters numbered @p1, @p2 ... in the order they stand.</summary>
        Private Shared Sub Renumber(ByVal nodes As List(Of JetNode), ByRef count As Integer, Optional ByVal given As Dictionary(Of String, String) = Nothing)
            If given Is Nothing Then given = New Dictionary(Of String, String)
            For Each n As JetNode In nodes
                If n.Kind = JetTok.Group Then Renumber(n.Items, count, given)
                If n.Kind <> JetTok.Param Then Continue For
                ' A @name used again keeps the one number.
                If n.Text <> "" AndAlso given.ContainsKey(n.Text) Then n.Text = given(n.Text) : Continue For
                count += 1
                If n.Text <> "" Then given(n.Text) = "@p" & count.ToString()
                n.Text = "@p" & count.ToString()
            Next
        End Sub

        ''' <summary>The ORDER BY of a UNION names the columns of its first SELECT (Q1.DateFrom as DateFrom): each
        ''' such name becomes the column's number, which SQLite takes.</summary>
        Private Shared Sub UnionOrderBy(ByVal nodes As List(Of JetNode))
            ' An ORDER BY before a UNION, which Jet takes, goes: the UNION's last one sorts the rows.
            Dim u As Integer = nodes.FindIndex(Function(x) x.IsWord("UNION"))
            Do While u > 0
                Dim o As Integer = nodes.FindLastIndex(u - 1, Function(x) x.IsWord("ORDER"))
                If o > nodes.FindLastIndex(u - 1, Function(x) x.IsWord("SELECT")) Then nodes.RemoveRange(o, u - o) : u = o
                u = nodes.FindIndex(u + 1, Function(x) x.IsWord("UNION"))
            Loop
            Dim iUnion As Integer = nodes.FindLastIndex(Function(x) x.IsWord("UNION"))
            Dim iOrder As Integer = nodes.FindLastIndex(Function(x) x.IsWord("ORDER"))
            Dim iSelect As Integer = nodes.FindIndex(Function(x) x.IsWord("SELECT"))
            If iUnion < 0 OrElse iOrder < iUnion OrElse iSelect < 0 Then Return
            Dim iFrom As Integer = nodes.FindIndex(iSelect, Function(x) x.IsWord("FROM"))
            If iFrom < 0 Then Return
            Dim columns As New List(Of String)
            For Each item As List(Of JetNode) In SplitArgs(nodes.GetRange(iSelect + 1, iFrom - iSelect - 1))
                Dim w As JetNode = item.FindLast(Function(x) x.Kind <> JetTok.Space)
                columns.Add(If(w Is Nothing, "", QueryName(w)))
            Next
            For i As Integer = NextIndex(nodes, NextIndex(nodes, iOrder)) To nodes.Count - 1
                If nodes(i).Kind <> JetTok.Word AndAlso nodes(i).Kind <> JetTok.Bracket OrElse nodes(i).IsWord("ASC", "DESC") Then Continue For
                Dim p As Integer = PrevIndex(nodes, i), nx As Integer = NextIndex(nodes, i)
                If Not (nodes(p).IsOp(",") OrElse nodes(p).IsWord("BY")) OrElse nx < nodes.Count AndAlso Not (nodes(nx).IsOp(",") OrElse nodes(nx).IsOp(";") OrElse nodes(nx).IsWord("ASC", "DESC")) Then Continue For
                Dim sName As String = QueryName(nodes(i))
                Dim k As Integer = columns.FindIndex(Function(c) String.Equals(c, sName, StringComparison.OrdinalIgnoreCase))
                If k >= 0 Then nodes(i) = New JetNode(JetTok.Number, (k + 1).ToString())
            Next
        End Sub

        ''' <summary>Where an operand (a name, literal, parameter, bracket or function call, with its sign) ends; -1
        ''' when none starts at i.</summary>
        Private Shared Function OperandEnd(ByVal nodes As List(Of JetNode), ByVal i As Integer) As Integer
            If i >= nodes.Count Then Return -1
            Dim n As JetNode = nodes(i)
            If n.IsOp("-") OrElse n.IsOp("+") Then Return OperandEnd(nodes, NextIndex(nodes, i))
            If n.Kind = JetTok.Word AndAlso Keywords.Contains(n.Text) OrElse n.Kind = JetTok.Op OrElse n.Kind = JetTok.Space Then Return -1
            Dim e As Integer = i
            Do
                Dim nx As Integer = NextIndex(nodes, e)
                If nx >= nodes.Count Then Exit Do
                If nodes(nx).IsOp(".") AndAlso NextIndex(nodes, nx) < nodes.Count Then
                    e = NextIndex(nodes, nx)
                ElseIf nodes(nx).Kind = JetTok.Group AndAlso nodes(e).Kind = JetTok.Word Then
                    e = nx
                    Exit Do
                Else
                    Exit Do
                End If
            Loop
            Return e
        End Function

        ''' <summary>Where a term (operands joined by * / \ Mod ^) ends; -1 when none starts at i.</summary>
        Private Shared Function TermEnd(ByVal nodes As List(Of JetNode), ByVal i As Integer) As Integer
            Dim e As Integer = OperandEnd(nodes, i)
            Dim nx As Integer = If(e < 0, nodes.Count, NextIndex(nodes, e))
            While nx < nodes.Count AndAlso nodes(nx).Kind = JetTok.Op AndAlso "*/\%^".Contains(nodes(nx).Text) AndAlso nodes(nx).Text.Length = 1
                Dim oe As Integer = OperandEnd(nodes, NextIndex(nodes, nx))
                If oe < 0 Then Exit While
                e = oe
                nx = NextIndex(nodes, e)
            End While
            Return e
        End Function

        ''' <summary>a + b as Jet reads it: text and text joined, else a sum (Null gives Null). Each sum of the level
        ''' becomes jet_plus calls, left to right.</summary>
        Private Shared Sub Addition(ByVal nodes As List(Of JetNode))
            Dim i As Integer = 0
            While i < nodes.Count
                Dim e As Integer = TermEnd(nodes, i)
                If e < 0 Then i += 1 : Continue While
                Dim sExpr As String = Render(nodes.GetRange(i, e - i + 1))
                Dim bPlus As Boolean
                Dim nx As Integer = NextIndex(nodes, e)
                While nx < nodes.Count AndAlso (nodes(nx).IsOp("+") OrElse nodes(nx).IsOp("-"))
                    Dim t As Integer = NextIndex(nodes, nx)
                    Dim te As Integer = TermEnd(nodes, t)
                    If te < 0 Then Exit While
                    Dim sTerm As String = Render(nodes.GetRange(t, te - t + 1))
                    If nodes(nx).IsOp("+") Then sExpr = "jet_plus(" & sExpr & ", " & sTerm & ")" : bPlus = True Else sExpr = "(" & sExpr & " - " & sTerm & ")"
                    e = te
                    nx = NextIndex(nodes, e)
                End While
                If bPlus Then
                    nodes.RemoveRange(i, e - i + 1)
                    nodes.Insert(i, New JetNode(JetTok.Raw, sExpr))
                    bPlus = False
                    e = i
                End If
                i = e + 1
            End While
        End Sub

        ''' <summary>A parameter an INSERT's VALUES or an UPDATE's SET writes into a Date/Time column is stored as the date
        ''' Jet makes of it (jet_cdate: text read as Jet reads a date); text that is no date stays as it is.</summary>
        Private Shared Sub DateWrites(ByVal nodes As List(Of JetNode), ByVal query As Func(Of String, List(Of Object)))
            Dim w As List(Of JetNode) = Words(nodes, 4)
            Dim bInsert As Boolean = w.Count = 4 AndAlso w(0).IsWord("INSERT") AndAlso w(3).Kind = JetTok.Group
            If Not bInsert AndAlso Not (w.Count = 4 AndAlso w(0).IsWord("UPDATE") AndAlso w(2).IsWord("SET")) Then Return
            Dim columns As New List(Of List(Of JetNode)), values As New List(Of List(Of JetNode))
            If bInsert Then
                Dim v As Integer = nodes.FindIndex(Function(x) x.IsWord("VALUES"))
                If v < 0 OrElse NextIndex(nodes, v) >= nodes.Count Then Return
                columns = SplitArgs(w(3).Items)
                values = SplitArgs(nodes(NextIndex(nodes, v)).Items)
            Else
                Dim iSet As Integer = nodes.IndexOf(w(2)), iWhere As Integer = nodes.FindIndex(Function(x) x.IsWord("WHERE"))
                For Each a As List(Of JetNode) In SplitArgs(nodes.GetRange(iSet + 1, If(iWhere < 0, nodes.Count, iWhere) - iSet - 1))
                    Dim e As Integer = a.FindIndex(Function(x) x.IsOp("="))
                    If e > 0 Then columns.Add(a.GetRange(0, e)) : values.Add(a.GetRange(e + 1, a.Count - e - 1))
                Next
            End If
            Dim dates As List(Of Object) = query("SELECT lower(name) FROM pragma_table_info('" & w(If(bInsert, 2, 1)).Text.Trim("["c, "]"c, "`"c).Replace("'", "''") &
                                                 "') WHERE upper(type) IN ('DATETIME', 'DATE', 'TIME', 'TIMESTAMP', 'SMALLDATETIME')")
            For k As Integer = 0 To Math.Min(columns.Count, values.Count) - 1
                Dim c As List(Of JetNode) = Words(columns(k), 2), x As List(Of JetNode) = Words(values(k), 2)
                If c.Count = 1 AndAlso x.Count = 1 AndAlso x(0).Kind = JetTok.Param AndAlso dates.Contains(c(0).Text.Trim("["c, "]"c, "`"c).ToLowerInvariant()) Then
                    x(0).Text = "coalesce(jet_cdate(" & x(0).Text & "), " & x(0).Text & ")"
                    x(0).Kind = JetTok.Raw
                End If
            Next
        End Sub

        ''' <summary>A parameter compared with a column (col op ? or ? op col) is read as a date where the column holds
        ''' one, as Jet converts a text parameter to the date column's type: jet_datearg.</summary>
        Private Shared Sub DateParameters(ByVal nodes As List(Of JetNode))
            Dim cmp As String() = {"=", "<>", "<", ">", "<=", ">="}
            For i As Integer = 0 To nodes.Count - 1
                If nodes(i).Kind <> JetTok.Param Then Continue For
                Dim p As Integer = PrevIndex(nodes, i), nx As Integer = NextIndex(nodes, i)
                Dim sColumn As String = Nothing
                If p > 0 AndAlso nodes(p).Kind = JetTok.Op AndAlso cmp.Contains(nodes(p).Text) AndAlso Not (nx < nodes.Count AndAlso nodes(nx).Kind = JetTok.Op AndAlso "+-*/&".Contains(nodes(nx).Text)) Then
                    Dim e As Integer = PrevIndex(nodes, p), s As Integer = e
                    While s >= 2 AndAlso nodes(s - 1).IsOp(".")
                        s -= 2
                    End While
                    Dim b As Integer = PrevIndex(nodes, s)
                    If ColumnAt(nodes, s, e) AndAlso Not (b >= 0 AndAlso nodes(b).Kind = JetTok.Op AndAlso "+-*/&.".Contains(nodes(b).Text)) Then sColumn = Render(nodes.GetRange(s, e - s + 1))
                ElseIf nx < nodes.Count AndAlso nodes(nx).Kind = JetTok.Op AndAlso cmp.Contains(nodes(nx).Text) AndAlso Not (p >= 0 AndAlso nodes(p).Kind = JetTok.Op AndAlso "+-*/&".Contains(nodes(p).Text)) Then
                    Dim s As Integer = NextIndex(nodes, nx), e As Integer = OperandEnd(nodes, s)
                    Dim a As Integer = If(e < 0, nodes.Count, NextIndex(nodes, e))
                    If e >= 0 AndAlso ColumnAt(nodes, s, e) AndAlso Not (a < nodes.Count AndAlso nodes(a).Kind = JetTok.Op AndAlso "+-*/&".Contains(nodes(a).Text)) Then sColumn = Render(nodes.GetRange(s, e - s + 1))
                End If
                If sColumn IsNot Nothing Then nodes(i) = New JetNode(JetTok.Raw, "jet_datearg(" & sColumn & ", " & nodes(i).Text & ")")
            Next
        End Sub

        ''' <summary>nodes(s..e) is a column's name, [table.]column.</summary>
        Private Shared Function ColumnAt(ByVal nodes As List(Of JetNode), ByVal s As Integer, ByVal e As Integer) As Boolean
            If s < 0 OrElse e < s Then Return False
            For k As Integer = s To e
                Dim n As JetNode = nodes(k)
                If (k - s) Mod 2 = 1 Then
                    If Not n.IsOp(".") Then Return False
                ElseIf Not (n.Kind = JetTok.Bracket OrElse n.Kind = JetTok.Word AndAlso Not Keywords.Contains(n.Text)) Then
                    Return False
                End If
            Next
            Return True
        End Function

        ''' <summary>SELECT [DISTINCT] TOP n ... becomes SELECT [DISTINCT] ... LIMIT n, at the end of the
        ''' same level.</summary>
        Private Shared Sub Top(ByVal nodes As List(Of JetNode))
            Dim i As Integer = -1
            While i + 1 < nodes.Count
                i += 1
                If Not nodes(i).IsWord("SELECT") Then Continue While
                Dim t As Integer = NextIndex(nodes, i)
                If t < nodes.Count AndAlso nodes(t).IsWord("DISTINCT", "ALL") Then t = NextIndex(nodes, t)
                If t >= nodes.Count OrElse Not nodes(t).IsWord("TOP") Then Continue While
                Dim n As Integer = NextIndex(nodes, t)
                If n >= nodes.Count OrElse nodes(n).Kind <> JetTok.Number Then Continue While
                Dim sLimit As String = nodes(n).Text
                Dim e As Integer = n
                Dim pc As Integer = NextIndex(nodes, n)
                If pc < nodes.Count AndAlso nodes(pc).IsWord("PERCENT") Then e = pc : sLimit = Nothing
                nodes.RemoveRange(t, e - t + 1)
                If sLimit Is Nothing Then Continue While
                Dim k As Integer = nodes.Count
                While k > 0 AndAlso (nodes(k - 1).Kind = JetTok.Space OrElse nodes(k - 1).IsOp(";"))
                    k -= 1
                End While
                nodes.Insert(k, New JetNode(JetTok.Raw, " LIMIT " & sLimit))
            End While
        End Sub

        ''' <summary>a &amp; b: text joined with Null taken as "" and a date as Jet's text of it (jet_cstr).</summary>
        Private Shared Sub Concatenation(ByVal nodes As List(Of JetNode))
            Dim i As Integer = 0
            While i < nodes.Count
                If Not nodes(i).IsOp("&") Then i += 1 : Continue While
                Dim a As Integer = PrevIndex(nodes, i)
                Dim b As Integer = NextIndex(nodes, i)
                If a < 0 OrElse b >= nodes.Count Then i += 1 : Continue While
                ' Left operand: a group may belong to a function name; a name may be qualified.
                If nodes(a).Kind = JetTok.Group Then
                    Dim f As Integer = PrevIndex(nodes, a)
                    If f >= 0 AndAlso nodes(f).Kind = JetTok.Word Then a = f
                End If
                While a >= 2 AndAlso nodes(a - 1).IsOp(".")
                    a -= 2
                End While
                ' Right operand.
                Dim e As Integer = b
                If nodes(b).IsOp("-") OrElse nodes(b).IsOp("+") Then e = NextIndex(nodes, b)
                While e + 2 < nodes.Count AndAlso nodes(e + 1).IsOp(".")
                    e += 2
                End While
                Dim g As Integer = NextIndex(nodes, e)
                If nodes(e).Kind = JetTok.Word AndAlso g < nodes.Count AndAlso nodes(g).Kind = JetTok.Group Then e = g
                Dim sLeft As String = Render(nodes.GetRange(a, PrevIndex(nodes, i) - a + 1))
                Dim sRight As String = Render(nodes.GetRange(b, e - b + 1))
                nodes.RemoveRange(a, e - a + 1)
                nodes.Insert(a, New JetNode(JetTok.Raw, "(ifnull(jet_cstr(" & sLeft & "),'') || ifnull(jet_cstr(" & sRight & "),''))"))
                i = a + 1
            End While
        End Sub

        ''' <summary>TRANSFORM agg(x) SELECT ... GROUP BY ... PIVOT p, Jet's crosstab: after the columns
        ''' selected, one column per value of p in order (named by it), each agg(x) over its rows.</summary>
        Private Shared Function Crosstab(ByVal nodes As List(Of JetNode), ByVal query As Func(Of String, List(Of Object))) As List(Of JetNode)
            Dim iSelect As Integer = nodes.FindIndex(Function(x) x.IsWord("SELECT"))
            Dim iFrom As Integer = nodes.FindIndex(Math.Max(iSelect, 0), Function(x) x.IsWord("FROM"))
            Dim iGroup As Integer = nodes.FindIndex(Math.Max(iSelect, 0), Function(x) x.IsWord("GROUP"))
            Dim iPivot As Integer = nodes.FindIndex(Math.Max(iSelect, 0), Function(x) x.IsWord("PIVOT"))
            If iSelect < 0 OrElse iFrom < 0 OrElse iGroup < iFrom OrElse iPivot < iGroup Then Return nodes
            Dim agg As List(Of JetNode) = Words(nodes.GetRange(1, iSelect - 1), 2)
            If agg.Count < 2 OrElse agg(1).Kind <> JetTok.Group Then Return nodes
            Dim sPivot As String = Render(nodes.GetRange(iPivot + 1, nodes.Count - iPivot - 1)).Trim().TrimEnd(";"c)
            Dim sb As New StringBuilder(Render(nodes.GetRange(iSelect, iFrom - iSelect)).TrimEnd())
            For Each v As Object In query("SELECT DISTINCT " & sPivot & " " & Render(nodes.GetRange(iFrom, iGroup - iFrom)) & " ORDER BY 1")
                Dim bNull As Boolean = TypeOf v Is DBNull
                Dim sValue As String = If(bNull, "<>", Convert.ToString(v, CultureInfo.InvariantCulture))
                Dim sTest As String = If(bNull, "IS NULL", "= " & If(TypeOf v Is String, "'" & sValue.Replace("'", "''") & "'", sValue))
                sb.Append(", " & agg(0).Text & "(CASE WHEN (" & sPivot & ") " & sTest & " THEN (" & Render(agg(1).Items) & ") END) AS [" & sValue.Replace("]", ")") & "]")
            Next
            sb.Append(" " & Render(nodes.GetRange(iFrom, iPivot - iFrom)))
            Return New List(Of JetNode) From {New JetNode(JetTok.Raw, sb.ToString())}
        End Function

        ''' <summary>DELETE [DISTINCTROW] [t.*|*] FROM ...: SQLite deletes from one table, so a join
        ''' picks the rows by rowid.</summary>
        Private Shared Function DeleteJoin(ByVal nodes As List(Of JetNode)) As List(Of JetNode)
            Dim iFrom As Integer = nodes.FindIndex(Function(x) x.IsWord("FROM"))
            If iFrom < 0 Then Return nodes
            Dim target As String = Nothing
            For k As Integer = 1 To iFrom - 1
                If nodes(k).IsOp(".") AndAlso k > 0 Then target = nodes(k - 1).Text
            Next
            Dim rest As List(Of JetNode) = nodes.GetRange(iFrom + 1, nodes.Count - iFrom - 1)
            Dim bJoin As Boolean = rest.Exists(Function(x) x.IsWord("JOIN") OrElse x.Kind = JetTok.Group AndAlso Words(x.Items, 1).Count > 0 AndAlso Words(x.Items, 1)(0).Kind <> JetTok.Word)
            bJoin = bJoin OrElse rest.Exists(Function(x) x.Kind = JetTok.Group AndAlso x.Items.Exists(Function(y) y.IsWord("JOIN")))
            ' DELETE FROM t x WHERE ...: SQLite wants AS before the alias.
            Dim w As List(Of JetNode) = Words(rest, 2)
            If w.Count = 2 AndAlso w(1).Kind = JetTok.Word AndAlso Not w(1).IsWord("WHERE", "AS", "LEFT", "RIGHT", "INNER", "JOIN") Then rest.Insert(rest.IndexOf(w(1)), New JetNode(JetTok.Raw, "AS "))
            Dim sRest As String = Render(rest)
            If Not bJoin Then Return New List(Of JetNode) From {New JetNode(JetTok.Raw, "DELETE FROM" & sRest)}
            If target Is Nothing Then target = Words(rest, 1)(0).ToString()
            Return New List(Of JetNode) From {New JetNode(JetTok.Raw, "DELETE FROM " & target & " WHERE rowid IN (SELECT " & target & ".rowid FROM" & sRest & ")")}
        End Function

        ''' <summary>UPDATE (a INNER JOIN b ON c) ... SET ... WHERE w becomes UPDATE a SET ... FROM b ...
        ''' WHERE c AND w (an outer join updates only the rows that match). SQLite updates one table,
        ''' named here by the first qualified column set, and names its columns without qualifier.</summary>
        Private Shared Function UpdateJoin(ByVal nodes As List(Of JetNode)) As List(Of JetNode)
            Dim iSet As Integer = nodes.FindIndex(Function(x) x.IsWord("SET"))
            If iSet < 0 Then Return nodes
            Dim spec As New List(Of JetNode)
            Flatten(nodes.GetRange(1, iSet - 1), spec)
            ' spec: t1 [AS a1] INNER JOIN t2 [AS a2] ON c2 INNER JOIN t3 ON c3 ...
            Dim tables As New List(Of String), conds As New List(Of String)
            Dim cur As New StringBuilder
            Dim bOn As Boolean
            For Each x As JetNode In spec
                If x.IsWord("INNER", "LEFT", "RIGHT", "OUTER", "JOIN", "ON") Then
                    If x.IsWord("ON") Then
                        tables.Add(cur.ToString().Trim()) : cur.Clear() : bOn = True
                    ElseIf cur.ToString().Trim() <> "" Then
                        If bOn Then conds.Add("(" & cur.ToString().Trim() & ")") Else tables.Add(cur.ToString().Trim())
                        cur.Clear() : bOn = False
                    End If
                Else
                    cur.Append(x.ToString())
                End If
            Next
            If cur.ToString().Trim() <> "" Then
                If bOn Then conds.Add("(" & cur.ToString().Trim() & ")") Else tables.Add(cur.ToString().Trim())
            End If
            Dim iWhere As Integer = nodes.FindIndex(iSet, Function(x) x.IsWord("WHERE"))
            Dim setPart As List(Of JetNode) = nodes.GetRange(iSet + 1, If(iWhere < 0, nodes.Count, iWhere) - iSet - 1)
            Dim setList As List(Of List(Of JetNode)) = SplitArgs(setPart)
            ' The table updated: the one the first qualified column set names, else the first.
            Dim iTarget As Integer = 0
            Dim q As List(Of JetNode) = setList.Select(Function(a) Words(a, 2)).FirstOrDefault(Function(w) w.Count = 2 AndAlso w(1).IsOp("."))
            If q IsNot Nothing Then iTarget = Math.Max(0, tables.FindIndex(Function(t) Array.Exists(t.Split(" "c), Function(n) String.Equals(n.Trim("["c, "]"c, "`"c), q(0).Text.Trim("["c, "]"c, "`"c), StringComparison.OrdinalIgnoreCase))))
            Dim parts As String() = tables(iTarget).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            Dim first As String = If(parts.Length = 2, parts(0) & " AS " & parts(1), tables(iTarget))
            tables.RemoveAt(iTarget)
            Dim names As New List(Of String) From {parts(0).Trim("["c, "]"c, "`"c), parts(parts.Length - 1).Trim("["c, "]"c, "`"c)}
            Dim assigns As New List(Of String)
            For Each a As List(Of JetNode) In setList
                Dim w As List(Of JetNode) = Words(a, 3)
                If w.Count = 3 AndAlso w(1).IsOp(".") AndAlso names.Exists(Function(nm) String.Equals(nm, w(0).Text.Trim("["c, "]"c, "`"c), StringComparison.OrdinalIgnoreCase)) Then
                    a.RemoveRange(a.IndexOf(w(0)), a.IndexOf(w(1)) - a.IndexOf(w(0)) + 1)
                End If
                assigns.Add(Render(a).Trim())
            Next
            Dim sWhere As String = String.Join(" AND ", conds)
            If iWhere >= 0 Then
                Dim sCond As String = Render(nodes.GetRange(iWhere + 1, nodes.Count - iWhere - 1)).Trim()
                sWhere = If(sWhere = "", sCond, sWhere & " AND (" & sCond.TrimEnd(";"c) & ")")
            End If
            Dim sFrom As String = If(tables.Count > 0, " FROM " & String.Join(", ", tables), "")
            Return New List(Of JetNode) From {New JetNode(JetTok.Raw, "UPDATE " & first & " SET " & String.Join(", ", assigns) & sFrom & If(sWhere = "", "", " WHERE " & sWhere))}
        End Function

        ''' <summary>The join structure without its grouping parentheses (ON conditions keep theirs).</summary>
        Private Shared Sub Flatten(ByVal src As List(Of JetNode), ByVal dst As List(Of JetNode))
            For Each x As JetNode In src
                If x.Kind = JetTok.Group AndAlso x.Items.Exists(Function(y) y.IsWord("JOIN")) Then
                    Flatten(x.Items, dst)
                Else
                    dst.Add(x)
                End If
            Next
        End Sub

        ''' <summary>CREATE TABLE t (column definitions ...).</summary>
        Private Shared Sub CreateTable(ByVal nodes As List(Of JetNode))
            Dim g As JetNode = nodes.Find(Function(x) x.Kind = JetTok.Group)
            If g Is Nothing Then Return
            Dim defs As New List(Of String)
            For Each d As List(Of JetNode) In SplitArgs(g.Items)
                defs.Add(ColumnDef(d))
            Next
            g.Items = New List(Of JetNode) From {New JetNode(JetTok.Raw, String.Join(", ", defs))}
        End Sub

        ''' <summary>ALTER TABLE t ADD [COLUMN] def is translated; ALTER COLUMN and constraints have
        ''' nothing to do in SQLite (its columns take any size): False.</summary>
        Private Shared Function AlterTable(ByVal nodes As List(Of JetNode)) As Boolean
            Dim w As List(Of JetNode) = Words(nodes, 6)
            If w.Count < 5 Then Return True
            If w(3).IsWord("ALTER") Then Return False
            If Not w(3).IsWord("ADD") Then Return True
            If w(4).IsWord("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN") Then Return False
            Dim iDef As Integer = nodes.IndexOf(w(If(w(4).IsWord("COLUMN"), 5, 4)))
            Dim sDef As String = ColumnDef(nodes.GetRange(iDef, nodes.Count - iDef))
            nodes.RemoveRange(iDef, nodes.Count - iDef)
            nodes.Add(New JetNode(JetTok.Raw, sDef))
            Return True
        End Function

        ''' <summary>One column definition: name, Jet type, rest.</summary>
        Private Shared Function ColumnDef(ByVal d As List(Of JetNode)) As String
            Dim w As List(Of JetNode) = Words(d, 2)
            If w.Count < 2 OrElse w(0).IsWord("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN") Then Return Render(d).Trim()
            Dim iType As Integer = d.IndexOf(w(1))
            Dim sType As String = w(1).Text.ToUpperInvariant()
            Dim iRest As Integer = iType + 1
            Dim sSize As String = ""
            Dim nx As Integer = NextIndex(d, iType)
            If nx < d.Count AndAlso d(nx).Kind = JetTok.Group Then sSize = d(nx).ToString() : iRest = nx + 1
            Dim rest As List(Of JetNode) = d.GetRange(iRest, d.Count - iRest)
            Dim wr As List(Of JetNode) = Words(rest, 2)
            If wr.Count > 0 AndAlso wr(0).IsWord("IDENTITY") Then
                sType = "COUNTER"
                Dim ig As Integer = NextIndex(rest, rest.IndexOf(wr(0)))
                rest.RemoveRange(0, If(ig < rest.Count AndAlso rest(ig).Kind = JetTok.Group, ig + 1, rest.IndexOf(wr(0)) + 1))
            End If
            Dim sRest As String = Render(rest)
            Dim sNew As String
            Select Case sType
                Case "COUNTER", "AUTOINCREMENT"
                    sNew = "INTEGER PRIMARY KEY AUTOINCREMENT"
                    sRest = Regex.Replace(sRest, "(?i)(CONSTRAINT\s+\S+\s+)?PRIMARY\s+KEY|NOT\s+NULL", "")
                Case "TEXT", "VARCHAR", "NVARCHAR", "CHAR", "NCHAR", "CHARACTER", "STRING", "ALPHANUMERIC"
                    sNew = w(1).Text & sSize & " COLLATE NOCASE"
                Case "MEMO", "LONGTEXT", "LONGCHAR", "NOTE", "NTEXT"
                    sNew = "LONGTEXT COLLATE NOCASE"
                Case "YESNO", "BIT", "LOGICAL", "LOGICAL1", "BOOLEAN"
                    sRest = Regex.Replace(sRest, "(?i)NOT\s+NULL", "")
                    sNew = w(1).Text & " NOT NULL ON CONFLICT REPLACE" & If(Regex.IsMatch(sRest, "(?i)\bDEFAULT\b"), "", " DEFAULT 0")
                Case Else
                    sNew = w(1).Text & sSize
            End Select
            Return (Render(d.GetRange(0, iType)) & sNew & sRest).Trim()
        End Function

#End Region

    End Class

End Namespace
