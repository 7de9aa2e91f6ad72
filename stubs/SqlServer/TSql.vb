' SQL Server stand-in over PostgreSQL: the token-level T-SQL -> PostgreSQL rewriter.
' Strings, N'..' literals and [bracketed] names are tokens, so they survive untouched.
Imports System.Text
Imports System.Text.RegularExpressions

Public Enum TK
    Word
    QName
    Str
    Num
    Var
    Op
End Enum

Public Class Tok
    Public K As TK, T As String
    Sub New(k As TK, t As String)
        Me.K = k : Me.T = t
    End Sub
    Function Is_(ParamArray w() As String) As Boolean
        Return K = TK.Word AndAlso Array.IndexOf(w, T.ToUpperInvariant) >= 0
    End Function
    Function IsOp(o As String) As Boolean
        Return K = TK.Op AndAlso T = o
    End Function
End Class

' One translated statement.
Public Class Stmt
    Public Kind As String = "sql"          ' sql | set | exec | none
    Public Sql As String, Verb As String = ""
    Public Pars As New List(Of Integer)    ' $n -> index into the caller's parameters
    Public Names As New Dictionary(Of String, String) ' lower-case name -> spelling in the query
    Public SetOpt As String, SetOn As Boolean, Temp As String, Disk As String ' Temp: a ##table it creates; Disk: RESTORE's file
    Public ExecName As String, ExecArgs As New List(Of KeyValuePair(Of String, String)) ' (name or Nothing, SQL expr)
End Class

