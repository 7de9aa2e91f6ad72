' A form that links the item chosen in cboC002 to codes picked from a tree. Refresh fills the
' combo through gLoadUserData and fills tvwResult from v_t07. Choosing a combo item lists that
' item's linked codes from v_t09 in tvwC003. Double-clicking a tvwResult node calls
' usp_InsertTbl009 and copies the node, and double-clicking a tvwC003 node calls usp_DeleteTbl009
' and removes it. Each stored procedure reports back through @RETURN, which is shown in sbInfo,
' and the tree changes only when that text is "OK".
Imports sysPublic
Imports sysPublic.clsPublic
Imports sysPublic.clsLoadDataItems
Imports System.Data.SqlClient


Public Class B004
    Private fSysSet As New clsPublic
    Private fSysLoad As New clsLoadDataItems
    ''' <summary>
    ''' Links are added by double-clicking tvwResult, so the base Add button is turned off once the
    ''' base toolbar is set up.
    ''' </summary>
    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()

        tlAddNew.Enabled = False

    End Sub


    ''' <summary>
    ''' Only the combo text and the linked tree are cleared; tvwResult keeps its nodes.
    ''' </summary>
    Protected Overrides Sub fBaseClearItems()
        cboC002.Text = ""
        tvwC003.Nodes.Clear()
    End Sub

    '-----------------------------------------------------------------
    Private Sub fLoadTvwNodes()

        Dim VSQLStr As String
        VSQLStr = "select c002,c002_name from v_t07 where c004='1' order by c002"

        Dim DT As New DataTable

        Try
            sbInfo.Text = ""
            Me.Cursor = Cursors.WaitCursor

            ' Cleared first so a repeated refresh does not add the same nodes twice.
            tvwResult.Nodes.Clear()
            fSysSet.gExecuteDT(VSQLStr, DT)

            For i As Integer = 0 To DT.Rows.Count - 1
                With tvwResult
                    ' The node key is the trimmed c002. That key is what fBlnAddTvwC003 compares
                    ' and what fSaveData sends as @c003.
                    .Nodes.Add(DT.Rows(i)("c002").ToString.Trim, DT.Rows(i)("c002_name").ToString.Trim)
                End With
            Next

            tvwResult.ExpandAll()
        Catch ex As Exception
            ' Errors are shown in the status bar, not raised, so the tree may be left partly
            ' filled.
            sbInfo.Text = ex.Message.ToString.Trim
        Finally
            DT = Nothing
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    '-----------------------------------------------------------------

    Private Sub fLoadCboItems()

        Try
            sbInfo.Text = ""
            Me.Cursor = Cursors.WaitCursor
            cboC002.Text = ""
            ' The combo's SelectedValue later supplies @c002 and the v_t09 filter.
            fSysLoad.gLoadUserData(cboC002)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub fLoadTvwC003(ByVal mUserNo As String)
        Dim VSQLStr As String
        ' Single quotes are doubled so the value stays inside the SQL literal; for example O'K is
        ' sent as O''K.
        VSQLStr = "select c003_no,c003_name from v_t09 where c002_no='" & mUserNo.Trim.Replace("'", "''") & "' order by c003_no"

        Dim DT As New DataTable

        Try
            Me.Cursor = Cursors.WaitCursor
            tvwC003.Nodes.Clear()
            fSysSet.gExecuteDT(VSQLStr, DT)

            For i As Integer = 0 To DT.Rows.Count - 1
                tvwC003.Nodes.Add(DT.Rows(i)("c003_no").ToString.Trim, DT.Rows(i)("c003_name").ToString.Trim)
            Next
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        Finally
            DT = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Scans the linked nodes by trimmed key. On the first match with the selected source node it
    ''' writes a message naming that key and returns False.
    ''' </summary>
    Private Function fBlnAddTvwC003() As Boolean
        For Each tvw As TreeNode In tvwC003.Nodes
            If tvw.Name.Trim = tvwResult.SelectedNode.Name.Trim Then
                sbInfo.Text = "角色[" & tvw.Name.Trim & "]已添加!"

                Return False
            End If
        Next

        Return True
    End Function

    Private Function fSaveData() As Boolean
        Dim DBconn As New SqlClient.SqlConnection(gStrConn.StrCnn)
        Dim myCmd As New SqlClient.SqlCommand("usp_InsertTbl009", DBconn)

        Try
            sbInfo.Text = ""
            DBconn.Open()
            myCmd.CommandType = CommandType.StoredProcedure
            myCmd.Parameters.Clear()
            ' @c002 comes from the combo value, @c003 from the selected source node's key, and
            ' @c004 from the logged-in user.
            myCmd.Parameters.Add("@c002", SqlDbType.NVarChar, 10).Value = cboC002.SelectedValue.ToString.Trim
            myCmd.Parameters.Add("@c003", SqlDbType.NVarChar, 20).Value = tvwResult.SelectedNode.Name.Trim
            myCmd.Parameters.Add("@c004", SqlDbType.Int).Value = gUserLoginInfo.UserID

            Dim parReturn As SqlClient.SqlParameter
            ' An output parameter of up to 1000 characters that carries the procedure's status
            ' text.
            parReturn = myCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            parReturn.Direction = ParameterDirection.Output

            myCmd.ExecuteNonQuery()
            sbInfo.Text = parReturn.Value.ToString.Trim


            '**********************************************************************
            '关闭连接，并将对象置为空
            DBconn.Close()
            DBconn = Nothing
            ' Success requires the trimmed reply to be exactly "OK". Any other reply returns False
            ' and stays visible in sbInfo.
            Return IIf(sbInfo.Text.Trim = "OK", True, False)

            '**********************************************************************

        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            Return False
        Finally
            myCmd.Dispose()
            ' On the success path DBconn is already Nothing, so this close only runs after an
            ' exception.
            If DBconn IsNot Nothing Then DBconn.Close()
        End Try

    End Function


    '删除数据
    Private Function fDeleteData() As Boolean
        Dim DBconn As New SqlClient.SqlConnection(gStrConn.StrCnn)
        Dim myCmd As New SqlClient.SqlCommand("usp_DeleteTbl009", DBconn)

        Try

            DBconn.Open()
            myCmd.CommandType = CommandType.StoredProcedure
            myCmd.Parameters.Clear()
            myCmd.Parameters.Add("@c002", SqlDbType.NVarChar, 10).Value = cboC002.SelectedValue.ToString.Trim
            ' The key comes from the selected linked node, so the delete targets the node that was
            ' double-clicked.
            myCmd.Parameters.Add("@c003", SqlDbType.NVarChar, 20).Value = tvwC003.SelectedNode.Name.Trim

            Dim parReturn As SqlClient.SqlParameter
            parReturn = myCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            parReturn.Direction = ParameterDirection.Output

            myCmd.ExecuteNonQuery()
            sbInfo.Text = parReturn.Value.ToString.Trim


            '**********************************************************************
            '关闭连接，并将对象置为空
            DBconn.Close()
            DBconn = Nothing
            ' Uses the same "OK" rule as fSaveData; any other reply is left in sbInfo.
            Return IIf(sbInfo.Text.Trim = "OK", True, False)

            '**********************************************************************

        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            Return False
        Finally
            myCmd.Dispose()
            If DBconn IsNot Nothing Then DBconn.Close()
        End Try

    End Function

    Protected Overrides Sub tlRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' After the base refresh, the combo is reloaded before the source tree.
        MyBase.tlRefresh_Click(sender, e)
        fLoadCboItems()
        fLoadTvwNodes()
    End Sub

    Protected Overrides Sub tlExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


    Private Sub cboC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboC002.Enter
        ' sender is late-bound here, so the BackColor property is resolved at run time.
        sender.backcolor = gColor.GotColor
    End Sub

    Private Sub cboC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboC002.Leave
        sender.backcolor = gColor.LostColor
    End Sub


    Private Sub cboC002_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboC002.SelectedIndexChanged
        With cboC002
            ' An empty list, blank text or no selection clears the linked tree instead of running
            ' a query.
            If .Items.Count = 0 Or .Text.Trim = "" Or cboC002.SelectedIndex = -1 Then
                tvwC003.Nodes.Clear()
                Exit Sub
            End If
            fLoadTvwC003(.SelectedValue.ToString.Trim)
        End With

    End Sub

    '------------------------------------------------------------------------------------------------------------------
    Private Sub tvwResult_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvwResult.DoubleClick

        ' Nothing happens unless the source tree has nodes and a combo item is really selected.
        If tvwResult.Nodes.Count = 0 Or cboC002.Text.Trim = "" Or cboC002.SelectedIndex = -1 Then Exit Sub
        If Not fBlnAddTvwC003() Then Exit Sub

        If fSaveData() Then
            ' The node is copied with its key and text only after the insert reports OK, so the
            ' linked tree matches what was saved.
            tvwC003.Nodes.Add(tvwResult.SelectedNode.Name, tvwResult.SelectedNode.Text)
        End If

    End Sub

    Private Sub tvwC003_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvwC003.DoubleClick

        If tvwC003.Nodes.Count = 0 Or cboC002.Text.Trim = "" Or cboC002.SelectedIndex = -1 Then Exit Sub

        If fDeleteData() Then
            ' The node is removed only after the procedure reports OK.
            tvwC003.Nodes.Remove(tvwC003.SelectedNode)
        End If

    End Sub


End Class
