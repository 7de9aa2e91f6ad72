Imports System.Data.SqlClient
Public Class A001
    Private fSysSet As New sysPublic.clsPublic
    ''' <summary>
    ''' 更新右面樹的節點，text和tag
    ''' </summary>
    Private Sub fUpdateTvwResultTag()
        ' The node key is the record's c001, held in tvwResult.Tag, so this rewrites the node
        ' being edited in place. The rebuilt Tag must keep the Chr(176)-separated order c001,
        ' c002, c003, c004, c005 that tvwResult_AfterSelect splits by position. A checked chkC005
        ' is stored as 0 and shown with image 3; unchecked is stored as 1 with image 0.
        With tvwResult
            .Nodes.Item(.Tag.ToString.Trim).Text = Me.txtC002.Text.Trim & " " & Me.txtC003.Text.Trim
            .Nodes.Item(.Tag.ToString.Trim).ImageIndex = IIf(Me.chkC005.Checked, 3, 0)
            .Nodes.Item(.Tag.ToString.Trim).SelectedImageIndex = IIf(Me.chkC005.Checked, 3, 0)
            .Nodes.Item(.Tag.ToString.Trim).Tag = .Tag.ToString.Trim & Chr(176) & Me.txtC002.Text.Trim & Chr(176) & Me.txtC003.Text.Trim & Chr(176) & _
                                     Me.txtC004.Text.Trim & Chr(176) & IIf(Me.chkC005.Checked, 0, 1)
        End With
    End Sub
    ''' <summary>
    ''' 這個是重新加載樹的時候要使用！它會每次刷新！
    ''' </summary>
    Private Sub fLoadTvwNodes()
        ' Rows come back ordered by c002, and each one is added at root level, so the tree is a
        ' flat list in that order.
        Dim strSql As String = "select c001,c002,c002_cn,c003,c004,c005 from v_t04 order by c002"
        Dim l_dt As New DataTable
        Dim l_int As Integer = 0

        Try
            Me.Cursor = Cursors.WaitCursor

            With tvwResult
                .Nodes.Clear()
                fSysSet.gExecuteDT(strSql, l_dt)
                For i As Integer = 0 To l_dt.Rows.Count - 1
                    ' Appending "" turns a null c005 into an empty string, and Val of that is 0,
                    ' so a null or empty c005 is shown with image 3, the same as a stored 0.
                    l_int = Val(l_dt.Rows(i).Item("c005") & "")
                    ' Keying the node by c001 lets later lookups through tvwResult.Tag find it.
                    ' The text shown here is c002_cn, while saving changes the text to c002 plus
                    ' c003.
                    .Nodes.Add(l_dt.Rows(i).Item("c001").ToString.Trim, l_dt.Rows(i).Item("c002_cn").ToString.Trim, IIf(l_int = 0, 3, 0))
                    ' For example, c001 12, c002 "A1", c003 "Box", an empty c004 and c005 "1" give
                    ' "12°A1°Box°°1". Empty fields keep their separators, so the split in
                    ' AfterSelect still yields five parts.
                    .Nodes.Item(l_dt.Rows(i).Item("c001").ToString.Trim).Tag = l_dt.Rows(i).Item("c001").ToString.Trim & Chr(176) & l_dt.Rows(i).Item("c002").ToString.Trim _
                                                                        & Chr(176) & l_dt.Rows(i).Item("c003").ToString.Trim & Chr(176) & l_dt.Rows(i).Item("c004").ToString.Trim _
                                                                        & Chr(176) & l_dt.Rows(i).Item("c005").ToString.Trim
                Next
                .ExpandAll()
            End With
        Catch ex As Exception
            ' A failure only shows its message in the status bar, and the tree may be left partly
            ' filled.
            sbInfo.Text = ex.Message.ToString.Trim
        Finally
            l_dt = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' 清除数据控件的内容
    ''' </summary>
    Protected Overrides Sub fBaseClearItems()
        Me.txtC002.Text = ""
        Me.txtC003.Text = ""
        Me.txtC004.Text = ""
        ' An unchecked box is later saved as c005 "1".
        Me.chkC005.Checked = False
    End Sub
    ''' <summary>
    ''' 初始化，并且禁用
    ''' </summary>
    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()
        ' The tree starts empty and is filled only by a refresh. The edit fields stay disabled
        ' until add or modify is chosen.
        Me.tvwResult.Nodes.Clear()
        Me.grpBox.Enabled = False
    End Sub
    ''' <summary>
    ''' 新增，并且启用数据控件
    ''' </summary>
    Protected Overrides Sub fBasetlAddNewClick()
        MyBase.fBasetlAddNewClick()
        Me.grpBox.Enabled = True
        Me.txtC002.Focus()
    End Sub
    ''' <summary>
    ''' modify也启用数据控件
    ''' </summary>
    Protected Overrides Sub fBasetlModifyClick()
        MyBase.fBasetlModifyClick()
        Me.grpBox.Enabled = True
        Me.txtC002.Focus()
    End Sub
    Protected Overrides Sub tlRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)
        ' The tree is rebuilt after the base refresh has run.
        Call Me.fLoadTvwNodes()
    End Sub
    ''' <summary>
    ''' 检测
    ''' </summary>
    Protected Overrides Function fBaseBlnSaveData() As Boolean
        ' Select Case True tests the cases from top to bottom, so the first empty required field
        ' gets the message and the focus. txtC004 and chkC005 are optional.
        Select Case True
            Case "" = Me.txtC002.Text.Trim
                sbInfo.Text = "請輸入" & Me.lblC002.Text.Trim & "!"
                Me.txtC002.Focus()
                Return False
            Case "" = Me.txtC003.Text.Trim
                sbInfo.Text = "請輸入" & Me.lblC003.Text.Trim & "!"
                Me.txtC003.Focus()
                Return False
            Case Else
                Return True
        End Select
    End Function
    ''' <summary>
    ''' 拿c001的值时候要，判断是不是修改！
    ''' </summary>
    Protected Overrides Function fBaseSaveData(ByVal blnAddNew As Boolean) As Boolean
        Dim l_SqlCnn As New SqlConnection(sysPublic.clsPublic.gStrConn.StrCnn)
        Dim l_SqlCmd As New SqlCommand

        Try
            l_SqlCnn.Open()
            If blnAddNew Then
                l_SqlCmd.CommandText = "usp_InsertTbl004"
            Else
                l_SqlCmd.CommandText = "usp_UpdateTbl004"
            End If
            l_SqlCmd.CommandType = CommandType.StoredProcedure
            l_SqlCmd.Connection = l_SqlCnn

            l_SqlCmd.Parameters.Clear()
            Dim l_pmtC001 As New SqlParameter
            Dim l_pmt As SqlParameter
            ' For an update, c001 comes from tvwResult.Tag, which AfterSelect sets. If the Tag is
            ' empty, Val gives 0.
            If Not blnAddNew Then
                l_pmtC001 = l_SqlCmd.Parameters.Add("@c001", SqlDbType.Int)
                l_pmtC001.Direction = ParameterDirection.Input
                l_pmtC001.Value = Val(tvwResult.Tag & "")
            End If
            l_pmt = l_SqlCmd.Parameters.Add("@c002", SqlDbType.NVarChar, 10)
            l_pmt.Direction = ParameterDirection.Input
            l_pmt.Value = Me.txtC002.Text.Trim
            l_pmt = l_SqlCmd.Parameters.Add("@c003", SqlDbType.NVarChar, 50)
            l_pmt.Direction = ParameterDirection.Input
            l_pmt.Value = Me.txtC003.Text.Trim
            l_pmt = l_SqlCmd.Parameters.Add("@c004", SqlDbType.NVarChar, 50)
            l_pmt.Direction = ParameterDirection.Input
            l_pmt.Value = Me.txtC004.Text.Trim
            l_pmt = l_SqlCmd.Parameters.Add("@c005", SqlDbType.NChar, 1)
            l_pmt.Direction = ParameterDirection.Input
            ' A checked box maps to "0", matching the image rule used when the tree is built.
            l_pmt.Value = IIf(Me.chkC005.Checked, "0", "1")
            l_pmt = l_SqlCmd.Parameters.Add("@c006", SqlDbType.Int)
            l_pmt.Direction = ParameterDirection.Input
            l_pmt.Value = sysPublic.clsPublic.gUserLoginInfo.UserID
            ' On insert, @c001 is an output parameter that receives the new key.
            If blnAddNew Then
                l_pmtC001 = l_SqlCmd.Parameters.Add("@c001", SqlDbType.Int)
                l_pmtC001.Direction = ParameterDirection.Output
            End If
            ' The procedure reports its outcome through @RETURN. Only the exact text "OK" counts
            ' as success; any other text is left in the status bar and the save returns False.
            l_pmt = l_SqlCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            l_pmt.Direction = ParameterDirection.Output
            l_SqlCmd.ExecuteNonQuery()
            ' The new key is stored in tvwResult.Tag so fBaseSaveAddNewUpdateFormItems can add a
            ' node under that key.
            If blnAddNew Then Me.tvwResult.Tag = Val(l_pmtC001.Value & "")
            Me.sbInfo.Text = l_pmt.Value.ToString.Trim
            l_SqlCnn.Close()
            l_SqlCnn = Nothing
            Return IIf(Me.sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            Me.sbInfo.Text = ex.Message.ToString.Trim
            If l_SqlCnn IsNot Nothing Then l_SqlCnn.Close()
            Return False
        End Try

    End Function
    Protected Overrides Function fBaseDeleteData() As Boolean
        Dim l_SqlCnn As New SqlConnection(sysPublic.clsPublic.gStrConn.StrCnn)
        ' The delete is identified by the c002 text in txtC002, and no c001 is sent.
        Dim l_SqlCmd As New SqlCommand("usp_DeleteTbl004", l_SqlCnn)
        Try
            l_SqlCnn.Open()
            l_SqlCmd.CommandType = CommandType.StoredProcedure

            l_SqlCmd.Parameters.Clear()
            Dim l_pmt As New SqlParameter
            l_pmt = l_SqlCmd.Parameters.Add("@c002", SqlDbType.NVarChar, 10)
            l_pmt.Direction = ParameterDirection.Input
            l_pmt.Value = Me.txtC002.Text.Trim
            l_pmt = l_SqlCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            l_pmt.Direction = ParameterDirection.Output
            l_SqlCmd.ExecuteNonQuery()
            Me.sbInfo.Text = l_pmt.Value.ToString.Trim
            l_SqlCnn.Close()
            l_SqlCnn = Nothing
            ' As with saving, success depends only on @RETURN being "OK".
            Return IIf(Me.sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            If l_SqlCnn IsNot Nothing Then l_SqlCnn.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' 新增的时候更新树
    ''' </summary>
    Protected Overrides Sub fBaseSaveAddNewUpdateFormItems()
        ' The node is added under the new c001 key, and fUpdateTvwResultTag then sets its text and
        ' Tag. The toolbar is not reset and the group box stays enabled, so the form stays ready
        ' for another entry.
        Me.tvwResult.Nodes.Add(Me.tvwResult.Tag.ToString.Trim, Me.txtC002.Text.Trim & " " & Me.txtC003.Text.Trim, IIf(Me.chkC005.Checked, 3, 0), IIf(Me.chkC005.Checked, 3, 0))
        Call Me.fUpdateTvwResultTag()
        Call Me.fBaseClearItems()
        Me.txtC002.Focus()
    End Sub
    Protected Overrides Sub fBaseSaveModifyUpdateFormItems()
        ' After a modify, the node is rewritten, the toolbar reset and the fields locked. Setting
        ' sbNote to "Note" stops AfterSelect from ignoring selections.
        Call fUpdateTvwResultTag()
        Call fBaseClearItems()
        Call fBaseInitToolBar()
        Me.grpBox.Enabled = False
        Me.sbNote.Text = "Note"
        Me.sbInfo.Text = ""
    End Sub
    Protected Overrides Sub fBaseDeleteDataUpdateFormItems()
        sbInfo.Text = ""
        ' This removes whichever node is selected, so it assumes the selection is still the record
        ' that was just deleted.
        Me.tvwResult.Nodes.Remove(Me.tvwResult.SelectedNode)
        Call fBaseClearItems()
        Call fBaseInitToolBar()
    End Sub

    ''' <summary>
    ''' 顏色進入失去
    ''' </summary>
    Private Sub txtC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC004.Enter, txtC002.Enter, txtC003.Enter
        ' sender is an Object, so these members are resolved at run time. All text is selected on
        ' entry so typing replaces it.
        sender.backcolor = sysPublic.clsPublic.gColor.GotColor
        sender.SelectionStart = 0
        sender.SelectionLength = sender.Text.Length
    End Sub
    Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC004.Leave, txtC002.Leave, txtC003.Leave
        sender.backcolor = sysPublic.clsPublic.gColor.LostColor
    End Sub
    ''' <summary>
    ''' 更新数据控件的数据
    ''' </summary>
    Private Sub tvwResult_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwResult.AfterSelect
        Dim l_array() As String

        ' Selections are ignored while sbNote matches the caption of the add or modify button, so
        ' an edit in progress is not overwritten by a click in the tree.
        If Me.tvwResult.Nodes.Count = 0 Then Exit Sub
        If Me.sbNote.Text.Trim = Me.tlAddNew.Text.Trim Or Me.sbNote.Text.Trim = Me.tlModify.Text.Trim Then Exit Sub

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Modify and delete are re-enabled only after the Tag parses. A Tag with fewer than
            ' five fields throws, and both buttons stay disabled.
            tlModify.Enabled = False
            tlDel.Enabled = False
            l_array = Me.tvwResult.SelectedNode.Tag.ToString.Trim.Split(Chr(176))
            Me.tvwResult.Tag = l_array(0).Trim
            Me.txtC002.Text = l_array(1).Trim
            Me.txtC003.Text = l_array(2).Trim
            Me.txtC004.Text = l_array(3).Trim
            ' A stored "0" means checked, the reverse of the save mapping.
            Me.chkC005.Checked = IIf(l_array(4).Trim = "0", True, False)
            tlModify.Enabled = True
            tlDel.Enabled = True
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub A001_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
