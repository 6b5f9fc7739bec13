' Stand-in for Microsoft SQL Server for ReturnManagement: a small working replacement behind SQLite.
' Rewrite.vb turns one T-SQL statement into SQLite's dialect: names, TOP, ISNULL, CONVERT/CAST,
' date parts, date literals, the catalog views and @variables (bound later as parameters).
Public Class Rewriter
    Public ReadOnly Vars As New HashSet(Of String)
    Private ReadOnly colType As Func(Of String, String)

    Public Sub New(columnType As Func(Of String, String))
        colType = columnType
    End Sub

    Public Function Run(t As List(Of Tok)) As String
        Return Render(Rw(t))
    End Function

    Private Shared Sub Emit(o As List(Of Tok), text As String, Optional space As Boolean = True)
        Dim k = Tokenize(text)
        If k.Count > 0 Then k(0).Space = space
        o.AddRange(k)
    End Sub

    Private Shared ReadOnly Catalog As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"INFORMATION_SCHEMA.TABLES", "__is_tables"}, {"INFORMATION_SCHEMA.COLUMNS", "__is_columns"},
        {"sys.identity_columns", "__sys_identity_columns"}, {"sys.objects", "__sys_objects"},
        {"sys.tables", "__sys_objects"}, {"sys.procedures", "__sys_objects"}, {"sysobjects", "__sys_objects"}}

    Public Function Rw(t As List(Of Tok)) As List(Of Tok)
        Dim o As New List(Of Tok), limits As New Dictionary(Of Integer, String), depth = 0, i = 0
        While i < t.Count
            Dim k = t(i)
            Dim nx = If(i + 1 < t.Count, t(i + 1), New Tok(TK.Sym, ""))
            ' dbo.X is X; catalog views become the stand-in's own views.
            If k.IsName AndAlso nx.S(".") AndAlso i + 2 < t.Count Then
                If k.Text.Equals("dbo", StringComparison.OrdinalIgnoreCase) Then
                    i += 2 : t(i).Space = k.Space : Continue While
                End If
                Dim full = k.Text & "." & t(i + 2).Text
                If Catalog.ContainsKey(full) Then
                    o.Add(New Tok(TK.Word, Catalog(full), k.Space)) : i += 3 : Continue While
                End If
            End If
            If k.W("sysobjects") Then
                o.Add(New Tok(TK.Word, Catalog("sysobjects"), k.Space)) : i += 1 : Continue While
            End If
            Select Case k.Kind
                Case TK.Var
                    Dim name = k.Text.ToLowerInvariant()
                    Select Case name
                        Case "@@identity" : name = "@__identity"
                        Case "@@rowcount" : name = "@__rowcount"
                        Case "@@trancount" : name = "@__trancount"
                        Case "@@error"
                            ' @@ERROR is always 0 here, while SQL Server gives the error number of
                            ' the statement just run.
                            o.Add(New Tok(TK.Num, "0", k.Space)) : i += 1 : Continue While
                        Case Else
                            ' Other @@ functions, such as @@VERSION or @@SPID, fail here, although
                            ' SQL Server answers them.
                            If name.StartsWith("@@") Then Throw New SqlError("The stand-in does not support " & k.Text & ".")
                    End Select
                    Vars.Add(name.Substring(1))
                    o.Add(New Tok(TK.Var, name, k.Space))
                Case TK.Str
                    Dim d = Dates.LiteralToStore(k.Text)
                    o.Add(If(d Is Nothing, k, New Tok(TK.Str, d, k.Space)))
                Case TK.Sym
                    If k.S("(") Then depth += 1
                    If k.S(")") Then
                        If limits.ContainsKey(depth) Then Emit(o, "LIMIT " & limits(depth)) : limits.Remove(depth)
                        depth -= 1
                    End If
                    ' Only a + beside a string literal becomes ||. SQL Server also joins two
                    ' string columns or variables with +, but SQLite adds those as numbers.
                    If k.S("+") AndAlso ((o.Count > 0 AndAlso o(o.Count - 1).Kind = TK.Str) OrElse nx.Kind = TK.Str) Then
                        o.Add(New Tok(TK.Sym, "||", k.Space))
                    Else
                        o.Add(k)
                    End If
                Case TK.Word
                    If k.W("SELECT") Then
                        o.Add(k) : i += 1
                        If i < t.Count AndAlso t(i).W("DISTINCT", "ALL") Then o.Add(t(i)) : i += 1
                        If i < t.Count AndAlso t(i).W("TOP") Then
                            Dim n As String
                            If t(i + 1).S("(") Then
                                Dim c = CloseOf(t, i + 1)
                                n = "(" & Render(Rw(t.GetRange(i + 2, c - i - 2))) & ")" : i = c + 1
                            Else
                                n = t(i + 1).Text : i += 2
                            End If
                            If i < t.Count AndAlso t(i).W("PERCENT") Then Throw New SqlError("The stand-in does not support TOP ... PERCENT.")
                            limits(depth) = n
                        End If
                        Continue While
                    End If
                    If i = 0 AndAlso k.W("DELETE") AndAlso Not nx.W("FROM") Then
                        o.Add(k) : Emit(o, "FROM") : i += 1 : Continue While
                    End If
                    If i = 0 AndAlso k.W("INSERT") AndAlso Not nx.W("INTO") Then
                        o.Add(k) : Emit(o, "INTO") : i += 1 : Continue While
                    End If
                    If nx.S("(") AndAlso CallOf(t, i, o) Then Continue While
                    o.Add(k)
                Case Else
                    o.Add(k)
            End Select
            i += 1
        End While
        If limits.ContainsKey(0) Then Emit(o, "LIMIT " & limits(0))
        Return o
    End Function

    ' The functions SQLite lacks or spells otherwise. Returns False for any other call.
    Private Function CallOf(t As List(Of Tok), ByRef i As Integer, o As List(Of Tok)) As Boolean
        Dim k = t(i), close = CloseOf(t, i + 1)
        Dim a = SplitArgs(t, i + 2, close)
        Dim R = Function(n As Integer) Render(Rw(a(n)))
        Dim s As String
        Select Case k.U
            Case "ISNULL"
                Need(k, a, 2)
                Dim second = R(1)
                ' ISNULL(datetime column, '') is 1900-01-01, as SQL Server converts '' to the column's type.
                Dim col = a(0)(a(0).Count - 1)
                If second = "''" AndAlso col.IsName AndAlso (a(0).Count = 1 OrElse (a(0).Count = 3 AndAlso a(0)(1).S("."))) AndAlso
                   SqlType.Parse(colType(col.Text)).Kind = "t"c Then second = "'" & Store(Base) & "'"
                s = "IFNULL(" & R(0) & ", " & second & ")"
            Case "CONVERT"
                Need(k, a, 2)
                s = CastTo(a(0), R(1), If(a.Count > 2, R(2), ""))
            Case "CAST"
                Need(k, a, 1)
                Dim asAt = a(0).FindLastIndex(Function(x) x.W("AS"))
                If asAt < 1 Then Throw New SqlError("Incorrect syntax near 'CAST'.")
                s = CastTo(a(0).GetRange(asAt + 1, a(0).Count - asAt - 1), Render(Rw(a(0).GetRange(0, asAt))), "")
            Case "DATEDIFF", "DATEADD", "DATEPART", "DATENAME"
                Need(k, a, 2)
                s = k.U & "('" & a(0)(0).Text.ToLowerInvariant() & "'"
                For n = 1 To a.Count - 1
                    s &= ", " & R(n)
                Next
                s &= ")"
            Case "LEFT" : Need(k, a, 2) : s = "substr(" & R(0) & ", 1, " & R(1) & ")"
            ' RIGHT(x, 0) gives the whole string here, because SQLite's substr with start 0 keeps
            ' all of it, while SQL Server gives ''.
            Case "RIGHT" : Need(k, a, 2) : s = "substr(" & R(0) & ", -(" & R(1) & "))"
            ' A third CHARINDEX argument, the start position, is dropped here; SQL Server starts
            ' the search there.
            Case "CHARINDEX" : Need(k, a, 2) : s = "instr(" & R(1) & ", " & R(0) & ")"
            ' OBJECT_ID gives the object's name here, not the integer that SQL Server gives, and
            ' OBJECT_NAME hands its argument back unchanged to match.
            Case "OBJECT_ID" : Need(k, a, 1) : s = "(SELECT o.name FROM __objects o WHERE o.name = __objname(" & R(0) & "))"
            Case "OBJECT_NAME" : Need(k, a, 1) : s = "(" & R(0) & ")"
            Case "COLUMNPROPERTY"
                Need(k, a, 3)
                s = "(SELECT count(*) FROM __identity ii WHERE ii.tname = (" & R(0) & ") AND ii.cname = (" & R(1) & ") AND lower(" & R(2) & ") = 'isidentity')"
            Case "IDENT_CURRENT" : Need(k, a, 1) : s = "(SELECT seq FROM sqlite_sequence WHERE name = __objname(" & R(0) & "))"
            Case "SCOPE_IDENTITY"
                Vars.Add("__scopeid") : s = "@__scopeid"
            Case Else
                Return False
        End Select
        Emit(o, s, k.Space)
        i = close + 1
        Return True
    End Function

    Private Shared Sub Need(k As Tok, a As List(Of List(Of Tok)), n As Integer)
        If a.Count < n OrElse a.Take(n).Any(Function(x) x.Count = 0) Then
            Throw New SqlError("The " & k.Text & " function requires " & n & " argument(s).")
        End If
    End Sub

    ' CAST(e AS type) and CONVERT(type, e, style) in SQLite's terms.
    Private Shared Function CastTo(typeToks As List(Of Tok), e As String, style As String) As String
        Dim t = SqlType.Parse(Render(typeToks))
        Select Case t.Kind
            Case "t"c : Return "__todate(" & e & If(style <> "", ", " & style, "") & ")"
            Case "i"c, "b"c : Return "CAST(" & e & " AS INTEGER)"
            Case "d"c : Return "ROUND(CAST(" & e & " AS REAL), " & t.Scale & ")"
            Case "f"c : Return "CAST(" & e & " AS REAL)"
            Case "x"c : Return "CAST(" & e & " AS BLOB)"
        End Select
        Dim s = "__tochar(" & e & ", " & If(style <> "", style, "0") & ")"
        ' CAST(x AS varchar) without a length is not cut here (SQL Server cuts it at 30).
        Return If(t.Len > 0 AndAlso typeToks.Any(Function(x) x.S("(")), "substr(" & s & ", 1, " & t.Len & ")", s)
    End Function
End Class
