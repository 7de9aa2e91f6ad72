''' <summary>Posting at a station (H001, H002/H003), packing (H014, H015) and shipping (K002).</summary>
Public Class ShopFloorPostTest
    Inherits ShopFloor
    ''' <summary>
    ''' H001 posts a checked barcode OK and another NG with a bad code (the repair's defect); counters and lists follow.
    ''' A barcode that fails the check turns OK and NG off again.
    ''' A bad code bound to a route is taken only at that route.
    ''' </summary>
    <Fact>
    Public Sub H001_PostsOkAndNgWithBadCodes()
        Plant("HA", "0101", "0101")
        ' Bad codes bound to a route, saved as C008 does (by the route's code).
        Proc("usp_InsertTbl023", "@c002", "HA1", "@c003", "HAE2", "@c004", "開路", "@c005", "", "@c006", "1", "@c007", 1)
        Proc("usp_InsertTbl023", "@c002", "HA2", "@c003", "HAE3", "@c004", "錯件", "@c005", "", "@c006", "1", "@c007", 1)
        Bind("H001", "HA1")
        Dim f = Show("H001")
        Enter(f, "txtC002", "HA0001")
        Enter(f, "txtC002", "HAX")
        Assert.False(Ui.Item(f, "btnOK").Enabled)
        Enter(f, "txtC002", "HA0001")
        Click(f, "btnOK")
        Assert.Equal("OK", Text(f, "lblC002State"))
        Enter(f, "txtC002", "HA0002")
        Click(f, "btnNG")
        Enter(f, "txtC003", "HAE3")
        Assert.Equal("不良代碼[HAE3]不屬於工藝別[HA1 HA1n]!", Info(f))
        Enter(f, "txtC003", "HAE2")
        Click(f, "btnSave")
        Assert.Equal("NG", Text(f, "lblC002State"))
        Assert.Equal({"2", "1", "1"}, {Text(f, "txtISNCount"), Text(f, "txtISNOK"), Text(f, "txtISNNG")})
        Assert.Equal("HAE2", Value("select BadCode from v_t44 where Barcode='HA0002'"))
        Assert.Contains("過帳明細信息查詢", Click(f, "btnFindNG"))
        Assert.Equal("1", Value($"select count(*) from v_t42 where machineid={St("HA1")} and BarcodeState='NG'"))
        f.Close()
    End Sub

    ''' <summary>
    ''' A barcode keeps its model's flow: no route before the earlier ones (a sampled one may be skipped),
    ''' no second posting unless the route allows it, no NG where the route has none (it posts OK at once).
    ''' </summary>
    <Fact>
    Public Sub H001_KeepsTheRouteRules()
        Plant("HB", "0101", "1111", "0100", "0101")
        Bind("H001", "HB3")
        Dim f = Show("H001")
        Assert.Contains("條碼[HB0001]應先過工藝別[HB1]!", Enter(f, "txtC002", "HB0001"))
        Assert.Equal("OK", Post("HB0001", "HB1"))
        Enter(f, "txtC002", "HB0001")
        Assert.Equal("OK", Text(f, "lblC002State"))
        Assert.Contains("條碼[HB0001]已過工藝別[HB3]!", Enter(f, "txtC002", "HB0001"))
        f.Close()
        Assert.Equal("OK", Post("HB0002", "HB1"))
        Assert.Equal("條碼[HB0002]已過工藝別[HB1]!", Post("HB0002", "HB1"))
        Assert.Equal("OK", Post("HB0002", "HB2"))
        Assert.Equal("OK", Post("HB0002", "HB2"))
        Assert.Equal("條碼[HB0002]應先過工藝別[HB3]!", Post("HB0002", "HB4"))
        Assert.Equal("工藝別[HB3]不能過帳NG!", Proc("usp_SaveTbl042_NG", "@c002", "HB0002", "@c003", St("HB3"), "@c004", Rt("HB3"), "@c007", 1))
        Assert.Equal("條碼[HBX]不屬於任何工單!", Post("HBX", "HB1"))
    End Sub

    ''' <summary>Too many NG (rate over c008 from c009 postings) lock the station until A007 unlocks it.</summary>
    <Fact>
    Public Sub H001_LocksTheStationOnTooManyNg()
        Plant("HD", "0101")
        Exec("update tbl020 set c008=10,c009=2 where c002='HD1'")
        Exec("insert into tbl023(c002,c003,c004,c006) values('HD1','HDE1','短路','0')")
        Bind("H001", "HD1")
        Dim f = Show("H001")
        Enter(f, "txtC002", "HD0001")
        Click(f, "btnOK")
        Enter(f, "txtC002", "HD0002")
        Click(f, "btnNG")
        Enter(f, "txtC003", "HDE1")
        Assert.Contains("當前工作站已被鎖定,請解鎖後使用!", Click(f, "btnSave"))
        Assert.False(Ui.Item(f, "txtC002").Enabled)
        f.Close()
        Assert.Equal("當前工作站已被鎖定,請解鎖後使用!", Post("HD0003", "HD1"))
        Exec($"update tbl022 set c005=1,c006=convert(nchar(19),getdate(),120) where c002={St("HD1")}")
        Assert.Equal("OK", Post("HD0003", "HD1"))
    End Sub

    ''' <summary>H003 opens a jar with stencil and squeegee and posts with them; once the paste's time is over it is refused.</summary>
    <Fact>
    Public Sub H003_PostsWithOpenedPasteStencilAndSqueegee()
        Plant("HE", "0101")
        Tin("HET")
        Exec("insert into tbl034(c002) values('HES')") : Exec("insert into tbl035(c002) values('HEQ')")
        Bind("H003", "HE1")
        Dim f = Show("H003")
        Enter(f, "txtC005", "HET") : Enter(f, "txtC006", "HES") : Enter(f, "txtC007", "HEQ")
        Click(f, "btnOpen")
        Assert.Equal(Value("select c027 from tbl033 where c002='HET'"), Text(f, "txtC005OpenTime"))
        Enter(f, "txtC002", "HE0001")
        Click(f, "btnOK")
        Assert.Equal("HET HES HEQ", Value("select c009+' '+c010+' '+c011 from tbl042 where c002='HE0001'"))
        Exec($"update tbl033 set c027='{Format(Now.AddHours(-9), "yyyy-MM-dd HH:mm:ss")}' where c002='HET'")
        Enter(f, "txtC002", "HE0002")
        Assert.Contains("錫膏[HET]已超過使用時間!", Click(f, "btnOK"))
        f.Close()
    End Sub

    ''' <summary>H002 posts with the paste alone (a barcode failing the check turns OK off), its usable-time countdown ends at 0; a jar that is not mixed yet cannot be opened.</summary>
    <Fact>
    Public Sub H002_PostsWithPasteOnly()
        Plant("HF", "0101")
        Tin("HFT") : Tin("HFU")
        Exec("update tbl033 set c025=null where c002='HFU'")
        Bind("H002", "HF1")
        Dim f = Show("H002")
        Assert.Contains("錫膏[HFU]攪拌還未結束!", Enter(f, "txtC005", "HFU"))
        Enter(f, "txtC005", "HFT")
        Click(f, "btnOpen")
        Enter(f, "txtC002", "HF0001")
        Enter(f, "txtC002", "HFX")
        Assert.False(Ui.Item(f, "btnOK").Enabled)
        Enter(f, "txtC002", "HF0001")
        Click(f, "btnOK")
        Assert.Equal("HFT", Value("select c009+isnull(c010,'') from tbl042 where c002='HF0001'"))
        ' a tick that comes after the paste's usable time stops the countdown at 0
        Ui.Item(f, "lblOpenTime").Tag = Format(Now.AddSeconds(-3), "yyyy-MM-dd HH:mm:ss")
        f.GetType().GetMethod("TimerTin_Tick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {Nothing, EventArgs.Empty})
        Assert.False(CType(Ui.Item(f, "TimerTin"), Timer).Enabled)
        Assert.Equal("0", Text(f, "lblOpenTime"))
        f.Close()
    End Sub

    ''' <summary>
    ''' H014 packs a work order's barcodes, prints a carton's label when full, and reopens a partial carton.
    ''' Without a route to post at, Exit still closes it.
    ''' </summary>
    <Fact>
    Public Sub H014_PacksCartonsAndReopensAPartialOne()
        Plant("HG", "0101", "0101")
        Exec("insert into tbl011(c002,c003,c004) values('H014','HG','PKG.xls')")
        For Each b In {"HG0001", "HG0002", "HG0003", "HG0004"}
            Post(b, "HG1")
        Next
        Bind("H014", "HG2")
        Dim f = Show("H014")
        Enter(f, "txtWo", "HG") : Click(f, "btnWoOk")
        Enter(f, "txtC002", "HG0001")
        Dim p = Printed(Sub() Enter(f, "txtC002", "HG0002"))
        Assert.Contains("箱號:HG-0001", p) : Assert.Contains("數量:2", p)
        Enter(f, "txtC002", "HG0003")
        Assert.Equal("HG-0002", Text(f, "txtPkgNo"))
        Click(f, "tlRefresh")
        Enter(f, "txtWo", "HG") : Click(f, "btnWoOk")
        PickItem(f, "lstOther", 0)
        Enter(f, "txtC002", "HG0004")
        Assert.Equal("HG-0002", Value("select c006 from tbl041 where c002='HG0004'"))
        f.Close()
        clsPublic.gWorkEvt.workRoute_No = ""
        f = Show("H014")
        Click(f, "tlExit")
        Assert.True(f.IsDisposed)
    End Sub

    ''' <summary>A carton takes only barcodes of its order's model, up to the model's count; a barcode only for its own order.</summary>
    <Fact>
    Public Sub PackingKeepsCartonsOfOneModel()
        Plant("PA", "0101") : Plant("PB", "0101")
        Assert.Equal("OK", Pack("PA0001", "PA1", "PA", ""))
        Assert.Equal("OK", Pack("PA0002", "PA1", "PA", "PA-0001"))
        Assert.Equal("箱號[PA-0001]已裝滿!", Pack("PA0003", "PA1", "PA", "PA-0001"))
        Assert.Equal("OK", Pack("PA0003", "PA1", "PA", ""))
        Assert.Equal("箱號[PA-0002]的機種與工單[PB]不同!", Pack("PB0001", "PB1", "PB", "PA-0002"))
        Assert.Equal("條碼[PB0001]不屬於工單[PA]!", Pack("PB0001", "PB1", "PA", ""))
        Assert.Equal("箱號[PA-0001]已裝滿!", Proc("usp_UpdateTbl041_PkgNo", "@Barcode", "PA0003", "@NewPkgNo", "PA-0001"))
    End Sub

    ''' <summary>H015 loads a carton, gets a new carton number, moves a barcode into it and prints its label.</summary>
    <Fact>
    Public Sub H015_MovesABarcodeToANewCarton()
        Plant("HL", "0101")
        Exec("insert into tbl011(c002,c003,c004) values('H015','HL','PKG.xls')")
        Pack("HL0001", "HL1", "HL", "") : Pack("HL0002", "HL1", "HL", "HL-0001")
        Bind("H015", "HL1")
        Dim f = Show("H015")
        Enter(f, "txtPkgNo", "HL-0001")
        Click(f, "btnNewPkgNo")
        Assert.Equal("HL-0002", Text(f, "txtNewPkgNo"))
        PickItem(f, "lstResult", 0)
        Assert.Equal("HL-0002", Value("select c006 from tbl041 where c002='HL0001'"))
        Assert.Contains("箱號:HL-0002", Printed(Sub() Click(f, "btnNewPrint")))
        f.Close()
    End Sub

    ''' <summary>K002 ships a carton of the order's model on a pallet; another model's carton or a shipped one is refused.</summary>
    <Fact>
    Public Sub K002_ShipsCartons()
        Plant("KA", "0101") : Plant("KB", "0101")
        Pack("KA0001", "KA1", "KA", "") : Pack("KA0002", "KA1", "KA", "KA-0001") : Pack("KB0001", "KB1", "KB", "")
        Exec("insert into tbl045(c002,c004,c005,c008) select 'KAS',m.c001,3,c.c001 from tbl019 m,tbl017 c where m.c002='KA' and c.c002='KA'")
        Dim f = Show("K002")
        Ui.Pick = "KAS" : Ui.Item(f, "txtC002").Text = "KAS"
        Click(f, "btnFindC002")
        Ui.Pick = ""
        Enter(f, "txtPkgNo", "KB-0001")
        Assert.Equal("機種資料不同!", Info(f))
        Enter(f, "txtPkgNo", "KA-0001")
        Enter(f, "txtPallet", "P1")
        Assert.Equal("2", Text(f, "txtC005Qty"))
        Assert.Equal("P1", Value("select c004 from tbl046 where c003='KA-0001'"))
        Enter(f, "txtPkgNo", "KA-0001")
        Assert.Equal("箱號[KA-0001]已出貨!", Info(f))
        Dim before = IO.Directory.GetFiles(Application.StartupPath, "Exp*.xls")
        Dim file As String = Nothing
        Ui.Run(Sub()
                   Ui.Item(f, "tlExport").PerformClick()
                   For i = 1 To 200
                       file = IO.Directory.GetFiles(Application.StartupPath, "Exp*.xls").Except(before).FirstOrDefault()
                       If file IsNot Nothing Then Exit For
                       Application.DoEvents() : Threading.Thread.Sleep(50)
                   Next
               End Sub)
        Threading.Thread.Sleep(500)
        Dim sheet As Microsoft.Office.Interop.Excel.Worksheet = New Microsoft.Office.Interop.Excel.Application().Workbooks.Open(file).Worksheets(1)
        Assert.Equal("KA-0001 P1", sheet.Cells(2, 2).Value & " " & sheet.Cells(2, 4).Value)
        IO.File.Delete(file)
        f.Close()
    End Sub
End Class
