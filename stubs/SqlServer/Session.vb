' Stand-in for Microsoft SQL Server for ReturnManagement: a small working replacement behind SQLite.
' Session.vb runs T-SQL for one client connection on its own SQLite connection: batches, stored
' procedures (kept as text in the table __procs), sp_executesql, transactions.
Imports System.Threading
Imports Mono.Data.Sqlite

Public Class SqlVar
    Public ReadOnly Type As SqlType
    Public Value As Object = DBNull.Value   ' kept in SQLite's form

    Public Sub New(t As SqlType, Optional v As Object = Nothing)
        Type = t
        SetValue(v)
    End Sub

    Public Sub SetValue(v As Object)
        Dim c = Type.Coerce(v)
        If Type.Kind = "s"c AndAlso Type.Len > 0 AndAlso TypeOf c Is String AndAlso CStr(c).Length > Type.Len Then c = CStr(c).Substring(0, Type.Len)
        Value = SqlType.ToDb(c)
    End Sub
End Class

Public Class Scope
    Public ReadOnly Vars As New Dictionary(Of String, SqlVar)
    Public InProc As Boolean, Returned As Boolean, ReturnValue As Integer
    Public ScopeId As Object = DBNull.Value   ' SCOPE_IDENTITY()
End Class

Public Class RpcArg
    Public Name As String = ""      ' with its @, or "" when given by position
    Public Value As Object = DBNull.Value
    Public Type As SqlType
    Public Output As Boolean, IsDefault As Boolean
    Public Bound As String          ' the variable of the procedure it was bound to
    Public SourceVar As String      ' EXEC ... @x OUTPUT: the caller's variable
End Class

Public Class Column
    Public Name As String, Type As SqlType
End Class

Public Class ProcDef
    Public Class Param
        Public Name As String, Type As SqlType, DefaultToks As List(Of Tok), IsOutput As Boolean
    End Class
    Public Name As String
    Public ReadOnly Params As New List(Of Param)
    Public Body As List(Of Stmt)
    Private Shared ReadOnly Cache As New Dictionary(Of String, ProcDef)

    Public Shared Function [Get](src As String) As ProcDef
        SyncLock Cache
            Dim d As ProcDef = Nothing
            If Not Cache.TryGetValue(src, d) Then d = Parse(src) : Cache(src) = d
            Return d
        End SyncLock
    End Function

    ' CREATE [OR ALTER] PROC[EDURE] name [(] @p type [= default] [OUT[PUT]], ... [)] AS body
    Public Shared Function Parse(src As String) As ProcDef
        Dim t = Tokenize(src), d As New ProcDef, i = 1
        If TokAt(t, i).W("OR") Then i += 2
        i += 1
        d.Name = NameAt(t, i)
        Dim paren = TokAt(t, i).S("(")
        If paren Then i += 1
        While i < t.Count AndAlso Not t(i).W("AS", "WITH") AndAlso Not t(i).S(")")
            If t(i).S(",") Then i += 1 : Continue While
            If t(i).Kind <> TK.Var Then Throw New SqlError("Incorrect syntax near '" & t(i).Text & "' in the parameters of " & d.Name & ".")
            Dim p As New Param With {.Name = t(i).Text}
            i += 1
            If TokAt(t, i).W("AS") Then i += 1
            Dim typeStart = i
            i += 1
            If TokAt(t, i).S("(") Then i = CloseOf(t, i) + 1
            p.Type = SqlType.Parse(Render(t.GetRange(typeStart, i - typeStart)))
            If TokAt(t, i).S("=") Then
                i += 1
                Dim n = If(TokAt(t, i).S("-"), 2, 1)
                p.DefaultToks = t.GetRange(i, n) : i += n
            End If
            If TokAt(t, i).W("OUT", "OUTPUT") Then p.IsOutput = True : i += 1
            If TokAt(t, i).W("READONLY") Then i += 1
            d.Params.Add(p)
        End While
        If TokAt(t, i).S(")") Then i += 1
        If TokAt(t, i).W("WITH") Then
            i += 1
            While i < t.Count AndAlso Not (t(i).W("AS") AndAlso Not t(i - 1).W("EXECUTE", "EXEC"))
                i += 1
            End While
        End If
        If Not TokAt(t, i).W("AS") OrElse i + 1 >= t.Count Then Throw New SqlError("Incorrect syntax in CREATE PROCEDURE " & d.Name & ": AS and a body were expected.")
        d.Body = TSql.Parse(src.Substring(t(i + 1).Pos))
        Return d
    End Function
End Class

