Imports System.Reflection

''' <summary>
''' The master-data screens' jobs (C003, C005, C006, C008, C009, C014), each through its screen as a user runs it.
''' </summary>
Public Class MasterTest
    <Fact>
    Public Sub C003_MaintainsRulesWithParts()
        Using frm = Start.Open("C003")
            Ui.Click(frm, "tlAddNew")
            Assert.Equal("請輸入編號!", M.Save(frm))
            M.Fill(frm, "txtMC002", "R03", "nUpMC003", 5) : M.Raise(Ui.Item(frm, "nUpMC003"), "Leave")
            Assert.Equal("條碼規則還有剩餘位數未使用!", M.Save(frm))
            M.Fill(frm, "cboC003", "B06", "nUpC004", 2, "txtC005", "AB") : Ui.Click(frm, "btnAdd")
            M.Fill(frm, "cboC003", "B04", "nUpC004", 3) : Ui.Click(frm, "btnAdd")
            ' A double-click with both rows selected removes the last one and gives back its digits alone.
            Dim lst As ListView = Ui.Item(frm, "lstResult")
            lst.Items(0).Selected = True : lst.Items(1).Selected = True
            M.Raise(lst, "DoubleClick")
            Assert.Equal("3", Ui.Item(frm, "btxtC005").Text)
            M.Fill(frm, "cboC003", "B04", "nUpC004", 3) : Ui.Click(frm, "btnAdd")
            Assert.Equal("OK", M.Save(frm))
            Dim id = M.Id("tbl015", "R03")
            Assert.Equal("B043,B062AB", Value("select string_agg(c003||c004||c005, ',' order by c003) from tbl016 where c002=" & id))
            M.Search(frm, "txtMC002", "R03") : Ui.Click(frm, "tlDel", DialogResult.Yes)
            Assert.Equal("0", Value("select count(*) from tbl016 where c002=" & id))
        End Using
    End Sub

    <Fact>
    Public Sub C005_MaintainsModels()
        Using frm = Start.Open("C005")
            Ui.Click(frm, "tlAddNew")
            Assert.Equal("請輸入機種編號!", M.Save(frm))
            M.Fill(frm, "txtC002", "M05", "txtC003", "機種05", "nUpC005", 4, "nUpC006", 8)
            Assert.Equal("OK", M.Save(frm))
            M.Fill(frm, "txtC002", "M05", "txtC003", "重複")
            Assert.Equal("機種編號[M05]已存在!", M.Save(frm))
            M.Search(frm, "txtC002", "M05") : Ui.Click(frm, "tlModify") : M.Fill(frm, "chkC007", True) : M.Save(frm)
            Assert.Equal("機種05 4 8 0", Value("select c003||' '||c005||' '||c006||' '||c007 from tbl019 where c002='M05'"))
            M.Search(frm, "txtC002", "M05") : Ui.Click(frm, "tlDel", DialogResult.Yes)
            Assert.Equal("", M.Id("tbl019", "M05"))
        End Using
    End Sub

    <Fact>
    Public Sub C005_ImportsModelsFromExcel()
        Dim file = M.Xls({"no", "name", "cus", "in", "out", "note"}, {"M05I", "匯入", "CM", 2, 10, "r"}, {"M05I", "重複", "", 1, 1, ""})
        Using frm = Start.Open("C005")
            Assert.Equal({"OK", "機種編號[M05I]已存在!"}, M.Import(frm, file))
            Assert.Equal("匯入 CM 2 10 1", Value("select c003||' '||c004||' '||c005||' '||c006||' '||c007 from tbl019 where c002='M05I'"))
        End Using
    End Sub

    <Fact>
    Public Sub C006_MaintainsRoutes()
        Exec("insert into tbl020(c002,c003,c011) values('R06X','停用','0')")
        Using frm = Start.Open("C006")
            ' Add after viewing a disabled route: the new route is not disabled.
            M.Select(frm, M.Id("tbl020", "R06X"))
            Ui.Click(frm, "tlAddNew") : M.Fill(frm, "txtC002", "R06")
            Assert.Equal("請輸入名稱!", M.Save(frm))
            M.Fill(frm, "txtC003", "工藝06", "rdoC004_2", True, "txtC008", "0.1")
            Assert.Equal("OK", M.Save(frm))
            Dim id = M.Id("tbl020", "R06")
            Assert.Equal("工藝06 1 1 0 1 0.1 200 2 1", Value("select concat_ws(' ',c003,c004,c005,c006,c007,c008,c009,c010,c011) from tbl020 where c001=" & id))
            Exec("insert into tbl023(c002,c003,c004) values('" & id & "','E06','不良')")
            Ui.Click(frm, "tlRefresh") : M.Select(frm, id) : Ui.Click(frm, "tlModify")
            M.Fill(frm, "txtC002", "R06B", "txtC003", "工藝06B") : M.Save(frm)
            ' A renamed route keeps its bad codes; deleting it removes them.
            Assert.Equal("R06B 工藝06B E06", Value("select c002_name||' '||c003 from v_t23 where c002_no='R06B'"))
            M.Select(frm, id) : Ui.Click(frm, "tlDel", DialogResult.Yes)
            Assert.Equal("", M.Id("tbl020", "R06B") & Value("select c001 from tbl023 where c003='E06'"))
        End Using
    End Sub

    <Fact>
    Public Sub C008_MaintainsBadCodesPerRoute()
        Exec("insert into tbl020(c002,c003,c011) values('R08','工藝08','1'),('R08B','工藝08B','1')")
        Dim r = M.Id("tbl020", "R08")
        Using frm = Start.Open("C008")
            Ui.Click(frm, "tlAddNew")
            Assert.Equal("請確認工藝別!", M.Save(frm))
            M.Select(frm, "R08") : M.Fill(frm, "txtC003", "E08", "txtC004", "短路")
            Assert.Equal("OK", M.Save(frm))
            M.Select(frm, "R08B") : M.Fill(frm, "txtC003", "E08", "txtC004", "開路")
            Assert.Equal("編號[E08]已存在!", M.Save(frm))
            Dim id = Value("select c001 from tbl023 where c003='E08'")
            Ui.Click(frm, "tlRefresh") : M.Select(frm, "R08", id) : Ui.Click(frm, "tlModify")
            M.Fill(frm, "txtC004", "斷路") : M.Save(frm)
            Assert.Equal(r & " 斷路 1", Value("select concat_ws(' ',c002,c004,c006) from tbl023 where c001=" & id))
            M.Select(frm, "R08", id) : Ui.Click(frm, "tlDel", DialogResult.Yes)
            Assert.Equal("", Value("select c001 from tbl023 where c001=" & id))
            Assert.False(CType(Ui.Item(frm, "tvwResult"), TreeView).Nodes("R08").Nodes.ContainsKey(id))
        End Using
    End Sub

    <Fact>
    Public Sub C008_ImportsBadCodesAndKeepsTheCodeChosen()
        Exec("insert into tbl020(c002,c003,c011) values('R08I','工藝08I','1')")
        Dim r = M.Id("tbl020", "R08I")
        ' A route whose code is R08I's id: the sheet gives codes, so E08I2 goes under that route.
        Exec("insert into tbl020(c002,c003,c011) values('" & r & "','工藝08J','1')")
        Exec("insert into tbl023(c002,c003,c004) values('" & r & "','E08I0','原有')")
        Dim file = M.Xls({"route", "no", "name", "flag", "note"}, {"R08I", "E08I1", "匯入1", "是", ""}, {r, "E08I2", "匯入2", "否", ""}, {"R08X", "E08I3", "", "", ""})
        Using frm = Start.Open("C008")
            M.Select(frm, "R08I", Value("select c001 from tbl023 where c003='E08I0'"))
            Assert.Equal({"OK", "OK", "工藝別[R08X]不存在!"}, M.Import(frm, file))
            Ui.Click(frm, "tlModify") : M.Fill(frm, "txtC004", "改名") : M.Save(frm)
            Assert.Equal("E08I0改名0,E08I1匯入11", Value("select string_agg(c003||c004||coalesce(c006,''), ',' order by c003) from tbl023 where c002='" & r & "'"))
            Assert.Equal("E08I2", Value("select c003 from tbl023 where c002='" & M.Id("tbl020", r) & "'"))
        End Using
    End Sub

    <Fact>
    Public Sub C009_MaintainsParts()
        Using frm = Start.Open("C009")
            Ui.Click(frm, "tlAddNew")
            Assert.Equal("請輸入編號!", M.Save(frm))
            M.Fill(frm, "txtC002", "P09", "txtC003", "料09")
            Assert.Equal("OK", M.Save(frm))
            M.Search(frm, "txtC002", "P09") : Ui.Click(frm, "tlModify") : M.Fill(frm, "txtC005", "0402") : M.Save(frm)
            Assert.Equal("料09 0402", Value("select c003||' '||c005 from tbl024 where c002='P09'"))
            ' A part on a BOM line is kept.
            Exec("insert into tbl026(c002,c003,c004) select 0,'P09',c001 from tbl024 where c002='P09'")
            M.Search(frm, "txtC002", "P09") : Ui.Click(frm, "tlDel", DialogResult.Yes)
            Assert.Equal("料號[P09]已使用,不能刪除!", Info(frm))
            Exec("delete from tbl026 where c003='P09'")
            Ui.Click(frm, "tlDel", DialogResult.Yes)
            Assert.Equal("", M.Id("tbl024", "P09"))
        End Using
    End Sub

    <Fact>
    Public Sub C009_ImportsPartsFromExcel()
        Dim file = M.Xls({"no", "name", "pkg", "spec", "note"}, {"P09I", "匯入", "0603", "10K", "r"}, {"", "空行", "", "", ""})
        Using frm = Start.Open("C009")
            Assert.Equal({"OK"}, M.Import(frm, file))
            Assert.Equal("匯入 0603 10K r", Value("select concat_ws(' ',c003,c004,c005,c006) from tbl024 where c002='P09I'"))
        End Using
    End Sub

    <Fact>
    Public Sub C014_MaintainsShifts()
        Using frm = Start.Open("C014")
            Ui.Click(frm, "tlAddNew")
            Assert.Equal("請輸入班別名稱!", M.Save(frm))
            M.Fill(frm, "txtC002", "S14") : M.Save(frm)
            M.Fill(frm, "txtC002", "S14")
            Assert.Equal("班別[S14]已存在!", M.Save(frm))
            Dim id = M.Id("tbl032", "S14")
            Ui.Click(frm, "tlRefresh") : M.Select(frm, id) : Ui.Click(frm, "tlModify")
            M.Fill(frm, "dtC004", Today.AddHours(18)) : M.Save(frm)
            Assert.Equal("08:00:00 18:00:00", Value("select c003||' '||c004 from tbl032 where c001=" & id))
            M.Select(frm, id) : Ui.Click(frm, "tlDel", DialogResult.Yes)
            Assert.Equal("", M.Id("tbl032", "S14"))
        End Using
    End Sub
End Class

''' <summary>Reading back and driving the master screens.</summary>
Friend Module M
    ''' <summary>The id (c001) of a master row by its code (c002), "" when there is none.</summary>
    Function Id(ByVal tbl As String, ByVal code As String) As String
        Return Value("select c001 from " & tbl & " where c002='" & code & "'")
    End Function

    ''' <summary>Clicks Save; returns the status text.</summary>
    Function Save(ByVal frm As Form) As String
        Ui.Click(frm, "tlSave")
        Return Info(frm)
    End Function

    ''' <summary>Sets controls by name: up-downs' and date pickers' Value, check and radio boxes' Checked, combo boxes' SelectedValue, others' Text.</summary>
    Sub Fill(ByVal frm As Form, ByVal ParamArray nameValues() As Object)
        For i = 0 To nameValues.Length - 1 Step 2
            Dim c As Object = Ui.Item(frm, nameValues(i)), v = nameValues(i + 1)
            If TypeOf c Is NumericUpDown OrElse TypeOf c Is DateTimePicker Then
                c.Value = v
            ElseIf TypeOf c Is ButtonBase Then
                c.Checked = v
            ElseIf TypeOf c Is ComboBox Then
                c.SelectedValue = v
            Else
                c.Text = v
            End If
        Next
    End Sub

    ''' <summary>Types text into a box and picks the row holding it from the box's find button.</summary>
    Sub Find(ByVal frm As Form, ByVal box As String, ByVal text As String)
        Ui.Item(frm, box).Text = text : Ui.Pick = text
        Ui.Click(frm, box.Replace("txt", "btnFind"))
    End Sub

    ''' <summary>Refreshes the screen, then finds the record by its code.</summary>
    Sub Search(ByVal frm As Form, ByVal box As String, ByVal text As String)
        Ui.Click(frm, "tlRefresh") : Find(frm, box, text)
    End Sub

    ''' <summary>Selects the node at this key path of the screen's tree.</summary>
    Sub [Select](ByVal frm As Form, ByVal ParamArray path() As String)
        Dim tvw As TreeView = Ui.Item(frm, "tvwResult"), nodes = tvw.Nodes, n As TreeNode = Nothing
        For Each k In path
            n = nodes(k) : nodes = n.Nodes
        Next
        tvw.SelectedNode = Nothing : tvw.SelectedNode = n
    End Sub

    ''' <summary>Raises a control's event as the user does (OnLeave, OnDoubleClick, OnCellClick...).</summary>
    Sub Raise(ByVal ctl As Object, ByVal name As String, Optional ByVal e As EventArgs = Nothing)
        ctl.GetType().GetMethods(BindingFlags.Instance Or BindingFlags.NonPublic).First(Function(x) x.Name = "On" & name AndAlso x.GetParameters().Length = 1).Invoke(ctl, {If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Edits a grid cell as the user does: the edit begins on it, the value is typed or the item (by value) chosen in the editing control, the edit ends.</summary>
    Sub Edit(ByVal dgv As DataGridView, ByVal col As Integer, ByVal row As Integer, ByVal value As Object)
        dgv.CurrentCell = dgv(col, row) : dgv.BeginEdit(True)
        Dim cbo = TryCast(dgv.EditingControl, ComboBox)
        If cbo Is Nothing Then dgv.EditingControl.Text = value Else cbo.SelectedValue = value
        dgv.NotifyCurrentCellDirty(True) : dgv.EndEdit()
    End Sub

    ''' <summary>A new grid line: its first cell typed, then the part picked with the button in column 2.</summary>
    Sub Line(ByVal dgv As DataGridView, ByVal first As String, ByVal part As String)
        Edit(dgv, 0, dgv.NewRowIndex, first)
        Ui.Pick = part
        Ui.Run(Sub() Raise(dgv, "CellClick", New DataGridViewCellEventArgs(2, dgv.NewRowIndex - 1)))
    End Sub

    ''' <summary>Deletes a grid row as the user does: the row is selected, then the Delete key pressed.</summary>
    Sub DeleteRow(ByVal dgv As DataGridView, ByVal row As Integer)
        dgv.CurrentCell = dgv(0, row) : dgv.Rows(row).Selected = True
        Raise(dgv, "KeyDown", New KeyEventArgs(Keys.Delete))
    End Sub

    ''' <summary>An .xls of these rows (the first is the header), written through Excel.</summary>
    Function Xls(ByVal ParamArray rows As Object()()) As String
        Dim book = New Microsoft.Office.Interop.Excel.Application().Workbooks.Add()
        Dim sheet As Microsoft.Office.Interop.Excel.Worksheet = book.Worksheets(1)
        For r = 0 To rows.Length - 1
            For c = 0 To rows(r).Length - 1
                sheet.Cells(r + 1, c + 1) = rows(r)(c)
            Next
        Next
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xls")
        book.SaveAs(file)
        Return file
    End Function

    ''' <summary>The screen's import of this file, waited for; returns the results it listed.</summary>
    Function Import(ByVal frm As Form, ByVal file As String) As String()
        Ui.FileName = file
        Ui.Run(Sub()
                   Ui.Item(frm, "tlImport").PerformClick()
                   Dim t As Threading.Thread = frm.GetType().GetField("fThread", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm)
                   While t.IsAlive
                       Application.DoEvents() : Threading.Thread.Sleep(20)
                   End While
               End Sub)
        Ui.FileName = "" : IO.File.Delete(file)
        Dim lst = frm.Controls.Find("lstImport", True)
        Return If(lst.Length = 0, {}, CType(lst(0), ListView).Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text).ToArray())
    End Function
End Module
