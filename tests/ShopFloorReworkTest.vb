''' <summary>Rework (I001, I002, I003) and repair (J001).</summary>
Public Class ShopFloorReworkTest
    Inherits ShopFloor
    ''' <summary>I001 builds a rework order's route from the reworkable routes of its model's flow.</summary>
    <Fact>
    Public Sub I001_SetsAReworkOrdersRoute()
        Plant("IA", "0101", "0001", "0101")
        Wo("IAR", "IA", "D03")
        Dim f = Show("I001")
        Ui.Pick = "IAR" : Ui.Item(f, "txtC002").Text = "IAR"
        Click(f, "btnFindC002")
        Ui.Pick = ""
        Pick(f, "tvwResult", "IA3 IA3n")
        Pick(f, "tvwResult", "IA2 IA2n")
        Assert.Equal("[IA2 IA2n]不可重工!", Info(f))
        Pick(f, "tvwResult", "IA1 IA1n")
        Click(f, "tlSave")
        Assert.Equal("OK", Info(f))
        Dim seq = Function(n As Integer) Value($"select r.c002 from tbl021 x join tbl020 r on r.c001=x.c003 join tbl039 w on w.c001=x.c002 where x.c005='1' and w.c002='IAR' and x.c004={n}")
        Assert.Equal({"IA3", "IA1"}, {seq(1), seq(2)})
        ' An edit after a save can be saved too.
        Pick(f, "tvwC002", "IA3 IA3n")
        Click(f, "tlSave")
        Assert.Equal({"IA1", ""}, {seq(1), seq(2)})
        f.Close()
    End Sub

    ''' <summary>I002 binds a rework order's new barcode to a posted one; the old one is done, the new one follows the rework route.</summary>
    <Fact>
    Public Sub I002_BindsAReworkBarcodeToItsOriginal()
        Plant("IB", "0101", "0101")
        Post("IB0001", "IB1")
        Wo("IBR", "IB", "D03")
        Exec("insert into tbl021(c002,c003,c004,c005) select w.c001,r.c001,1,'1' from tbl039 w,tbl020 r where w.c002='IBR' and r.c002='IB2'")
        Dim f = Show("I002")
        Enter(f, "txtC002", "IB0001")
        Assert.Equal("條碼[IB0001]不是重工工單的條碼!", Info(f))
        Enter(f, "txtC002", "IBR0001")
        Enter(f, "txtC003", "IB0001")
        Dim row = CType(Ui.Item(f, "lstResult"), ListView).Items(0).SubItems
        Assert.Equal({"IBR0001", "IBR", "IB0001", "IB"}, {row(1).Text, row(2).Text, row(3).Text, row(4).Text})
        Enter(f, "txtC002", "IBR0001")
        Assert.Equal("條碼[IBR0001]已綁定原條碼!", Info(f))
        f.Close()
        Assert.Equal("條碼[IB0001]已更換為重工條碼!", Post("IB0001", "IB2"))
        Assert.Equal("OK", Post("IBR0001", "IB2"))
    End Sub

    ''' <summary>I003 sends a posted barcode back to a reworkable route of its flow; it must be posted there next.</summary>
    <Fact>
    Public Sub I003_SendsABarcodeBackToARoute()
        Plant("IC", "0101", "0101", "0101")
        Post("IC0001", "IC1") : Post("IC0001", "IC2")
        Dim f = Show("I003")
        Dim type As ComboBox = Ui.Item(f, "cboIsnType")
        type.SelectedValue = "E02"
        Enter(f, "txtC002", "IC0001")
        Assert.Equal("條碼[IC0001]沒有包裝!", Info(f))
        type.SelectedValue = "E01"
        Enter(f, "txtC002", "IC0001")
        Assert.Equal("IC2 IC2n", Text(f, "txtC003"))
        CType(Ui.Item(f, "cboC004"), ComboBox).SelectedValue = Rt("IC1")
        Click(f, "tlSave")
        Assert.Equal(1, CType(Ui.Item(f, "lstResult"), ListView).Items.Count)
        f.Close()
        Assert.Equal("條碼[IC0001]應返回工藝別[IC1]!", Post("IC0001", "IC3"))
        Assert.Equal("OK", Post("IC0001", "IC1"))
    End Sub

    ''' <summary>J001 loads an NG barcode's open repair, takes each defect's detail (a part of the BOM at that place), and returns it to a route.</summary>
    <Fact>
    Public Sub J001_RepairsAnNgBarcode()
        Plant("JA", "0101", "0101")
        Exec("insert into tbl023(c002,c003,c004,c006) values('JA1','JAE1','短路','0')")
        Exec("insert into tbl024(c002) values('JAP')")
        Exec("insert into tbl025(c002) select c001 from tbl019 where c002='JA'")
        Exec("insert into tbl026(c002,c004,c008) select b.c001,p.c001,'R1,R2' from tbl025 b,tbl019 m,tbl024 p where m.c001=b.c002 and m.c002='JA' and p.c002='JAP'")
        Post("JA0001", "JA1")
        Proc("usp_SaveTbl042_NG", "@c002", "JA0001", "@c003", St("JA2"), "@c004", Rt("JA2"), "@c007", 1)
        Exec("insert into tbl044(c002,c003) select h.ID,c.c001 from v_t43 h,tbl023 c where h.Barcode='JA0001' and c.c003='JAE1'")
        Assert.Equal("條碼[JA0001]不良,請先維修!", Post("JA0001", "JA2"))
        Dim f = Show("J001")
        Enter(f, "txtIsn", "JA0001")
        CType(Ui.Item(f, "cboC004"), ComboBox).SelectedValue = "G02"
        CType(Ui.Item(f, "cboC005"), ComboBox).SelectedValue = Rt("JA1")
        CType(Ui.Item(f, "lstResult"), ListView).Items(0).Selected = True
        Ui.Item(f, "btxtC004").Text = "R1"
        Ui.Pick = "JAP"
        Click(f, "btnFindBC005")
        Ui.Pick = ""
        Click(f, "btnOK")
        Click(f, "tlSave")
        Assert.Equal("G02", Value("select RepairState from v_t43 where Barcode='JA0001'"))
        Assert.Equal("R1 JAP", Value("select RepairLocation+' '+RepairPN from v_t44 where Barcode='JA0001'"))
        f.Close()
        Assert.Equal("條碼[JA0001]應返回工藝別[JA1]!", Post("JA0001", "JA2"))
        Assert.Equal("OK", Post("JA0001", "JA1"))
        ' A defect detail that cannot be written leaves the repair on screen, with the error.
        Post("JA0002", "JA1")
        Proc("usp_SaveTbl042_NG", "@c002", "JA0002", "@c003", St("JA2"), "@c004", Rt("JA2"), "@c007", 1)
        Exec("insert into tbl044(c002,c003) select h.ID,c.c001 from v_t43 h,tbl023 c where h.Barcode='JA0002' and c.c003='JAE1'")
        f = Show("J001")
        Enter(f, "txtIsn", "JA0002")
        CType(Ui.Item(f, "cboC004"), ComboBox).SelectedValue = "G03"
        CType(Ui.Item(f, "lstResult"), ListView).Items(0).Selected = True
        Ui.Item(f, "btxtC004").Text = New String("R"c, 51)
        Click(f, "btnOK")
        Click(f, "tlSave")
        Assert.NotEqual("", Text(f, "txtC002"))
        Assert.NotEqual("OK", Info(f))
        f.Close()
    End Sub
End Class
