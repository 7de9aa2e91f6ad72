Imports System.Data.SqlClient

''' <summary>sysPublic's database calls through the SQL Server stand-in.</summary>
Public Class SqlServerTest
    ''' <summary>gExecuteDT gives a query's rows with their types; gExecuteSQL raises the server's error.</summary>
    <Fact>
    Public Sub QueriesGiveTypedRowsAndErrors()
        Start.Login()
        Dim cs As New clsPublic, dt As New DataTable
        cs.gExecuteDT("select top 1 c001, c002 No, convert(nchar(19),getdate(),120) t, N'名' + c004 n from tbl001 where c002='admin'", dt)
        Assert.Equal({"c001", "No", "t", "n"}, dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        Assert.Equal(GetType(Integer), dt.Columns(0).DataType)
        Assert.Equal(19, dt.Rows(0)("t").ToString.Length)
        Dim ex = Assert.ThrowsAny(Of SqlException)(Sub() cs.gExecuteSQL("insert into tbl_none values(1)"))
        Assert.Contains("tbl_none", ex.Message)
    End Sub

    ''' <summary>gUpdateTable inserts, updates and deletes a table's rows through the command builder.</summary>
    <Fact>
    Public Sub UpdateTableSavesChanges()
        Start.Login()
        Dim cs As New clsPublic, sql = "select * from tbl030 where c002 like 'SQ%'"
        Dim dt As New DataTable
        cs.gExecuteDT(sql, dt)
        dt.Rows.Add(Nothing, "SQ1", "線一", 1) : dt.Rows.Add(Nothing, "SQ2", "線二", 2)
        cs.gUpdateTable(dt, sql)
        dt = New DataTable : cs.gExecuteDT(sql & " order by c002", dt)
        dt.Rows(0)("c003") = "改" : dt.Rows(1).Delete()
        cs.gUpdateTable(dt, sql)
        dt = New DataTable : cs.gExecuteDT(sql, dt)
        Assert.Equal("SQ1改", String.Join(",", dt.Rows.Cast(Of DataRow).Select(Function(r) r("c002") & r("c003"))))
        cs.gExecuteSQL("delete from tbl030 where c002 like 'SQ%'")
    End Sub
End Class
