' Implements a query form that looks up packing boxes and the barcodes packed into them, filtered
' by work order, customer, model or box number. A search validates the ticked conditions, loads
' empty grids to set up the columns, then fills two grids: box summaries from V_WoPkgInfo and
' barcode detail from V_PkgBarcodeList. Both queries use the same four check boxes and text boxes,
' but each maps them to its own view's column names. Export sends both grids together, and the
' text boxes share handlers for colour, F3 lookup and selection.
Imports sysPublic

Public Class L005
    Inherits sysPublic.frmBaseForm
    Dim fSysSet As New clsPublic
    Dim fSysLoad As New clsLoadDataItems
    '功能：数据装载
    Private Sub fSetDataGridViewDataSource(ByVal mSql As String, ByVal dgvResult As DataGridView)
        ' The grid is unbound before the query runs. If the query throws, the error is passed
        ' to the caller and the grid stays empty, not showing old rows.
        Dim fdtTemp As New DataTable
        Try
            dgvResult.DataSource = Nothing
            fSysSet.gExecuteDT(mSql, fdtTemp)
            dgvResult.DataSource = fdtTemp
        Catch ex As Exception : Throw : End Try
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, which sets the status text and
    ''' focuses that box. For example, with chkWo ticked and txtWo holding only spaces, the trimmed
    ''' text is empty, so it asks for the work order and returns False. A search also needs at least
    ''' one condition ticked.
    ''' </summary>
    Private Function fBlnFind() As Boolean
        If chkWo.Checked = True And txtWo.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkWo.Text.Trim & "!"
            txtWo.Focus() : Return False
        End If
        If chkPkg.Checked = True And txtPkg.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkPkg.Text.Trim & "!"
            txtPkg.Focus() : Return False
        End If
        If chkCustomerNo.Checked = True And txtCustomerNo.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkCustomerNo.Text.Trim & "!"
            txtCustomerNo.Focus() : Return False
        End If
        If chkModelNo.Checked = True And txtModelNo.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkModelNo.Text.Trim & "!"
            txtModelNo.Focus() : Return False
        End If
        If chkWo.Checked = False And chkCustomerNo.Checked = False And chkModelNo.Checked = False And chkPkg.Checked = False Then
            sbInfo.Text = "請選擇查詢條件!"
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Runs both queries with "top 0" so the grids get their column headers but no rows. Any error
    ''' is swallowed here, and the progress bar is always reset.
    ''' </summary>
    Private Sub fSetDgvHeadItems()
        Try
            fFindPkg(True)
            fFindList(True)
        Catch ex As Exception : Finally : sbPro.Value = 0 : End Try
    End Sub

    ''' <summary>
    ''' The grids are rebuilt empty first, so a failure in either real query leaves headers without
    ''' stale rows. The error text goes to the status bar, and the work order text is then selected
    ''' for the next entry.
    ''' </summary>
    Private Sub fFindData()
        Try
            fSetDgvHeadItems()
            fFindPkg(False)
            fFindList(False)
        Catch ex As Exception : sbInfo.Text = ex.Message.ToString.Trim : Finally : sbPro.Value = 0
            txtWo.SelectionStart = 0 : txtWo.SelectionLength = txtWo.Text.Length : End Try
    End Sub

    ''' <summary>
    ''' Doubles each single quote so user text stays inside an N'...' literal; "AB'1" becomes
    ''' "AB''1".
    ''' </summary>
    Private Function fSqlText(ByVal mValue As String) As String
        Return mValue.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Each clause starts with " and" because the base query already has a WHERE. Work order is an
    ''' exact match and the others are substring matches. For example, a model "X1" adds " and
    ''' ModelNo like N'%X1%'".
    ''' </summary>
    Private Function fGetPkgFilter() As String
        Dim mStr As String = ""
        If chkWo.Checked = True Then mStr &= " and WoNo=N'" & fSqlText(txtWo.Text.Trim) & "'"
        If chkModelNo.Checked = True Then mStr &= " and ModelNo like N'%" & fSqlText(txtModelNo.Text.Trim) & "%'"
        If chkCustomerNo.Checked = True Then mStr &= " and CustomerNo like N'%" & fSqlText(txtCustomerNo.Text.Trim) & "%'"
        If chkPkg.Checked = True Then mStr &= " and PkgNo like N'%" & fSqlText(txtPkg.Text.Trim) & "%'"
        Return mStr
    End Function

    Private Sub fFindPkg(ByVal blnInit As Boolean)
        Dim mStr As String = "     WoNo N'工單編號',(CustomerNo+' '+CustomerName) N'客戶',CustomerPO N'客戶PO',ModelNo N'機種',     WoCount N'生產數量',PkgNo N'箱號',PkgCount N'裝箱數量'" & _
                             " from dbo.V_WoPkgInfo where isnull(PkgNo,'')<>'' "
        ' Passing blnInit=True gives a column-only result, while False appends the filter and a
        ' fixed sort order.
        If blnInit = True Then
            mStr = "select top 0 " & mStr
        Else
            mStr = "select " & mStr & fGetPkgFilter() & " order by CustomerNo,WoNo,ModelNo,PkgNo"
        End If
        ' The grid's Tag gets the tab page caption on every load, including the empty one.
        dgvPkg.Tag = tbpPkg.Text.Trim
        fSetDataGridViewDataSource(mStr, dgvPkg)
    End Sub

    ''' <summary>
    ''' Same inputs as fGetPkgFilter, but mapped to this view's Wo- and Barcode-prefixed columns.
    ''' </summary>
    Private Function fGetListFilter() As String
        Dim mStr As String = ""
        If chkWo.Checked = True Then mStr &= " and WoNo=N'" & fSqlText(txtWo.Text.Trim) & "'"
        If chkModelNo.Checked = True Then mStr &= " and WoModelNo like N'%" & fSqlText(txtModelNo.Text.Trim) & "%'"
        If chkCustomerNo.Checked = True Then mStr &= " and WoCustomerNo like N'%" & fSqlText(txtCustomerNo.Text.Trim) & "%'"
        If chkPkg.Checked = True Then mStr &= " and BarcodePkgNo like N'%" & fSqlText(txtPkg.Text.Trim) & "%'"
        Return mStr
    End Function

    Private Sub fFindList(ByVal blnInit As Boolean)
        Dim mStr As String = "     WoNo N'工單編號',(WoCustomerNo+' '+WoCustomerName) N'客戶',WoCustomerPO N'客戶PO',     WoModelNo N'機種',WoCount N'生產數量',BarcodePkgNo N'箱號',Barcode N'條碼編號',     (MachineLineNo+' '+MachineLineName) N'線別',(MachineNo+' '+MachineName) N'機台',     UserName N'作業員',BarcodeTime N'過帳時間'" & _
                             " from dbo.V_PkgBarcodeList where 1=1 "
        If blnInit = True Then
            mStr = "select top 0 " & mStr
        Else
            mStr = "select " & mStr & fGetListFilter() & " order by WoCustomerNo,WoNo,WoModelNo,BarcodePkgNo,Barcode"
        End If
        dgvList.Tag = tbpList.Text.Trim
        fSetDataGridViewDataSource(mStr, dgvList)
    End Sub
    '清除界面資料
    Protected Overrides Sub fBaseClearItems()
        ' Resets to the default state, with only the work order condition ticked, then reloads
        ' both grids empty.
        chkWo.Checked = True : chkPkg.Checked = False : chkModelNo.Checked = False : chkCustomerNo.Checked = False
        txtWo.Text = "" : txtPkg.Text = "" : txtModelNo.Text = "" : txtCustomerNo.Text = "" : fSetDgvHeadItems()
    End Sub
    '初始化工具欄
    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        ' The base toolbar is set up first, then adding is turned off while search and export stay
        ' on.
        tlAddNew.Enabled = False : tlSearch.Enabled = True : tlExport.Enabled = True
    End Sub

    Protected Overrides Sub fBasetlSearchClick()
        ' The old message is cleared before validation, so only the current outcome is shown.
        sbInfo.Text = ""
        If fBlnFind() = True Then fFindData()
    End Sub

    Protected Overrides Sub fBasetlExportClick()
        ' mDgv(1) has two slots, 0 and 1, so the box grid and barcode grid are passed together in
        ' that order.
        Dim mDgv(1) As DataGridView : mDgv(0) = dgvPkg : mDgv(1) = dgvList : fSysSet.gExportDataGridViewToExcel(mDgv, True)
    End Sub

    Protected Overrides Sub tlExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub txtWo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWo.Enter, txtCustomerNo.Enter, txtModelNo.Enter, txtPkg.Enter
        Try
            ' Uses late binding on sender, and the empty Catch ignores any control without these
            ' members.
            sender.backcolor = clsPublic.gColor.GotColor : sender.SelectionStart = 0 : sender.SelectionLength = sender.Text.Length
        Catch ex As Exception : End Try
    End Sub

    Private Sub txtWo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWo.KeyDown, txtCustomerNo.KeyDown, txtModelNo.KeyDown, txtPkg.KeyDown
        ' F3 acts like clicking the find button that matches the focused box's Name. Other keys
        ' pass through untouched.
        Select Case e.KeyCode
            Case Keys.F3
                Select Case sender.name
                    Case "txtWo" : Call btnFindWo_Click(sender, e)
                    Case "txtCustomerNo" : Call btnFindCustomerNo_Click(sender, e)
                    Case "txtModelNo" : Call btnFindModelNo_Click(sender, e)
                    Case "txtPkg" : Call btnFindPkg_Click(sender, e)
                End Select
        End Select
    End Sub

    Private Sub txtWo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWo.Leave, txtCustomerNo.Leave, txtModelNo.Leave, txtPkg.Leave
        sender.backcolor = clsPublic.gColor.LostColor
    End Sub

    Private Sub dgvPkg_RowPostPaint(ByVal sender As Object, _
          ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) _
          Handles dgvList.RowPostPaint, dgvPkg.RowPostPaint
        Try
            ' Row numbers are drawn 1-based and right-aligned in the row header, kept 4 pixels in
            ' from its edge. RowIndex 0 shows "1".
            Dim fRectangle As New Rectangle(e.RowBounds.Location.X, e.RowBounds.Location.Y, sender.RowHeadersWidth - 4, e.RowBounds.Height)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString, _
                sender.RowHeadersDefaultCellStyle.Font, fRectangle, sender.RowHeadersDefaultCellStyle.ForeColor, _
                TextFormatFlags.VerticalCenter Or TextFormatFlags.Right)
        Catch ex As Exception : End Try
    End Sub

    Private Sub btnFindWo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindWo.Click
        ' Each find button sends the trimmed current text to its lookup and replaces the box text
        ' with whatever comes back.
        txtWo.Text = fSysLoad.gFindWoNo(txtWo.Text.Trim)
    End Sub

    Private Sub btnFindModelNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindModelNo.Click
        txtModelNo.Text = fSysLoad.gFindModelNo(txtModelNo.Text.Trim)
    End Sub

    Private Sub btnFindCustomerNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindCustomerNo.Click
        txtCustomerNo.Text = fSysLoad.gFindCustomerNo(txtCustomerNo.Text.Trim)
    End Sub

    Private Sub btnFindPkg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindPkg.Click
        txtPkg.Text = fSysLoad.gFindPkgNo(txtPkg.Text.Trim)
    End Sub

    Private Sub L005_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Places each find button against its text box when the form loads.
        fSysSet.gSetFindButtonSizeLocation(txtCustomerNo, btnFindCustomerNo)
        fSysSet.gSetFindButtonSizeLocation(txtModelNo, btnFindModelNo)
        fSysSet.gSetFindButtonSizeLocation(txtPkg, btnFindPkg)
        fSysSet.gSetFindButtonSizeLocation(txtWo, btnFindWo)
    End Sub

End Class
