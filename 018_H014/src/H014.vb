' A packing-station form: the operator picks a work order by search dialog or by pressing Enter on
' its number, confirms it, then scans serial numbers one by one. Each scan goes to the
' usp_SaveTbl042_Pkg procedure, which returns the box number in use, and the scans are listed in
' lstResult. When the list reaches the order's per-box count, an Excel label is printed. Refresh
' must run first: it loads this form's route, checks it against the workstation route, and loads
' the report settings that printing needs. Partial boxes listed in lstOther can be double-clicked
' to resume filling them.
Imports sysPublic
Imports sysPublic.clsPublic
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop

Public Class H014
    Inherits frmBaseForm
    ''' <summary>
    ''' Shared helper used for every query, error message, route load and server time in this form.
    ''' </summary>
    Dim fSysSet As New clsPublic
    '登錄檔
    Dim fWorkTime As clsPublic.WorkTime
    '工藝流程
    Dim fRouteItems As clsPublic.RouteItems
    '報表
    Dim fDvRpt As DataView
#Region "Public EVENT"
    '記錄登錄時間
    Private Sub fGetLoginFormTime()
        ' Uses the server's clock rather than the local machine's.
        fWorkTime.formLoginInTime = fSysSet.gGetServerDateTime
    End Sub
#End Region

#Region "PRIVATE EVENT"
    ''' <summary>
    ''' Common tail of both work-order lookups: it enables confirm and partial-box search, fills
    ''' lstOther for the new order, and leaves focus on the confirm button.
    ''' </summary>
    Private Sub fWoFindControl(ByVal sender As System.Object, ByVal e As System.EventArgs)
        btnWoOk.Enabled = True
        btnFindOther.Enabled = True
        btnFindOther_Click(sender, e)
        btnWoOk.Focus()
    End Sub
#End Region

#Region "PRIVATE METHORD"
    '加載工藝
    Private Sub fLoadLocalRoute()
        ' Takes the first v_t05 row for this form's Tag; c010 is the route id and c010_no is
        ' display text joining the route number and name with a space.
        Dim sql As String
        sql = "select top 1 isnull(c010,0) c010,(isnull(c010_no,'')+' '+isnull(c010_name,'')) c010_no " + _
        "from v_t05 where c003=N'" + Me.Tag.ToString.Trim.Replace("'", "''") + "'"
        Dim dt As New DataTable
        Try
            fSysSet.gExecuteDT(sql, dt)
            ' With no row, sbNote keeps its default text "Note", which fChkRoute then rejects.
            If dt.Rows.Count = 0 Then Exit Sub
            ' Val turns a non-numeric value into 0.
            sbNote.Tag = Val(dt.Rows(0).Item("c010"))
            sbNote.Text = dt.Rows(0).Item("c010_no").ToString.Trim
        Catch ex As Exception
            fSysSet.gFormShowError(ex.Message.ToString.Trim)
        Finally
            dt = Nothing
        End Try
    End Sub
    '檢查工藝別是否正確
    Private Function fChkRoute() As Boolean
        ' The checks run in order: the workstation route is set, the form route is loaded, and
        ' both texts match.
        If clsPublic.gWorkEvt.workRoute_No.Trim = "" Then
            fSysSet.gFormShowError("請在環境參數維護中設置當前作業工藝別!")
            Return False
        End If
        If sbNote.Text.Trim = "Note" Then
            fSysSet.gFormShowError("請設置當前表單的過賬工藝別!")
            Return False
        End If
        ' The comparison is on the combined number-and-name text from fLoadLocalRoute, so
        ' workRoute_No must hold that same text.
        If Not clsPublic.gWorkEvt.workRoute_No.Trim = sbNote.Text.Trim Then
            fSysSet.gFormShowError("作業工藝別與過賬工藝別不符!")
            Return False
        End If
        Return True
    End Function
    '加載工藝流程
    Private Sub fLoadRouteItems()
        Try
            sbInfo.Text = ""
            ' Appending "" keeps a Nothing tag from throwing; an empty tag gives route id 0.
            fRouteItems = fSysSet.gLoadRouteItems(CInt(Val(sbNote.Tag & "")))
        Catch ex As Exception
            sbInfo.Text = ex.Message
        End Try
    End Sub
    '檢查輸入數據信息
    Private Function fChkISNData() As Boolean
        sbInfo.Text = ""
        If txtC002.Text.Trim = "" Then
            sbInfo.Text = "請輸入" + lblC002.Text.Trim + "!"
            txtC002.Focus()
            Return False
        End If
        ' txtC002.Tag holds the value captured when Enter was pressed; if the text has been edited
        ' since, the save is blocked.
        If txtC002.Text.Trim <> txtC002.Tag.ToString.Trim Then
            sbInfo.Text = "請確認" + lblC002.Text + "是否已變動!"
            txtC002.Focus()
            Return False
        End If
        Return True
    End Function
    '執行S/N合法性 
    Private Function fSaveISNOK() As Boolean
        ' Posts the scanned serial together with station, route, user and work order. @RETURN is
        ' "OK" on success; any other text is shown as the error. @OutPkgNo is the box number the
        ' procedure used.
        Dim con As New SqlConnection(gStrConn.StrCnn)
        Dim sqlcmd As New SqlCommand("usp_SaveTbl042_Pkg", con)
        Try
            con.Open()
            sqlcmd.CommandType = CommandType.StoredProcedure
            sqlcmd.Parameters.Clear()
            sqlcmd.Parameters.Add("@c002", SqlDbType.NVarChar, 50).Value = Trim(txtC002.Tag & "")
            sqlcmd.Parameters.Add("@c003", SqlDbType.Int).Value = clsPublic.gWorkEvt.workStation_ID
            sqlcmd.Parameters.Add("@c004", SqlDbType.Int).Value = clsPublic.gWorkEvt.workRoute_ID
            sqlcmd.Parameters.Add("@c007", SqlDbType.Int).Value = clsPublic.gUserLoginInfo.UserID
            sqlcmd.Parameters.Add("@WoNo", SqlDbType.NVarChar, 30).Value = txtWo.Text.Trim
            Dim para3 As SqlParameter
            para3 = sqlcmd.Parameters.Add("@PkgNo", SqlDbType.NVarChar, 50)
            para3.Direction = ParameterDirection.Input
            ' An empty box number is sent when the list is already full, so the procedure starts a
            ' new box. For example, with a count of 10, a list holding 10 items sends ""; a list
            ' holding 3 sends the current txtPkgNo.
            If lstResult.Items.Count = Val(txtPkgCount.Text.Trim & "") Then
                para3.Value = ""
            Else
                para3.Value = txtPkgNo.Text.Trim
            End If
            Dim para As SqlParameter
            para = sqlcmd.Parameters.Add("@OutPkgNo", SqlDbType.NVarChar, 50)
            para.Direction = ParameterDirection.Output
            Dim para2 As SqlParameter
            '存儲過程返回值為SqlParameter類型,若不調用NonQuery則總無法獲返回值
            para2 = sqlcmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            para2.Direction = ParameterDirection.Output
            ' Output parameters only hold values after the command has executed.
            sqlcmd.ExecuteNonQuery()
            Dim rValue As String = para2.Value.ToString.Trim
            ' The box number is kept even when the result is not OK; fSavePkg copies it into the
            ' text only on success.
            txtPkgNo.Tag = Trim(para.Value & "") '記錄箱號
            con.Close()
            con = Nothing
            If rValue = "OK" Then
                Return True
            Else
                fSysSet.gFormShowError(rValue)
                Return False
            End If
        Catch ex As Exception
            ' The exception goes back to fSavePkg, which shows it.
            Throw ex
        Finally
            ' After a normal close, con has already been set to Nothing, so this only closes on
            ' the exception path.
            If con IsNot Nothing Then con.Close()
        End Try
    End Function
    '選擇包裝箱號
    Private Sub fSavePkg()
        ' One scan: validate, post, then append to lstResult and print when the box is full.
        Dim ndx As Integer = 0
        Try
            If Not fChkISNData() Then Exit Sub
            If fSaveISNOK() Then
                txtPkgNo.Text = txtPkgNo.Tag
                With lstResult
                    ' A box completed on the previous scan is cleared here, matching the empty box
                    ' number fSaveISNOK sent for this scan.
                    If .Items.Count = Val(txtPkgCount.Text & "") Then '清除
                        .Items.Clear()
                    End If
                    ndx = .Items.Count
                    ' Image index 2 marks the row; its text is the 1-based position.
                    .Items.Add((ndx + 1).ToString, 2)
                    .Items(ndx).SubItems.Add(txtC002.Tag.ToString.Trim)
                    ' The full list stays on screen until the next scan, so the label prints the
                    ' complete count.
                    If .Items.Count = Val(txtPkgCount.Text & "") Then
                        '打印條碼
                        fBasetlPrintClick()
                    End If
                End With
                '顯示
                lblC002Old.Text = txtC002.Tag.ToString.Trim
                lblC002State.Text = "OK"
            End If
            ' Selects the whole text so the next scan overwrites it.
            txtC002.Focus()
            txtC002.SelectionStart = 0
            txtC002.SelectionLength = txtC002.Text.Length
        Catch ex As Exception
            fSysSet.gFormShowError(ex.Message.ToString.Trim)
        End Try
    End Sub
    Private Sub fSetItemEbl(ByVal bln As Boolean)
        grpBox.Enabled = bln
        txtC002.Enabled = bln
        btnFindOther.Enabled = bln
    End Sub
#End Region

#Region "PROTECTED METHORD"
    ''' <summary>
    ''' Opens the workbook at c004 from the first report row for the customer and fills column B,
    ''' rows 2 to 11. Each value appears twice: once wrapped in asterisks, then as a labelled
    ''' readable line. It prints and closes Excel.
    ''' </summary>
    Protected Overrides Sub fBasetlPrintClick()
        Dim xls As Excel.Application = Nothing
        Try
            sbInfo.Text = ""
            ' Filters on customer code c003, taken from txtVender.Tag as set by either work-order
            ' lookup.
            fDvRpt.RowFilter = "c003='" + Trim(txtVender.Tag & "") + "'"
            If fDvRpt.Count = 0 Then
                sbInfo.Text = "請設置報表資料!"
                Exit Sub
            End If
            xls = New Excel.Application
            ' Suppresses Excel prompts so that closing and quitting never wait for input.
            xls.Application.DisplayAlerts = False
            xls.Application.Visible = False
            Dim xBook As Excel.Workbook
            xBook = xls.Workbooks.Open(fDvRpt(0)("c004").ToString)
            Dim xSht As Excel.Worksheet
            xSht = xBook.Worksheets("Sheet1")
            xSht.Cells(2, 2).value = "*" + txtWo.Text.Trim + "*"
            xSht.Cells(3, 2).value = "工單:" + txtWo.Text.Trim
            xSht.Cells(4, 2).value = "*" + txtMdl.Text.Trim + "*"
            xSht.Cells(5, 2).value = "機種:" + txtMdl.Text.Trim
            xSht.Cells(6, 2).value = "*" & txtVender.Tag.Trim & "*"
            xSht.Cells(7, 2).value = "客戶:" & txtVender.Tag.Trim
            xSht.Cells(8, 2).value = "*" + txtPkgNo.Text.Trim + "*"
            xSht.Cells(9, 2).value = "箱號:" + txtPkgNo.Text.Trim
            xSht.Cells(10, 2).value = "*" & lstResult.Items.Count & "*"
            xSht.Cells(11, 2).value = "數量:" & lstResult.Items.Count
            xSht.PrintOut()
            xls.ActiveWorkbook.Close()
            xls.Quit()
            xSht = Nothing
            xBook = Nothing
            xls = Nothing
            ' Forces collection so the released COM references let Excel exit.
            GC.Collect()
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            ' On failure, tries to quit Excel so no hidden instance is left running.
            If xls IsNot Nothing Then
                Try
                    xls.Quit()
                Catch
                End Try
                xls = Nothing
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Start state: only work-order entry is usable, and scanning stays disabled until an order is
    ''' confirmed.
    ''' </summary>
    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()
        txtWo.Text = ""
        grpBox.Enabled = True
        btnWoOk.Enabled = False
        txtC002.Enabled = False
        btnFindOther.Enabled = False
    End Sub
    ''' <summary>
    ''' Clears everything tied to an order except the order number itself.
    ''' </summary>
    Protected Overrides Sub fBaseClearItems()
        txtC002.Text = ""
        txtPkgNo.Text = ""
        lblC002Old.Text = ""
        lblC002State.Text = ""
        lstResult.Items.Clear()
        txtMdl.Text = ""
        txtVender.Text = ""
        txtPkgCount.Text = ""
        lstOther.Items.Clear()
    End Sub
    ''' <summary>
    ''' Add-new is disabled; records are only created through scanning.
    ''' </summary>
    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        tlAddNew.Enabled = False
    End Sub
