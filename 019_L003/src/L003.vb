' Repair-record query screen built on the shared base form: the user ticks filter check boxes and
' fills their fields, and the toolbar search first validates them in fBlnFind. It then builds a
' SQL SELECT over V_T44 in fGetSql and hands it to a shared list window through fFindData. Refresh
' reloads the three drop-downs, and lookup buttons or F3 in a text box fill a field from a pick
' list. Enter and Leave handlers recolour whichever input has focus.
Imports sysPublic
''' <summary>
''' L003 維修資料查詢
''' </summary>
Public Class L003
    Inherits sysPublic.frmBaseForm

    ''' <summary>
    ''' Shared helper used here to show the query result window and to place each lookup button
    ''' beside its text box.
    ''' </summary>
    Dim fSysSet As New clsPublic '系統類
    ''' <summary>
    ''' Shared loader used here to fill the route and repair-state drop-downs and to run the lookup
    ''' dialogs.
    ''' </summary>
    Dim fSysLoad As New clsLoadDataItems '系統類

#Region "內部方法"
    ''' <summary>
    ''' 將值轉為可放入SQL字串的文字
    ''' </summary>
    Private Function fSqlText(ByVal sValue As Object) As String
        ' Concatenating with "" turns Nothing into an empty string before conversion, and each
        ' single quote is doubled so the value stays inside the N'...' literal, e.g. O'Neil
        ' becomes O''Neil.
        Return CStr(sValue & "").Replace("'", "''")
    End Function

    ''' <summary>
    ''' 獲取約束條件語句
    ''' </summary>
    Private Function fGetSql() As String
        ' The column aliases become the grid headers, and WHERE 1=1 lets every optional filter
        ' below be appended with a leading " and" whatever the combination of ticked boxes.
        Dim sGetSql As String = "SELECT RepairNo N'維修單號',Barcode N'條碼編號',WoNo N'工單編號',WoModelNo N'機種',(MachineLineNo+' '+MachineLineName) N'NG線別',(MachineNo+' '+MachineName) N'NG機台',(CurrentRouteNo+' '+CurrentRouteName) N'NG工藝別',UserName N'NG作業員',BarcodeTime N'NG時間',(BadCode+' '+BadName) N'不良內容',RepairLocation N'不良位置',RepairPN N'更換料號',RepairDesc N'維修說明',RepairStateDesc N'維修狀態',(ReturnRouteNo+' '+ReturnRouteName) N'返回工藝別',RepairUserName N'維修員',RepairTime N'維修時間' FROM V_T44 WHERE 1=1 "
        '000-0901
        If chkNo.Checked = True Then
            ' Text filters use LIKE with % on both sides, so any part of the number matches, e.g.
            ' 0012 finds R00123.
            sGetSql = sGetSql & " and RepairNo like N'%" & fSqlText(txtNo.Text.Trim) & "%'"
        End If
        If chkIsn.Checked = True Then
            sGetSql = sGetSql & " and Barcode like N'%" & fSqlText(txtIsn.Text.Trim) & "%'"
        End If
        If chkWo.Checked = True Then
            sGetSql = sGetSql & " and WoNo like N'%" & fSqlText(txtWo.Text.Trim) & "%'"
        End If
        If chkRepairOp.Checked = True Then
            sGetSql = sGetSql & " and RepairUserNo like N'%" & fSqlText(txtRepairOp.Text.Trim) & "%'"
        End If
        If chkNgRoute.Checked = True Then
            ' The route filters use an exact match on the drop-down's SelectedValue, while the
            ' repair-state filter below compares its displayed Text against RepairStateDesc.
            sGetSql = sGetSql & " and CurrentRouteNo= N'" & fSqlText(cboNgRoute.SelectedValue) & "'"
        End If
        If chkReturnRoute.Checked = True Then
            sGetSql = sGetSql & " and ReturnRouteNo=N'" & fSqlText(cboReturnRoute.SelectedValue) & "'"
        End If
        If chkRepairState.Checked = True Then
            sGetSql = sGetSql & " and RepairStateDesc=N'" & fSqlText(cboRepairState.Text) & "'"
        End If
        If chkNgNo.Checked = True Then
            sGetSql = sGetSql & " and BadCode like N'%" & fSqlText(txtNgNo.Text.Trim) & "%'"
        End If
        If chkNgStation.Checked = True Then
            sGetSql = sGetSql & " and RepairLocation like N'%" & fSqlText(txtNgStation.Text.Trim) & "%'"
        End If
        If chkPN.Checked = True Then
            sGetSql = sGetSql & " and RepairPN like N'%" & fSqlText(txtPN.Text.Trim) & "%'"
        End If
        If chkTime.Checked = True Then
            ' The range is inclusive at both ends and formatted to the second, so the defaults set
            ' in fBaseClearItems (00:00:00 to 23:59:59 today) cover the whole of today.
            sGetSql = sGetSql & " and RepairTime>=N'" & Format(dtBegin.Value, "yyyy-MM-dd HH:mm:ss") & "'  and RepairTime<=N'" & Format(dtEnd.Value, "yyyy-MM-dd HH:mm:ss") & "'"
        End If
        '000-0902
        '000-0905
        If chkLine.Checked = True Then
            sGetSql = sGetSql & " and MachineLineNo like N'%" & fSqlText(txtLine.Text.Trim) & "%'"
        End If
        If ChkMachine.Checked = True Then
            sGetSql = sGetSql & " and MachineNo like N'%" & fSqlText(txtMachine.Text.Trim) & "%'"
        End If
        ' Sorting by RepairNo then BadCode keeps every defect line of one repair order together.
        Return sGetSql & " ORDER BY RepairNo,BadCode"
    End Function

    ''' <summary>
    ''' 查找資料
    ''' </summary>
    Private Sub fFindData()
        Try
            ' The wait cursor is reset in Finally, so it is restored even when the query or the
            ' list window throws.
            Me.Cursor = Cursors.WaitCursor
            Dim sSql As String = fGetSql()
            ' The window title is the form caption plus a detail suffix, and the built SQL is
            ' passed as is for the helper to run and display.
            fSysSet.gShowFormsDataList(Me.Text & "-資料明細", sSql)
        Catch ex As Exception
            ' Any failure is shown only in the status bar and is not rethrown.
            sbInfo.Text = ex.Message
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 查找
    ''' </summary>
    Private Function fBlnFind() As Boolean
        '100-0901維修單號
        If chkNo.Checked = True And txtNo.Text.Trim = "" Then
            ' Checks run in a fixed order and stop at the first ticked filter with an empty field,
            ' naming that filter from its check box caption and focusing its input.
            sbInfo.Text = "請輸入" & chkNo.Text.Trim & "!"
            txtNo.Focus()
            Return False
        End If
        '100-0903條碼編號
        If chkIsn.Checked = True And txtIsn.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkIsn.Text.Trim & "!"
            txtIsn.Focus()
            Return False
        End If
        '100-0904工單編號
        If chkWo.Checked = True And txtWo.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkWo.Text.Trim & "!"
            txtWo.Focus()
            Return False
        End If

        '100-0908維修員編號
        If chkRepairOp.Checked = True And txtRepairOp.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkRepairOp.Text.Trim & "!"
            txtRepairOp.Focus()
            Return False
        End If

        '100-0910NG工藝別
        If chkNgRoute.Checked = True And cboNgRoute.Text.Trim = "" Then
            ' Drop-downs are checked on their Text, so an empty selection is caught before fGetSql
            ' reads SelectedValue.
            sbInfo.Text = "請輸入" & chkNgRoute.Text.Trim & "!"
            cboNgRoute.Focus()
            Return False
        End If

        '100-0927返回工藝
        If chkReturnRoute.Checked = True And cboReturnRoute.Text.Trim = "" Then
            sbInfo.Text = "請選擇" & chkReturnRoute.Text.Trim & "!"
            cboReturnRoute.Focus()
            Return False
        End If
        '100-0911維修狀態
        If chkRepairState.Checked = True And cboRepairState.Text.Trim = "" Then
            sbInfo.Text = "請選擇" & chkRepairState.Text.Trim & "!"
            cboRepairState.Focus()
            Return False
        End If

        '100-0913不良代碼
        If chkNgNo.Checked = True And txtNgNo.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkNgNo.Text.Trim & "!"
            txtNgNo.Focus()
            Return False
        End If

        '100-0914不良位置
        If chkNgStation.Checked = True And txtNgStation.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkNgStation.Text.Trim & "!"
            txtNgStation.Focus()
            Return False
        End If

        '100-0915更換料號
        If chkPN.Checked = True And txtPN.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkPN.Text.Trim & "!"
            txtPN.Focus()
            Return False
        End If

        ' The time check only runs when the time filter is ticked and compares the two pickers as
        ' formatted text.
        If chkTime.Checked = True And Format(dtBegin.Value, "yyyy-MM-dd HH:mm:ss") > Format(dtEnd.Value, "yyy-MM-dd HH:mm:ss") Then
            sbInfo.Text = "開始時間不能大於結束時間!"
            dtBegin.Focus()
            Return False
        End If
        '000-0902
        If chkLine.Checked = True And txtLine.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkLine.Text.Trim & "!"
            txtLine.Focus()
            Return False
        End If
        '000-0902
        If ChkMachine.Checked = True And txtMachine.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & ChkMachine.Text.Trim & "!"
            txtMachine.Focus()
            Return False
        End If
        ' Reached only when no ticked filter is left blank, which lets fBasetlSearchClick go on to
        ' the query.
        Return True
    End Function

#End Region

#Region "保護方法"
    Protected Overrides Sub fBaseClearItems()
        ' Every filter is switched off except the time range, so a search straight after clearing
        ' returns only today's repairs.
        chkNo.Checked = False
        chkIsn.Checked = False
        chkWo.Checked = False
        chkRepairOp.Checked = False
        chkNgRoute.Checked = False
        chkReturnRoute.Checked = False
        chkRepairState.Checked = False
        chkNgNo.Checked = False
        chkNgStation.Checked = False
        chkPN.Checked = False
        chkLine.Checked = False
        ChkMachine.Checked = False
        chkTime.Checked = True
        txtNo.Text = ""
        txtIsn.Text = ""
        txtWo.Text = ""
        txtRepairOp.Text = ""
        cboNgRoute.Text = ""
        cboReturnRoute.Text = ""
        cboRepairState.Text = ""
        txtNgNo.Text = ""
        txtNgStation.Text = ""
        txtPN.Text = ""
        txtLine.Text = ""
        txtMachine.Text = ""
        ' Formatting Today and appending a fixed time pins the pickers to the start and end of the
        ' current day.
        dtBegin.Value = CDate(Format(Today, "yyyy-MM-dd") & " 00:00:00")
        dtEnd.Value = CDate(Format(Today, "yyyy-MM-dd") & " 23:59:59")
    End Sub

    Protected Overrides Sub fBaseInitToolBar()
        ' Base toolbar setup runs first, then this form switches off adding and keeps search on,
        ' since it only queries.
        MyBase.fBaseInitToolBar()
        tlAddNew.Enabled = False
        tlSearch.Enabled = True
    End Sub
#End Region

#Region "自定義事件"
    Protected Overrides Sub fBasetlSearchClick()
        ' The status bar is cleared first so a message from an earlier failed search does not
        ' linger after a valid one.
        sbInfo.Text = ""
        If fBlnFind() = False Then Exit Sub
        '查詢數據
        fFindData()
    End Sub
    Protected Overrides Sub tlRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The base refresh runs before the three drop-downs are reloaded.
        MyBase.tlRefresh_Click(sender, e)
        fSysLoad.gLoadProcessData(cboNgRoute, True)
        fSysLoad.gLoadProcessData(cboReturnRoute, True)
        fSysLoad.gLoadRepairState(cboRepairState)
    End Sub
    Protected Overrides Sub tlExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub txtNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNo.Enter, txtIsn.Enter, txtWo.Enter, txtRepairOp.Enter, txtNgNo.Enter, txtLine.Enter, txtMachine.Enter, txtNgStation.Enter, txtPN.Enter, cboNgRoute.Enter, cboReturnRoute.Enter, cboRepairState.Enter
        Try
            ' Sender is late-bound as Object, so BackColor and selection are resolved at run time
            ' for both text boxes and combo boxes. The empty Catch ignores any control that lacks
            ' one of them.
            sender.backcolor = sysPublic.clsPublic.gColor.GotColor
            ' Selecting the whole text means typing on entry replaces the old value instead of
            ' appending to it.
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception

        End Try
    End Sub
    Private Sub txtNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNo.KeyDown, txtWo.KeyDown, txtRepairOp.KeyDown, txtNgNo.KeyDown, txtLine.KeyDown, txtMachine.KeyDown, txtPN.KeyDown
        ' Only F3 is handled, and only for the seven boxes that have a lookup button. The barcode
        ' and defect-location boxes are not wired here.
        Select Case e.KeyCode
            Case Keys.F3
                ' Dispatch goes by control name, so renaming one of these text boxes silently
                ' disables its F3 lookup.
                Select Case sender.name
                    Case "txtNo"
                        btnFindNo_Click(sender, e)
                    Case "txtWo"
                        btnFindWo_Click(sender, e)
                    Case "txtRepairOp"
                        btnFindRepairOp_Click(sender, e)
                    Case "txtLine"
                        btnFindLine_Click(sender, e)
                    Case "txtMachine"
                        btnFindMachine_Click(sender, e)
                    Case "txtNgNo"
                        btnFindNgNo_Click(sender, e)
                    Case "txtPN"
                        btnFindPN_Click(sender, e)
                End Select
        End Select
    End Sub
    Private Sub txtNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNo.Leave, txtIsn.Leave, txtWo.Leave, txtRepairOp.Leave, txtNgNo.Leave, txtLine.Leave, txtMachine.Leave, txtNgStation.Leave, txtPN.Leave, cboNgRoute.Leave, cboReturnRoute.Leave, cboRepairState.Leave
        ' Restores the colour set on Enter. It is wired to the same twelve inputs as the Enter
        ' handler.
        sender.backcolor = sysPublic.clsPublic.gColor.LostColor
    End Sub
    Private Sub btnFindNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindNo.Click
        ' The trimmed current text is passed as the starting point for the lookup, and whatever it
        ' returns replaces the box contents.
        txtNo.Text = fSysLoad.gFindRepairNo(txtNo.Text.Trim)
    End Sub
    Private Sub btnFindWo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindWo.Click
        txtWo.Text = fSysLoad.gFindWoNo(txtWo.Text.Trim)
    End Sub
    Private Sub btnFindRepairOp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindRepairOp.Click
        txtRepairOp.Text = fSysLoad.gFindUserNo(txtRepairOp.Text.Trim)
    End Sub
    Private Sub btnFindNgNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindNgNo.Click
        txtNgNo.Text = fSysLoad.gFindBadcode(txtNgNo.Text.Trim)
    End Sub
    Private Sub btnFindPN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindPN.Click
        txtPN.Text = fSysLoad.gFindPN(txtPN.Text.Trim)
    End Sub
    Private Sub btnFindLine_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindLine.Click
        txtLine.Text = fSysLoad.gFindLineNo(txtLine.Text.Trim)
    End Sub
    Private Sub btnFindMachine_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindMachine.Click
        txtMachine.Text = fSysLoad.gFindMachineNo(txtMachine.Text.Trim)
    End Sub
    Private Sub L003_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each of the seven lookup buttons is placed against its text box, matching the pairs that
        ' F3 dispatches to.
        fSysSet.gSetFindButtonSizeLocation(txtNo, btnFindNo)
        fSysSet.gSetFindButtonSizeLocation(txtWo, btnFindWo)
        fSysSet.gSetFindButtonSizeLocation(txtRepairOp, btnFindRepairOp)
        fSysSet.gSetFindButtonSizeLocation(txtLine, btnFindLine)
        fSysSet.gSetFindButtonSizeLocation(txtMachine, btnFindMachine)
        fSysSet.gSetFindButtonSizeLocation(txtNgNo, btnFindNgNo)
        fSysSet.gSetFindButtonSizeLocation(txtPN, btnFindPN)
    End Sub

#End Region
End Class
