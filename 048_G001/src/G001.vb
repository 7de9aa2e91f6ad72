' Maintains records through stored procedures by overriding the base form's hooks for validating,
' saving, deleting, clearing and toolbar state. A lookup on C002 (fed from view v_t39) loads an
' existing row into the controls and keeps its c001 key in txtC002.Tag, and an update later sends
' that key. The C003 and C006 lookups fill fields while adding or modifying. fSetFindButtonEnable
' switches between the search state and the edit state. The procedures report back through an
' @RETURN text, and only "OK" counts as success. Every outcome message is shown in sbInfo.
Imports sysPublic
Imports sysPublic.clsPublic
Public Class G001
    Dim fSysSet As New clsPublic
    Dim fSysLoad As New clsLoadDataItems

    '新增一筆項目至 lstResult
    Private Sub fAddlstItems()
        ' The item count taken before Add is the index of the new row, and the first column is a
        ' 1-based row number, so with 3 rows the new row is "4" at index 3; the sub-items are
        ' appended in column order.
        Dim fItems As Integer = lstResult.Items.Count
        lstResult.Items.Add((fItems + 1).ToString(), 2)
        With lstResult
            .Items(fItems).SubItems.Add(txtC002.Text.Trim())
            .Items(fItems).SubItems.Add(txtC003.Text.Trim())
            .Items(fItems).SubItems.Add(txtC003Name.Text.Trim())
            .Items(fItems).SubItems.Add(txtC004.Text.Trim())
            .Items(fItems).SubItems.Add(cboC005.Text)
            .Items(fItems).SubItems.Add(txtC006.Text.Trim())
            .Items(fItems).SubItems.Add(Format(dtC007.Value, "yyyy-MM-dd"))
            .Items(fItems).SubItems.Add(Format(dtC008.Value, "yyyy-MM-dd"))
            .Items(fItems).SubItems.Add(CStr(nUpC009.Value))
        End With
    End Sub

    '查詢 Button 是否要Enable
    Private Sub fSetFindButtonEnable(ByVal blnEnable As Boolean)
        ' btnFindC002 is always the opposite of the other two: False gives the search state, where
        ' only C002 can be looked up, and True gives the edit state, where only C003 and C006 can
        ' be looked up.
        btnFindC002.Enabled = Not blnEnable
        btnFindC003.Enabled = blnEnable
        btnFindC006.Enabled = blnEnable
        '清空資料
        lstResult.Items.Clear()
    End Sub

    '設定查詢 Tool Bar
    Private Sub fSetFindToolBar()
        ' Called only after a C002 lookup succeeds, so modify and delete become available only
        ' once an existing record is loaded.
        tlModify.Enabled = True
        tlDel.Enabled = True
        txtC002.Focus()
    End Sub


    Private Sub fLoadWoType()
        Dim strSQL As String
        Dim TB006DataTable As DataTable

        ' Fills cboC005 with c002 shown and c004 as the value. SelectedValue is therefore the c004
        ' code sent as @c005 and matched against the c005 that the C002 lookup returns.
        strSQL = "select c002,c004 from tbl014 where c005=1 and c003=4 order by c004"
        TB006DataTable = New DataTable
        Try
            fSysSet.gExecuteDT(strSQL, TB006DataTable)

            With cboC005
                .ValueMember = "c004"
                .DisplayMember = "c002"
                .DataSource = TB006DataTable
            End With

        Catch ex As Exception
            ' If loading fails, the message goes to sbInfo and the combobox keeps its earlier data
            ' source.
            sbInfo.Text = ex.Message.ToString().Trim()
        Finally
            TB006DataTable = Nothing
        End Try
    End Sub

    '中斷 frmBaseForm _DeleteData 刪除資料方法
    Protected Overrides Function fBaseDeleteData() As Boolean
        Dim ISqlConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(gStrConn.StrCnn)
        Dim ISqlCommand As New SqlClient.SqlCommand("usp_DeleteTbl039", ISqlConnection)
        Try
            ISqlConnection.Open()

            With ISqlCommand
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                ' The trimmed C002 text is the only key sent for deletion.
                .Parameters.Add("@c002", SqlDbType.NVarChar, 30).Value = txtC002.Text.Trim()
                Dim param As SqlClient.SqlParameter = .Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
                param.Direction = ParameterDirection.Output

                .ExecuteNonQuery()

                ' The procedure's @RETURN text goes to sbInfo. Any text other than "OK" stays
                ' visible there as the reason and makes the function return False.
                sbInfo.Text = param.Value.ToString().Trim()

                ISqlConnection.Close()
                ' The connection is already closed and set to Nothing here, so the Finally block
                ' disposes it only when an exception skipped these lines.
                ISqlConnection = Nothing

                Return IIf(sbInfo.Text.Trim() = "OK", True, False)
            End With
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString().Trim()
            Return False
        Finally
            If ISqlConnection IsNot Nothing Then ISqlConnection.Dispose()
        End Try
    End Function

    '中斷 frmBaseForm _BlnSaveData 檢查資料方法
    Protected Overrides Function fBaseBlnSaveData() As Boolean
        ' Checks run in this order and stop at the first failure, putting the message in sbInfo
        ' and the focus on that control. C004 is not required.
        If "" = txtC002.Text.Trim() Then
            sbInfo.Text = "請輸入" & lblC002.Text.Trim() & "!"
            txtC002.Focus()
            Return (False)
        End If

        If "" = txtC003.Text.Trim() Then
            sbInfo.Text = "請輸入" & lblC003.Text.Trim() & "!"
            txtC003.Focus()
            Return (False)
        End If

        If (cboC005.SelectedIndex = -1) Then
            sbInfo.Text = "請選擇" & lblC005.Text.Trim() & "!"
            cboC005.Focus()
            ' Exit Function in a Boolean function returns False, the same as the explicit Return
            ' (False) used in the other checks.
            Exit Function
        End If

        If "" = txtC006.Text.Trim() Then
            sbInfo.Text = "請輸入" & lblC006.Text.Trim() & "!"
            txtC006.Focus()
            Return (False)
        End If

        ' Fixed-width year-month-day strings sort in calendar order, so this string comparison
        ' rejects an end date earlier than the start date. Equal dates pass, and the time of day
        ' is ignored.
        If Format(dtC008.Value, "yyyy-MM-dd") < Format(dtC007.Value, "yyyy-MM-dd") Then
            sbInfo.Text = lblC008.Text.Trim() & "不能小於" & lblC007.Text.Trim() & "!"
            dtC008.Focus()
            Exit Function
        End If

        Return (True)
    End Function

    '中斷 frmBaseForm _SaveData 儲存資料方法
    Protected Overrides Function fBaseSaveData(ByVal blnAddNew As Boolean) As Boolean
        Dim ISqlConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(gStrConn.StrCnn)
        Dim ISqlCommand As New SqlClient.SqlCommand

        Try
            ISqlConnection.Open()

            With ISqlCommand
                '執行新增  或是修改
                .CommandText = IIf(blnAddNew, "usp_InsertTbl039", "usp_UpdateTbl039")
                .CommandType = CommandType.StoredProcedure
                .Connection = ISqlConnection
                .Parameters.Clear()
                If blnAddNew = False Then
                    ' txtC002.Tag holds the c001 that the C002 lookup stored. Appending "" turns a
                    ' Nothing Tag into "", which Val makes 0, and a Tag of "15" gives 15.
                    .Parameters.Add("@c001", SqlDbType.Int).Value = Val(txtC002.Tag & "")
                End If
                .Parameters.Add("@c002", SqlDbType.NVarChar, 30).Value = txtC002.Text.Trim()
                .Parameters.Add("@c003", SqlDbType.NVarChar, 30).Value = txtC003.Text.Trim()
                .Parameters.Add("@c004", SqlDbType.NVarChar, 30).Value = txtC004.Text.Trim()
                .Parameters.Add("@c005", SqlDbType.NChar, 3).Value = cboC005.SelectedValue
                .Parameters.Add("@c006", SqlDbType.NVarChar, 50).Value = txtC006.Text.Trim()
                ' Dates are sent as 10-character yyyy-MM-dd strings rather than date values.
                .Parameters.Add("@c007", SqlDbType.NChar, 10).Value = Format(dtC007.Value, "yyyy-MM-dd")
                .Parameters.Add("@c008", SqlDbType.NChar, 10).Value = Format(dtC008.Value, "yyyy-MM-dd")
                .Parameters.Add("@c009", SqlDbType.Int).Value = nUpC009.Value
                ' The logged-in user's ID goes with every insert and update.
                .Parameters.Add("@c010", SqlDbType.Int).Value = gUserLoginInfo.UserID
                Dim param As SqlClient.SqlParameter = .Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
                param.Direction = ParameterDirection.Output

                .ExecuteNonQuery()

                sbInfo.Text = param.Value.ToString().Trim()

                ISqlConnection.Close()
                ISqlConnection = Nothing

                ' As with delete, success means @RETURN equals "OK" after trimming. Otherwise the
                ' procedure's message stays in sbInfo.
                Return IIf(sbInfo.Text.Trim() = "OK", True, False)
            End With
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString().Trim()
            Return False
        Finally
            If ISqlConnection IsNot Nothing Then ISqlConnection.Dispose()
        End Try

    End Function

    '中斷 frmBaseForm _tlAddNewClick 新增按鈕事件
    Protected Overrides Sub fBasetlAddNewClick()
        MyBase.fBasetlAddNewClick()
        ' Switches to the edit state, which also empties lstResult.
        fSetFindButtonEnable(True)
        txtC002.Focus()
    End Sub

    '中斷 frmBaseForm _tlModifyClick 修改按鈕事件
    Protected Overrides Sub fBasetlModifyClick()
        MyBase.fBasetlModifyClick()
        fSetFindButtonEnable(True)
        txtC002.Focus()
    End Sub

    '中斷 frmBaseForm _tlSearch 查詢按鈕事件
    Protected Overrides Sub fBasetlSearchClick()
        ' Returns to the search state so only the C002 lookup is usable, and lstResult is cleared.
        MyBase.fBasetlSearchClick()
        fSetFindButtonEnable(False)
        txtC002.Focus()
    End Sub

    '中斷 frmBaseForm _Refresh 重新整理按鈕事件
    Protected Overrides Sub tlRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)
        ' Reloads the cboC005 choices after the base refresh.
        fLoadWoType()
    End Sub

    '中斷 frmBaseForm _SaveAddNew 儲存[新增]更新畫面項目 方法
    Protected Overrides Sub fBaseSaveAddNewUpdateFormItems()
        '新增項目至 lstResult
        fAddlstItems()
        '清空畫面項目
        fBaseClearItems()
        ' fAddlstItems reads the controls, so it must run before fBaseClearItems, or the list
        ' would get a blank row. The list thus gathers each row added in this session.
        txtC002.Focus()
    End Sub

    '中斷 frmBaseForm _SaveModify 儲存[修改]更新畫面項目 方法
    Protected Overrides Sub fBaseSaveModifyUpdateFormItems()
        ' After a modify or delete the form goes back to its initial search state rather than
        ' keeping the record on screen.
        fBaseInit()
        fBaseInitToolBar()
    End Sub

    '中斷 frmBaseForm _DeleteData 刪除資料更新畫面項目 方法
    Protected Overrides Sub fBaseDeleteDataUpdateFormItems()
        fBaseInit()
        fBaseInitToolBar()
    End Sub

    '中斷 frmBaseForm _Init 畫面初始方法
    Protected Overrides Sub fBaseInit()
        ' Every reinitialisation ends in the search state with an empty lstResult.
        MyBase.fBaseInit()
        '查詢 Button 是否要Enable
        fSetFindButtonEnable(False)
    End Sub

    '中斷 frmBaseForm _CleanItems 清空畫面項目方法
    Protected Overrides Sub fBaseClearItems()
        txtC002.Text = ""
        txtC003.Text = ""
        txtC003Name.Text = ""
        txtC004.Text = ""
        txtC006.Text = ""
        ' cboC005 keeps its selection, the dates reset to today and nUpC009 resets to 1.
        dtC007.Value = Today
        dtC008.Value = Today
        nUpC009.Value = 1
    End Sub

    '中斷 frmBaseForm 工具列項目可使用方法
    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        '可使用 查詢
        tlSearch.Enabled = True
    End Sub
    ''' <summary>
    ''' One handler serves text boxes, the combobox and the NumericUpDown, so members are reached
    ''' late-bound through Object. The highlight colour is set first, and an exception from a member
    ''' a control lacks is ignored.
    ''' </summary>
    Private Sub txtC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Enter, txtC003.Enter, txtC004.Enter, cboC005.Enter, txtC006.Enter, nUpC009.Enter
        Try
            sender.backcolor = gColor.GotColor
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception

        End Try
    End Sub
    Private Sub txtC002_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC002.KeyDown
        Select Case e.KeyCode
            '定位資料
            Case Keys.F3
                ' F3 runs a lookup only when its button is enabled, so the keyboard follows the
                ' same search or edit state as the buttons.
                If btnFindC002.Enabled Then
                    Call btnFindC002_Click(sender, e)
                End If
            Case Else

        End Select
    End Sub
    Private Sub txtC003_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC003.KeyDown
        Select Case e.KeyCode
            '定位資料
            Case Keys.F3
                If btnFindC003.Enabled Then
                    Call btnFindC003_Click(sender, e)
                End If
            Case Else

        End Select
    End Sub
    Private Sub txtC006_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC006.KeyDown
        Select Case e.KeyCode
            '定位資料
            Case Keys.F3
                If btnFindC006.Enabled Then
                    Call btnFindC006_Click(sender, e)
                End If
            Case Else

        End Select
    End Sub
    Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Leave, txtC003.Leave, txtC004.Leave, cboC005.Leave, txtC006.Leave, nUpC009.Leave
        ' Restores the normal colour set on Enter for the same controls.
        sender.backcolor = gColor.LostColor
    End Sub

    Private Sub btnFindC002_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindC002.Click
        Dim TB039DataRet As DataQueryItems
        Dim strSQL As String

        Try
            sbInfo.Text = ""
            ' Column aliases come from the label captions. The return order is fixed: 0 c001, 1
            ' c005, 2 c002, 3 c003_no, 4 c003_name, 5 c004, 6 c005_name, 7 c006_no, 8 c007, 9
            ' c008, 10 c009. Quotes in the search text are doubled, and an empty box matches every
            ' row.
            strSQL = "select c001,c005,c002 N'" & lblC002.Text.Trim() _
                     & "',c003_no N'" & lblC003.Text.Trim() _
                     & "',c003_name N'" & lblC003Name.Text.Trim() _
                     & "',c004 N'" & lblC004.Text.Trim() _
                     & "',c005_name N'" & lblC005.Text.Trim() _
                     & "',c006_no N'" & lblC006.Text.Trim() _
                     & "',c007 N'" & lblC007.Text.Trim() _
                     & "',c008 N'" & lblC008.Text.Trim() _
                     & "',c009 N'" & lblC009.Text.Trim() _
                     & "' from v_t39 where c002 like '%" & Replace(txtC002.Text.Trim(), "'", "''") & "%' order by c002"
            TB039DataRet = fSysSet.gShowFormsSearchData(strSQL, 2, 800, 438)

            If (TB039DataRet.DlgResult = DialogResult.OK) Then
                ' The c001 key is kept in Tag for a later update.
                txtC002.Tag = TB039DataRet.ReturnValues(0)
                ' The combobox is set by value from index 1, so c005_name at index 6 is not read.
                cboC005.SelectedValue = TB039DataRet.ReturnValues(1)
                txtC002.Text = TB039DataRet.ReturnValues(2).Trim()
                txtC003.Text = TB039DataRet.ReturnValues(3).Trim()
                txtC003Name.Text = TB039DataRet.ReturnValues(4).Trim()
                txtC004.Text = TB039DataRet.ReturnValues(5).Trim()

                txtC006.Text = TB039DataRet.ReturnValues(7)
                dtC007.Value = TB039DataRet.ReturnValues(8)
                dtC008.Value = TB039DataRet.ReturnValues(9)
                nUpC009.Value = TB039DataRet.ReturnValues(10)

                '設定查詢 Tool Bar
                fSetFindToolBar()
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString().Trim()
        End Try
    End Sub

    Private Sub btnFindC003_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindC003.Click
        Dim TB039DataRet As sysPublic.clsPublic.DataQueryItems
        Dim strSQL As String

        Try
            sbInfo.Text = ""
            strSQL = "select c002 N'" & lblC003.Text.Trim() & "',c004 N'" & lblC003Name.Text.Trim() & "' from tbl017 where c003='H01' and c005='1' and c002 like '%" & Replace(txtC003.Text.Trim(), "'", "''") & "%' order by c002"
            ' Returns the code and name. Quotes are doubled as in the C002 search.
            TB039DataRet = fSysSet.gShowFormsSearchData(strSQL, 0, 532, 438)

            If TB039DataRet.DlgResult = DialogResult.OK Then
                txtC003.Text = TB039DataRet.ReturnValues(0).Trim()
                txtC003Name.Text = TB039DataRet.ReturnValues(1).Trim()
                ' Focus moves on to the next field only when a row was picked.
                cboC005.Focus()
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString().Trim()
        End Try
    End Sub

    Private Sub btnFindC006_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindC006.Click
        ' txtC006 is replaced with whatever gFindModelNo returns for the current text.
        txtC006.Text = fSysLoad.gFindModelNo(txtC006.Text.Trim)
        txtC004.Focus()
    End Sub

    Private Sub G001_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '設定放大鏡按鈕大小及位置
        fSysSet.gSetFindButtonSizeLocation(txtC002, btnFindC002)
        ' Each lookup button is sized and placed against its text box when the form loads.
        fSysSet.gSetFindButtonSizeLocation(txtC003, btnFindC003)
        fSysSet.gSetFindButtonSizeLocation(txtC006, btnFindC006)
    End Sub
End Class
