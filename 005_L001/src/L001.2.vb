' Looks up the production history of one barcode and shows it in a set of read-only grids, each
' filled from a database view or function. fFindData resets every grid to its headers through
' fBaseClearItems and validates the barcode with fChkIsn, which stores the work order, model and
' work order type on txtWo, txtMdl and lblWo. It then runs the per-grid lookups in an order where
' later queries read values that earlier ones produced. Each lookup builds its SQL text, either a
' header-only "top 0" query when blnInit is True or the real query, and passes it to
' fSetDataGridViewDataSource, which runs it through fSysSet.gExecuteDT and binds the result.
' Errors end up as text in sbInfo, and sbPro advances one step per lookup.
Option Explicit On

Partial Public Class L001
    Inherits sysPublic.frmBaseForm

    ''' <summary>
    ''' Grid for the barcode-level shipment rows filled by fFindShipmentListISN; WithEvents lets
    ''' event handlers bind to it with Handles clauses.
    ''' </summary>
    Public WithEvents dgvShipmentIsnLst As System.Windows.Forms.DataGridView

    ''' <summary>
    ''' Doubles every single quote so a value can sit inside an N'...' literal, e.g. "A'B" becomes
    ''' "A''B". Every value concatenated into the queries below passes through it.
    ''' </summary>
    Private Function fSqlText(ByVal mValue As String) As String
        Return Replace(mValue, "'", "''")
    End Function

    ''' <summary>
    ''' Binds a new DataTable holding the query result; the column captions come from the aliases in
    ''' mSql, so a "top 0" query yields a grid with headers and no rows.
    ''' </summary>
    Private Sub fSetDataGridViewDataSource(ByVal mSql As String, ByVal dgvResult As DataGridView)
        Dim tblResult As New DataTable
        Try
            ' Unbinding before the query means a failed query leaves the grid empty instead of
            ' still showing rows from the previous barcode. Errors are shown in the status bar.
            dgvResult.DataSource = Nothing
            fSysSet.gExecuteDT(mSql, tblResult)
            dgvResult.DataSource = tblResult
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub

    ''' <summary>
    ''' Lays out every result grid with its column headers and no rows by calling each lookup with
    ''' blnInit True.
    ''' </summary>
    Private Sub fSetDgvHeadItems()
        Try
            Dim mSql As String = ""
            ' Maximum is set before any Value so steps 1 to 23 stay in range; it matches the 23
            ' calls below.
            sbPro.Maximum = 23
            sbPro.Minimum = 0
            fFindIsnPass(True) : sbPro.Value = 1
            fFindModelRoute(True) : sbPro.Value = 2
            fFindTinUse(True) : sbPro.Value = 3
            fFindTinData(True) : sbPro.Value = 4
            fFindTinUseIsnList(True) : sbPro.Value = 5
            fFindSteel(True) : sbPro.Value = 6
            fFindSteelUseIsnList(True) : sbPro.Value = 7
            fFindScraper(True) : sbPro.Value = 8
            fFindScraperUseIsnList(True) : sbPro.Value = 9
            fFindUpLoadISN(True) : sbPro.Value = 10
            fFindUpLoad(True) : sbPro.Value = 11
            fFindRepair(True) : sbPro.Value = 12
            fFindRepairLst(True) : sbPro.Value = 13
            fFindRepairWo(True) : sbPro.Value = 14
            fFindRepairWoList(True) : sbPro.Value = 15
            fFindReWork(True) : sbPro.Value = 16
            fFindReWorkIsn(True) : sbPro.Value = 17
            fFindReWorkPkg(True) : sbPro.Value = 18
            fFindPkgNo(True) : sbPro.Value = 19
            fFindPkgList(True) : sbPro.Value = 20
            fFindShipment(True) : sbPro.Value = 21
            fFindShipmentList(True) : sbPro.Value = 22
            fFindShipmentListISN(True) : sbPro.Value = 23
        Catch ex As Exception
        Finally
            ' The empty Catch means an exception stops the remaining calls without a message;
            ' Finally always returns the bar to 0.
            sbPro.Value = 0
        End Try
    End Sub

    ''' <summary>
    ''' Runs a full search for the barcode in txtIsn. Only fourteen lookups run here, so dgvTinUse,
    ''' dgvTinIsn, dgvSteelLst, dgvScraperLst, dgvWoRepair, dgvWoRepairLst, dgvPkgLst,
    ''' dgvShipmentLst and dgvShipmentIsnLst keep the header-only layout from fBaseClearItems.
    ''' </summary>
    Private Sub fFindData()
        Try
            ' Clearing first means a rejected barcode leaves every grid empty instead of showing
            ' the previous barcode's rows.
            fBaseClearItems()
            ' fChkIsn must succeed before the lookups because it sets txtWo, txtMdl and lblWo.Tag,
            ' which fFindModelRoute and fFindUpLoad read. On failure the input is cleared, and
            ' Exit Sub still runs the Finally block.
            If fChkIsn() = False Then txtIsn.Text = "" : Exit Sub
            ' Lowered to 14 for this chain; Value is already 0 from fBaseClearItems, so the change
            ' keeps it in range.
            sbPro.Maximum = 14
            sbPro.Minimum = 0
            fFindIsnPass(False) : sbPro.Value = 1
            fFindModelRoute(False) : sbPro.Value = 2
            fFindUpLoadISN(False) : sbPro.Value = 3
            fFindUpLoad(False) : sbPro.Value = 4
            fFindRepair(False) : sbPro.Value = 5
            fFindRepairLst(False) : sbPro.Value = 6
            fFindReWork(False) : sbPro.Value = 7
            fFindReWorkIsn(False) : sbPro.Value = 8
            fFindReWorkPkg(False) : sbPro.Value = 9
            fFindPkgNo(False) : sbPro.Value = 10
            ' fFindShipment reads the package number from the first row of dgvPkg, so it has to
            ' come after fFindPkgNo.
            fFindShipment(False) : sbPro.Value = 11
            fFindTinUse(False) : sbPro.Value = 12
            fFindSteel(False) : sbPro.Value = 13
            fFindScraper(False) : sbPro.Value = 14
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        Finally
            sbPro.Value = 0
            ' Selecting the whole text lets the next scan or typed barcode replace it directly.
            txtIsn.SelectionStart = 0
            txtIsn.SelectionLength = Len(txtIsn.Text)
        End Try
    End Sub

#Region "查詢"

    ''' <summary>
    ''' Returns True only when fn_ChkIsnPass returns a first row whose Result is "OK"; any rows
    ''' after the first are ignored. An empty input gets a prompt built from the lblIsn caption and
    ''' takes the focus back.
    ''' </summary>
    Private Function fChkIsn() As Boolean
        sbInfo.Text = ""
        If Me.txtIsn.Text.Trim = "" Then sbInfo.Text = "請輸入" & Me.lblIsn.Text.Trim & "!" : Me.txtIsn.Focus() : Return False
        Dim mSql As String = "select * from dbo.fn_ChkIsnPass(N'" & fSqlText(Me.txtIsn.Text.Trim) & "')"
        Dim tblChk As New DataTable
        Try
            fSysSet.gExecuteDT(mSql, tblChk)
            ' No row at all means the function found nothing for the barcode.
            If tblChk.Rows.Count = 0 Then sbInfo.Text = "查無資料!" : Return False
            If tblChk.Rows(0).Item("Result").ToString.Trim = "OK" Then
                ' Tags hold the IDs and Text the display numbers; lblWo.Tag keeps the work order
                ' type code that fFindModelRoute tests for "D03".
                txtWo.Tag = tblChk.Rows(0).Item("WoID").ToString.Trim
                txtWo.Text = tblChk.Rows(0).Item("WoNo").ToString.Trim
                lblWo.Tag = tblChk.Rows(0).Item("WoTypeCode").ToString.Trim
                txtMdl.Tag = tblChk.Rows(0).Item("ModelID").ToString.Trim
                txtMdl.Text = tblChk.Rows(0).Item("ModelNo").ToString.Trim
                Return True
            Else
                ' Any other Result value is shown to the user as the reason the barcode was
                ' rejected.
                Me.sbInfo.Text = tblChk.Rows(0).Item("Result").ToString.Trim
                Return False
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim : Return False
        End Try
    End Function

    ''' <summary>
    ''' Pass records of the barcode from fn_SearchIsnPass in time order.
    ''' </summary>
    Private Sub fFindIsnPass(Optional ByVal blnInit As Boolean = True)
        Dim mSql As String = "select RouteDes N'工藝別',LineDes N'線別',MachineDes N'機台',BarcodeState N'狀態',UserName N'作業員',BarcodeTime N'過帳時間' " & _
            "from dbo.fn_SearchIsnPass(N'" & fSqlText(Me.txtIsn.Text.Trim) & "') " & _
            " order by BarcodeTime"
        If blnInit = True Then
            ' The header-only query uses the same captions as the real one, so the grid layout is
            ' identical before and after a search.
            mSql = "select top 0 '' N'工藝別','' N'線別','' N'機台','' N'狀態','' N'作業員','' N'過帳時間' "
        End If
        ' Each grid's Tag is set to its tab page caption just before binding.
        dgvPass.Tag = Me.tbpPass.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvPass)
    End Sub

    ''' <summary>
    ''' Process route of the current order. With lblWo.Tag "D03" the route comes from
    ''' V_T21ReWoProcess by work order number; any other code, including an empty or Nothing tag
    ''' turned into "" by the &amp; "", uses V_T21ModelProcess by model number. Both are sorted by
    ''' c004_sort.
    ''' </summary>
    Private Sub fFindModelRoute(Optional ByVal blnInit As Boolean = True)
        Dim mSql As String = "SELECT top 0 '' N'工藝別','' N'作業員','' N'時間' "

        If blnInit = False Then
            mSql = "select (c003_no+' '+c003_name) N'工藝別',c006_name N'作業員',c007 N'時間' "
            If Trim(lblWo.Tag & "") = "D03" Then
                mSql &= " from V_T21ReWoProcess where c002_wono=N'" & fSqlText(txtWo.Text.Trim) & "'"
            Else
                mSql &= " from V_T21ModelProcess where c002_modelno=N'" & fSqlText(txtMdl.Text.Trim) & "'"
            End If
            mSql &= " order by c004_sort"
        End If

        dgvMdlRoute.Tag = Me.tbpRoute.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvMdlRoute)
    End Sub

    Private Sub fFindTinUse(Optional ByVal blnInit As Boolean = True)
        ' Rows of v_t41 for the barcode with a tin number; isnull makes NULL and empty tin numbers
        ' both excluded.
        Dim mSql As String = "select TinNo N'錫膏編號',Barcode N'條碼編號',TinOpenTime N'開封時間' from v_t41 where barcode=N'" & fSqlText(Me.txtIsn.Text.Trim) & "' and isnull(tinno,'')<>''"
        If blnInit = True Then
            mSql = "SELECT top 0 '' N'錫膏編號','' N'條碼編號','' N'開封時間' "
        End If
        dgvTin.Tag = Me.tbpTin.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvTin)
    End Sub

    Private Sub fFindTinData(Optional ByVal blnInit As Boolean = True)
        Dim mSql As String = "SELECT top 0 '' N'錫膏編號','' N'供應商','' N'Lot No','' N'型號','' N'合金','' N'溶解溫度','' N'回流峰值溫度','' N'冷藏溫度','' N'含鉛','' N'出廠日期','' N'購買日期','' N'備註','' N'作業員','' N'時間' "
        If blnInit = False Then
            ' Column 0 of dgvTin's first row is the tin number; with no row there is no key, so
            ' the grid keeps whatever it showed before.
            If dgvTin.Rows.Count = 0 Then Exit Sub
            mSql = "SELECT c002 N'錫膏編號',(c003_no+' '+c003_name) N'供應商',c004 N'Lot No',c005 N'型號',c006 N'合金',c007 N'溶解溫度',c008 N'回流峰值溫度',c009 N'冷藏溫度',c010_des N'含鉛',c011 N'出廠日期',c012 N'購買日期',c020 N'備註',c028_name N'作業員',c029 N'時間' " & _
                "from v_t33 where c002=N'" & fSqlText(Me.dgvTin.Rows(0).Cells(0).Value.ToString.Trim) & "' "
        End If
        dgvTinUse.Tag = Me.tbpTinUse.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvTinUse)
    End Sub

    Private Sub fFindTinUseIsnList(Optional ByVal blnInit As Boolean = True)
        Dim mSql As String = "SELECT top 0 '' N'錫膏編號','' N'條碼編號','' N'線別','' N'機台','' N'工單','' N'客戶','' N'機種','' N'作業員','' N'過帳時間' "
        If blnInit = False Then
            If dgvTin.Rows.Count = 0 Then Exit Sub
            ' Every barcode that used the same tin number, grouped by barcode and then time.
            mSql = "select TinNo N'錫膏編號',Barcode N'條碼編號',(MachineLineNo+' '+MachineLineName) N'線別',(MachineNo+' '+MachineName) N'機台',WoNo N'工單',(WoCustomerNo+' '+WoCustomerName) N'客戶',WoModelNo N'機種',UserName N'作業員',BarcodeTime N'過帳時間'" & _
                " from V_TinSteelScraper where tinno=N'" & fSqlText(Me.dgvTin.Rows(0).Cells(0).Value.ToString.Trim) & "' order by Barcode,BarcodeTime"
        End If
        dgvTinIsn.Tag = Me.tbpTinIsn.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvTinIsn)
    End Sub

    Private Sub fFindSteel(Optional ByVal blnInit As Boolean = True)
        ' Same shape as fFindTinUse, keeping only v_t41 rows with a steel number.
        Dim mSql As String = "select SteelNo N'鋼網編號',Barcode N'條碼編號' from v_t41 where barcode=N'" & fSqlText(Me.txtIsn.Text.Trim) & "' and isnull(SteelNo,'')<>''"
        If blnInit = True Then
            mSql = "SELECT top 0 '' N'鋼網編號','' N'條碼編號' "
        End If
        dgvSteel.Tag = Me.tbpSteel.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvSteel)
    End Sub

    Private Sub fFindSteelUseIsnList(Optional ByVal blnInit As Boolean = True)
        Dim mSql As String = "SELECT top 0 '' N'鋼網編號','' N'條碼編號','' N'線別','' N'機台','' N'工單','' N'客户','' N'機種','' N'作業員','' N'過帳時間' "
        If blnInit = False Then
            If dgvSteel.Rows.Count = 0 Then Exit Sub
            ' The text is built without its "select" keyword so the branch below can prefix either
            ' "select" or "select top N".
            mSql = "     SteelNo N'鋼網編號',Barcode N'條碼編號',(MachineLineNo+' '+MachineLineName) N'線別', " & _
                "    (MachineNo+' '+MachineName) N'機台',WoNo N'工單', " & _
                "    (WoCustomerNo+' '+WoCustomerName) N'客户',WoModelNo N'機種',UserName N'作業員',BarcodeTime N'過帳時間'" & _
                " from V_TinSteelScraper where SteelNo=N'" & fSqlText(Me.dgvSteel.Rows(0).Cells(0).Value.ToString.Trim) & "' "
            ' With "all" checked every use of the steel number is listed by barcode. Otherwise
            ' txtSteelTop limits it to the latest uses, e.g. "1000" gives "select top 1000 ...
            ' order by BarcodeTime desc"; Val returns 0 for text with no leading number, which
            ' yields no rows.
            If rdoSteelAll.Checked = True Then
                '全部
                mSql = "select " & mSql & " order by Barcode"
            Else
                '最近幾次
                mSql = "select top " & Val(txtSteelTop.Text & "") & " " & mSql & _
                    " order by BarcodeTime desc"
            End If
        End If
        dgvSteelLst.Tag = Me.tbpSteelLst.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvSteelLst)
    End Sub

    Private Sub fFindScraper(Optional ByVal blnInit As Boolean = True)
        ' Same shape as fFindSteel for the scraper number column.
        Dim mSql As String = "select ScraperNo N'刮刀編號',Barcode N'條碼編號' from v_t41 where barcode=N'" & fSqlText(Me.txtIsn.Text.Trim) & "' and isnull(ScraperNo,'')<>''"
        If blnInit = True Then
            mSql = "SELECT top 0 '' N'刮刀編號','' N'條碼編號' "
        End If
        dgvScraper.Tag = Me.tbpScraper.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvScraper)
    End Sub

    Private Sub fFindScraperUseIsnList(Optional ByVal blnInit As Boolean = True)
        Dim mSql As String = "SELECT top 0 '' N'刮刀編號','' N'條碼編號','' N'線別','' N'機台','' N'工單','' N'客户','' N'機種','' N'作業員','' N'過帳時間' "
        If blnInit = False Then
            ' Column 0 of dgvScraper's first row supplies the scraper number; the query follows
            ' the same all-or-latest pattern as fFindSteelUseIsnList, driven by rdoScraperAll and
            ' txtScraperTop.
            If dgvScraper.Rows.Count = 0 Then Exit Sub
            mSql = "     ScraperNo N'刮刀編號',Barcode N'條碼編號',(MachineLineNo+' '+MachineLineName) N'線別', " & _
                "    (MachineNo+' '+MachineName) N'機台',WoNo N'工單', " & _
                "    (WoCustomerNo+' '+WoCustomerName) N'客户',WoModelNo N'機種',UserName N'作業員',BarcodeTime N'過帳時間'" & _
                " from V_TinSteelScraper where ScraperNo=N'" & fSqlText(Me.dgvScraper.Rows(0).Cells(0).Value.ToString.Trim) & "' "
            If rdoScraperAll.Checked = True Then
                '全部
                mSql = "select " & mSql & " order by Barcode"
            Else
                '最近幾次
                mSql = "select top " & Val(txtScraperTop.Text & "") & " " & mSql & _
                    " order by BarcodeTime desc"
            End If
        End If
        dgvScraperLst.Tag = Me.tbpScraperLst.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvScraperLst)
    End Sub

    ''' <summary>
    ''' Material loading records for the barcode from fn_SearchIsnUpLoad, ordered by slot and then
    ''' material label.
    ''' </summary>
    Private Sub fFindUpLoadISN(Optional ByVal blnInit As Boolean = True)
        Dim mSql As String = "select Stack N'料棧表',LineDes N'線別',SlotNo N'插槽',SN N'物料標籤',PN N'料號',UpOP N'上料員',UpTime N'上料時間',DownOP N'下料員',DownTime N'下料時間'" & _
            " from dbo.fn_SearchIsnUpLoad(N'" & fSqlText(Me.txtIsn.Text.Trim) & "') order by SlotNo,SN"
        If blnInit = True Then
            mSql = "select top 0 '' N'料棧表','' N'線別','' N'插槽','' N'物料標籤','' N'料號','' N'上料員','' N'上料時間','' N'下料員','' N'下料時間' "
        End If
        dgvUpLoadIsn.Tag = Me.tbpUpLoadIsn.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvUpLoadIsn)
    End Sub

    ''' <summary>
    ''' Keyed on the model number from fChkIsn, so it lists the model's loading setup rather than
    ''' anything specific to the barcode.
    ''' </summary>
    Private Sub fFindUpLoad(Optional ByVal blnInit As Boolean = True)
        Dim mSql As String = "SELECT C002_No N'料棧表',C003 N'插槽',C004_No N'料號',C002_UserName N'作業員',C002_CrtTime N'時間' " & _
            "FROM V_T29 WHERE C002_ModelNo=N'" & fSqlText(txtMdl.Text.Trim) & "' ORDER BY C003,C004_No"
        If blnInit = True Then
            mSql = "SELECT top 0 '' N'料棧表','' N'插槽','' N'料號','' N'作業員','' N'時間' "
        End If
        dgvUpLoad.Tag = Me.tbpUpLoad.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvUpLoad)
    End Sub

    ''' <summary>
    ''' Repair orders for the barcode from v_t43, leaving out RepairState G04.
    ''' </summary>
    Private Sub fFindRepair(Optional ByVal blnInit As Boolean = True)
        Dim mSql As String = "select RepairNo N'維修單號',(MachineLineNo+' '+MachineLineName) N'NG線別',(MachineNo+' '+MachineName) N'NG機台',(CurrentRouteNo+' '+CurrentRouteName) N'NG工藝別',UserName N'NG作業員',BarcodeTime N'NG過帳時間',RepairStateDesc N'維修結果',(ReturnRouteNo+' '+ReturnRouteName) N'返回工藝別',RepairUserName N'維修員',RepairTime N'維修時間'" & _
            " from v_t43 where Barcode=N'" & fSqlText(Me.txtIsn.Text.Trim) & "' and RepairState<>N'G04' order by RepairNo"
        If blnInit = True Then
            mSql = "select top 0 '' N'維修單號','' N'NG線別','' N'NG機台','' N'NG工藝別','' N'NG作業員','' N'NG過帳時間','' N'維修結果','' N'返回工藝別','' N'維修員','' N'維修時間' "
        End If
        dgvRepairMain.Tag = Me.tbpRepairMain.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvRepairMain)
    End Sub

    ''' <summary>
    ''' Defect detail rows from v_t44 with the same barcode and G04 filter, so they line up with
    ''' dgvRepairMain by repair number.
    ''' </summary>
    Private Sub fFindRepairLst(Optional ByVal blnInit As Boolean = True)
        Dim mSql As String = "select RepairNo N'维修單號',(BadCode+' '+BadName) N'不良編號',RepairLocation N'位置',RepairPN N'更換料號',RepairDesc N'维修說明'" & _
            " from v_t44 where Barcode=N'" & fSqlText(Me.txtIsn.Text.Trim) & "' and RepairState<>N'G04' order by RepairNo,BadCode"
        If blnInit = True Then
            mSql = "SELECT top 0 '' N'维修單號','' N'不良編號','' N'位置','' N'更換料號','' N'维修說明' "
        End If
        dgvRepairSub.Tag = Me.tbpRepairSub.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvRepairSub)
    End Sub

    ''' <summary>
    ''' Same columns as fFindRepair plus barcode and work order, keyed on the work order number so
    ''' every barcode of the order appears.
    ''' </summary>
    Private Sub fFindRepairWo(Optional ByVal blnInit As Boolean = True)
        Dim mSql As String = "select RepairNo N'維修單號',Barcode N'條碼編號',WoNo N'工單',(MachineLineNo+' '+MachineLineName) N'NG線別',(MachineNo+' '+MachineName) N'NG機台',(CurrentRouteNo+' '+CurrentRouteName) N'NG工藝別',UserName N'NG作業員',BarcodeTime N'NG過帳時間',RepairStateDesc N'維修結果',(ReturnRouteNo+' '+ReturnRouteName) N'返回工藝別',RepairUserName N'維修員',RepairTime N'維修時間'" & _
            " from v_t43 where WoNo=N'" & fSqlText(Me.txtWo.Text.Trim) & "' and RepairState<>N'G04' order by RepairNo"
        If blnInit = True Then
            mSql = "select top 0 '' N'維修單號','' N'條碼編號','' N'工單','' N'NG線別','' N'NG機台','' N'NG工藝別','' N'NG作業員','' N'NG過帳時間','' N'維修結果','' N'返回工藝別','' N'維修員','' N'維修時間' "
        End If
        dgvWoRepair.Tag = Me.tbpWoRepair.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvWoRepair)
    End Sub

    ''' <summary>
    ''' Work-order-wide version of fFindRepairLst, with the same G04 filter and ordering by repair
    ''' number and defect code.
    ''' </summary>
    Private Sub fFindRepairWoList(Optional ByVal blnInit As Boolean = True)
        Dim mSql As String = "select RepairNo N'维修單號',Barcode N'條碼編號',WoNo N'工單',(MachineLineNo+' '+MachineLineName) N'NG線別',(MachineNo+' '+MachineName) N'NG機台',(CurrentRouteNo+' '+CurrentRouteName) N'NG工藝別',UserName N'NG作業員',BarcodeTime N'NG過帳時間',RepairStateDesc N'維修結果',(ReturnRouteNo+' '+ReturnRouteName) N'返回工藝別',(BadCode+' '+BadName) N'不良編號',RepairLocation N'位置',RepairPN N'更換料號',RepairDesc N'维修說明',RepairUserName N'維修員',RepairTime N'維修時間'" & _
            " from v_t44 where WoNo=N'" & fSqlText(Me.txtWo.Text.Trim) & "' and RepairState<>N'G04' order by RepairNo,BadCode"
        If blnInit = True Then
            mSql = "SELECT top 0 '' N'維修單號','' N'條碼編號','' N'工單','' N'NG線別','' N'NG機台','' N'NG工藝別','' N'NG作業員','' N'NG過帳時間','' N'維修結果','' N'返回工藝別','' N'不良編號','' N'位置','' N'更換料號','' N'維修說明','' N'維修員','' N'維修時間' "
        End If
        dgvWoRepairLst.Tag = Me.tbpWoRepairLst.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvWoRepairLst)
    End Sub

    ''' <summary>
    ''' Rework records for the barcode from v_t48.
    ''' </summary>
    Private Sub fFindReWork(Optional ByVal blnInit As Boolean = True)
        Dim mSql As String = "select CurrentRouteDes N'原工藝別',ReturnRouteDes N'重工工藝別',ReWorkRemark N'重工說明',ReWorkCrtUserName N'作業員',ReWorkCrtTime N'時間'" & _
            " from v_t48 where Barcode =N'" & fSqlText(Me.txtIsn.Text.Trim) & "' order by ReWorkCrtUserName"
        If blnInit = True Then
            mSql = "select top 0 '' N'原工藝別','' N'重工工藝別','' N'重工說明','' N'作業員','' N'時間' "
        End If
        dgvReWork.Tag = Me.tbpReWork.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvReWork)
    End Sub

    Private Sub fFindReWorkIsn(Optional ByVal blnInit As Boolean = True)
        ' The OR matches the input either as the rework barcode or as the original barcode, so
        ' both directions of a rework link show up.
        Dim mSql As String = "select ReBarcode N'重工條碼',ReWoNo N'重工工單'," & _
            "(ReWoCustomerNo+' '+ReWoCustomerName) N'重工客戶',ReWoModelNo N'重工機種'," & _
            "WoBarcode N'原條碼',WoNo N'原工單',(WoCustomerNo+' '+WoCustomerName) N'原客户'," & _
            "WoModelNo N'原機種',CreateUserName N'作業員',CreateDateTime N'時間'  " & _
            "from v_t47 where ReBarcode=N'" & fSqlText(txtIsn.Text.Trim) & "' or WoBarcode=N'" & fSqlText(txtIsn.Text.Trim) & "' order by CreateDateTime"
        If blnInit = True Then
            mSql = "SELECT top 0 '' N'重工條碼','' N'重工工單','' N'重工客戶','' N'重工機種','' N'原條碼','' N'原工單','' N'原客户','' N'原機種','' N'作業員','' N'時間' "
        End If
        dgvReWkIsn.Tag = Me.tbpReWkIsn.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvReWkIsn)
    End Sub

    Private Sub fFindReWorkPkg(Optional ByVal blnInit As Boolean = True)
        ' Package numbers recorded for the barcode in V_T49, in creation order.
        Dim mSql As String = "SELECT BarcodePkgNo N'箱號',CrtUserName N'作業員',CrtDateTime N'時間'" & _
            " FROM V_T49 WHERE Barcode=N'" & fSqlText(Me.txtIsn.Text.Trim) & "' ORDER BY CrtDateTime"
        If blnInit = True Then
            mSql = "select top 0 '' N'箱號','' N'作業員','' N'時間' "
        End If
        dgvReWkPkg.Tag = Me.tbpReWkPkg.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvReWkPkg)
    End Sub


    Private Sub fFindPkgNo(Optional ByVal blnInit As Boolean = True)
        ' Current package of the barcode; a row appears only when the package number is non-empty,
        ' and its column 0 is the key read by fFindPkgList and fFindShipment.
        Dim mSql As String = "select isnull(BarcodePkgNo,'') N'箱號',Barcode N'條碼編號'" & _
            " from v_t41 where Barcode=N'" & fSqlText(txtIsn.Text.Trim) & "' and isnull(BarcodePkgNo,'')<>''"
        If blnInit = True Then
            mSql = "select top 0 '' N'箱號','' N'條碼編號' "
        End If
        dgvPkg.Tag = Me.tbpPkg.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvPkg)
    End Sub


    Private Sub fFindPkgList(Optional ByVal blnInit As Boolean = True)
        Dim mSql As String = "SELECT top 0 '' N'條碼編號','' N'工單','' N'客户','' N'機種','' N'線別','' N'機台','' N'箱號','' N'作業員','' N'時間' "
        If blnInit = False Then
            ' Needs the package number from dgvPkg's first row; without it the grid is left as it
            ' was.
            If dgvPkg.Rows.Count = 0 Then Exit Sub
            ' Lists every barcode packed in that same package, sorted by barcode.
            mSql = "SELECT Barcode N'條碼編號',WoNo N'工單',(WoCustomerNo+' '+WoCustomerName) N'客户',WoModelNo N'機種',(MachineLineNo+' '+MachineLineName) N'線別',(MachineNo+' '+MachineName) N'機台'," & _
                "BarcodePkgNo N'箱號',UserName N'作業員',BarcodeTime N'時間' FROM V_PkgBarcodeList WHERE BarcodePkgNo=N'" & fSqlText(Me.dgvPkg.Rows(0).Cells(0).Value.ToString.Trim) & "'" & _
                " ORDER BY Barcode"
        End If
        dgvPkgLst.Tag = Me.tbpPkgLst.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvPkgLst)
    End Sub


    Private Sub fFindShipment(Optional ByVal blnInit As Boolean = True)
        Dim mSql As String = "SELECT top 0 '' N'出貨單號','' N'訂單編號','' N'機種','' N'出貨數量','' N'出貨日期','' N'出貨地點','' N'客户','' N'客户PO','' N'客户機種','' N'收貨地點','' N'箱號','' N'包裝數量','' N'出貨棧板','' N'作業員','' N'時間' "
        If blnInit = False Then
            ' Shipment rows whose package number equals dgvPkg's first package; column 0 is the
            ' shipment number read by the two lookups below.
            If dgvPkg.Rows.Count = 0 Then Exit Sub
            mSql = "select ShipNo N'出貨單號',ShipOrderNo N'訂單編號',ShipModelNo N'機種',ShipQty N'出貨數量',ShipDate N'出貨日期'," & _
                "ShipAddress N'出貨地點',(ShipCusNo+' '+ShipCusName) N'客户',ShipCusPO N'客户PO'," & _
                "ShipModelCusNo N'客户機種',AccAddress N'收貨地點',ShipPkgNo N'箱號',ShipPkgQty N'包裝數量'," & _
                "ShipPallet N'出貨棧板',CrtUserName N'作業員',CrtDate N'時間' " & _
                " from V_T46ShipPkg where ShipPkgNo=N'" & fSqlText(Me.dgvPkg.Rows(0).Cells(0).Value.ToString.Trim) & "' "
        End If
        dgvShipment.Tag = Me.tbpShipment.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvShipment)
    End Sub

    Private Sub fFindShipmentList(Optional ByVal blnInit As Boolean = True)
        Dim mSql As String = "SELECT top 0 '' N'出貨單號','' N'訂單編號','' N'機種','' N'出貨數量','' N'出貨日期','' N'出貨地點','' N'客户','' N'客户PO','' N'客户機種','' N'收貨地點','' N'箱號','' N'包裝數量','' N'出貨棧板','' N'作業員','' N'時間' "
        If blnInit = False Then
            ' Lists every package on the same shipment number, sorted by package.
            If dgvShipment.Rows.Count = 0 Then Exit Sub
            mSql = "select ShipNo N'出貨單號',ShipOrderNo N'訂單編號',ShipModelNo N'機種',ShipQty N'出貨數量',ShipDate N'出貨日期'," & _
                "ShipAddress N'出貨地點',(ShipCusNo+' '+ShipCusName) N'客户',ShipCusPO N'客户PO'," & _
                "ShipModelCusNo N'客户機種',AccAddress N'收貨地點',ShipPkgNo N'箱號',ShipPkgQty N'包裝數量'," & _
                "ShipPallet N'出貨棧板',CrtUserName N'作業員',CrtDate N'時間' " & _
                " FROM V_T46ShipPkg where ShipNo=N'" & fSqlText(Me.dgvShipment.Rows(0).Cells(0).Value.ToString.Trim) & "' order by ShipPkgNo"
        End If
        dgvShipmentLst.Tag = Me.tbpShipmentLst.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvShipmentLst)
    End Sub

    Private Sub fFindShipmentListISN(Optional ByVal blnInit As Boolean = True)
        Dim mSql As String = "SELECT top 0 '' N'出貨單號','' N'訂單編號','' N'機種','' N'出貨數量','' N'出貨日期','' N'出貨地點','' N'客户','' N'客户PO','' N'客户機種','' N'收貨地點','' N'出貨栈板','' N'箱號','' N'條碼編號','' N'工單' "
        If blnInit = False Then
            ' Barcode-level rows of the same shipment from V_T46List, sorted by package and then
            ' barcode.
            If dgvShipment.Rows.Count = 0 Then Exit Sub
            mSql = "select C002_ShipNo N'出貨單號',C002_OrderNo N'訂單編號',C002_ModelNo N'機種',C002_Qty N'出貨數量'," & _
                "C002_Date N'出貨日期',C002_ShipAddress N'出貨地點',(C002_CusNo+' '+C002_CusName) N'客户'," & _
                "C002_CusPO N'客户PO',C002_ModelCusNo N'客户機種',C002_AccAddress N'收貨地點',C004 N'出貨栈板'," & _
                "C003 N'箱號',C003_Barcode N'條碼編號',C003_WoNo N'工單'" & _
                " from V_T46List where C002_ShipNo=N'" & fSqlText(Me.dgvShipment.Rows(0).Cells(0).Value.ToString.Trim) & "' order by C003,C003_Barcode"
        End If
        dgvShipmentIsnLst.Tag = Me.tbpShipmentIsnLst.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvShipmentIsnLst)
    End Sub


#End Region

    ''' <summary>
    ''' Resets the screen before a search: all grids back to headers, work order and model text
    ''' cleared. The ID tags are left as they are and only rewritten when fChkIsn succeeds.
    ''' </summary>
    Protected Overrides Sub fBaseClearItems()
        fSetDgvHeadItems()
        txtWo.Text = ""
        txtMdl.Text = ""
        ' The integer converts implicitly to the text "1000"; with the top option checked, the
        ' steel and scraper lists default to the 1000 most recent uses.
        txtSteelTop.Text = 1000
        rdoSteelTop.Checked = True
        txtScraperTop.Text = 1000
        rdoScraperTop.Checked = True
    End Sub

    Protected Overrides Sub fBaseInitToolBar()
        ' The base setup runs first so the enable states set below override whatever it sets.
        MyBase.fBaseInitToolBar()
        tlAddNew.Enabled = False
        tlSearch.Enabled = True
        tlExport.Enabled = True
    End Sub

End Class
