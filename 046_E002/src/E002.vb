' Runs a maintenance workflow for the racks identified by c002. Three tree views are filled from
' the begin, doing and end views, with each node keyed by c001 and labelled with c002.
' Double-clicking a node goes through fShowItems to fBlnState, which re-reads the rack from v_t36,
' decides whether maintenance is due, fills the fields and enables the begin or end button. Those
' buttons call fSaveData with type 1 or 2, which sends the fields to usp_SaveTbl037. txtC002.Tag,
' lblBegin.Tag and lblEnd.Tag carry the record key and dates from the load step to the save step.
Imports System.Data.SqlClient
Imports sysPublic
Public Class E002
    Private fSysSet As New clsPublic
    Private Function fSaveData(ByVal mType As Integer) As Boolean
        sbInfo.Text = ""
        '防止新增空的資料
        If "" = txtC002.Text.Trim Or 0 = Val(txtC002.Tag & "") Then
            sbInfo.Text = "請確認料架編號是否存在!"
            Return False
        End If
        Dim mConn As New SqlConnection(clsPublic.gStrConn.StrCnn)
        Dim mSaveCmd As New SqlCommand("usp_SaveTbl037", mConn) '建立執行的SP指令
        Try
            '儲存資料
            mConn.Open()
            mSaveCmd.CommandType = CommandType.StoredProcedure
            mSaveCmd.Parameters.Clear()
            mSaveCmd.Parameters.Add("@c002", SqlDbType.NVarChar, 30).Value = txtC002.Text.Trim
            ' lblBegin.Tag holds the planbegin column set in fShowItemsWithDT, not the displayed
            ' start date.
            mSaveCmd.Parameters.Add("@c003", SqlDbType.NChar, 10).Value = (lblBegin.Tag)
            ' lblEnd.Tag is filled only when fBlnState enables the end button; otherwise
            ' fBaseClearItems left it empty.
            mSaveCmd.Parameters.Add("@c004", SqlDbType.NChar, 10).Value = Trim(lblEnd.Tag & "")
            mSaveCmd.Parameters.Add("@c005", SqlDbType.NChar, 10).Value = Format(Now, "yyyy-MM-dd")
            mSaveCmd.Parameters.Add("@c006", SqlDbType.NChar, 10).Value = Format(Now, "yyyy-MM-dd")
            mSaveCmd.Parameters.Add("@c007", SqlDbType.NVarChar, 30).Value = btxtC007.Text.Trim
            mSaveCmd.Parameters.Add("@c008", SqlDbType.NVarChar, 500).Value = btxtC008.Text.Trim
            mSaveCmd.Parameters.Add("@c009", SqlDbType.Int).Value = clsPublic.gUserLoginInfo.UserID
            mSaveCmd.Parameters.Add("@type", SqlDbType.Int).Value = mType

            ' @RETURN is an output parameter, so its value can be read only after ExecuteNonQuery.
            Dim mRetStr As SqlParameter = mSaveCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            mRetStr.Direction = ParameterDirection.Output
            mSaveCmd.ExecuteNonQuery()
            sbInfo.Text = mRetStr.Value.ToString.Trim
            '回收資源
            mConn.Close()
            mConn = Nothing
            ' IIf yields an Object that is converted back to the Boolean result.
            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            mSaveCmd.Dispose()
            mConn.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' tvwName must be one of the three tree names, because only those cases pick a selected node.
    ''' </summary>
    Private Sub fShowItems(ByVal tvwName As String)
        Try
            Dim mNode As TreeNode = Nothing
            Select Case tvwName.Trim
                Case "tvwBegin"
                    mNode = tvwBegin.SelectedNode
                Case "tvwResult"
                    mNode = tvwResult.SelectedNode
                Case "tvwEnd"
                    mNode = tvwEnd.SelectedNode
            End Select
            ' The node key is the record's c001, so txtC002.Tag gets the same key that
            ' fShowItemsWithDT later writes.
            txtC002.Tag = mNode.Name
            txtC002.Text = mNode.Text
            Call fBlnState(txtC002.Text.Trim)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Clears the form first, so every False return leaves empty fields and disabled buttons, with
    ''' only the reason shown in sbInfo.
    ''' </summary>
    Private Function fBlnState(ByVal mC002 As String) As Boolean
        Dim mSDT As DataTable
        ' Single quotes are doubled so the rack number stays inside the SQL string literal.
        Dim mSql = "select * from v_t36 where c002='" & mC002.Trim.Replace("'", "''") & "' "
        mSDT = New DataTable
        fBaseClearItems()
        sbInfo.Text = ""
        Try
            fSysSet.gExecuteDT(mSql, mSDT)
            If mSDT.Rows.Count = 0 Then
                sbInfo.Text = lblC002.Text & mC002 & "不存在!"
                Return False
            End If
            If Trim(mSDT.Rows(0)("c013") & "") = "" Then
                sbInfo.Text = "此料架[" & mC002.Trim & "]沒有設置保養啟用日期!"
                Return False
            End If
            ' The next due date counts from the last maintenance end (c015), or from the enable
            ' date (c008) when there is no previous maintenance.
            Dim mDate As String = Trim(mSDT.Rows(0)("c015") & "")
            If Trim(mSDT.Rows(0)("c015") & "") = "" Then
                mDate = mSDT.Rows(0)("c008").ToString
            End If
            ' The due date is the base date plus c009 days. For example, a base 40 days ago with
            ' c009 = 30 gives a date 10 days past, so maintenance is due. A base 20 days ago gives
            ' a date 10 days ahead and the "no maintenance needed" message.
            Dim mNextDate = DateAdd(DateInterval.Day, Val(mSDT.Rows(0)("c009")), CDate(mDate))
            If mNextDate >= Date.Today Then
                sbInfo.Text = "此料架[" & mC002.Trim & "]無需保養!"
                Return False
            Else
                If mNextDate < Date.Today Then
                    Call fShowItemsWithDT(mSDT)
                    ' An empty c016 means this round has not started, so only the begin button is
                    ' offered.
                    If "" = Trim(mSDT.Rows(0)("c016") & "") Then
                        btnBegin.Enabled = True
                    Else
                        '檢查當前日期大于這個料架的本次計畫結束保養日期則啟用結束保養按鈕
                        If DateAdd(DateInterval.Day, Val(mSDT.Rows(0)("c010") & ""), CDate(mSDT.Rows(0)("c016").ToString)) < Date.Today Then
                            lblEnd.Text = DateAdd(DateInterval.Day, Val(mSDT.Rows(0)("c010") & ""), CDate(mSDT.Rows(0)("c016").ToString))
                            ' Setting the Tag here is what lets fSaveData send the planned end as
                            ' @c004.
                            lblEnd.Tag = lblEnd.Text
                            btnEnd.Enabled = True
                        Else
                            lblEnd.Text = DateAdd(DateInterval.Day, Val(mSDT.Rows(0)("c010") & ""), CDate(mSDT.Rows(0)("c016").ToString))
                        End If
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            sbInfo.Text = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads only the first row, so the caller must make sure the table is not empty.
    ''' </summary>
    Private Sub fShowItemsWithDT(ByVal dt As DataTable)
        txtC002.Tag = dt.Rows(0)("c001").ToString.Trim
        txtC002.Text = dt.Rows(0)("c002").ToString.Trim
        txtC003Name.Text = dt.Rows(0)("c003_name").ToString.Trim
        txtC008.Text = dt.Rows(0)("c008").ToString.Trim
        nUpC009.Value = Val(dt.Rows(0)("c009") & "")
        nUpC010.Value = Val(dt.Rows(0)("c010") & "")
        txtC014.Text = dt.Rows(0)("c014").ToString.Trim
        txtC015.Text = dt.Rows(0)("c015").ToString.Trim
        lblBegin.Text = dt.Rows(0)("c016").ToString.Trim
        lblBegin.Tag = dt.Rows(0)("planbegin").ToString.Trim
        btxtC007.Text = dt.Rows(0)("c017").ToString.Trim
        btxtC008.Text = dt.Rows(0)("c018").ToString.Trim
    End Sub
    ''' <summary>
    ''' Reloads the given tree from scratch, adding one node per row keyed by c001, which later
    ''' lookups by txtC002.Tag rely on.
    ''' </summary>
    Private Sub fLoadResult(ByVal mSql As String, ByVal mTvw As TreeView)
        Dim mDT As New DataTable
        Try
            Me.Cursor = Cursors.WaitCursor
            mTvw.Nodes.Clear()
            fSysSet.gExecuteDT(mSql, mDT)
            For fi As Integer = 0 To mDT.Rows.Count - 1
                With mDT.Rows(fi)
                    mTvw.Nodes.Add(.Item("c001").ToString.Trim, .Item("c002").ToString.Trim) '料架編號
                End With
            Next
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Clears the visible fields and both date tags and disables both action buttons, but leaves
    ''' txtC002.Tag unchanged.
    ''' </summary>
    Protected Overrides Sub fBaseClearItems()
        txtC002.Text = "" '料架編號
        txtC003Name.Text = "" '供應商名稱
        txtC008.Text = "" '保養啟用日期
        nUpC009.Value = 30 '30工作日。保養工作日可變更
        nUpC010.Value = 7 '7工作日。保養時間可變更
        txtC014.Text = "" '上次保養開始時間
        txtC015.Text = "" '上次保養結束時間
        btxtC007.Text = "" '保養人
        btxtC008.Text = "" '保養說明
        lblBegin.Text = "" '本次開始保養時間
        lblEnd.Text = "" '本次計畫結束保養時間
        lblBegin.Tag = "" : lblEnd.Tag = ""
        btnBegin.Enabled = False
        btnEnd.Enabled = False
    End Sub
    ''' <summary>
    ''' The add-new tool is disabled because records are only opened from the trees.
    ''' </summary>
    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        tlAddNew.Enabled = False
    End Sub
    ''' <summary>
    ''' Refresh reloads all three trees through their find buttons.
    ''' </summary>
    Protected Overrides Sub tlRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)
        btnFindBegin_Click(sender, e)
        btnFindResult_Click(sender, e)
        btnFindEnd_Click(sender, e)
    End Sub
    Protected Overrides Sub tlExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each find button is disabled while its tree loads and is re-enabled in Finally, even if
    ''' loading fails.
    ''' </summary>
    Private Sub btnFindBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindBegin.Click
        Try
            btnFindBegin.Enabled = False
            fLoadResult("select * from V_T36_BEGIN order by c002", tvwBegin)
        Catch ex As Exception
        Finally
            btnFindBegin.Enabled = True
        End Try
    End Sub

    Private Sub btnFindResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindResult.Click
        Try
            btnFindResult.Enabled = False
            fLoadResult("select * from V_T36_DOING order by c002", tvwResult)
        Catch ex As Exception
        Finally
            btnFindResult.Enabled = True
        End Try
    End Sub
    Private Sub btnFindEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindEnd.Click
        Try
            btnFindEnd.Enabled = False
            fLoadResult("select * from V_T36_END order by c002", tvwEnd)
        Catch ex As Exception
        Finally
            btnFindEnd.Enabled = True
        End Try

    End Sub
    ''' <summary>
    ''' One handler serves all three trees; the sender's Name is passed on, so it must match a case
    ''' in fShowItems.
    ''' </summary>
    Private Sub tvwBegin_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvwBegin.DoubleClick, tvwEnd.DoubleClick, tvwResult.DoubleClick
        sbInfo.Text = ""
        If sender.Nodes.Count = 0 Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Members of sender are resolved at run time, because sender is typed as Object.
            Call fShowItems(sender.name.ToString.Trim)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBegin.Click
        If fSaveData(1) = True Then '開始保養
            ' The started rack is added to the in-progress tree under the same key, without
            ' reloading it from the database.
            tvwResult.Nodes.Add(txtC002.Tag, txtC002.Text)
            lblBegin.Text = Format(Now, "yyyy-MM-dd")
            ' The displayed planned end is today plus the maintenance days, for example 7 days
            ' ahead with the default nUpC010 value.
            lblEnd.Text = DateAdd(DateInterval.Day, nUpC010.Value, CDate(lblBegin.Text))
            btnBegin.Enabled = False
        End If
    End Sub
    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        If fSaveData(2) = True Then '結束保養
            lblEnd.Text = Format(Now, "yyyy-MM-dd") '當前日期
            Try
                ' The rack is removed from the end tree by its key; the Try ignores any failure,
                ' such as when the tree does not hold that key.
                tvwEnd.Nodes.Remove(tvwEnd.Nodes.Item(txtC002.Tag))
            Catch ex As Exception
            End Try
            btnEnd.Enabled = False
        End If
    End Sub

    Private Sub btxtC007_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btxtC007.Enter, _
                                                                                                btxtC008.Enter
        ' Entering either text box highlights it and selects its whole text, so typing replaces
        ' the old value.
        sender.backcolor = clsPublic.gColor.GotColor
        Try
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btxtC007_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btxtC007.Leave, _
                                                                                                btxtC008.Leave
        ' Leaving the box restores the normal background color.
        sender.backcolor = clsPublic.gColor.LostColor
    End Sub
End Class
