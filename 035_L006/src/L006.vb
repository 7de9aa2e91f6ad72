' Provides a two-tab query form over two database views, one for the change history that links
' rework barcodes to their original work orders and one for rework records. For each tab, a
' validator checks the ticked criteria, a filter builder turns them into extra SQL conditions, and
' a find routine puts together the SELECT statement. That statement goes through
' fSetDataGridViewDataSource into the tab's grid. A search always resets the active grid to an
' empty result with headers first, then runs the real query only when validation passes. The
' clear, export, refresh and field-lookup handlers work on the same checkboxes, text boxes and
' grids.
Option Explicit On
Public Class L006
    Private fSysSet As New sysPublic.clsPublic
    Private fSysLoad As New sysPublic.clsLoadDataItems
    ''' <summary>
    ''' Detaches the old source before running the query, so a failed query leaves the grid empty
    ''' rather than showing stale rows. Errors are rethrown to the caller, where fBasetlSearchClick
    ''' shows the message in the status bar.
    ''' </summary>
    Private Sub fSetDataGridViewDataSource(ByVal mSql As String, _
                                           ByVal dgvResult As DataGridView)
        Dim dtTmp As New DataTable
        Try
            dgvResult.DataSource = Nothing
            fSysSet.gExecuteDT(mSql, dtTmp)
            dgvResult.DataSource = dtTmp
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Runs both find routines in header-only mode, so each grid shows its column captions but no
    ''' rows. Any exception here is swallowed, so clearing the form never fails on a query error.
    ''' </summary>
    Private Sub fSetDgvHeadItems()
        Try
            fFindChange(True)
            fFindReWork(True)
        Catch ex As Exception

        End Try
    End Sub

#Region " 查詢更動履歷表 "
    ''' <summary>
    ''' Validates the change-history criteria in a fixed order and stops at the first problem. It
    ''' writes a prompt to sbInfo and moves focus to the offending control. A ticked criterion with
    ''' a blank value fails, and so does having no criterion ticked at all.
    ''' </summary>
    Private Function fBlnFindChange() As Boolean
        If chkChangeReWo.Checked And txtChangeReWo.Text.Trim = "" Then
            sbInfo.Text = "請輸入" + chkChangeReWo.Text.Trim + "!"
            txtChangeReWo.Focus()
            Return False
        End If
        If chkChangeWo.Checked And txtChangeWo.Text.Trim = "" Then
            sbInfo.Text = "請輸入" + chkChangeWo.Text.Trim + "!"
            txtChangeWo.Focus()
            Return False
        End If
        If chkChangeOp.Checked And txtChangeOp.Text.Trim = "" Then
            sbInfo.Text = "請輸入" + chkChangeOp.Text.Trim + "!"
            txtChangeOp.Focus()
            Return False
        End If
        If chkChangeTime.Checked And _
            Format(dtChangeBegin.Value, "yyyy-MM-dd HH:mm:ss") > _
            Format(dtChangeEnd.Value, "yyy-MM-dd HH:mm:ss") Then
            sbInfo.Text = "開始時間不能大於結束時間!"
            dtChangeBegin.Focus()
            Return False
        End If
        If chkChangeOp.Checked = False And chkChangeReWo.Checked = False _
            And chkChangeTime.Checked = False And chkChangeWo.Checked = False Then
            sbInfo.Text = "請選擇查詢條件!"
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Each ticked criterion adds one " and ..." clause, so the result can be appended directly
    ''' after "where 1=1". Single quotes are doubled so the typed text stays inside its N'' literal.
    ''' The operator criterion uses LIKE with % on both sides, so it matches partial user numbers.
    ''' </summary>
    Private Function fGetChangeFilter() As String
        Dim mStr As String = ""
        If chkChangeReWo.Checked Then
            mStr = mStr + " and ReWoNo=N'" + txtChangeReWo.Text.Trim.Replace("'", "''") + "'"
        End If
        If chkChangeWo.Checked Then
            mStr = mStr + " and WoNo = N'" + txtChangeWo.Text.Trim.Replace("'", "''") + "'"
        End If
        If chkChangeOp.Checked Then
            mStr = mStr + " and CreateUserNo like N'%" + txtChangeOp.Text.Trim.Replace("'", "''") + "%'"
        End If
        ' The range is inclusive at both ends. For example, begin at midnight and end at 23:59:59
        ' on the same day gives CreateDateTime>=N'<day> 00:00:00' and CreateDateTime<=N'<day>
        ' 23:59:59'.
        If chkChangeTime.Checked Then
            mStr = mStr + " and CreateDateTime>=N'" + _
                Format(dtChangeBegin.Value, "yyyy-MM-dd HH:mm:ss") + _
                "'  and CreateDateTime<=N'" + _
                Format(dtChangeEnd.Value, "yyyy-MM-dd HH:mm:ss") + "'"
        End If
        Return mStr
    End Function
    ''' <summary>
    ''' The column list is shared by both modes, and each column gets a Unicode caption alias. Only
    ''' the prefix and tail differ between the modes.
    ''' </summary>
    Private Sub fFindChange(ByVal blnInit As Boolean)
        Dim mSql As String
        mSql = "     ReWoNo N'重工工單',(ReWoCustomerNo+' '+ReWoCustomerName) N'重工客戶',ReWoModelNo N'重工機種', " + _
               "    ReBarcode N'重工條碼',WoNo N'原工單',(WoCustomerNo+' '+WoCustomerName) N'原客戶', " + _
               "    WoModelNo N'原機種',WoBarcode N'原條碼',CreateUserName N'作業員',CreateDateTime N'時間' " + _
               "from dbo.v_t47 where 1=1 "
        ' "select top 0" returns the column schema with no rows. The grid then shows the headers
        ' without touching any data.
        If blnInit Then
            mSql = "select top 0 " + mSql
        Else
            ' With criteria, the result is ordered by rework order, rework barcode, original order
            ' and original barcode.
            mSql = "select " + mSql + fGetChangeFilter() + _
                   " order by ReWoNo,ReBarcode,WoNo,WoBarcode"
        End If
        ' The grid's Tag receives the tab caption each time the grid is reloaded.
        dgvChange.Tag = tbpChange.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvChange)
    End Sub
#End Region

#Region "查詢重工表"
    ''' <summary>
    ''' Applies the same validation pattern to the rework tab. The two route criteria are checked
    ''' against the combo box text, while the filter uses the selected value.
    ''' </summary>
    Private Function fBlnFindReWork() As Boolean
        If chkReWo.Checked And txtReWo.Text.Trim = "" Then
            sbInfo.Text = "請輸入" + chkReWo.Text.Trim + "!"
            txtReWo.Focus()
            Return False
        End If
        If chkReOp.Checked And txtReOp.Text.Trim = "" Then
            sbInfo.Text = "請輸入" + chkReOp.Text.Trim + "!"
            txtReOp.Focus()
            Return False
        End If
        If chkReOldRoute.Checked And cboReOldRoute.Text.Trim = "" Then
            sbInfo.Text = "請選擇" + chkReOldRoute.Text.Trim + "!"
            cboReOldRoute.Focus()
            Return False
        End If
        If chkReNewRoute.Checked And cboReNewRoute.Text.Trim = "" Then
            sbInfo.Text = "請選擇" + chkReNewRoute.Text.Trim + "!"
            cboReNewRoute.Focus()
            Return False
        End If
        If chkReTime.Checked And _
            Format(dtReBegin.Value, "yyyy-MM-dd HH:mm:ss") > _
            Format(dtReEnd.Value, "yyy-MM-dd HH:mm:ss") Then
            sbInfo.Text = "開始時間不能大於結束時間!"
            dtReBegin.Focus()
            Return False
        End If
        If chkReNewRoute.Checked = False And chkReOldRoute.Checked = False _
            And chkReOp.Checked = False And chkReTime.Checked = False _
            And chkReWo.Checked = False Then
            sbInfo.Text = "請選擇查詢條件!"
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Unlike the text criteria, the route criteria take SelectedValue. Concatenating it with ""
    ''' turns a Nothing value into an empty string before the quotes are doubled.
    ''' </summary>
    Private Function fGetReWorkFilter() As String
        Dim mStr As String = ""
        If chkReWo.Checked Then
            mStr = mStr + " and WoNo=N'" + txtReWo.Text.Trim.Replace("'", "''") + "'"
        End If
        If chkReNewRoute.Checked Then
            mStr = mStr & " and ReturnRouteNo=N'" & Replace(cboReNewRoute.SelectedValue & "", "'", "''") & "'"
        End If
        If chkReOp.Checked Then
            mStr = mStr + " and ReWorkCrtUserNo like N'%" + txtReOp.Text.Trim.Replace("'", "''") + "%'"
        End If
        If chkReOldRoute.Checked Then
            mStr = mStr & " and CurrentRouteNo=N'" & Replace(cboReOldRoute.SelectedValue & "", "'", "''") & "'"
        End If
        If chkReTime.Checked Then
            mStr = mStr + " and ReWorkCrtTime>=N'" + _
                Format(dtReBegin.Value, "yyyy-MM-dd HH:mm:ss") + _
                "'  and ReWorkCrtTime<=N'" + _
                Format(dtReEnd.Value, "yyyy-MM-dd HH:mm:ss") + "'"
        End If
        Return mStr
    End Function
    ''' <summary>
    ''' Selects from the rework view with the same header-only versus filtered switch as
    ''' fFindChange. Filtered results are ordered by work order, barcode and current route.
    ''' </summary>
    Private Sub fFindReWork(ByVal blnInit As Boolean)
        Dim mSql As String
        mSql = "     WoNo N'工單編號',(WoCustomerNo+' '+WoCustomerName) N'客戶',WoModelNo N'機種', " + _
               "    Barcode N'條碼編號',CurrentRouteDes N'原工藝別',ReturnRouteDes N'返回工藝別', " + _
               "    ReWorkRemark N'重工說明',ReWorkCrtUserName N'作業員',ReWorkCrtTime N'時間' " + _
               "from dbo.v_t48 where 1=1 "
        If blnInit Then
            mSql = "select top 0 " + mSql
        Else
            mSql = "select " + mSql + fGetReWorkFilter() + _
                   " order by WoNo,Barcode,CurrentRouteNo"
        End If
        dgvReWork.Tag = tbpReWork.Text.Trim
        fSetDataGridViewDataSource(mSql, dgvReWork)
    End Sub
#End Region

#Region " 清除所有選項 "
    ''' <summary>
    ''' Restores the default form state. Only the two time-range boxes stay ticked, and their ranges
    ''' cover the whole of today. Both grids are then reset to headers only.
    ''' </summary>
    Protected Overrides Sub fBaseClearItems()
        chkReOp.Checked = False
        chkReWo.Checked = False
        chkReOldRoute.Checked = False
        chkReNewRoute.Checked = False
        chkReTime.Checked = True
        chkChangeOp.Checked = False
        chkChangeWo.Checked = False
        chkChangeReWo.Checked = False
        chkChangeTime.Checked = True
        txtChangeOp.Text = ""
        txtChangeWo.Text = ""
        txtChangeReWo.Text = ""
        txtReOp.Text = ""
        txtReWo.Text = ""
        ' Building the value from today's date plus a fixed time of day pins the range to 00:00:00
        ' through 23:59:59.
        dtReBegin.Value = CDate(Format(Today, "yyyy-MM-dd") + " 00:00:00")
        dtReEnd.Value = CDate(Format(Today, "yyyy-MM-dd") + " 23:59:59")
        dtChangeBegin.Value = CDate(Format(Today, "yyyy-MM-dd") + " 00:00:00")
        dtChangeEnd.Value = CDate(Format(Today, "yyyy-MM-dd") + " 23:59:59")
        fSetDgvHeadItems()
    End Sub
#End Region

#Region "ToolBar 事件"
    ''' <summary>
    ''' Keeps the base toolbar setup, then disables Add New because this form only queries and
    ''' exports.
    ''' </summary>
    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()

        tlAddNew.Enabled = False
        tlSearch.Enabled = True
        tlExport.Enabled = True
    End Sub
    ''' <summary>
    ''' The tab index picks which query runs. Index 0 is the change history and index 1 is rework;
    ''' any other index does nothing.
    ''' </summary>
    Protected Overrides Sub fBasetlSearchClick()
        sbInfo.Text = ""
        Try
            Select Case tbResult.SelectedIndex
                Case 0  '查詢更動履歷
                    ' The grid is reset before validation. If validation fails, the previous
                    ' results disappear and only the prompt remains.
                    fFindChange(True)
                    If fBlnFindChange() Then
                        fFindChange(False)
                    End If
                Case 1  '查詢重工表
                    fFindReWork(True)
                    If fBlnFindReWork() Then
                        fFindReWork(False)
                    End If
            End Select
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub
    ''' <summary>
    ''' Passes both grids to the export together, whichever tab is active.
    ''' </summary>
    Protected Overrides Sub fBasetlExportClick()
        Dim dgvTemp(1) As DataGridView
        dgvTemp(0) = dgvChange
        dgvTemp(1) = dgvReWork
        fSysSet.gExportDataGridViewToExcel(dgvTemp, True)
    End Sub
    ''' <summary>
    ''' After the base refresh, both route combo boxes are reloaded so new routes become selectable.
    ''' </summary>
    Protected Overrides Sub tlRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)
        fSysLoad.gLoadProcessData(cboReOldRoute, True)
        fSysLoad.gLoadProcessData(cboReNewRoute, True)
    End Sub
    Protected Overrides Sub tlExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
#End Region

#Region "dgvChange_RowPostPaint"
    ''' <summary>
    ''' Draws a 1-based row number in the row header of either grid, so RowIndex 0 shows "1". The
    ''' text is right-aligned and vertically centred in a box 4 pixels narrower than the header.
    ''' sender is late-bound and reads the header width and style of whichever grid raised the
    ''' event. Drawing errors are ignored.
    ''' </summary>
    Private Sub dgvChange_RowPostPaint(ByVal sender As Object, _
                                       ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) _
                                       Handles dgvChange.RowPostPaint, _
                                               dgvReWork.RowPostPaint
        Try
            Dim rectTemp As New Rectangle(e.RowBounds.Location.X, _
                                         e.RowBounds.Location.Y, _
                                         sender.RowHeadersWidth - 4, _
                                         e.RowBounds.Height)
            TextRenderer.DrawText(e.Graphics, _
                                  (e.RowIndex + 1).ToString(), _
                                  sender.RowHeadersDefaultCellStyle.Font, _
                                  rectTemp, _
                                  sender.RowHeadersDefaultCellStyle.ForeColor, _
                                  TextFormatFlags.VerticalCenter Or TextFormatFlags.Right)
        Catch ex As Exception

        End Try

    End Sub
#End Region

#Region "Any Control Event"
    ''' <summary>
    ''' Highlights the field that gains focus and selects all its text, so typing replaces the old
    ''' value. The members are late-bound on sender because the handler serves both text boxes and
    ''' combo boxes.
    ''' </summary>
    Private Sub txtChangeReWo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        cboReNewRoute.Enter, _
        cboReOldRoute.Enter, _
        txtChangeOp.Enter, _
        txtChangeReWo.Enter, _
        txtChangeWo.Enter, _
        txtReOp.Enter, _
        txtReWo.Enter
        Try
            sender.backcolor = sysPublic.clsPublic.gColor.GotColor
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' F3 in a work-order or operator field opens the matching lookup, seeded with the current
    ''' trimmed text. The field is set to whatever the lookup returns. Other keys are ignored.
    ''' </summary>
    Private Sub txtChangeReWo_KeyDown(ByVal sender As Object, _
                                             ByVal e As System.Windows.Forms.KeyEventArgs) _
                                      Handles _
        txtChangeOp.KeyDown, _
        txtChangeReWo.KeyDown, txtChangeWo.KeyDown, txtReOp.KeyDown, txtReWo.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                ' The branch depends on the control's Name string, so renaming a control in the
                ' designer stops its lookup without any error.
                Select Case sender.name
                    Case "txtChangeReWo"
                        txtChangeReWo.Text = _
                            fSysLoad.gFindWoNo(txtChangeReWo.Text.Trim)
                    Case "txtChangeWo"
                        txtChangeWo.Text = _
                            fSysLoad.gFindWoNo(txtChangeWo.Text.Trim)
                    Case "txtChangeOp"
                        txtChangeOp.Text = _
                            fSysLoad.gFindUserNo(txtChangeOp.Text.Trim)
                    Case "txtReWo"
                        txtReWo.Text = _
                            fSysLoad.gFindWoNo(txtReWo.Text.Trim)
                    Case "txtReOp"
                        txtReOp.Text = _
                            fSysLoad.gFindUserNo(txtReOp.Text.Trim)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Restores the unfocused colour that the Enter handler replaced.
    ''' </summary>
    Private Sub txtChangeReWo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        cboReNewRoute.Leave, _
        cboReOldRoute.Leave, _
        txtChangeOp.Leave, _
        txtChangeReWo.Leave, _
        txtChangeWo.Leave, _
        txtReOp.Leave, _
        txtReWo.Leave
        sender.backcolor = sysPublic.clsPublic.gColor.LostColor
    End Sub
    ''' <summary>
    ''' The lookup buttons mirror the F3 key, dispatching on the button name to fill the text box it
    ''' belongs to.
    ''' </summary>
    Private Sub btnFindChangeReWo_Click(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles btnFindChangeReWo.Click, _
                                                                             btnFindChangeWo.Click, _
                                                                             btnFindReWo.Click
        Select Case sender.name
            Case "btnFindChangeReWo"
                txtChangeReWo.Text = fSysLoad.gFindWoNo(txtChangeReWo.Text.Trim)
            Case "btnFindChangeWo"
                txtChangeWo.Text = fSysLoad.gFindWoNo(txtChangeWo.Text.Trim)
            Case "btnFindReWo"
                txtReWo.Text = fSysLoad.gFindWoNo(txtReWo.Text.Trim)
        End Select
    End Sub
    Private Sub btnFindChangeOp_Click(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) Handles btnFindChangeOp.Click, _
                                                                           btnFindReOp.Click
        Select Case sender.name
            Case "btnFindChangeOp"
                txtChangeOp.Text = fSysLoad.gFindUserNo(txtChangeOp.Text.Trim)
            Case "btnFindReOp"
                txtReOp.Text = fSysLoad.gFindUserNo(txtReOp.Text.Trim)
        End Select
    End Sub

    ''' <summary>
    ''' Each lookup button is sized and positioned against its text box when the form loads.
    ''' </summary>
    Private Sub L006_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        fSysSet.gSetFindButtonSizeLocation(txtChangeOp, btnFindChangeOp)
        fSysSet.gSetFindButtonSizeLocation(txtChangeReWo, btnFindChangeReWo)
        fSysSet.gSetFindButtonSizeLocation(txtChangeWo, btnFindChangeWo)
        fSysSet.gSetFindButtonSizeLocation(txtReOp, btnFindReOp)
        fSysSet.gSetFindButtonSizeLocation(txtReWo, btnFindReWo)
    End Sub
#End Region

End Class
