' Stand-in for Microsoft SQL Server for ReturnManagement: a small working replacement behind SQLite.
' TSql.vb reads T-SQL text into tokens and statements (the control flow the stand-in runs itself)
' and rewrites single statements into SQLite's dialect.
Imports System.Text

''' <summary>
''' Turns T-SQL text into tokens, then into a statement tree in which IF/ELSE, WHILE and BEGIN...END
''' become nested nodes and other statements keep their token runs. Helpers split, render and read
''' names from those token lists. Every error thrown here is a SqlError carrying a SQL Server-style
''' message.
''' </summary>
Public Class SqlError
    Inherits Exception
    Public Sub New(msg As String)
        MyBase.New(msg)
    End Sub
End Class

Public Enum TK
    Word    ' identifier or keyword
    Quoted  ' [name] or "name"
    Str     ' 'text' or N'text' (Text holds the value)
    Num
    Var     ' @name or @@name
    Sym
End Enum

Public Class Tok
    Public Kind As TK
    Public Text As String
    Public Space As Boolean   ' whitespace or a comment stood before it
    Public Pos As Integer     ' where it starts in the source text

    Public Sub New(k As TK, t As String, Optional sp As Boolean = True, Optional p As Integer = 0)
        Kind = k : Text = t : Space = sp : Pos = p
    End Sub

    Public ReadOnly Property U As String
        Get
            Return Text.ToUpperInvariant()
        End Get
    End Property

    Public Function W(ParamArray words As String()) As Boolean
        If Kind <> TK.Word Then Return False
        For Each x In words
            If String.Equals(Text, x, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    Public Function S(sym As String) As Boolean
        Return Kind = TK.Sym AndAlso Text = sym
    End Function

    ' An object name as written: a word or a bracketed name.
    Public ReadOnly Property IsName As Boolean
        Get
            Return Kind = TK.Word OrElse Kind = TK.Quoted
        End Get
    End Property

    Public Function Render() As String
        Select Case Kind
            Case TK.Quoted : Return """" & Text.Replace("""", """""") & """"
            Case TK.Str : Return "'" & Text.Replace("'", "''") & "'"
            Case TK.Var : Return "@" & Text.TrimStart("@"c).ToLowerInvariant()
            Case Else : Return Text
        End Select
    End Function
End Class

Public Class Stmt
    Public Kind As String           ' SQL, BLOCK, IF, WHILE
    Public Toks As List(Of Tok)     ' the statement, or the condition of IF/WHILE
    Public Body As List(Of Stmt)
    Public ThenS As Stmt, ElseS As Stmt
    Public Src As String            ' source text from the statement on (kept for CREATE PROCEDURE)
End Class

Public Module TSql
    Private ReadOnly NumberRx As New Text.RegularExpressions.Regex("\G(\d+(\.\d*)?|\.\d+)([eE][-+]?\d+)?")

    Public Function Tokenize(sql As String) As List(Of Tok)
        Dim r As New List(Of Tok), i = 0, n = sql.Length, sp = True
        While i < n
            Dim c = sql(i), start = i
            If Char.IsWhiteSpace(c) Then
                sp = True : i += 1 : Continue While
            End If
            If c = "-"c AndAlso i + 1 < n AndAlso sql(i + 1) = "-"c Then
                While i < n AndAlso sql(i) <> vbLf(0)
                    i += 1
                End While
                sp = True : Continue While
            End If
            If c = "/"c AndAlso i + 1 < n AndAlso sql(i + 1) = "*"c Then
                Dim e = sql.IndexOf("*/", i + 2, StringComparison.Ordinal)
                i = If(e < 0, n, e + 2) : sp = True : Continue While
            End If
            If c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso sql(i + 1) = "'"c) Then
                If c <> "'"c Then i += 1
                i += 1
                Dim sb As New StringBuilder
                Do
                    If i >= n Then Throw New SqlError("Unclosed quotation mark after the character string '" & sb.ToString() & "'.")
                    If sql(i) = "'"c Then
                        If i + 1 < n AndAlso sql(i + 1) = "'"c Then
                            sb.Append("'"c) : i += 2 : Continue Do
                        End If
                        i += 1 : Exit Do
                    End If
                    sb.Append(sql(i)) : i += 1
                Loop
                r.Add(New Tok(TK.Str, sb.ToString(), sp, start))
            ElseIf c = "["c OrElse c = """"c Then
                Dim close = If(c = "["c, "]"c, """"c)
                i += 1
                Dim sb As New StringBuilder
                Do
                    If i >= n Then Throw New SqlError("Unclosed quotation mark or bracket in name '" & sb.ToString() & "'.")
                    If sql(i) = close Then
                        If i + 1 < n AndAlso sql(i + 1) = close Then
                            sb.Append(close) : i += 2 : Continue Do
                        End If
                        i += 1 : Exit Do
                    End If
                    sb.Append(sql(i)) : i += 1
                Loop
                r.Add(New Tok(TK.Quoted, sb.ToString(), sp, start))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1))) Then
                ' Binary constants such as 0x1F are not read as one literal here: 0 becomes a
                ' number and x1F a word. SQL Server reads them as a single binary constant.
                Dim m = NumberRx.Match(sql, i)
                i += Math.Max(m.Length, 1)
                r.Add(New Tok(TK.Num, sql.Substring(start, i - start), sp, start))
            ElseIf c = "@"c OrElse c = "_"c OrElse c = "#"c OrElse Char.IsLetter(c) Then
                i += 1
                While i < n AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse "_@#$".IndexOf(sql(i)) >= 0)
                    i += 1
                End While
                r.Add(New Tok(If(c = "@"c, TK.Var, TK.Word), sql.Substring(start, i - start), sp, start))
            Else
                Dim two = If(i + 1 < n, sql.Substring(i, 2), "")
                If two = "<>" OrElse two = "<=" OrElse two = ">=" OrElse two = "!=" OrElse two = "||" Then
                    i += 2
                Else
                    i += 1
                End If
                r.Add(New Tok(TK.Sym, sql.Substring(start, i - start), sp, start))
            End If
            sp = False
        End While
        Return r
    End Function

    ' Splits a script into batches at lines holding only GO.
    Public Function SplitBatches(script As String) As List(Of String)
        ' Only a line holding GO alone ends a batch. SQL Server tools also accept a repeat count,
        ' as in GO 5, which here stays inside the batch text.
        Dim r As New List(Of String), sb As New StringBuilder
        For Each line In script.Replace(vbCr, "").Split(vbLf(0))
            If line.Trim().Equals("GO", StringComparison.OrdinalIgnoreCase) Then
                r.Add(sb.ToString()) : sb.Clear()
            Else
                sb.Append(line).Append(vbLf)
            End If
        Next
        r.Add(sb.ToString())
        Return r
    End Function

    ' Reads text into statements. IF/ELSE, WHILE and BEGIN...END become nodes; every other
    ' statement keeps its tokens.
    Public Function Parse(sql As String) As List(Of Stmt)
        Dim p As New StmtParser(Tokenize(sql), sql)
        Return p.ParseList(False)
    End Function

    Private Class StmtParser
        Private ReadOnly t As List(Of Tok), src As String
        Private p As Integer
        Private Shared ReadOnly Starts As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "SELECT", "INSERT", "UPDATE", "DELETE", "SET", "DECLARE", "IF", "ELSE", "BEGIN", "END", "CREATE",
            "DROP", "ALTER", "EXEC", "EXECUTE", "RETURN", "PRINT", "COMMIT", "ROLLBACK", "TRUNCATE", "WHILE", "USE", "GRANT"}

        Public Sub New(toks As List(Of Tok), text As String)
            t = toks : src = text
        End Sub

        Private Function At(i As Integer) As Tok
            Return If(i < t.Count, t(i), New Tok(TK.Sym, ""))
        End Function

        Public Function ParseList(untilEnd As Boolean) As List(Of Stmt)
            Dim r As New List(Of Stmt)
            Do
                While At(p).S(";")
                    p += 1
                End While
                If p >= t.Count Then
                    If untilEnd Then Throw New SqlError("Incorrect syntax: BEGIN without END.")
                    Return r
                End If
                If At(p).W("END") Then
                    If Not untilEnd Then Throw New SqlError("Incorrect syntax near the keyword 'END'.")
                    p += 1 : Return r
                End If
                r.Add(ParseOne())
            Loop
        End Function

        Private Function ParseOne() As Stmt
            While At(p).S(";")
                p += 1
            End While
            If p >= t.Count Then Throw New SqlError("Incorrect syntax near the end of the batch.")
            Dim k = t(p)
            If k.W("BEGIN") AndAlso Not At(p + 1).W("TRAN", "TRANSACTION") Then
                p += 1
                Return New Stmt With {.Kind = "BLOCK", .Body = ParseList(True)}
            End If
            If k.W("IF", "WHILE") Then
                p += 1
                Dim s As New Stmt With {.Kind = k.U, .Toks = Collect(k.U)}
                If s.Toks.Count = 0 Then Throw New SqlError("Incorrect syntax near '" & k.Text & "'.")
                s.ThenS = ParseOne()
                While At(p).S(";")
                    p += 1
                End While
                If s.Kind = "IF" AndAlso At(p).W("ELSE") Then
                    p += 1 : s.ElseS = ParseOne()
                End If
                Return s
            End If
            Dim pos = k.Pos
            Return New Stmt With {.Kind = "SQL", .Src = src.Substring(pos), .Toks = Collect(Nothing)}
        End Function

        ' Takes tokens up to where the next statement starts.
        Private Function Collect(mode As String) As List(Of Tok)
            Dim r As New List(Of Tok), depth = 0, caseDepth = 0, sawValues = False
            Dim first = If(mode, t(p).U)
            ' CREATE or ALTER PROCEDURE takes every remaining token of the batch, but nothing
            ' checks that it opens the batch. SQL Server requires that.
            If mode Is Nothing AndAlso (first = "CREATE" OrElse first = "ALTER") AndAlso
               (At(p + 1).W("PROC", "PROCEDURE") OrElse (At(p + 1).W("OR") AndAlso At(p + 3).W("PROC", "PROCEDURE"))) Then
                r.AddRange(t.GetRange(p, t.Count - p)) : p = t.Count : Return r
            End If
            While p < t.Count
                Dim k = t(p)
                If depth = 0 AndAlso (r.Count > 0 OrElse mode IsNot Nothing) Then
                    If k.S(";") Then Exit While
                    If k.Kind = TK.Word AndAlso Starts.Contains(k.Text) Then
                        Dim prev = If(r.Count > 0, r(r.Count - 1).U, "")
                        Dim cont = False
                        If k.W("SELECT") AndAlso (prev = "UNION" OrElse prev = "ALL" OrElse prev = "EXCEPT" OrElse prev = "INTERSECT" OrElse
                                                  (first = "INSERT" AndAlso Not sawValues) OrElse first = "CREATE") Then cont = True
                        If k.W("SET") AndAlso first = "UPDATE" Then cont = True
                        If k.W("END", "ELSE") AndAlso caseDepth > 0 Then cont = True
                        If Not cont Then Exit While
                    End If
                End If
                If k.S("(") Then depth += 1
                If k.S(")") Then depth -= 1
                If k.W("CASE") Then caseDepth += 1
                If k.W("END") AndAlso caseDepth > 0 Then caseDepth -= 1
                If k.W("VALUES") AndAlso depth = 0 Then sawValues = True
                r.Add(k) : p += 1
            End While
            Return r
        End Function
    End Class

    ' Index of the ")" that closes the "(" at index open.
    Public Function CloseOf(t As List(Of Tok), open As Integer) As Integer
        Dim d = 0
        For i = open To t.Count - 1
            If t(i).S("(") Then d += 1
            If t(i).S(")") Then
                d -= 1
                If d = 0 Then Return i
            End If
        Next
        Throw New SqlError("Incorrect syntax: missing ')'.")
    End Function

    ' Splits t(from..until-1) at commas outside parentheses.
    Public Function SplitArgs(t As List(Of Tok), from As Integer, until As Integer) As List(Of List(Of Tok))
        Dim r As New List(Of List(Of Tok)), cur As New List(Of Tok), d = 0
        For i = from To until - 1
            If t(i).S("(") Then d += 1
            If t(i).S(")") Then d -= 1
            If d = 0 AndAlso t(i).S(",") Then
                r.Add(cur) : cur = New List(Of Tok)
            Else
                cur.Add(t(i))
            End If
        Next
        If cur.Count > 0 OrElse r.Count > 0 Then r.Add(cur)
        Return r
    End Function

    Public Function Render(t As IEnumerable(Of Tok)) As String
        Dim sb As New StringBuilder
        Dim prev As Tok = Nothing
        For Each k In t
            ' "5And" as written is 5 and AND: words and numbers keep a space between them.
            If sb.Length > 0 AndAlso (k.Space OrElse (prev.Kind <> TK.Sym AndAlso k.Kind <> TK.Sym)) Then sb.Append(" "c)
            sb.Append(k.Render())
            prev = k
        Next
        Return sb.ToString()
    End Function

    ' The token at i, or an empty one past the end.
    Public Function TokAt(t As List(Of Tok), i As Integer) As Tok
        Return If(i >= 0 AndAlso i < t.Count, t(i), New Tok(TK.Sym, ""))
    End Function

    ' A name as written, without brackets and without a schema (dbo.X gives X).
    Public Function NameAt(t As List(Of Tok), ByRef i As Integer) As String
        If Not TokAt(t, i).IsName Then Throw New SqlError("Incorrect syntax near '" & TokAt(t, i).Text & "': a name was expected.")
        Dim name = t(i).Text
        ' Database and schema parts are dropped, so dbo.X and other.X give the same name. SQL
        ' Server keeps objects in different schemas apart.
        While i + 2 < t.Count AndAlso t(i + 1).S(".") AndAlso t(i + 2).IsName
            i += 2 : name = t(i).Text
        End While
        i += 1
        Return name
    End Function
End Module
