' A maintenance form that loads tbl030 into a two-column grid, lets the user add, edit and delete
' rows in an edit mode, and saves the changes back. fLoadDgvResult fills fDtDgvResult and copies
' c002 and c003 into the grid. The cell and row events mirror grid edits into that same DataTable,
' matching rows by position or by c002. Saving hands the table to gUpdateTable, then resets the
' form to read-only and reloads.
Imports sysPublic.clsPublic

Public Class C012
    Private fSysSet As New sysPublic.clsPublic
    ''' <summary>
    ''' Holds the loaded rows and all pending changes, and is the table passed to gUpdateTable on
    ''' save, so replacing it discards unsaved edits.
    ''' </summary>
    Private fDtDgvResult As New DataTable

    ''' <summary>
    ''' CellValidating treats AllowUserToAddRows as the edit-mode flag, so duplicate checks run only
    ''' after this is called with True.
    ''' </summary>
    Private Sub fAllowEditDgvResult(ByVal blnEdit As Boolean)
        With dgvResult
            .AllowUserToAddRows = blnEdit
            .AllowUserToDeleteRows = blnEdit
            .ReadOnly = Not blnEdit
        End With
    End Sub

    Private Sub fLoadDgvResult()
        Dim strSQL As String

        strSQL = "select c001,c002,c003,c004 from tbl030 order by c002"
        ' A new table each load keeps earlier rows and pending changes from carrying over.
        fDtDgvResult = New DataTable
        fSysSet.gExecuteDT(strSQL, fDtDgvResult)

        dgvResult.Rows.Clear()
        ' Only c002 and c003 are shown; c001 and c004 stay hidden in the table, and grid row i
        ' corresponds to table row i.
        For i As Integer = 0 To fDtDgvResult.Rows.Count - 1
            dgvResult.Rows.Add(fDtDgvResult.Rows(i)("c002"), fDtDgvResult.Rows(i)("c003"))
        Next
    End Sub

    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()
        Call fAllowEditDgvResult(False)
    End Sub

    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        ' Modify stays enabled after every toolbar reset, including the one after a successful
        ' save.
        Me.tlModify.Enabled = True
    End Sub

    Protected Overrides Sub fBasetlAddNewClick()
        MyBase.fBasetlAddNewClick()
        Call fAllowEditDgvResult(True)
    End Sub

    Protected Overrides Sub fBasetlModifyClick()
        MyBase.fBasetlModifyClick()
        Call fAllowEditDgvResult(True)
    End Sub

    Protected Overrides Sub tlRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)
        Call fLoadDgvResult()
    End Sub

    Protected Overrides Sub tlSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            sbInfo.Text = ""
            ' On success the form returns to its initial read-only state and reloads; on an
            ' exception the message shows in the status bar and the pending changes remain in
            ' fDtDgvResult.
            If fSysSet.gUpdateTable(fDtDgvResult, "select c001,c002,c003,c004 from tbl030 order by c002") Then
                Call fBaseInit()
                Call fBaseInitToolBar()
                Call fLoadDgvResult()
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString().Trim
        End Try
    End Sub

    Private Sub dgvResult_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvResult.CellEndEdit
        Try
            sbInfo.Text = ""
            With dgvResult
                ' Rows.Count includes the new-row placeholder, hence the minus one, and Select()
                ' returns only non-deleted rows. With 5 table rows, typing into the new row gives
                ' 7 grid rows, and 6 differs from 5, so a row is appended. Later edits to that row
                ' find 6 equal to 6 and update it by position.
                If .Rows.Count - 1 = fDtDgvResult.Select().Length Then
                    fDtDgvResult.Select()(e.RowIndex)("c002") = .Item(0, e.RowIndex).Value
                    fDtDgvResult.Select()(e.RowIndex)("c003") = .Item(1, e.RowIndex).Value
                Else
                    ' Appended values follow the table's column order: c001 gets 0, c002 and c003
                    ' get the cell values, and c004 gets the logged-in user ID.
                    fDtDgvResult.Rows.Add(0, .Item(0, e.RowIndex).Value, .Item(1, e.RowIndex).Value, gUserLoginInfo.UserID)
                End If
            End With
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString
        End Try
    End Sub

    Private Sub dgvResult_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvResult.CellValidating
        sbInfo.Text = ""
        If dgvResult.AllowUserToAddRows = False Then
            Exit Sub
        End If

        Try
            Select Case e.ColumnIndex
                Case 0
                    ' A blank code only sets the message and does not cancel the edit.
                    If e.FormattedValue.ToString().Trim() = "" Then
                        sbInfo.Text = "請輸入編號!"
                    End If
                    With dgvResult
                        For i As Integer = 0 To .Rows.Count - 1
                            ' Any other row with the same column-0 value cancels the edit, so the
                            ' cell stays in edit mode until the code is unique.
                            If i <> e.RowIndex And (.Item(0, i).Value = e.FormattedValue.ToString().Trim()) Then
                                sbInfo.Text = "資料[" & e.FormattedValue.ToString().Trim() & "]已存在"
                                e.Cancel = True
                                Exit For
                            End If
                        Next
                    End With

            End Select
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString
        End Try
    End Sub

    Private Sub dgvResult_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvResult.EditingControlShowing
        e.CellStyle.BackColor = gColor.GotColor
    End Sub

    Private Sub dgvResult_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgvResult.RowPostPaint
        Try
            ' The row number is drawn right-aligned in the row header, 4 pixels in from its edge.
            ' The sender is late-bound, so any failure just leaves the number undrawn.
            Dim rc As New Rectangle(e.RowBounds.Location.X, e.RowBounds.Location.Y, sender.RowHeadersWidth - 4, e.RowBounds.Height)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString, sender.RowHeadersDefaultCellStyle.Font, rc, sender.RowHeadersDefaultCellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub dgvResult_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles dgvResult.UserDeletingRow
        Try
            Dim rowOK As DataRow

            sbInfo.Text = ""
            ' Matches by c002 value rather than by position and marks every non-deleted row with
            ' that code as Deleted.
            For Each rowOK In fDtDgvResult.Rows
                If rowOK.RowState <> DataRowState.Deleted Then
                    If rowOK("c002").ToString() = dgvResult.Item(0, e.Row.Index).Value.ToString() Then
                        rowOK.Delete()
                    End If
                End If
            Next

        Catch ex As Exception
            Exit Sub
        End Try
    End Sub


End Class