Public Class TSql
    Shared ReadOnly KW As New HashSet(Of String)(("SELECT FROM WHERE AND OR NOT IN IS NULL LIKE BETWEEN EXISTS CASE WHEN THEN ELSE END AS ON JOIN INNER " &
        "LEFT RIGHT OUTER FULL CROSS GROUP BY ORDER HAVING UNION ALL DISTINCT TOP ASC DESC INSERT INTO VALUES UPDATE SET DELETE " &
        "INTERSECT EXCEPT ESCAPE COLLATE OVER PARTITION WITH PERCENT TIES OUTPUT DEFAULT").Split(" "c))
    Shared ReadOnly PgReserved As New HashSet(Of String)(("limit offset analyse analyze array asymmetric symmetric both leading trailing do only " &
        "placing returning variadic window verbose freeze ilike similar isnull notnull user current_user session_user " &
        "localtime localtimestamp fetch").Split(" "c))
    Shared ReadOnly SetOpts As New HashSet(Of String)(("FMTONLY NO_BROWSETABLE NOCOUNT ROWCOUNT TEXTSIZE ANSI_NULLS ANSI_PADDING ANSI_WARNINGS " &
        "ANSI_NULL_DFLT_ON ARITHABORT CONCAT_NULL_YIELDS_NULL QUOTED_IDENTIFIER IMPLICIT_TRANSACTIONS CURSOR_CLOSE_ON_COMMIT " &
        "XACT_ABORT TRANSACTION DATEFORMAT DATEFIRST LANGUAGE LOCK_TIMEOUT DEADLOCK_PRIORITY IDENTITY_INSERT NUMERIC_ROUNDABORT " &
        "STATISTICS ANSI_DEFAULTS").Split(" "c))

    Public Shared Function Lex(s As String) As List(Of Tok)
        Dim r As New List(Of Tok), i = 0, n = s.Length
        While i < n
            Dim c = s(i), nx = If(i + 1 < n, s(i + 1), ChrW(0)), j = i + 1
            If Char.IsWhiteSpace(c) Then
                i += 1 : Continue While
            ElseIf c = "-"c AndAlso nx = "-"c Then
                While i < n AndAlso s(i) <> vbLf : i += 1 : End While
                Continue While
            ElseIf c = "/"c AndAlso nx = "*"c Then
                j = s.IndexOf("*/", i + 2) : i = If(j < 0, n, j + 2) : Continue While
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso nx = "'"c) Then
                If c <> "'"c Then i += 1
                r.Add(New Tok(TK.Str, Quoted(s, i, "'"c))) : Continue While
            ElseIf c = "["c Then
                r.Add(New Tok(TK.QName, Quoted(s, i, "]"c))) : Continue While
            ElseIf c = """"c Then
                r.Add(New Tok(TK.QName, Quoted(s, i, """"c))) : Continue While
            ElseIf c = "0"c AndAlso (nx = "x"c OrElse nx = "X"c) Then
                j = i + 2
                While j < n AndAlso Uri.IsHexDigit(s(j)) : j += 1 : End While
                r.Add(New Tok(TK.Num, s.Substring(i, j - i)))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso Char.IsDigit(nx)) Then
                j = i
                While j < n AndAlso (Char.IsDigit(s(j)) OrElse s(j) = "."c) : j += 1 : End While
                If j < n AndAlso (s(j) = "e"c OrElse s(j) = "E"c) AndAlso j + 1 < n AndAlso (Char.IsDigit(s(j + 1)) OrElse "+-".Contains(s(j + 1))) Then
                    j += 2
                    While j < n AndAlso Char.IsDigit(s(j)) : j += 1 : End While
                End If
                r.Add(New Tok(TK.Num, s.Substring(i, j - i)))
            ElseIf c = "@"c OrElse Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                While j < n AndAlso (Char.IsLetterOrDigit(s(j)) OrElse "_@#$".Contains(s(j))) : j += 1 : End While
                r.Add(New Tok(If(c = "@"c, TK.Var, TK.Word), s.Substring(i, j - i)))
            Else
                Dim two = If(i + 1 < n, s.Substring(i, 2), "")
                If Array.IndexOf({"<>", "<=", ">=", "!=", "!<", "!>", "||", "::"}, two) >= 0 Then j = i + 2
                r.Add(New Tok(TK.Op, s.Substring(i, j - i)))
            End If
            i = j
        End While
        Return r
    End Function

    Shared Function Quoted(s As String, ByRef i As Integer, close As Char) As String
        Dim sb As New StringBuilder, j = i + 1
        While j < s.Length
            If s(j) = close Then
                If j + 1 < s.Length AndAlso s(j + 1) = close Then
                    sb.Append(close) : j += 2 : Continue While
                End If
                Exit While
            End If
            sb.Append(s(j)) : j += 1
        End While
        i = j + 1
        Return sb.ToString
    End Function

    ' Splits a batch into statements: at ';' and where a new statement keyword starts at depth 0.
    Public Shared Function Split(toks As List(Of Tok)) As List(Of List(Of Tok))
        Dim res As New List(Of List(Of Tok)), cur As New List(Of Tok), depth = 0
        For i = 0 To toks.Count - 1
            Dim t = toks(i)
            If depth = 0 AndAlso t.IsOp(";") Then
                If cur.Count > 0 Then res.Add(cur)
                cur = New List(Of Tok) : Continue For
            End If
            If t.IsOp("(") Then depth += 1
            If t.IsOp(")") Then depth -= 1
            If depth = 0 AndAlso cur.Count > 0 AndAlso t.K = TK.Word AndAlso Starts(toks, i, cur) Then
                res.Add(cur) : cur = New List(Of Tok)
            End If
            cur.Add(t)
        Next
        If cur.Count > 0 Then res.Add(cur)
        Return res
    End Function

    Shared Function Starts(toks As List(Of Tok), i As Integer, cur As List(Of Tok)) As Boolean
        Dim t = toks(i), prev = toks(i - 1), nx = If(i + 1 < toks.Count, toks(i + 1), New Tok(TK.Op, ""))
        Select Case t.T.ToUpperInvariant
            Case "EXEC", "EXECUTE", "DECLARE", "COMMIT", "ROLLBACK", "PRINT", "RESTORE", "RECONFIGURE", "KILL", "TRUNCATE", "USE", "INSERT", "UPDATE", "DELETE"
                Return True
            Case "BEGIN"
                Return nx.Is_("TRAN", "TRANSACTION")
            Case "SET"
                Return (nx.K = TK.Word AndAlso SetOpts.Contains(nx.T.ToUpperInvariant)) OrElse (nx.K = TK.Var AndAlso Not cur(0).Is_("UPDATE"))
            Case "SELECT"
                If prev.Is_("UNION", "ALL", "EXCEPT", "INTERSECT") Then Return False
                If cur(0).Is_("INSERT") AndAlso Not cur.Any(Function(x) x.Is_("VALUES", "SELECT")) Then Return False
                Return True
        End Select
        Return False
    End Function

    ' ---- translation of one statement ----
    Private ReadOnly tx As List(Of Tok)
    Private ReadOnly prm As Func(Of String, Integer)
    Private ReadOnly st As New Stmt
    Private ReadOnly aliases As New Dictionary(Of String, String)

    Sub New(toks As List(Of Tok), paramIndex As Func(Of String, Integer))
        tx = toks : prm = paramIndex
    End Sub

    Public Shared Function Translate(toks As List(Of Tok), paramIndex As Func(Of String, Integer), first As Boolean) As Stmt
        Dim x As New TSql(toks, paramIndex)
        Dim s = x.st, t0 = toks(0)
        s.Verb = t0.T.ToUpperInvariant
        Select Case s.Verb
            ' RECONFIGURE becomes a statement of Kind "none" with no SQL, while in SQL Server it
            ' applies the pending configuration changes.
            Case "RECONFIGURE" : s.Kind = "none" : Return s
            Case "KILL" : s.Sql = "CALL tsql.kill(" & x.Run(1, toks.Count) & ")" : Return s
            Case "RESTORE" ' FILELISTONLY | DATABASE db, FROM DISK = 'file'; the WITH options are not needed over PostgreSQL
                s.Kind = "restore" : s.Disk = toks.SkipWhile(Function(z) Not z.Is_("DISK")).First(Function(z) z.K = TK.Str).T
                If toks(1).Is_("DATABASE") Then s.ExecName = toks(2).T
                Return s
            Case "CREATE" ' CREATE DATABASE db ON (...) LOG ON (...): PostgreSQL places the files
                If toks(1).Is_("DATABASE") Then s.Sql = "CREATE DATABASE " & QuoteId(toks(2).T) : Return s
        End Select
        If t0.Is_("SET") AndAlso toks.Count >= 2 AndAlso toks(1).K = TK.Word Then
            s.Kind = "set" : s.SetOpt = toks(1).T.ToUpperInvariant
            ' Only an on/off flag is kept: SET ROWCOUNT 10 gives SetOn True and SET DATEFORMAT dmy
            ' gives False, and neither 10 nor dmy is stored in the Stmt, whereas SQL Server
            ' applies that value to later statements.
            s.SetOn = toks.Count > 2 AndAlso (toks(toks.Count - 1).Is_("ON") OrElse toks(toks.Count - 1).T <> "0" AndAlso toks(toks.Count - 1).K = TK.Num)
            Return s
        End If
        If t0.Is_("EXEC", "EXECUTE") OrElse (first AndAlso (t0.K = TK.QName OrElse t0.K = TK.Word AndAlso Not KW.Contains(s.Verb) AndAlso
                Not t0.Is_("BEGIN", "COMMIT", "ROLLBACK", "DECLARE", "IF", "WHILE", "CREATE", "ALTER", "DROP", "TRUNCATE", "RESTORE", "PRINT", "USE"))) Then
            x.ParseExec() : Return s
        End If
        If t0.Is_("BEGIN", "COMMIT", "ROLLBACK") Then
            s.Sql = If(s.Verb = "BEGIN", "BEGIN", s.Verb) : s.Kind = "tran" : Return s
        End If
        Dim pre = ""
        If t0.Is_("DELETE") AndAlso toks.Count > 1 AndAlso Not toks(1).Is_("FROM") Then
            pre = "DELETE FROM " : toks.RemoveAt(0)
        ElseIf t0.Is_("INSERT") AndAlso toks.Count > 1 AndAlso Not toks(1).Is_("INTO") Then
            pre = "INSERT INTO " : toks.RemoveAt(0)
        End If
        s.Sql = pre & x.Run(0, toks.Count)
        Dim k = toks.FindIndex(Function(z) z.T.StartsWith("##"))
        If k > 0 AndAlso toks(k - 1).Is_("TABLE", "INTO") AndAlso t0.Is_("CREATE", "SELECT") Then s.Temp = toks(k).T.ToLowerInvariant
        Return s
    End Function

    Sub ParseExec()
        Dim i = If(tx(0).Is_("EXEC", "EXECUTE"), 1, 0)
        If i + 1 < tx.Count AndAlso tx(i).K = TK.Var AndAlso tx(i + 1).IsOp("=") Then i += 2 ' @ret = proc
        Dim nm = ""
        While i < tx.Count AndAlso (tx(i).K = TK.Word OrElse tx(i).K = TK.QName OrElse tx(i).IsOp("."))
            nm &= tx(i).T : i += 1
        End While
        st.Kind = "exec" : st.ExecName = nm
        While i < tx.Count
            Dim e = i, d = 0
            While e < tx.Count AndAlso Not (d = 0 AndAlso tx(e).IsOp(","))
                If tx(e).IsOp("(") Then d += 1
                If tx(e).IsOp(")") Then d -= 1
                e += 1
            End While
            Dim a = i, b = e, name As String = Nothing
            If b - a >= 2 AndAlso tx(a).K = TK.Var AndAlso tx(a + 1).IsOp("=") Then name = tx(a).T : a += 2
            If b > a AndAlso tx(b - 1).Is_("OUTPUT", "OUT") Then b -= 1
            If b > a Then st.ExecArgs.Add(New KeyValuePair(Of String, String)(name, If(b = a + 1 AndAlso tx(a).Is_("DEFAULT"), Nothing, Run(a, b))))
            i = e + 1
        End While
    End Sub

    Function Match(i As Integer) As Integer
        Dim d = 0
        For j = i To tx.Count - 1
            If tx(j).IsOp("(") Then d += 1
            If tx(j).IsOp(")") Then d -= 1 : If d = 0 Then Return j
        Next
        Throw New Exception("Incorrect syntax: missing ')'.")
    End Function

    Shared Function Ident(name As String) As String
        Dim l = name.ToLowerInvariant
        If Regex.IsMatch(l, "^[a-z_][a-z0-9_$]*$") AndAlso Not PgReserved.Contains(l) Then Return l
        Return QuoteId(l)
    End Function
    Shared Function QuoteId(s As String) As String
        Return """" & s.Replace("""", """""") & """"
    End Function

    ' T-SQL type (tokens a..b-1) -> PostgreSQL type; text types report isChar.
    Function MapType(a As Integer, b As Integer, ByRef isChar As Boolean) As String
        Dim nm = tx(a).T.ToLowerInvariant, args = If(b - a > 1, String.Join("", tx.Skip(a + 1).Take(b - a - 1).Select(Function(x) x.T)).ToLowerInvariant, "")
        isChar = True
        Select Case nm
            Case "nchar", "char", "character" : Return If(args = "", "char(1)", "char" & args)
            Case "nvarchar", "varchar", "sysname" : Return If(args = "" OrElse args.Contains("max"), "text", "varchar" & args)
            Case "ntext", "text", "xml" : Return "text"
        End Select
        isChar = False
        Select Case nm
            Case "int", "integer" : Return "integer"
            ' tinyint becomes smallint, which takes -32768 to 32767, where SQL Server's tinyint
            ' rejects anything outside 0 to 255.
            Case "tinyint", "smallint" : Return "smallint"
            Case "bigint" : Return "bigint"
            Case "bit" : Return "boolean"
            Case "decimal", "numeric" : Return "numeric" & args
            Case "money", "smallmoney" : Return "numeric(19,4)"
            ' Any float(n) becomes double precision because args is ignored here, while SQL Server
            ' stores float(1) to float(24) as the 4-byte real.
            Case "float" : Return "double precision"
            Case "real" : Return "real"
            ' timestamp keeps microseconds, whereas SQL Server rounds datetime to steps of about 3
            ' ms and smalldatetime to the minute, so stored values can differ.
            Case "datetime", "smalldatetime", "datetime2" : Return "timestamp"
            Case "date" : Return "date"
            Case "time" : Return "time"
            Case "uniqueidentifier" : Return "uuid"
            Case "varbinary", "binary", "image" : Return "bytea"
        End Select
        Return nm & args
    End Function

    ' Translates tokens a..b-1 (one parenthesis level) to PostgreSQL text.
    Function Run(a As Integer, b As Integer) As String
        Dim o As New List(Of String), selList = False, inOrder = False, prevEnd = False, afterAs = False, limit As String = Nothing
        Dim i = a
        While i < b
            Dim t = tx(i), nx = If(i + 1 < b, tx(i + 1), New Tok(TK.Op, "")), u = t.T.ToUpperInvariant, isFn = nx.IsOp("(")
            Select Case t.K
                Case TK.Op
                    If t.T = "(" Then
                        Dim j = Match(i)
                        o.Add("(" & Run(i + 1, j) & ")") : i = j : prevEnd = True
                    Else
                        o.Add(t.T) : prevEnd = False : afterAs = False
                    End If
                Case TK.Num
                    o.Add(If(u.StartsWith("0X"), "'\x" & t.T.Substring(2) & "'::bytea", t.T)) : prevEnd = True
                Case TK.Var
                    Dim k = prm(t.T)
                    If k < 0 Then Throw New TSqlError(137, "Must declare the scalar variable """ & t.T & """.")
                    Dim p = st.Pars.IndexOf(k)
                    If p < 0 Then st.Pars.Add(k) : p = st.Pars.Count - 1
                    o.Add("$" & (p + 1))
                    prevEnd = True
                Case TK.Str
                    If afterAs OrElse (selList AndAlso prevEnd) Then
                        AddAlias(o, t.T, afterAs) : afterAs = False
                    Else
                        o.Add("'" & t.T.Replace("'", "''") & "'")
                    End If
                    prevEnd = True
                Case TK.QName, TK.Word
                    ' db..sysfiles is tsql.sysfiles('db'); db..name and dbo.name prefixes go; ##name is tempdb."##name"
                    If nx.IsOp(".") AndAlso i + 3 < b AndAlso tx(i + 2).IsOp(".") AndAlso tx(i + 3).T.ToLowerInvariant = "sysfiles" Then
                        o.Add("tsql.sysfiles('" & t.T.Replace("'", "''") & "')") : i += 4 : prevEnd = True : Continue While
                    End If
                    If nx.IsOp(".") AndAlso i + 2 < b AndAlso (tx(i + 2).IsOp(".") OrElse t.T.ToLowerInvariant = "dbo") Then
                        i += If(tx(i + 2).IsOp("."), 3, 2) : Continue While
                    End If
                    If t.K = TK.Word AndAlso KW.Contains(u) AndAlso Not (isFn AndAlso (u = "LEFT" OrElse u = "RIGHT")) Then
                        Select Case u
                            Case "SELECT" : selList = True : prevEnd = False : o.Add(u)
                                If i + 1 < b AndAlso tx(i + 1).Is_("DISTINCT", "ALL") Then i += 1 : o.Add(tx(i).T.ToUpperInvariant)
                                If i + 1 < b AndAlso tx(i + 1).Is_("TOP") Then
                                    i += 2
                                    If tx(i).IsOp("(") Then
                                        Dim j = Match(i) : limit = Run(i + 1, j) : i = j
                                    Else
                                        limit = tx(i).T
                                    End If
                                    ' PERCENT is only skipped, so TOP 10 PERCENT gives LIMIT 10
                                    ' rows, while SQL Server returns ten percent of the rows.
                                    If i + 1 < b AndAlso tx(i + 1).Is_("PERCENT") Then i += 1
                                End If
                                i += 1 : Continue While
                            Case "FROM", "WHERE", "GROUP", "HAVING", "INTO" : selList = False
                            Case "ORDER" : selList = False : inOrder = True
                            Case "UNION", "EXCEPT", "INTERSECT" : selList = False : inOrder = False
                            Case "AS" : afterAs = True : i += 1 : Continue While
                            Case "LIKE"
                                Dim e = i + 1, d = 0
                                While e < b AndAlso Not (d = 0 AndAlso (tx(e).Is_("AND", "OR", "ORDER", "GROUP", "HAVING", "UNION", "ESCAPE", "THEN", "WHEN", "ELSE", "END", "FROM", "WHERE", "COLLATE") OrElse tx(e).IsOp(",") OrElse tx(e).IsOp(";")))
                                    If tx(e).IsOp("(") Then e = Match(e)
                                    e += 1
                                End While
                                ' ILIKE matches case-insensitively under every collation, whereas
                                ' in SQL Server LIKE follows the collation, so under a
                                ' case-sensitive one 'abc' would not match 'ABC'.
                                o.Add("ILIKE " & Run(i + 1, e) & If(e < b AndAlso tx(e).Is_("ESCAPE"), "", " ESCAPE ''"))
                                i = e : prevEnd = True : Continue While
                        End Select
                        If u <> "SELECT" Then o.Add(u)
                        prevEnd = (u = "NULL" OrElse u = "END")
                    ElseIf afterAs OrElse (selList AndAlso prevEnd AndAlso Not isFn AndAlso Not nx.IsOp(".")) Then
                        AddAlias(o, t.T, afterAs) : afterAs = False : prevEnd = True
                    ElseIf t.K = TK.Word AndAlso isFn Then
                        Dim j = Match(i + 1)
                        Select Case u
                            Case "ISNULL" : o.Add("coalesce")
                            Case "CONVERT", "CAST"
                                Dim ts, te, ea, eb As Integer, sty As String = Nothing
                                If u = "CAST" Then
                                    Dim asi = i + 2, d = 0
                                    While asi < j AndAlso Not (d = 0 AndAlso tx(asi).Is_("AS"))
                                        If tx(asi).IsOp("(") Then d += 1
                                        If tx(asi).IsOp(")") Then d -= 1
                                        asi += 1
                                    End While
                                    ea = i + 2 : eb = asi : ts = asi + 1 : te = j
                                Else
                                    Dim c = Commas(i + 2, j)
                                    ts = i + 2 : te = c(0) : ea = c(0) + 1 : eb = If(c.Count > 1, c(1), j)
                                    If c.Count > 1 Then sty = Run(c(1) + 1, j)
                                End If
                                Dim isChar As Boolean, ty = MapType(ts, te, isChar), ex = Run(ea, eb)
                                o.Add(If(isChar AndAlso u = "CONVERT", "CAST(tsql.conv(" & ex & "," & If(sty, "0") & ") AS " & ty & ")", "CAST(" & ex & " AS " & ty & ")"))
                                i = j + 1 : prevEnd = True : Continue While
                            Case Else : o.Add(Tbl(i))
                        End Select
                        prevEnd = False
                    Else
                        Dim l = t.T.ToLowerInvariant
                        If Not st.Names.ContainsKey(l) Then st.Names(l) = t.T
                        If inOrder AndAlso aliases.ContainsKey(l) AndAlso Not nx.IsOp(".") AndAlso Not (i > a AndAlso tx(i - 1).IsOp(".")) Then
                            o.Add(aliases(l))
                        Else
                            o.Add(Tbl(i))
                        End If
                        prevEnd = True
                    End If
            End Select
            i += 1
        End While
        Dim r = String.Join(" ", o)
        If limit IsNot Nothing Then r &= " LIMIT " & limit
        Return r
    End Function

    Function Tbl(i As Integer) As String ' a name; ##name is a table of schema tempdb
        Return If(tx(i).T.StartsWith("##") AndAlso Not (i > 0 AndAlso tx(i - 1).IsOp(".")), "tempdb.", "") & Ident(tx(i).T)
    End Function

    Sub AddAlias(o As List(Of String), name As String, afterAs As Boolean)
        Dim q = QuoteId(name)
        aliases(name.ToLowerInvariant) = q
        o.Add("AS " & q)
    End Sub

    Function Commas(a As Integer, b As Integer) As List(Of Integer)
        Dim r As New List(Of Integer), d = 0
        For j = a To b - 1
            If tx(j).IsOp("(") Then d += 1
            If tx(j).IsOp(")") Then d -= 1
            If d = 0 AndAlso tx(j).IsOp(",") Then r.Add(j)
        Next
        Return r
    End Function
End Class

Public Class TSqlError
    Inherits Exception
    Public Number As Integer
    Sub New(n As Integer, m As String)
        MyBase.New(m) : Number = n
    End Sub
End Class
