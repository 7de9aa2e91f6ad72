' A form for keeping one barcode rule (header fields txtMC002, nUpMC003 and txtMC004) together
' with its rule items. The items are shown in lstResult and mirrored row for row in fDtList. A
' search through btnFindMC002 fills the header, stores the record ID in txtMC002.Tag and loads the
' items. In add or modify mode, btnAdd validates an entry with fBlnAdd and appends it to both
' lists, and a double-click removes one; btxtC005 tracks how many digits are still free. Saving
' first checks that the items use exactly the full length, then writes the header through a stored
' procedure. The post-save overrides then push fDtList through fSaveListItems, which must come
' after the header save because it reads the new ID from txtMC002.Tag.
Imports sysPublic

Public Class C003
    ''' <summary>
    ''' Shared helper used for queries, table updates, the search dialog and button placement.
    ''' </summary>
    Dim fSysSet As New sysPublic.clsPublic
    ''' <summary>
    ''' View over the same table that feeds cboC003, used to turn an item code stored in tbl016.c003
    ''' back into its display text; it stays Nothing until fLoadCboC003 has run.
    ''' </summary>
    Dim fDvBarcode As DataView
    ''' <summary>
    ''' Holds the tbl016 rows of the current rule: fLoadListItems replaces it, btnAdd appends rows,
    ''' a double-click deletes them, and fSaveListItems writes the pending changes back.
    ''' </summary>
    Dim fDtList As New DataTable 'tbl015對應的list

    '檢查listview是否可以添加
    Private Function fBlnAdd() As Boolean
        '判斷是否選擇了規則項次
        If cboC003.SelectedIndex = -1 Then
            ' Every failed check leaves a message, moves focus to the offending control and
            ' returns False, so btnAdd stops without touching either list.
            sbInfo.Text = "請選擇" & lblC003.Text & "!"
            cboC003.Focus()
            Return False
        End If
        '判斷使用的位數不能超過剩餘位數!
        If Val(btxtC005.Text) - Val(nUpC004.Value) < 0 Then
            ' Example: 3 digits left and 4 requested gives -1, which is rejected; a blank btxtC005
            ' reads as 0 through Val, so any request of 1 or more is then refused.
            sbInfo.Text = lblC004.Text & "有誤!"
            nUpC004.Focus()
            Return False
        End If
        ' Only for B06 must the typed characters fill the digits exactly, e.g. 3 digits require a
        ' trimmed text of length 3.
        If cboC003.SelectedValue.ToString.Trim = "B06" Then
            '字符串長度是否等於用戶輸入的字符長度
            If Len(txtC005.Text.Trim) <> Val(nUpC004.Value) Then
                sbInfo.Text = lblC005.Text & "有誤!"
                txtC005.Focus()
                Return False
            End If
        End If
        '檢查是否有重複的類型:規則項次
        For i As Integer = 0 To lstResult.Items.Count - 1
            ' Duplicates are found by the display text in column 1, so each item type can appear
            ' at most once in a rule.
            If cboC003.Text.ToString.Trim = lstResult.Items(i).SubItems(1).Text.ToString.Trim Then
                sbInfo.Text = lblC003.Text & "[" & cboC003.Text.Trim & "]已添加!"
                cboC003.Focus()
                Return False
            End If
        Next

        Return True

    End Function

    '載入cboC003
    Private Sub fLoadCboC003()
        Dim ldtSource As New DataTable
        ' Only tbl014 rows with c003=2 are offered; c002 is shown, and c004 is the code that later
        ' goes into tbl016.c003.
        Dim lstrSQL As String = "select c002,c004 from tbl014 where c003=2 order by c004"
        Try
            fSysSet.gExecuteDT(lstrSQL, ldtSource)
            With cboC003
                ' A bound ComboBox refuses direct changes to Items, so the binding is dropped
                ' before clearing, and the members are set before the new source is attached.
                .DataSource = Nothing
                .Items.Clear()
                .DisplayMember = "c002"
                .ValueMember = "c004"
                .DataSource = ldtSource
            End With
            '生成跟cbo同一數據源的dataview
            fDvBarcode = New DataView(ldtSource)
        Catch ex As Exception
        Finally
            ' This only drops the local reference; the combo and fDvBarcode still use the table.
            ldtSource = Nothing
        End Try
    End Sub

    '載入lstResult
    Private Sub fLoadListItems(ByVal mID As Integer)
        Dim i As Integer
        ' Callers pass -1 in add mode so fDtList gets tbl016's columns before btnAdd appends rows
        ' to it.
        Dim lstrSQL As String = "select c001,c002,c003,c004,c005,c006,c007,c008 " & _
                      "from tbl016 where c002=" & mID

        Try
            ' A new table on every load keeps added or deleted rows of the previous rule from
            ' carrying over.
            fDtList = New DataTable
            lstResult.Items.Clear()
            fSysSet.gExecuteDT(lstrSQL, fDtList)
            For i = 0 To fDtList.Rows.Count - 1
                With lstResult
                    '序號，暫時沒有用搜尋出的數據表的帶過來的序號,只是在序號的基礎上加1
                    .Items.Add(Format(i + 1, "00"), 2)
                    '規則項次,因為數據源是從tbl015，所以規則項次只能從這裡取數據
                    fDvBarcode.RowFilter = "c004='" & fDtList.Rows(i)("c003").ToString.Trim & "'"
                    ' If the stored code has no entry in the combo source, fDvBarcode(0) throws
                    ' and the empty Catch stops filling the list at that row.
                    .Items(i).SubItems.Add(fDvBarcode(0)("c002").ToString.Trim)
                    '使用位數
                    .Items(i).SubItems.Add(fDtList.Rows(i)("c004").ToString.Trim)
                    '字符
                    .Items(i).SubItems.Add(fDtList.Rows(i)("c005").ToString.Trim)
                    '進制：要轉化為文本描述
                    Select Case fDtList.Rows(i)("c006").ToString.Trim
                        ' The trimmed text is compared with numeric cases, so "1" matches Case 1;
                        ' 0, which btnAdd stores for types without a radix, falls to the blank
                        ' Case Else.
                        Case 1
                            .Items(i).SubItems.Add(rdoC006_1.Tag.ToString)
                        Case 2
                            .Items(i).SubItems.Add(rdoC006_2.Tag.ToString)
                        Case 3
                            .Items(i).SubItems.Add(rdoC006_3.Tag.ToString)
                        Case 4
                            .Items(i).SubItems.Add(rdoC006_4.Tag.ToString)
                        Case Else
                            .Items(i).SubItems.Add("")
                    End Select
                    '備註
                    .Items(i).SubItems.Add(fDtList.Rows(i)("c007").ToString.Trim)
                    '添加tbl015.c003,記錄條碼規則的id,只有添加了此欄,update或創建新條碼規則才寫入正確的vaule
                    .Items(i).SubItems.Add(fDtList.Rows(i)("c003").ToString.Trim)
                End With
            Next
        Catch ex As Exception
        End Try
    End Sub

    '清空條碼規則
    Private Sub fClearMainItems()
        txtMC002.Text = ""
        ' The length goes back to 1, so a following fGetOverBarcodeLen with an empty list shows 1
        ' free digit.
        nUpMC003.Value = 1
        txtMC004.Text = ""
    End Sub

    '計算條碼的剩餘位數
    Private Sub fGetOverBarcodeLen()
        ' Starts from the full length and subtracts each item's digits from column 2, e.g. length
        ' 10 with items of 4 and 3 leaves 3.
        btxtC005.Text = nUpMC003.Value
        For i As Integer = 0 To lstResult.Items.Count - 1
            btxtC005.Text = Val(btxtC005.Text & "") - Val(lstResult.Items(i).SubItems(2).Text & "")
        Next
        ' Zero or negative shows as blank rather than a number; fBlnAdd reads the blank as 0.
        btxtC005.Text = IIf(Val(btxtC005.Text & "") <= 0, "", btxtC005.Text)
    End Sub

    '清空條碼規則項次
    Private Sub fClearListItems()
        ' Setting -1 raises SelectedIndexChanged, which exits early, so the enabled state of the
        ' radios and txtC005 stays as the previous type left it.
        cboC003.SelectedIndex = -1
        nUpC004.Value = 1
        txtC005.Text = ""
        txtC007.Text = ""
        rdoC006_1.Checked = True

        '重新計算剩餘位數
        fGetOverBarcodeLen()
    End Sub

    '保存條碼規則項次和規則再lst上時使用，更新fDtList,blnAddNew:True添加新的條碼 FALSE:修改已有條碼；成功返回True，失敗返回False
    Private Function fSaveListItems(ByVal blnAddNew As Boolean) As Boolean
        ' Same column list as fLoadListItems, so the select handed to gUpdateTable matches
        ' fDtList's columns.
        Dim lstrSQL As String = "select c001,c002,c003,c004,c005,c006,c007,c008 from tbl016 "
        Dim i As Integer

        Try
            If blnAddNew Then
                '因為只有成功儲存了tbl015的數據，即：只有條碼規則添加成功了，才有唯一編號
                With fDtList
                    For i = 0 To .Rows.Count - 1
                        ' In add mode rows were created before the header had an ID; each one now
                        ' gets the ID that fBaseSaveData left in txtMC002.Tag.
                        .Rows(i)("c002") = Val(txtMC002.Tag & "")
                    Next
                End With
                lstrSQL = lstrSQL & " where c002=-1 "
            Else '修改時，是根據條碼規則的ID來判斷是那個條碼的條碼規則項次
                ' In modify mode the rows belong to the rule already identified by the ID in the
                ' Tag.
                lstrSQL = lstrSQL & " where c002=" & Val(txtMC002.Tag & "")
            End If
            '執行更新
            fSysSet.gUpdateTable(fDtList, lstrSQL)

            '返回True
            fSaveListItems = True
        Catch ex As Exception
            ' On failure the error text is shown and False keeps the caller from resetting the
            ' form.
            sbInfo.Text = ex.Message.ToString
            Return False
        End Try
    End Function

    '檢查主要項目是否完整
    Protected Overrides Function fBaseBlnSaveData() As Boolean
        If "" = txtMC002.Text.Trim Then
            sbInfo.Text = "請輸入" & lblMC002.Text.Trim & "!"
            txtMC002.Focus()
            Return False
        End If
        '檢查條碼規則項次佔用的位數總和是否等於條碼長度
        Dim lintByte As Integer = nUpMC003.Value
        ' Unlike fBlnAdd, saving needs an exact fit: length 10 with items of 4 and 6 gives 0 and
        ' passes, while 4 and 5 leave 1 and block, and so does using too many digits.
        For i As Integer = 0 To lstResult.Items.Count - 1
            lintByte = lintByte - Val(lstResult.Items(i).SubItems(2).Text & "")
        Next
        If lintByte <> 0 Then
            sbInfo.Text = "條碼規則還有剩餘位數未使用!"
            Return False
        End If
        fBaseBlnSaveData = True
    End Function

    '主保存功能
    Protected Overrides Function fBaseSaveData(ByVal blnAddNew As Boolean) As Boolean
        ' The connection is opened here and closed on both the success and the error path.
        Dim cn As New SqlClient.SqlConnection(clsPublic.gStrConn.StrCnn)
        Dim cmd As New SqlClient.SqlCommand
        Dim parinput As SqlClient.SqlParameter

        Try
            '開啟連接
            cn.Open()

            If blnAddNew Then
                ' Insert and update share one parameter set; only the procedure name and the role
                ' of @c001 differ.
                cmd.CommandText = "usp_InsertTbl015" '執行此命令的語句
            Else
                cmd.CommandText = "usp_UpdateTbl015" '執行此命令的語句
            End If
            cmd.CommandType = CommandType.StoredProcedure '通過存儲過程進行
            cmd.Connection = cn '打開連接
            cmd.Parameters.Clear()
            Dim parID As New SqlClient.SqlParameter
            '輸入參數
            '修改時才有輸入參數
            If blnAddNew = False Then
                ' On update @c001 is an input carrying the record ID; on insert it is added later
                ' as an output, and SqlClient binds stored-procedure parameters by name, so the
                ' order doesn't matter.
                parID = cmd.Parameters.Add("@c001", SqlDbType.Int)
                parID.Direction = ParameterDirection.Input
                parID.Value = Val(txtMC002.Tag & "")
            End If

            parinput = cmd.Parameters.Add("@c002", SqlDbType.NVarChar, 20)
            parinput.Direction = ParameterDirection.Input
            parinput.Value = txtMC002.Text.Trim
            parinput = cmd.Parameters.Add("@c003", SqlDbType.Int)
            parinput.Direction = ParameterDirection.Input
            parinput.Value = nUpMC003.Value
            parinput = cmd.Parameters.Add("@c004", SqlDbType.NVarChar, 100)
            parinput.Direction = ParameterDirection.Input
            parinput.Value = txtMC004.Text.Trim
            parinput = cmd.Parameters.Add("@c005", SqlDbType.Int)
            parinput.Direction = ParameterDirection.Input
            ' The logged-in user's ID goes with every save.
            parinput.Value = clsPublic.gUserLoginInfo.UserID
            '添加的時候要輸出流水號
            If blnAddNew Then
                parID = cmd.Parameters.Add("@c001", SqlDbType.Int)
                parID.Direction = ParameterDirection.Output
            End If

            '輸出參數
            parinput = cmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            ' The procedure reports its outcome as text in @RETURN, which is shown in the status
            ' bar.
            parinput.Direction = ParameterDirection.Output
            '執行
            cmd.ExecuteNonQuery()
            '取得流水號并賦值隱藏的txt.tag
            If blnAddNew Then
                ' The new ID is kept in the Tag, where fSaveListItems and later modify or delete
                ' actions read it.
                txtMC002.Tag = Val(parID.Value & "")
            End If
            '顯示錯誤信息
            sbInfo.Text = parinput.Value.ToString.Trim()
            '關閉連結
            cn.Close()
            cn = Nothing

            ' Only the exact text "OK" after trimming counts as success; any other text stays
            ' visible as the error.
            fBaseSaveData = IIf(sbInfo.Text.Trim = "OK", True, False)

        Catch ex As Exception
            If cn IsNot Nothing Then cn.Close()
            sbInfo.Text = ex.Message.ToString.Trim
            fBaseSaveData = False
        End Try
    End Function

    '主刪除功能
    Protected Overrides Function fBaseDeleteData() As Boolean
        Dim cn As New SqlClient.SqlConnection(clsPublic.gStrConn.StrCnn)
        ' The record is deleted by its name from txtMC002, not by the ID in the Tag.
        Dim cmd As New SqlClient.SqlCommand("usp_DeleteTbl015", cn)
        Dim parinput As SqlClient.SqlParameter

        Try
            '打開連接
            cn.Open()
            '執行此命令的語句
            cmd.CommandType = CommandType.StoredProcedure '通過存儲過程進行
            cmd.Parameters.Clear()
            '輸入參數
            parinput = cmd.Parameters.Add("@c002", SqlDbType.NVarChar, 20)
            parinput.Direction = ParameterDirection.Input
            parinput.Value = txtMC002.Text.Trim
            '輸出參數
            parinput = cmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            parinput.Direction = ParameterDirection.Output
            '執行
            cmd.ExecuteNonQuery()
            '顯示錯誤信息
            sbInfo.Text = parinput.Value.ToString.Trim()
            '關閉連結
            cn.Close()
            cn = Nothing

            ' Success follows the same "OK" rule as saving.
            fBaseDeleteData = IIf(sbInfo.Text.Trim = "OK", True, False)

        Catch ex As Exception
            If cn IsNot Nothing Then cn.Close()
            sbInfo.Text = ex.Message.ToString.Trim
            fBaseDeleteData = False
        End Try
    End Function

    '添加View
    Protected Overrides Sub fBaseSaveAddNewUpdateFormItems()
        '保存條碼規則項次
        If fSaveListItems(True) Then
            ' After a successful add, the form is cleared and an empty fDtList is loaded, so the
            ' next new rule doesn't inherit the saved rows.
            lstResult.Items.Clear()
            fBaseClearItems()
            '改變此時的list的數據，以便保存條碼規則項次時能保存到數據庫
            fLoadListItems(-1)
            txtMC002.Focus()
        End If
    End Sub

    '修改view
    Protected Overrides Sub fBaseSaveModifyUpdateFormItems()
        If fSaveListItems(False) Then
            ' After a successful modify the form returns to its initial state.
            fBaseInit()
            fBaseInitToolBar()
        End If
    End Sub

    '刪除view
    Protected Overrides Sub fBaseDeleteDataUpdateFormItems()
        fBaseInit()
        fBaseInitToolBar()
    End Sub

    '清空項次和條碼規則
    Protected Overrides Sub fBaseClearItems()
        ' Main fields are cleared first so the remaining-digit count is rebuilt from length 1.
        fClearMainItems()
        fClearListItems()
    End Sub

    '初始化toolbar
    Protected Overrides Sub fBaseInitToolBar()
        ' Search stays available on top of the base toolbar state.
        MyBase.fBaseInitToolBar()
        '特定的View
        tlSearch.Enabled = True
    End Sub

    '初始化
    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()
        '特定數據
        btnAdd.Enabled = False
        ' Outside add and modify modes only finding is possible, not adding items.
        btnFindMC002.Enabled = True
        lstResult.Items.Clear()
    End Sub

    '添加時
    Protected Overrides Sub fBasetlAddNewClick()
        MyBase.fBasetlAddNewClick()
        '按鈕不能使用
        btnAdd.Enabled = True
        btnFindMC002.Enabled = False
        '創建新的list
        fLoadListItems(-1)
        txtMC002.Focus()
    End Sub

    '修改時
    Protected Overrides Sub fBasetlModifyClick()
        ' Modify keeps the list and fDtList loaded by the last search, so edits apply to those
        ' rows.
        MyBase.fBasetlModifyClick()
        btnAdd.Enabled = True
        btnFindMC002.Enabled = False
        txtMC002.Focus()
    End Sub

    '查詢時
    Protected Overrides Sub fBasetlSearchClick()
        MyBase.fBasetlSearchClick()
        ' Search mode disables item entry and clears the shown items.
        btnAdd.Enabled = False
        btnFindMC002.Enabled = True
        lstResult.Items.Clear()
        txtMC002.Focus()
    End Sub

    '刷新
    Protected Overrides Sub tlRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Reloading the combo also rebuilds fDvBarcode, which fLoadListItems needs to translate
        ' codes.
        MyBase.tlRefresh_Click(sender, e)
        '載入條碼類型
        fLoadCboC003()
        btxtC005.Text = ""
    End Sub

    Private Sub txtMC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUpMC003.Enter, nUpC004.Enter, txtMC004.Enter, txtC005.Enter, _
     txtC007.Enter, cboC003.Enter, txtMC002.Enter
        ' Calls go through late binding on sender; controls without these selection members raise
        ' an error that the empty Catch absorbs, so only the colour changes for them.
        sender.backcolor = clsPublic.gColor.GotColor
        '設置sender自動全選選中的文字
        Try
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtMC002_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMC002.KeyDown
        '判斷按下按鈕
        Select Case e.KeyCode
            '是否要運行查找，要檢查完所有的數據後，再進行操作
            Case Keys.F3
                ' F3 runs the find only while the button is enabled, i.e. outside add and modify
                ' modes.
                If btnFindMC002.Enabled Then
                    btnFindMC002_Click(sender, e)
                End If
            Case Else
        End Select
    End Sub

    Private Sub txtMC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUpMC003.Leave, nUpC004.Leave, txtMC004.Leave, txtC005.Leave, _
    txtC007.Leave, cboC003.Leave, txtMC002.Leave
        sender.backcolor = clsPublic.gColor.LostColor
        Try
            '當條碼長度、字符數變化時，計算剩餘位數
            Select Case sender.name
                ' Only a change of the total length recomputes the free digits; the control is
                ' identified by its name.
                Case "nUpMC003"
                    fGetOverBarcodeLen()
                Case Else
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboC003_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboC003.SelectedIndexChanged
        ' Skipped when the list is empty or the selection was cleared.
        If cboC003.Items.Count = 0 Or cboC003.SelectedIndex = -1 Then Exit Sub

        sbInfo.Text = ""
        '改變條碼規則項次的可編輯性
        Select Case cboC003.SelectedValue
            ' The radix radios are enabled only for B01–B04, the same codes for which btnAdd
            ' records a radix; B06 alone enables the character field.
            Case "B01", "B02", "B03", "B04"
                rdoC006_1.Enabled = True
                rdoC006_2.Enabled = True
                rdoC006_3.Enabled = True
                rdoC006_4.Enabled = True
                txtC005.Enabled = False
            Case "B05", "B07", "B08", "B09"
                rdoC006_1.Enabled = False
                rdoC006_2.Enabled = False
                rdoC006_3.Enabled = False
                rdoC006_4.Enabled = False
                txtC005.Enabled = False
            Case "B06"
                txtC005.Enabled = True
                rdoC006_1.Enabled = False
                rdoC006_2.Enabled = False
                rdoC006_3.Enabled = False
                rdoC006_4.Enabled = False
            Case Else
                sbInfo.Text = lblC003.Text.Trim & "無效!"
        End Select
    End Sub

    '添加數據到listview
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim lintCount As Integer = 0
        Dim lint006 As Integer = 0 '記錄進制，這樣方便數據塊再後台的model更新！ 沒有選擇的地方顯示空白
        If fBlnAdd() = False Then Exit Sub

        '減少可添加的位數
        btxtC005.Text = Val(btxtC005.Text) - nUpC004.Value

        With lstResult
            ' The new row's index equals the item count before adding, and its sequence number is
            ' that count plus 1.
            lintCount = .Items.Count
            '序號，不是從數據庫中返回的序號，而是錄入序號為同一規則下規則項次分類
            .Items.Add(Format(lintCount + 1, "00"), 2)
            '規則項次
            .Items(lintCount).SubItems.Add(cboC003.Text.Trim)
            '使用位數
            .Items(lintCount).SubItems.Add(nUpC004.Value)
            '字符
            .Items(lintCount).SubItems.Add(txtC005.Text)
            '進制：要轉化為文本描述
            Select Case cboC003.SelectedValue.ToString.Trim
                Case "B01", "B02", "B03", "B04"
                    If rdoC006_1.Checked Then
                        ' The checked radio's Tag becomes the shown text and its number 1–4 goes
                        ' into the data row.
                        .Items(lintCount).SubItems.Add(rdoC006_1.Tag.ToString)
                        lint006 = 1
                    End If
                    If rdoC006_2.Checked Then
                        .Items(lintCount).SubItems.Add(rdoC006_2.Tag.ToString)
                        lint006 = 2
                    End If
                    If rdoC006_3.Checked Then
                        .Items(lintCount).SubItems.Add(rdoC006_3.Tag.ToString)
                        lint006 = 3
                    End If
                    If rdoC006_4.Checked Then
                        .Items(lintCount).SubItems.Add(rdoC006_4.Tag.ToString)
                        lint006 = 4
                    End If
                Case Else
                    ' Other types show a blank radix and store 0.
                    .Items(lintCount).SubItems.Add("")
            End Select
            '備註
            .Items(lintCount).SubItems.Add(txtC007.Text)
            '添加本條信息的ID,隱藏顯示,cbo的值
            .Items(lintCount).SubItems.Add(cboC003.SelectedValue)
        End With
        '添加數據到list
        fDtList.Rows.Add(0, Val(txtMC002.Tag & ""), cboC003.SelectedValue, nUpC004.Value, txtC005.Text.Trim, lint006, _
                         txtC007.Text.Trim, clsPublic.gUserLoginInfo.UserID)

        '清空輸入項
        fClearListItems()
        '轉到第一個輸入項
        cboC003.Focus()
    End Sub

    'listview 雙擊
    Private Sub lstResult_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstResult.DoubleClick
        If Me.lstResult.Items.Count = 0 Then Exit Sub
        Dim lintIndex As Integer = 0 '刪除對象的索引
        sbInfo.Text = ""

        Try
            ' Removal works only while the status note shows the add or modify mode text.
            Select Case sbNote.Text.Trim
                Case tlAddNew.Text.Trim, tlModify.Text.Trim
                    Dim li As New ListViewItem
                    For Each li In Me.lstResult.SelectedItems
                        ' The index comes from the shown sequence number of the last selected
                        ' item, e.g. "03" gives 2; this matches the position because numbers are
                        ' rewritten after every removal.
                        lintIndex = Val(li.SubItems(0).Text.Trim) - 1
                    Next
                    '未保存時修改時，需要回復已移除的空間
                    btxtC005.Text = Val(btxtC005.Text) + Val(lstResult.Items(lintIndex).SubItems(2).Text)
                    ' The data row is found by the item code in column 6; fBlnAdd allows each type
                    ' once, so at most one live row matches, and rows already deleted are skipped
                    ' because their fields can't be read.
                    Try
                        For Each r As DataRow In fDtList.Rows
                            If r.RowState <> DataRowState.Deleted Then
                                If r("c003").ToString = lstResult.Items(lintIndex).SubItems(6).Text.ToString.Trim Then
                                    r.Delete()
                                End If
                            End If
                        Next
                    Catch ex As Exception
                    End Try
                    lstResult.Items.RemoveAt(lintIndex)

                    '從第一個開始的起，索引動了，所以序號設置顯示也要相應的調整下
                    For i As Integer = 0 To lstResult.Items.Count - 1
                        ' Renumbering keeps the sequence text equal to position plus 1 for the
                        ' next double-click.
                        lstResult.Items(i).SubItems(0).Text = Format(i + 1, "00")
                    Next

                Case Else
            End Select

        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    '查找時
    Private Sub btnFindMC002_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindMC002.Click
        Dim lobjeturn As clsPublic.DataQueryItems
        Dim lStrSQL As String

        Try
            sbInfo.Text = ""
            '可以按多關鍵字查詢，以then隔開,中文用N'查詢的項目'
            lStrSQL = "SELECT c001 ID,c002 N'" & lblMC002.Text.Trim & "',c003 N'" & lblMC003.Text.Trim & _
                      "',c004 N'" & lblMC004.Text.Trim & "' FROM tbl015 " & _
                      "WHERE C002 LIKE '%" & Replace(txtMC002.Text.Trim, "'", "''") & "%' ORDER BY C002"
            ' The column order ID, name, length, note fixes the ReturnValues indexes 0–3 read
            ' below; apostrophes are doubled so a typed quote stays part of the LIKE pattern.
            lobjeturn = fSysSet.gShowFormsSearchData(lStrSQL, 1, 532, 438)
            '返回前保證是ok按鈕才執行
            If lobjeturn.DlgResult = Windows.Forms.DialogResult.OK Then
                ' The ID in the Tag becomes the key for loading items, modifying and saving them.
                txtMC002.Tag = lobjeturn.ReturnValues(0).Trim
                txtMC002.Text = lobjeturn.ReturnValues(1).Trim
                nUpMC003.Value = Val(lobjeturn.ReturnValues(2) & "")
                txtMC004.Text = lobjeturn.ReturnValues(3).Trim
                '添加list
                fLoadListItems(Val(txtMC002.Tag & ""))
                '初始化可添加的位數
                fGetOverBarcodeLen()
                '打開修改、刪除功能
                tlModify.Enabled = True
                ' Modify and delete are offered only once a record has been picked.
                tlDel.Enabled = True
            End If
        Catch ex As Exception
            ' Any error during search or loading is shown in the status bar.
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub

    '根據獲得焦點的窗口，調整位置
    Private Sub C003_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '設置find按鈕的大小和位置
        fSysSet.gSetFindButtonSizeLocation(txtMC002, btnFindMC002)
    End Sub
End Class
