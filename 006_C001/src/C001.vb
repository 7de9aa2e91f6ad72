' Maintains a per-form list of report entries, where the form is picked from a menu tree. Refresh
' fills tvwResult. Picking a node stores the form code in txtC002.Tag and lists that form's rows
' from v_t11. Picking a row copies it into the edit boxes, and it also stores the row's index in
' txtC003.Tag and its c001 id in lstResult.Tag. Save and delete call the usp_*Tbl011 stored
' procedures, then the base form's update hooks patch the list view from those same tags.
Imports sysPublic.clsPublic
Imports sysPublic.modPublicFun
Imports sysPublic.clsLoadDataItems

Imports System.Data.SqlClient
Public Class C001
    Inherits sysPublic.frmBaseForm
    ''' <summary>
    ''' fSysSet runs SQL into DataTables and lays out the browse button, and fSysLoad fills the menu
    ''' tree.
    ''' </summary>
    Dim fSysSet As New sysPublic.clsPublic
    Dim fSysLoad As New sysPublic.clsLoadDataItems

    Private Sub fLoadTvwNodes()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Runs on every refresh; any load error goes to the status bar instead of propagating.
            fSysLoad.gLoadMenuData(tvwResult)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            Exit Sub
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub fLoadRptList(ByVal mFormNo As String)
        ' Single quotes in the form code are doubled so it stays inside the SQL literal, e.g. A'1
        ' becomes 'A''1'. Rows come back ordered by c003.
        Dim mstrSQL As String = "select c001,c003,c004,c005_name from v_t11 where c002_no='" & mFormNo.Trim.Replace("'", "''") & "' order by c003"
        Dim mDT As New DataTable
        ' The list is cleared first so that Items(i) below is always the item just added for row
        ' i.
        lstResult.Items.Clear()
        fSysSet.gExecuteDT(mstrSQL, mDT)
        With mDT
            For i As Integer = 0 To .Rows.Count - 1
                With lstResult
                    ' Column order is c003, c004, c005_name, then the c001 id. The selection
                    ' handler and the modify hook read these by position.
                    .Items.Add(mDT.Rows(i).Item("c003").ToString.Trim, 2)
                    .Items(i).SubItems.Add(mDT.Rows(i).Item("c004").ToString.Trim)
                    .Items(i).SubItems.Add(mDT.Rows(i).Item("c005_name").ToString.Trim)
                    .Items(i).SubItems.Add(mDT.Rows(i).Item("c001").ToString.Trim)
                End With
            Next
        End With

        mDT = Nothing
    End Sub

    Protected Overrides Sub fBaseClearItems()
        txtC003.Text = "" : txtC004.Text = ""
        chkC005.Checked = False
    End Sub
    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()
        ' grpBox stays disabled until add or modify is clicked, so the edit boxes can't be typed
        ' into while browsing.
        txtC002.Text = ""
        lstResult.Items.Clear()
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

    Protected Overrides Sub tlRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)
        fLoadTvwNodes()
    End Sub
    ''' <summary>
    ''' Checks the form, c003 and c004 in that order, reports only the first empty one, and focuses
    ''' its box.
    ''' </summary>
    Protected Overrides Function fBaseBlnSaveData() As Boolean
        If "" = txtC002.Text.Trim Then
            sbInfo.Text = "請選擇" & lblC002.Text.Trim & "!" : Return False
        End If

        If "" = txtC003.Text.Trim Then
            sbInfo.Text = "請輸入" & lblC003.Text.Trim & "!"
            txtC003.Focus() : Return False
        End If

        If "" = txtC004.Text.Trim Then
            sbInfo.Text = "請輸入" & lblC004.Text.Trim & "!"
            txtC004.Focus() : Return False
        End If
        Return True
    End Function
    Protected Overrides Function fBaseSaveData(ByVal blnAddNew As Boolean) As Boolean
        Dim mConn As New SqlConnection(gStrConn.StrCnn)
        Dim mCmd As New SqlCommand
        Try
            mConn.Open()
            If blnAddNew Then
                mCmd.CommandText = "usp_InsertTbl011"
            Else : mCmd.CommandText = "usp_UpdateTbl011"
            End If
            mCmd.CommandType = CommandType.StoredProcedure
            mCmd.Connection = mConn
            mCmd.Parameters.Clear()
            Dim mParam As New SqlParameter
            If Not blnAddNew Then
                mParam = mCmd.Parameters.Add("@c001", SqlDbType.Int)
                mParam.Direction = ParameterDirection.Input
                ' lstResult.Tag holds the c001 id of the selected row; with no tag this yields 0.
                mParam.Value = Val(lstResult.Tag & "")
            End If

            mParam = mCmd.Parameters.Add("@c002", SqlDbType.NVarChar, 10)
            mParam.Direction = ParameterDirection.Input
            ' The form code is taken from the tag set from the tree node's Name, not from the
            ' displayed text.
            mParam.Value = txtC002.Tag.Trim

            mParam = mCmd.Parameters.Add("@c003", SqlDbType.NVarChar, 20)
            mParam.Direction = ParameterDirection.Input
            mParam.Value = txtC003.Text.Trim

            mParam = mCmd.Parameters.Add("@c004", SqlDbType.NVarChar, 200)
            mParam.Direction = ParameterDirection.Input
            mParam.Value = txtC004.Text.Trim

            mParam = mCmd.Parameters.Add("@c005", SqlDbType.NChar, 1)
            mParam.Direction = ParameterDirection.Input
            ' Checked sends "0" and unchecked sends "1". The list shows checked rows as "停用".
            mParam.Value = IIf(chkC005.Checked, "0", "1")

            mParam = mCmd.Parameters.Add("@c006", SqlDbType.Int)
            mParam.Direction = ParameterDirection.Input
            mParam.Value = gUserLoginInfo.UserID
            If blnAddNew Then
                ' Added last and kept in mParam, so after execution mParam still refers to this
                ' output id.
                mParam = mCmd.Parameters.Add("@c001", SqlDbType.Int)
                mParam.Direction = ParameterDirection.Output
            End If

            Dim rParam As SqlParameter = mCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            rParam.Direction = ParameterDirection.Output
            mCmd.ExecuteNonQuery()
            If blnAddNew Then
                ' Keeps the new id so fBaseSaveAddNewUpdateFormItems can put it in the hidden id
                ' column.
                lstResult.Tag = Val(mParam.Value & "")
            End If
            sbInfo.Text = rParam.Value.ToString.Trim
            mConn.Close()
            mConn = Nothing
            ' Success is only the exact text "OK" from @RETURN. Any other message stays in the
            ' status bar and the save counts as failed.
            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            If mConn IsNot Nothing Then mConn.Close()
            Return False
        End Try
    End Function
    Protected Overrides Function fBaseDeleteData() As Boolean
        Dim mConn As New SqlConnection(gStrConn.StrCnn)
        Dim mCmd As New SqlCommand
        Try
            mConn.Open()
            mCmd.CommandText = "usp_DeleteTbl011"
            mCmd.CommandType = CommandType.StoredProcedure
            mCmd.Connection = mConn
            mCmd.Parameters.Clear()
            ' Delete identifies the row by form code plus c003, not by the c001 id.
            Dim mParam As SqlParameter = mCmd.Parameters.Add("@c002", SqlDbType.NVarChar, 10)
            mParam.Direction = ParameterDirection.Input
            mParam.Value = txtC002.Tag.Trim

            mParam = mCmd.Parameters.Add("@c003", SqlDbType.NVarChar, 20)
            mParam.Direction = ParameterDirection.Input
            mParam.Value = txtC003.Text.Trim

            Dim rParam As SqlParameter = mCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            rParam.Direction = ParameterDirection.Output
            mCmd.ExecuteNonQuery()
            sbInfo.Text = rParam.Value.ToString.Trim
            mConn.Close()
            mConn = Nothing
            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            If mConn IsNot Nothing Then mConn.Close()
            Return False
        End Try
    End Function
    Protected Overrides Sub fBaseSaveAddNewUpdateFormItems()
        With lstResult
            ' The new row mirrors the column layout of fLoadRptList. Its id column comes from
            ' lstResult.Tag, so fBaseSaveData must have run first.
            .Items.Add(txtC003.Text.Trim, 2)
            .Items(.Items.Count - 1).SubItems.Add(txtC004.Text.Trim)
            .Items(.Items.Count - 1).SubItems.Add(IIf(chkC005.Checked, "停用", "可用"))
            .Items(.Items.Count - 1).SubItems.Add(.Tag)
        End With
        ' Clears the boxes and refocuses so several entries can be added in a row.
        fBaseClearItems()
        txtC003.Focus()
    End Sub
    Protected Overrides Sub fBaseSaveModifyUpdateFormItems()
        ' txtC003.Tag holds the list index stored on selection; an empty tag gives 0.
        Dim mIndex As Integer = Val(txtC003.Tag & "")
        With lstResult
            .Items.Item(mIndex).SubItems(0).Text = txtC003.Text.Trim
            .Items.Item(mIndex).SubItems(1).Text = txtC004.Text.Trim
            .Items.Item(mIndex).SubItems(2).Text = IIf(chkC005.Checked, "停用", "可用")
        End With

        ' Resetting sbNote leaves modify mode, which lets tree selection load lists again.
        sbNote.Text = "Note" : sbInfo.Text = ""
        fBaseInitToolBar()
        grpBox.Enabled = False
    End Sub
    Protected Overrides Sub fBaseDeleteDataUpdateFormItems()
        ' After a delete the list and form are blanked, so a tree node must be picked again to
        ' reload.
        sbInfo.Text = "" : txtC002.Text = ""
        lstResult.Items.Clear()
        fBaseClearItems()
        fBaseInitToolBar()
    End Sub

    Private Sub txtC003_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC004.Enter, txtC003.Enter
        ' Shared by txtC003 and txtC004. sender is late-bound, so the colour and selection are set
        ' on whichever box got focus.
        sender.backcolor = gColor.GotColor
        ' Selects the whole text so typing replaces it.
        sender.SelectionStart = 0 : sender.SelectionLength = sender.Text.Length
    End Sub

    Private Sub txtC004_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC004.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                If btnRptFile.Enabled Then
                    ' F3 in txtC004 acts as the browse button, but only while that button is
                    ' enabled.
                    btnRptFile_Click(sender, e)
                End If
        End Select
    End Sub

    Private Sub txtC003_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC004.Leave, txtC003.Leave
        sender.backcolor = gColor.LostColor
    End Sub
    Private Sub tvwResult_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwResult.AfterSelect
        If tvwResult.Nodes.Count = 0 Then
            Exit Sub
        End If
        ' Ignored while in modify mode so the row being edited isn't replaced, and nodes tagged
        ' "1" never load a list.
        If sbNote.Text.Trim = tlModify.Text.Trim Or tvwResult.SelectedNode.Tag.ToString.Trim = "1" Then
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            txtC002.Tag = tvwResult.SelectedNode.Name.Trim
            txtC002.Text = tvwResult.SelectedNode.Text.Trim : fBaseClearItems()
            fLoadRptList(txtC002.Tag.ToString.Trim)
            ' Modify and delete stay off until a list row is picked.
            tlModify.Enabled = False : tlDel.Enabled = False
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            Exit Sub
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnRptFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRptFile.Click
        Dim mFileDia As New OpenFileDialog
        Try
            If mFileDia.ShowDialog = DialogResult.OK Then
                ' Only the file name, without its folder, is kept as c004.
                txtC004.Text = mFileDia.SafeFileName
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub

    Private Sub lstResult_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstResult.SelectedIndexChanged
        ' Skipped in add-new mode so clicking a row doesn't overwrite the entry being typed.
        If lstResult.Items.Count = 0 Or sbNote.Text.Trim = tlAddNew.Text.Trim Then
            Exit Sub
        End If
        Try
            Dim mListItem As New ListViewItem
            With lstResult.SelectedItems
                ' With several rows selected, the last one processed wins.
                For Each mListItem In lstResult.SelectedItems
                    txtC003.Tag = mListItem.Index.ToString
                    txtC003.Text = mListItem.SubItems(0).Text.Trim
                    txtC004.Text = mListItem.SubItems(1).Text.Trim
                    ' Any status text other than "可用" shows as checked.
                    chkC005.Checked = IIf(mListItem.SubItems(2).Text.Trim = "可用", False, True)
                    lstResult.Tag = Val(mListItem.SubItems(3).Text & "")
                Next
            End With
            tlModify.Enabled = True : tlDel.Enabled = True
        Catch
        End Try
    End Sub

    Private Sub C001_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hands the c004 box and the browse button to the shared layout helper when the form
        ' loads.
        fSysSet.gSetFindButtonSizeLocation(txtC004, btnRptFile)
    End Sub
End Class
