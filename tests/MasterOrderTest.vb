''' <summary>
''' The master-data screens of tools, orders and shipments (D001, D004, D005, E001, G001, G002, K001), each through its
''' screen as a user runs it.
''' </summary>
Public Class MasterOrderTest
    ''' <summary>Pastes, stencils, squeegees and racks: a code and a known supplier, then modify and delete.</summary>
    <Theory>
    <InlineData("D001", "錫膏編號", "tbl033")>
    <InlineData("D004", "鋼網編號", "tbl034")>
    <InlineData("D005", "刮刀編號", "tbl035")>
    <InlineData("E001", "料架編號", "tbl036")>
    Public Sub SupplierItemsAreMaintained(ByVal code As String, ByVal label As String, ByVal tbl As String)
        ' One supplier per screen code, with c003 H02 and c005 '1', so the theory's cases do not
        ' share rows.
        Exec("insert into tbl017(c002,c003,c004,c005) values('S" & code & "','H02','供應商','1')")
        ' Reads the item's c004 only while its c003 still points at this case's supplier.
        Dim sql = "select c004 from " & tbl & " where c002='T" & code & "' and c003=(select c001 from tbl017 where c002='S" & code & "')"
        Using frm = Start.Open(code)
            Ui.Click(frm, "tlAddNew")
            ' The required-code message names the screen's own field, given as label.
            Assert.Equal("請輸入" & label & "!", M.Save(frm))
            M.Fill(frm, "txtC002", "T" & code, "txtC003", "S0")
            ' A supplier code typed without a matching row is refused by name.
            Assert.Equal("供應商編號[S0]不存在!", M.Save(frm))
            ' The supplier is picked from the find button's list, not just typed.
            M.Find(frm, "txtC003", "S" & code) : M.Fill(frm, "txtC004", "甲")
            Assert.Equal("OK", M.Save(frm))
            M.Search(frm, "txtC002", "T" & code) : Ui.Click(frm, "tlModify") : M.Fill(frm, "txtC004", "乙") : M.Save(frm)
            Assert.Equal("乙", Value(sql))
            M.Search(frm, "txtC002", "T" & code) : Ui.Click(frm, "tlDel", DialogResult.Yes)
            ' After the confirmed delete, the item row is gone and the query gives "".
            Assert.Equal("", Value(sql))
        End Using
    End Sub

    <Fact>
    Public Sub G001_MaintainsWorkOrders()
        Exec("insert into tbl017(c002,c003,c005) values('CU48','H01','1')")
        ' The model's c005 of 6 is what the view shows as c006_pkgincount.
        Exec("insert into tbl019(c002,c005,c007) values('M48',6,'1')")
        Using frm = Start.Open("G001")
            Ui.Click(frm, "tlAddNew")
            Assert.Equal("請輸入工單編號!", M.Save(frm))
            ' dtC008 is set to yesterday, so the save is refused for an output date before the
            ' input date.
            M.Fill(frm, "txtC002", "W48", "txtC004", "PO48", "cboC005", "D03", "nUpC009", 50, "dtC008", Today.AddDays(-1))
            M.Find(frm, "txtC003", "CU48") : M.Find(frm, "txtC006", "M48")
            Assert.Equal("產出日期不能小於投入日期!", M.Save(frm))
            M.Fill(frm, "dtC008", Today)
            Assert.Equal("OK", M.Save(frm))
            Dim sql = "select concat_ws(' ',c003_no,c004,c005_name,c006_no,c006_pkgincount,c009) from v_t39 where c002='W48'"
            ' The view gives D03's name, 重工工單, and the model's 6 next to the order quantity of 50.
            Assert.Equal("CU48 PO48 重工工單 M48 6 50", Value(sql))
            M.Search(frm, "txtC002", "W48") : Ui.Click(frm, "tlModify") : M.Fill(frm, "nUpC009", 60) : M.Save(frm)
            Assert.Equal("CU48 PO48 重工工單 M48 6 60", Value(sql))
            ' Deleting an order removes its barcode ranges.
            Exec("insert into tbl040(c002,c003,c004) select c001,'X','Y' from tbl039 where c002='W48'")
            M.Search(frm, "txtC002", "W48") : Ui.Click(frm, "tlDel", DialogResult.Yes)
            ' Both the order and its range must be gone, so the two queries together give "".
            Assert.Equal("", Value(sql) & Value("select c001 from tbl040 where c003='X'"))
        End Using
    End Sub

    <Fact>
    Public Sub G002_MaintainsBarcodeRanges()
        Exec("insert into tbl039(c002,c009) values('W49',100)")
        Using frm = Start.Open("G002")
            Dim lst As ListView = Ui.Item(frm, "lstResult")
            M.Find(frm, "txtC002", "W49")
            M.Fill(frm, "txtSC003", "A0001", "txtSC004", "A0100", "nupSC006", 100)
            ' The end code was set without leaving its box, so the barcode length is still unset
            ' and the save is refused.
            Assert.Equal("請確定條碼長度!", M.Save(frm))
            M.Raise(Ui.Item(frm, "txtSC004"), "Leave")
            Assert.Equal("OK", M.Save(frm))
            ' A0050~A0200 overlaps the saved A0001~A0100, so this save is refused.
            M.Fill(frm, "txtSC003", "A0050", "txtSC004", "A0200") : M.Raise(Ui.Item(frm, "txtSC004"), "Leave")
            Assert.Equal("條碼區間[A0050~A0200]與已有區間重疊!", M.Save(frm))
            ' Only the first range was saved; its length 5 is that of "A0001".
            Assert.Equal("A0001 A0100 5 100", Value("select concat_ws(' ',c003,c004,c005,c006) from v_t40 where c002_wono='W49'"))
            ' Delete works on the selected list item, the only range.
            lst.Items(0).Selected = True : Ui.Click(frm, "tlDel", DialogResult.Yes)
            Assert.Equal("", Value("select c001 from v_t40 where c002_wono='W49'"))
        End Using
    End Sub

    <Fact>
    Public Sub K001_MaintainsShipmentOrders()
        Exec("insert into tbl017(c002,c003,c005) values('CU53','H01','1')")
        ' Model M53 carries the customer's model code CM53, which the view shows as c004_cusno.
        Exec("insert into tbl019(c002,c004,c007) values('M53','CM53','1')")
        Using frm = Start.Open("K001")
            Ui.Click(frm, "tlAddNew")
            Assert.Equal("請輸入出貨單號!", M.Save(frm))
            M.Fill(frm, "txtC002", "K53", "txtC003", "O53", "nUpC005", 10, "txtC007", "廠A")
            M.Find(frm, "txtC004", "M53") : M.Find(frm, "txtC008", "CU53")
            Assert.Equal("OK", M.Save(frm))
            Dim sql = "select concat_ws(' ',c003,c004_no,c004_cusno,c005,c007,c008_no) from v_t45 where c002='K53'"
            ' The view resolves the model and customer ids to their codes, after the order number
            ' and before the quantity 10.
            Assert.Equal("O53 M53 CM53 10 廠A CU53", Value(sql))
            M.Search(frm, "txtC002", "K53") : Ui.Click(frm, "tlModify") : M.Fill(frm, "nUpC005", 20) : M.Save(frm)
            ' Only the quantity changed, from 10 to 20; the other fields are kept.
            Assert.Equal("O53 M53 CM53 20 廠A CU53", Value(sql))
            M.Search(frm, "txtC002", "K53") : Ui.Click(frm, "tlDel", DialogResult.Yes)
            Assert.Equal("", Value(sql))
        End Using
    End Sub
End Class
