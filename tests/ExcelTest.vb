Imports System.IO
Imports Microsoft.Office.Interop

Public Class ExcelTest
    ''' <summary>A grid exported by sysPublic is an .xls whose cells are the visible columns' header and values.</summary>
    <Fact>
    Public Sub GridExportWritesVisibleColumns()
        ' AllowUserToAddRows False keeps the grid at exactly the two added rows, and the Tag
        ' "List" is what the sheet name is checked against.
        Dim dgv As New DataGridView With {.AllowUserToAddRows = False, .Tag = "List"}
        dgv.Columns.Add("c1", "編號") : dgv.Columns.Add("c2", "隱藏") : dgv.Columns.Add("c3", "名稱")
        ' The hidden second column still takes column 2 of the sheet, left blank in every row, as
        ' the expected cells show.
        dgv.Columns(1).Visible = False
        dgv.Rows.Add("A01", "x", "一號") : dgv.Rows.Add("A02", "y", "二號")
        Using frm As New Form
            frm.Controls.Add(dgv) : frm.Show()
            Dim before = Directory.GetFiles(Application.StartupPath, "Exp*.xls")
            Ui.Run(Sub() Call New clsPublic().gExportDataGridViewToExcel(dgv))
            ' Comparing with the earlier listing picks out the file this export wrote; Single
            ' fails when it wrote none or several.
            Dim file = Directory.GetFiles(Application.StartupPath, "Exp*.xls").Except(before).Single()
            Dim book = New Excel.Application().Workbooks.Open(file)
            Dim sheet As Excel.Worksheet = book.Worksheets(1)
            Assert.Equal("List", sheet.Name)
            Assert.Equal({"編號", "", "名稱", "A01", "", "一號", "A02", "", "二號"},
                         From r In {1, 2, 3} From c In {1, 2, 3} Select v = (sheet.Cells(r, c).Value & "").ToString())
            IO.File.Delete(file)
        End Using
    End Sub

    ''' <summary>A list exported by sysPublic leaves out its last hideLstCol columns; an empty list gives its message and no file.</summary>
    <Fact>
    Public Sub ListExportLeavesOutHiddenColumns()
        Dim lv As New ListView With {.View = View.Details}
        lv.Columns.Add("編號") : lv.Columns.Add("名稱") : lv.Columns.Add("c001")
        Using frm As New Form
            frm.Controls.Add(lv) : frm.Show()
            ' With no items yet, the export must show exactly this one message.
            Assert.Equal({"沒有數據資料!"}, Ui.Run(Sub() Call New clsPublic().gExportDataListViewToExcel(lv, 1)))
            lv.Items.Add(New ListViewItem({"A01", "一號", "7"}))
            Dim before = Directory.GetFiles(Application.StartupPath, "Exp*.xls")
            Ui.Run(Sub() Call New clsPublic().gExportDataListViewToExcel(lv, 1))
            Dim file = Directory.GetFiles(Application.StartupPath, "Exp*.xls").Except(before).Single()
            Dim sheet As Excel.Worksheet = New Excel.Application().Workbooks.Open(file).Worksheets("Export")
            ' With hideLstCol 1 the last column, c001, is left out, so column 3 is blank in both
            ' rows.
            Assert.Equal({"編號", "名稱", "", "A01", "一號", ""},
                         From r In {1, 2} From c In {1, 2, 3} Select v = (sheet.Cells(r, c).Value & "").ToString())
            IO.File.Delete(file)
        End Using
    End Sub

    ''' <summary>A query exported by sysPublic is an .xls with the query's column names and rows.</summary>
    <Fact>
    Public Sub QueryExportWritesItsRows()
        ' Logs in first, since this export is given SQL text to run rather than a control.
        Start.Login()
        Dim before = Directory.GetFiles(Application.StartupPath, "Exp*.xls")
        ' Each N'..' after a column is its alias, which becomes the header cell, so row 1 holds 編號
        ' and 狀態 and row 2 the admin row's values.
        Ui.Run(Sub() Call New clsPublic().gExportDataToExcel("select c002 N'編號',c006 N'狀態' from tbl001 where c002='admin'"))
        Dim file = Directory.GetFiles(Application.StartupPath, "Exp*.xls").Except(before).Single()
        Dim sheet As Excel.Worksheet = New Excel.Application().Workbooks.Open(file).Worksheets("Export")
        Assert.Equal({"編號", "狀態", "admin", "1"}, From r In {1, 2} From c In {1, 2} Select v = (sheet.Cells(r, c).Value & "").ToString())
        IO.File.Delete(file)
    End Sub
End Class
