Imports System.Data.SqlClient
Imports System.Reflection

''' <summary>
''' What the shop-floor tests share: plain SQL for their master data (each test under its own code
''' prefix), a procedure call as the screens make it, binding this PC to a station as A006 does, and
''' a user's keys, double-clicks and scans on a screen.
''' </summary>
Public Class ShopFloor
    Private Shared ReadOnly Db As New clsPublic

    ''' <summary>Runs a procedure with the given (name, value) inputs as the screens do; returns its @RETURN.</summary>
    Protected Shared Function Proc(ByVal name As String, ByVal ParamArray args() As Object) As String
        Using cn As New SqlConnection(clsPublic.gStrConn.StrCnn), cmd As New SqlCommand(name, cn) With {.CommandType = CommandType.StoredProcedure}
            For i = 0 To args.Length - 1 Step 2
                cmd.Parameters.AddWithValue(args(i), args(i + 1))
            Next
            Dim r = cmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            r.Direction = ParameterDirection.Output
            cn.Open()
            cmd.ExecuteNonQuery()
            Return r.Value & ""
        End Using
    End Function

    ''' <summary>
    ''' Customer, model (2 a carton), line and work order p; routes p1..pn with their flags (sampled,
    ''' reworkable, repeat posting, NG allowed) as the model's flow, and a station of each route.
    ''' </summary>
    Protected Shared Sub Plant(ByVal p As String, ByVal ParamArray flags() As String)
        Exec($"insert into tbl017(c002,c003,c004,c005) values('{p}','H01','{p}','1')")
        Exec($"insert into tbl019(c002,c003,c004,c005,c007) values('{p}','{p}','C{p}',2,'1')")
        Exec($"insert into tbl030(c002,c003) values('{p}','{p}')")
        For i = 1 To flags.Length
            Dim r = p & i, f = flags(i - 1)
            Exec($"insert into tbl020(c002,c003,c004,c005,c006,c007,c008,c009,c010,c011) values('{r}','{r}n','{f(0)}','{f(1)}','{f(2)}','{f(3)}',0,0,0,'1')")
            Exec($"insert into tbl021(c002,c003,c004,c005) select m.c001,r.c001,{i},'0' from tbl019 m,tbl020 r where m.c002='{p}' and r.c002='{r}'")
            Exec($"insert into tbl031(c002,c003,c004,c005) select l.c001,'{r}','{r}',r.c001 from tbl030 l,tbl020 r where l.c002='{p}' and r.c002='{r}'")
        Next
        Wo(p, p, "D01")
    End Sub

    ''' <summary>Work order w of a model (and its customer) and type, with barcodes w0001..w0099.</summary>
    Protected Shared Sub Wo(ByVal w As String, ByVal model As String, ByVal type As String)
        Exec($"insert into tbl039(c002,c003,c005,c006,c009) select '{w}',c.c001,'{type}',m.c001,99 from tbl017 c,tbl019 m where c.c002='{model}' and m.c002='{model}'")
        Exec($"insert into tbl040(c002,c003,c004,c005,c006) select c001,'{w}0001','{w}0099',{w.Length + 4},99 from tbl039 where c002='{w}'")
    End Sub

    Protected Shared Function St(ByVal r As String) As Integer
        Return Val(Value($"select c001 from tbl031 where c003='{r}'"))
    End Function
    Protected Shared Function Rt(ByVal r As String) As Integer
        Return Val(Value($"select c001 from tbl020 where c002='{r}'"))
    End Function

    ''' <summary>Posts barcode b OK at route r's station.</summary>
    Protected Shared Function Post(ByVal b As String, ByVal r As String) As String
        Return Proc("usp_SaveTbl042_OK", "@c002", b, "@c003", St(r), "@c004", Rt(r), "@c007", clsPublic.gUserLoginInfo.UserID)
    End Function
    ''' <summary>Packs barcode b at route r's station for work order w into carton pkg ("" a new one).</summary>
    Protected Shared Function Pack(ByVal b As String, ByVal r As String, ByVal w As String, ByVal pkg As String) As String
        Return Proc("usp_SaveTbl042_Pkg", "@c002", b, "@c003", St(r), "@c004", Rt(r), "@c007", clsPublic.gUserLoginInfo.UserID, "@WoNo", w, "@PkgNo", pkg)
    End Function

    ''' <summary>Route r posts on screen form (A002's route), and this PC is bound to r's station (A006).</summary>
    Protected Shared Sub Bind(ByVal form As String, ByVal r As String)
        Exec($"update tbl005 set c010={Rt(r)} where c003='{form}'")
        clsPublic.gWorkEvt.workLine_ID = Val(Value($"select c002 from tbl031 where c003='{r}'"))
        clsPublic.gWorkEvt.workStation_ID = St(r)
        clsPublic.gWorkEvt.workStation_No = r
        clsPublic.gWorkEvt.workRoute_ID = Rt(r)
        clsPublic.gWorkEvt.workRoute_No = r & " " & r & "n"
        Db.gWriteWorkEvt()
    End Sub

    ''' <summary>A paste jar warmed and mixed (1-2 h, 1-2 min), usable 8 h once opened.</summary>
    Protected Shared Sub Tin(ByVal t As String)
        Dim h = Function(n As Double) Format(Now.AddHours(-n), "yyyy-MM-dd HH:mm:ss")
        Exec($"insert into tbl033(c002,c013,c014,c015,c016,c017,c018,c019,c021,c022,c024,c025) values('{t}','1',1,2,24,1,2,8,'{h(3)}','{h(2)}','{h(1.5)}','{h(1)}')")
    End Sub

    Protected Shared Function Show(ByVal code As String) As Form
        Dim f As Form = Nothing
        Ui.Run(Sub() f = Start.Open(code))
        Return f
    End Function
    Protected Shared Function Text(ByVal f As Form, ByVal name As String) As String
        Return Ui.Item(f, name).Text
    End Function

    ''' <summary>Raises a control's event (OnKeyDown, OnDoubleClick...) as the user's action does; returns the boxes shown.</summary>
    Protected Shared Function Raise(ByVal c As Object, ByVal evt As String, ByVal arg As EventArgs) As List(Of String)
        Dim m = c.GetType().GetMethod("On" & evt, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {arg.GetType()}, Nothing)
        Return Ui.Run(Sub() m.Invoke(c, {arg}))
    End Function
    ''' <summary>Types text into a box and presses Enter.</summary>
    Protected Shared Function Enter(ByVal f As Form, ByVal box As String, ByVal s As String) As List(Of String)
        Dim c As Control = Ui.Item(f, box)
        c.Text = s
        Return Raise(c, "KeyDown", New KeyEventArgs(Keys.Enter))
    End Function
    ''' <summary>Double-clicks the node of a tree (on its tab) that has this text.</summary>
    Protected Shared Function Pick(ByVal f As Form, ByVal tree As String, ByVal s As String) As List(Of String)
        Dim t As TreeView = Ui.Item(f, tree)
        If TypeOf t.Parent Is TabPage Then CType(t.Parent.Parent, TabControl).SelectedTab = t.Parent
        t.SelectedNode = t.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = s)
        Return Raise(t, "DoubleClick", EventArgs.Empty)
    End Function
    ''' <summary>Double-clicks row i of a list.</summary>
    Protected Shared Function PickItem(ByVal f As Form, ByVal list As String, ByVal i As Integer) As List(Of String)
        Dim l As ListView = Ui.Item(f, list)
        l.Items(i).Selected = True
        Return Raise(l, "DoubleClick", EventArgs.Empty)
    End Function
    ''' <summary>What the Excel stand-in printed while act ran.</summary>
    Protected Shared Function Printed(ByVal act As Action) As String
        Dim p = IO.Path.GetTempFileName()
        Environment.SetEnvironmentVariable("EXCEL_PRINTOUT", p)
        act()
        Return IO.File.ReadAllText(p)
    End Function
End Class

Public Class ShopFloorTest
    Inherits ShopFloor
    ''' <summary>D002 warms a jar (start, countdown that stops once over, end); D003 then mixes it.</summary>
    <Fact>
    Public Sub D002_WarmsThenD003MixesPaste()
        Exec("insert into tbl033(c002,c010,c013,c014,c015,c016,c017,c018,c019) values('DA1','0','1',1,2,24,1,2,8)")
        Dim f = Show("D002")
        Pick(f, "tvwBegin", "DA1")
        Click(f, "btnBegin")
        Assert.Equal(Value("select c021 from tbl033 where c002='DA1'"), Text(f, "lblBegin"))
        Assert.True(CType(Ui.Item(f, "TimerEnd"), Timer).Enabled)
        ' a tick that comes after the warming time (c015 2 h) has run out stops the countdown at 0
        Ui.Item(f, "lblBegin").Text = Format(Now.AddHours(-2).AddSeconds(-3), "yyyy-MM-dd HH:mm:ss")
        f.GetType().GetMethod("TimerEnd_Tick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {Nothing, EventArgs.Empty})
        Assert.False(CType(Ui.Item(f, "TimerEnd"), Timer).Enabled)
        Assert.Equal("0", Text(f, "lblEnd"))
        ' after c014 (1 h) the warming may end
        Exec($"update tbl033 set c021='{Format(Now.AddMinutes(-61), "yyyy-MM-dd HH:mm:ss")}' where c002='DA1'")
        Click(f, "tlRefresh")
        Pick(f, "tvwEnd", "DA1")
        Click(f, "btnEnd")
        Assert.Equal(Value("select c022 from tbl033 where c002='DA1'"), Text(f, "lblEnd"))
        f.Close()
        f = Show("D003")
        Pick(f, "tvwBegin", "DA1")
        Click(f, "btnBegin")
        Assert.NotEqual("", Value("select c024 from tbl033 where c002='DA1'"))
        f.Close()
    End Sub

    ''' <summary>E002 begins a due rack's maintenance (with no dates of the rack viewed before) and ends one that is over.</summary>
    <Fact>
    Public Sub E002_BeginsAndEndsRackMaintenance()
        Dim d = Function(n As Integer) Format(Today.AddDays(n), "yyyy-MM-dd")
        Exec($"insert into tbl036(c002,c007,c008,c009,c010) values('EA1','1','{d(-40)}',30,1)")
        Exec($"insert into tbl036(c002,c007,c008,c009,c010,c016) values('EA2','1','{d(-40)}',30,1,'{d(-3)}')")
        Dim f = Show("E002")
        Pick(f, "tvwEnd", "EA2")
        Assert.True(Ui.Item(f, "btnEnd").Enabled)
        Pick(f, "tvwBegin", "EA1")
        Click(f, "btnBegin")
        Assert.Equal(d(0), Value("select c016 from tbl036 where c002='EA1'"))
        Assert.Equal("", Value("select isnull(m.c004,'') from tbl037 m join tbl036 k on k.c001=m.c002 where k.c002='EA1'"))
        Pick(f, "tvwEnd", "EA2")
        Click(f, "btnEnd")
        Assert.Equal(d(0), Value("select c015 from tbl036 where c002='EA2'"))
        f.Close()
    End Sub

    ''' <summary>F001 saves a label with copies (each a new SN, printed), finds one, reprints and deletes it.</summary>
    <Fact>
    Public Sub F001_MakesFindsReprintsAndDeletesLabels()
        Exec("insert into tbl017(c002,c003,c004,c005) values('FS','H02','FS','1')")
        Exec("insert into tbl024(c002,c003) values('FP','FP')")
        Dim f = Show("F001")
        Click(f, "tlAddNew")
        Click(f, "tlSave")
        Assert.StartsWith("請輸入", Info(f))
        Ui.Item(f, "txtC003").Text = "FS" : Ui.Item(f, "txtC004").Text = "FP" : Ui.Item(f, "txtC008").Text = "5"
        Ui.Item(f, "chkAuto").Checked = True : Ui.Item(f, "nUpAuto").Value = 2
        Dim p = Printed(Sub() Click(f, "tlSave"))
        Dim l As ListView = Ui.Item(f, "lstResult")
        Assert.Equal(3, l.Items.Count)
        Assert.Equal(3, p.Split(vbFormFeed).Length - 1)
        Dim sn = l.Items(2).SubItems(1).Text
        Assert.Contains("SN:" & sn, p)
        Click(f, "tlRefresh") : Click(f, "tlSearch")
        Enter(f, "txtC002", sn)
        Assert.Equal("FP", Text(f, "txtC004"))
        Assert.Contains("Qty:5", Printed(Sub() Click(f, "tlPrint")))
        Click(f, "tlDel", DialogResult.Yes)
        Assert.Equal("0", Value($"select count(*) from tbl038 where c002='{sn}'"))
        f.Close()
    End Sub

    ''' <summary>H005 lists and starts a loading; the scanner loads every slot (UPLOAD..DONE), changes a reel, undoes, unloads.</summary>
    <Fact>
    Public Sub H005_LoadsChangesAndUnloadsFeeders()
        Plant("HC", "0101")
        Exec("insert into tbl024(c002) values('HCP1')") : Exec("insert into tbl024(c002) values('HCP2')")
        Exec("insert into tbl028(c002,c003) select 'HCS',c001 from tbl019 where c002='HC'")
        For Each v In {({"A1", "HCP1"}), ({"A2", "HCP2"})}
            Exec($"insert into tbl029(c002,c003,c004) select s.c001,'{v(0)}',p.c001 from tbl028 s,tbl024 p where s.c002='HCS' and p.c002='{v(1)}'")
        Next
        For Each v In {({"HCT1", "HCP1"}), ({"HCT2", "HCP2"}), ({"HCT3", "HCP1"})}
            Exec($"insert into tbl038(c002,c004,c008) select '{v(0)}',c001,100 from tbl024 where c002='{v(1)}'")
        Next
        Dim f = Show("H005")
        Ui.Item(f, "txtC004").Text = "HC" : Ui.Item(f, "txtC002").Text = "HCS"
        Assert.Contains(f.Text, Click(f, "btnUp"))
        Dim u As Form = f.GetType().Assembly.CreateInstance("H005.H005UpLoad")
        u.Tag = "H005" : Ui.Item(u, "txtC002").Text = "HCS" : Ui.Item(u, "txtC004").Text = "HC"
        u.GetType().GetMethod("fLoadSlotData").Invoke(u, Nothing)
        u.Show()
        Dim scan = Sub(s As String)
                       For Each w In s.Split(" "c)
                           For Each c In w : Raise(u, "KeyPress", New KeyPressEventArgs(c)) : Next
                           Raise(u, "KeyDown", New KeyEventArgs(Keys.Enter))
                       Next
                   End Sub
        scan("UPLOAD ADMIN HC A1 HCT1 A2 HCT3")
        Assert.Equal("料盤[HCT3]的料號[HCP1]不屬於插槽[A2]!", Info(u))
        scan("HCT2 DONE")
        Assert.Equal("上料完成!", Info(u))
        Click(f, "btnFind")
        Assert.Equal(1, CType(Ui.Item(f, "lstUpLoad"), ListView).Items.Count)
        Assert.Equal("UPLOADING", Value("select Result from dbo.fn_ChkUpLoad(N'HCS',N'HC')"))
        scan("CHANGE ADMIN A1 HCT1 HCT3")
        Assert.EndsWith("換料OK!", Info(u))
        Assert.Equal("HCT3", Value("select c004_no from v_t51 where c002_stackno='HCS' and c003_slotno='A1' and c008 is null"))
        scan("UNDO")
        Assert.Equal("UNDO", Text(u, "sbNote"))
        scan("DOWNLOAD ADMIN HC")
        Assert.EndsWith("下料OK!", Info(u))
        Assert.Equal("0", Value("select count(*) from v_t51 where c002_stackno='HCS' and c008 is null"))
        u.Close() : f.Close()
    End Sub
End Class
