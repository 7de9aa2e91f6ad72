' A query form that filters barcode posting records from the V_T42 view and shows the matching
' rows in a separate list window. Each filter is a checkbox paired with a text box or combo box; a
' search first runs fBlnFind to check that every ticked filter has a value, then fGetSql builds
' the SQL from the ticked filters and fFindData passes it on for display. Refresh fills the two
' combo boxes, and clearing resets every filter to its default of today's full time range. The
' remaining handlers give input fields focus colouring and F3 or button lookups.
Imports sysPublic
Imports sysPublic.clsPublic
Imports sysPublic.clsPublic.gColor
Imports sysPublic.clsLoadDataItems
Public Class L004
    ''' <summary>
    ''' Gives access to the shared UI helpers used here: showing the result list and placing lookup
    ''' buttons.
    ''' </summary>
    Private fSysSet As New clsPublic
    ''' <summary>
    ''' Gives access to the route list loader and to the lookup dialogs behind each find button.
    ''' </summary>
    Private fSysLoad As New clsLoadDataItems

    ''' <summary>
    ''' Fills the pass-state combo with its two fixed choices, clearing it first so repeated
    ''' refreshes do not add duplicates.
    ''' </summary>
    Private Sub fLoadPassState()
        With cboPassState
            .Items.Clear()
            .Items.Add("OK")
            .Items.Add("NG")
        End With
    End Sub
    ''' <summary>
    ''' Doubles each single quote so a value cannot end the N'...' literal it is inserted into, e.g.
    ''' O'Brien becomes O''Brien; appending "" turns Nothing into an empty string first.
    ''' </summary>
    Private Function fSqlText(ByVal strValue As String) As String
        Return Replace(strValue & "", "'", "''")
    End Function
    Private Function fGetSql() As String
        Dim strSQL As String
        ' WHERE 1=1 lets each optional filter below add itself with a leading " and" whatever the
        ' others do. The N'...' aliases give the result columns their display headers.
        strSQL = "SELECT Barcode N'條碼編號',WoNo N'工單',WoModelNo N'機種'," & _
        "(MachineLineNo+' '+MachineLineName) N'線別',(CurrentRouteNo+' '+CurrentRouteName) N'工藝別'," & _
        "(MachineNo+' '+MachineName) N'機台',TinNo N'錫膏',SteelNo N'鋼網',ScraperNo N'刮刀',BarcodePkgNo N'箱號'," & _
        "BarcodeState N'狀態',UserName N'作業員',BarcodeTime N'過帳時間' FROM V_T42 WHERE 1=1 "
        ' Free-text filters match anywhere in the column, e.g. WO12 in the work order box gives "
        ' and WoNo like N'%WO12%'".
        If chkWo.Checked = True Then
            strSQL = strSQL & " and WoNo like N'%" & fSqlText(txtWo.Text.Trim) & "%'"
        End If
        If chkRoute.Checked = True Then
            ' The route filter is an exact match on the selected item's value, not its displayed
            ' text, so typed text that matches no list item gives an empty value.
            strSQL = strSQL & " and CurrentRouteNo=N'" & fSqlText(cboRoute.SelectedValue & "") & "'"
        End If
        If chkLine.Checked = True Then
            strSQL = strSQL & " and MachineLineNo like N'%" & fSqlText(txtLine.Text.Trim) & "%'"
        End If
        If chkMachine.Checked = True Then
            strSQL = strSQL & " and MachineNo like N'%" & fSqlText(txtMachine.Text.Trim) & "%'"
        End If
        If chkTin.Checked = True Then
            ' The tin, steel, scraper and package columns are wrapped in isnull so a NULL column
            ' is compared as an empty string.
            strSQL = strSQL & " and isnull(TinNo,'') like N'%" & fSqlText(txtTin.Text.Trim) & "%'"
        End If
        If chkSteel.Checked = True Then
            strSQL = strSQL & " and isnull(SteelNo,'') like N'%" & fSqlText(txtSteel.Text.Trim) & "%'"
        End If
        If chkScarper.Checked = True Then
            strSQL = strSQL & " and isnull(ScraperNo,'') like N'%" & fSqlText(txtScarper.Text.Trim) & "%'"
        End If
        If chkPkg.Checked = True Then
            strSQL = strSQL & " and isnull(BarcodePkgNo,'') like N'%" & fSqlText(txtPkg.Text.Trim) & "%'"
        End If
        If chkOp.Checked = True Then
            strSQL = strSQL & " and UserNo like N'%" & fSqlText(txtOp.Text.Trim) & "%'"
        End If
        If chkPassState.Checked = True Then
            ' The pass state must equal the chosen text exactly (OK or NG from the list).
            strSQL = strSQL & " and BarcodeState=N'" & fSqlText(cboPassState.Text.Trim) & "'"
        End If
        If chkTime.Checked = True Then
            ' Both ends of the range are inclusive and go to the server as yyyy-MM-dd HH:mm:ss
            ' text. With the defaults from fBaseClearItems, that covers today from 00:00:00
            ' through 23:59:59.
            strSQL = strSQL & " and BarcodeTime>=N'" & Format(dtBegin.Value, "yyyy-MM-dd HH:mm:ss") & "' " & _
           " and BarcodeTime<=N'" & Format(dtEnd.Value, "yyyy-MM-dd HH:mm:ss") & "'"
        End If
        ' Rows are sorted by barcode first, so each barcode's postings stay together in line,
        ' route, machine and time order.
        strSQL = strSQL & " ORDER BY barcode,MachineLineNo,CurrentRouteNo,MachineNo,BarcodeTime"
        Return strSQL
    End Function
    ''' <summary>
    ''' Shows a wait cursor while the query runs. Any exception goes to the status bar instead of
    ''' propagating, and Finally restores the cursor on both paths.
    ''' </summary>
    Private Sub fFindData()
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim strSQL As String
            strSQL = fGetSql()
            ' The window title is this form's caption plus a suffix; the list window receives the
            ' SQL text and runs it itself.
            Call fSysSet.gShowFormsDataList(Me.Text & "-資料明細", strSQL)
        Catch ex As Exception
            sbInfo.Text = ex.Message
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Checks the ticked filters in a fixed order and stops at the first ticked one that is blank.
    ''' It shows a message naming that checkbox's caption, moves focus to its input and returns
    ''' False, so only one problem is reported per search.
    ''' </summary>
    Private Function fBlnFind() As Boolean
        If chkWo.Checked = True And txtWo.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkWo.Text.Trim & "!"
            txtWo.Focus()
            Return False
        End If
        If chkRoute.Checked = True And cboRoute.Text.Trim = "" Then
            sbInfo.Text = "請選擇" & chkRoute.Text.Trim & "!"
            cboRoute.Focus()
            Return False
        End If
        If chkLine.Checked = True And txtLine.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkLine.Text.Trim & "!"
            txtLine.Focus()
            Return False
        End If
        If chkMachine.Checked = True And txtMachine.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkMachine.Text.Trim & "!"
            txtMachine.Focus()
            Return False
        End If
        If chkTin.Checked = True And txtTin.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkTin.Text.Trim & "!"
            txtTin.Focus()
            Return False
        End If
        If chkSteel.Checked = True And txtSteel.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkSteel.Text.Trim & "!"
            txtSteel.Focus()
            Return False
        End If
        If chkScarper.Checked = True And txtScarper.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkScarper.Text.Trim & "!"
            txtScarper.Focus()
            Return False
        End If
        If chkPkg.Checked = True And txtPkg.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkPkg.Text.Trim & "!"
            txtPkg.Focus()
            Return False
        End If
        If chkOp.Checked = True And txtOp.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkOp.Text.Trim & "!"
            txtOp.Focus()
            Return False
        End If
        If chkPassState.Checked = True And cboPassState.Text.Trim = "" Then
            sbInfo.Text = "請選擇" & chkPassState.Text.Trim & "!"
            cboPassState.Focus()
            Return False
        End If
        If chkTime.Checked = True And _
            (Format(dtBegin.Value, "yyyy-MM-dd HH:mm:ss") > Format(dtEnd.Value, "yyy-MM-dd HH:mm:ss")) Then
            sbInfo.Text = "開始時間不能大於結束時間!"
            dtBegin.Focus()
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Unticks every filter except the time range, which stays on, so a cleared form searches
    ''' today's records by default.
    ''' </summary>
    Protected Overrides Sub fBaseClearItems()
        '所有控件恢復到默認狀態
        chkWo.Checked = False
        chkRoute.Checked = False
        chkLine.Checked = False
        chkMachine.Checked = False
        chkTin.Checked = False
        chkSteel.Checked = False
        chkScarper.Checked = False
        chkPkg.Checked = False
        chkOp.Checked = False
        chkPassState.Checked = False
        chkTime.Checked = True
        txtWo.Text = ""
        cboRoute.Text = ""
        txtLine.Text = ""
        txtMachine.Text = ""
        txtTin.Text = ""
        txtSteel.Text = ""
        txtScarper.Text = ""
        txtPkg.Text = ""
        txtOp.Text = ""
        cboPassState.Text = ""
        ' The date-time picker receives a date string with a fixed time of day, converted to a
        ' date on assignment, spanning the whole current day.
        dtBegin.Value = Format(Today(), "yyyy-MM-dd") & " 00:00:00"
        dtEnd.Value = Format(Today(), "yyyy-MM-dd") & " 23:59:59"
    End Sub
    ''' <summary>
    ''' Keeps the base toolbar setup but disables adding, leaving the form for searching only.
    ''' </summary>
    Protected Overrides Sub fBaseInitToolBar()
        Call MyBase.fBaseInitToolBar()
        tlAddNew.Enabled = False
        tlSearch.Enabled = True
    End Sub
    ''' <summary>
    ''' Clears the old status message before validating, so a stale error does not remain after a
    ''' search that passes.
    ''' </summary>
    Protected Overrides Sub fBasetlSearchClick()
        sbInfo.Text = ""
        If fBlnFind() Then
            fFindData()
        End If
    End Sub
    ''' <summary>
    ''' Runs the base refresh, then reloads both combo box lists.
    ''' </summary>
    Protected Overrides Sub tlRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call MyBase.tlRefresh_Click(sender, e)
        Call fLoadPassState()
        Call fSysLoad.gLoadProcessData(cboRoute, True)
    End Sub
    Protected Overrides Sub tlExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Shared by all filter inputs through late binding on sender. It highlights the field and
    ''' selects its whole text so typing replaces it; any exception from these member accesses is
    ''' caught and ignored.
    ''' </summary>
    Private Sub cboRoute_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRoute.Enter, txtOp.Enter, txtPkg.Enter, txtWo.Enter, txtMachine.Enter, txtScarper.Enter, txtSteel.Enter, txtTin.Enter, txtLine.Enter, cboPassState.Enter
        Try
            sender.backcolor = gColor.GotColor
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' F3 in a text box opens the same lookup as its find button, chosen by the control's Name.
    ''' Other keys are left alone, and the route and pass-state combos are not wired here.
    ''' </summary>
    Private Sub txtWo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWo.KeyDown, txtTin.KeyDown, txtSteel.KeyDown, txtScarper.KeyDown, txtPkg.KeyDown, txtOp.KeyDown, txtMachine.KeyDown, txtLine.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                Dim strName As Object
                strName = sender.name
                Select Case strName
                    Case "txtWo"
                        Call btnFindWo_Click(sender, e)
                    Case "txtLine"
                        Call btnFindLine_Click(sender, e)
                    Case "txtMachine"
                        Call btnFindMachine_Click(sender, e)
                    Case "txtTin"
                        Call btnFindTin_Click(sender, e)
                    Case "txtSteel"
                        Call btnFindSteel_Click(sender, e)
                    Case "txtScarper"
                        Call btnFindScarper_Click(sender, e)
                    Case "txtPkg"
                        Call btnFindPkg_Click(sender, e)
                    Case "txtOp"
                        Call btnFindOp_Click(sender, e)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Undoes the Enter highlighting when focus leaves any of the same inputs.
    ''' </summary>
    Private Sub cboRoute_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRoute.Leave, txtOp.Leave, txtPkg.Leave, txtWo.Leave, txtMachine.Leave, txtScarper.Leave, txtSteel.Leave, txtTin.Leave, txtLine.Leave, cboPassState.Leave
        sender.backcolor = gColor.LostColor
    End Sub
    ''' <summary>
    ''' Each find button passes the current trimmed text to a lookup and puts its return value back
    ''' in the box.
    ''' </summary>
    Private Sub btnFindWo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindWo.Click
        txtWo.Text = fSysLoad.gFindWoNo(txtWo.Text.Trim)
    End Sub
    Private Sub btnFindLine_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindLine.Click
        txtLine.Text = fSysLoad.gFindLineNo(txtLine.Text.Trim)
    End Sub
    Private Sub btnFindMachine_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindMachine.Click
        txtMachine.Text = fSysLoad.gFindMachineNo(txtMachine.Text.Trim)
    End Sub
    Private Sub btnFindTin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindTin.Click
        txtTin.Text = fSysLoad.gFindUseTinNo(txtTin.Text.Trim)
    End Sub
    Private Sub btnFindSteel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindSteel.Click
        txtSteel.Text = fSysLoad.gFindUseSteelNo(txtSteel.Text.Trim)
    End Sub
    Private Sub btnFindScarper_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindScarper.Click
        txtScarper.Text = fSysLoad.gFindUseScraperNo(txtScarper.Text.Trim)
    End Sub
    Private Sub btnFindPkg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindPkg.Click
        txtPkg.Text = fSysLoad.gFindPkgNo(txtPkg.Text.Trim)
    End Sub
    Private Sub btnFindOp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindOp.Click
        txtOp.Text = fSysLoad.gFindUserNo(txtOp.Text.Trim)
    End Sub
    ''' <summary>
    ''' On load, each find button is passed together with its text box to the layout helper.
    ''' </summary>
    Private Sub L004_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call fSysSet.gSetFindButtonSizeLocation(txtLine, btnFindLine)
        Call fSysSet.gSetFindButtonSizeLocation(txtMachine, btnFindMachine)
        Call fSysSet.gSetFindButtonSizeLocation(txtOp, btnFindOp)
        Call fSysSet.gSetFindButtonSizeLocation(txtPkg, btnFindPkg)
        Call fSysSet.gSetFindButtonSizeLocation(txtScarper, btnFindScarper)
        Call fSysSet.gSetFindButtonSizeLocation(txtSteel, btnFindSteel)
        Call fSysSet.gSetFindButtonSizeLocation(txtTin, btnFindTin)
        Call fSysSet.gSetFindButtonSizeLocation(txtWo, btnFindWo)
    End Sub
End Class
