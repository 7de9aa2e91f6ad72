''' <summary>
''' The master-data screens with detail grids and flows (C004, C007, C010, C011, C012; I001's flow), each through its
''' screen as a user runs it, with the grid rows removed before other rows are changed.
''' </summary>
Public Class MasterGridTest
    <Fact>
    Public Sub C004_MaintainsPartnersWithTheirRules()
        ' Three barcode rules; their ids are what the grids' combo cells are set to.
        Exec("insert into tbl015(c002,c003) values('R04A',8),('R04B',9),('R04C',10)")
        ' Looks up a rule's id by its code as an Integer, since Edit chooses a combo item by its
        ' value.
        Dim rule = Function(c As String) CInt(M.Id("tbl015", c))
        ' Completed by appending a partner id: each rule code followed by the row's c004, so
        ' "R04A1" is rule R04A with c004 1 (ISN grid) and "R04C2" a tray-grid row.
        Dim sql = "select string_agg(r.c002||t.c004, ',' order by r.c002,t.c004) from tbl018 t join tbl015 r on r.c001=t.c003 where t.c002="
        Using frm = Start.Open("C004")
            Dim isn As DataGridView = Ui.Item(frm, "dgvISNResult"), tray As DataGridView = Ui.Item(frm, "dgvTrayResult")
            Ui.Click(frm, "tlAddNew")
            M.Fill(frm, "cboC003", "H01", "txtC002", "P04", "txtC004", "客戶04")
            ' NewRowIndex moves down after each edit, so the second rule lands on its own new row.
            M.Edit(isn, 0, isn.NewRowIndex, rule("R04A")) : M.Edit(isn, 0, isn.NewRowIndex, rule("R04B"))
            M.Edit(tray, 0, tray.NewRowIndex, rule("R04C"))
            Assert.Equal("OK", M.Save(frm))
            Dim id = M.Id("tbl017", "P04")
            Assert.Equal("R04A1,R04B1,R04C2", Value(sql & id))
            ' A loaded rule is removed, then the one left is changed: that row changes, no row is added.
            M.Search(frm, "txtC002", "P04") : Ui.Click(frm, "tlModify")
            ' With row 0 (R04A) deleted, R04B moves up to row 0.
            M.DeleteRow(isn, 0) : Assert.Equal("R04B", isn(0, 0).FormattedValue)
            M.Edit(isn, 0, 0, rule("R04C")) : M.Save(frm)
            ' R04B became R04C in place and the tray row is untouched: "R04C1,R04C2" has no
            ' leftover R04B row and no added row.
            Assert.Equal("R04C1,R04C2", Value(sql & id))
            M.Search(frm, "txtC002", "P04") : Ui.Click(frm, "tlDel", DialogResult.Yes)
            ' After the confirmed delete, no tbl018 row is left for the partner, so the query
            ' gives "".
            Assert.Equal("", Value(sql & id))
        End Using
    End Sub

    <Fact>
    Public Sub C007_MaintainsModelFlow()
        Exec("insert into tbl019(c002,c007) values('M07','1')")
        ' Three enabled routes (c011 '1') whose c003 are A, B and C; the flow query spells the
        ' saved order with these letters.
        Exec("insert into tbl020(c002,c003,c011) values('R07A','A','1'),('R07B','B','1'),('R07C','C','1')")
        ' A route's id is also the key of its node in both trees.
        Dim route = Function(c As String) M.Id("tbl020", "R07" & c)
        ' Only the model flow rows (c005 '0') of model M07, in c004 order: "ABC" means A first.
        Dim sql = "select string_agg(r.c003, '' order by f.c004) from tbl021 f join tbl020 r on r.c001=f.c003 where f.c005='0' and f.c002=(select c001 from tbl019 where c002='M07')"
        Using frm = Start.Open("C007")
            Dim res As TreeView = Ui.Item(frm, "tvwResult"), flow As TreeView = Ui.Item(frm, "tvwC002")
            M.Find(frm, "txtC002", "M07")
            For Each c In {"A", "B", "C"}
                ' Each double-click appends the selected route to the flow, so the order added is
                ' A, B, C.
                res.SelectedNode = res.Nodes(route(c)) : M.Raise(res, "DoubleClick")
            Next
            M.Save(frm)
            Assert.Equal("ABC", Value(sql))
            ' The rows just saved are saved again after a move.
            flow.SelectedNode = flow.Nodes(route("B")) : Ui.Click(frm, "btnDown")
            Assert.Equal("OK", M.Save(frm))
            Assert.Equal("ACB", Value(sql))
            ' Two moves in a row save the order shown: C down, then A down.
            flow.SelectedNode = flow.Nodes(route("C")) : Ui.Click(frm, "btnDown")
            flow.SelectedNode = flow.Nodes(route("A")) : Ui.Click(frm, "btnDown")
            M.Save(frm)
            ' The last character of each node's text is the route's letter, so the tree's order is
            ' checked as well as the saved one.
            Assert.Equal("BAC", String.Concat(flow.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text.Last())))
            Assert.Equal("BAC", Value(sql))
            ' A route disabled later has no node: C moved up passes B, the node shown above it.
            Exec("update tbl020 set c011='0' where c002='R07A'")
            Ui.Click(frm, "tlRefresh") : M.Find(frm, "txtC002", "M07")
            ' Saved order BAC with A hidden shows B, C; C up gives C, B, and the saved order CBA
            ' keeps A after them.
            flow.SelectedNode = flow.Nodes(route("C")) : Ui.Click(frm, "btnUp") : M.Save(frm)
            Assert.Equal("CBA", Value(sql))
            ' A model typed over the one loaded gets its own flow.
            Exec("insert into tbl019(c002,c007) values('M07B','1')")
            Ui.Click(frm, "tlRefresh") : M.Find(frm, "txtC002", "M07")
            ' The model code is typed over the loaded M07 without a new Find; the save must go to
            ' M07B and leave M07's flow as CBA.
            CType(Ui.Item(frm, "txtC002"), TextBox).Text = "M07B"
            res.SelectedNode = res.Nodes(route("B")) : M.Raise(res, "DoubleClick") : M.Save(frm)
            Assert.Equal({"CBA", "B"}, {Value(sql), Value(sql.Replace("'M07'", "'M07B'"))})
        End Using
    End Sub

    <Fact>
    Public Sub C010_MaintainsBomWithLines()
        Exec("insert into tbl019(c002,c007) values('M10','1')")
        Exec("insert into tbl024(c002) values('P10A'),('P10B')")
        Dim sql = "select string_agg(l.c003||p.c002||l.c006, ',' order by l.c003) from tbl026 l join tbl024 p on p.c001=l.c004 where l.c002="
        Using frm = Start.Open("C010")
            Dim dgv As DataGridView = Ui.Item(frm, "dgvResult")
            Ui.Click(frm, "tlAddNew")
            Assert.Equal("請輸入機種編號!", M.Save(frm))
            M.Find(frm, "txtC002", "M10") : M.Fill(frm, "txtC003", "V1")
            ' Line types the line number in column 0, then picks the part with the column-2
            ' button.
            M.Line(dgv, "1", "P10A") : M.Line(dgv, "2", "P10B") : M.Save(frm)
            ' The BOM header is read through its model, since the screen names it by model code.
            Dim id = Value("select b.c001 from tbl025 b join tbl019 m on m.c001=b.c002 where m.c002='M10'")
            Assert.Equal("1P10A1.000000,2P10B1.000000", Value(sql & id))
            ' A loaded line is removed, then the one left is changed: that line changes, no line is added.
            M.Search(frm, "txtC002", "M10") : Ui.Click(frm, "tlModify")
            M.DeleteRow(dgv, 0) : M.Edit(dgv, 4, 0, "3") : M.Save(frm)
            Assert.Equal("2P10B3.000000", Value(sql & id))
            M.Search(frm, "txtC002", "M10") : Ui.Click(frm, "tlDel", DialogResult.Yes)
            ' Both the lines and the tbl025 header must be gone, so both queries give "" and so
            ' does their concatenation.
            Assert.Equal("", Value(sql & id) & Value("select c001 from tbl025 where c001=" & id))
        End Using
    End Sub

    <Fact>
    Public Sub C010_ImportsBomFromExcel()
        Exec("insert into tbl019(c002,c007) values('M10I','1')")
        Exec("insert into tbl024(c002) values('P10I')")
        ' Label and value pairs for model, version, date and remark, a blank row, then the line
        ' header and two lines; P10X has no tbl024 row.
        Dim file = M.Xls({"a", "b", "c", "d", "e", "f"}, {"機種", "M10I"}, {"版本", "V2"}, {"日期", "2024-05-01"}, {"備註", "匯入"}, {""},
                         {"項次", "料號", "主料", "用量", "單位", "位置"}, {"1", "P10I", "是", 2, "PCS", "R1"}, {"2", "P10X", "", 1, "", ""})
        Using frm = Start.Open("C010")
            M.Import(frm, file) : M.Save(frm)
            ' "是" in the main-material column is stored as true (shown as t), quantity 2 as
            ' 2.000000, and the unit PCS through tbl027.
            Assert.Equal("V2 2024-05-01 匯入 1 P10I t 2.000000 PCS R1", Value("select concat_ws(' ',b.c003,b.c004,b.c005,l.c003,p.c002,l.c005,l.c006,u.c002,l.c008) from v_t25 b join tbl026 l on l.c002=b.c001 join tbl024 p on p.c001=l.c004 join tbl027 u on u.c001=l.c007 where b.c002_no='M10I'"))
        End Using
    End Sub

    <Fact>
    Public Sub C011_MaintainsSlotSheets()
        Exec("insert into tbl019(c002,c007) values('M11','1')")
        Exec("insert into tbl024(c002) values('P11A'),('P11B')")
        Dim sql = "select string_agg(l.c003||p.c002, ',' order by l.c003) from tbl029 l join tbl024 p on p.c001=l.c004 where l.c002="
        Using frm = Start.Open("C011")
            Dim dgv As DataGridView = Ui.Item(frm, "dgvResult")
            Ui.Click(frm, "tlAddNew") : M.Fill(frm, "txtC002", "F11")
            ' F11 alone is refused: a slot sheet also needs its model.
            Assert.Equal("請輸入機種編號!", M.Save(frm))
            M.Find(frm, "txtC003", "M11")
            ' A click on the header of the "..." column opens nothing (.NET raises it as row -1, Mono not at all).
            frm.GetType().GetMethod("dgvResult_CellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm, {dgv, New DataGridViewCellEventArgs(2, -1)})
            M.Line(dgv, "S1", "P11A") : M.Line(dgv, "S2", "P11B") : M.Save(frm)
            Dim id = M.Id("tbl028", "F11")
            ' Slot code followed by part code for each line of sheet F11.
            Assert.Equal("S1P11A,S2P11B", Value(sql & id))
            ' A loaded line is removed, then the one left is changed: that line changes, no line is added.
            M.Search(frm, "txtC002", "F11") : Ui.Click(frm, "tlModify")
            ' Deleting S1 leaves the P11B line at row 0; its slot changed to S3 gives "S3P11B".
            M.DeleteRow(dgv, 0) : M.Edit(dgv, 0, 0, "S3") : M.Save(frm)
            Assert.Equal("S3P11B", Value(sql & id))
            M.Search(frm, "txtC002", "F11") : Ui.Click(frm, "tlDel", DialogResult.Yes)
            Assert.Equal("", Value(sql & id) & Value("select c001 from tbl028 where c001=" & id))
        End Using
    End Sub

    <Fact>
    Public Sub C011_ImportsSlotSheetFromExcel()
        Exec("insert into tbl019(c002,c007) values('M11I','1')")
        Exec("insert into tbl024(c002) values('P11I')")
        ' The first row is the header; rows whose sheet and model cells are blank give slots S2
        ' and S3 to the sheet above. P11X has no tbl024 row, and the expected result has only S1
        ' and S2.
        Dim file = M.Xls({"a", "b", "c", "d"}, {"F11I", "M11I", "S1", "P11I"}, {"", "", "S2", "P11I"}, {"", "", "S3", "P11X"})
        Using frm = Start.Open("C011")
            M.Import(frm, file) : M.Save(frm)
            ' One group per model, so "M11I S1P11I,S2P11I" means both lines went to one sheet of
            ' model M11I.
            Assert.Equal("M11I S1P11I,S2P11I", Value("select s.c003_no||' '||string_agg(l.c003||p.c002, ',' order by l.c003) from v_t28 s join tbl029 l on l.c002=s.c001 join tbl024 p on p.c001=l.c004 where s.c002='F11I' group by s.c003_no"))
        End Using
    End Sub

    <Fact>
    Public Sub C012_MaintainsLinesInGrid()
        ' The like filter keeps this test to its own lines.
        Dim sql = "select string_agg(c002||c003, ',' order by c002) from tbl030 where c002 like 'L12%'"
        Using frm = Start.Open("C012")
            Dim dgv As DataGridView = Ui.Item(frm, "dgvResult")
            ' Looks a row up by its code each time, since indexes move as rows are added and
            ' removed.
            Dim row = Function(c As String) dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value & "" = c).Index
            Ui.Click(frm, "tlAddNew")
            M.Edit(dgv, 0, dgv.NewRowIndex, "L12A") : M.Edit(dgv, 1, row("L12A"), "線A")
            M.Edit(dgv, 0, dgv.NewRowIndex, "L12B") : M.Edit(dgv, 1, row("L12B"), "線B")
            M.Save(frm)
            Assert.Equal("L12A線A,L12B線B", Value(sql))
            ' The rows just saved are saved again.
            Ui.Click(frm, "tlModify") : M.Edit(dgv, 1, row("L12A"), "線A2")
            ' Saving rows that were already saved, with only a name changed, leaves the status
            ' text empty.
            Assert.Equal("", M.Save(frm))
            ' A loaded row is removed, then another is changed: that row changes, no row is added.
            Ui.Click(frm, "tlModify") : M.DeleteRow(dgv, row("L12A")) : M.Edit(dgv, 1, row("L12B"), "線B2") : M.Save(frm)
            ' L12A is gone and L12B changed in place: no row was added.
            Assert.Equal("L12B線B2", Value(sql))
        End Using
    End Sub

    <Fact>
    Public Sub I001_MovesSaveTheOrderShown()
        Exec("insert into tbl019(c002,c007) values('M32','1')")
        Exec("insert into tbl020(c002,c003,c005,c011) values('R32A','A','1','1'),('R32B','B','1','1'),('R32C','C','1','1')")
        ' The model's flow (c005 '0'); the rows all have c004 1, and I001 reads the order's own
        ' flow instead.
        Exec("insert into tbl021(c002,c003,c004,c005) select m.c001,r.c001,1,'0' from tbl019 m,tbl020 r where m.c002='M32' and r.c002 like 'R32_'")
        Exec("insert into tbl039(c002,c005,c006) select 'W32','D03',c001 from tbl019 where c002='M32'")
        ' The work order's flow (c005 '1'), with c004 set to ascii of the letter: A 65, B 66, C
        ' 67, so it starts as ABC.
        Exec("insert into tbl021(c002,c003,c004,c005) select w.c001,r.c001,ascii(r.c003),'1' from tbl039 w,tbl020 r where w.c002='W32' and r.c002 like 'R32_'")
        Dim route = Function(c As String) M.Id("tbl020", "R32" & c)
        Using frm = Start.Open("I001")
            Dim flow As TreeView = Ui.Item(frm, "tvwC002")
            M.Find(frm, "txtC002", "W32")
            ' From ABC, B down gives ACB; then A down gives CAB.
            flow.SelectedNode = flow.Nodes(route("B")) : Ui.Click(frm, "btnDown")
            flow.SelectedNode = flow.Nodes(route("A")) : Ui.Click(frm, "btnDown")
            Assert.Equal("OK", M.Save(frm))
            Dim sql = "select string_agg(r.c003, '' order by f.c004) from tbl021 f join tbl020 r on r.c001=f.c003 join tbl039 w on w.c001=f.c002 where f.c005='1' and w.c002='W32'"
            Assert.Equal("CAB", Value(sql))
            ' A route disabled later has no node: B moved up passes C, the node shown above it.
            Exec("update tbl020 set c011='0' where c002='R32A'")
            Ui.Click(frm, "tlRefresh") : M.Find(frm, "txtC002", "W32")
            ' Saved order CAB with A hidden shows C, B; B up gives B, C, and the saved order is
            ' BCA with A after them.
            flow.SelectedNode = flow.Nodes(route("B")) : Ui.Click(frm, "btnUp") : M.Save(frm)
            Assert.Equal("BCA", Value(sql))
        End Using
    End Sub
End Class