Public Class Session
    Public ReadOnly Db As SqliteConnection
    Public Out As New TokenWriter
    Public InTran As Boolean, TranId As Long, NoCount As Boolean
    Public LastIdentity As Object = DBNull.Value, RowCount As Long
    Private Shared SchemaVersion As Integer = 1, NextTran As Long
    Private seenVersion As Integer
    Private colTypes As Dictionary(Of String, String), identTables As HashSet(Of String)

    Private Const Hidden = "m.name NOT LIKE 'sqlite%' AND substr(m.name, 1, 2) <> '__'"
    ' The catalog the program reads (INFORMATION_SCHEMA, sys.*, OBJECT_ID), as views over SQLite's own.
    Private Shared ReadOnly Views As String() = {
        "CREATE TEMP VIEW __objects AS SELECT m.name COLLATE NOCASE AS name, CASE m.type WHEN 'table' THEN 'U' ELSE 'V' END AS type FROM main.sqlite_master m WHERE m.type IN ('table', 'view') AND " & Hidden &
            " UNION ALL SELECT name, 'P' FROM main.__procs",
        "CREATE TEMP VIEW __sys_objects AS SELECT name, name AS object_id, type, type AS xtype FROM __objects",
        "CREATE TEMP VIEW __is_tables AS SELECT 'CMS' AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name AS TABLE_NAME, CASE type WHEN 'U' THEN 'BASE TABLE' ELSE 'VIEW' END AS TABLE_TYPE FROM __objects WHERE type <> 'P'",
        "CREATE TEMP VIEW __is_columns AS SELECT 'CMS' AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, m.name COLLATE NOCASE AS TABLE_NAME, p.name COLLATE NOCASE AS COLUMN_NAME, " &
            "p.cid + 1 AS ORDINAL_POSITION, p.dflt_value AS COLUMN_DEFAULT, CASE WHEN p.""notnull"" THEN 'NO' ELSE 'YES' END AS IS_NULLABLE, " &
            "__typepart(p.type, 0) AS DATA_TYPE, __typepart(p.type, 1) AS CHARACTER_MAXIMUM_LENGTH, __typepart(p.type, 2) AS NUMERIC_PRECISION, " &
            "__typepart(p.type, 3) AS NUMERIC_SCALE, (p.pk > 0 AND upper(p.type) = 'INTEGER' AND m.sql LIKE '%AUTOINCREMENT%') AS IS_IDENTITY " &
            "FROM main.sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type = 'table' AND " & Hidden,
        "CREATE TEMP VIEW __identity AS SELECT TABLE_NAME AS tname, COLUMN_NAME AS cname FROM __is_columns WHERE IS_IDENTITY",
        "CREATE TEMP VIEW __sys_identity_columns AS SELECT tname AS object_id, cname AS name FROM __identity"}

    Public Sub New(file As String)
        Db = New SqliteConnection(ConnString(file))
        Db.Open()
        Exec("PRAGMA busy_timeout = 30000")
        Exec("CREATE TABLE IF NOT EXISTS __procs (name TEXT PRIMARY KEY COLLATE NOCASE, src TEXT NOT NULL)")
        For Each v In Views
            Exec(v)
        Next
    End Sub

    ' Write-ahead log: readers do not wait for a writer. The journal mode is named here because
    ' the provider would otherwise set its default on every open, which needs the file to itself.
    Public Shared Function ConnString(file As String) As String
        Return "Data Source=" & file & ";Version=3;Journal Mode=WAL;Synchronous=Normal;Default Timeout=30"
    End Function

    Public Sub Close()
        Try
            If InTran Then Exec("ROLLBACK")
        Catch
        End Try
        Db.Close()
    End Sub

    Public Sub Exec(sql As String)
        Using cmd = Db.CreateCommand()
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' ---- Requests -------------------------------------------------------------------------

    Public Shared LogRequests As Boolean   ' --log: each batch, call and error on standard error

    Public Sub RunBatch(sql As String)
        If LogRequests Then Console.Error.WriteLine("batch: " & sql.Trim())
        Try
            RunList(TSql.Parse(sql), New Scope)
            Out.Done(&HFD, 0, 0, 0)
        Catch ex As Exception
            Fail(ex, &HFD)
        End Try
    End Sub

    Public Sub RunRpc(name As String, args As List(Of RpcArg), last As Boolean)
        If LogRequests Then Console.Error.WriteLine("call: " & name & " " & String.Join(", ", args.Select(Function(a) a.Name & "=" & Convert.ToString(a.Value, Inv))))
        Try
            Out.ReturnStatus(CallProc(name, args))
            For n = 0 To args.Count - 1
                If args(n).Output Then Out.ReturnValue(n, args(n).Name, args(n).Type, args(n).Value)
            Next
            Out.Done(&HFE, If(last, 0, 1), 0, 0)
        Catch ex As Exception
            Fail(ex, &HFE)
        End Try
    End Sub

    Private Sub Fail(ex As Exception, token As Integer)
        Dim msg = ex.Message
        If TypeOf ex Is SqliteException AndAlso msg.Contains(vbLf) Then msg = msg.Substring(msg.IndexOf(vbLf) + 1).Trim()
        If Not (TypeOf ex Is SqlError OrElse TypeOf ex Is SqliteException) Then Console.Error.WriteLine(ex.ToString())
        If LogRequests Then Console.Error.WriteLine("error: " & msg)
        Out.Error(msg)
        Out.Done(token, 2, 0, 0)
    End Sub

    Public Sub Reset(rollback As Boolean)
        If rollback AndAlso InTran Then
            Exec("ROLLBACK") : InTran = False
        End If
        NoCount = False
    End Sub

    ' ---- Transactions ---------------------------------------------------------------------

    Public Sub BeginTran()
        ' A nested BEGIN TRAN does nothing here, so @@TRANCOUNT stays 1 and the first COMMIT ends
        ' everything. SQL Server counts nesting levels and commits only at the outermost COMMIT.
        If InTran Then Return
        Exec("BEGIN IMMEDIATE")
        InTran = True
        TranId = Interlocked.Increment(NextTran)
        Out.EnvTran(8, TranId)
    End Sub

    Public Sub CommitTran()
        If Not InTran Then Throw New SqlError("The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        Exec("COMMIT")
        InTran = False
        Out.EnvTran(9, TranId)
    End Sub

    Public Sub RollbackTran()
        ' ROLLBACK with no open transaction is silently ignored here, while SQL Server raises an
        ' error that it has no corresponding BEGIN TRANSACTION.
        If Not InTran Then Return
        Exec("ROLLBACK")
        InTran = False
        Out.EnvTran(10, TranId)
    End Sub

    ' ---- Statements -----------------------------------------------------------------------

    Private Sub RunList(list As List(Of Stmt), sc As Scope)
        For Each s In list
            RunStmt(s, sc)
            If sc.Returned Then Exit For
        Next
    End Sub

    Private Sub RunStmt(s As Stmt, sc As Scope)
        Select Case s.Kind
            Case "BLOCK" : RunList(s.Body, sc)
            Case "IF"
                If Truth(s.Toks, sc) Then
                    RunStmt(s.ThenS, sc)
                ElseIf s.ElseS IsNot Nothing Then
                    RunStmt(s.ElseS, sc)
                End If
            Case "WHILE"
                While Not sc.Returned AndAlso Truth(s.Toks, sc)
                    RunStmt(s.ThenS, sc)
                End While
            Case Else : RunSql(s, sc)
        End Select
    End Sub

    Private Sub RunSql(s As Stmt, sc As Scope)
        Dim t = s.Toks, k = t(0)
        Select Case k.U
            Case "SELECT"
                If t.Count > 2 AndAlso t(1).Kind = TK.Var AndAlso t(2).S("=") Then AssignSelect(t, sc) Else Query(t, sc)
            Case "INSERT", "UPDATE", "DELETE" : Dml(t, sc)
            Case "SET"
                If TokAt(t, 1).Kind = TK.Var Then
                    If Not TokAt(t, 2).S("=") Then Throw New SqlError("Incorrect syntax near '" & TokAt(t, 2).Text & "'.")
                    SetVar(sc, t(1), Eval(t.GetRange(3, t.Count - 3), sc))
                ElseIf TokAt(t, 1).W("NOCOUNT") Then
                    NoCount = TokAt(t, 2).W("ON")
                End If   ' other SET options change nothing here
            Case "DECLARE" : DeclareVars(t, sc)
            Case "RETURN"
                If t.Count > 1 Then   ' RETURN NULL returns 0, as in SQL Server
                    Dim v = New SqlType With {.Kind = "i"c}.Coerce(Eval(t.GetRange(1, t.Count - 1), sc))
                    sc.ReturnValue = If(TypeOf v Is DBNull, 0, CInt(v))
                End If
                sc.Returned = True
            ' PRINT sends no informational message here, unlike SQL Server, and USE and GRANT also
            ' change nothing.
            Case "PRINT", "USE", "GRANT"
            Case "BEGIN"
                If Not TokAt(t, 1).W("TRAN", "TRANSACTION") Then Throw New SqlError("Incorrect syntax near 'BEGIN'.")
                BeginTran()
            Case "COMMIT" : CommitTran()
            Case "ROLLBACK" : RollbackTran()
            Case "CREATE", "ALTER" : Ddl(s)
            Case "DROP" : Drop(t)
            Case "TRUNCATE"
                Dim i = 2, name = NameAt(t, i)
                Dml(Tokenize("DELETE FROM """ & name & """"), sc)
                Exec("DELETE FROM sqlite_sequence WHERE name = '" & name.Replace("'", "''") & "'")
            Case "EXEC", "EXECUTE" : ExecStmt(t, 1, sc)
            Case Else
                ' Any other statement that starts with a name runs as a procedure call. SQL Server
                ' allows EXEC to be left out only for the first statement of a batch.
                If Not k.IsName Then Throw New SqlError("Incorrect syntax near '" & k.Text & "'.")
                ExecStmt(t, 0, sc)
        End Select
    End Sub

    Private Function VarOf(sc As Scope, k As Tok) As SqlVar
        Dim v As SqlVar = Nothing
        If Not sc.Vars.TryGetValue(k.Text.TrimStart("@"c).ToLowerInvariant(), v) Then Throw New SqlError("Must declare the scalar variable """ & k.Text & """.")
        Return v
    End Function

    Private Sub SetVar(sc As Scope, k As Tok, v As Object)
        VarOf(sc, k).SetValue(v)
    End Sub

    ' DECLARE @a int [= expr], @b varchar(20) ...
    Private Sub DeclareVars(t As List(Of Tok), sc As Scope)
        Dim i = 1
        While i < t.Count
            Dim name = t(i)
            If name.Kind <> TK.Var Then Throw New SqlError("Incorrect syntax near '" & name.Text & "'.")
            i += 1
            If TokAt(t, i).W("AS") Then i += 1
            If TokAt(t, i).W("TABLE", "CURSOR") Then Throw New SqlError("The stand-in does not support table or cursor variables.")
            Dim start = i
            i += 1
            If TokAt(t, i).S("(") Then i = CloseOf(t, i) + 1
            Dim v As New SqlVar(SqlType.Parse(Render(t.GetRange(start, i - start))))
            ' Declaring a variable again replaces it without error, and a DECLARE inside a WHILE
            ' body resets the variable to NULL on each pass. SQL Server rejects a second
            ' declaration in a batch and keeps the value across passes.
            sc.Vars(name.Text.TrimStart("@"c).ToLowerInvariant()) = v
            If TokAt(t, i).S("=") Then
                Dim e = UntilComma(t, i + 1)
                v.SetValue(Eval(e, sc))
                i += 1 + e.Count
            End If
            If TokAt(t, i).S(",") Then i += 1
        End While
    End Sub

    Private Shared Function UntilComma(t As List(Of Tok), i As Integer) As List(Of Tok)
        Dim r As New List(Of Tok), d = 0
        While i < t.Count AndAlso Not (d = 0 AndAlso t(i).S(","))
            If t(i).S("(") Then d += 1
            If t(i).S(")") Then d -= 1
            r.Add(t(i)) : i += 1
        End While
        Return r
    End Function

    ' The statement in SQLite's dialect, with its @variables bound.
    Private Function Prepare(t As List(Of Tok), sc As Scope) As SqliteCommand
        Dim rw As New Rewriter(AddressOf ColTypeOf)
        Dim cmd = Db.CreateCommand()
        cmd.CommandText = rw.Run(t)
        For Each v In rw.Vars
            Dim value As Object
            Select Case v
                Case "__scopeid" : value = sc.ScopeId
                Case "__identity" : value = LastIdentity
                Case "__rowcount" : value = RowCount
                Case "__trancount" : value = If(InTran, 1L, 0L)
                Case Else : value = VarOf(sc, New Tok(TK.Var, "@" & v)).Value
            End Select
            cmd.Parameters.Add(New SqliteParameter("@" & v, value))
        Next
        Return cmd
    End Function

    Private Function Read(t As List(Of Tok), sc As Scope, ByRef rows As List(Of Object())) As List(Of Column)
        Dim cols As New List(Of Column), decls As New List(Of String)
        rows = New List(Of Object())
        Using cmd = Prepare(t, sc), r = cmd.ExecuteReader()
            For i = 0 To r.FieldCount - 1
                cols.Add(New Column With {.Name = r.GetName(i)})
                decls.Add(r.GetDataTypeName(i))
            Next
            While r.Read()
                Dim row(r.FieldCount - 1) As Object
                For i = 0 To r.FieldCount - 1
                    row(i) = ReadValue(r, i)
                Next
                rows.Add(row)
            End While
        End Using
        For i = 0 To cols.Count - 1
            cols(i).Type = TypeOfColumn(cols(i).Name, decls(i), rows, i)
        Next
        Return cols
    End Function

    Private Shared Function ReadValue(r As SqliteDataReader, i As Integer) As Object
        If r.IsDBNull(i) Then Return DBNull.Value
        Try
            Return r.GetValue(i)
        Catch
            Try
                Return r.GetString(i)
            Catch
                Return DBNull.Value
            End Try
        End Try
    End Function

    ' A column's SQL Server type: the declared type of a table column; for an expression, the
    ' type of a table column of the same name if its values fit, else one read from the values.
    Private Function TypeOfColumn(name As String, decl As String, rows As List(Of Object()), i As Integer) As SqlType
        Dim t As SqlType = Nothing
        If decl <> "" Then
            t = SqlType.Parse(decl)
        Else
            Dim known = ColTypeOf(name)
            Dim kt = If(known Is Nothing, Nothing, SqlType.Parse(known))
            If kt IsNot Nothing AndAlso rows.All(Function(r) Fits(kt, r(i))) Then t = kt
        End If
        If t Is Nothing Then
            Dim vals = rows.Select(Function(r) r(i)).Where(Function(v) Not TypeOf v Is DBNull).ToList()
            If vals.Count = 0 Then
                t = SqlType.Parse("nvarchar")
            ElseIf vals.All(Function(v) TypeOf v Is Long OrElse TypeOf v Is Integer) Then
                t = SqlType.Parse(If(vals.All(Function(v) Math.Abs(Convert.ToInt64(v)) <= Integer.MaxValue), "int", "bigint"))
            ElseIf vals.All(Function(v) TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Double) Then
                t = SqlType.Parse("float")
            ElseIf vals.All(Function(v) TypeOf v Is DateTime OrElse (TypeOf v Is String AndAlso IsStored(CStr(v)))) Then
                t = SqlType.Parse("datetime")
            ElseIf vals.All(Function(v) TypeOf v Is Byte()) Then
                t = SqlType.Parse("varbinary(max)")
            Else
                t = SqlType.Parse("nvarchar")
            End If
        End If
        If t.Kind = "s"c Then t.Plp = rows.Any(Function(r) Not TypeOf r(i) Is DBNull AndAlso Convert.ToString(r(i), Inv).Length > 4000)
        Return t
    End Function

    Private Shared Function Fits(t As SqlType, v As Object) As Boolean
        If TypeOf v Is DBNull Then Return True
        Select Case t.Kind
            Case "t"c : Return TypeOf v Is DateTime OrElse (TypeOf v Is String AndAlso IsStored(CStr(v)))
            Case "s"c : Return Not TypeOf v Is Byte()
            Case "x"c : Return TypeOf v Is Byte()
            Case Else : Return TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Double OrElse TypeOf v Is Decimal OrElse TypeOf v Is Boolean
        End Select
    End Function

    ' The declared type of a column of that name in any table (Nothing if none).
    Private Function ColTypeOf(name As String) As String
        LoadSchema()
        Dim r As String = Nothing
        colTypes.TryGetValue(name, r)
        Return r
    End Function

    Private Sub LoadSchema()
        If seenVersion = SchemaVersion Then Return
        seenVersion = SchemaVersion
        colTypes = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        identTables = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Using cmd = Db.CreateCommand()
            cmd.CommandText = "SELECT m.name, p.name, p.type, m.sql LIKE '%AUTOINCREMENT%' FROM main.sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type = 'table' AND " & Hidden
            Using r = cmd.ExecuteReader()
                While r.Read()
                    If Not colTypes.ContainsKey(r.GetString(1)) Then colTypes(r.GetString(1)) = r.GetString(2)
                    If r.GetInt64(3) <> 0 Then identTables.Add(r.GetString(0))
                End While
            End Using
        End Using
    End Sub

    Private Sub Query(t As List(Of Tok), sc As Scope)
        Dim rows As List(Of Object()) = Nothing
        Dim cols = Read(t, sc, rows)
        Out.Result(cols, rows)
        RowCount = rows.Count
        ' The row count flag is set here even under SET NOCOUNT ON, while SQL Server clears it for
        ' SELECT results too.
        Out.Done(If(sc.InProc, &HFF, &HFD), If(sc.InProc, 0, 1) Or &H10, &HC1, rows.Count)
    End Sub

    ' SELECT @a = expr, @b = expr [FROM ...]: the last row's values go to the variables.
    Private Sub AssignSelect(t As List(Of Tok), sc As Scope)
        Dim targets As New List(Of Tok), q As New List(Of Tok) From {t(0)}
        Dim i = 1, d = 0, expectVar = True
        While i < t.Count
            Dim k = t(i)
            If d = 0 AndAlso k.W("FROM", "WHERE", "GROUP", "ORDER") Then Exit While
            If expectVar AndAlso k.Kind = TK.Var AndAlso TokAt(t, i + 1).S("=") Then
                targets.Add(k) : i += 2 : expectVar = False : Continue While
            End If
            If k.S("(") Then d += 1
            If k.S(")") Then d -= 1
            If d = 0 AndAlso k.S(",") Then expectVar = True
            q.Add(k) : i += 1
        End While
        q.AddRange(t.GetRange(i, t.Count - i))
        Dim rows As List(Of Object()) = Nothing
        Read(q, sc, rows)
        If rows.Count > 0 Then
            For n = 0 To targets.Count - 1
                SetVar(sc, targets(n), rows(rows.Count - 1)(n))
            Next
        End If
        RowCount = rows.Count
    End Sub

    Private Function Eval(e As List(Of Tok), sc As Scope) As Object
        If e.Count = 0 Then Throw New SqlError("Incorrect syntax: an expression was expected.")
        Dim q = Tokenize("SELECT")
        q.AddRange(e)
        Dim rows As List(Of Object()) = Nothing
        Read(q, sc, rows)
        Return If(rows.Count > 0, rows(0)(0), DBNull.Value)
    End Function

    Private Function Truth(cond As List(Of Tok), sc As Scope) As Boolean
        Dim e = Tokenize("CASE WHEN (")
        e.AddRange(cond)
        e.AddRange(Tokenize(") THEN 1 ELSE 0 END"))
        Return Convert.ToInt64(Eval(e, sc)) = 1
    End Function

    Private Sub Dml(t As List(Of Tok), sc As Scope)
        Dim n As Integer
        Using cmd = Prepare(t, sc)
            n = cmd.ExecuteNonQuery()
        End Using
        RowCount = n
        If t(0).W("INSERT") AndAlso n > 0 Then
            Dim i = If(TokAt(t, 1).W("INTO"), 2, 1)
            Dim table = NameAt(t, i)
            LoadSchema()
            If identTables.Contains(table) Then
                Using cmd = Db.CreateCommand()
                    cmd.CommandText = "SELECT last_insert_rowid()"
                    sc.ScopeId = cmd.ExecuteScalar()
                    LastIdentity = sc.ScopeId
                End Using
            End If
        End If
        If Not NoCount Then Out.Done(If(sc.InProc, &HFF, &HFD), If(sc.InProc, 0, 1) Or &H10, 0, n)
    End Sub

    ' ---- Procedures -----------------------------------------------------------------------

    Public Function CallProc(name As String, args As List(Of RpcArg)) As Integer
        Select Case name.ToLowerInvariant().Replace("dbo.", "").Replace("sys.", "")
            Case "sp_executesql" : Return ExecuteSql(args)
            Case "sp_columns" : Return SpColumns(args)
        End Select
        Dim src As String
        Using cmd = Db.CreateCommand()
            cmd.CommandText = "SELECT src FROM __procs WHERE name = @n"
            cmd.Parameters.Add(New SqliteParameter("@n", name.Substring(name.LastIndexOf("."c) + 1).Trim("["c, "]"c)))
            src = TryCast(cmd.ExecuteScalar(), String)
        End Using
        If src Is Nothing Then Throw New SqlError("Could not find stored procedure '" & name & "'.")
        Dim proc = ProcDef.Get(src), sc As New Scope With {.InProc = True}
        For Each a In args
            If a.Name <> "" AndAlso Not proc.Params.Any(Function(p) p.Name.Equals(a.Name, StringComparison.OrdinalIgnoreCase)) Then
                Throw New SqlError(a.Name & " is not a parameter for procedure " & proc.Name & ".")
            End If
        Next
        Dim positional = args.Where(Function(a) a.Name = "").ToList(), pi = 0
        For Each p In proc.Params
            Dim a = args.FirstOrDefault(Function(x) x.Name.Equals(p.Name, StringComparison.OrdinalIgnoreCase))
            ' Positional arguments fill the parameters that are not named, in order, even after
            ' named ones, and any left over are ignored. SQL Server rejects a positional argument
            ' after a named one and reports too many arguments.
            If a Is Nothing AndAlso pi < positional.Count Then a = positional(pi) : pi += 1
            Dim v As New SqlVar(p.Type)
            If a IsNot Nothing AndAlso Not a.IsDefault Then
                v.SetValue(a.Value)
            ElseIf p.DefaultToks IsNot Nothing Then
                v.SetValue(Eval(p.DefaultToks, sc))
            Else
                Throw New SqlError("Procedure or function '" & proc.Name & "' expects parameter '" & p.Name & "', which was not supplied.")
            End If
            Dim key = p.Name.TrimStart("@"c).ToLowerInvariant()
            sc.Vars(key) = v
            If a IsNot Nothing Then a.Bound = key
        Next
        RunScoped(proc.Body, sc, args)
        Return sc.ReturnValue
    End Function

    Private Sub RunScoped(body As List(Of Stmt), sc As Scope, args As List(Of RpcArg))
        Dim saved = NoCount
        Try
            RunList(body, sc)
        Finally
            NoCount = saved
        End Try
        For Each a In args
            ' An argument marked OUTPUT gets the value back even when the parameter is not
            ' declared OUTPUT, while SQL Server rejects such a call.
            If a.Output AndAlso a.Bound IsNot Nothing Then a.Value = sc.Vars(a.Bound).Value
        Next
    End Sub

    ' sp_executesql @stmt, @params, @p1 = ..., the text the client sends for a command with parameters.
    Private Function ExecuteSql(args As List(Of RpcArg)) As Integer
        If args.Count = 0 Then Throw New SqlError("Procedure sp_executesql expects parameter '@statement'.")
        Dim sc As New Scope With {.InProc = True}
        For n = 2 To args.Count - 1
            Dim a = args(n), key = a.Name.TrimStart("@"c).ToLowerInvariant()
            ' The parameter declarations in the second argument are not read here, so each value
            ' keeps the type the client sent with it. SQL Server converts each value to the
            ' declared type and rejects names not declared there.
            sc.Vars(key) = New SqlVar(a.Type, a.Value)
            a.Bound = key
        Next
        RunScoped(TSql.Parse(Convert.ToString(args(0).Value)), sc, args)
        Return 0
    End Function

    ' sp_columns 'Table': the table's columns, TYPE_NAME 'int identity' for the identity column.
    Private Function SpColumns(args As List(Of RpcArg)) As Integer
        If args.Count = 0 Then Throw New SqlError("Procedure sp_columns expects parameter '@table_name'.")
        Dim sc As New Scope With {.InProc = True}
        ' Only the table name is used here, and it is matched whole. SQL Server also accepts
        ' owner, qualifier and column name arguments and treats the table name as a LIKE pattern.
        sc.Vars("t") = New SqlVar(SqlType.Parse("nvarchar(128)"), args(0).Value)
        Query(Tokenize("SELECT TABLE_CATALOG AS TABLE_QUALIFIER, TABLE_SCHEMA AS TABLE_OWNER, TABLE_NAME, COLUMN_NAME, " &
            "DATA_TYPE || CASE WHEN IS_IDENTITY THEN ' identity' ELSE '' END AS TYPE_NAME, IFNULL(CHARACTER_MAXIMUM_LENGTH, NUMERIC_PRECISION) AS PRECISION, " &
            "CHARACTER_MAXIMUM_LENGTH AS LENGTH, NUMERIC_SCALE AS SCALE, CASE IS_NULLABLE WHEN 'YES' THEN 1 ELSE 0 END AS NULLABLE, " &
            "COLUMN_DEFAULT AS COLUMN_DEF, ORDINAL_POSITION FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = @t ORDER BY ORDINAL_POSITION"), sc)
        Return 0
    End Function

    ' EXEC [@ret =] name [@p =] value [OUTPUT], ...
    Private Sub ExecStmt(t As List(Of Tok), i As Integer, sc As Scope)
        Dim retVar As Tok = Nothing
        If TokAt(t, i).Kind = TK.Var AndAlso TokAt(t, i + 1).S("=") Then retVar = t(i) : i += 2
        Dim name = NameAt(t, i), args As New List(Of RpcArg)
        For Each a In If(i < t.Count, SplitArgs(t, i, t.Count), New List(Of List(Of Tok)))
            Dim arg As New RpcArg
            If a.Count > 2 AndAlso a(0).Kind = TK.Var AndAlso a(1).S("=") Then arg.Name = a(0).Text : a = a.GetRange(2, a.Count - 2)
            If a.Count > 1 AndAlso a(a.Count - 1).W("OUT", "OUTPUT") Then arg.Output = True : a = a.GetRange(0, a.Count - 1)
            If a.Count = 1 AndAlso a(0).W("DEFAULT") Then
                arg.IsDefault = True
            ElseIf a.Count = 1 AndAlso a(0).Kind = TK.Var Then
                Dim v = VarOf(sc, a(0))
                arg.Value = v.Value : arg.Type = v.Type : arg.SourceVar = a(0).Text
            Else
                arg.Value = Eval(a, sc)
            End If
            If arg.Type Is Nothing Then arg.Type = SqlType.Parse(If(TypeOf arg.Value Is Long, "bigint", If(TypeOf arg.Value Is Double, "float", "nvarchar(max)")))
            args.Add(arg)
        Next
        Dim status = CallProc(name, args)
        For Each a In args
            If a.Output AndAlso a.SourceVar IsNot Nothing Then SetVar(sc, New Tok(TK.Var, a.SourceVar), a.Value)
        Next
        If retVar IsNot Nothing Then SetVar(sc, retVar, CLng(status))
        If Not sc.InProc Then
            Out.ReturnStatus(status)
            Out.Done(&HFE, 1, 0, 0)
        End If
    End Sub

    ' ---- Definitions ----------------------------------------------------------------------

    Private Sub Ddl(s As Stmt)
        Dim t = s.Toks, i = 1
        Dim orAlter = TokAt(t, 1).W("OR") AndAlso TokAt(t, 2).W("ALTER")
        If orAlter Then i = 3
        Dim what = TokAt(t, i).U
        Select Case what
            Case "PROC", "PROCEDURE"
                Dim p = ProcDef.Parse(s.Src)   ' checks the text now, as SQL Server compiles it
                If t(0).W("CREATE") AndAlso Not orAlter Then
                    Using cmd = Db.CreateCommand()
                        cmd.CommandText = "SELECT count(*) FROM __procs WHERE name = @n"
                        cmd.Parameters.Add(New SqliteParameter("@n", p.Name))
                        If Convert.ToInt64(cmd.ExecuteScalar()) > 0 Then Throw New SqlError("There is already an object named '" & p.Name & "' in the database.")
                    End Using
                End If
                Using cmd = Db.CreateCommand()
                    cmd.CommandText = "INSERT OR REPLACE INTO __procs (name, src) VALUES (@n, @s)"
                    cmd.Parameters.Add(New SqliteParameter("@n", p.Name))
                    cmd.Parameters.Add(New SqliteParameter("@s", s.Src))
                    cmd.ExecuteNonQuery()
                End Using
                Return
            ' CREATE DATABASE and ALTER DATABASE do nothing here.
            Case "DATABASE" : Return
            Case "TABLE"
                If t(0).W("CREATE") Then CreateTable(t) Else ExecRewritten(t)
            Case "VIEW", "INDEX", "UNIQUE", "NONCLUSTERED", "CLUSTERED"
                ExecRewritten(t.Where(Function(k) Not k.W("CLUSTERED", "NONCLUSTERED")).ToList())
            Case Else
                Throw New SqlError("The stand-in does not support " & t(0).Text & " " & TokAt(t, i).Text & ".")
        End Select
        Interlocked.Increment(SchemaVersion)
    End Sub

    Private Sub ExecRewritten(t As List(Of Tok))
        Exec(New Rewriter(AddressOf ColTypeOf).Run(t))
    End Sub

    ' CREATE TABLE with SQL Server's column types kept as SQLite's declared types; an IDENTITY
    ' column becomes INTEGER PRIMARY KEY AUTOINCREMENT, text columns compare without case.
    Private Sub CreateTable(t As List(Of Tok))
        Dim i = 2, name = NameAt(t, i)
        If Not TokAt(t, i).S("(") Then Throw New SqlError("Incorrect syntax near '" & TokAt(t, i).Text & "'.")
        Dim parts = SplitArgs(t, i + 1, CloseOf(t, i))
        Dim rw As New Rewriter(AddressOf ColTypeOf), defs As New List(Of String), identity As String = Nothing, tableKeys As New List(Of List(Of Tok))
        For Each p In parts
            p = Trimmed(p)
            If p(0).W("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK") Then
                tableKeys.Add(p) : Continue For
            End If
            Dim j = 2
            If TokAt(p, j).S("(") Then j = CloseOf(p, j) + 1
            Dim typeText = Render(p.GetRange(1, j - 1)).Replace("max", "-1").Replace("MAX", "-1")
            Dim rest = p.GetRange(j, p.Count - j)
            If rest.Any(Function(k) k.W("IDENTITY")) Then
                identity = p(0).Text
                ' The IDENTITY seed and increment are not used here. Ids come from SQLite's
                ' AUTOINCREMENT, which starts at 1 and rises by 1, and this column becomes the
                ' primary key.
                defs.Add("""" & p(0).Text & """ INTEGER PRIMARY KEY AUTOINCREMENT")
                Continue For
            End If
            Dim c = rest.FindIndex(Function(k) k.W("COLLATE"))
            If c >= 0 Then rest.RemoveRange(c, 2)
            defs.Add("""" & p(0).Text & """ " & typeText & " " & rw.Run(rest) & If(SqlType.Parse(typeText).Kind = "s"c, " COLLATE NOCASE", ""))
        Next
        For Each p In tableKeys
            Dim pk = p.FindIndex(Function(k) k.W("PRIMARY"))
            If pk >= 0 AndAlso identity IsNot Nothing AndAlso p.Skip(pk).Count(Function(k) k.IsName) = 3 AndAlso
               p.Skip(pk).Any(Function(k) k.IsName AndAlso k.Text.Equals(identity, StringComparison.OrdinalIgnoreCase)) Then Continue For
            defs.Add(rw.Run(p))
        Next
        Exec("CREATE TABLE """ & name & """ (" & String.Join(", ", defs) & ")")
    End Sub

    ' Drops CLUSTERED, WITH (...) options and ON [filegroup] from a table element.
    Private Shared Function Trimmed(p As List(Of Tok)) As List(Of Tok)
        Dim r As New List(Of Tok), i = 0
        While i < p.Count
            If p(i).W("CLUSTERED", "NONCLUSTERED", "ASC") Then
                i += 1
            ElseIf p(i).W("WITH") AndAlso TokAt(p, i + 1).S("(") Then
                i = CloseOf(p, i + 1) + 1
            ElseIf p(i).W("ON") AndAlso TokAt(p, i + 1).IsName AndAlso Not TokAt(p, i + 1).W("DELETE", "UPDATE") Then
                i += 2
            Else
                r.Add(p(i)) : i += 1
            End If
        End While
        Return r
    End Function

    Private Sub Drop(t As List(Of Tok))
        Dim what = TokAt(t, 1).U, i = 2
        Dim ifExists = TokAt(t, 2).W("IF") AndAlso TokAt(t, 3).W("EXISTS")
        If ifExists Then i = 4
        If what = "PROC" OrElse what = "PROCEDURE" Then
            While i < t.Count
                Dim name = NameAt(t, i)
                Using cmd = Db.CreateCommand()
                    cmd.CommandText = "DELETE FROM __procs WHERE name = @n"
                    cmd.Parameters.Add(New SqliteParameter("@n", name))
                    If cmd.ExecuteNonQuery() = 0 AndAlso Not ifExists Then
                        Throw New SqlError("Cannot drop the procedure '" & name & "', because it does not exist or you do not have permission.")
                    End If
                End Using
                If TokAt(t, i).S(",") Then i += 1
            End While
            Return
        End If
        ExecRewritten(t)
        Interlocked.Increment(SchemaVersion)
    End Sub

    ' Runs a script file of GO-separated batches (the database script on an empty file).
    Public Shared Sub RunScript(dbFile As String, script As String)
        Dim s As New Session(dbFile), n = 0
        For Each batch In SplitBatches(IO.File.ReadAllText(script))
            n += 1
            If batch.Trim() = "" Then Continue For
            s.Out = New TokenWriter
            s.RunBatch(batch)
            If s.Out.LastError IsNot Nothing Then Console.Error.WriteLine("script batch " & n & ": " & s.Out.LastError)
        Next
        s.Close()
    End Sub
End Class
