' Stand-in for the Access (Jet 4.0) database engine: the VBA functions Jet SQL may call (Format,
' Year, DateAdd, DateDiff, Mid, Val, CLng ...), as SQLite functions named jet_<name> (JetSql renames the
' calls). Dates travel as 'yyyy-MM-dd HH:mm:ss' text, True as -1; a Null argument gives Null.
Imports System.Globalization
Imports System.Text
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend NotInheritable Class JetFunctions

        Private Sub New()
        End Sub

        Private Shared s_Registered As Boolean

        ''' <summary>Registers the jet_* functions for every SQLite connection opened after this.</summary>
        Public Shared Sub Register()
            If s_Registered Then Return
            SyncLock GetType(JetFunctions)
                If s_Registered Then Return
                For Each t As Type In GetType(JetFunctions).Assembly.GetTypes()
                    If t.IsSubclassOf(GetType(SqliteFunction)) AndAlso t.Namespace = GetType(JetFunctions).Namespace AndAlso t.Name.StartsWith("Jet") Then
                        SqliteFunction.RegisterFunction(t)
                    End If
                Next
                s_Registered = True
            End SyncLock
        End Sub

        Private Shared Function Text(ByVal o As Object) As String
            If TypeOf o Is String Then Return CStr(o)
            If TypeOf o Is Byte() Then Return Encoding.UTF8.GetString(DirectCast(o, Byte()))
            Return Convert.ToString(o, CultureInfo.InvariantCulture)
        End Function

        Private Shared Function ToDate(ByVal o As Object) As Date
            If TypeOf o Is String Then Return JetSql.ParseDate(CStr(o))
            If TypeOf o Is Date Then Return CDate(o)
            Return Date.FromOADate(Convert.ToDouble(o, CultureInfo.InvariantCulture))
        End Function

        ''' <summary>VBA date format letters as .NET ones: m is month unless it follows h or comes
        ''' before s, n is minute.</summary>
        Private Shared Function DateFormat(ByVal f As String) As String
            Dim sb As New StringBuilder
            Dim bAmPm As Boolean = f.IndexOf("AM/PM", StringComparison.OrdinalIgnoreCase) >= 0
            Dim lastLetter As Char = " "c
            Dim i As Integer = 0
            While i < f.Length
                Dim c As Char = f(i)
                Dim j As Integer = i
                While j < f.Length AndAlso Char.ToLowerInvariant(f(j)) = Char.ToLowerInvariant(c)
                    j += 1
                End While
                Dim run As String = f.Substring(i, j - i)
                Select Case Char.ToLowerInvariant(c)
                    Case "m"c
                        Dim k As Integer = j
                        While k < f.Length AndAlso Not Char.IsLetter(f(k))
                            k += 1
                        End While
                        Dim bMinute As Boolean = run.Length <= 2 AndAlso (lastLetter = "h"c OrElse (k < f.Length AndAlso Char.ToLowerInvariant(f(k)) = "s"c))
                        sb.Append(If(bMinute, New String("m"c, run.Length), New String("M"c, run.Length)))
                    Case "n"c : sb.Append(New String("m"c, run.Length))
                    Case "h"c : sb.Append(New String(If(bAmPm, "h"c, "H"c), run.Length))
                    Case "y"c : sb.Append(If(run.Length <= 2, "yy", "yyyy"))
                    Case "a"c
                        If String.Compare(f, i, "AM/PM", 0, 5, StringComparison.OrdinalIgnoreCase) = 0 Then sb.Append("tt") : j = i + 5 Else sb.Append(run)
                    Case "/"c, ":"c : sb.Append("\" & run)
                    Case Else : sb.Append(run)
                End Select
                If Char.IsLetter(c) Then lastLetter = Char.ToLowerInvariant(c)
                i = j
            End While
            Return sb.ToString()
        End Function

        Private Shared Function Format(ByVal v As Object, ByVal f As String) As String
            If TypeOf v Is String AndAlso Not IsNumeric(v) Then
                Dim d As Date
                If Date.TryParseExact(CStr(v), "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then
                    If f = "" Then Return d.ToString(CultureInfo.CurrentCulture)
                    Dim sNamed As String = Strings.Format(d, f)
                    If Not String.Equals(sNamed, d.ToString(f, CultureInfo.CurrentCulture)) Then Return sNamed
                    Return d.ToString(DateFormat(f), CultureInfo.CurrentCulture)
                End If
                Return CStr(v)
            End If
            If f = "" Then Return Text(v)
            Return Strings.Format(Convert.ToDouble(v, CultureInfo.InvariantCulture), f)
        End Function

        Private Shared Function IsoDate(ByVal s As String) As Boolean
            Dim d As Date
            Return Date.TryParseExact(s, "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture, DateTimeStyles.None, d)
        End Function

        ''' <summary>a + b in Jet: text and text joined; a date (ISO text) and a number, the date so many days on;
        ''' else the sum.</summary>
        Private Shared Function Plus(ByVal x As Object, ByVal y As Object) As Object
            If TypeOf x Is String AndAlso TypeOf y Is String Then Return CStr(x) & CStr(y)
            If TypeOf x Is String AndAlso Not IsNumeric(x) Then Return JetSql.ToIso(ToDate(x).AddDays(Convert.ToDouble(y, CultureInfo.InvariantCulture)))
            If TypeOf y Is String AndAlso Not IsNumeric(y) Then Return JetSql.ToIso(ToDate(y).AddDays(Convert.ToDouble(x, CultureInfo.InvariantCulture)))
            If TypeOf x Is Long AndAlso TypeOf y Is Long Then Return CLng(x) + CLng(y)
            Return Convert.ToDouble(x, CultureInfo.CurrentCulture) + Convert.ToDouble(y, CultureInfo.CurrentCulture)
        End Function

        Public Shared Function Run(ByVal name As String, ByVal a As Object()) As Object
            Select Case name
                Case "now" : Return JetSql.ToIso(Date.Now)
                Case "date" : Return JetSql.ToIso(Date.Today)
                Case "datearg"
                    ' A text parameter against a date column (dates are kept as ISO text) is read as a date.
                    Dim d As Date
                    If TypeOf a(0) Is String AndAlso TypeOf a(1) Is String AndAlso IsoDate(CStr(a(0))) AndAlso Not IsoDate(CStr(a(1))) AndAlso
                       Date.TryParse(CStr(a(1)), CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return JetSql.ToIso(d)
                    Return a(1)
                Case "isdate"
                    Dim d As Date
                    Return If(TypeOf a(0) Is String AndAlso (Date.TryParse(CStr(a(0)), d) OrElse Date.TryParse(CStr(a(0)), CultureInfo.InvariantCulture, DateTimeStyles.None, d)), -1L, 0L)
            End Select
            For Each o As Object In a
                If o Is Nothing OrElse TypeOf o Is DBNull Then Return DBNull.Value
            Next
            ' A value that can't be converted, such as text given to CLng or CDate or a start
            ' below 1 given to Mid, makes the function return Null here. Jet instead stops the
            ' query with a data type mismatch or overflow error.
            Try
                Select Case name
                    ' Format's optional firstdayofweek and firstweekofyear arguments are ignored
                    ' here, unlike Jet, which uses them for week-based formats.
                    Case "format" : Return Format(a(0), If(a.Length > 1, Text(a(1)), ""))
                    Case "year" : Return CLng(ToDate(a(0)).Year)
                    Case "month" : Return CLng(ToDate(a(0)).Month)
                    Case "day" : Return CLng(ToDate(a(0)).Day)
                    Case "dateadd" : Return JetSql.ToIso(DateAndTime.DateAdd(Text(a(0)), Convert.ToDouble(a(1), CultureInfo.InvariantCulture), ToDate(a(2))))
                    ' Any firstdayofweek or firstweekofyear argument after the third is ignored
                    ' here, so the "w" and "ww" intervals always count weeks from Sunday. Jet
                    ' honours those arguments.
                    Case "datediff" : Return DateAndTime.DateDiff(Text(a(0)), ToDate(a(1)), ToDate(a(2)))
                    Case "cdate" : Return JetSql.ToIso(ToDate(a(0)))
                    Case "len" : Return CLng(Text(a(0)).Length)
                    Case "mid" : Return If(a.Length > 2, Strings.Mid(Text(a(0)), CInt(a(1)), CInt(a(2))), Strings.Mid(Text(a(0)), CInt(a(1))))
                    Case "left" : Return Strings.Left(Text(a(0)), CInt(a(1)))
                    Case "right" : Return Strings.Right(Text(a(0)), CInt(a(1)))
                    Case "ucase" : Return Text(a(0)).ToUpper()
                    Case "lcase" : Return Text(a(0)).ToLower()
                    Case "val" : Return Conversion.Val(Text(a(0)))
                    Case "cstr" : Return If(TypeOf a(0) Is String AndAlso IsoDate(CStr(a(0))), CStr(ToDate(a(0))), Text(a(0)))
                    ' CInt is treated the same as CLng here. The rounded result is returned as a
                    ' 64-bit whole number and is never checked against a range. Jet raises an
                    ' overflow error when CInt gets a value outside the 16-bit range or CLng gets
                    ' one outside the 32-bit range.
                    Case "clng", "cint" : Return CLng(Math.Round(Convert.ToDouble(a(0), CultureInfo.InvariantCulture), MidpointRounding.ToEven))
                    Case "plus" : Return Plus(a(0), a(1))
                End Select
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is ArgumentException OrElse TypeOf ex Is OverflowException
                Return DBNull.Value
            End Try
            Return DBNull.Value
        End Function
    End Class

    <SqliteFunction(Name:="jet_format", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetFormat
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args As Object()) As Object
            Return JetFunctions.Run("format", args)
        End Function
    End Class

    <SqliteFunction(Name:="jet_year", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetYear
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args As Object()) As Object
            Return JetFunctions.Run("year", args)
        End Function
    End Class

    <SqliteFunction(Name:="jet_month", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetMonth
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args As Object()) As Object
            Return JetFunctions.Run("month", args)
        End Function
    End Class

    <SqliteFunction(Name:="jet_day", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetDay
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args As Object()) As Object
            Return JetFunctions.Run("day", args)
        End Function
    End Class

    <SqliteFunction(Name:="jet_dateadd", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetDateadd
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args As Object()) As Object
            Return JetFunctions.Run("dateadd", args)
        End Function
    End Class

    <SqliteFunction(Name:="jet_datediff", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetDatediff
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args As Object()) As Object
            Return JetFunctions.Run("datediff", args)
        End Function
    End Class

    <SqliteFunction(Name:="jet_cdate", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetCdate
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args As Object()) As Object
            Return JetFunctions.Run("cdate", args)
        End Function
    End Class

    <SqliteFunction(Name:="jet_now", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetNow
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args As Object()) As Object
            Return JetFunctions.Run("now", args)
        End Function
    End Class

    <SqliteFunction(Name:="jet_date", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetDate
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args As Object()) As Object
            Return JetFunctions.Run("date", args)
        End Function
    End Class

    <SqliteFunction(Name:="jet_len", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetLen
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args As Object()) As Object
            Return JetFunctions.Run("len", args)
        End Function
    End Class

    <SqliteFunction(Name:="jet_mid", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetMid
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args As Object()) As Object
            Return JetFunctions.Run("mid", args)
        End Function
    End Class

    <SqliteFunction(Name:="jet_left", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetLeft
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args As Object()) As Object
            Return JetFunctions.Run("left", args)
        End Function
    End Class

    <SqliteFunction(Name:="jet_right", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetRight
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args As Object()) As Object
            Return JetFunctions.Run("right", args)
        End Function
    End Class

    <SqliteFunction(Name:="jet_ucase", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetUcase
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args As Object()) As Object
            Return JetFunctions.Run("ucase", args)
        End Function
    End Class

    <SqliteFunction(Name:="jet_lcase", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetLcase
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args As Object()) As Object
            Return JetFunctions.Run("lcase", args)
        End Function
    End Class

    <SqliteFunction(Name:="jet_val", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetVal
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args As Object()) As Object
            Return JetFunctions.Run("val", args)
        End Function
    End Class

    <SqliteFunction(Name:="jet_cstr", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetCstr
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args As Object()) As Object
            Return JetFunctions.Run("cstr", args)
        End Function
    End Class

    <SqliteFunction(Name:="jet_clng", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetClng
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args As Object()) As Object
            Return JetFunctions.Run("clng", args)
        End Function
    End Class

    <SqliteFunction(Name:="jet_cint", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetCint
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args As Object()) As Object
            Return JetFunctions.Run("cint", args)
        End Function
    End Class

    <SqliteFunction(Name:="jet_plus", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetPlus
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args As Object()) As Object
            Return JetFunctions.Run("plus", args)
        End Function
    End Class

    <SqliteFunction(Name:="jet_datearg", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetDatearg
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args As Object()) As Object
            Return JetFunctions.Run("datearg", args)
        End Function
    End Class

    <SqliteFunction(Name:="jet_isdate", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetIsdate
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args As Object()) As Object
            Return JetFunctions.Run("isdate", args)
        End Function
    End Class

    ''' <summary>First(x): the value of the first row of the group.</summary>
    <SqliteFunction(Name:="jet_first", Arguments:=1, FuncType:=FunctionType.Aggregate)>
    Friend NotInheritable Class JetFirst
        Inherits SqliteFunction
        Public Overrides Sub [Step](ByVal args As Object(), ByVal stepNumber As Integer, ByRef contextData As Object)
            If contextData Is Nothing Then contextData = New Object() {args(0)}
        End Sub
        Public Overrides Function Final(ByVal contextData As Object) As Object
            Return If(contextData Is Nothing, DBNull.Value, DirectCast(contextData, Object())(0))
        End Function
    End Class

    ''' <summary>Last(x): the value of the last row of the group.</summary>
    <SqliteFunction(Name:="jet_last", Arguments:=1, FuncType:=FunctionType.Aggregate)>
    Friend NotInheritable Class JetLast
        Inherits SqliteFunction
        Public Overrides Sub [Step](ByVal args As Object(), ByVal stepNumber As Integer, ByRef contextData As Object)
            contextData = New Object() {args(0)}
        End Sub
        Public Overrides Function Final(ByVal contextData As Object) As Object
            Return If(contextData Is Nothing, DBNull.Value, DirectCast(contextData, Object())(0))
        End Function
    End Class

End Namespace
