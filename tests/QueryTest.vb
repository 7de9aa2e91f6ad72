''' <summary>The query screens (L001-L009) over one work order's records made by the shop-floor procedures.</summary>
Public Class QueryTest
    Inherits ShopFloor
    Private Shared fMade As Boolean

    ''' <summary>
    ''' Once: work order Q (routes Q1-Q3) and rework order QR. Q0001 is printed with paste QT, stencil QS and squeegee QQ
    ''' on line Q while tray QTR is loaded (unloaded at the end), NG at Q2, repaired, packed with Q0002 into carton Q-0001, shipped (QSH);
    ''' Q0003 is reworked, Q0004 taken out of carton Q-0002, QR0001 replaces Q0005.
    ''' </summary>
    Private Shared Sub Made()
        If fMade Then Exit Sub
        fMade = True
        Plant("Q", "0101", "0101", "0101")
        Wo("QR", "Q", "D03")
        Dim u = clsPublic.gUserLoginInfo.UserID
        Tin("QT") : Exec("insert into tbl034(c002) values('QS')") : Exec("insert into tbl035(c002) values('QQ')")
        Proc("usp_TinSheelScraper", "@TinNo", "QT", "@SheelNo", "QS", "@ScraperNo", "QQ")
        Exec("insert into tbl024(c002) values('QP')")
        Exec("insert into tbl038(c002,c004,c005,c008) select 'QTR',c001,'L1',100 from tbl024 where c002='QP'")
        Exec("insert into tbl028(c002,c003) select 'QK',c001 from tbl019 where c002='Q'")
        Exec("insert into tbl029(c002,c003,c004) select s.c001,'A1',p.c001 from tbl028 s,tbl024 p where s.c002='QK' and p.c002='QP'")
        Assert.Equal("OK", Proc("usp_SaveTbl050_UpLoad", "@c002", "QK", "@c003", "Q", "@c004", "Q", "@c006", u))
        Exec($"insert into tbl051(c002,c003,c004,c005,c006) select h.c001,d.c001,t.c001,{u},convert(nchar(19),getdate(),120) from tbl050 h,tbl028 s,tbl029 d,tbl038 t where h.c002=s.c001 and d.c002=s.c001 and s.c002='QK' and t.c002='QTR'")
        Proc("usp_SaveTbl042_OK_TinSheelScraper", "@c002", "Q0001", "@c003", St("Q1"), "@c004", Rt("Q1"), "@c007", u, "@TinNo", "QT", "@SheelNo", "QS", "@ScraperNo", "QQ")
        Proc("usp_SaveTbl042_NG", "@c002", "Q0001", "@c003", St("Q2"), "@c004", Rt("Q2"), "@c007", u)
        Exec("insert into tbl023(c002,c003,c004,c006) values('Q2','QE1','短路','0')")
        Exec("insert into tbl044(c002,c003,c004) select h.ID,c.c001,'R1' from v_t43 h,tbl023 c where h.Barcode='Q0001' and c.c003='QE1'")
        Proc("usp_UpdateTbl043", "@c002", Value("select RepairNo from v_t43 where Barcode='Q0001'"), "@C004", "G02", "@C005", Rt("Q2"), "@c006", u)
        For Each b In {"Q0002", "Q0003", "Q0004", "Q0005"}
            Post(b, "Q1")
        Next
        For Each b In {"Q0001", "Q0002", "Q0003", "Q0004"}
            Post(b, "Q2")
        Next
        Pack("Q0001", "Q3", "Q", "") : Pack("Q0002", "Q3", "Q", "Q-0001") : Pack("Q0004", "Q3", "Q", "")
        Exec("insert into tbl045(c002,c004,c005,c008) select 'QSH',m.c001,2,c.c001 from tbl019 m,tbl017 c where m.c002='Q' and c.c002='Q'")
        Assert.Equal("OK", Proc("usp_InsertTbl046", "@c002", "QSH", "@c003", "Q-0001", "@c004", "P1", "@c005", u))
        Assert.Equal("OK", Proc("usp_InsertTbl048", "@Type", "E01", "@Barcode", "Q0003", "@ReturnRouteID", Rt("Q1"), "@Remark", "重做", "@CrtUser", u))
        Assert.Equal("OK", Proc("usp_InsertTbl048", "@Type", "E02", "@Barcode", "Q0004", "@ReturnRouteID", Rt("Q1"), "@Remark", "拆箱", "@CrtUser", u))
        Assert.Equal("OK", Proc("usp_InsertTbl047", "@ReBarcode", "QR0001", "@Barcode", "Q0005", "@CrtUser", u))
        Assert.Equal("OK", Proc("usp_SaveTbl050_DownLoad", "@StackNo", "QK", "@WoNo", "Q", "@LineNo", "Q", "@Operater", u))
    End Sub

    ''' <summary>The rows bound to a grid of the screen.</summary>
    Private Shared Function Grid(ByVal f As Form, ByVal name As String) As DataTable
        Return CType(Ui.Item(f, name), DataGridView).DataSource
    End Function
    ''' <summary>The column (by header) of a table's rows.</summary>
    Private Shared Function Col(ByVal t As DataTable, ByVal name As String) As String()
        Return t.Rows.Cast(Of DataRow).Select(Function(r) r(name).ToString()).ToArray()
    End Function
    ''' <summary>Clicks a button and returns the rows of the data list window (frmDataList) that it shows, and the titles shown.</summary>
    Private Shared Function List(ByVal f As Form, ByVal button As String, Optional ByRef title As String = "") As DataTable
        Dim t As DataTable = Nothing
        Using tm As New Timer With {.Interval = 1}
            AddHandler tm.Tick, Sub()
                                    Dim d = Application.OpenForms.OfType(Of frmDataList)().FirstOrDefault()
                                    If d IsNot Nothing AndAlso t Is Nothing Then t = d.dgView.DataSource
                                End Sub
            tm.Start()
            title = String.Join("|", Click(f, button))
        End Using
        Return t
    End Function

    ''' <summary>L001 traces a barcode through every record, then the lists that follow from it; an unknown or unposted one is refused.</summary>
    <Fact>
    Public Sub L001_TracesABarcode()
        Made()
        Dim f = Show("L001")
        Enter(f, "txtIsn", "Q0001")
        Assert.Equal({"Q1 Q1n OK", "Q2 Q2n NG", "Q2 Q2n OK", "Q3 Q3n OK"}, From r In Grid(f, "dgvPass").Rows.Cast(Of DataRow) Select x = $"{r(0)} {r(3)}" Order By x)
        Assert.Equal({"Q1 Q1n", "Q2 Q2n", "Q3 Q3n"}, Col(Grid(f, "dgvMdlRoute"), "工藝別"))
        Assert.Equal({"QTR"}, Col(Grid(f, "dgvUpLoadIsn"), "物料標籤"))
        Assert.Equal({"A1"}, Col(Grid(f, "dgvUpLoad"), "插槽"))
        Assert.Equal({"維修OK"}, Col(Grid(f, "dgvRepairMain"), "維修結果"))
        Assert.Equal({"QE1 短路"}, Col(Grid(f, "dgvRepairSub"), "不良編號"))
        Assert.Equal({"QT"}, Col(Grid(f, "dgvTin"), "錫膏編號"))
        Assert.Equal({"QS"}, Col(Grid(f, "dgvSteel"), "鋼網編號"))
        Assert.Equal({"QQ"}, Col(Grid(f, "dgvScraper"), "刮刀編號"))
        Assert.Equal({"Q-0001"}, Col(Grid(f, "dgvPkg"), "箱號"))
        Assert.Equal({"2"}, Col(Grid(f, "dgvShipment"), "包裝數量"))
        ' The export (its window shown, on the calling thread under Mono) holds every grid that has no export button of its own.
        Dim before = IO.Directory.GetFiles(Application.StartupPath, "Exp*.xls")
        Assert.Equal({"Save As"}, Click(f, "tlExport"))
        Dim file = IO.Directory.GetFiles(Application.StartupPath, "Exp*.xls").Except(before).Single()
        Dim book = New Microsoft.Office.Interop.Excel.Application().Workbooks.Open(file)
        Assert.Equal(14, book.Worksheets.Count)
        Dim sheets = Enumerable.Range(1, 14).Select(Function(i) CStr(book.Worksheets(i).Name)).ToList()
        Assert.Empty({"工藝流程", "料棧表", "重工原裝箱資料"}.Except(sheets))
        IO.File.Delete(file)
        For Each b In {"TinUse", "TinIsn", "SteelLst", "ScraperLst", "WoRepair", "WoRepairLst", "PkgLst", "Shipment", "ShipmentIsn"}
            Dim c As Control = Ui.Item(f, "btnFind" & b)
            Dim p = c   ' the button's tab pages come to the front, as the user opens them
            While p IsNot Nothing
                If TypeOf p Is TabPage Then CType(p.Parent, TabControl).SelectedTab = p
                p = p.Parent
            End While
            Click(f, c.Name)
        Next
        Assert.Equal({"QT"}, Col(Grid(f, "dgvTinUse"), "錫膏編號"))
        Assert.Equal({"Q0001"}, Col(Grid(f, "dgvTinIsn"), "條碼編號"))
        Assert.Equal({"Q0001"}, Col(Grid(f, "dgvSteelLst"), "條碼編號"))
        Assert.Equal({"Q0001"}, Col(Grid(f, "dgvScraperLst"), "條碼編號"))
        Assert.Equal({"Q0001"}, Col(Grid(f, "dgvWoRepair"), "條碼編號"))
        Assert.Equal({"R1"}, Col(Grid(f, "dgvWoRepairLst"), "位置"))
        Assert.Equal({"Q0001", "Q0002"}, Col(Grid(f, "dgvPkgLst"), "條碼編號"))
        Assert.Equal({"QSH"}, Col(Grid(f, "dgvShipmentLst"), "出貨單號"))
        Assert.Equal({"Q0001", "Q0002"}, Col(Grid(f, "dgvShipmentIsnLst"), "條碼編號"))
        Enter(f, "txtIsn", "Q0003")
        Assert.Equal({"Q2 Q2n"}, Col(Grid(f, "dgvReWork"), "原工藝別"))
        Enter(f, "txtIsn", "Q0004")
        Assert.Equal({"Q-0002"}, Col(Grid(f, "dgvReWkPkg"), "箱號"))
        Enter(f, "txtIsn", "QR0001")
        Assert.Equal({"Q0005"}, Col(Grid(f, "dgvReWkIsn"), "原條碼"))
        Enter(f, "txtIsn", "Q0099")
        Assert.Equal("條碼[Q0099]還未過帳!", Info(f))
        Enter(f, "txtIsn", "QX")
        Assert.Equal("查無資料!", Info(f))
        f.Close()
    End Sub

    ''' <summary>L002 shows a work order's WIP per route (barcodes, NG, straight-through rates) and its postings.</summary>
    <Fact>
    Public Sub L002_ShowsAWorkOrdersWip()
        Made()
        Dim f = Show("L002")
        Enter(f, "txtWoNo", "Q")
        Dim wip = Grid(f, "dgvWIP")
        Assert.Equal({"5", "4", "3"}, Col(wip, "過帳數量"))
        Assert.Equal({"0", "1", "0"}, Col(wip, "不良數量"))
        Assert.Equal(75D, CDec(wip.Rows(1)("直通率(%)")))
        Assert.Equal(13, Grid(f, "dgvList").Rows.Count)
        f.Close()
    End Sub

    ''' <summary>L003 lists repairs by the ticked filters; a ticked filter left empty is refused.</summary>
    <Fact>
    Public Sub L003_ListsRepairs()
        Made()
        Dim f = Show("L003")
        Ui.Item(f, "chkNo").Checked = True
        Click(f, "tlSearch")
        Assert.Equal("請輸入維修單號!", Info(f))
        Ui.Item(f, "chkNo").Checked = False
        Ui.Item(f, "chkIsn").Checked = True : Ui.Item(f, "txtIsn").Text = "Q0001"
        Dim t = List(f, "tlSearch")
        Assert.Equal({"維修OK"}, Col(t, "維修狀態"))
        Assert.Equal({"QE1 短路"}, Col(t, "不良內容"))
        f.Close()
    End Sub

    ''' <summary>L004 lists postings by work order and state, or by the paste used.</summary>
    <Fact>
    Public Sub L004_ListsPostings()
        Made()
        Dim f = Show("L004")
        Ui.Item(f, "chkWo").Checked = True : Ui.Item(f, "txtWo").Text = "Q"
        Ui.Item(f, "chkPassState").Checked = True : Ui.Item(f, "cboPassState").Text = "NG"
        Assert.Equal({"Q0001"}, Col(List(f, "tlSearch"), "條碼編號"))
        Ui.Item(f, "chkPassState").Checked = False
        Ui.Item(f, "chkTin").Checked = True : Ui.Item(f, "txtTin").Text = "QT"
        Assert.Equal({"QS"}, Col(List(f, "tlSearch"), "鋼網"))
        f.Close()
    End Sub

    ''' <summary>L005 shows a work order's cartons and their barcodes; a search needs a condition.</summary>
    <Fact>
    Public Sub L005_ShowsPackingInfo()
        Made()
        Dim f = Show("L005")
        Ui.Item(f, "chkWo").Checked = False
        Click(f, "tlSearch")
        Assert.Equal("請選擇查詢條件!", Info(f))
        Ui.Item(f, "chkWo").Checked = True : Ui.Item(f, "txtWo").Text = "Q"
        Click(f, "tlSearch")
        Assert.Equal({"Q-0001"}, Col(Grid(f, "dgvPkg"), "箱號"))
        Assert.Equal({"2"}, Col(Grid(f, "dgvPkg"), "裝箱數量"))
        Assert.Equal({"Q0001", "Q0002"}, Col(Grid(f, "dgvList"), "條碼編號"))
        f.Close()
    End Sub

    ''' <summary>L006 lists barcode changes by rework order and reworks by work order; a search needs a condition.</summary>
    <Fact>
    Public Sub L006_ListsChangesAndReworks()
        Made()
        Dim f = Show("L006")
        Ui.Item(f, "chkChangeTime").Checked = False
        Click(f, "tlSearch")
        Assert.Equal("請選擇查詢條件!", Info(f))
        Ui.Item(f, "chkChangeReWo").Checked = True : Ui.Item(f, "txtChangeReWo").Text = "QR"
        Click(f, "tlSearch")
        Assert.Equal({"QR0001"}, Col(Grid(f, "dgvChange"), "重工條碼"))
        Assert.Equal({"Q0005"}, Col(Grid(f, "dgvChange"), "原條碼"))
        CType(Ui.Item(f, "tbResult"), TabControl).SelectedIndex = 1
        Ui.Item(f, "chkReWo").Checked = True : Ui.Item(f, "txtReWo").Text = "Q"
        Click(f, "tlSearch")
        Assert.Equal({"Q0003", "Q0004"}, Col(Grid(f, "dgvReWork"), "條碼編號"))
        Assert.Equal({"Q1 Q1n", "Q1 Q1n"}, Col(Grid(f, "dgvReWork"), "返回工藝別"))
        f.Close()
    End Sub

    ''' <summary>L008 lists material trays by the ticked filters.</summary>
    <Fact>
    Public Sub L008_ListsTrays()
        Made()
        Dim f = Show("L008")
        Ui.Item(f, "chkC002").Checked = True : Ui.Item(f, "txtC002").Text = "QTR"
        Assert.Equal({"QP"}, Col(List(f, "tlSearch"), "料號"))
        f.Close()
    End Sub

    ''' <summary>L009 lists the trays unloaded today of a work order, and (in a window of that name) with the barcodes posted on their line while loaded.</summary>
    <Fact>
    Public Sub L009_ListsLoadingsWithPostings()
        Made()
        Dim f = Show("L009")
        Ui.Item(f, "chkWoNo").Checked = True : Ui.Item(f, "txtWoNo").Text = "Q"
        Assert.Equal({"已下料"}, Col(List(f, "btnUpList"), "狀態"))
        Dim title = ""
        Dim t = List(f, "btnBarcode", title)
        Assert.Equal("條碼明細信息查詢", title)
        Assert.Equal(13, t.Rows.Count)
        Assert.All(Col(t, "料盤編號"), Sub(x) Assert.Equal("QTR", x))
        f.Close()
    End Sub
End Class
