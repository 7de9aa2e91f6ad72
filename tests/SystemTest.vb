Imports System.IO
Imports System.Reflection

''' <summary>
''' The system screens' jobs (A, B, C001, C002, Z), each through its screen as a user runs it.
''' </summary>
Public Class SystemTest
    ''' <summary>Selects the node at the key path of the screen's tree (its AfterSelect runs).</summary>
    Private Shared Function Pick(ByVal frm As Form, ByVal ParamArray path() As String) As TreeNode
        ' Each key selects a node by its Name inside the previous node's children, so the path
        ' runs from the top level down. A key that is not found gives Nothing and the next step
        ' throws.
        Dim tvw As TreeView = Ui.Item(frm, "tvwResult")
        Dim nodes = tvw.Nodes, n As TreeNode = Nothing
        For Each k In path
            n = nodes(k) : nodes = n.Nodes
        Next
        ' Clearing the selection first makes the tree raise its selection events even when n was
        ' already selected, so the screen reloads the node's data.
        tvw.SelectedNode = Nothing : tvw.SelectedNode = n
        Return n
    End Function

    ''' <summary>Raises a control's event as the user does, e.g. OnDoubleClick.</summary>
    Private Shared Sub Raise(ByVal ctl As Control, ByVal name As String)
        ' The method is looked up on Control with no argument types, so name must be one of
        ' Control's protected single-EventArgs methods. Invoke still dispatches to the control's
        ' own override. Unlike ShopFloor.Raise, it does not run through Ui and returns no boxes.
        GetType(Control).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctl, {EventArgs.Empty})
    End Sub

    ''' <summary>After an add: refresh, pick the node, rename it (Modify, Save), then delete it.</summary>
    Private Shared Sub ModifyDelete(ByVal frm As Form, ByVal nameBox As String, ByVal sqlName As String, ByVal ParamArray path() As String)
        ' The refresh reloads the tree so the newly added record has a node on the path.
        Ui.Click(frm, "tlRefresh") : Pick(frm, path)
        Ui.Click(frm, "tlModify") : Ui.Item(frm, nameBox).Text = "改名" : Ui.Click(frm, "tlSave")
        ' Value returns "" when no row matches, so the later check for "" proves the delete
        ' removed the row.
        Assert.Equal("改名", Value(sqlName))
        ' The node is picked again after the save so the delete acts on the renamed record. The
        ' Yes answers the delete confirmation.
        Pick(frm, path) : Ui.Click(frm, "tlDel", DialogResult.Yes)
        Assert.Equal("", Value(sqlName))
    End Sub

    ''' <summary>A line, a route and a station on them; returns the line and station ids.</summary>
    Private Shared Function Station(ByVal k As String) As String()
        ' k is a suffix for every code here. For example, "A6" gives line LA6, route RA6 named
        ' 工藝A6, and station MA6 named 機台A6.
        Exec("insert into tbl030(c002,c003) values('L" & k & "','線" & k & "')")
        Exec("insert into tbl020(c002,c003,c011) values('R" & k & "','工藝" & k & "','1')")
        Exec("insert into tbl031(c002,c003,c004,c005) select l.c001,'M" & k & "','機台" & k & "',r.c001 from tbl030 l,tbl020 r where l.c002='L" & k & "' and r.c002='R" & k & "'")
        ' The pair is {line id, station id} as text, and it is also the key path from line node to
        ' station node in A006's tree.
        Return {Value("select c002 from tbl031 where c003='M" & k & "'"), Value("select c001 from tbl031 where c003='M" & k & "'")}
    End Function

    ''' <summary>
    ''' The first save with empty fields is refused. Saving the same code twice is refused as a
    ''' duplicate. The node key for ModifyDelete is the menu's c001 read back through v_t04.
    ''' </summary>
    <Fact>
    Public Sub A001_MaintainsMainMenus()
        Using frm = Start.Open("A001")
            Ui.Click(frm, "tlAddNew") : Ui.Click(frm, "tlSave")
            Assert.Equal("請輸入編號!", Info(frm))
            For i = 1 To 2
                Ui.Item(frm, "txtC002").Text = "TA1" : Ui.Item(frm, "txtC003").Text = "測試" : Ui.Click(frm, "tlSave")
            Next
            Assert.Equal("編號[TA1]已存在!", Info(frm))
            ModifyDelete(frm, "txtC003", "select c003 from tbl004 where c002='TA1'", Value("select c001 from v_t04 where c002_cn='TA1 測試'"))
        End Using
    End Sub

    ''' <summary>
    ''' An entry is added under main menu Z and refused until it has a name. Its key path is Z, then
    ''' the entry's id from v_sysmenulist.
    ''' </summary>
    <Fact>
    Public Sub A002_MaintainsMenuEntries()
        Using frm = Start.Open("A002")
            Pick(frm, "Z") : Ui.Click(frm, "tlAddNew")
            Ui.Item(frm, "txtC003").Text = "TA2" : Ui.Click(frm, "tlSave")
            Assert.Equal("請輸入菜單名稱!", Info(frm))
            Ui.Item(frm, "txtC004").Text = "測試" : Ui.Item(frm, "txtC006").Text = "C002" : Ui.Click(frm, "tlSave")
            Dim id = Value("select sc001 from v_sysmenulist where mc002='Z' and sc003_sub_cn='TA2 測試' and sc006='C002'")
            ModifyDelete(frm, "txtC004", "select c004 from tbl005 where c003='TA2'", "Z", id)
        End Using
    End Sub

    <Fact>
    Public Sub A003_SavesCompanyAndLogo()
        ' A 4×4 PNG in the temp folder gives the picture box a real file to load.
        Dim logo = Path.Combine(Path.GetTempPath(), "a003.png")
        Using b As New Bitmap(4, 4)
            b.Save(logo, Imaging.ImageFormat.Png)
        End Using
        Using frm = Start.Open("A003")
            Ui.Item(frm, "txtC002").Text = "" : Ui.Click(frm, "tlSave")
            Assert.Equal("請輸入程式名稱!", Info(frm))
            Ui.Item(frm, "txtC002").Text = "MES" : Ui.Item(frm, "txtC003").Text = "測試公司"
            Dim pic As PictureBox = Ui.Item(frm, "picC011")
            pic.ImageLocation = logo : pic.Load()   ' what btnLoad does with the file picked
            Ui.Click(frm, "tlSave")
            ' The refresh rereads the saved company from the database, so the name and picture
            ' checks test what was stored.
            Ui.Click(frm, "tlRefresh")
            Assert.Equal("測試公司", Ui.Item(frm, "txtC003").Text)
            Assert.NotNull(pic.Image)
            Ui.Click(frm, "btnClear") : Ui.Click(frm, "tlSave")
            Assert.Equal("", Value("select c011 from tbl006"))
        End Using
    End Sub

    <Fact>
    Public Sub A005_ShowsTheSerialAndRefusesAWrongCode()
        Using frm = Start.Open("A005")
            ' The serial is four groups of four word characters joined by hyphens.
            Assert.Matches("^\w{4}-\w{4}-\w{4}-\w{4}$", Ui.Item(frm, "txtSN").Text)
            Ui.Item(frm, "txtRN").Text = "1234"
            Assert.Equal({"註冊資料錯誤!"}, Ui.Click(frm, "btnReg"))
            ' The second code has the right shape, so this case reaches the code check itself
            ' rather than the format check.
            Ui.Item(frm, "txtRN").Text = "abcd-abcd-abcd-abcd"   ' codes are upper case: never valid
            Assert.Equal({"註冊碼錯誤!"}, Ui.Click(frm, "btnReg"))
            Assert.Equal("", Value("select c003 from tbl012"))
        End Using
    End Sub

    <Fact>
    Public Sub A006_BindsThisPcToAStation()
        ' s is {line id, station id} and is passed straight to Pick as the key path.
        Dim s = Station("A6")
        Using frm = Start.Open("A006")
            Pick(frm, s)
            Assert.Equal("MA6", Ui.Item(frm, "txtC003").Text)
            Ui.Click(frm, "tlSave")
        End Using
        ' The save writes the logged-in user's CmpName onto the station row.
        Assert.Equal(clsPublic.gUserLoginInfo.CmpName, Value("select c007 from tbl031 where c001=" & s(1)))
        ' gOpenWorkEvt reloads the binding. The route text is the route code, a space, then its
        ' name, as Station wrote them.
        Call New clsPublic().gOpenWorkEvt()
        Assert.Equal("RA6 工藝A6", clsPublic.gWorkEvt.workRoute_No)
        Assert.Equal(CInt(s(1)), clsPublic.gWorkEvt.workStation_ID)
    End Sub

    <Fact>
    Public Sub A007_UnlocksAStation()
        Dim s = Station("A7")
        ' A row in tbl022 for the station marks it as in use. Before the unlock, the station's
        ' c006 is "0".
        Exec("insert into tbl022(c002,c003,c007) values(" & s(1) & ",1,'PC7')")
        Assert.Equal("0", Value("select c006 from tbl031 where c001=" & s(1)))
        Using frm = Start.Open("A007")
            Dim dgv As DataGridView = Ui.Item(frm, "dgvResult")
            ' Rows are matched by their second cell, the station code and name. First throws if
            ' the station is not listed.
            Dim mine = Function(r As DataGridViewRow) r.Cells(1).Value & "" = "MA7 機台A7"
            dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow).First(mine).Cells(1)
            Ui.Click(frm, "tlSave")
            Assert.DoesNotContain(dgv.Rows.Cast(Of DataGridViewRow), mine)
        End Using
        ' Saving with the station's row current drops the row from the grid and sets the station's
        ' c006 to "1".
        Assert.Equal("1", Value("select c006 from tbl031 where c001=" & s(1)))
    End Sub

    ''' <summary>A right granted in B002 lets the role's user press the button; without one it is refused.</summary>
    <Fact>
    Public Sub B002_GrantsTheRightsTheToolbarChecks()
        ' The steps build role TB2, user tb2 (password p), and the user's membership of the role.
        Exec("insert into tbl007(c002,c003) values('TB2','角色')")
        Exec("insert into tbl001(c002,c003,c004) values('tb2','p','用戶')")
        Exec("insert into tbl009(c002,c003) select u.c001,g.c001 from tbl001 u,tbl007 g where u.c002='tb2' and g.c002='TB2'")
        ' addNew opens a screen, presses its add button and returns the boxes shown. An empty list
        ' means the press was allowed.
        Dim addNew = Function(code As String)
                         Using f = Start.Open(code)
                             Return Ui.Click(f, "tlAddNew")
                         End Using
                     End Function
        Dim sql = "select c004 from v_t08 where c002_no='TB2' and c003_no='C002'"
        Using frm = Start.Open("B002")
            Ui.Item(frm, "cboC002").SelectedValue = "TB2"
            Dim node = Pick(frm, "C", "C002")
            ' Checking the C002 node and chkC004 grants the role's right on C002. v_t08 then reads
            ' "1".
            node.Checked = True : Ui.Item(frm, "chkC004").Checked = True : Ui.Click(frm, "tlSave")
            Assert.Equal("1", Value(sql))
            Try
                Assert.Equal("", MES.modMain.gLogin("tb2", "p"))
                Assert.Empty(addNew("C002"))
                Assert.Equal({"此用戶沒有操作該功能的權限!"}, addNew("C001"))
            Finally
                ' The administrator logs back in even when an assertion fails, so the later B002
                ' steps and other tests still run with admin rights.
                MES.modMain.gLogin("admin", "admin")
            End Try
            ' Unchecking the node and saving removes the right, so the query finds no row.
            node.Checked = False : Ui.Click(frm, "tlSave")
            Assert.Equal("", Value(sql))
        End Using
    End Sub

    <Fact>
    Public Sub B003_MaintainsUsers()
        Dim sql = "select c004 from v_t01 where c002='tb3' and c005_no='D01'"
        Using frm = Start.Open("B003")
            Ui.Click(frm, "tlAddNew") : Ui.Click(frm, "tlSave")
            Assert.Equal("請輸入用戶名!", Info(frm))
            For i = 1 To 2
                Ui.Item(frm, "txtC002").Text = "tb3" : Ui.Item(frm, "txtC003").Text = "p" : Ui.Item(frm, "txtC004").Text = "用戶"
                Ui.Item(frm, "cboC005").SelectedValue = "D01" : Ui.Click(frm, "tlSave")
            Next
            ' The loop saves the same user twice. The second save is refused, and the first one
            ' stands.
            Assert.Equal("用戶名[tb3]已存在!", Info(frm))
            Assert.Equal("用戶", Value(sql))
            Ui.Click(frm, "tlRefresh")
            ' Ui.Pick is the entry the find button's list chooses. It stays "tb3" for both finds
            ' and is cleared before the delete.
            Ui.Pick = "tb3"
            Ui.Item(frm, "txtC002").Text = "tb3" : Ui.Click(frm, "btnFindC002")
            Ui.Click(frm, "tlModify") : Ui.Item(frm, "txtC004").Text = "改名" : Ui.Click(frm, "tlSave")
            Assert.Equal("改名", Value(sql))
            Ui.Item(frm, "txtC002").Text = "tb3" : Ui.Click(frm, "btnFindC002")
            Ui.Pick = ""
            Ui.Click(frm, "tlDel", DialogResult.Yes)
            Assert.Equal("", Value(sql))
        End Using
    End Sub

    <Fact>
    Public Sub B004_AssignsAndRemovesRoles()
        Exec("insert into tbl001(c002,c003,c004) values('tb4','p','用戶')")
        Dim sql = "select c003_no from v_t09 where c002_no='tb4'"
        Using frm = Start.Open("B004")
            Ui.Item(frm, "cboC002").SelectedValue = "tb4"
            ' Double-clicking a role in the full tree adds it to the chosen user. Doing it again
            ' is refused because the role is already added.
            Pick(frm, "R01") : Raise(Ui.Item(frm, "tvwResult"), "OnDoubleClick")
            Assert.Equal("R01", Value(sql))
            Raise(Ui.Item(frm, "tvwResult"), "OnDoubleClick")
            Assert.Equal("角色[R01]已添加!", Info(frm))
            Dim mine As TreeView = Ui.Item(frm, "tvwC003")
            ' tvwC003 holds the user's own roles. Double-clicking one removes it from both the
            ' tree and v_t09.
            mine.SelectedNode = mine.Nodes("R01") : Raise(mine, "OnDoubleClick")
            Assert.Equal(0, mine.Nodes.Count)
            Assert.Equal("", Value(sql))
        End Using
    End Sub

    <Fact>
    Public Sub C001_MaintainsReportEntries()
        Dim sql = "select c005_name from v_t11 where c002_no='C001' and c003='RC1'"
        Using frm = Start.Open("C001")
            Pick(frm, "C", "C001") : Ui.Click(frm, "tlAddNew")
            Ui.Item(frm, "txtC003").Text = "RC1" : Ui.Click(frm, "tlSave")
            Assert.Equal("請輸入報表名稱!", Info(frm))
            ' Once a file is given, the save succeeds. c005_name reads 可用 until chkC005 is
            ' checked, then 停用.
            Ui.Item(frm, "txtC004").Text = "rc1.rpt" : Ui.Click(frm, "tlSave")
            Assert.Equal("可用", Value(sql))
            Ui.Click(frm, "tlRefresh") : Pick(frm, "C", "C001")
            Dim lst As ListView = Ui.Item(frm, "lstResult")
            lst.Items(0).Selected = True
            Ui.Click(frm, "tlModify") : Ui.Item(frm, "chkC005").Checked = True : Ui.Click(frm, "tlSave")
            Assert.Equal("停用", Value(sql))
            ' Deselecting and reselecting raises the list's selection change again for the
            ' modified row before the delete.
            lst.Items(0).Selected = False : lst.Items(0).Selected = True
            Ui.Click(frm, "tlDel", DialogResult.Yes)
            Assert.Equal("", Value(sql))
        End Using
    End Sub

    <Fact>
    Public Sub C002_MaintainsDepartments()
        Using frm = Start.Open("C002")
            Ui.Click(frm, "tlAddNew") : Ui.Click(frm, "tlSave")
            Assert.Equal("請輸入編號!", Info(frm))
            Ui.Item(frm, "txtC002").Text = "TC2" : Ui.Item(frm, "txtC003").Text = "測試" : Ui.Click(frm, "tlSave")
            ' The department's node key is its c001, read from v_t02 with c005 = '1'.
            ModifyDelete(frm, "txtC003", "select c003 from tbl002 where c002='TC2'", Value("select c001 from v_t02 where c002_name='TC2 測試' and c005='1'"))
        End Using
    End Sub

    <Fact>
    Public Sub Z001_ListsOnlineUsersAndADaysLog()
        Using frm = Start.Open("Z001")
            Dim dgv As DataGridView = Ui.Item(frm, "dgView")
            ' The row whose first cell is the logged-in user's name is made current.
            ' Double-clicking it fills dgvList with that user's log, which holds the UserLoginOn
            ' entry the login wrote.
            dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value & "" = clsPublic.gUserLoginInfo.UserName).Cells(0)
            Raise(dgv, "OnDoubleClick")
            Dim log As DataGridView = Ui.Item(frm, "dgvList")
            Assert.Contains(log.Rows.Cast(Of DataGridViewRow), Function(r) r.Cells(4).Value & "" = "UserLoginOn")
        End Using
    End Sub

    <Fact>
    Public Sub Z002_SearchesTheLoginLog()
        Dim users As New List(Of String)
        ' With a 1 ms interval, the timer ticks while the search's result window is open inside
        ' the click.
        Using frm = Start.Open("Z002"), t As New Timer With {.Interval = 1}
            Ui.Item(frm, "chkUser").Checked = True : Ui.Item(frm, "txtUser").Text = "admin"
            AddHandler t.Tick, Sub()   ' reads the data list window before Ui closes it
                                   Dim f = Application.OpenForms.OfType(Of frmDataList)().FirstOrDefault()
                                   ' The Count check keeps only the first read, so later ticks add
                                   ' no duplicates.
                                   If f IsNot Nothing AndAlso users.Count = 0 Then users.AddRange(From r In f.dgView.Rows.Cast(Of DataGridViewRow) Select u = r.Cells(0).Value.ToString())
                               End Sub
            t.Start()
            Ui.Click(frm, "tlSearch")
        End Using
        Assert.NotEmpty(users)
        ' Every row's first cell must be the administrator's display name, which shows the user
        ' filter applied.
        Assert.All(users, Sub(u) Assert.Equal("系統管理員", u))
    End Sub
End Class
