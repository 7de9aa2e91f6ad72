' Maintains a header record through stored procedures, plus a grid of detail rows that each pair a
' text value with an item chosen from tbl024. Toolbar overrides switch the form between search,
' add and modify modes, and each mode sets which find buttons and grid edits are allowed. Grid
' edits, lookups and deletions are mirrored into fDtResult, which fUpdateDgvResult writes to
' tbl029 after the header save. The header id in txtC002.Tag ties the two together; a search or
' the insert's output parameter sets it. fDvPN, filled by fLoadPN, maps item ids to codes and is
' read whenever grid rows are built, and Excel import starts a new record and appends the rows
' whose code matches a loaded item.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports sysPublic
Imports sysPublic.clsPublic
Imports sysPublic.clsRegKey
Imports System.Data.SqlClient
Imports System.Threading

Public Class C011

    ''' <summary>
    ''' Created on each import click; its only job is to hand fImportData to the UI thread.
    ''' </summary>
    Dim fThread As Thread
    Dim fSysSet As New clsPublic
    Dim fSysLoad As New clsLoadDataItems

    ''' <summary>
    ''' View over the PN table, where column 0 is c001 and column 1 is 編號. Every reader sets
    ''' RowFilter itself before reading, so no method depends on a filter left by another.
    ''' </summary>
    Dim fDvPN As DataView 'tbl024

    ''' <summary>
    ''' Detail rows mirrored from the grid: grid row i matches the i-th non-deleted row, c003 holds
    ''' column 0's value and c004 holds the item id kept in column 2's Tag.
    ''' </summary>
    Dim fDtResult As New DataTable 'tbl029
    ''' <summary>
    ''' Holds the PN table behind fDvPN; the lookup dialogs receive the table itself, so fDvPN's
    ''' current filter does not limit them.
    ''' </summary>
    Dim fDsResultSearch As New DataSet

    ''' <summary>
    ''' Fills the header text boxes and appends one grid row and one matching fDtResult row per
    ''' imported line, using column 2 as the value and column 3 as the item code.
    ''' </summary>
    Private Sub fImportDataAddList(ByVal dt As DataTable)
        Dim i As Integer = 0
        ' Header text comes from the first row only; fImportData returns early on an empty table,
        ' so row 0 exists here.
        txtC002.Text = CType(dt.Rows(0).Item(0), String)
        txtC003.Text = CType(dt.Rows(0).Item(1), String)
        For i = 0 To dt.Rows.Count - 1 Step 1
            ' Appending "" turns a DBNull cell into empty text before Trim, so blank codes simply
            ' match nothing.
            fDvPN.RowFilter = "編號='" & Trim(CType(dt.Rows(i).Item(3) & "", String)) & "'"
            ' Lines whose code is not among the loaded items are skipped without any message.
            If fDvPN.Count > 0 Then
                With dgvResult.Rows
                    Dim intNewRowIdx As Integer = .Add(New Object() {Trim(CType(dt.Rows(i).Item(2) & "", String)), Trim(CType(dt.Rows(i).Item(3) & "", String)), "..."})
                    dgvResult(2, intNewRowIdx).Tag = fDvPN(0).Item(0)
                    Dim drNew As DataRow = fDtResult.NewRow()
                    drNew.Item("c001") = 0
                    ' For a new record the Tag may still be empty, which Val turns into 0;
                    ' fUpdateDgvResult(True) overwrites c002 on every row before saving.
                    drNew.Item("c002") = Val(txtC002.Tag & "")
                    drNew.Item("c003") = Trim(CType(dt.Rows(i).Item(2) & "", String))
                    drNew.Item("c004") = fDvPN(0).Item(0)
                    fDtResult.Rows.Add(drNew)
                End With
            End If
        Next
    End Sub

    ''' <summary>
    ''' Started on the separate thread of fBasetlImportClick and run on the UI thread. Cancelling
    ''' the dialog or opening a file with no rows leaves the grid unchanged. Any error text goes to
    ''' the status bar.
    ''' </summary>
    Private Sub fImportData()
        ' Invoke blocks the background thread until the UI-thread call returns, so the dialog and
        ' all grid changes happen on the UI thread.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf fImportData))
            Return
        End If
        Dim openf As New OpenFileDialog
        With openf
            .Filter = "Excel 文件(*.xls)|*.xls"
            .DefaultExt = "*.xls"
        End With
        Try
            sbInfo.Text = ""
            If openf.ShowDialog() = DialogResult.OK Then
                Dim dtResult As New DataTable
                ' The chosen workbook path is passed to gExecuteDT, which returns the sheet's rows
                ' as a table.
                dtResult = fSysSet.gExecuteDT(openf.FileName.Trim)
                If dtResult.Rows.Count = 0 Then
                    Exit Sub
                End If
                fImportDataAddList(dtResult)
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message
        End Try
    End Sub

    Private Sub fLoadPN()
        ' A fresh DataSet replaces the old PN table, and fDvPN is rebuilt over the new one at the
        ' end.
        fDsResultSearch = New DataSet
        fDsResultSearch.Tables.Clear()
        fDsResultSearch.Tables.Add("PN")
        ' Column order matters: code elsewhere reads index 0 as the id and index 1 as the code,
        ' and the lookup dialog returns its values in this order.
        Dim strSQL As String = "select c001,c002 N'編號',c003 N'名稱',c004 N'封裝方式',c005 N'規格',c006 N'備註' from tbl024 order by c002"
        fSysSet.gExecuteDT(strSQL, fDsResultSearch.Tables("PN"))
        fDvPN = New DataView(fDsResultSearch.Tables("PN"))
    End Sub

    ''' <summary>
    ''' Read-only mode also hides the new-row placeholder, which changes Rows.Count as used by
    ''' fAddList.
    ''' </summary>
    Private Sub fAllowEditDgvResult(ByVal blnEdit As Boolean)
        dgvResult.AllowUserToAddRows = blnEdit
        dgvResult.AllowUserToDeleteRows = blnEdit
        dgvResult.ReadOnly = Not blnEdit
    End Sub

    ''' <summary>
    ''' Rebuilds both the grid and fDtResult from tbl029 for one header id, showing each row's item
    ''' code looked up through fDvPN.
    ''' </summary>
    Private Sub fLoadDgvResultList(ByVal mMainID As Integer)
        Dim strSQL As String = "select c001,c002,c003,c004 from tbl029 where c002=" & mMainID & " order by c003"
        dgvResult.Rows.Clear()
        fDtResult = New DataTable
        fSysSet.gExecuteDT(strSQL, fDtResult)
        For i As Integer = 0 To fDtResult.Rows.Count - 1 Step 1
            ' fDvPN(0) has a row only if the stored c004 is among the loaded items.
            fDvPN.RowFilter = "c001=" & fDtResult.Rows(i)("c004")
            With dgvResult.Rows
                .Add(New Object() {fDtResult.Rows(i)("c003"), fDvPN(0)(1), "..."})
                ' The grid was cleared first, so the new row's index equals i.
                dgvResult(2, i).Tag = fDtResult.Rows(i)("c004")
            End With
        Next
    End Sub

    ''' <summary>
    ''' Called with -1 for a new record; the resulting table gives fAddList and the import the
    ''' columns they fill.
    ''' </summary>
    Private Sub fEditDgvResult(ByVal mMainID As Integer)
        fAllowEditDgvResult(True)
        fLoadDgvResultList(mMainID)
    End Sub

    ''' <summary>
    ''' Writes fDtResult to tbl029 through gUpdateTable. On add, every row first gets the header id
    ''' that the insert stored in txtC002.Tag. Errors go to the status bar and return False, so the
    ''' caller skips its follow-up steps.
    ''' </summary>
    Private Function fUpdateDgvResult(ByVal blnAddNew As Boolean) As Boolean
        Dim strSQL As String = "select c001,c002,c003,c004 from tbl029"
        sbInfo.Text = ""
        Try
            If blnAddNew Then
                For i As Integer = 0 To fDtResult.Rows.Count - 1 Step 1
                    fDtResult.Rows(i)("c002") = Val(txtC002.Tag & "")
                Next
                strSQL &= " where c002=-1"
            Else
                strSQL &= " where c002=" & Val(txtC002.Tag & "")
            End If
            ' The select text, filtered to the current header or to c002=-1 on add, is passed to
            ' gUpdateTable together with the changed rows.
            fSysSet.gUpdateTable(fDtResult, strSQL & " order by c003")
            Return True
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Keeps fDtResult in step with one grid row after an edit or lookup.
    ''' </summary>
    Private Sub fAddList(ByVal RowIndex As Integer)
        With dgvResult
            ' Rows.Count includes the placeholder new row, and Select() with no filter skips
            ' deleted rows. Example: 3 data rows + placeholder = 4, 4-1 = 3 = table rows, so row
            ' RowIndex is updated in place. After typing into the placeholder there are 5 rows, 4
            ' ≠ 3, so a new row is appended.
            If (.Rows.Count - 1) = fDtResult.Select().Length Then
                fDtResult.Select()(RowIndex).Item("c003") = .Item(0, RowIndex).Value
                fDtResult.Select()(RowIndex).Item("c004") = Val(.Item(2, RowIndex).Tag & "")
            Else
                Dim drNew As DataRow = fDtResult.NewRow()
                drNew.Item("c001") = 0
                drNew.Item("c002") = Val(txtC002.Tag & "")
                drNew.Item("c003") = .Item(0, RowIndex).Value
                drNew.Item("c004") = Val(.Item(2, RowIndex).Tag & "")
                ' c001 = 0 marks the row as new; c002 is rewritten on an add save.
                fDtResult.Rows.Add(drNew)
            End If
        End With
    End Sub

    Protected Overrides Sub fBaseClearItems()
        txtC002.Text = ""
        txtC003.Text = ""
        dgvResult.Rows.Clear()
    End Sub

    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        tlSearch.Enabled = True
        tlImport.Enabled = True
    End Sub

    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()
        btnFindC002.Enabled = True
        btnFindC003.Enabled = False
        fAllowEditDgvResult(False)
    End Sub

    ''' <summary>
    ''' Both text boxes must be non-blank; the message names the missing field by its label, and
    ''' focus moves to that box.
    ''' </summary>
    Protected Overrides Function fBaseBlnSaveData() As Boolean
        If txtC002.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & lblC002.Text.Trim & "!"
            txtC002.Focus()
            Return False
        End If
        If txtC003.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & lblC003.Text.Trim & "!"
            txtC003.Focus()
            Return False
        End If
        Return True
    End Function

    Protected Overrides Function fBaseSaveData(ByVal blnAddNew As Boolean) As Boolean
        Dim myConnection As New SqlConnection(clsPublic.gStrConn.StrCnn)
        Dim myCommand As New SqlCommand()
        Try
            myConnection.Open()
            ' Both procedures take the same parameters; only the direction of @c001 differs.
            myCommand.CommandText = IIf(blnAddNew = True, "usp_InsertTbl028", "usp_UpdateTbl028")
            myCommand.CommandType = CommandType.StoredProcedure
            myCommand.Connection = myConnection
            myCommand.Parameters.Clear()

            Dim pID As New SqlParameter
            If Not blnAddNew Then
                ' On update @c001 carries the current header id as input; on insert it is added
                ' below as an output.
                myCommand.Parameters.Add("@c001", SqlDbType.Int).Value = Val(txtC002.Tag & "")
            End If
            myCommand.Parameters.Add("@c002", SqlDbType.NVarChar, 50).Value = txtC002.Text.Trim
            myCommand.Parameters.Add("@c003", SqlDbType.NVarChar, 50).Value = txtC003.Text.Trim
            myCommand.Parameters.Add("@c004", SqlDbType.Int).Value = gUserLoginInfo.UserID
            If blnAddNew Then
                pID = myCommand.Parameters.Add("@c001", SqlDbType.Int)
                pID.Direction = ParameterDirection.Output
            End If
            Dim pMessage As SqlParameter = myCommand.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            pMessage.Direction = ParameterDirection.Output
            myCommand.ExecuteNonQuery()

            If blnAddNew Then
                ' Keeps the new header id so that fUpdateDgvResult and later edits refer to the
                ' inserted record.
                txtC002.Tag = Val(pID.Value & "")
            End If

            sbInfo.Text = pMessage.Value.ToString.Trim
            myConnection.Close()
            myConnection = Nothing
            ' Only the exact message "OK" counts as success; any other text stays visible as the
            ' reason.
            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            If myConnection IsNot Nothing Then myConnection.Close()
            Return False
        End Try
    End Function

    Protected Overrides Function fBaseDeleteData() As Boolean
        Dim myConnection As New SqlConnection(clsPublic.gStrConn.StrCnn)
        Dim myCommand As New SqlCommand("usp_DeleteTbl028", myConnection)
        Try
            myConnection.Open()
            myCommand.CommandType = CommandType.StoredProcedure
            myCommand.Parameters.Clear()
            ' The delete procedure is keyed by the code text in txtC002, not by the id in its Tag.
            myCommand.Parameters.Add("@c002", SqlDbType.NVarChar, 50).Value = txtC002.Text.Trim
            Dim pMessage As SqlParameter = myCommand.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            pMessage.Direction = ParameterDirection.Output
            myCommand.ExecuteNonQuery()
            sbInfo.Text = pMessage.Value.ToString.Trim
            myConnection.Close()
            myConnection = Nothing
            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            If myConnection IsNot Nothing Then myConnection.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' After a new header saves, writes its detail rows, then clears the form and loads an empty
    ''' editable list so that the next record can be typed straight away.
    ''' </summary>
    Protected Overrides Sub fBaseSaveAddNewUpdateFormItems()
        If fUpdateDgvResult(True) Then
            ' fBaseClearItems clears the text and grid but not txtC002.Tag; the fresh fDtResult
            ' comes from fEditDgvResult(-1).
            fBaseClearItems()
            fEditDgvResult(-1)
            txtC002.Focus()
        End If
    End Sub

    ''' <summary>
    ''' After a successful update the form returns to search mode with a read-only grid and
    ''' refreshed toolbar.
    ''' </summary>
    Protected Overrides Sub fBaseSaveModifyUpdateFormItems()
        If fUpdateDgvResult(False) Then
            fBaseInit()
            fBaseInitToolBar()
        End If
    End Sub

    ''' <summary>
    ''' After a delete the form returns to search mode.
    ''' </summary>
    Protected Overrides Sub fBaseDeleteDataUpdateFormItems()
        fBaseInit()
        fBaseInitToolBar()
    End Sub

    ''' <summary>
    ''' In add mode the header search is disabled and the model lookup enabled, and an empty
    ''' editable list is loaded.
    ''' </summary>
    Protected Overrides Sub fBasetlAddNewClick()
        MyBase.fBasetlAddNewClick()
        btnFindC002.Enabled = False
        btnFindC003.Enabled = True
        fEditDgvResult(-1)
        txtC002.Focus()
    End Sub

    ''' <summary>
    ''' Unlike add, this keeps the rows already loaded by the search, so fDtResult still mirrors the
    ''' grid.
    ''' </summary>
    Protected Overrides Sub fBasetlModifyClick()
        MyBase.fBasetlModifyClick()
        fAllowEditDgvResult(True)
        btnFindC002.Enabled = False
        btnFindC003.Enabled = True
        txtC002.Focus()
    End Sub

    ''' <summary>
    ''' Search mode enables the header lookup and disables the model lookup; the F3 handlers follow
    ''' these flags.
    ''' </summary>
    Protected Overrides Sub fBasetlSearchClick()
        MyBase.fBasetlSearchClick()
        btnFindC002.Enabled = True
        btnFindC003.Enabled = False
        txtC002.Focus()
    End Sub

    Protected Overrides Sub fBasetlImportClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The new-record state is entered before the file dialog opens, so imported rows become a
        ' new header's details.
        tlAddNew_Click(sender, e)
        Try
            fThread = New Thread(AddressOf fImportData)
            ' The thread is set to STA before Start; any error while starting it is ignored.
            fThread.SetApartmentState(ApartmentState.STA)
            fThread.Start()
        Catch ex As Exception
        End Try
    End Sub

    Protected Overrides Sub tlRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)
        ' Reloads the item list after the base refresh, so codes typed or imported afterwards
        ' resolve against current data.
        fLoadPN()
    End Sub

    ''' <summary>
    ''' Shared by both text boxes; sender is used late-bound to highlight the box and select all of
    ''' its text.
    ''' </summary>
    Private Sub txtC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Enter, txtC003.Enter
        sender.backcolor = gColor.GotColor
        Try
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtC002_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC002.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                ' F3 acts only when the current mode has enabled the find button.
                If btnFindC002.Enabled Then
                    btnFindC002_Click(sender, e)
                End If
        End Select
    End Sub

    Private Sub txtC003_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC003.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                If btnFindC003.Enabled Then
                    btnFindC003_Click(sender, e)
                End If
        End Select
    End Sub

    Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Leave, txtC003.Leave
        sender.backcolor = gColor.LostColor
    End Sub

    ''' <summary>
    ''' In edit mode, clicking the "..." column opens an item lookup for that row, stores the chosen
    ''' id and code, and then warns about a duplicate value and code pair.
    ''' </summary>
    Private Sub dgvResult_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvResult.CellClick
        Dim mWhere As String = ""
        If dgvResult.ReadOnly Then Exit Sub
        sbInfo.Text = ""
        Select Case e.ColumnIndex
            Case 2
                If e.RowIndex < 0 Then Exit Sub
                ' Rows without a value in column 0 get no lookup.
                If Trim(dgvResult.Item(0, e.RowIndex).Value & "") = "" Then Exit Sub
                ' The lookup starts filtered to codes containing the text already in column 1.
                mWhere = "[編號] like '%" & dgvResult.Item(e.ColumnIndex - 1, e.RowIndex).Value & "%'"
                Dim mResultList As DataQueryItems = fSysSet.gShowFormsSearchData(fDsResultSearch.Tables("PN"), 1, mWhere, 532, 438)
                If mResultList.DlgResult = Windows.Forms.DialogResult.OK Then
                    dgvResult.Item(e.ColumnIndex, e.RowIndex).Tag = mResultList.ReturnValues(0)
                    dgvResult.Item(e.ColumnIndex - 1, e.RowIndex).Value = mResultList.ReturnValues(1)
                    fAddList(e.RowIndex)
                End If
                ' Runs even when the dialog was cancelled; it only writes a message and does not
                ' undo the choice.
                For i As Integer = 0 To dgvResult.Rows.Count - 1 Step 1
                    If i <> e.RowIndex And _
                    dgvResult.Item(0, i).Value = dgvResult.Item(0, e.RowIndex).Value And dgvResult.Item(1, i).Value = dgvResult.Item(1, e.RowIndex).Value Then
                        sbInfo.Text = "資料[" & dgvResult.Item(0, e.RowIndex).Value & "][" & dgvResult.Item(1, e.RowIndex).Value & "]已存在"
                        Exit For
                    End If
                Next
        End Select
    End Sub

    Private Sub dgvResult_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvResult.CellEndEdit
        Try
            sbInfo.Text = ""
            With dgvResult
                Select Case e.ColumnIndex
                    Case 2
                        ' Refreshes the shown code from the id in the Tag; an empty Tag becomes
                        ' c001=0, and if nothing matches, the resulting error is shown in the
                        ' status bar.
                        fDvPN.RowFilter = "c001=" & Val(.Item(2, e.RowIndex).Tag & "")
                        .Item(1, e.RowIndex).Value = fDvPN(0).Item(1).ToString
                End Select
                ' Rows with an empty column 0 are not mirrored into fDtResult until a value is
                ' entered.
                If Trim(.Item(0, e.RowIndex).Value & "") = "" Then Exit Sub
                fAddList(e.RowIndex)
            End With
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Rejects a code typed into column 1 when another row already has the same column 0 value and
    ''' this code.
    ''' </summary>
    Private Sub dgvResult_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvResult.CellValidating
        Dim i As Integer
        Try
            sbInfo.Text = ""
            Select Case e.ColumnIndex
                Case 1
                    If e.FormattedValue.ToString.Trim = "" Then Exit Sub
                    With dgvResult
                        For i = 0 To .Rows.Count - 1 Step 1
                            If i <> e.RowIndex And _
                            .Item(0, i).Value = .Item(0, e.RowIndex).Value And .Item(1, i).Value = e.FormattedValue Then
                                sbInfo.Text = "資料[" & .Item(0, e.RowIndex).Value & "][" & e.FormattedValue & "]已存在"
                                ' Cancelling keeps the user in the cell until the value is
                                ' changed.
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

    ''' <summary>
    ''' F3 in column 1 runs the same lookup as clicking "..."; the id goes into the Tag of the next
    ''' column to the right, where the other methods read it.
    ''' </summary>
    Private Sub dgvResult_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvResult.KeyDown
        Dim intColIdx As Integer
        Dim intRowIdx As Integer
        Dim i As Integer
        Dim mWhere As String = ""
        If dgvResult.ReadOnly Then Exit Sub
        sbInfo.Text = ""
        Select Case e.KeyCode
            Case Keys.F3
                Select Case dgvResult.CurrentCell.ColumnIndex
                    Case 1
                        intRowIdx = dgvResult.CurrentCell.RowIndex
                        intColIdx = dgvResult.CurrentCell.ColumnIndex
                        If Trim(dgvResult.Item(0, intRowIdx).Value & "") = "" Then Exit Sub
                        mWhere = "[編號] like '%" & dgvResult.Item(intColIdx, intRowIdx).Value & "%'"
                        Dim mResultList As DataQueryItems = fSysSet.gShowFormsSearchData(fDsResultSearch.Tables("PN"), 1, mWhere, 532, 438)
                        If mResultList.DlgResult = Windows.Forms.DialogResult.OK Then
                            dgvResult.Item(intColIdx + 1, intRowIdx).Tag = mResultList.ReturnValues(0)
                            dgvResult.Item(intColIdx, intRowIdx).Value = mResultList.ReturnValues(1)
                            fAddList(intRowIdx)
                        End If
                        With dgvResult
                            For i = 0 To .Rows.Count - 1 Step 1
                                If i <> intRowIdx And _
                                .Item(0, i).Value = .Item(0, intRowIdx).Value And .Item(1, i).Value = .Item(1, intRowIdx).Value Then
                                    sbInfo.Text = "資料[" & .Item(0, intRowIdx).Value & "][" & .Item(1, intRowIdx).Value & "]已存在"
                                    Exit For
                                End If
                            Next
                        End With
                End Select
        End Select
    End Sub

    Private Sub dgvResult_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgvResult.RowPostPaint
        Try
            ' The row number area is 4 pixels narrower than the row header, leaving a margin on
            ' the right.
            Dim rect As New Rectangle(e.RowBounds.Location.X, e.RowBounds.Location.Y, sender.RowHeadersWidth - 4, e.RowBounds.Height)
            ' Row numbers are shown 1-based; drawing errors are ignored.
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString, sender.RowHeadersDefaultCellStyle.Font, rect, sender.RowHeadersDefaultCellStyle.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Right)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Marks as deleted each fDtResult row whose value and item id equal those of the grid row
    ''' being removed, so Select() counts match the grid again for fAddList.
    ''' </summary>
    Private Sub dgvResult_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles dgvResult.UserDeletingRow
        Dim ddr As DataRow
        Try
            sbInfo.Text = ""
            For Each ddr In fDtResult.Rows
                If ddr.RowState <> DataRowState.Deleted Then
                    If ddr.Item("c003").ToString = dgvResult.Item(0, e.Row.Index).Value.ToString And _
                        ddr.Item("c004") = Val(dgvResult.Item(2, e.Row.Index).Tag & "") Then
                        ddr.Delete()
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnFindC002_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindC002.Click
        ' Column aliases come from the label texts; single quotes in the search text are doubled
        ' before it goes into the LIKE pattern.
        Dim strSQL As String = "select c001,c002 N'" & lblC002.Text.Trim & "',c003_no N'" & lblC003.Text.Trim & _
            "',c003_name N'機種名稱',c003_cusname N'客戶機種名稱',c003_remark N'備註' from v_t28 where c002 like '%" & _
            txtC002.Text.Trim.Replace("'", "''") & "%' order by c002"
        Dim mResultList As DataQueryItems = fSysSet.gShowFormsSearchData(strSQL, 1, 800, 438)
        Try
            sbInfo.Text = ""
            If mResultList.DlgResult = Windows.Forms.DialogResult.OK Then
                ' The returned values follow the select order: id, code, then model number.
                txtC002.Tag = mResultList.ReturnValues(0)
                txtC002.Text = mResultList.ReturnValues(1).Trim
                txtC003.Text = mResultList.ReturnValues(2).Trim
                ' Loading the details here is what makes a later modify act on this header's rows.
                fLoadDgvResultList(CType(mResultList.ReturnValues(0), Integer))
                tlModify.Enabled = True
                tlDel.Enabled = True
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString
        End Try
    End Sub

    Private Sub btnFindC003_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindC003.Click
        ' Replaces the model text with whatever gFindModelNo returns for the current text.
        txtC003.Text = fSysLoad.gFindModelNo(txtC003.Text.Trim)
    End Sub

    Private Sub C011_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Places each find button relative to its text box when the form loads.
        fSysSet.gSetFindButtonSizeLocation(txtC002, btnFindC002)
        fSysSet.gSetFindButtonSizeLocation(txtC003, btnFindC003)
    End Sub
End Class
