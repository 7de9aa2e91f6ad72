' Maintains the child entries of a two-level tree that is read from the V_SysMenuList view and
' shown in tvwResult. Parent nodes are tagged "1", and each child node's Tag holds its record
' fields joined by Chr(176). Selecting a child splits that Tag back into the edit controls. Saving
' or deleting runs a stored procedure, and the tree is then patched in place rather than reloaded.
' tvwResult.Tag carries the selected or newly created child key, and txtC002.Tag carries its
' parent key, between these steps.
Imports sysPublic.clsPublic
Imports System.Data.SqlClient

Public Class A002

    ''' <summary>
    ''' Runs the tree query through gExecuteDT.
    ''' </summary>
    Private fSysSet As New sysPublic.clsPublic
    ''' <summary>
    ''' Fills the cboC010 list on refresh.
    ''' </summary>
    Private fSysLoad As New sysPublic.clsLoadDataItems

    ''' <summary>
    ''' Rewrites the text, image and Tag of the child node whose key is in tvwResult.Tag, under the
    ''' parent keyed by txtC002.Tag. Both keys must be set and the node must already exist.
    ''' </summary>
    Private Sub fUpdateTvwResultTag()
        With tvwResult.Nodes(txtC002.Tag.ToString.Trim)
            .Nodes(tvwResult.Tag.ToString.Trim).Text = txtC003.Text.Trim & " " & txtC004.Text.Trim
            .Nodes(tvwResult.Tag.ToString.Trim).ImageIndex = IIf(chkC007.Checked, 3, 1)
            ' Uses the same nine-field layout that fLoadTvwNodes builds. For example, key 12 with
            ' the check box checked and no combo selection ends in "°0°0", because checked is
            ' stored as 0 and no selection as 0.
            .Nodes(tvwResult.Tag.ToString.Trim).Tag = tvwResult.Tag.ToString.Trim & Chr(176) & txtC002.Tag.Trim & Chr(176) & txtC002.Text.Trim & Chr(176) & _
                   txtC003.Text.Trim & Chr(176) & txtC004.Text.Trim & Chr(176) & txtC005.Text.Trim & Chr(176) & _
                   txtC006.Text.Trim & Chr(176) & IIf(chkC007.Checked, 0, 1) & Chr(176) & IIf(cboC010.SelectedIndex = -1, 0, cboC010.SelectedValue)
        End With
    End Sub

    Private Sub fLoadTvwNodes()

        ' Sorting by mC002 keeps each parent's rows adjacent, so the strParent comparison below
        ' adds each parent node only once.
        Dim strSqlcmd As String = "SELECT * FROM V_SysMenuList WHERE mC005='1' ORDER BY mC002,sC003"
        Dim intChild As Integer = 0
        Dim dtbChild As New DataTable
        Dim strParent As String = ""

        Try
            Cursor = Cursors.WaitCursor
            tvwResult.Nodes.Clear()

            fSysSet.gExecuteDT(strSqlcmd, dtbChild)

            For intI As Integer = 0 To dtbChild.Rows.Count - 1
                ' Runs only on the first row of each new mC002 group.
                If strParent.Trim <> dtbChild.Rows(intI)("mC002").ToString.Trim Then
                    tvwResult.Nodes.Add(dtbChild.Rows(intI)("mC002").ToString.Trim, dtbChild.Rows(intI)("mC002_CN").ToString.Trim, 0)
                    tvwResult.Nodes(dtbChild.Rows(intI)("mC002").ToString.Trim).Tag = "1"
                    strParent = dtbChild.Rows(intI)("mC002").ToString.Trim
                End If
                ' A row with an empty sC003 yields only its parent node, with no child.
                If dtbChild.Rows(intI)("sC003").ToString.Trim <> "" Then
                    ' Appending "" turns a DBNull into an empty string, which Val reads as 0.
                    intChild = Val(dtbChild.Rows(intI)("sC007") & "")
                    With tvwResult.Nodes(dtbChild.Rows(intI)("mC002").ToString.Trim)
                        ' Gives image 3 when sC007 is 0 and image 1 otherwise. This matches the
                        ' checked state used by fUpdateTvwResultTag.
                        .Nodes.Add(dtbChild.Rows(intI)("sC001").ToString.Trim, dtbChild.Rows(intI)("sC003_sub_cn").ToString.Trim, IIf(intChild = 0, 3, 1))
                        .Nodes(dtbChild.Rows(intI)("sC001").ToString.Trim).Tag = _
                            dtbChild.Rows(intI)("sC001").ToString.Trim & Chr(176) & _
                            dtbChild.Rows(intI)("mC002").ToString.Trim & Chr(176) & _
                            dtbChild.Rows(intI)("sC002_main_cn").ToString.Trim & Chr(176) & _
                            dtbChild.Rows(intI)("sC003").ToString.Trim & Chr(176) & _
                            dtbChild.Rows(intI)("sC004").ToString.Trim & Chr(176) & _
                            dtbChild.Rows(intI)("sC005").ToString.Trim & Chr(176) & _
                            dtbChild.Rows(intI)("sC006").ToString.Trim & Chr(176) & _
                            CStr(intChild) & Chr(176) & _
                            dtbChild.Rows(intI)("sC010").ToString.Trim

                    End With
                End If
            Next

            tvwResult.ExpandAll()

        Catch ex As Exception
            ' Load errors are shown in the status bar instead of being raised.
            sbInfo.Text = ex.Message.ToString.Trim
        Finally
            dtbChild = Nothing
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Leaves txtC002 and its Tag untouched, so several children can be added under the same parent
    ''' in a row.
    ''' </summary>
    Protected Overrides Sub fBaseClearItems()
        txtC003.Text = ""
        txtC004.Text = ""
        txtC005.Text = ""
        txtC006.Text = ""
        chkC007.Checked = False
        cboC010.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Empties the tree and locks the edit group until an add or modify starts.
    ''' </summary>
    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()
        txtC002.Text = ""
        tvwResult.Nodes.Clear()
        grpBox.Enabled = False
    End Sub

    Protected Overrides Sub fBasetlAddNewClick()
        MyBase.fBasetlAddNewClick()
        grpBox.Enabled = True
        txtC003.Focus()
    End Sub

    Protected Overrides Sub fBasetlModifyClick()
        MyBase.fBasetlModifyClick()
        grpBox.Enabled = True
        txtC003.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds the tree and reloads the cboC010 choices.
    ''' </summary>
    Protected Overrides Sub tlRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)
        fLoadTvwNodes()
        fSysLoad.gLoadProcessData(cboC010)
    End Sub

    ''' <summary>
    ''' Returns False at the first missing required field and reports it in sbInfo. txtC005 is
    ''' optional.
    ''' </summary>
    Protected Overrides Function fBaseBlnSaveData() As Boolean

        ' txtC002 is filled only by selecting a tree node, so this check requires a selection
        ' first.
        If "" = txtC002.Text.Trim Then
            sbInfo.Text = "請確認" & lblC002.Text.Trim & "!"
            Return False
        End If

        If "" = txtC003.Text.Trim Then
            sbInfo.Text = "請輸入" & lblC003.Text.Trim & "!"
            txtC003.Focus()
            Return False
        End If

        If "" = txtC004.Text.Trim Then
            sbInfo.Text = "請輸入" & lblC004.Text.Trim & "!"
            txtC004.Focus()
            Return False
        End If

        If "" = txtC006.Text.Trim Then
            sbInfo.Text = "請輸入" & lblC006.Text.Trim & "!"
            txtC006.Focus()
            Return False
        End If

        Return True

    End Function

    Protected Overrides Function fBaseSaveData(ByVal blnAddNew As Boolean) As Boolean

        Dim SqlCnn As New SqlConnection(gStrConn.StrCnn)
        Dim SqlCmd As New SqlCommand

        Try
            SqlCnn.Open()
            ' Chooses between the insert procedure for a new entry and the update procedure for an
            ' existing one.
            SqlCmd.CommandText = IIf(blnAddNew = True, "usp_InsertTbl005", "usp_UpdateTbl005")
            SqlCmd.CommandType = CommandType.StoredProcedure
            SqlCmd.Connection = SqlCnn
            SqlCmd.Parameters.Clear()

            Dim paramC001 As New SqlParameter

            If blnAddNew = False Then
                ' On update, the record key comes from the selected child's key kept in
                ' tvwResult.Tag.
                SqlCmd.Parameters.Add("@c001", SqlDbType.Int).Value = Val(tvwResult.Tag & "")
            End If

            SqlCmd.Parameters.Add("@c002", SqlDbType.NVarChar, 10).Value = txtC002.Tag.ToString.Trim
            SqlCmd.Parameters.Add("@c003", SqlDbType.NVarChar, 10).Value = txtC003.Text.Trim
            SqlCmd.Parameters.Add("@c004", SqlDbType.NVarChar, 50).Value = txtC004.Text.Trim
            SqlCmd.Parameters.Add("@c005", SqlDbType.NVarChar, 100).Value = txtC005.Text.Trim
            SqlCmd.Parameters.Add("@c006", SqlDbType.NVarChar, 20).Value = txtC006.Text.Trim
            ' The check box is stored inverted: checked sends "0" and unchecked sends "1".
            SqlCmd.Parameters.Add("@c007", SqlDbType.NChar, 1).Value = IIf(chkC007.Checked, "0", "1")
            SqlCmd.Parameters.Add("@c008", SqlDbType.Int).Value = gUserLoginInfo.UserID
            ' Sends 0 when no combo item is selected.
            SqlCmd.Parameters.Add("@c010", SqlDbType.Int).Value = IIf(cboC010.SelectedIndex = -1, 0, cboC010.SelectedValue)

            If blnAddNew Then
                ' On insert, @c001 is an output that receives the key of the new row.
                paramC001 = SqlCmd.Parameters.Add("@c001", SqlDbType.Int)
                paramC001.Direction = ParameterDirection.Output
            End If

            Dim paramReturn As SqlParameter = SqlCmd.Parameters.Add( _
                                                "@RETURN", SqlDbType.NVarChar, 1000)
            paramReturn.Direction = ParameterDirection.Output

            SqlCmd.ExecuteNonQuery()

            If blnAddNew = True Then
                ' Stores the new key so fBaseSaveAddNewUpdateFormItems can create the node under
                ' that key.
                tvwResult.Tag = Val(paramC001.Value & "")
            End If

            sbInfo.Text = paramReturn.Value.ToString.Trim

            SqlCnn.Close()
            SqlCnn = Nothing

            Return IIf(sbInfo.Text.Trim = "OK", True, False)

        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            Return False
        Finally
            ' Closes the connection when an exception skipped the Close inside Try. After a normal
            ' close, SqlCnn is Nothing and this does nothing.
            If SqlCnn IsNot Nothing Then SqlCnn.Close()
            SqlCmd.Dispose()
        End Try

    End Function

    Protected Overrides Function fBaseDeleteData() As Boolean

        Dim SqlCnn As New SqlConnection(gStrConn.StrCnn)
        Dim SqlCmd As New SqlCommand("usp_DeleteTbl005", SqlCnn)

        Try
            SqlCnn.Open()
            SqlCmd.CommandType = CommandType.StoredProcedure
            SqlCmd.Parameters.Clear()

            Dim paramC003 As SqlParameter = _
                SqlCmd.Parameters.Add("@c003", SqlDbType.NVarChar, 10)

            paramC003.Direction = ParameterDirection.Input
            paramC003.Value = txtC003.Text.Trim

            Dim paramReturn As SqlParameter = SqlCmd.Parameters.Add( _
                                    "@RETURN", SqlDbType.NVarChar, 1000)
            paramReturn.Direction = ParameterDirection.Output

            SqlCmd.ExecuteNonQuery()

            sbInfo.Text = paramReturn.Value.ToString.Trim

            SqlCnn.Close()
            SqlCnn = Nothing

            Return IIf(sbInfo.Text.Trim = "OK", True, False)

        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            Return False
        Finally
            If SqlCnn IsNot Nothing Then SqlCnn.Close()
            SqlCmd.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Adds the new child under its parent node and fills its Tag. The form then stays in add mode,
    ''' with the fields cleared for the next entry.
    ''' </summary>
    Protected Overrides Sub fBaseSaveAddNewUpdateFormItems()
        tvwResult.Nodes(txtC002.Tag.ToString.Trim).Nodes.Add(tvwResult.Tag.ToString.Trim, txtC003.Text.Trim & " " & txtC004.Text.Trim, IIf(chkC007.Checked = True, 3, 1))
        tvwResult.ExpandAll()
        fUpdateTvwResultTag()
        fBaseClearItems()
        txtC003.Focus()
    End Sub

    ''' <summary>
    ''' Writes the edits back into the node and returns the form to its idle state.
    ''' </summary>
    Protected Overrides Sub fBaseSaveModifyUpdateFormItems()
        fUpdateTvwResultTag()
        fBaseClearItems()
        fBaseInitToolBar()
        grpBox.Enabled = False
        sbNote.Text = "Note"
        sbInfo.Text = ""
        txtC002.Text = ""
    End Sub

    Protected Overrides Sub fBaseDeleteDataUpdateFormItems()
        sbInfo.Text = ""
        ' Requires a selected node, which is the child that was just deleted.
        tvwResult.SelectedNode.Remove()
        txtC002.Text = ""
        fBaseClearItems()
        fBaseInitToolBar()
    End Sub

    ''' <summary>
    ''' One handler serves all the listed controls. Because sender is typed Object, its members are
    ''' resolved at run time, and any failure while selecting the text is ignored.
    ''' </summary>
    Private Sub txtC003_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC005.Enter, txtC004.Enter, txtC003.Enter, txtC006.Enter, cboC010.Enter
        sender.backcolor = gColor.GotColor
        Try
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtC003_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC005.Leave, txtC004.Leave, txtC003.Leave, txtC006.Leave, cboC010.Leave
        sender.backcolor = gColor.LostColor
    End Sub

    ''' <summary>
    ''' Loads the selected node into the edit controls. Modify and delete are enabled only when a
    ''' child node is fully loaded.
    ''' </summary>
    Private Sub tvwResult_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwResult.AfterSelect

        sbInfo.Text = ""

        ' Ignores selection changes while a modify is in progress, so the fields being edited are
        ' not overwritten.
        If tvwResult.Nodes.Count = 0 Or sbNote.Text.Trim = tlModify.Text.Trim Then Exit Sub

        Try
            tlModify.Enabled = False
            tlDel.Enabled = False

            With tvwResult.SelectedNode

                ' A parent node only sets the parent fields and clears the child fields, leaving
                ' modify and delete disabled.
                If .Tag.ToString.Trim = "1" Then
                    fBaseClearItems()
                    txtC002.Text = .Text.Trim
                    txtC002.Tag = .Name.Trim
                Else
                    ' In add mode, clicking a child changes nothing and keeps the current parent.
                    If sbNote.Text.Trim = tlAddNew.Text.Trim Then Exit Sub

                    ' Index 0 is the node key, 1 the parent key, 2 the parent text, 3 to 6 the
                    ' text fields, 7 the flag and 8 the combo value.
                    Dim strTemp() As String = .Tag.ToString.Trim.Split(Chr(176))

                    txtC002.Tag = strTemp(1).Trim
                    txtC002.Text = strTemp(2).Trim
                    txtC003.Text = strTemp(3).Trim
                    txtC004.Text = strTemp(4).Trim
                    txtC005.Text = strTemp(5).Trim
                    txtC006.Text = strTemp(6).Trim
                    ' "0" means checked, matching how the Tag and the save parameters encode it.
                    chkC007.Checked = IIf(strTemp(7).Trim = "0", True, False)

                    ' "0" stands for no selection, so the combo is cleared instead of searched.
                    If strTemp(8).Trim = "0" Then
                        cboC010.SelectedIndex = -1
                    Else
                        cboC010.SelectedValue = strTemp(8)
                    End If

                    ' Keeps the child key for a later update through @c001 and for
                    ' fUpdateTvwResultTag.
                    tvwResult.Tag = .Name.Trim

                    tlModify.Enabled = True
                    tlDel.Enabled = True

                End If

            End With

        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try


    End Sub
End Class
