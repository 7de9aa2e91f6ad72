''' <summary>
''' Lists the machines that are still locked and lets the user unlock the selected one. Refresh
''' fills the grid from V_T22. The save button, relabelled as unlock, stamps the current user and
''' time onto that machine's tbl022 row, keyed by the grid's hidden ID column. It then reloads, so
''' the unlocked machine drops out of the list. Errors are shown in sbInfo rather than raised.
''' </summary>
Public Class A007
    Dim fSysSet As New sysPublic.clsPublic

    Private Sub fLoadLockedMachineData()
        ' A row counts as locked while UnLockedUserDesc is null or empty. ID must stay the first
        ' column, because the unlock step reads it back from column 0.
        Dim libSQL As String = _
            "SELECT ID,MachineDesc N'機台',LineDesc N'線別',RouteDesc N'工藝別',LockedUserDesc N'鎖定用戶',LockedTime N'鎖定時間',LockedPC N'鎖定 PC' " & _
            "FROM V_T22 " & _
            "WHERE ISNULL(UnLockedUserDesc,'')='' " & _
            "ORDER By LineDesc,RouteDesc,MachineDesc"
        Dim dt As New DataTable

        Try
            Me.Cursor = Cursors.WaitCursor
            fSysSet.gExecuteDT(libSQL, dt)
            dgvResult.DataSource = dt
            dgvResult.Columns(0).Visible = False    '不顯示流水號
        Catch ex As Exception
            sbInfo.Text = ex.Message
        Finally
            dt = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        tlAddNew.Enabled = False

        tlSave.Enabled = True
        tlSave.Text = "解鎖"
    End Sub

    Protected Overrides Sub tlRefresh_Click(ByVal sender As Object, ByVal e As EventArgs)
        MyBase.tlRefresh_Click(sender, e)
        fLoadLockedMachineData()
    End Sub

    Protected Overrides Sub tlSave_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim libSQL As String = ""

        sbInfo.Text = ""
        If dgvResult.Rows.Count = 0 Then Exit Sub    '無資料, 不處理

        Try
            tlSave.Enabled = False
            ' Style 120 renders getdate() as yyyy-mm-dd hh:mi:ss, exactly 19 characters, so
            ' nchar(19) holds it whole.
            libSQL = "update tbl022 set c005=" & sysPublic.clsPublic.gUserLoginInfo.UserID & ",c006=convert(nchar(19),getdate(),120) " & _
                     "where c001=" & _
                     dgvResult.Item(0, dgvResult.CurrentCell.RowIndex).Value
            ' The grid is reloaded only when the update reports success, so a failed unlock leaves
            ' the list unchanged.
            If fSysSet.gExecuteSQL(libSQL) Then fLoadLockedMachineData()
        Catch ex As Exception
            sbInfo.Text = ex.Message
        Finally
            ' This runs in Finally, so the button comes back even when the update throws.
            tlSave.Enabled = True
        End Try
    End Sub

    Protected Overrides Sub tlExit_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub

    '處理鍵盤事件
    Private Sub dgvResult_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvResult.KeyDown
        Select Case e.KeyCode
            Case 27 : tlExit_Click(sender, e)   'esc
        End Select
    End Sub

    Private Sub dgvResult_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgvResult.RowPostPaint
        Try
            ' The rectangle is the row header minus 4 pixels, so right-aligned numbers keep a
            ' small margin. Row index 0 is drawn as "1".
            Dim rowIndex As New Rectangle( _
            e.RowBounds.Location.X, e.RowBounds.Location.Y, _
            sender.RowHeadersWidth - 4, e.RowBounds.Height)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), _
                                sender.RowHeadersDefaultCellStyle.Font, rowIndex, _
                                sender.RowHeadersDefaultCellStyle.ForeColor, _
                                TextFormatFlags.VerticalCenter Or _
                                TextFormatFlags.Right)

        Catch ex As Exception
        End Try
    End Sub

End Class