#End Region

#Region "TOOLBAR OVERRIDE"
    ''' <summary>
    ''' After the base refresh, reloads the route; a failed route check leaves scanning disabled.
    ''' </summary>
    Protected Overrides Sub tlRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)
        '加載本地工藝
        fLoadLocalRoute()
        '檢查工藝別
        If fChkRoute() Then
            fLoadRouteItems()
        Else
            fSetItemEbl(False)
        End If
        '報表
        fDvRpt = fSysSet.gGetReportsName(Me)
    End Sub
    Protected Overrides Sub tlExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' An enabled group box means no work order has been confirmed, and a disabled group box
        ' together with a disabled scan box means the route check failed; in both cases Exit
        ' closes the form; otherwise it only resets the screen through a refresh.
        If grpBox.Enabled OrElse Not txtC002.Enabled Then 'true 為初始化狀態
            Me.Close()
        Else
            tlRefresh_Click(sender, e)
        End If
    End Sub
#End Region

#Region "CONTROLS EVENT"
    '查詢工單資料
    Private Sub btnFindWo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindWo.Click
        ' The column aliases reuse the on-screen label texts. ReturnValues by index: 0 model id, 1
        ' work order, 2 customer code, 3 customer name, 4 model number, 5 per-box count.
        Try
            sbInfo.Text = ""
            Dim sql As String
            sql = "select c006,c002 N'" + lblWoNo.Text.Trim + "',c003_no N'" + _
            lblCustomerNo.Text.Trim + "',c003_name N'客戶名稱',c006_no N'" + lblModelNo.Text.Trim + _
            "',c006_pkgincount N'" + lblPkgInCount.Text.Trim + _
            "' from v_t39 where c002 like N'%" + txtWo.Text.Trim.Replace("'", "''") + "%' order by c002"
            Dim dlg As DataQueryItems = fSysSet.gShowFormsSearchData(sql, 1, 532, 438)
            If dlg.DlgResult = DialogResult.OK Then
                txtWo.Text = dlg.ReturnValues(1)
                txtVender.Tag = dlg.ReturnValues(2).Trim
                txtVender.Text = dlg.ReturnValues(2).Trim + " " + dlg.ReturnValues(3).Trim
                txtMdl.Tag = dlg.ReturnValues(0)
                txtMdl.Text = dlg.ReturnValues(4).Trim
                txtPkgCount.Text = dlg.ReturnValues(5).Trim
                fWoFindControl(sender, e)
            End If
        Catch ex As Exception
            fSysSet.gFormShowError(ex.Message.ToString.Trim + "!")
        End Try
    End Sub
    '確定工單過站
    Private Sub btnWoOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWoOk.Click
        ' A blank order, a blank model, or a per-box count of 0 keeps scanning locked.
        If txtWo.Text.Trim = "" Then Exit Sub
        If txtMdl.Text.Trim = "" Then Exit Sub
        If Val(txtPkgCount.Text & "") = 0 Then Exit Sub
        ' Locks the order group and opens serial entry; tlExit_Click relies on this enabled state.
        txtC002.Enabled = True
        grpBox.Enabled = False
        txtC002.Focus()
    End Sub
    '查詢尾數箱
    Private Sub btnFindOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindOther.Click
        Dim sql As String
        ' Lists boxes of this order whose count differs from the full per-box count, that is,
        ' partial boxes. An empty count field makes Val give 0.
        sql = "select pkgno,pkgcount from v_wopkginfo where wono=N'" + txtWo.Text.Trim.Replace("'", "''") + _
        "' and isnull(pkgno,'')<>'' and pkgcount<>" & Val(txtPkgCount.Text) & " order by pkgno"
        Dim dt As New DataTable
        Dim idx As Integer
        Try
            lstOther.Items.Clear()
            fSysSet.gExecuteDT(sql, dt)
            For idx = 0 To dt.Rows.Count - 1
                With lstOther
                    .Items.Add((idx + 1).ToString, 2)
                    .Items(idx).SubItems.Add(dt.Rows(idx).Item("pkgno").ToString.Trim)
                    .Items(idx).SubItems.Add(dt.Rows(idx).Item("pkgcount").ToString.Trim)
                End With
            Next
        Catch ex As Exception
            fSysSet.gFormShowError(ex.Message.ToString.Trim)
        Finally
            dt = Nothing
        End Try
    End Sub

    Private Sub txtC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Enter, txtWo.Enter
        ' Late-bound sender, shared by txtC002 and txtWo; the text is selected so a new entry
        ' replaces it.
        sender.backcolor = gColor.GotColor
        Try
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.ToString.Length
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtC002_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC002.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If txtC002.Text.Trim = "" Then
                    Exit Sub
                End If
                ' Captures the scanned value that fChkISNData compares against and fSaveISNOK
                ' sends.
                txtC002.Tag = txtC002.Text.Trim
                fSavePkg()
        End Select
    End Sub
    Private Sub txtWo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWo.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                ' F3 searches only while the order group is still editable.
                If grpBox.Enabled Then
                    btnFindWo_Click(sender, e)
                End If
            Case Keys.Enter
                If txtWo.Text.Trim = "" Then Exit Sub
                '查詢工單信息
                Dim sql As String
                sql = "select c003_no CusNo,(c003_no+' '+c003_name) CusDes,c006 ModelID,c006_no ModelNo,c006_pkgincount" + _
                " from v_t39 where c002=N'" + txtWo.Text.Trim.Replace("'", "''") + "'"
                Dim dt As New DataTable
                Try
                    ' Clears first, so an order that is not found leaves the screen empty.
                    fBaseClearItems()
                    fSysSet.gExecuteDT(sql, dt)
                    If dt.Rows.Count = 0 Then
                        fSysSet.gFormShowError("工單[" + txtWo.Text.Trim + "]不存在!")
                        Exit Sub
                    End If
                    txtVender.Tag = dt.Rows(0).Item("CusNo").ToString.Trim
                    txtVender.Text = dt.Rows(0).Item("CusDes").ToString.Trim
                    txtMdl.Tag = dt.Rows(0).Item("ModelID").ToString.Trim
                    txtMdl.Text = dt.Rows(0).Item("ModelNo").ToString.Trim
                    txtPkgCount.Text = dt.Rows(0).Item("c006_pkgincount").ToString.Trim
                    fWoFindControl(sender, e)
                Catch ex As Exception
                    fSysSet.gFormShowError(ex.Message.ToString.Trim + "!")
                Finally
                    dt = Nothing
                End Try
        End Select
    End Sub
    Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Leave, txtWo.Leave
        sender.backcolor = gColor.LostColor
    End Sub
    ''' <summary>
    ''' Resumes a partial box. The selected box number goes into txtPkgNo.Tag, and nothing else
    ''' happens if tbl046 already has a record for it. Otherwise its barcodes are loaded into
    ''' lstResult.
    ''' </summary>
    Private Sub lstOther_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstOther.DoubleClick
        If lstOther.Items.Count = 0 Then Exit Sub
        Dim sql As String
        Dim dt As DataTable
        Dim item As Windows.Forms.ListViewItem = New ListViewItem
        Dim Colls As ListView.SelectedListViewItemCollection = lstOther.SelectedItems
        ' With several items selected, the last one wins.
        For Each item In Colls
            txtPkgNo.Tag = item.SubItems(1).Text.Trim
        Next
        '驗證箱號是否已有存在的記錄
        sql = "select c001 from tbl046 where isnull(c003,'')=N'" + Trim(txtPkgNo.Tag & "").Replace("'", "''") + "'"
        dt = New DataTable
        Try
            fSysSet.gExecuteDT(sql, dt)
            If dt.Rows.Count <> 0 Then '已有記錄
                Exit Sub
            End If
            '查詢
            sql = "select barcode from v_t41 where isnull(BarcodePkgNo,'')=N'" + Trim(txtPkgNo.Tag & "").Replace("'", "''") + "' order by barcode"
            dt = New DataTable
            fSysSet.gExecuteDT(sql, dt)
            ' No barcodes, or a box already full, leaves the screen as it was; for example, with a
            ' count of 10, a box holding 10 is not reopened.
            If dt.Rows.Count = 0 Or dt.Rows.Count >= Val(txtPkgCount.Text & "") Then Exit Sub
            ' The displayed box number changes only after every check passes, although the Tag was
            ' set earlier.
            txtPkgNo.Text = txtPkgNo.Tag.ToString.Trim '輸入箱號
            lstResult.Items.Clear()
            Dim idx As Integer
            For idx = 0 To dt.Rows.Count - 1
                With lstResult
                    .Items.Add((idx + 1).ToString, 2)
                    .Items(idx).SubItems.Add(dt.Rows(idx).Item("barcode").ToString.Trim)
                End With
            Next
            txtC002.Focus()
        Catch ex As Exception
            fSysSet.gFormShowError(ex.Message.ToString.Trim)
        Finally
            dt = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Records the login time and places the search button next to the work-order box.
    ''' </summary>
    Private Sub H014_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fGetLoginFormTime()
        fSysSet.gSetFindButtonSizeLocation(txtWo, btnFindWo)
    End Sub
#End Region

End Class
