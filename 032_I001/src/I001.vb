' Edits the rework route of one production order: a chosen order's model processes fill tvwResult,
' and its saved route from tbl021 fills tvwC002 and the table fDtReWoProcess. Double-clicks and
' the up/down buttons change tree and table together, and saving renumbers c004 in table order
' before writing the table back. fLoadTvwResult must run before fLoadReWoProcessList, because the
' latter filters fDvProcess. tlSave.Enabled serves as the unsaved-changes flag.
Imports sysPublic

''' <summary>
''' fDvProcess (all tbl020 stations with c011='1') and fDtReWoProcess (the order's route rows) are
''' shared by every handler below; both stay Nothing until an order is picked.
''' </summary>
Public Class I001
    Inherits sysPublic.frmBaseForm

    '系統的共用類組件
    Private fSysSet As New sysPublic.clsPublic
    '裝載重工流程基本資料
    Private fDvProcess As DataView
    '重工流程表基本資料
    Private fDtReWoProcess As DataTable

#Region " 共用函數 "
    '裝載順向工程定義數據
    Private Sub fLoadTvwResult()
        ' Fills tvwResult from the model number in txtC006 and rebuilds the station lookup view;
        ' any error is swallowed, leaving whatever was loaded so far.
        Dim vCmdText As String
        Dim vDt As DataTable
        Dim vCount As Integer
        '生成重工機種流程資料
        vCmdText = "select c003,(c003_no+' '+c003_name) c003_des" & _
            " from dbo.V_T21ModelProcess where c002_modelno='" & txtC006.Text.Trim.Replace("'", "''") & _
            "' order by c003_no"
        vDt = New DataTable
        Try
            tvwResult.Nodes.Clear()
            fSysSet.gExecuteDT(vCmdText, vDt)
            For vCount = 0 To vDt.Rows.Count - 1
                ' Node Name holds the c003 key, which later code compares with tbl020.c001 and
                ' tbl021.c003 as the same station id.
                tvwResult.Nodes.Add(vDt.Rows(vCount).Item("c003").ToString.Trim, _
                    vDt.Rows(vCount).Item("c003_des").ToString.Trim)
            Next
            '重新生成指向重工流程的工藝路線資料表
            '只載入站別定義與站別說明
            '加入機種工序站別
            '只允許設置[可重工]的站別
            vDt = New DataTable
            ' c005 is kept in the view because tvwResult_DoubleClick filters on c005='1' to decide
            ' whether a station may be reworked.
            vCmdText = "select c001,(c002+' '+c003) c002_name,c005 from tbl020 where" & _
                " c011='1' order by c002"
            fSysSet.gExecuteDT(vCmdText, vDt)
            ' The view outlives vDt being set to Nothing in Finally, since it still references the
            ' table.
            fDvProcess = New DataView(vDt)
            '展開節點
            tvwResult.ExpandAll()
        Catch ex As Exception
        Finally
            vDt = Nothing
        End Try
    End Sub
    '載入重工流程資料
    Private Sub fLoadReWoProcessList(ByVal mReWoID As Integer)
        Dim vCmdText As String
        Dim vCount As Integer
        '重工工藝路經資料
        vCmdText = "select c001,c002,c003,c004,c005,c006" & _
            " from tbl021 where c005='1' and c002=" & mReWoID & _
            " order by c004"
        Try
            tvwC002.Nodes.Clear()
            ' A new table replaces the old one each load, so pending edits are dropped and rows
            ' added earlier get the c001 values just read.
            fDtReWoProcess = New DataTable
            fSysSet.gExecuteDT(vCmdText, fDtReWoProcess)
            For vCount = 0 To fDtReWoProcess.Rows.Count - 1
                ' Numeric filter, for example c003=17 gives "c001=17"; only rows whose station is
                ' in the view get a node, so route rows for other stations stay in the table
                ' without a node.
                fDvProcess.RowFilter = "c001=" & fDtReWoProcess.Rows(vCount).Item("c003")
                If fDvProcess.Count > 0 Then
                    '加入樹狀圖節點
                    tvwC002.Nodes.Add(fDvProcess(0).Item("c001").ToString.Trim, _
                        fDvProcess(0).Item("c002_name").ToString.Trim)
                End If
            Next
            '展開節點
            tvwC002.ExpandAll()
        Catch ex As Exception
        End Try
    End Sub
    '檢查重工信息是否存在
    Private Function fExistsReWo() As Boolean
        If txtC002.Text.Trim = "" Then
            Return False
        End If
        ' Val of an empty or missing Tag gives 0, so an order must have been picked through the
        ' search, not just typed.
        If Val(txtC002.Tag & "") = 0 Then
            Return False
        End If
        If txtC006.Text.Trim = "" Then
            Return False
        End If
        Return True
    End Function
    '重新排列工序表的工序順序
    Private Sub fSortModelProcess()
        Dim vNewIndex As Integer
        Dim vCount As Integer
        vNewIndex = 0
        ' Numbers surviving rows 1,2,3… in current table order; for rows B',A,B(deleted),C this
        ' gives B'=1, A=2, C=3, so deleted rows and Rows.Count-based numbers from adds leave no
        ' gaps.
        For vCount = 0 To fDtReWoProcess.Rows.Count - 1
            If fDtReWoProcess.Rows(vCount).RowState <> DataRowState.Deleted Then
                fDtReWoProcess.Rows(vCount).Item("c004") = vNewIndex + 1
                vNewIndex = vNewIndex + 1
            End If
        Next
    End Sub
    '檢查是否可以移動重工流程節點
    Private Function fBlnMoveTvwNodes() As Boolean
        '檢查樹狀圖節點是否存在
        If tvwC002.Nodes.Count = 0 Then
            Return False
        End If
        '檢查選定的樹狀圖節點是否存在
        If tvwC002.SelectedNode Is Nothing Then
            Return False
        End If
        '檢查重工信息是否存在
        If fExistsReWo() = False Then
            Return False
        End If
        Return True
    End Function
    '向上移動或向下移動
    Private Sub fMoveReWoProcessTable(ByVal blnUp As Boolean)
        Dim vCount As Integer
        Dim vNewRow As DataRow
        Dim vOldRow As DataRow = Nothing
        Dim vNextRow As DataRow = Nothing
        ' The neighbour is the row of the node that the selected node has just passed in the tree
        ' (below it after a move up, above it after a move down). Rows that have no node, such as
        ' those of routes disabled later, are passed over.
        Dim vNextName As String = tvwC002.Nodes(tvwC002.SelectedNode.Index + IIf(blnUp, 1, -1)).Name.Trim
        vCount = 0
        '新建一行
        vNewRow = fDtReWoProcess.NewRow
        ' Finds the live row of the selected station and the live row of the passed neighbour;
        ' rows in Deleted state are skipped because reading their fields would throw.
        For vCount = 0 To fDtReWoProcess.Rows.Count - 1
            If fDtReWoProcess.Rows(vCount).RowState <> _
                DataRowState.Deleted AndAlso _
                fDtReWoProcess.Rows(vCount).Item("c003").ToString.Trim = _
                tvwC002.SelectedNode.Name.ToString.Trim Then
                '記錄尋找到的行
                vOldRow = fDtReWoProcess.Rows(vCount)
            End If
            If fDtReWoProcess.Rows(vCount).RowState <> DataRowState.Deleted AndAlso _
                fDtReWoProcess.Rows(vCount).Item("c003").ToString.Trim = vNextName Then
                vNextRow = fDtReWoProcess.Rows(vCount)
            End If
        Next
        ' The copy takes every field, c001 and c004 included; placing it is what changes the
        ' order, and c004 is fixed only on save.
        vNewRow.ItemArray = vOldRow.ItemArray
        '向上移動
        If blnUp Then
            ' The copy goes before the neighbour. For A,B,C, moving B up gives B',A,B,C, and
            ' deleting B leaves B',A,C.
            fDtReWoProcess.Rows.InsertAt(vNewRow, fDtReWoProcess.Rows.IndexOf(vNextRow))
        Else
            '向下移動
            fDtReWoProcess.Rows.InsertAt(vNewRow, fDtReWoProcess.Rows.IndexOf(vNextRow) + 1)
        End If
        '刪除舊行
        vOldRow.Delete()
        ' Marks unsaved changes; the old row's Delete takes it out of the table if it was never
        ' saved, otherwise leaves it Deleted for the update.
        tlSave.Enabled = True
        vOldRow = Nothing
        vNewRow = Nothing
    End Sub
#End Region

#Region " 定制窗體共用按鈕 "

    '清除頁面上的控件信息
    Protected Overrides Sub fBaseClearItems()
        txtC002.Tag = ""
        txtC002.Text = ""
        txtC003.Text = ""
        txtC003Name.Text = ""
        txtC005.Text = ""
        txtC006.Text = ""
        txtC009.Text = ""
        tvwC002.Nodes.Clear()
        tvwResult.Nodes.Clear()
    End Sub
    '初始化工具欄
    Protected Overrides Sub fBaseInitToolBar()
        '調用上級工具欄
        MyBase.fBaseInitToolBar()
        ' Route rows are only added by double-clicking a process, so the generic add button stays
        ' off.
        tlAddNew.Enabled = False
    End Sub
    '保存數據
    Protected Overrides Sub tlSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim vCmdText As String
        '檢查重工信息是否存在
        If fExistsReWo() = False Then
            Exit Sub
        End If
        Try
            sbInfo.Text = ""
            '重工工藝路線
            vCmdText = "select c001,c002,c003,c004,c005,c006" & _
                " from tbl021 where c005='1' and c002=" & _
                Val(txtC002.Tag & "") & " order by c004"
            '整理重工工序順序
            fSortModelProcess()
            '更新行數據
            If fSysSet.gUpdateTable(fDtReWoProcess, vCmdText) Then
                ' The route is read again so the rows just added carry their c001 for a later save.
                fLoadReWoProcessList(Val(txtC002.Tag & ""))
                ' The flag is cleared only when gUpdateTable reports success; a failure leaves it
                ' set, and an exception shows its message in sbInfo.
                tlSave.Enabled = False
                sbInfo.Text = "OK"
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.Trim
        End Try
    End Sub
    '退出窗體
    Protected Overrides Sub tlExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' With unsaved changes the first exit calls the refresh handler instead of closing; a
        ' second exit closes once the flag is off.
        If tlSave.Enabled Then
            tlRefresh_Click(sender, e)
        Else
            Me.Close()
        End If
    End Sub

    Private Sub txtC002_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtC002.Enter
        Try
            ' Late-bound on sender; highlights the box and selects all text so a new search term
            ' replaces the old one.
            sender.backcolor = clsPublic.gColor.GotColor
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtC002_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC002.KeyDown
        Select Case e.KeyCode
            ' F3 runs the same search as the button, but only while the button is enabled.
            Case Keys.F3
                If btnFindC002.Enabled = True Then
                    btnFindC002_Click(sender, e)
                End If
        End Select
    End Sub
    Private Sub txtC002_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtC002.Leave
        sender.backcolor = clsPublic.gColor.LostColor
    End Sub
    '生產編號
    Private Sub btnFindC002_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindC002.Click
        Dim vCmdText As String
        Dim vNewFind As clsPublic.DataQueryItems
        Try
            sbInfo.Text = ""
            ' Column aliases reuse the label captions as grid headers; ReturnValues follows this
            ' column order, so index 0 is c001 (stored in Tag) and 5 is the model number.
            vCmdText = "select c001,c002 N'" & lblC002.Text.Trim & _
                "',c003_no N'" & lblC003.Text.Trim & "',c003_name N'" & lblC003Name.Text.Trim & _
                "',c005_name N'" & lblC005.Text.Trim & "',c006_no N'" & lblC006.Text.Trim & _
                "',c009 N'" & lblC009.Text.Trim & "' from v_t39 where c002 like '%" & _
                txtC002.Text.Trim.Replace("'", "''") & "%' and c005='D03' order by c002"
            ' The search pattern wraps the typed text in %, so an empty box lists every order that
            ' meets the fixed c005 condition.
            vNewFind = fSysSet.gShowFormsSearchData(vCmdText, 1, 800, 438)
            If vNewFind.DlgResult = Windows.Forms.DialogResult.OK Then
                txtC002.Tag = vNewFind.ReturnValues(0)
                txtC002.Text = vNewFind.ReturnValues(1).Trim
                txtC003.Text = vNewFind.ReturnValues(2).Trim
                txtC003Name.Text = vNewFind.ReturnValues(3).Trim
                txtC005.Text = vNewFind.ReturnValues(4).Trim
                txtC006.Text = vNewFind.ReturnValues(5)
                txtC009.Text = vNewFind.ReturnValues(6)
                '載入重工機種工藝路線數據
                fLoadTvwResult()
                '載入重工工單-工序流程信息
                fLoadReWoProcessList(Val(txtC002.Tag & ""))
                ' Enabled right after loading, so exiting without any edit first triggers the
                ' refresh branch.
                tlSave.Enabled = True
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub
    '添加工藝流程
    Private Sub tvwResult_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvwResult.DoubleClick
        Dim vTmpNode As TreeNode
        sbInfo.Text = ""
        Try
            '檢查樹狀圖節點是否存在
            If tvwResult.Nodes.Count = 0 Then
                Exit Sub
            End If
            '檢查重工信息是否存在
            If fExistsReWo() = False Then
                Exit Sub
            End If
            '檢查過站節點是否已存在
            For Each vTmpNode In tvwC002.Nodes
                ' Rejects a station already in the route, matching by node Name, that is, the
                ' station id.
                If vTmpNode.Name.ToString.Trim = tvwResult.SelectedNode.Name.ToString.Trim Then
                    sbInfo.Text = "[" & _
                        vTmpNode.Text.Trim & "]已存在"
                    Exit Sub
                End If
            Next
            '檢查工序資料是否可重工
            fDvProcess.RowFilter = "c001=" & tvwResult.SelectedNode.Name & " and c005='1'"
            If fDvProcess.Count = 0 Then
                sbInfo.Text = "[" & tvwResult.SelectedNode.Text.Trim & "]不可重工!"
                Exit Sub
            End If
            '加入樹狀圖節點
            tvwC002.Nodes.Add(tvwResult.SelectedNode.Name, tvwResult.SelectedNode.Text.Trim)
            '添加工序
            fDtReWoProcess.Rows.Add(New Object() _
                {0, Val(txtC002.Tag & ""), Val(tvwResult.SelectedNode.Name & ""), _
                  (fDtReWoProcess.Rows.Count + 1), "1", clsPublic.gUserLoginInfo.UserID})
            ' The new row's fields are c001=0, the order id, the station id, c004=Rows.Count+1
            ' (deleted rows counted, renumbered on save), c005="1" and the current user id.
            tlSave.Enabled = True
        Catch ex As Exception
            sbInfo.Text = ex.Message.Trim
        End Try
    End Sub
    '刪除工序節點
    Private Sub tvwC002_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvwC002.DoubleClick
        Dim vDtRow As DataRow
        sbInfo.Text = ""
        Try
            '檢查樹狀圖節點是否存在
            If tvwC002.Nodes.Count = 0 Then
                Exit Sub
            End If
            '檢查重工信息是否存在
            If fExistsReWo() = False Then
                Exit Sub
            End If
            '刪除行數據
            Try
                ' Deletes every live row of the selected station; the inner Try swallows errors so
                ' the node is still removed.
                For Each vDtRow In fDtReWoProcess.Rows
                    If vDtRow.RowState <> DataRowState.Deleted AndAlso _
                        vDtRow.Item("c003").ToString.Trim = tvwC002.SelectedNode.Name.ToString.Trim Then
                        vDtRow.Delete()
                    End If
                Next
            Catch aex As Exception
            End Try
            '刪除樹狀圖節點
            tvwC002.Nodes.Remove(tvwC002.SelectedNode)
            tlSave.Enabled = True
        Catch ex As Exception
            sbInfo.Text = ex.Message.Trim
        End Try
    End Sub
    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        '檢查是否可以移動
        If fBlnMoveTvwNodes() = False Then
            Exit Sub
        End If
        Dim vSelectedIndex As Integer = 0
        Dim vSelectedNode As New TreeNode
        Try
            sbInfo.Text = ""
            '獲取當前選擇節點的索引
            vSelectedNode = tvwC002.SelectedNode
            vSelectedIndex = vSelectedNode.Index

            '如果選中不是第一個節點，則把節點與上一個交換位置
            If vSelectedIndex > 0 Then
                ' A clone goes in above and the original is removed, so for A,B,C with B selected
                ' the tree becomes B,A,C and B's clone sits at index 0.
                tvwC002.Nodes.Insert(vSelectedIndex - 1, vSelectedNode.Clone)
                vSelectedNode.Remove()
                '選中節點賦值
                tvwC002.SelectedNode = tvwC002.Nodes(vSelectedIndex - 1)
                '移動工藝信息表
                fMoveReWoProcessTable(True)
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.Trim
        Finally
            vSelectedNode = Nothing
        End Try
    End Sub
    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        '檢查是否可以移動
        If fBlnMoveTvwNodes() = False Then
            Exit Sub
        End If
        Dim vSelectedIndex As Integer
        Dim vSelectedNode As New TreeNode
        Try
            sbInfo.Text = ""
            '獲取當前選擇節點的索引
            vSelectedNode = tvwC002.SelectedNode
            vSelectedIndex = vSelectedNode.Index

            '如果選中不是最後一個節點，則把節點與下一個交換位置
            If vSelectedIndex < tvwC002.Nodes.Count - 1 Then
                ' Index+2 is needed because the original still occupies its slot: A,B,C with A
                ' selected becomes A,B,A',C, then removing A leaves B,A',C.
                tvwC002.Nodes.Insert(vSelectedIndex + 2, vSelectedNode.Clone)
                vSelectedNode.Remove()
                ' After the removal the clone sits at index+1; selecting it lets
                ' fMoveReWoProcessTable find the neighbour just above it.
                tvwC002.SelectedNode = tvwC002.Nodes(vSelectedIndex + 1)
                '移動工藝信息表
                fMoveReWoProcessTable(False)
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.Trim
        Finally
            vSelectedNode = Nothing
        End Try
    End Sub
#End Region

    '窗體初始化
    Private Sub I001_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '查詢按鈕重定位
        fSysSet.gSetFindButtonSizeLocation(txtC002, btnFindC002)
    End Sub
End Class
