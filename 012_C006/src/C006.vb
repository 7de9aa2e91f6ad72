' Maintains tbl020 records through a tree view, one node per row, keyed by c001 and tagged with
' all eleven column values joined by Chr(176). fLoadTvwNodes fills the tree. Selecting a node
' splits its tag back into the edit controls and copies c001 into tvwResult.Tag. Saves and deletes
' go through stored procedures that report a message; only "OK" counts as success. After a
' successful save, the matching node's text, tag and image are rebuilt from the controls. The base
' form's overrides fix the order: validate, save, then update the form items.
Imports sysPublic
Imports System.Data.SqlClient

Public Class C006

    Private fSysSet As New clsPublic

    ''' <summary>
    ''' Rebuilds the node whose key is tvwResult.Tag, so the Tag must already hold the saved c001.
    ''' The field order and the 0/1 encodings must match fLoadTvwNodes and tvwResult_AfterSelect.
    ''' Note the inversions: c004 is "0" when rdoC004_1 is checked, and c011 is "0" when chkC011 is
    ''' checked.
    ''' </summary>
    Private Sub fUpdateTvwResultTag()
        With tvwResult
            .Nodes(.Tag.ToString.Trim).Text = txtC002.Text.Trim & " " & txtC003.Text.Trim
            .Nodes(.Tag.ToString.Trim).Tag = .Tag.ToString.Trim & Chr(176) & txtC002.Text.Trim & Chr(176) & _
                                            txtC003.Text.Trim & Chr(176) & _
                                            IIf(rdoC004_1.Checked, "0", "1") & Chr(176) & _
                                            IIf(chkC005.Checked, "1", "0") & Chr(176) & _
                                            IIf(chkC006.Checked, "1", "0") & Chr(176) & _
                                            IIf(chkC007.Checked, "1", "0") & Chr(176) & _
                                            txtC008.Text.Trim & Chr(176) & _
                                            txtC009.Text.Trim & Chr(176) & _
                                            txtC010.Text.Trim & Chr(176) & _
                                            IIf(chkC011.Checked, "0", "1")
            ' Checked chkC011 means c011 = "0", which gets image 3, the same rule fLoadTvwNodes
            ' applies to intFlag = 0.
            .Nodes(.Tag.ToString.Trim).ImageIndex = IIf(chkC011.Checked, 3, 0)
        End With
    End Sub

    ''' <summary>
    ''' Clears and refills the whole tree from tbl020, in c002 order. On a query failure, the error
    ''' text goes to sbInfo, and the tree keeps whatever nodes were added before the failure.
    ''' </summary>
    Private Sub fLoadTvwNodes()
        Dim strSql As String = "select c001,c002,c003,c004,c005,c006,c007,c008,c009,c010,c011 from tbl020 order by c002"
        Dim tblData As New DataTable
        Dim i As Integer = 0
        Dim intFlag As Integer = 0

        Try
            Cursor = Cursors.WaitCursor
            tvwResult.Nodes.Clear()
            fSysSet.gExecuteDT(strSql, tblData)
            For i = 0 To tblData.Rows.Count - 1
                ' Val reads the leading number of the text, so an empty or non-numeric c011 gives
                ' 0 and therefore image 3.
                intFlag = Val(tblData.Rows(i).Item("c011") & "")
                With tvwResult
                    ' The node key is the trimmed c001, so later lookups through Nodes(key) and
                    ' tvwResult.Tag use that same string.
                    .Nodes.Add(tblData.Rows(i).Item("c001").ToString.Trim, tblData.Rows(i).Item("c002").ToString.Trim & " " & tblData.Rows(i).Item("c003").ToString.Trim, IIf(intFlag = 0, 3, 0))
                    ' The tag's field order (c001 through c011) is the contract that
                    ' tvwResult_AfterSelect splits on: sx(0) is c001 and sx(10) is c011.
                    .Nodes(tblData.Rows(i).Item("c001").ToString.Trim).Tag = tblData.Rows(i).Item("c001").ToString.Trim & Chr(176) & _
                                                                             tblData.Rows(i).Item("c002").ToString.Trim & Chr(176) & _
                                                                             tblData.Rows(i).Item("c003").ToString.Trim & Chr(176) & _
                                                                             tblData.Rows(i).Item("c004").ToString.Trim & Chr(176) & _
                                                                             tblData.Rows(i).Item("c005").ToString.Trim & Chr(176) & _
                                                                             tblData.Rows(i).Item("c006").ToString.Trim & Chr(176) & _
                                                                             tblData.Rows(i).Item("c007").ToString.Trim & Chr(176) & _
                                                                             tblData.Rows(i).Item("c008").ToString.Trim & Chr(176) & _
                                                                             tblData.Rows(i).Item("c009").ToString.Trim & Chr(176) & _
                                                                             tblData.Rows(i).Item("c010").ToString.Trim & Chr(176) & _
                                                                             tblData.Rows(i).Item("c011").ToString.Trim
                End With
            Next
            tvwResult.ExpandAll()
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        Finally
            tblData = Nothing
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' These are the defaults for a new entry: full inspection, rework on, no reposting, NG on, a
    ''' 0.05 rate, 200 pieces, 2 hours and not disabled.
    ''' </summary>
    Protected Overrides Sub fBaseClearItems()
        txtC002.Text = ""
        txtC003.Text = ""
        rdoC004_1.Checked = True
        chkC005.Checked = True
        chkC006.Checked = False
        chkC007.Checked = True
        txtC008.Text = "0.05"
        txtC009.Text = 200
        txtC010.Text = 2
        chkC011.Checked = False
    End Sub

    ''' <summary>
    ''' Starts with an empty tree and a locked edit group. The group is unlocked only by add-new or
    ''' modify.
    ''' </summary>
    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()
        tvwResult.Nodes.Clear()
        grpBox.Enabled = False
    End Sub

    Protected Overrides Sub fBasetlAddNewClick()
        MyBase.fBasetlAddNewClick()
        grpBox.Enabled = True
        txtC002.Focus()
    End Sub

    Protected Overrides Sub fBasetlModifyClick()
        MyBase.fBasetlModifyClick()
        grpBox.Enabled = True
        txtC002.Focus()
    End Sub

    ''' <summary>
    ''' Refresh reloads every node from the database after the base refresh handling.
    ''' </summary>
    Protected Overrides Sub tlRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)
        fLoadTvwNodes()
    End Sub

    ''' <summary>
    ''' Checks only that c002 and c003 are non-blank. The message is built from the field's own
    ''' label caption, and focus moves to the first empty field.
    ''' </summary>
    Protected Overrides Function fBaseBlnSaveData() As Boolean
        If "" = txtC002.Text.Trim Then
            sbInfo.Text = "請輸入" & lblC002.Text.Trim & "!"
            txtC002.Focus()
            Return False
        End If
        If "" = txtC003.Text.Trim Then
            sbInfo.Text = "請輸入" & lblC003.Text.Trim & "!"
            txtC003.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Runs usp_InsertTbl020 or usp_UpdateTbl020 with the same value parameters. For an update,
    ''' c001 is an input taken from tvwResult.Tag. For an insert, c001 is an output that becomes the
    ''' new tvwResult.Tag, and fBaseSaveAddNewUpdateFormItems then keys the new node with it.
    ''' </summary>
    Protected Overrides Function fBaseSaveData(ByVal blnAddNew As Boolean) As Boolean
        Dim sqlConnection1 As New SqlConnection(clsPublic.gStrConn.StrCnn)
        Dim sqlCommand1 As New SqlCommand
        Dim sqlParameter1 As New SqlParameter
        Dim sqlParameterC001 As New SqlParameter

        Try
            sqlConnection1.Open()
            If blnAddNew Then
                sqlCommand1.CommandText = "usp_InsertTbl020"
            Else
                sqlCommand1.CommandText = "usp_UpdateTbl020"
            End If
            sqlCommand1.CommandType = CommandType.StoredProcedure
            sqlCommand1.Connection = sqlConnection1
            ' SqlClient binds stored procedure parameters by name, so @c001 can be added first for
            ' updates and last for inserts.
            sqlCommand1.Parameters.Clear()

            If Not blnAddNew Then
                With sqlCommand1
                    sqlParameterC001 = .Parameters.Add("@c001", SqlDbType.Int)
                    sqlParameterC001.Direction = ParameterDirection.Input
                    sqlParameterC001.Value = Val(tvwResult.Tag & "")
                End With
            End If
            With sqlCommand1
                sqlParameter1 = .Parameters.Add("@c002", SqlDbType.NVarChar, 10)
                sqlParameter1.Direction = ParameterDirection.Input
                sqlParameter1.Value = txtC002.Text.Trim
                sqlParameter1 = .Parameters.Add("@c003", SqlDbType.NVarChar, 50)
                sqlParameter1.Direction = ParameterDirection.Input
                sqlParameter1.Value = txtC003.Text.Trim
                sqlParameter1 = .Parameters.Add("@c004", SqlDbType.NChar, 1)
                sqlParameter1.Direction = ParameterDirection.Input
                sqlParameter1.Value = IIf(rdoC004_1.Checked, "0", "1")
                sqlParameter1 = .Parameters.Add("@c005", SqlDbType.NChar, 1)
                sqlParameter1.Direction = ParameterDirection.Input
                sqlParameter1.Value = IIf(chkC005.Checked, "1", "0")
                sqlParameter1 = .Parameters.Add("@c006", SqlDbType.NChar, 1)
                sqlParameter1.Direction = ParameterDirection.Input
                sqlParameter1.Value = IIf(chkC006.Checked, "1", "0")
                sqlParameter1 = .Parameters.Add("@c007", SqlDbType.NChar, 1)
                sqlParameter1.Direction = ParameterDirection.Input
                sqlParameter1.Value = IIf(chkC007.Checked, "1", "0")
                sqlParameter1 = .Parameters.Add("@c008", SqlDbType.Float)
                sqlParameter1.Direction = ParameterDirection.Input
                ' Val turns the text into a number and drops anything after the numeric prefix.
                ' For example, "0.05" gives 0.05, "12abc" gives 12, and "" gives 0, so bad input
                ' is stored rather than rejected.
                sqlParameter1.Value = Val(txtC008.Text.Trim & "")
                sqlParameter1 = .Parameters.Add("@c009", SqlDbType.Int)
                sqlParameter1.Direction = ParameterDirection.Input
                sqlParameter1.Value = Val(txtC009.Text.Trim & "")
                sqlParameter1 = .Parameters.Add("@c010", SqlDbType.Float)
                sqlParameter1.Direction = ParameterDirection.Input
                sqlParameter1.Value = Val(txtC010.Text.Trim & "")
                sqlParameter1 = .Parameters.Add("@c011", SqlDbType.NChar, 1)
                sqlParameter1.Direction = ParameterDirection.Input
                sqlParameter1.Value = IIf(chkC011.Checked, "0", "1")

                ' @c012 records the logged-in user's ID with every insert and update.
                sqlParameter1 = .Parameters.Add("@c012", SqlDbType.Int)
                sqlParameter1.Direction = ParameterDirection.Input
                sqlParameter1.Value = clsPublic.gUserLoginInfo.UserID

                If blnAddNew Then
                    sqlParameterC001 = .Parameters.Add("@c001", SqlDbType.Int)
                    sqlParameterC001.Direction = ParameterDirection.Output
                End If
                ' The procedure's message is shown in sbInfo, and the method returns True only
                ' when that message is exactly "OK".
                sqlParameter1 = .Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
                sqlParameter1.Direction = ParameterDirection.Output

                .ExecuteNonQuery()

                If blnAddNew Then
                    ' The new c001 must be stored here before the add-new follow-up runs, since
                    ' that step creates the node under this key.
                    tvwResult.Tag = Val(sqlParameterC001.Value & "")
                End If

                sbInfo.Text = sqlParameter1.Value.ToString.Trim
            End With
            sqlConnection1.Close()
            sqlConnection1 = Nothing
            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            If sqlConnection1 IsNot Nothing Then sqlConnection1.Close()
            sbInfo.Text = ex.Message.ToString.Trim
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The delete is keyed by the c002 shown in txtC002, not by c001, so it depends on the controls
    ''' still holding the selected node's values. The result rule is the same as for saving: "OK"
    ''' means success.
    ''' </summary>
    Protected Overrides Function fBaseDeleteData() As Boolean
        Dim SQLConnection1 As New SqlConnection(clsPublic.gStrConn.StrCnn)
        Dim SQLCommand1 As New SqlCommand("usp_DeleteTbl020", SQLConnection1)
        Dim sqlParameter1 As New SqlParameter
        Try
            SQLConnection1.Open()
            With SQLCommand1
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()

                sqlParameter1 = .Parameters.Add("@c002", SqlDbType.NVarChar, 10)
                sqlParameter1.Direction = ParameterDirection.Input
                sqlParameter1.Value = txtC002.Text.Trim
                sqlParameter1 = .Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
                sqlParameter1.Direction = ParameterDirection.Output
                .ExecuteNonQuery()
                sbInfo.Text = sqlParameter1.Value.ToString.Trim
            End With
            SQLConnection1.Close()
            SQLConnection1 = Nothing
            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            If SQLConnection1 IsNot Nothing Then SQLConnection1.Close()
            sbInfo.Text = ex.Message.ToString.Trim
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds the node under the c001 returned by the insert, fills its tag, then clears the fields.
    ''' The form stays in add mode for the next entry.
    ''' </summary>
    Protected Overrides Sub fBaseSaveAddNewUpdateFormItems()
        tvwResult.Nodes.Add(tvwResult.Tag.ToString.Trim, txtC002.Text.Trim & " " & txtC003.Text.Trim, IIf(chkC011.Checked, 3, 0))
        fUpdateTvwResultTag()
        fBaseClearItems()
        txtC002.Focus()
    End Sub

    ''' <summary>
    ''' Refreshes the edited node, then returns the form to browsing. Resetting sbNote to "Note"
    ''' means tvwResult_AfterSelect no longer sees the modify caption, unless that caption is also
    ''' "Note".
    ''' </summary>
    Protected Overrides Sub fBaseSaveModifyUpdateFormItems()
        fUpdateTvwResultTag()
        fBaseClearItems()
        fBaseInitToolBar()
        grpBox.Enabled = False
        sbNote.Text = "Note"
        sbInfo.Text = ""
    End Sub

    ''' <summary>
    ''' Removes the selected node after a successful delete, which is the node whose c002 was passed
    ''' to usp_DeleteTbl020.
    ''' </summary>
    Protected Overrides Sub fBaseDeleteDataUpdateFormItems()
        sbInfo.Text = ""
        tvwResult.Nodes.Remove(tvwResult.SelectedNode)
        fBaseClearItems()
        fBaseInitToolBar()
    End Sub

    ''' <summary>
    ''' One handler serves five text boxes. sender is Object, so backcolor and the selection members
    ''' resolve late, at run time.
    ''' </summary>
    Private Sub txtC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Enter, _
                                                                                           txtC003.Enter, _
                                                                                           txtC008.Enter, _
                                                                                           txtC009.Enter, _
                                                                                           txtC010.Enter
        sender.backcolor = clsPublic.gColor.GotColor
        ' Selects all of the text on entry. Any error here is swallowed, so entering the field
        ' still succeeds.
        Try
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Restores the normal colour for the same five text boxes when focus leaves them.
    ''' </summary>
    Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Leave, _
                                                                                           txtC003.Leave, _
                                                                                           txtC008.Leave, _
                                                                                           txtC009.Leave, _
                                                                                           txtC010.Leave
        sender.backcolor = clsPublic.gColor.LostColor
    End Sub

    ''' <summary>
    ''' Copies the selected node's tag into the controls. It does nothing while sbNote shows the
    ''' add-new or modify caption, so a selection made during editing cannot overwrite unsaved
    ''' input.
    ''' </summary>
    Private Sub tvwResult_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwResult.AfterSelect
        Dim sx() As String

        If tvwResult.Nodes.Count = 0 Then Exit Sub
        If sbNote.Text.Trim = tlAddNew.Text.Trim Or sbNote.Text.Trim = tlModify.Text.Trim Then
            Exit Sub
        End If
        Try
            Cursor = Cursors.WaitCursor
            sbInfo.Text = ""
            ' Modify and delete are turned off first and back on only after every field parses. A
            ' tag with fewer than 11 parts makes the sx index throw, so both stay disabled.
            tlModify.Enabled = False
            tlDel.Enabled = False

            ' For example, a tag of "7", "A01", "Line", "0", "1", "0", "1", "0.05", "200", "2",
            ' "1" joined by Chr(176) splits into 11 parts. "7" becomes tvwResult.Tag, rdoC004_1 is
            ' checked, and chkC011 stays clear because c011 is "1".
            sx = tvwResult.SelectedNode.Tag.ToString.Trim.Split(Chr(176))
            tvwResult.Tag = sx(0).Trim
            txtC002.Text = sx(1).Trim
            txtC003.Text = sx(2).Trim
            ' Both radio buttons are set explicitly, so a c004 other than "0" or "1" leaves
            ' neither of them checked.
            rdoC004_1.Checked = IIf(sx(3).Trim = "0", True, False)
            rdoC004_2.Checked = IIf(sx(3).Trim = "1", True, False)

            chkC005.Checked = IIf(sx(4).Trim = "1", True, False)
            chkC006.Checked = IIf(sx(5).Trim = "1", True, False)
            chkC007.Checked = IIf(sx(6).Trim = "1", True, False)

            txtC008.Text = sx(7).Trim
            txtC009.Text = sx(8).Trim
            txtC010.Text = sx(9).Trim
            chkC011.Checked = IIf(sx(10).Trim = "0", True, False)

            '--- 開放顯示功能---
            tlModify.Enabled = True
            tlDel.Enabled = True
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

End Class
