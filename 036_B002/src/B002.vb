' Edits per-item permission flags for an entry chosen in a combo box, with items shown in a menu
' tree. Refresh fills the combo from v_t07 and the tree through fSysLoad. Picking a combo entry
' reads its rows from V_T08, checks the matching child nodes and packs each row's flags into that
' node's Tag. Selecting a node copies its Name into tvwResult.Tag and unpacks its flags into the
' seven checkboxes. Save sends the combo value, that Name, the flags and the node's checked state
' to usp_SaveTbl008, and on "OK" rewrites the node's Tag so reselecting it shows the saved flags.
Imports sysPublic

Public Class B002
    ''' <summary>
    ''' Runs SQL text into a DataTable through gExecuteDT, used for both the combo list and the
    ''' permission rows.
    ''' </summary>
    Private fSysSet As New clsPublic
    ''' <summary>
    ''' Fills tvwResult with menu nodes through gLoadMenuData.
    ''' </summary>
    Private fSysLoad As New clsLoadDataItems

#Region " Override Function "
    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()

        ' Records are never added from this form; each save updates one node's permissions for the
        ' chosen combo entry.
        Me.tlAddNew.Enabled = False
        Me.tlSave.Enabled = True
    End Sub

    Protected Overrides Sub fBaseClearItems()
        MyBase.fBaseClearItems()

        ' Resetting all seven flags keeps values from the previous node or combo entry from being
        ' shown or saved for the next one.
        chkC004.Checked = False
        chkC005.Checked = False
        chkC006.Checked = False
        chkC007.Checked = False
        chkC008.Checked = False
        chkC009.Checked = False
        chkC010.Checked = False
    End Sub
#End Region

#Region " Private Function "
    ''' <summary>
    ''' Errors go to the status bar instead of being raised, and the cursor is restored in Finally
    ''' either way.
    ''' </summary>
    Private Sub fLoadTvwNodes()
        Try
            Me.Cursor = Cursors.WaitCursor
            '載入選單內容
            fSysLoad.gLoadMenuData(Me.tvwResult)
        Catch ex As Exception
            Me.sbInfo.Text = ex.Message.ToString.Trim
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub fLoadCboData()
        Dim strSQL As String = "select c002,c002_name from v_t07 where " & _
                                "c004='1' order by c002"
        Dim dt As New DataTable

        Try
            Me.sbInfo.Text = ""
            Me.Cursor = Cursors.WaitCursor

            fSysSet.gExecuteDT(strSQL, dt)

            With Me.cboC002
                .Text = ""
                ' A bound ComboBox's Items cannot be changed, so the binding is dropped before
                ' Items.Clear and rebound to the new table.
                .DataSource = Nothing
                .Items.Clear()
                .ValueMember = "c002"
                .DisplayMember = "c002_name"
                .DataSource = dt
                ' Binding fires SelectedIndexChanged; with no selection the Text is empty, so that
                ' handler returns without loading permissions.
                .SelectedIndex = -1
            End With
        Catch ex As Exception
            Me.sbInfo.Text = ex.Message.ToString.Trim
        Finally
            dt = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub fLoadUserPermissions(ByVal mNo As String)
        Dim strSQL As String = "SELECT C002_NO,C003_NO,C004,C005,C006,C007,C008,C009,C010 " & _
                              "FROM V_T08 where c002_no='" & mNo.Trim.Replace("'", "''") & "' order by c003_no"
        Dim dt As New DataTable
        Dim mNode, nNode As TreeNode
        Dim k As Integer

        Try
            Me.sbInfo.Text = ""
            Me.Cursor = Cursors.WaitCursor

            fSysSet.gExecuteDT(strSQL, dt)

            ' The progress bar advances once per top-level node, so Maximum is the top-level
            ' count, not the total node count.
            Me.sbPro.Maximum = Me.tvwResult.Nodes.Count
            Me.sbPro.Minimum = 0
            For Each mNode In Me.tvwResult.Nodes
                mNode.Checked = False
                ' Only second-level nodes are matched against rows; top-level nodes are just
                ' unchecked.
                For Each nNode In mNode.Nodes
                    nNode.Checked = False
                    For k = 0 To dt.Rows.Count - 1
                        ' The first row whose c003_no equals the node Name wins. An unmatched node
                        ' is unchecked but keeps whatever Tag it had.
                        If nNode.Name.Trim = dt.Rows(k).Item("c003_no").ToString.Trim Then
                            nNode.Checked = True
                            ' Tag layout is nine Chr(176)-separated fields: c002_no, c003_no, then
                            ' c004 to c010, e.g. A01°M05°1°0°1°1°0°0°0 gives chkC004, chkC006 and
                            ' chkC007 checked on select.
                            nNode.Tag = dt.Rows(k).Item("c002_no").ToString.Trim & Chr(176) & _
                                        dt.Rows(k).Item("c003_no").ToString.Trim & Chr(176) & _
                                        dt.Rows(k).Item("c004").ToString.Trim & Chr(176) & _
                                        dt.Rows(k).Item("c005").ToString.Trim & Chr(176) & _
                                        dt.Rows(k).Item("c006").ToString.Trim & Chr(176) & _
                                        dt.Rows(k).Item("c007").ToString.Trim & Chr(176) & _
                                        dt.Rows(k).Item("c008").ToString.Trim & Chr(176) & _
                                        dt.Rows(k).Item("c009").ToString.Trim & Chr(176) & _
                                        dt.Rows(k).Item("c010").ToString.Trim
                            Exit For
                        End If
                    Next
                Next

                Me.sbPro.Value += 1
            Next
            Me.sbPro.Value = 0
        Catch ex As Exception
            Me.sbInfo.Text = ex.Message.ToString.Trim
        Finally
            dt = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Save is refused when the tree is empty, the selected node's Tag is "1", or no combo entry is
    ''' chosen.
    ''' </summary>
    Protected Overrides Function fBaseBlnSaveData() As Boolean
        If Me.tvwResult.Nodes.Count = 0 Then
            Return False
        End If

        If Me.tvwResult.SelectedNode.Tag.ToString.Trim = "1" Then
            Return False
        End If

        If Me.cboC002.Items.Count = 0 Or Me.cboC002.Text.Trim = "" Then
            Return False
        End If

        Return True
    End Function

    Private Sub fUpdateTvwResultTag()
        ' Uses the same nine-field layout as fLoadUserPermissions, so tvwResult_AfterSelect can
        ' unpack it without a reload.
        Me.tvwResult.SelectedNode.Tag = Me.cboC002.SelectedValue.ToString.Trim & Chr(176) & _
            Me.tvwResult.Tag.ToString.Trim & Chr(176) & _
            IIf(Me.chkC004.Checked, "1", "0") & Chr(176) & _
            IIf(Me.chkC005.Checked, "1", "0") & Chr(176) & _
            IIf(Me.chkC006.Checked, "1", "0") & Chr(176) & _
            IIf(Me.chkC007.Checked, "1", "0") & Chr(176) & _
            IIf(Me.chkC008.Checked, "1", "0") & Chr(176) & _
            IIf(Me.chkC009.Checked, "1", "0") & Chr(176) & _
            IIf(Me.chkC010.Checked, "1", "0")

    End Sub

    Private Function fSaveData() As Boolean
        If Not fBaseBlnSaveData() Then
            Return False
        End If

        ' The connection string comes from the shared clsPublic.gStrConn; the procedure is called
        ' with one input per flag plus @chk and an output @RETURN.
        Dim sqlCnn As New SqlClient.SqlConnection(clsPublic.gStrConn.StrCnn)
        Dim sqlCmd As New SqlClient.SqlCommand("usp_SaveTbl008", sqlCnn)
        Dim sparam As SqlClient.SqlParameter

        Try
            sqlCnn.Open()
            sqlCmd.CommandType = CommandType.StoredProcedure
            sqlCmd.Parameters.Clear()

            sparam = sqlCmd.Parameters.Add("@c002", SqlDbType.NVarChar, 20)
            sparam.Direction = ParameterDirection.Input
            sparam.Value = Me.cboC002.SelectedValue.ToString.Trim

            sparam = sqlCmd.Parameters.Add("@c003", SqlDbType.NVarChar, 10)
            sparam.Direction = ParameterDirection.Input
            ' tvwResult.Tag holds the Name of the node last selected in tvwResult_AfterSelect.
            sparam.Value = Me.tvwResult.Tag.ToString.Trim

            sparam = sqlCmd.Parameters.Add("@c004", SqlDbType.NChar, 1)
            sparam.Direction = ParameterDirection.Input
            sparam.Value = IIf(Me.chkC004.Checked, "1", "0")

            sparam = sqlCmd.Parameters.Add("@c005", SqlDbType.NChar, 1)
            sparam.Direction = ParameterDirection.Input
            sparam.Value = IIf(Me.chkC005.Checked, "1", "0")

            sparam = sqlCmd.Parameters.Add("@c006", SqlDbType.NChar, 1)
            sparam.Direction = ParameterDirection.Input
            sparam.Value = IIf(Me.chkC006.Checked, "1", "0")

            sparam = sqlCmd.Parameters.Add("@c007", SqlDbType.NChar, 1)
            sparam.Direction = ParameterDirection.Input
            sparam.Value = IIf(Me.chkC007.Checked, "1", "0")

            sparam = sqlCmd.Parameters.Add("@c008", SqlDbType.NChar, 1)
            sparam.Direction = ParameterDirection.Input
            sparam.Value = IIf(Me.chkC008.Checked, "1", "0")

            sparam = sqlCmd.Parameters.Add("@c009", SqlDbType.NChar, 1)
            sparam.Direction = ParameterDirection.Input
            sparam.Value = IIf(Me.chkC009.Checked, "1", "0")

            sparam = sqlCmd.Parameters.Add("@c010", SqlDbType.NChar, 1)
            sparam.Direction = ParameterDirection.Input
            sparam.Value = IIf(Me.chkC010.Checked, "1", "0")

            sparam = sqlCmd.Parameters.Add("@c011", SqlDbType.Int)
            sparam.Direction = ParameterDirection.Input
            ' The logged-in user's ID is passed as @c011.
            sparam.Value = clsPublic.gUserLoginInfo.UserID

            sparam = sqlCmd.Parameters.Add("@chk", SqlDbType.NChar, 1)
            sparam.Direction = ParameterDirection.Input
            ' The value is inverted: a checked node sends "0", an unchecked node sends "1".
            sparam.Value = IIf(Me.tvwResult.SelectedNode.Checked, "0", "1")
            '確定是否執行新增或刪除作業的參數
            sparam = sqlCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            sparam.Direction = ParameterDirection.Output

            sqlCmd.ExecuteNonQuery()
            ' Whatever text the procedure returns is left in the status bar, so a failure message
            ' stays visible.
            Me.sbInfo.Text = sparam.Value.ToString.Trim
            sqlCnn.Close()

            sqlCnn = Nothing

            ' Only the exact text "OK" counts as success and lets the caller update the node's
            ' Tag.
            Return IIf(Me.sbInfo.Text.ToString.Trim = "OK", True, False)

        Catch ex As Exception
            Me.sbInfo.Text = ex.Message.ToString.Trim
            If sqlCnn IsNot Nothing Then sqlCnn.Close()
            Return False
        End Try
    End Function
#End Region

#Region " Click Event "
    Protected Overrides Sub tlRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)

        fLoadCboData()

        '掛載選單
        fLoadTvwNodes()

    End Sub

    Protected Overrides Sub tlSave_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Me.sbInfo.Text = ""
            Me.Cursor = Cursors.WaitCursor
            ' The Save button is disabled while the call runs so a second click cannot start
            ' another save; Finally re-enables it.
            tlSave.Enabled = False

            If fSaveData() Then
                ' The Tag is rewritten only after a successful save, so a failed save leaves the
                ' node showing its stored values.
                Call fUpdateTvwResultTag()
            End If
        Catch ex As Exception
            Me.sbInfo.Text = ex.Message.ToString.Trim
        Finally
            tlSave.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Protected Overrides Sub tlExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
#End Region

#Region " 控件 Event "
    Private Sub cboC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboC002.Enter
        ' Late-bound: the control raising the event gets the shared focus color.
        sender.backcolor = clsPublic.gColor.GotColor
    End Sub

    Private Sub cboC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboC002.Leave
        sender.backcolor = clsPublic.gColor.LostColor
    End Sub

    Private Sub cboC002_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboC002.SelectedIndexChanged
        With Me.cboC002
            ' Skips the load while the combo is empty, unselected, or the tree has not been
            ' filled.
            If .Items.Count = 0 Or .Text.Trim = "" Or Me.tvwResult.Nodes.Count = 0 Then
                Return
            End If

            Call Me.fBaseClearItems()
            ' Flags are cleared first, then every node's checked state and Tag are rebuilt for the
            ' new entry.
            Call Me.fLoadUserPermissions(.SelectedValue.ToString.Trim)
        End With
    End Sub

    Private Sub tvwResult_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwResult.AfterSelect
        Me.sbInfo.Text = ""
        If Me.tvwResult.Nodes.Count = 0 Then
            Return
        End If

        ' A node whose Tag is "1" is ignored, so the checkboxes and the stored node Name stay as
        ' they were.
        If Me.tvwResult.SelectedNode.Tag.ToString.Trim = "1" Then
            Return
        End If

        Try
            Call Me.fBaseClearItems()

            Me.sbInfo.Text = Me.tvwResult.SelectedNode.Text.Trim
            ' The node Name is kept on the tree itself; fSaveData sends it as @c003 and
            ' fUpdateTvwResultTag writes it as field 1.
            Me.tvwResult.Tag = Me.tvwResult.SelectedNode.Name.Trim

            If Me.cboC002.Text.Trim <> "" Then
                Dim s() As String = Me.tvwResult.SelectedNode.Tag.ToString.Trim.Split(Chr(176))

                ' Flags are shown only when the Tag's first field matches the current combo value,
                ' so a Tag left from another entry is ignored. A Tag too short to split into nine
                ' fields raises an error that is shown in the status bar.
                If Trim(CStr(Me.cboC002.SelectedValue & "")) = s(0).Trim Then
                    Me.chkC004.Checked = IIf(s(2).Trim = "1", True, False)
                    Me.chkC005.Checked = IIf(s(3).Trim = "1", True, False)
                    Me.chkC006.Checked = IIf(s(4).Trim = "1", True, False)
                    Me.chkC007.Checked = IIf(s(5).Trim = "1", True, False)
                    Me.chkC008.Checked = IIf(s(6).Trim = "1", True, False)
                    Me.chkC009.Checked = IIf(s(7).Trim = "1", True, False)
                    Me.chkC010.Checked = IIf(s(8).Trim = "1", True, False)
                End If
            End If
        Catch ex As Exception
            Me.sbInfo.Text = ex.Message.ToString.Trim
        End Try

    End Sub

    Private Sub tvwResult_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvwResult.NodeMouseDoubleClick
        ' Double-clicking flips the checked state, which fSaveData later sends as the inverted
        ' @chk value.
        Me.tvwResult.SelectedNode.Checked = Not Me.tvwResult.SelectedNode.Checked
    End Sub
#End Region

End Class
