' Stand-in for Microsoft SQL Server for ReturnManagement: a small working replacement behind SQLite.
' Functions.vb: how dates are kept (one sortable text form), SQL Server's types, and the T-SQL
' functions registered in SQLite.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

''' <summary>
''' Keeps every date as one sortable text form, reads SQL Server type declarations and coerces
''' values to them, and registers T-SQL scalar functions in SQLite whose Invoke methods route
''' through these helpers, several wrapped so a failure gives NULL.
''' </summary>
Public Module Dates
    ' Every datetime is stored as this text, so text order is date order.
    Public Const StoreFmt As String = "yyyy-MM-dd HH:mm:ss.fff"
    Public ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private ReadOnly Iso As String() = {"yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyyMMdd"}
    Private ReadOnly Named As String() = {"d-MMM-yyyy", "d-MMM-yy", "d MMM yyyy", "MMM d yyyy", "MMM d yyyy h:mmtt", "d-MMM-yyyy H:mm:ss", "d-MMM-yyyy h:mm:ss tt"}
    Private ReadOnly MonthFirst As String() = Iso.Concat({"M/d/yyyy", "M/d/yyyy H:mm", "M/d/yyyy H:mm:ss", "M/d/yyyy H:mm:ss.FFF", "M/d/yyyy h:mm tt", "M/d/yyyy h:mm:ss tt", "M-d-yyyy", "M.d.yyyy"}).Concat(Named).ToArray()
    Private ReadOnly DayFirst As String() = Iso.Concat({"d/M/yyyy", "d/M/yyyy H:mm", "d/M/yyyy H:mm:ss", "d/M/yyyy h:mm:ss tt", "d-M-yyyy", "d.M.yyyy"}).Concat(Named).ToArray()
    ' The literal forms rewritten to the stored form: 'MM/dd/yyyy' (month first, as SQL Server
    ' reads it), 'dd-MMM-yyyy' and 'yyyy-MM-dd', each with an optional time.
    Private ReadOnly LiteralRx As New Regex("^(\d{1,2}[/.-]\d{1,2}[/.-]\d{4}|\d{1,2}-[A-Za-z]{3}-\d{2,4}|\d{4}-\d{2}-\d{2})([ T]\d{1,2}:\d{2}(:\d{2}(\.\d{1,7})?)?\s*([AaPp][Mm])?)?$")
    Private ReadOnly StoredRx As New Regex("^\d{4}-\d{2}-\d{2} \d{2}:\d{2}:\d{2}\.\d{3}$")
    Public ReadOnly Base As New DateTime(1900, 1, 1)

    Public Function Store(d As DateTime) As String
        Return d.ToString(StoreFmt, Inv)
    End Function

    Public Function IsStored(s As String) As Boolean
        Return StoredRx.IsMatch(s)
    End Function

    Public Function TryParse(s As String, ByRef d As DateTime, Optional dayFirst As Boolean = False) As Boolean
        ' Only these fixed orders are tried; SQL Server's SET DATEFORMAT and language settings,
        ' which change how it reads ambiguous dates, have no effect here.
        Return DateTime.TryParseExact(s.Trim(), If(dayFirst, Dates.DayFirst, MonthFirst), Inv, DateTimeStyles.AllowWhiteSpaces, d)
    End Function

    Public Function LiteralToStore(s As String) As String
        Dim d As DateTime
        If s.Length >= 8 AndAlso s.Length <= 40 AndAlso LiteralRx.IsMatch(s) AndAlso TryParse(s, d) Then Return Store(d)
        Return Nothing
    End Function

    ' A value as a date, the way CAST(x AS datetime) reads it; Nothing for NULL.
    Public Function ToDate(v As Object, Optional dayFirst As Boolean = False) As DateTime?
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
        If TypeOf v Is DateTime Then Return CDate(v)
        If TypeOf v Is String Then
            Dim d As DateTime, s = CStr(v)
            If s.Trim() = "" Then Return Base
            If TryParse(s, d, dayFirst) Then Return d
            Throw New SqlError("Conversion failed when converting date and/or time from character string.")
        End If
        Return Base.AddDays(Convert.ToDouble(v, Inv))
    End Function

    ' CONVERT(varchar, x, style) of a date.
    Public Function Format(d As DateTime, style As Integer) As String
        Select Case style
            Case 1 : Return d.ToString("MM/dd/yy", Inv)
            Case 101 : Return d.ToString("MM/dd/yyyy", Inv)
            Case 3 : Return d.ToString("dd/MM/yy", Inv)
            Case 103 : Return d.ToString("dd/MM/yyyy", Inv)
            Case 104 : Return d.ToString("dd.MM.yyyy", Inv)
            Case 105 : Return d.ToString("dd-MM-yyyy", Inv)
            Case 106 : Return d.ToString("dd MMM yyyy", Inv)
            Case 107 : Return d.ToString("MMM dd, yyyy", Inv)
            Case 108 : Return d.ToString("HH:mm:ss", Inv)
            Case 110 : Return d.ToString("MM-dd-yyyy", Inv)
            Case 111 : Return d.ToString("yyyy/MM/dd", Inv)
            Case 112 : Return d.ToString("yyyyMMdd", Inv)
            Case 120 : Return d.ToString("yyyy-MM-dd HH:mm:ss", Inv)
            Case 121, 23 : Return If(style = 23, d.ToString("yyyy-MM-dd", Inv), Store(d))
            ' Any other style falls back to the 'mon dd yyyy h:miAM' form, whereas SQL Server
            ' raises an error for a style number it does not know.
            Case Else : Return d.ToString("MMM ", Inv) & d.Day.ToString(Inv).PadLeft(2) & d.ToString(" yyyy h:mmtt", Inv)
        End Select
    End Function

    Public Function Part(name As String, d As DateTime) As Long
        Select Case name.ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return d.Year
            Case "quarter", "qq", "q" : Return (d.Month + 2) \ 3
            Case "month", "mm", "m" : Return d.Month
            Case "dayofyear", "dy", "y" : Return d.DayOfYear
            Case "day", "dd", "d" : Return d.Day
            ' Sunday is always 1, matching SQL Server only under its default DATEFIRST of 7; SET
            ' DATEFIRST is not followed.
            Case "weekday", "dw" : Return d.DayOfWeek + 1
            Case "hour", "hh" : Return d.Hour
            Case "minute", "mi", "n" : Return d.Minute
            Case "second", "ss", "s" : Return d.Second
            Case "millisecond", "ms" : Return d.Millisecond
        End Select
        ' Week, microsecond, nanosecond and ISO week end here with an error, though SQL Server's
        ' DATEPART accepts them.
        Throw New SqlError("'" & name & "' is not a recognized datepart option.")
    End Function

    Public Function Add(part As String, n As Long, d As DateTime) As DateTime
        Select Case part.ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return d.AddYears(CInt(n))
            Case "quarter", "qq", "q" : Return d.AddMonths(CInt(n * 3))
            Case "month", "mm", "m" : Return d.AddMonths(CInt(n))
            Case "day", "dd", "d", "dayofyear", "dy", "y", "weekday", "dw" : Return d.AddDays(n)
            Case "week", "wk", "ww" : Return d.AddDays(n * 7)
            Case "hour", "hh" : Return d.AddHours(n)
            Case "minute", "mi", "n" : Return d.AddMinutes(n)
            Case "second", "ss", "s" : Return d.AddSeconds(n)
        End Select
        ' Millisecond and smaller parts also end here, though SQL Server's DATEADD accepts them.
        Throw New SqlError("'" & part & "' is not a recognized dateadd option.")
    End Function

    ' DATEDIFF counts the boundaries crossed between a and b.
    Public Function Diff(part As String, a As DateTime, b As DateTime) As Long
        Select Case part.ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return b.Year - a.Year
            Case "quarter", "qq", "q" : Return (b.Year - a.Year) * 4 + (b.Month - 1) \ 3 - (a.Month - 1) \ 3
            Case "month", "mm", "m" : Return (b.Year - a.Year) * 12 + b.Month - a.Month
            Case "day", "dd", "d", "dayofyear", "dy", "y" : Return CLng((b.Date - a.Date).TotalDays)
            Case "week", "wk", "ww" : Return CLng((b.Date.AddDays(-b.DayOfWeek) - a.Date.AddDays(-a.DayOfWeek)).TotalDays) \ 7
            Case "hour", "hh" : Return CLng(Math.Floor((b - a.Date).TotalHours) - Math.Floor((a - a.Date).TotalHours))
            Case "minute", "mi", "n" : Return CLng(Math.Floor((b - a.Date).TotalMinutes) - Math.Floor((a - a.Date).TotalMinutes))
            Case "second", "ss", "s" : Return CLng(Math.Floor((b - a.Date).TotalSeconds) - Math.Floor((a - a.Date).TotalSeconds))
        End Select
        ' Weekday and millisecond, which SQL Server's DATEDIFF accepts, end here too.
        Throw New SqlError("'" & part & "' is not a recognized datediff option.")
    End Function
End Module

' A SQL Server column or parameter type, read from its declaration ("decimal(18,2)").
Public Class SqlType
    Public Name As String = "nvarchar"   ' the declared base name, lower case
    Public Kind As Char = "s"c           ' i int, b bit, d decimal, f float, t datetime, s string, x binary
    Public Size As Integer = 4           ' bytes of an int or float
    Public Prec As Integer = 18, Scale As Integer = 0
    Public Len As Integer = -1           ' declared length of a string or binary, -1 for max
    Public Plp As Boolean                ' sent in parts (nvarchar(max), varbinary(max))

    Public Shared Function Parse(decl As String) As SqlType
        Dim t As New SqlType
        If String.IsNullOrWhiteSpace(decl) Then Return t
        Dim m = Regex.Match(decl.Trim(), "^\[?([A-Za-z_0-9 ]+?)\]?\s*(\(\s*(-?\w+)\s*(,\s*(\d+)\s*)?\))?$")
        Dim a1 = If(m.Success, m.Groups(3).Value, ""), a2 = If(m.Success, m.Groups(5).Value, "")
        t.Name = If(m.Success, m.Groups(1).Value, decl).Trim().ToLowerInvariant()
        Select Case t.Name
            Case "int", "integer" : t.Name = "int" : t.Kind = "i"c : t.Size = 4
            Case "bigint" : t.Kind = "i"c : t.Size = 8
            Case "smallint" : t.Kind = "i"c : t.Size = 2
            Case "tinyint" : t.Kind = "i"c : t.Size = 1
            Case "bit" : t.Kind = "b"c : t.Size = 1
            Case "decimal", "numeric"
                t.Kind = "d"c
                If a1 <> "" Then t.Prec = CInt(a1)
                t.Scale = If(a2 <> "", CInt(a2), 0)
            Case "money" : t.Kind = "d"c : t.Prec = 19 : t.Scale = 4
            Case "smallmoney" : t.Kind = "d"c : t.Prec = 10 : t.Scale = 4
            Case "float", "double", "real" : t.Kind = "f"c : t.Size = If(t.Name = "real", 4, 8)
            Case "datetime", "smalldatetime", "date", "datetime2", "datetimeoffset", "time" : t.Kind = "t"c : t.Size = 8
            Case "binary", "varbinary", "image", "blob" : t.Kind = "x"c
            Case Else : t.Kind = "s"c
        End Select
        If (t.Kind = "s"c OrElse t.Kind = "x"c) AndAlso a1 <> "" Then
            Dim n As Integer
            t.Len = If(Integer.TryParse(a1, n), n, -1)
        ElseIf t.Kind = "s"c AndAlso (t.Name.EndsWith("char") OrElse t.Name = "sysname") Then
            t.Len = If(t.Name = "sysname", 128, 1)
        End If
        Return t
    End Function

    ' A value as the .NET value of this type (Long, Boolean, Decimal, Double, DateTime, String, Byte()).
    Public Function Coerce(v As Object) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
        Try
            Select Case Kind
                ' Size is not checked, so a value beyond the range of int, smallint or tinyint
                ' passes, where SQL Server raises an overflow error.
                Case "i"c
                    If TypeOf v Is String Then Return Long.Parse(CStr(v).Trim(), NumberStyles.Integer, Inv)
                    If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
                    If TypeOf v Is Double OrElse TypeOf v Is Decimal OrElse TypeOf v Is Single Then Return CLng(Math.Truncate(Convert.ToDecimal(v)))
                    Return Convert.ToInt64(v, Inv)
                Case "b"c
                    If TypeOf v Is String Then
                        Dim s = CStr(v).Trim()
                        If s.Equals("true", StringComparison.OrdinalIgnoreCase) Then Return True
                        If s.Equals("false", StringComparison.OrdinalIgnoreCase) Then Return False
                        Return Double.Parse(s, Inv) <> 0
                    End If
                    Return Convert.ToDouble(v, Inv) <> 0
                Case "d"c
                    Dim d = If(TypeOf v Is String, Decimal.Parse(CStr(v).Trim(), NumberStyles.Float, Inv), Convert.ToDecimal(v, Inv))
                    ' Only the scale is applied; more whole digits than Prec allows are kept,
                    ' where SQL Server raises an arithmetic overflow error.
                    Return Math.Round(d, Scale, MidpointRounding.AwayFromZero)
                Case "f"c
                    Return If(TypeOf v Is String, Double.Parse(CStr(v).Trim(), NumberStyles.Float, Inv), Convert.ToDouble(v, Inv))
                Case "t"c
                    Return ToDate(v).Value
                Case "x"c
                    If TypeOf v Is Byte() Then Return v
                    Return Text.Encoding.UTF8.GetBytes(Convert.ToString(v, Inv))
                ' Len is not applied, so longer text is kept whole, while SQL Server cuts it to
                ' the declared length or rejects it.
                Case Else
                    If TypeOf v Is DateTime Then Return Store(CDate(v))
                    If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
                    If TypeOf v Is Double Then Return CDbl(v).ToString("R", Inv)
                    If TypeOf v Is Byte() Then Return Text.Encoding.UTF8.GetString(CType(v, Byte()))
                    Return Convert.ToString(v, Inv)
            End Select
        Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException OrElse TypeOf ex Is InvalidCastException
            Throw New SqlError("Conversion failed when converting the value '" & Convert.ToString(v, Inv) & "' to data type " & Name & ".")
        End Try
    End Function

    ' A value in the form SQLite keeps it: Long, Double, String or Byte(); dates as stored text.
    Public Shared Function ToDb(v As Object) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
        If TypeOf v Is DateTime Then Return Store(CDate(v))
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        If TypeOf v Is Decimal OrElse TypeOf v Is Single Then Return Convert.ToDouble(v)
        If TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then Return Convert.ToInt64(v)
        If TypeOf v Is Guid Then Return v.ToString()
        Return v
    End Function
End Class

' The T-SQL functions the program's SQL and the database script use, registered in SQLite.
Public Module SqlFunctions
    Public Sub Register()
        For Each t In {GetType(FnGetDate), GetType(FnLen), GetType(FnYear), GetType(FnMonth), GetType(FnDay),
                       GetType(FnDateAdd), GetType(FnDateDiff), GetType(FnDatePart), GetType(FnDateName), GetType(FnServerProperty),
                       GetType(FnToDate), GetType(FnToChar), GetType(FnObjName), GetType(FnTypePart)}
            SqliteFunction.RegisterFunction(t)
        Next
    End Sub

    Friend Function Arg(a As Object(), i As Integer) As Object
        Return If(i < a.Length, a(i), DBNull.Value)
    End Function

    Friend Function IsNull(v As Object) As Boolean
        Return v Is Nothing OrElse TypeOf v Is DBNull
    End Function

    ' SQLite cannot take an exception from a function, so a failed conversion gives NULL.
    Friend Function Safe(f As Func(Of Object)) As Object
        Try
            Return f()
        Catch ex As Exception
            Console.Error.WriteLine("function: " & ex.Message)
            Return DBNull.Value
        End Try
    End Function

    Friend Function DateArg(v As Object) As DateTime?
        Return ToDate(v)
    End Function

    ' CONVERT(varchar, x, style): dates in the style's form, numbers as text.
    Friend Function ToChar(v As Object, style As Integer) As Object
        If IsNull(v) Then Return DBNull.Value
        If TypeOf v Is String AndAlso IsStored(CStr(v)) Then Return Format(ToDate(v).Value, style)
        If TypeOf v Is Double Then Return CDbl(v).ToString("0.0#####", Inv)
        Return Convert.ToString(v, Inv)
    End Function

    ' One part of a declared type for INFORMATION_SCHEMA.COLUMNS: 0 name, 1 character length,
    ' 2 numeric precision, 3 numeric scale.
    Friend Function TypePart(decl As String, part As Integer) As Object
        Dim t = SqlType.Parse(decl)
        Select Case part
            Case 0 : Return t.Name
            Case 1
                If t.Kind = "s"c OrElse t.Kind = "x"c Then Return CLng(If(t.Name.Contains("text") OrElse t.Name = "image", Integer.MaxValue, t.Len))
            Case 2
                If t.Kind = "i"c Then Return CLng({3, 5, 0, 10, 0, 0, 0, 19}(t.Size - 1))
                If t.Kind = "d"c Then Return CLng(t.Prec)
                If t.Kind = "f"c Then Return CLng(If(t.Size = 4, 24, 53))
            Case 3
                If t.Kind = "i"c Then Return 0L
                If t.Kind = "d"c Then Return CLng(t.Scale)
        End Select
        Return DBNull.Value
    End Function
End Module

<SqliteFunction(Name:="GETDATE", Arguments:=0, FuncType:=FunctionType.Scalar)>
Public Class FnGetDate : Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Return Store(DateTime.Now)
    End Function
End Class

<SqliteFunction(Name:="LEN", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FnLen : Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        If IsNull(a(0)) Then Return DBNull.Value
        Return CLng(Convert.ToString(a(0), Inv).TrimEnd(" "c).Length)
    End Function
End Class

<SqliteFunction(Name:="YEAR", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FnYear : Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Return Safe(Function() If(IsNull(a(0)), DBNull.Value, CObj(CLng(DateArg(a(0)).Value.Year))))
    End Function
End Class

<SqliteFunction(Name:="MONTH", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FnMonth : Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Return Safe(Function() If(IsNull(a(0)), DBNull.Value, CObj(CLng(DateArg(a(0)).Value.Month))))
    End Function
End Class

<SqliteFunction(Name:="DAY", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FnDay : Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Return Safe(Function() If(IsNull(a(0)), DBNull.Value, CObj(CLng(DateArg(a(0)).Value.Day))))
    End Function
End Class

<SqliteFunction(Name:="DATEADD", Arguments:=3, FuncType:=FunctionType.Scalar)>
Public Class FnDateAdd : Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Return Safe(Function() If(IsNull(a(1)) OrElse IsNull(a(2)), DBNull.Value,
                                  CObj(Store(Add(CStr(a(0)), Convert.ToInt64(a(1), Inv), DateArg(a(2)).Value)))))
    End Function
End Class

<SqliteFunction(Name:="DATEDIFF", Arguments:=3, FuncType:=FunctionType.Scalar)>
Public Class FnDateDiff : Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Return Safe(Function() If(IsNull(a(1)) OrElse IsNull(a(2)), DBNull.Value,
                                  CObj(Diff(CStr(a(0)), DateArg(a(1)).Value, DateArg(a(2)).Value))))
    End Function
End Class

<SqliteFunction(Name:="DATEPART", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FnDatePart : Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Return Safe(Function() If(IsNull(a(1)), DBNull.Value, CObj(Part(CStr(a(0)), DateArg(a(1)).Value))))
    End Function
End Class

<SqliteFunction(Name:="DATENAME", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FnDateName : Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Return Safe(Function()
                        If IsNull(a(1)) Then Return DBNull.Value
                        Dim p = CStr(a(0)), d = DateArg(a(1)).Value
                        ' Compared case-sensitively, so DATENAME(MONTH, x) gives the month number
                        ' as text, not the name SQL Server returns.
                        If p = "month" OrElse p = "mm" OrElse p = "m" Then Return d.ToString("MMMM", Inv)
                        If p = "weekday" OrElse p = "dw" Then Return d.ToString("dddd", Inv)
                        Return CObj(Part(p, d).ToString(Inv))
                    End Function)
    End Function
End Class

<SqliteFunction(Name:="SERVERPROPERTY", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FnServerProperty : Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Select Case Convert.ToString(a(0), Inv).ToLowerInvariant()
            Case "servername", "machinename" : Return Environment.MachineName
            ' Version and edition are fixed text, where SQL Server reports those of the running
            ' instance.
            Case "productversion" : Return "12.0.2000.8"
            Case "edition" : Return "SQLite stand-in"
        End Select
        Return DBNull.Value
    End Function
End Class

<SqliteFunction(Name:="__todate", Arguments:=-1, FuncType:=FunctionType.Scalar)>
Public Class FnToDate : Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Dim style = If(IsNull(Arg(a, 1)), 0L, Convert.ToInt64(Arg(a, 1), Inv))
        ' Only styles 3, 103, 104 and 105 read the day first; SQL Server's other day-first styles,
        ' such as 4 and 5, read month first here.
        Return Safe(Function() If(IsNull(a(0)), DBNull.Value, CObj(Store(ToDate(a(0), style = 103 OrElse style = 3 OrElse style = 105 OrElse style = 104).Value))))
    End Function
End Class

<SqliteFunction(Name:="__tochar", Arguments:=-1, FuncType:=FunctionType.Scalar)>
Public Class FnToChar : Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Return ToChar(a(0), CInt(If(IsNull(Arg(a, 1)), 0L, Convert.ToInt64(Arg(a, 1), Inv))))
    End Function
End Class

<SqliteFunction(Name:="__objname", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FnObjName : Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        If IsNull(a(0)) Then Return DBNull.Value
        Dim s = Convert.ToString(a(0), Inv)
        Return s.Substring(s.LastIndexOf("."c) + 1).Trim("["c, "]"c, """"c)
    End Function
End Class

<SqliteFunction(Name:="__typepart", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FnTypePart : Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Return TypePart(Convert.ToString(a(0), Inv), CInt(a(1)))
    End Function
End Class
