Imports System.Data.SqlClient
Imports System.IO

''' <summary>
''' Statements about the server: RestoreDatabase restores a backup (a pg_dump -Fc archive) into a new database, and
''' Z001 lists a logged-in session (a global ## table) until that session ends.
''' </summary>
Public Class ServerLevelTest
    ''' <summary>A connection of the login to db that is not pooled, so its session ends when it closes.</summary>
    Private Shared Function Cnn(ByVal db As String) As SqlConnection
        ' The builder keeps the server and login from gStrConn and changes only the database.
        Dim c As New SqlConnection(New SqlConnectionStringBuilder(clsPublic.gStrConn.StrCnn) With {.InitialCatalog = db, .Pooling = False}.ConnectionString)
        c.Open()
        Return c
    End Function

    Private Shared Sub Sql(ByVal db As String, ByVal ParamArray sqls() As String)
        Using c = Cnn(db)
            ' Each statement runs as its own command, in the given order, on one connection that
            ' closes at End Using.
            For Each s In sqls : Call New SqlCommand(s, c).ExecuteNonQuery() : Next
        End Using
    End Sub

    ''' <summary>frmRestore's Restore with txtDB = db, answered Yes; waits for its thread and returns the steps' results.</summary>
    Private Shared Function Restore(ByVal db As String, ByVal file As String) As String()
        Dim frm As New RestoreDatabase.frmRestore, r As String() = Nothing
        frm.Show()
        ' t is the 60-second deadline for the wait loop below.
        Dim lst As ListView = Ui.Item(frm, "lstResult"), btn As Button = Ui.Item(frm, "btnRestore"), t = Now.AddSeconds(60)
        Ui.Item(frm, "txtDB").Text = db
        ' An empty file keeps whatever path the form already has in txtFile.
        If file <> "" Then Ui.Item(frm, "txtFile").Text = file
        Ui.Run(Sub()
                   btn.PerformClick()
                   ' The restore runs on its own thread after the click, so the loop pumps
                   ' messages until a result row exists and the button is enabled again, or until
                   ' the deadline passes.
                   Do While (lst.Items.Count = 0 OrElse Not btn.Enabled) AndAlso Now < t
                       Application.DoEvents() : Threading.Thread.Sleep(50)
                   Loop
               End Sub, DialogResult.Yes)
        ' The third column of each result row holds that step's outcome, such as "OK" or "Fail".
        r = lst.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text).ToArray()
        ' On a failure, txtError's text is added as one extra element, so four step results put
        ' the server's message at index 4.
        If r.Contains("Fail") Then r = r.Concat({Ui.Item(frm, "txtError").Text}).ToArray()
        frm.Close()
        Return r
    End Function

    <Fact>
    Public Sub RestoreDatabase_RestoresABackupIntoANewDatabase()
        Start.Login()
        Dim main = Value("select db_name()"), bak = Path.Combine(Application.StartupPath, "dbback", "srv.bak")
        Dim src = main & "_src", dst = main & "_dst"
        For Each d In {src, dst}
            ' Databases left by an earlier run are dropped, so both the create and the restore
            ' start from nothing.
            If Value("select name from master..sysdatabases where name='" & d & "'") <> "" Then Sql(main, "drop database " & d)
        Next
        Sql(main, "create database [" & src & "] on(name=[" & src & "],filename='/tmp/" & src & ".mdf') log on(name=[" & src & "_log],filename='/tmp/" & src & "_log.ldf')")
        Sql(src, "create table t(c001 varchar(10))", "insert into t values('restored')")
        Directory.CreateDirectory(Path.GetDirectoryName(bak))
        Dim psi As New ProcessStartInfo("pg_dump", "-Fc -h 127.0.0.1 -U mes -f " & bak & " " & src) With {.UseShellExecute = False}
        psi.EnvironmentVariables("PGPASSWORD") = "mes"
        ' Waiting for pg_dump to exit means the archive is fully written before Restore reads it.
        Process.Start(psi).WaitForExit()
        Assert.Equal({"OK", "OK", "OK", "OK", "OK", "OK"}, Restore(dst, ""))
        Using c = Cnn(dst)
            ' The row is read back through dst, which shows that the data came from src's archive.
            Assert.Equal("restored", New SqlCommand("select c001 from t", c).ExecuteScalar())
        End Using
    End Sub

    <Fact>
    Public Sub RestoreDatabase_ReportsAMissingBackupFile()
        Start.Login()
        Dim r = Restore(Value("select db_name()"), Path.Combine(Application.StartupPath, "dbback", "none.bak"))
        ' Only the first four results are compared, because Restore adds the error text as the
        ' fifth.
        Assert.Equal({"OK", "OK", "OK", "Fail"}, r.Take(4))
        Assert.Contains("Cannot open backup device", r(4))
    End Sub

    ''' <summary>A second session logs in as gSpSingleLogin does; Z001 lists it until the session ends.</summary>
    <Fact>
    Public Sub Z001_ListsASessionUntilItEnds()
        Using frm = Start.Open("Z001")
            Dim pcs = Function()
                          Ui.Click(frm, "tlRefresh")
                          Return CType(Ui.Item(frm, "dgView"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(2).Value & "").ToList()
                      End Function
            ' This separate unpooled connection is the second session, so closing it ends that
            ' session.
            Dim c = Cnn(Value("select db_name()")), cmd As New SqlCommand("usp_UserPermissions", c) With {.CommandType = CommandType.StoredProcedure}
            For Each p In {"@UserID=admin", "@UserName=Z001", "@UserDeptName=", "@ComputerName=SRV-PC", "@ComputerIP=", "@ComputerMac=", "@LoginTime=2020-01-01 00:00:00", "@RoleID=100"}
                ' Each "name=value" pair is split at '='; an empty right side sends an empty
                ' string.
                cmd.Parameters.AddWithValue(p.Split("="c)(0), p.Split("="c)(1))
            Next
            cmd.Parameters.Add("@Return", SqlDbType.Int).Direction = ParameterDirection.Output
            cmd.ExecuteNonQuery()
            Assert.Equal(0, cmd.Parameters("@Return").Value)
            Assert.Contains("SRV-PC", pcs())
            c.Close()
            Dim t = Now.AddSeconds(10), l = pcs()
            ' The grid is refreshed every 100 ms for up to 10 seconds, because the session can
            ' stay listed briefly after Close.
            Do While l.Contains("SRV-PC") AndAlso Now < t : Threading.Thread.Sleep(100) : l = pcs() : Loop
            ' The form's own session, under this computer's name, stays listed.
            Assert.DoesNotContain("SRV-PC", l) : Assert.Contains(clsPublic.gUserLoginInfo.CmpName, l)
        End Using
    End Sub
End Class
