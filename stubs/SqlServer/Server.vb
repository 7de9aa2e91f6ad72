' SQL Server stand-in over PostgreSQL.
' A TDS 7.4 listener (what Mono's System.Data.SqlClient speaks) that hands every statement to PostgreSQL (Npgsql).
'
' Usage:  dotnet SqlServer.dll [port]      (port: first argument, else env SQLSERVER_PORT, else 1433; listens on 127.0.0.1)
'         PostgreSQL at env PGHOST (default 127.0.0.1) / PGPORT (default 5432). SQLSERVER_TRACE=1 logs each statement to stderr.
'
' Login: the LOGIN7 user, password and database open a PostgreSQL connection as that role to that database; a wrong
' password or an unknown database fails as a SQL Server login error. Windows (trusted/SSPI) logins are refused.
' At login, a database that lacks this version of the helper objects of tsql.sql (schema "tsql": getdate(), db_name(),
' conv(), text + text, text = int, bit = 1, ...) gets them (the role needs CREATE on the database, e.g. as
' its owner), and "tsql" is appended to the session's search_path. The T-SQL is rewritten token by token (TSql.vb);
' parameters travel as untyped literals, so PostgreSQL converts them as it converts quoted literals; LIKE is ILIKE.
' Server level: each session has its own PostgreSQL backend (no pooling), whose pid is its spid (KILL,
' master..sysprocesses); master..sysdatabases lists the databases (dbid = oid, db_id()); db..sysfiles gives made-up
' .mdf/.ldf paths; CREATE DATABASE makes a database owned by the login (the role needs CREATEDB). A backup file is a
' pg_dump custom-format archive (pg_dump -Fc): RESTORE FILELISTONLY reads it with pg_restore -l; RESTORE DATABASE drops
' the database when it exists (it must be unused), creates it and loads the archive with pg_restore. Global ##tables are
' tables of schema tempdb owned by the creating backend (tsql.own), dropped when that session ends; tempdb.dbo.sysobjects
' lists them. sp_configure and RECONFIGURE are accepted and do nothing.
'
' Convention for the database (database/*.sql), so that stored-procedure calls find their PostgreSQL counterpart:
'   * A T-SQL procedure  usp_X @a, @b OUTPUT  is a PostgreSQL FUNCTION  usp_x(p_a type, INOUT p_b type)
'     (or a PROCEDURE called with CALL). Parameter name = the T-SQL name without '@', lower-cased, prefixed 'p_'.
'   * The stand-in looks the routine up in pg_proc (argument names and modes) and calls it with named notation,
'     passing only the parameters the caller sent; the others take their DEFAULTs (give every optional one a DEFAULT).
'   * A function with OUT/INOUT parameters returns one row; its columns p_b ... go back to the caller's OUTPUT
'     parameters (@b). A function that RETURNS TABLE / SETOF gives result sets instead. A function returning integer
'     (and no OUT parameters) gives the procedure's return status; another scalar comes back as a one-row result set.
'     The same rules serve "exec usp_x @a=..." / "execute usp_x 1, 'a'" in batches. Unknown routine -> error 2812.
'   * Names: T-SQL identifiers are case-insensitive; unquoted PostgreSQL names are lower-case (tblNNN -> tblnnn).
'     Views/functions should give columns plain names; the stand-in returns them in the case the query wrote them.
'   * Types: int/bigint/smallint, numeric, double precision/real, boolean (bit), timestamp (datetime), varchar/text
'     (nvarchar), char(n), bytea (image/varbinary), uuid. Identity keys: "generated ... as identity" or serial.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Numerics
Imports System.Text
Imports System.Threading
Imports System.Collections.Concurrent
Imports System.Globalization
Imports Npgsql
Imports NpgsqlTypes

Module Program
    Public PgHost As String = If(Environment.GetEnvironmentVariable("PGHOST"), "127.0.0.1")
    Public PgPort As Integer = CInt(If(Environment.GetEnvironmentVariable("PGPORT"), "5432"))
    Public TraceOn As Boolean = Environment.GetEnvironmentVariable("SQLSERVER_TRACE") = "1"
    Public InstallLock As New Object
    Private spidSeq As Integer = 50

    Sub Main(args As String())
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        Dim port = CInt(If(args.Length > 0, args(0), If(Environment.GetEnvironmentVariable("SQLSERVER_PORT"), "1433")))
        Dim l As New TcpListener(IPAddress.Loopback, port)
        l.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & port & ", PostgreSQL at " & PgHost & ":" & PgPort)
        While True
            Dim c = l.AcceptTcpClient()
            Dim s As New Session(c, Interlocked.Increment(spidSeq))
            Dim th As New Thread(AddressOf s.Run) With {.IsBackground = True}
            th.Start()
        End While
    End Sub
End Module

' A parameter of an RPC call (or a column/return type to write).
Public Class Prm
    Public Name As String = "", Flags As Byte, Ty As Byte, Len As Integer, Prec As Byte, Scale As Byte, Coll As Byte(), Value As Object = DBNull.Value, Ord As Integer
    Public ReadOnly Property IsOut As Boolean
        Get
            Return (Flags And 1) <> 0
        End Get
    End Property
End Class

Public Class Col
    Public Name As String, Ty As Byte, Len As Integer, Prec As Byte = 38, Scale As Byte, Flags As Integer = &H9, NotNull As Boolean
    Public BaseTable As String, BaseCol As String, IsKey As Boolean
End Class

