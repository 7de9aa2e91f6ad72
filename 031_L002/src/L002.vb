' Shows production progress for one work order, whose number is typed into txtWoNo or picked from
' a lookup dialog. One grid gets per-route pass, NG and OK counts; the other gets every barcode
' posting. A search runs through the inherited tlSearch_Click and reaches fFindData. That method
' first rebinds both grids to zero-row queries, leaving only column headers, then reruns the same
' column lists filtered by the work order number. Both grids can be exported together.
Imports sysPublic
Imports sysPublic.clsPublic
Public Class L002

    Private fSysSet As New clsPublic

    ''' <summary>
    ''' 執行數據操作
    ''' </summary>
    ''' <param name="mSql"></param>
    ''' <param name="dgvResult"></param>
    ''' <remarks></remarks>
    Private Sub fSetDataGridViewDataSource(ByVal mSql As String, ByVal dgvResult As DataGridView)
        Dim mDt As New DataTable
        Try
            ' The grid is cleared first, so if the query fails (the error goes to the status bar below), it
            ' shows nothing rather than the previous order's rows.
            dgvResult.DataSource = Nothing
            ' gExecuteDT fills mDt. Any exception skips the rebinding, so the grid stays empty and
            ' the message is shown in sbInfo.
            fSysSet.gExecuteDT(mSql, mDt)
            dgvResult.DataSource = mDt
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub

    ''' <summary>
    ''' With blnInit True, each query becomes "select top 0", which returns the captioned columns
    ''' and no rows. Exceptions are swallowed here, and the progress bar is always reset.
    ''' </summary>
    Private Sub fSetDgvHeadItems() ''設定默認標題欄和字段
        Try
            fFindWIP(True)
            fFindList(True)

        Catch ex As Exception

        Finally
            sbPro.Value = 0
        End Try
    End Sub

    ''' <summary>
    ''' The order matters: the grids are reset to headers before the filtered queries run. If a
    ''' filtered query then fails, its grid is left empty rather than showing the previous work
    ''' order. Finally reselects the whole text, so the next typed number replaces it.
    ''' </summary>
    Private Sub fFindData()
        Try
            fBaseClearItems()
            fFindWIP(False)
            fFindList(False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        Finally
            sbPro.Value = 0
            txtWoNo.SelectionStart = 0
            txtWoNo.SelectionLength = txtWoNo.Text.Length
        End Try
    End Sub
    Private Sub fFindWIP(ByVal blnInit As Boolean)
        ' One column list serves both modes; only the prefix and the WHERE clause differ. Quotes
        ' are doubled, so an entry of AB'1 is sent as N'AB''1'.
        Dim mSql As String = "WoNo N'工單編號',WoCustomer N'客戶',WoType N'工單類型',WoModelNo N'機種',WoCount N'生產數量',RouteDes N'工藝別',PassQty N'過帳數量',NGQty N'不良數量',OKQty N'良品數量',NGRate N'不良率(%)',OKRate N'直通率(%)' from V_WoPassState"
        If blnInit Then
            mSql = "select top 0 " & mSql
        Else
            mSql = "select " & mSql & " where WoNo=N'" & txtWoNo.Text.Trim.Replace("'", "''") & "' order by RouteDes"
        End If
        dgvWIP.Tag = tbpWIP.Text.Trim
        Call fSetDataGridViewDataSource(mSql, dgvWIP)
    End Sub

    Private Sub fFindList(ByVal blnInit As Boolean)
        Dim mSql As String = "(CurrentRouteNo+' '+CurrentRouteName) N'工藝別',Barcode N'條碼編號',(MachineLineNo+' '+MachineLineName) N'線別',(MachineNo+' '+MachineName) N'機台',BarcodeState N'狀態',UserName N'作業員',BarcodeTime N'過帳時間' from v_t42"
        If blnInit Then
            mSql = "select top 0 " & mSql
        Else
            ' Rows are grouped by route, then by barcode, then by posting time.
            mSql = "select " & mSql & " where WoNo=N'" & txtWoNo.Text.Trim.Replace("'", "''") & "' order by CurrentRouteNo+' '+CurrentRouteName,Barcode,BarcodeTime"
        End If
        dgvList.Tag = tbpList.Text.Trim
        Call fSetDataGridViewDataSource(mSql, dgvList)
    End Sub
    ''' <summary>
    ''' 清除所有項目可編輯項目 
    ''' </summary>
    ''' <remarks>清空datagridview內容</remarks>
    Protected Overrides Sub fBaseClearItems()
        ' Clearing the grids is done by rebuilding their empty header layouts rather than by
        ' removing rows.
        fSetDgvHeadItems()
    End Sub

    ''' <summary>
    ''' 初始化ToolBar 
    ''' </summary>
    ''' <remarks>可以定義自己創建或刪除事件</remarks>
    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        ' Adding is disabled because this form only queries and exports.
        tlAddNew.Enabled = False
        tlSearch.Enabled = True
        tlExport.Enabled = True
    End Sub

    ''' <summary>
    ''' 點擊 tlSearch 之後事件處理函數
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub fBasetlSearchClick()
        Try
            Me.Cursor = Cursors.WaitCursor
            fFindData()
        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' 點擊 tlExport 之後事件處理函數
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub fBasetlExportClick()
        ' Two slots, indexes 0 and 1, are passed to the export in this order: summary first, then
        ' barcode list.
        Dim mDgv(1) As DataGridView
        mDgv(0) = dgvWIP
        mDgv(1) = dgvList
        fSysSet.gExportDataGridViewToExcel(mDgv, True)
    End Sub
    ''' <summary>
    '''點擊toolbar tlRefresh 之後事件處理函數
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub tlRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        MyBase.tlRefresh_Click(sender, e)
        ' The base refresh runs first, then the work order number is blanked.
        txtWoNo.Text = ""
    End Sub

    ''' <summary>
    ''' 點擊toolbar tlExit 之後事件處理函數
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub tlExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub txtWoNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWoNo.Enter
        Try
            ' sender is accessed late-bound, and any failure here is ignored.
            sender.backcolor = clsPublic.gColor.GotColor
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtWoNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWoNo.KeyDown
        Select Case e.KeyCode
            Case Keys.F3     ''當按F3按键的時候
                Call btnFindWoNo_Click(sender, e)
            Case Keys.Enter
                ' Enter with a blank box does nothing, while F3 still opens the lookup and lists
                ' every work order.
                If txtWoNo.Text.Trim = "" Then
                    Exit Sub
                End If
                Call tlSearch_Click(sender, e)

        End Select
    End Sub
    Private Sub txtWoNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWoNo.Leave
        sender.backcolor = clsPublic.gColor.LostColor
    End Sub

    Private Sub dgvWIP_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgvList.RowPostPaint, dgvWIP.RowPostPaint
        ' Row numbers are 1-based, so row index 0 is drawn as "1". The text is right-aligned in
        ' the header width minus 4. Both grids share this handler.
        Dim strRowNumber As String = (e.RowIndex + 1).ToString()
        Dim RectangleF As Rectangle
        Try
            RectangleF = New Rectangle(e.RowBounds.Location.X, e.RowBounds.Location.Y, sender.RowHeadersWidth - 4, e.RowBounds.Height)
            TextRenderer.DrawText(e.Graphics, _
                                                strRowNumber, _
                                                sender.RowHeadersDefaultCellStyle.Font, _
                                                RectangleF, sender.RowHeadersDefaultCellStyle.ForeColor, _
                                                TextFormatFlags.VerticalCenter Or TextFormatFlags.Right)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnFindWoNo_Click(sender As System.Object, e As System.EventArgs) Handles btnFindWoNo.Click
        Try
            sbInfo.Text = ""
            ' The typed text is wrapped in % on both sides, so a partial number matches; an empty
            ' box matches all rows.
            Dim strSql As String = "select c002 N'工單編號',(c003_no+' '+c003_name) N'客戶',C005_name N'工單類型',c006_no N'機種',c009 N'生產數量' from v_t39 where c002 like N'%" + txtWoNo.Text.Trim().Replace("'", "''") + "%' order by c002"
            Dim vaReturn As DataQueryItems
            vaReturn = fSysSet.gShowFormsSearchData(strSql, 0, 800, 438)

            ' Only on OK is the first returned value copied into the box and a search started; a
            ' cancel leaves the box unchanged.
            If vaReturn.DlgResult = Windows.Forms.DialogResult.OK Then
                txtWoNo.Text = vaReturn.ReturnValues(0)
                Call tlSearch_Click(sender, e)
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub

    Private Sub L002_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        fSysSet.gSetFindButtonSizeLocation(txtWoNo, btnFindWoNo)
    End Sub
End Class
