' Maintains one tbl017 record (code c002, category c003 from cboC003, text c004, flag c005 from
' chkC005) through stored procedures, plus three grids whose rows are stored in tbl018 by record
' id and told apart by c004 values '1', '2' and '3'. The record id lives in txtC002.Tag, set by
' the search dialog or by the insert procedure's output parameter, and it links the master record
' to its grid rows. fLoadDgvResultList fills fDsDgvResult and the grids together, the grid event
' handlers mirror user edits into fDsDgvResult, and fUpdateDgvResult writes those tables back from
' the post-save hooks. The base form drives the flow through the overridden fBase hooks for
' validation, saving, deleting, post-save refresh and toolbar state.
Imports System.Data.SqlClient
Imports sysPublic

Public Class C004
    Inherits sysPublic.frmBaseForm
    ''' <summary>
    ''' Shared helper instance; every query and table write in this form goes through its gExecuteDT
    ''' and gUpdateTable.
    ''' </summary>
    Dim fSysSet As New sysPublic.clsPublic

    ''' <summary>
    ''' View over fDtBarcode that every lookup shares; each caller sets RowFilter and reads row 0
    ''' straight away, because the next lookup overwrites the filter.
    ''' </summary>
    Dim fDvBarcode As DataView
    ''' <summary>
    ''' tbl015 rows: c001 is the value held in grid column 0, c002 is the text the combo shows, and
    ''' c003 and c004 are copied into grid columns 1 and 2.
    ''' </summary>
    Dim fDtBarcode As New DataTable

    ''' <summary>
    ''' Holds the tables "isn", "tray" and "pkg" with tbl018 rows; its non-deleted rows must stay in
    ''' the same order as the grid rows, because CellEndEdit updates them by grid row index.
    ''' </summary>
    Dim fDsDgvResult As New DataSet


    Private Sub fLoadCboC003Items()
        ''載入類別 
        Dim tmpDtR As New DataTable

        fSysSet.gExecuteDT("select c002,c004 from tbl014 where c003=8 order by c004", tmpDtR)
        With Me.cboC003
            .ValueMember = "c004"
            .DisplayMember = "c002"
            .DataSource = tmpDtR
        End With

    End Sub

    ''' <summary>
    ''' Replaces fDtBarcode, binds that same table to all three grid combo columns, and builds a new
    ''' fDvBarcode over it, so any earlier RowFilter is dropped.
    ''' </summary>
    Private Sub fLoadBarcodeList()
        fDtBarcode = New DataTable
        fSysSet.gExecuteDT("select c001,c002,c003,c004 from tbl015 order by c002", fDtBarcode)

        With colIsnNo
            .ValueMember = "c001"
            .DisplayMember = "c002"
            .DataSource = fDtBarcode
        End With

        With colTrayNo
            .ValueMember = "c001"
            .DisplayMember = "c002"
            .DataSource = fDtBarcode
        End With

        With colPkgNo
            .ValueMember = "c001"
            .DisplayMember = "c002"
            .DataSource = fDtBarcode
        End With

        ' Must be created after the fill, because the previous view still points at the old table
        ' instance.
        fDvBarcode = New DataView(fDtBarcode)
    End Sub


    ''' <summary>
    ''' Turns row adding and deleting on or off in all three grids and locks or unlocks column 0
    ''' only; columns 1 and 2 are filled by code. Any error raised while setting column 0 (for
    ''' example, if a grid has no columns) is swallowed.
    ''' </summary>
    Private Sub fAllowEditDgvResult(ByVal blnEdit As Boolean)
        ''是否可編輯 dgvISNResult, dgvTrayResult, dgvPkgResult
        dgvISNResult.AllowUserToAddRows = blnEdit
        dgvISNResult.AllowUserToDeleteRows = blnEdit

        dgvPkgResult.AllowUserToAddRows = blnEdit
        dgvPkgResult.AllowUserToDeleteRows = blnEdit
        dgvTrayResult.AllowUserToAddRows = blnEdit
        dgvTrayResult.AllowUserToDeleteRows = blnEdit

        Try
            dgvISNResult.Columns(0).ReadOnly = Not blnEdit
            dgvTrayResult.Columns(0).ReadOnly = Not blnEdit
            dgvPkgResult.Columns(0).ReadOnly = Not blnEdit
        Catch ex As Exception

        End Try


    End Sub


    Private Sub fLoadDgvResultList(ByVal mCustomerVenderID As Integer)
        ''載入清單 
        Dim i As Integer = 0
        ' With id -1, as used for a new record, the same query still gives the tables the four
        ' selected columns, and the later four-value Rows.Add calls depend on those columns.
        Dim cmdText As String = "select c001,c002,c003,c004 from tbl018 where c002=" & mCustomerVenderID

        fDsDgvResult = New DataSet
        fDsDgvResult.Tables.Clear()
        fDsDgvResult.Tables.Add("isn")
        fDsDgvResult.Tables.Add("tray")
        fDsDgvResult.Tables.Add("pkg")

        ' Grids are emptied before the refill so that grid row i matches table row i in each pair.
        dgvISNResult.Rows.Clear()
        dgvPkgResult.Rows.Clear()
        dgvTrayResult.Rows.Clear()

        fSysSet.gExecuteDT(cmdText & " and c004='1'", fDsDgvResult.Tables("isn"))
        For i = 0 To fDsDgvResult.Tables("isn").Rows.Count - 1
            ' Finds the tbl015 row whose c001 equals this tbl018 row's c003. For example, c003 =
            ' 15 gives the filter "c001=15", and that row's c003 and c004 become grid columns 1
            ' and 2.
            fDvBarcode.RowFilter = "c001=" & fDsDgvResult.Tables("isn").Rows(i)("c003")
            dgvISNResult.Rows.Add(fDsDgvResult.Tables("isn").Rows(i)("c003"), fDvBarcode(0)("c003").ToString, fDvBarcode(0)("c004").ToString)
        Next

        fSysSet.gExecuteDT(cmdText & " and c004='2'", fDsDgvResult.Tables("tray"))
        For i = 0 To fDsDgvResult.Tables("tray").Rows.Count - 1
            fDvBarcode.RowFilter = "c001=" & fDsDgvResult.Tables("tray").Rows(i)("c003")
            dgvTrayResult.Rows.Add(fDsDgvResult.Tables("tray").Rows(i)("c003"), fDvBarcode(0)("c003").ToString, fDvBarcode(0)("c004").ToString)
        Next

        fSysSet.gExecuteDT(cmdText & " and c004='3'", fDsDgvResult.Tables("pkg"))
        For i = 0 To fDsDgvResult.Tables("pkg").Rows.Count - 1
            fDvBarcode.RowFilter = "c001=" & fDsDgvResult.Tables("pkg").Rows(i)("c003")
            dgvPkgResult.Rows.Add(fDsDgvResult.Tables("pkg").Rows(i)("c003"), fDvBarcode(0)("c003").ToString, fDvBarcode(0)("c004").ToString)
        Next

    End Sub


    ''' <summary>
    ''' Unlocks the grids, then reloads them for the given id; add-new passes -1.
    ''' </summary>
    Private Sub fEditDgvResult(ByVal mCustomerVenderID As Integer)
        Call fAllowEditDgvResult(True)
        Call fLoadDgvResultList(mCustomerVenderID)
    End Sub


    ''' <summary>
    ''' Writes the three grid tables to tbl018. gUpdateTable gets a select text that matches how
    ''' each table was loaded: c002=-1 for a new record, otherwise the current id. Failures show in
    ''' sbInfo and return False. Because the tables are written in order, a failure on "tray" or
    ''' "pkg" comes after "isn" has already been written.
    ''' </summary>
    Private Function fUpdateDgvResult(ByVal blnAddNew As Boolean) As Boolean
        Dim i As Integer = 0
        Dim cmdText As String = "select c001,c002,c003,c004 from tbl018 "

        Try

            ' Rows added before the insert carried the Tag value current at that time, so on
            ' add-new each row is stamped with the id that fBaseSaveData has just put in the Tag.
            If blnAddNew = True Then
                With fDsDgvResult
                    For i = 0 To .Tables("isn").Rows.Count - 1
                        ' Appending "" turns a Nothing Tag into an empty string, which Val reads
                        ' as 0.
                        .Tables("isn").Rows(i)("c002") = Val(txtC002.Tag & "")
                    Next

                    For i = 0 To .Tables("tray").Rows.Count - 1
                        .Tables("tray").Rows(i)("c002") = Val(txtC002.Tag & "")
                    Next

                    For i = 0 To .Tables("pkg").Rows.Count - 1
                        .Tables("pkg").Rows(i)("c002") = Val(txtC002.Tag & "")
                    Next
                End With
                cmdText &= " where c002=-1 "
            Else
                cmdText &= " where c002=" & Val(txtC002.Tag & "")
            End If

            Call fSysSet.gUpdateTable(fDsDgvResult.Tables("isn"), cmdText & " and c004='1'")
            Call fSysSet.gUpdateTable(fDsDgvResult.Tables("tray"), cmdText & " and c004='2'")
            Call fSysSet.gUpdateTable(fDsDgvResult.Tables("pkg"), cmdText & " and c004='3'")

            fUpdateDgvResult = True

        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString
            fUpdateDgvResult = False
        End Try
    End Function
    ''' <summary>
    ''' Clears the text fields, the check box and the grid rows; txtC002.Tag, cboC003 and
    ''' fDsDgvResult are left unchanged.
    ''' </summary>
    Protected Overrides Sub fBaseClearItems()
        ''清除所有資料
        txtC002.Text = ""
        txtC004.Text = ""
        chkC005.Checked = False

        Try

            dgvISNResult.Rows.Clear()
            dgvPkgResult.Rows.Clear()
            dgvTrayResult.Rows.Clear()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Base toolbar setup runs first, then search is switched back on.
    ''' </summary>
    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        ''工具列初始設定 
        tlSearch.Enabled = True
    End Sub
    ''' <summary>
    ''' Re-enables the find button after base setup and locks the grids for viewing.
    ''' </summary>
    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()
        ''晝面及工具列初始設定 
        btnFindC002.Enabled = True
        Call fAllowEditDgvResult(False)

    End Sub

    ''' <summary>
    ''' Checks fields in this order: code, category, then text. The first failure focuses its
    ''' control and returns False; a missing category shows no message.
    ''' </summary>
    Protected Overrides Function fBaseBlnSaveData() As Boolean
        ''檢查輸入項目是否合法 
        If txtC002.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & lblC002.Text.Trim & "!"
            txtC002.Focus()
            Return False
        End If

        If cboC003.SelectedIndex = -1 Then
            cboC003.Focus()
            Return False
        End If

        If txtC004.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & lblC004.Text.Trim & "!"
            txtC004.Focus()
            Return False
        End If

        Return True
    End Function
    Protected Overrides Function fBaseSaveData(ByVal blnAddNew As Boolean) As Boolean
        '新增或儲存數據
        Dim cn As New SqlConnection(clsPublic.gStrConn.StrCnn)
        Dim cmd As New SqlCommand

        Try
            cn.Open()

            If blnAddNew Then
                cmd.CommandText = "usp_InsertTbl017" ''新增的預存程序 
            Else
                cmd.CommandText = "usp_UpdateTbl017" ''更新的預存程序 
            End If

            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = cn

            cmd.Parameters.Clear()

            Dim paramPk As New SqlParameter
            ' On update, @c001 is an input carrying the current id; on insert, it is added later
            ' as an output.
            If blnAddNew = False Then
                paramPk = cmd.Parameters.Add("@c001", SqlDbType.Int)
                paramPk.Direction = ParameterDirection.Input
                paramPk.Value = Val(txtC002.Tag & "")
            End If

            Dim paramC002 As SqlParameter
            paramC002 = cmd.Parameters.Add("@c002", SqlDbType.NVarChar, 20)
            paramC002.Direction = ParameterDirection.Input
            paramC002.Value = txtC002.Text.Trim

            Dim paramC003 As SqlParameter
            paramC003 = cmd.Parameters.Add("@c003", SqlDbType.NChar, 3)
            paramC003.Direction = ParameterDirection.Input
            paramC003.Value = cboC003.SelectedValue

            Dim paramC004 As SqlParameter
            paramC004 = cmd.Parameters.Add("@c004", SqlDbType.NVarChar, 100)
            paramC004.Direction = ParameterDirection.Input
            paramC004.Value = txtC004.Text.Trim

            Dim paramC005 As SqlParameter
            paramC005 = cmd.Parameters.Add("@c005", SqlDbType.NChar, 1)
            paramC005.Direction = ParameterDirection.Input
            ' Mapping is inverted: a checked box stores "0" and an unchecked one "1", which
            ' matches btnFindC002_Click, where "0" ticks the box.
            paramC005.Value = IIf(chkC005.Checked, "0", "1")

            Dim paramC006 As SqlParameter
            paramC006 = cmd.Parameters.Add("@c006", SqlDbType.Int)
            paramC006.Direction = ParameterDirection.Input
            paramC006.Value = clsPublic.gUserLoginInfo.UserID

            ' The new id comes back through this output and is read after execution.
            If blnAddNew Then
                paramPk = cmd.Parameters.Add("@c001", SqlDbType.Int)
                paramPk.Direction = ParameterDirection.Output
            End If

            Dim paramRT As SqlParameter
            paramRT = cmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            paramRT.Direction = ParameterDirection.Output

            cmd.ExecuteNonQuery()

            ''新增 取得返回的ID
            If blnAddNew Then txtC002.Tag = Val(paramPk.Value & "")

            sbInfo.Text = paramRT.Value.ToString.Trim
            cn.Close()
            cn = Nothing

            ''完成存檔時，若等於"OK"（於存貯程式設定）

            fBaseSaveData = IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            ' cn can still be open here if the failure happened before the Close call above.
            If cn IsNot Nothing Then cn.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Deletes by the code text in txtC002, not by the id in the Tag, and uses the same "OK" rule
    ''' as saving; it does not touch the tbl018 rows itself.
    ''' </summary>
    Protected Overrides Function fBaseDeleteData() As Boolean
        '刪除數據
        Dim cn As New SqlConnection(clsPublic.gStrConn.StrCnn)
        Dim cmd As New SqlCommand("usp_DeleteTbl017", cn)

        Try
            cn.Open()
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Parameters.Clear()

            Dim paramID As SqlParameter
            paramID = cmd.Parameters.Add("@c002", SqlDbType.NVarChar, 20)
            paramID.Direction = ParameterDirection.Input
            paramID.Value = txtC002.Text.Trim

            Dim paramRT As SqlParameter
            paramRT = cmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            paramRT.Direction = ParameterDirection.Output

            cmd.ExecuteNonQuery() ''執行預存程序

            sbInfo.Text = paramRT.Value.ToString.Trim
            cn.Close()
            cn = Nothing

            ''完成刪除時，若等於"OK"（於刪除的存貯程式設定）
            fBaseDeleteData = IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            If cn IsNot Nothing Then cn.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only when the grid tables are written: clears the form and reloads editable empty grids with
    ''' -1, ready for the next new record.
    ''' </summary>
    Protected Overrides Sub fBaseSaveAddNewUpdateFormItems()
        ''新增儲存後檢查數據 

        If fUpdateDgvResult(True) Then
            Call fBaseClearItems()
            Call fEditDgvResult(-1)
            txtC002.Focus()
        End If

    End Sub
    ''' <summary>
    ''' After a successful grid write, fBaseInit locks the grids again and the toolbar is reset.
    ''' </summary>
    Protected Overrides Sub fBaseSaveModifyUpdateFormItems()
        ''修改儲存後刷新數據 

        If fUpdateDgvResult(False) Then
            Call fBaseInit()
            Call fBaseInitToolBar()
        End If

    End Sub
    Protected Overrides Sub fBaseDeleteDataUpdateFormItems()
        Call fBaseInit()
        Call fBaseInitToolBar()
    End Sub


    ''' <summary>
    ''' Disabling the find button also makes F3 do nothing; the grids are loaded with -1 and
    ''' unlocked for the new record.
    ''' </summary>
    Protected Overrides Sub fBasetlAddNewClick()
        MyBase.fBasetlAddNewClick()
        ''新增按鈕, 清除輸入項目
        btnFindC002.Enabled = False


        Call fEditDgvResult(-1)  ''ID 新增為空白時 

        txtC002.Focus()
    End Sub
    ''' <summary>
    ''' Unlocks the grids of the record already loaded by the search; it does not reload them.
    ''' </summary>
    Protected Overrides Sub fBasetlModifyClick()
        MyBase.fBasetlModifyClick()
        ''修改按鈕, 設定輸入項目
        Call fAllowEditDgvResult(True)

        btnFindC002.Enabled = False
        txtC002.Focus()
    End Sub
    Protected Overrides Sub fBasetlSearchClick()
        MyBase.fBasetlSearchClick()
        ''查詢按鈕, 設定輸入項目
        btnFindC002.Enabled = True
        txtC002.Focus()
    End Sub

    ''' <summary>
    ''' Reloads both lookup sources after the base refresh; the category combo and the grid combo
    ''' columns depend on them.
    ''' </summary>
    Protected Overrides Sub tlRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)
        Call fLoadBarcodeList()
        Call fLoadCboC003Items()
    End Sub


    ''' <summary>
    ''' Shared by the two text boxes and the combo through late binding on sender; errors from the
    ''' selection calls are ignored.
    ''' </summary>
    Private Sub txtC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Enter, txtC004.Enter, cboC003.Enter
        sender.backcolor = clsPublic.gColor.GotColor
        Try
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtC002_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC002.KeyDown
        Select Case e.KeyCode
            ' F3 opens the search only while the find button is enabled, which is not the case in
            ' add-new or modify mode.
            Case Keys.F3
                If btnFindC002.Enabled Then Call btnFindC002_Click(sender, e)
        End Select

    End Sub

    Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Leave, txtC004.Leave, cboC003.Leave
        sender.backcolor = clsPublic.gColor.LostColor
    End Sub

    ''' <summary>
    ''' After column 0 changes, fills columns 1 and 2 and mirrors the value into "isn". Select()
    ''' skips deleted rows, and Rows.Count includes the new-row placeholder. With two table rows,
    ''' editing grid row 1 gives 3-1=2, so row 1's c003 is updated. Typing into the placeholder
    ''' makes the grid add another placeholder, giving 4-1=3, so a new row (0, id, value, "1") is
    ''' appended.
    ''' </summary>
    Private Sub dgvISNResult_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvISNResult.CellEndEdit
        Try
            Select Case e.ColumnIndex
                Case 0
                    sbInfo.Text = ""

                    With dgvISNResult

                        If Trim(.Item(0, e.RowIndex).Value & "") = "" Then Exit Sub

                        fDvBarcode.RowFilter = "c001=" & .Item(0, e.RowIndex).Value.ToString

                        .Item(1, e.RowIndex).Value = fDvBarcode(0)("c003").ToString
                        .Item(2, e.RowIndex).Value = fDvBarcode(0)("c004").ToString

                        If .Rows.Count - 1 = fDsDgvResult.Tables("isn").Select().Length Then
                            fDsDgvResult.Tables("isn").Select()(e.RowIndex)("c003") = .Item(0, e.RowIndex).Value
                        Else
                            fDsDgvResult.Tables("isn").Rows.Add(0, Val(txtC002.Tag & ""), .Item(0, e.RowIndex).Value, "1")
                        End If
                    End With

            End Select
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString
        End Try

    End Sub

    ''' <summary>
    ''' The formatted value is the combo's display text (a tbl015 c002), so it is mapped to its c001
    ''' and compared with column 0 of every other row. A match cancels, which keeps the cell in edit
    ''' mode.
    ''' </summary>
    Private Sub dgvISNResult_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvISNResult.CellValidating
        Dim i As Integer
        Try
            Select Case e.ColumnIndex
                Case 0                  ' check barCode no.
                    sbInfo.Text = ""

                    If e.FormattedValue.ToString.Trim = "" Then Exit Sub

                    With dgvISNResult
                        For i = 0 To .Rows.Count - 1
                            fDvBarcode.RowFilter = "c002='" & e.FormattedValue & "'"

                            ' For example, if row 0 already holds the c001 behind the chosen text,
                            ' editing row 2 to that text is rejected and the text is named in
                            ' sbInfo.
                            If i <> e.RowIndex And .Item(0, i).Value = fDvBarcode(0)("c001") Then
                                sbInfo.Text = "資料[" & e.FormattedValue.ToString.Trim & "]已存在"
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

    Private Sub dgvISNResult_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvISNResult.EditingControlShowing, dgvTrayResult.EditingControlShowing, dgvPkgResult.EditingControlShowing
        ' Editing cells in all three grids get the same focus colour as the text boxes.
        e.CellStyle.BackColor = clsPublic.gColor.GotColor
    End Sub

    Private Sub dgvISNResult_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgvISNResult.RowPostPaint, dgvTrayResult.RowPostPaint, dgvPkgResult.RowPostPaint
        ''添加行號

        Try
            ' Draws the 1-based row number right-aligned in the row header, 4 pixels narrower than
            ' the header.
            Dim rowHeader As New Rectangle(e.RowBounds.Location.X, e.RowBounds.Location.Y, sender.RowHeadersWidth - 4, e.RowBounds.Height)
            System.Windows.Forms.TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString, sender.RowHeadersDefaultCellStyle.Font, rowHeader, sender.RowHeadersDefaultCellStyle.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Right)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Marks every "isn" row whose c003 equals the removed grid row's column 0 as deleted. This
    ''' lets gUpdateTable remove it, and it drops the row out of the Select() count that CellEndEdit
    ''' compares against.
    ''' </summary>
    Private Sub dgvISNResult_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles dgvISNResult.UserDeletingRow

        Try

            sbInfo.Text = ""
            For Each r As DataRow In fDsDgvResult.Tables("isn").Rows
                If r.RowState <> DataRowState.Deleted AndAlso r("c003").ToString = dgvISNResult.Item(0, e.Row.Index).Value.ToString Then r.Delete()
            Next

        Catch ex As Exception

        End Try
    End Sub

    '=================dgvTrayResult====================
    Private Sub dgvTrayResult_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTrayResult.CellEndEdit
        ' Same as the ISN handler, but for "tray"; new rows get c004 "2".
        Try
            Select Case e.ColumnIndex
                Case 0
                    sbInfo.Text = ""

                    With dgvTrayResult

                        If Trim(.Item(0, e.RowIndex).Value & "") = "" Then Exit Sub

                        fDvBarcode.RowFilter = "c001=" & .Item(0, e.RowIndex).Value.ToString

                        .Item(1, e.RowIndex).Value = fDvBarcode(0)("c003").ToString
                        .Item(2, e.RowIndex).Value = fDvBarcode(0)("c004").ToString

                        If .Rows.Count - 1 = fDsDgvResult.Tables("tray").Select().Length Then
                            fDsDgvResult.Tables("tray").Select()(e.RowIndex)("c003") = .Item(0, e.RowIndex).Value
                        Else
                            fDsDgvResult.Tables("tray").Rows.Add(0, Val(txtC002.Tag & ""), .Item(0, e.RowIndex).Value, "2")
                        End If
                    End With

            End Select
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString
        End Try

    End Sub

    ''' <summary>
    ''' Same duplicate check as the ISN grid, applied within dgvTrayResult only.
    ''' </summary>
    Private Sub dgvTrayResult_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvTrayResult.CellValidating
        Dim i As Integer
        Try
            Select Case e.ColumnIndex
                Case 0                  ' check barCode no.
                    sbInfo.Text = ""

                    If e.FormattedValue.ToString.Trim = "" Then Exit Sub

                    With dgvTrayResult
                        For i = 0 To .Rows.Count - 1
                            fDvBarcode.RowFilter = "c002='" & e.FormattedValue & "'"

                            If i <> e.RowIndex And .Item(0, i).Value = fDvBarcode(0)("c001") Then
                                sbInfo.Text = "資料[" & e.FormattedValue.ToString.Trim & "]已存在"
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

    ''' <summary>
    ''' Same as the ISN delete handler, against the "tray" table.
    ''' </summary>
    Private Sub dgvTrayResult_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles dgvTrayResult.UserDeletingRow

        Try
            sbInfo.Text = ""
            For Each r As DataRow In fDsDgvResult.Tables("tray").Rows
                If r.RowState <> DataRowState.Deleted AndAlso r("c003").ToString = dgvTrayResult.Item(0, e.Row.Index).Value.ToString Then r.Delete()
            Next
        Catch ex As Exception
        End Try
    End Sub

    '=================dgvPkgResult====================
    Private Sub dgvPkgResult_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPkgResult.CellEndEdit
        ' Same as the ISN handler, but for "pkg"; new rows get c004 "3".
        Try
            Select Case e.ColumnIndex
                Case 0
                    sbInfo.Text = ""

                    With dgvPkgResult

                        If Trim(.Item(0, e.RowIndex).Value & "") = "" Then Exit Sub

                        fDvBarcode.RowFilter = "c001=" & .Item(0, e.RowIndex).Value.ToString

                        .Item(1, e.RowIndex).Value = fDvBarcode(0)("c003").ToString
                        .Item(2, e.RowIndex).Value = fDvBarcode(0)("c004").ToString

                        If .Rows.Count - 1 = fDsDgvResult.Tables("pkg").Select().Length Then
                            fDsDgvResult.Tables("pkg").Select()(e.RowIndex)("c003") = .Item(0, e.RowIndex).Value
                        Else
                            fDsDgvResult.Tables("pkg").Rows.Add(0, Val(txtC002.Tag & ""), .Item(0, e.RowIndex).Value, "3")
                        End If
                    End With

            End Select
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Same duplicate check as the ISN grid, applied within dgvPkgResult only.
    ''' </summary>
    Private Sub dgvPkgResult_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvPkgResult.CellValidating
        Dim i As Integer
        Try
            Select Case e.ColumnIndex
                Case 0                  ' check barCode no.
                    sbInfo.Text = ""

                    If e.FormattedValue.ToString.Trim = "" Then Exit Sub

                    With dgvPkgResult
                        For i = 0 To .Rows.Count - 1
                            fDvBarcode.RowFilter = "c002='" & e.FormattedValue & "'"

                            If i <> e.RowIndex And .Item(0, i).Value = fDvBarcode(0)("c001") Then
                                sbInfo.Text = "資料[" & e.FormattedValue.ToString.Trim & "]已存在"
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

    ''' <summary>
    ''' Same as the ISN delete handler, against the "pkg" table.
    ''' </summary>
    Private Sub dgvPkgResult_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles dgvPkgResult.UserDeletingRow
        Try
            sbInfo.Text = ""
            For Each r As DataRow In fDsDgvResult.Tables("pkg").Rows
                If r.RowState <> DataRowState.Deleted AndAlso r("c003").ToString = dgvPkgResult.Item(0, e.Row.Index).Value.ToString Then r.Delete()
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnFindC002_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindC002.Click
        '按btnFindC002,查詢業務夥伴

        Try
            Dim cmdByJoin As String
            Dim f As sysPublic.clsPublic.DataQueryItems

            ' Searches tbl017 within the selected category for codes containing the typed text,
            ' doubling single quotes; typing AB gives LIKE '%AB%'. The column headers take their
            ' text from the labels.
            cmdByJoin = "SELECT c001 ID,c002 N'" & lblC002.Text.Trim & "',c004 N'" & lblC004.Text.Trim & "',c005 N'State' " & _
                        "FROM tbl017 " & _
                        "WHERE c003='" & cboC003.SelectedValue & "' and C002 LIKE '%" & txtC002.Text.Trim.Replace("'", "''") & "%' " & _
                        "ORDER BY C002"

            ''傳遞查詢的 SQl 查詢句, 第一個字段數, 寬度
            f = fSysSet.gShowFormsSearchData(cmdByJoin, 1, 532, 438)

            ' ReturnValues follow the query's column order: id, code, text, then state.
            If f.DlgResult = DialogResult.OK Then

                txtC002.Tag = f.ReturnValues(0).Trim
                txtC002.Text = f.ReturnValues(1).Trim
                txtC004.Text = f.ReturnValues(2).Trim
                chkC005.Checked = IIf(f.ReturnValues(3).Trim = "0", True, False)

                ' Loads the grids for the chosen id; modify and delete become available only after
                ' a record has been picked.
                Call fLoadDgvResultList(Val(txtC002.Tag & ""))

                tlModify.Enabled = True
                tlDel.Enabled = True

            End If

        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub


    Private Sub C004_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Positions the find button next to txtC002 when the form loads.
        Call fSysSet.gSetFindButtonSizeLocation(txtC002, btnFindC002)
    End Sub
End Class