Public Class Session
    Const DONE As Byte = &HFD, DONEPROC As Byte = &HFE, DONEINPROC As Byte = &HFF
    ''' <summary>
    ''' Every session describes its text columns and parameters with this one collation, whatever
    ''' the database's own. SQL Server sends the collation of the database or of the column.
    ''' </summary>
    Shared ReadOnly Collation As Byte() = {&H4, &H4, &HD0, &H0, &H0} ' LCID 0x0404 (Chinese_Taiwan_Stroke_CI_AS), code page 950
    Private ReadOnly cli As TcpClient, ns As NetworkStream, spid As Integer
    Private pg As NpgsqlConnection, db As String, user As String, pwd As String
    Private pktSize As Integer = 4096
    Private fmtOnly, noBrowse, noCount, inTran As Boolean
    Private lastCount As Long
    Private ReadOnly q As New BlockingCollection(Of Object())
    Private curCmd As NpgsqlCommand
    Private attn As Boolean
    Private buf As New MemoryStream, w As New BinaryWriter(buf, Encoding.Unicode)
    Private lastDone As Long = -1

    Sub New(c As TcpClient, id As Integer)
        cli = c : ns = c.GetStream() : spid = id : c.NoDelay = True
    End Sub

    ' ---------- packets ----------
    Function ReadExact(n As Integer) As Byte()
        Dim b(n - 1) As Byte, o = 0
        While o < n
            Dim r = ns.Read(b, o, n - o)
            If r <= 0 Then Return Nothing
            o += r
        End While
        Return b
    End Function

    ' Returns {type, status, payload} or Nothing at end of stream.
    Function ReadMsg() As Object()
        Dim ms As New MemoryStream, ty As Byte = 0, stat As Byte = 0, first = True
        Do
            Dim h = ReadExact(8)
            If h Is Nothing Then Return Nothing
            Dim body = ReadExact(h(2) * 256 + h(3) - 8)
            If body Is Nothing Then Return Nothing
            If first Then ty = h(0) : stat = h(1) : first = False
            ms.Write(body, 0, body.Length)
            If (h(1) And 1) = 1 Then Exit Do
        Loop
        Return {ty, stat, ms.ToArray()}
    End Function

    Sub Send(payload As Byte(), Optional ty As Byte = 4)
        Dim max = pktSize - 8, o = 0, id As Byte = 1
        Do
            Dim n = Math.Min(max, payload.Length - o), last = (o + n >= payload.Length)
            Dim p(n + 7) As Byte
            p(0) = ty : p(1) = If(last, 1, 0) : p(2) = CByte((n + 8) >> 8) : p(3) = CByte((n + 8) And 255)
            p(4) = CByte(spid >> 8) : p(5) = CByte(spid And 255) : p(6) = id : id = CByte((id + 1) And 255)
            Buffer.BlockCopy(payload, o, p, 8, n)
            ns.Write(p, 0, p.Length)
            o += n
            If last Then Exit Do
        Loop
    End Sub

    Sub Flush()
        Send(buf.ToArray()) : buf.SetLength(0) : lastDone = -1
    End Sub

    ' ---------- token writers ----------
    Sub BVar(s As String)
        s = If(s, "") : If s.Length > 255 Then s = s.Substring(0, 255)
        w.Write(CByte(s.Length)) : w.Write(Encoding.Unicode.GetBytes(s))
    End Sub
    Sub USVar(s As String)
        w.Write(CUShort(s.Length)) : w.Write(Encoding.Unicode.GetBytes(s))
    End Sub
    Function Token(t As Byte) As Long ' writes token byte + length placeholder, returns its position
        w.Write(t) : w.Write(CUShort(0)) : Return buf.Position
    End Function
    Sub EndToken(p As Long)
        Dim e = buf.Position : buf.Position = p - 2 : w.Write(CUShort(e - p)) : buf.Position = e
    End Sub

    Sub EnvChange(type As Byte, nv As String, ov As String)
        Dim p = Token(&HE3) : w.Write(type) : BVar(nv) : BVar(ov) : EndToken(p)
    End Sub

    Sub Msg(num As Integer, cls As Byte, text As String, Optional tok As Byte = &HAA)
        Dim p = Token(tok)
        w.Write(num) : w.Write(CByte(1)) : w.Write(cls)
        If text.Length > 4000 Then text = text.Substring(0, 4000)
        USVar(text) : BVar("SQLSTANDIN") : BVar("") : w.Write(1)
        EndToken(p)
        If TraceOn Then Console.Error.WriteLine("  ! " & num & " " & text)
    End Sub

    Sub WDone(tok As Byte, status As Integer, Optional curcmd As Integer = 0, Optional count As Long = 0)
        w.Write(tok) : lastDone = buf.Position : w.Write(CUShort(status Or &H1)) : w.Write(CUShort(curcmd)) : w.Write(count)
    End Sub
    ' The last DONE of a response has no DONE_MORE bit.
    Sub FinalDone(tok As Byte, Optional status As Integer = 0)
        If lastDone < 0 OrElse lastDone + 12 <> buf.Length Then WDone(tok, 0)
        Dim e = buf.Position : buf.Position = lastDone
        Dim st = buf.ReadByte() Or (buf.ReadByte() << 8)
        buf.Position = lastDone : w.Write(CUShort((st And Not 1) Or status)) : buf.Position = e
    End Sub

    ' ---------- login ----------
    Sub Run()
        Try
            Dim m = ReadMsg()
            If m Is Nothing Then Return
            If CByte(m(0)) = &H12 Then
                ' PRELOGIN reply: version 12.0.2000, encryption not supported, no instance, no MARS
                Dim opts = {New Byte() {0}, New Byte() {1}, New Byte() {2}, New Byte() {3}, New Byte() {4}}
                ' The encryption option's value 2 tells the client that encryption is not
                ' supported, so the login packet travels unencrypted, where a real SQL Server can
                ' offer TLS. The MARS option is 0, so a client cannot run several result streams
                ' on one connection.
                Dim vals = {New Byte() {12, 0, 7, 208, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
                Dim ms As New MemoryStream, off = 26
                For k = 0 To 4
                    ms.WriteByte(opts(k)(0)) : ms.WriteByte(CByte(off >> 8)) : ms.WriteByte(CByte(off And 255))
                    ms.WriteByte(0) : ms.WriteByte(CByte(vals(k).Length)) : off += vals(k).Length
                Next
                ms.WriteByte(&HFF)
                For Each v In vals : ms.Write(v, 0, v.Length) : Next
                Send(ms.ToArray())
                m = ReadMsg()
                If m Is Nothing Then Return
            End If
            If CByte(m(0)) <> &H10 OrElse Not Login(CType(m(2), Byte())) Then Return
            Dim rd As New Thread(AddressOf Reader) With {.IsBackground = True}
            rd.Start()
            For Each it In q.GetConsumingEnumerable()
                If it Is Nothing Then Exit For
                Dim ty = CByte(it(0))
                If ty = 6 Then
                    attn = False : w.Write(DONE) : w.Write(CUShort(&H20)) : w.Write(CUShort(0)) : w.Write(0L) : Flush() : Continue For
                End If
                If (CByte(it(1)) And 8) <> 0 Then ResetSession()
                If TraceOn AndAlso (CByte(it(1)) And 8) <> 0 Then Console.Error.WriteLine(spid & "> reset")
                Try
                    Select Case ty
                        Case 1 : Batch(CType(it(2), Byte()))
                        Case 3 : Rpc(CType(it(2), Byte()))
                        ' Only SQL batches (1), RPC calls (3) and attention (6) are served.
                        ' Bulk-load and transaction manager requests, which SQL Server accepts,
                        ' end here with error 40000.
                        Case Else : Msg(40000, 16, "Request type " & ty & " (e.g. TDS transaction manager requests) is not supported by the SQL Server stand-in.") : FinalDone(DONE, 2)
                    End Select
                Catch ex As Exception
                    buf.SetLength(0) : lastDone = -1
                    Msg(50000, 16, ex.Message) : FinalDone(DONE, 2)
                End Try
                If attn Then
                    buf.SetLength(0) : lastDone = -1
                Else
                    Flush()
                End If
                If pg.State <> Data.ConnectionState.Open Then Exit For ' the backend is gone (KILL): so is the session
            Next
        Catch ex As Exception
            If TraceOn Then Console.Error.WriteLine("session " & spid & ": " & ex.Message)
        Finally
            q.Add(Nothing)
            Try : Call New NpgsqlCommand("select from tsql.temps(pg_backend_pid())", pg).ExecuteNonQuery() : Catch : End Try ' its ##tables go
            Try : pg?.Dispose() : Catch : End Try
            cli.Close()
        End Try
    End Sub

    Sub Reader()
        Try
            Do
                Dim m = ReadMsg()
                If m Is Nothing Then Exit Do
                If CByte(m(0)) = 6 Then
                    attn = True
                    If TraceOn Then Console.Error.WriteLine(spid & "> attention " & (curCmd IsNot Nothing))
                    Try : curCmd?.Cancel() : Catch ex As Exception : Console.Error.WriteLine("cancel: " & ex.Message) : End Try
                End If
                q.Add(m)
            Loop
        Catch
        End Try
        Try : curCmd?.Cancel() : Catch : End Try
        q.Add(Nothing)
    End Sub

    Function Login(d As Byte()) As Boolean
        Dim f = Function(off As Integer) Encoding.Unicode.GetString(d, BitConverter.ToUInt16(d, off), BitConverter.ToUInt16(d, off + 2) * 2)
        pktSize = Math.Max(512, Math.Min(32767, BitConverter.ToInt32(d, 8)))
        user = f(40) : db = f(68)
        Dim pb = d.Skip(BitConverter.ToUInt16(d, 44)).Take(BitConverter.ToUInt16(d, 46) * 2).Select(Function(b) CByte((((b Xor &HA5) << 4) And &HF0) Or ((b Xor &HA5) >> 4))).ToArray()
        pwd = Encoding.Unicode.GetString(pb)
        ' With no database named in the login, the database named like the user is opened, as
        ' PostgreSQL does. SQL Server would open the login's default database instead.
        If db = "" Then db = user
        If (d(25) And &H80) <> 0 OrElse user = "" Then
            Msg(18452, 14, "Login failed. Windows (trusted/SSPI) logins are not supported by the SQL Server stand-in over PostgreSQL; use SQL Server authentication (Trusted_Connection=no;uid=...;pwd=...).")
            FinalDone(DONE, 2) : Flush() : Return False
        End If
        Try
            Dim cs As New NpgsqlConnectionStringBuilder With {.Host = PgHost, .Port = PgPort, .Username = user, .Password = pwd, .Database = db,
                .CommandTimeout = 0, .Enlist = False, .Pooling = False, .IncludeErrorDetail = True, .ApplicationName = "SqlServer stand-in"}
            pg = New NpgsqlConnection(cs.ConnectionString)
            pg.Open()
            Setup()
        Catch ex As PostgresException
            If ex.SqlState = "3D000" Then Msg(4060, 11, "Cannot open database """ & db & """ requested by the login. The login failed. (" & ex.MessageText & ")")
            Msg(18456, 14, "Login failed for user '" & user & "'. (" & ex.MessageText & ")")
            FinalDone(DONE, 2) : Flush() : Return False
        Catch ex As Exception
            Msg(18456, 14, "Login failed for user '" & user & "'. (" & ex.Message & ")")
            FinalDone(DONE, 2) : Flush() : Return False
        End Try
        EnvChange(1, db, "master")
        Dim p = Token(&HE3) : w.Write(CByte(7)) : w.Write(CByte(5)) : w.Write(Collation) : w.Write(CByte(0)) : EndToken(p)
        EnvChange(2, "us_english", "")
        EnvChange(4, pktSize.ToString, pktSize.ToString)
        ' The login acknowledgement always reports TDS 7.4 and version 12.0.2000 under the name
        ' Microsoft SQL Server, whatever PostgreSQL server is behind it.
        p = Token(&HAD) : w.Write(CByte(1)) : w.Write(New Byte() {&H74, 0, 0, 4}) : BVar("Microsoft SQL Server") : w.Write(New Byte() {12, 0, 7, 208}) : EndToken(p)
        WDone(DONE, 0) : FinalDone(DONE)
        Flush()
        Return True
    End Function

    ' Installs the helper objects when the database lacks this version of them, then puts schema tsql on the search_path.
    Sub Setup()
        Dim sql As String
        Using s = GetType(Session).Assembly.GetManifestResourceStream("tsql.sql"), r As New StreamReader(s)
            sql = r.ReadToEnd()
        End Using
        Dim ver = "v" & BitConverter.ToString(System.Security.Cryptography.SHA1.HashData(Encoding.UTF8.GetBytes(sql)), 0, 6)
        SyncLock InstallLock
            Try
                Using c As New NpgsqlCommand("select obj_description(oid,'pg_namespace') from pg_namespace where nspname='tsql'", pg)
                    If TryCast(c.ExecuteScalar(), String) <> ver Then
                        c.CommandText = "begin; select pg_advisory_xact_lock(7351); " & sql & vbLf & "; comment on schema tsql is '" & ver & "'; commit"
                        c.ExecuteNonQuery()
                    End If
                End Using
            Catch ex As Exception
                Console.Error.WriteLine("tsql helpers not installed in " & db & ": " & ex.Message)
                Using c As New NpgsqlCommand("rollback", pg) : c.ExecuteNonQuery() : End Using
            End Try
        End SyncLock
        Using c As New NpgsqlCommand("select set_config('search_path', current_setting('search_path') || ', tsql', false)", pg)
            c.ExecuteNonQuery()
        End Using
    End Sub

    Sub ResetSession()
        ' A reset (status bit 8) clears only FMTONLY, NO_BROWSETABLE and NOCOUNT and rolls back an
        ' open transaction. SQL Server's connection reset also resets the other SET options and
        ' drops the session's temporary tables, which this session keeps.
        fmtOnly = False : noBrowse = False : noCount = False
        If inTran Then
            inTran = False
            Using c As New NpgsqlCommand("rollback", pg) : c.ExecuteNonQuery() : End Using
        End If
    End Sub

    ' ---------- SQL batch ----------
    Sub Batch(d As Byte())
        Dim hl = BitConverter.ToInt32(d, 0)
        If hl < 4 OrElse hl > d.Length Then hl = 0
        RunBatch(Encoding.Unicode.GetString(d, hl, d.Length - hl), New List(Of Prm), False)
        FinalDone(DONE, If(errored, 2, 0))
    End Sub

    Private errored As Boolean

    ' Runs the statements of a batch; writes results and DONE(INPROC) tokens; stops at the first error.
    Sub RunBatch(sql As String, prms As List(Of Prm), inProc As Boolean)
        errored = False
        If TraceOn Then Console.Error.WriteLine(spid & "> " & sql)
        Dim idx = Function(n As String) prms.FindIndex(Function(x) String.Equals(x.Name, n, StringComparison.OrdinalIgnoreCase))
        Dim stmts = TSql.Split(TSql.Lex(sql)), first = True
        For Each toks In stmts
            If attn Then Exit For
            Dim mark = buf.Position
            Try
                Dim s = TSql.Translate(toks, idx, first)
                first = False
                Select Case s.Kind
                    Case "set"
                        Select Case s.SetOpt
                            Case "FMTONLY" : fmtOnly = s.SetOn
                            Case "NO_BROWSETABLE" : noBrowse = s.SetOn
                            Case "NOCOUNT" : noCount = s.SetOn
                        End Select
                    Case "exec"
                        ' Under SET FMTONLY ON, an EXEC is skipped and sends nothing. SQL Server
                        ' would instead describe the procedure's result sets.
                        If fmtOnly Then Continue For
                        Dim vals = s.Pars.Select(Function(k) prms(k)).ToList()
                        Dim args = s.ExecArgs.Where(Function(a) a.Value IsNot Nothing).Select(Function(a) New Object() {a.Key, a.Value, Nothing}).ToList()
                        CallProc(s.ExecName, args, vals, Nothing)
                    Case "none"
                    Case "restore" : Restore(s, inProc)
                    Case Else
                        If s.Kind = "tran" Then inTran = (s.Sql = "BEGIN")
                        Exec(s, s.Pars.Select(Function(k) prms(k)).ToList(), inProc)
                        If s.Temp IsNot Nothing Then Call New NpgsqlCommand("select tsql.own('" & s.Temp.Replace("'", "''") & "')", pg).ExecuteNonQuery()
                End Select
            Catch ex As Exception
                buf.SetLength(mark) ' drop a half-written result
                Fail(ex)
                ' SQL Server goes on with the next statement after most statement-level errors.
                ' Here the remaining statements of the batch are skipped, and the batch ends with
                ' the one error.
                Exit For
            End Try
        Next
    End Sub

    Sub Fail(ex As Exception)
        errored = True
        Dim pe = TryCast(ex, PostgresException), te = TryCast(ex, TSqlError)
        If attn Then Return
        If pe IsNot Nothing Then
            ' Only the SQLSTATEs listed below get a matching SQL Server error number; for example,
            ' a unique violation (23505) becomes 2627. Any other PostgreSQL error is sent as
            ' 50000, and every error goes out with severity 16.
            Dim n = 50000
            Select Case pe.SqlState
                Case "23505" : n = 2627
                Case "23503" : n = 547
                Case "23502" : n = 515
                Case "42P01" : n = 208
                Case "42703" : n = 207
                Case "42883" : n = 4121
                Case "42601" : n = 102
                Case "22P02", "22007", "22008" : n = 245
                Case "22012" : n = 8134
                Case "22001" : n = 8152
                Case "55006" : n = 3101
            End Select
            Msg(n, 16, pe.MessageText & If(pe.Detail IsNot Nothing, " " & pe.Detail, ""))
            ' PostgreSQL aborts the whole transaction on any error, so it is rolled back here and
            ' the session leaves it. SQL Server keeps the transaction open after most errors
            ' unless XACT_ABORT is on.
            If inTran AndAlso pg.FullState = Data.ConnectionState.Open Then
                Try
                    Using c As New NpgsqlCommand("rollback", pg) : c.ExecuteNonQuery() : End Using
                Catch
                End Try
                inTran = False
            End If
        Else
            Msg(If(te IsNot Nothing, te.Number, 50000), 16, ex.Message)
        End If
    End Sub

    ' RESTORE FILELISTONLY lists the archive's database files; RESTORE DATABASE (re)creates the database and loads it.
    Sub Restore(s As Stmt, inProc As Boolean)
        Dim f = s.Disk.Replace("\"c, "/"c)
        If Not File.Exists(f) Then Throw New TSqlError(3201, "Cannot open backup device '" & s.Disk & "'. Operating system error 2(The system cannot find the file specified.).")
        Dim src = Text.RegularExpressions.Regex.Match(Tool(3241, "pg_restore", "-l", f), "dbname: (.*)").Groups(1).Value.Trim
        If s.ExecName Is Nothing Then
            Exec(New Stmt With {.Sql = "select name ""LogicalName"", filename ""PhysicalName"", type ""Type"", fileid ""FileId"" from tsql.sysfiles($1)"}, {New Prm With {.Value = src}}.ToList, inProc)
            Return
        End If
        For Each sql In {"drop database if exists ", "create database "}
            Call New NpgsqlCommand(sql & TSql.QuoteId(s.ExecName), pg).ExecuteNonQuery()
        Next
        Tool(3013, "pg_restore", "--no-owner", "--no-privileges", "--exit-on-error", "-h", PgHost, "-p", PgPort.ToString, "-U", user, "-d", s.ExecName, f)
    End Sub

    ' Runs a PostgreSQL client program as the login; a failure is SQL Server error num with the program's message.
    Function Tool(num As Integer, ParamArray a() As String) As String
        Dim psi As New ProcessStartInfo(a(0)) With {.RedirectStandardOutput = True, .RedirectStandardError = True}
        For Each x In a.Skip(1) : psi.ArgumentList.Add(x) : Next
        psi.Environment("PGPASSWORD") = pwd
        Using p = Process.Start(psi)
            Dim e = p.StandardError.ReadToEndAsync(), o = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New TSqlError(num, e.Result.Trim)
            Return o
        End Using
    End Function

    Shared Function TextOf(v As Object) As String
        Select Case True
            Case TypeOf v Is DateTime : Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss.FFFFFFF", CultureInfo.InvariantCulture)
            Case TypeOf v Is Boolean : Return If(CBool(v), "1", "0")
            Case TypeOf v Is Double : Return CDbl(v).ToString("R", CultureInfo.InvariantCulture)
            Case TypeOf v Is Single : Return CSng(v).ToString("R", CultureInfo.InvariantCulture)
            Case TypeOf v Is DateTimeOffset : Return CType(v, DateTimeOffset).ToString("yyyy-MM-dd HH:mm:ss.FFFFFFFzzz", CultureInfo.InvariantCulture)
        End Select
        Return Convert.ToString(v, CultureInfo.InvariantCulture)
    End Function

    ' Parameters travel as untyped text literals ('unknown'), so PostgreSQL converts them like literals in the SQL.
    Function NewCmd(sql As String, vals As List(Of Prm)) As NpgsqlCommand
        Dim c As New NpgsqlCommand(sql, pg) With {.CommandTimeout = 0}
        For Each p In vals
            If TypeOf p.Value Is Byte() Then
                c.Parameters.Add(New NpgsqlParameter With {.NpgsqlDbType = NpgsqlDbType.Bytea, .Value = p.Value})
            Else
                c.Parameters.Add(New NpgsqlParameter With {.NpgsqlDbType = NpgsqlDbType.Unknown, .Value = If(IsDBNull(p.Value), DBNull.Value, CObj(TextOf(p.Value)))})
            End If
        Next
        If TraceOn Then Console.Error.WriteLine("   pg: " & sql)
        curCmd = c
        Return c
    End Function

    Sub Exec(s As Stmt, vals As List(Of Prm), inProc As Boolean)
        Dim beh = If(fmtOnly, Data.CommandBehavior.SchemaOnly, Data.CommandBehavior.Default) Or If(noBrowse OrElse fmtOnly, Data.CommandBehavior.KeyInfo, 0)
        Dim cmdCode = If(s.Verb = "INSERT", &HC3, If(s.Verb = "DELETE", &HC4, If(s.Verb = "UPDATE", &HC5, &HC1)))
        Using c = NewCmd(s.Sql, vals), r = c.ExecuteReader(beh)
            Dim gotRows = False
            Do
                If r.FieldCount > 0 Then
                    Dim n = Result(r, s.Names, noBrowse OrElse fmtOnly)
                    lastCount = n : gotRows = True
                    WDone(If(inProc, DONEINPROC, DONE), If(noCount OrElse fmtOnly, 0, &H10), &HC1, n)
                End If
            Loop While r.NextResult()
            r.Close()
            If Not gotRows AndAlso Not fmtOnly Then
                lastCount = Math.Max(0, r.RecordsAffected)
                WDone(If(inProc, DONEINPROC, DONE), If(noCount OrElse r.RecordsAffected < 0, 0, &H10), cmdCode, lastCount)
            End If
        End Using
        curCmd = Nothing
    End Sub

    ' ---------- result sets ----------
    Function Result(r As NpgsqlDataReader, names As Dictionary(Of String, String), keyInfo As Boolean) As Integer
        Dim n = r.FieldCount, cols(n - 1) As Col
        Dim schema = If(keyInfo, r.GetColumnSchema(), Nothing)
        For i = 0 To n - 1
            Dim nm = r.GetName(i), sp As String = Nothing
            If nm = "?column?" Then nm = ""
            If names IsNot Nothing AndAlso names.TryGetValue(nm, sp) AndAlso sp.ToLowerInvariant = nm Then nm = sp
            Dim c As New Col With {.Name = nm}
            Select Case r.GetDataTypeOID(i)
                Case 16 : c.Ty = &H68 : c.Len = 1
                Case 20, 26 : c.Ty = &H26 : c.Len = 8
                Case 21 : c.Ty = &H26 : c.Len = 2
                Case 23 : c.Ty = &H26 : c.Len = 4
                Case 700 : c.Ty = &H6D : c.Len = 4
                Case 701 : c.Ty = &H6D : c.Len = 8
                Case 1700, 790 : c.Ty = &H6A : c.Len = 17 : c.Scale = 255
                Case 1082 : c.Ty = &H28
                Case 1083 : c.Ty = &H29 : c.Scale = 7
                Case 1114, 1184 : c.Ty = &H2A : c.Scale = 7
                Case 17 : c.Ty = &HA5 : c.Len = &HFFFF
                Case 2950 : c.Ty = &H24 : c.Len = 16
                ' PostgreSQL types not listed, such as varchar, text and json, go out as nvarchar.
                ' The length is max unless key information gives a size of 1 to 4000 characters.
                ' Money (790) goes out as decimal, and varchar comes back as nvarchar, not
                ' varchar.
                Case Else : c.Ty = &HE7 : c.Len = &HFFFF
            End Select
            If schema IsNot Nothing Then
                Dim sc = schema(i)
                If c.Ty = &HE7 AndAlso sc.ColumnSize.HasValue AndAlso sc.ColumnSize > 0 AndAlso sc.ColumnSize <= 4000 Then c.Len = sc.ColumnSize.Value * 2
                If c.Ty = &H6A AndAlso sc.NumericScale.HasValue AndAlso sc.NumericScale >= 0 Then c.Scale = CByte(sc.NumericScale.Value) : c.Prec = CByte(If(sc.NumericPrecision, 38))
                Dim ident = sc.IsIdentity.GetValueOrDefault OrElse sc.IsAutoIncrement.GetValueOrDefault
                c.BaseTable = sc.BaseTableName : c.BaseCol = sc.BaseColumnName : c.IsKey = sc.IsKey.GetValueOrDefault
                ' a NOT NULL int/bit/float column goes as the fixed-length type (INT4...), as SQL Server sends it
                c.NotNull = Not sc.AllowDBNull.GetValueOrDefault(True) AndAlso (c.Ty = &H26 OrElse c.Ty = &H68 OrElse c.Ty = &H6D)
                c.Flags = If(c.NotNull, 0, 1) Or If(ident, &H10, If(String.IsNullOrEmpty(c.BaseTable), 0, 8))
            End If
            cols(i) = c
        Next
        Dim rows As New List(Of Object())
        While Not attn AndAlso r.Read()
            Dim v(n - 1) As Object
            For i = 0 To n - 1
                Try
                    v(i) = r.GetValue(i)
                Catch
                    v(i) = r.GetFieldValue(Of String)(i)
                End Try
            Next
            rows.Add(v)
        End While
        For i = 0 To n - 1
            If cols(i).Scale = 255 Then
                Dim k = i
                ' When key information gives no scale, a numeric column is sent with the largest
                ' scale found among the returned values, capped at 18. For example, values 1.5 and
                ' 2.25 give scale 2, and an empty result gives 0. SQL Server would send the
                ' declared scale, so here the same query can report different scales.
                cols(i).Scale = CByte(Math.Min(18, rows.Select(Function(x) If(TypeOf x(k) Is Decimal, (Decimal.GetBits(CDec(x(k)))(3) >> 16) And 255, 0)).DefaultIfEmpty(0).Max()))
            End If
        Next
        ' COLMETADATA
        w.Write(CByte(&H81)) : w.Write(CUShort(n))
        For Each c In cols
            w.Write(0) : w.Write(CUShort(c.Flags)) : TypeInfo(c) : BVar(c.Name)
        Next
        If keyInfo Then
            Dim tabs = cols.Where(Function(c) Not String.IsNullOrEmpty(c.BaseTable)).Select(Function(c) c.BaseTable).Distinct().ToList()
            Dim p = Token(&HA4)
            For Each t In tabs : w.Write(CByte(1)) : USVar(t) : Next
            EndToken(p)
            p = Token(&HA5)
            For i = 0 To n - 1
                Dim c = cols(i), tn = If(String.IsNullOrEmpty(c.BaseTable), 0, tabs.IndexOf(c.BaseTable) + 1)
                Dim diff = tn > 0 AndAlso c.BaseCol IsNot Nothing AndAlso c.BaseCol <> c.Name
                w.Write(CByte(i + 1)) : w.Write(CByte(tn)) : w.Write(CByte(If(tn = 0, 4, 0) Or If(c.IsKey, 8, 0) Or If(diff, &H20, 0)))
                If diff Then BVar(c.BaseCol)
            Next
            EndToken(p)
        End If
        For Each v In rows
            w.Write(CByte(&HD1))
            For i = 0 To n - 1 : Value(cols(i), v(i)) : Next
        Next
        Return rows.Count
    End Function

    Sub TypeInfo(c As Col)
        If c.NotNull Then
            w.Write(CByte(If(c.Ty = &H68, &H32, If(c.Ty = &H6D, If(c.Len = 4, &H3B, &H3E), If(c.Len = 1, &H30, If(c.Len = 2, &H34, If(c.Len = 4, &H38, &H7F)))))))
            Return
        End If
        w.Write(c.Ty)
        Select Case c.Ty
            Case &H26, &H68, &H6D, &H24, &H6F : w.Write(CByte(c.Len))
            Case &H6A : w.Write(CByte(17)) : w.Write(c.Prec) : w.Write(c.Scale)
            Case &H29, &H2A : w.Write(c.Scale)
            Case &HE7 : w.Write(CUShort(c.Len)) : w.Write(Collation)
            Case &HA5 : w.Write(CUShort(c.Len))
        End Select
    End Sub

    Sub Plp(b As Byte())
        w.Write(CLng(b.Length))
        If b.Length > 0 Then w.Write(b.Length) : w.Write(b)
        w.Write(0)
    End Sub

    Sub Value(c As Col, v As Object)
        Dim isNull = v Is Nothing OrElse IsDBNull(v)
        If c.NotNull Then
            Dim o As New MemoryStream, sw = w
            w = New BinaryWriter(o)
            Try : Value(New Col With {.Ty = c.Ty, .Len = c.Len}, If(isNull, 0, v)) : Finally : w = sw : End Try
            w.Write(o.ToArray(), 1, CInt(o.Length) - 1) ' without the length byte
            Return
        End If
        If isNull Then
            Select Case c.Ty
                Case &HE7, &HA5
                    If c.Len = &HFFFF Then w.Write(-1L) Else w.Write(CUShort(&HFFFF))
                Case Else : w.Write(CByte(0))
            End Select
            Return
        End If
        Select Case c.Ty
            Case &H26
                Dim x = Convert.ToInt64(If(TypeOf v Is Boolean, If(CBool(v), 1, 0), v), CultureInfo.InvariantCulture)
                w.Write(CByte(c.Len))
                Select Case c.Len
                    Case 1 : w.Write(CByte(x))
                    Case 2 : w.Write(CShort(x))
                    Case 4 : w.Write(CInt(x))
                    Case Else : w.Write(x)
                End Select
            Case &H68
                w.Write(CByte(1)) : w.Write(CByte(If(If(TypeOf v Is String, CStr(v).Trim <> "0" AndAlso CStr(v).Trim.ToLower <> "false", Convert.ToBoolean(v)), 1, 0)))
            Case &H6D
                If c.Len = 4 Then w.Write(CByte(4)) : w.Write(Convert.ToSingle(v, CultureInfo.InvariantCulture)) Else w.Write(CByte(8)) : w.Write(Convert.ToDouble(v, CultureInfo.InvariantCulture))
            Case &H6A
                Dim d = Convert.ToDecimal(v, CultureInfo.InvariantCulture), bits = Decimal.GetBits(d), sc = (bits(3) >> 16) And 255
                Dim m = New BigInteger(CUInt(bits(0))) + (New BigInteger(CUInt(bits(1))) << 32) + (New BigInteger(CUInt(bits(2))) << 64)
                If c.Scale >= sc Then m *= BigInteger.Pow(10, c.Scale - sc) Else m = BigInteger.Divide(m + BigInteger.Pow(10, sc - c.Scale) / 2, BigInteger.Pow(10, sc - c.Scale))
                Dim mb = m.ToByteArray(), o(15) As Byte
                Array.Copy(mb, o, Math.Min(16, mb.Length))
                w.Write(CByte(17)) : w.Write(CByte(If(bits(3) < 0, 0, 1))) : w.Write(o)
            Case &H28, &H29, &H2A, &H6F
                Dim dt As DateTime
                If TypeOf v Is DateTime Then
                    dt = CDate(v) : If dt.Kind = DateTimeKind.Utc Then dt = dt.ToLocalTime()
                ElseIf TypeOf v Is TimeSpan Then
                    dt = New DateTime(CType(v, TimeSpan).Ticks)
                ElseIf TypeOf v Is DateTimeOffset Then
                    dt = CType(v, DateTimeOffset).LocalDateTime
                ElseIf TypeOf v Is DateOnly Then
                    dt = CType(v, DateOnly).ToDateTime(TimeOnly.MinValue)
                Else
                    dt = DateTime.Parse(Convert.ToString(v, CultureInfo.InvariantCulture), CultureInfo.InvariantCulture)
                End If
                Dim days = dt.Date.Ticks \ TimeSpan.TicksPerDay, tm = dt.TimeOfDay.Ticks
                Select Case c.Ty
                    Case &H28 : w.Write(CByte(3)) : W3(days)
                    Case &H29 : w.Write(CByte(5)) : W5(tm)
                    Case &H2A : w.Write(CByte(8)) : W5(tm) : W3(days)
                    Case Else
                        w.Write(CByte(8)) : w.Write(CInt((dt.Date - New DateTime(1900, 1, 1)).Days)) : w.Write(CUInt(Math.Round(tm * 300.0 / TimeSpan.TicksPerSecond)))
                End Select
            Case &H24
                w.Write(CByte(16)) : w.Write(If(TypeOf v Is Guid, CType(v, Guid), Guid.Parse(v.ToString)).ToByteArray())
            Case &HA5
                Dim b = If(TypeOf v Is Byte(), CType(v, Byte()), Encoding.UTF8.GetBytes(v.ToString))
                If c.Len = &HFFFF Then Plp(b) Else w.Write(CUShort(b.Length)) : w.Write(b)
            Case Else
                Dim s = If(TypeOf v Is String, CStr(v), TextOf(v))
                Dim b = Encoding.Unicode.GetBytes(s)
                If c.Len = &HFFFF Then
                    Plp(b)
                Else
                    If b.Length > c.Len Then b = b.Take(c.Len).ToArray()
                    w.Write(CUShort(b.Length)) : w.Write(b)
                End If
        End Select
    End Sub
    Sub W3(x As Long)
        w.Write(CByte(x And 255)) : w.Write(CByte((x >> 8) And 255)) : w.Write(CByte((x >> 16) And 255))
    End Sub
    Sub W5(x As Long)
        W3(x) : w.Write(CByte((x >> 24) And 255)) : w.Write(CByte((x >> 32) And 255))
    End Sub

    ' ---------- RPC ----------
    Sub Rpc(d As Byte())
        Dim r As New Rd(d) With {.Pos = BitConverter.ToInt32(d, 0)}
        While r.Pos < d.Length
            Dim nl = r.U16(), name As String, procId = 0
            If nl = &HFFFF Then procId = r.U16() : name = "" Else name = r.Str(nl)
            r.U16() ' option flags
            Dim prms As New List(Of Prm)
            While r.Pos < d.Length AndAlso d(r.Pos) <> &HFF AndAlso d(r.Pos) <> &H80
                Dim p As New Prm With {.Ord = prms.Count}
                p.Name = r.Str(r.U8()) : p.Flags = r.U8()
                r.TypeInfo(p) : p.Value = r.Value(p)
                prms.Add(p)
            End While
            Dim more = r.Pos < d.Length
            If more Then r.Pos += 1
            Dim lname = name.ToLowerInvariant
            If lname.StartsWith("sp_") OrElse lname.StartsWith("[sp_") Then lname = lname.Trim("["c, "]"c)
            Dim outs As New Dictionary(Of String, Object), status = 0, rets As New List(Of Prm)
            errored = False
            Dim mark = buf.Position
            Try
                Select Case If(procId > 0, procId.ToString, lname)
                    ' Of the well-known procedure ids, only 10 (sp_executesql) is handled. Others,
                    ' such as sp_prepare or sp_execute, reach CallProc with an empty name and fail
                    ' with 2812, whereas SQL Server runs them.
                    Case "10", "sp_executesql"
                        RunBatch(CStr(prms(0).Value), prms.Skip(2).ToList(), True)
                        rets = prms.Skip(2).Where(Function(x) x.IsOut).ToList()
                    Case Else
                        If TraceOn Then Console.Error.WriteLine(spid & "> exec " & name & " " & String.Join(", ", prms.Select(Function(x) x.Name & "=" & TextOf(x.Value))))
                        status = CallProc(name, prms.Select(Function(x) New Object() {x.Name, Nothing, x}).ToList(), New List(Of Prm), outs)
                        For Each p In prms.Where(Function(x) x.IsOut)
                            Dim key = "p_" & p.Name.TrimStart("@"c).ToLowerInvariant, v As Object = Nothing
                            If outs.TryGetValue(key, v) Then
                                p.Value = v
                            ElseIf outs.Count = 1 AndAlso prms.Where(Function(x) x.IsOut).Count = 1 Then
                                p.Value = outs.Values.First()
                            End If
                            rets.Add(p)
                        Next
                End Select
                If Not errored Then
                    w.Write(CByte(&H79)) : w.Write(status)
                    For Each p In rets : ReturnValue(p) : Next
                End If
            Catch ex As Exception
                buf.SetLength(mark)
                Fail(ex)
            End Try
            If more Then WDone(DONEPROC, If(errored, 2, 0)) Else FinalDone(DONEPROC, If(errored, 2, 0))
        End While
    End Sub

    Sub ReturnValue(p As Prm)
        Dim c As New Col With {.Ty = &HE7, .Len = &HFFFF}
        ' An OUTPUT value goes back in one type per family, not in the caller's declared type.
        ' Money and smallmoney return as decimal(19,4) and smalldatetime as datetime. An nvarchar
        ' or varchar parameter returns as nvarchar(4000) when its value fits, else as
        ' nvarchar(max).
        Select Case p.Ty
            Case &H30, &H34, &H38, &H7F, &H26 : c.Ty = &H26 : c.Len = If(p.Ty = &H26, p.Len, If(p.Ty = &H30, 1, If(p.Ty = &H34, 2, If(p.Ty = &H38, 4, 8))))
            Case &H32, &H68 : c.Ty = &H68 : c.Len = 1
            Case &H3B, &H3E, &H6D : c.Ty = &H6D : c.Len = If(p.Ty = &H3B, 4, If(p.Ty = &H3E, 8, p.Len))
            Case &H6A, &H6C, &H37, &H3F : c.Ty = &H6A : c.Prec = p.Prec : c.Scale = p.Scale
            Case &H3C, &H7A, &H6E : c.Ty = &H6A : c.Prec = 19 : c.Scale = 4
            Case &H3D, &H3A, &H6F : c.Ty = &H6F : c.Len = 8
            Case &H28, &H29, &H2A : c.Ty = p.Ty : c.Scale = 7
            Case &H24 : c.Ty = &H24 : c.Len = 16
            Case &HA5, &HAD, &H22 : c.Ty = &HA5
            Case &HE7, &HEF, &HA7, &HAF
                If p.Len <> &HFFFF AndAlso (IsDBNull(p.Value) OrElse TextOf(p.Value).Length * 2 <= 8000) Then c.Len = 8000
        End Select
        w.Write(CByte(&HAC)) : w.Write(CUShort(p.Ord)) : BVar(p.Name) : w.Write(CByte(1)) : w.Write(0) : w.Write(CUShort(1))
        TypeInfo(c)
        Try
            Value(c, p.Value)
        Catch ex As Exception
            Throw New Exception("OUTPUT parameter " & p.Name & " cannot take the value '" & TextOf(p.Value) & "': " & ex.Message)
        End Try
    End Sub

    ' Calls usp_x through pg_proc: args are {T-SQL name or Nothing, SQL expression, Prm or Nothing}.
    ' Fills outs with the OUT/INOUT columns (p_name -> value); returns the return status.
    Function CallProc(name As String, args As List(Of Object()), vals As List(Of Prm), outs As Dictionary(Of String, Object)) As Integer
        Dim pn = name.Split("."c).Last().Trim("["c, "]"c).ToLowerInvariant
        Dim info As Object()
        Using c As New NpgsqlCommand("select p.proname, p.prokind::text, p.proretset, coalesce(p.proargnames, '{}'), coalesce(p.proargmodes::text[], '{}'), " &
                "p.prorettype::regtype::text from pg_proc p where lower(p.proname) = $1 and pg_function_is_visible(p.oid) order by p.pronargs desc limit 1", pg)
            c.Parameters.Add(New NpgsqlParameter With {.Value = pn})
            Using r = c.ExecuteReader()
                If Not r.Read() Then Throw New TSqlError(2812, "Could not find stored procedure '" & name & "'.")
                info = {r.GetString(0), r.GetString(1), r.GetBoolean(2), r.GetFieldValue(Of String())(3), r.GetFieldValue(Of String())(4), r.GetString(5)}
            End Using
        End Using
        Dim pname = CStr(info(0)), kind = CStr(info(1)), retSet = CBool(info(2)), an = CType(info(3), String()), am = CType(info(4), String()), rt = CStr(info(5))
        Dim mode = Function(k As Integer) If(am.Length = 0, "i", am(k))
        Dim inArgs = Enumerable.Range(0, an.Length).Where(Function(k) mode(k) <> "o" AndAlso mode(k) <> "t").Select(Function(k) an(k)).ToList()
        Dim hasOut = am.Any(Function(m) m = "o" OrElse m = "b")
        Dim parts As New List(Of String), given As New HashSet(Of String), pos = 0
        For Each a In args
            Dim an1 As String
            If String.IsNullOrEmpty(CStr(a(0))) Then
                If pos >= inArgs.Count Then Throw New TSqlError(8144, "Procedure or function " & name & " has too many arguments specified.")
                an1 = inArgs(pos) : pos += 1
            Else
                an1 = "p_" & CStr(a(0)).TrimStart("@"c).ToLowerInvariant
                Dim k = Array.IndexOf(an, an1)
                If k < 0 Then Throw New TSqlError(8145, CStr(a(0)) & " is not a parameter for procedure " & name & ".")
                If mode(k) = "o" AndAlso kind <> "p" Then Continue For
            End If
            If a(2) IsNot Nothing Then vals.Add(CType(a(2), Prm)) : a(1) = "$" & vals.Count
            parts.Add(TSql.QuoteId(an1) & " => " & CStr(a(1))) : given.Add(an1)
        Next
        If kind = "p" Then
            For k = 0 To an.Length - 1
                If (mode(k) = "o" OrElse mode(k) = "b") AndAlso Not given.Contains(an(k)) Then parts.Add(TSql.QuoteId(an(k)) & " => NULL")
            Next
        End If
        Dim callee = TSql.QuoteId(pname) & "(" & String.Join(", ", parts) & ")"
        Dim sql = If(kind = "p", "CALL " & callee, If(retSet OrElse hasOut, "SELECT * FROM " & callee, "SELECT " & callee))
        Dim status = 0
        Using c = NewCmd(sql, vals), r = c.ExecuteReader()
            If retSet OrElse (Not hasOut AndAlso kind <> "p" AndAlso rt <> "void" AndAlso rt <> "integer" AndAlso rt <> "smallint" AndAlso rt <> "bigint") Then
                Do
                    If r.FieldCount > 0 Then
                        Dim n = Result(r, Nothing, False) : lastCount = n
                        WDone(DONEINPROC, If(noCount, 0, &H10), &HC1, n)
                    End If
                Loop While r.NextResult()
            ElseIf r.Read() AndAlso r.FieldCount > 0 Then
                If hasOut OrElse kind = "p" Then
                    For i = 0 To r.FieldCount - 1
                        If outs IsNot Nothing Then outs(r.GetName(i).ToLowerInvariant) = r.GetValue(i)
                    Next
                ElseIf Not r.IsDBNull(0) AndAlso rt <> "void" Then
                    status = Convert.ToInt32(r.GetValue(0))
                End If
            End If
        End Using
        curCmd = Nothing
        Return status
    End Function
End Class

' Little-endian reader over an RPC payload.
Public Class Rd
    Public Pos As Integer
    ReadOnly d As Byte()
    Sub New(b As Byte())
        d = b
    End Sub
    Function U8() As Byte
        Pos += 1 : Return d(Pos - 1)
    End Function
    Function U16() As Integer
        Pos += 2 : Return BitConverter.ToUInt16(d, Pos - 2)
    End Function
    Function I32() As Integer
        Pos += 4 : Return BitConverter.ToInt32(d, Pos - 4)
    End Function
    Function Bytes(n As Integer) As Byte()
        Dim b(n - 1) As Byte : Buffer.BlockCopy(d, Pos, b, 0, n) : Pos += n : Return b
    End Function
    Function Str(nChars As Integer) As String
        Return Encoding.Unicode.GetString(Bytes(nChars * 2))
    End Function

    Sub TypeInfo(p As Prm)
        p.Ty = U8()
        Select Case p.Ty
            Case &H1F : p.Len = 0
            Case &H30, &H32 : p.Len = 1
            Case &H34 : p.Len = 2
            Case &H38, &H3A, &H3B, &H7A : p.Len = 4
            Case &H7F, &H3C, &H3D, &H3E : p.Len = 8
            Case &H24, &H26, &H68, &H6D, &H6E, &H6F : p.Len = U8()
            Case &H6A, &H6C, &H37, &H3F : p.Len = U8() : p.Prec = U8() : p.Scale = U8()
            Case &H28
            Case &H29, &H2A, &H2B : p.Scale = U8()
            Case &HA5, &HAD : p.Len = U16()
            Case &HA7, &HAF, &HE7, &HEF : p.Len = U16() : p.Coll = Bytes(5)
            Case &H22 : p.Len = I32()
            Case &H23, &H63 : p.Len = I32() : p.Coll = Bytes(5)
            Case &HF1 : p.Len = &HFFFF
                If U8() = 1 Then U8() : Str(U8()) : U8() : Str(U8()) : Str(U16())
            Case Else : Throw New Exception("Parameter type 0x" & p.Ty.ToString("X2") & " is not supported by the SQL Server stand-in.")
        End Select
    End Sub

    Function Value(p As Prm) As Object
        Dim b As Byte()
        Select Case p.Ty
            Case &H1F : Return DBNull.Value
            Case &H30, &H32, &H34, &H38, &H3A, &H3B, &H7A, &H7F, &H3C, &H3D, &H3E : b = Bytes(p.Len)
            Case &H24, &H26, &H68, &H6D, &H6E, &H6F, &H6A, &H6C, &H37, &H3F, &H28, &H29, &H2A, &H2B
                Dim l = U8()
                If l = 0 Then Return DBNull.Value
                b = Bytes(l)
            Case &H22, &H23, &H63
                Dim l = I32()
                If l = -1 Then Return DBNull.Value
                b = Bytes(l)
            Case Else
                If p.Len = &HFFFF Then
                    Dim total = BitConverter.ToInt64(d, Pos) : Pos += 8
                    If total = -1 Then Return DBNull.Value
                    Dim ms As New MemoryStream
                    Do
                        Dim cl = I32()
                        If cl = 0 Then Exit Do
                        ms.Write(Bytes(cl), 0, cl)
                    Loop
                    b = ms.ToArray()
                Else
                    Dim l = U16()
                    If l = &HFFFF Then Return DBNull.Value
                    b = Bytes(l)
                End If
        End Select
        Dim n = b.Length
        Select Case p.Ty
            Case &H30 : Return CInt(b(0))
            Case &H32, &H68 : Return b(0) <> 0
            Case &H34, &H38, &H7F, &H26
                Select Case n
                    Case 1 : Return CInt(b(0))
                    Case 2 : Return CInt(BitConverter.ToInt16(b, 0))
                    Case 4 : Return BitConverter.ToInt32(b, 0)
                    Case Else : Return BitConverter.ToInt64(b, 0)
                End Select
            Case &H3B, &H3E, &H6D : Return If(n = 4, CDbl(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
            Case &H3C, &H7A, &H6E
                Dim m = If(n = 4, CLng(BitConverter.ToInt32(b, 0)), (CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4))
                Return m / 10000D
            Case &H3D, &H3A, &H6F
                If n = 4 Then Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2))
                Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddTicks(CLng(Math.Round(BitConverter.ToUInt32(b, 4) * (TimeSpan.TicksPerSecond / 300.0))))
            Case &H6A, &H6C, &H37, &H3F
                Dim m(11) As Byte : Array.Copy(b, 1, m, 0, Math.Min(12, n - 1))
                Return New Decimal(BitConverter.ToInt32(m, 0), BitConverter.ToInt32(m, 4), BitConverter.ToInt32(m, 8), b(0) = 0, Math.Min(p.Scale, CByte(28)))
            Case &H24 : Return New Guid(b)
            Case &H28 : Return New DateTime(Days(b, 0) * TimeSpan.TicksPerDay)
            Case &H29, &H2A, &H2B
                Dim tl = If(p.Scale <= 2, 3, If(p.Scale <= 4, 4, 5)), t = 0L
                For k = tl - 1 To 0 Step -1 : t = (t << 8) Or b(k) : Next
                t *= CLng(Math.Pow(10, 7 - p.Scale))
                If p.Ty = &H29 Then Return New TimeSpan(t)
                Dim dt = New DateTime(Days(b, tl) * TimeSpan.TicksPerDay + t)
                If p.Ty = &H2B Then Return New DateTimeOffset(dt.AddMinutes(BitConverter.ToInt16(b, tl + 3)), TimeSpan.FromMinutes(BitConverter.ToInt16(b, tl + 3)))
                Return dt
            Case &HE7, &HEF, &H63, &HF1 : Return Encoding.Unicode.GetString(b)
            Case &HA7, &HAF, &H23
                Return CodePage(p.Coll).GetString(b)
        End Select
        Return b
    End Function

    Shared Function Days(b As Byte(), o As Integer) As Long
        Return b(o) Or (CLng(b(o + 1)) << 8) Or (CLng(b(o + 2)) << 16)
    End Function

    Shared Function CodePage(coll As Byte()) As Encoding
        ' Only the Chinese, Japanese and Korean LCIDs below get their own code page, and a
        ' parameter without a collation is read as code page 950. Any other LCID is read as code
        ' page 1252, whereas SQL Server uses each collation's own code page.
        Dim lcid = If(coll Is Nothing, &H404, coll(0) Or (CInt(coll(1)) << 8) Or ((coll(2) And &HF) << 16))
        Select Case lcid
            Case &H404, &HC04, &H1404 : Return Encoding.GetEncoding(950)
            Case &H804, &H1004 : Return Encoding.GetEncoding(936)
            Case &H411 : Return Encoding.GetEncoding(932)
            Case &H412 : Return Encoding.GetEncoding(949)
        End Select
        Return Encoding.GetEncoding(1252)
    End Function
End Class
