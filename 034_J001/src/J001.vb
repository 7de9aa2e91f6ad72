' A repair-result entry form that works on one repair at a time. The repair is found by barcode
' and must be in state G01. It can be found by typing the barcode and pressing Enter (fChkIsn) or
' by picking it in a search dialog (btnFindISn_Click). Both paths fill the header fields and ids,
' then call fAfterFindISN, which loads the return routes and the defect list. Selecting a defect
' row copies it into edit boxes, and btnOK writes the edits back to the list and to
' fDtRepairResult by row position. Save first runs usp_UpdateTbl043 for the header, then writes
' fDtRepairResult back to tbl044.
Imports System.Data.sqlclient
Public Class J001
    Inherits sysPublic.frmBaseForm
    Private fSysSet As New sysPublic.clsPublic
    ''' <summary>
    ''' Holds the tbl044 rows of the current repair. It is replaced on every defect load, edited by
    ''' btnOK using the list row index, and written back by fSaveDataItems.
    ''' </summary>
    Private fDtRepairResult As New DataTable

    ''' <summary>
    ''' lblWo.Tag holds the work order type code. For code "D03", routes are keyed by the work order
    ''' id with c005='1'; for any other code they are keyed by the model id with c005='0'. The ids
    ''' must already be set in the Tags before this runs.
    ''' </summary>
    Private Sub fAfterFindISN()
        If lblWo.Tag.ToString().Trim() = "D03" Then
            fLoadReturnRoute(Val(txtWo.Tag & ""), True)
        Else
            fLoadReturnRoute(Val(txtMdl.Tag & ""), False)
        End If
        fLoadLstResultItems(Val(txtIsn.Tag & ""))
        tlSave.Enabled = True
        cboC005.Focus()
    End Sub
    Private Sub fLoadCboC004()
        ' Only result codes G02 and G03 are offered. The combo's value is the code and its display
        ' is c002. Choosing G02 makes a return route mandatory on save.
        Dim strSql As String = "select c002,c004 from tbl014 where c004='G02' or c004='G03' order by c004"
        Dim dt As New DataTable
        Try
            Call fSysSet.gExecuteDT(strSql, dt)
            With cboC004
                .ValueMember = "c004"
                .DisplayMember = "c002"
                .DataSource = dt
            End With
        Catch ex As Exception
            sbInfo.Text = ex.Message

        Finally
            ' Clearing the local reference does not empty the combo, because the combo still holds
            ' the table as its DataSource.
            dt = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' ModelIDReWoID carries either a work order id or a model id, depending on blnReWo. Example: a
    ''' D03 order with id 57 gives c002=57 and c005='1'.
    ''' </summary>
    Private Sub fLoadReturnRoute(ByVal ModelIDReWoID As Integer, ByVal blnReWo As Boolean)
        Dim strSql As String = ""
        Dim dt As New DataTable
        Try
            ' Only routes flagged as rework and active are listed, in c004 order. Each shows its
            ' number and name, and its value is the route id c003.
            strSql = "select c003,(c003_no+' '+c003_name) c003_des from dbo.V_T21 where " & _
                    "c002=" & ModelIDReWoID & " and c005='" & IIf(blnReWo, "1", "0") & "' " & _
                    "and c003_rework='1' and c003_state='1' " & _
                    "order by c004"
            Call fSysSet.gExecuteDT(strSql, dt)
            With cboC005
                .ValueMember = "c003"
                .DisplayMember = "c003_des"
                .DataSource = dt
            End With
        Catch ex As Exception

        Finally
            dt = Nothing
        End Try
    End Sub
    Private Sub fLoadLstResultItems(ByVal RepairID As Integer)
        ' Each defect is shown as its code and name joined by a space, taken from v_t44 in id
        ' order.
        Dim strSql As String = "select (BadCode+' '+BadName) BadDes from v_t44 where RepairID=" & RepairID & " order by id"
        Dim dt As New DataTable
        Try
            lstResult.Items.Clear()
            ' A fresh table is used so rows from the previous repair cannot be saved against this
            ' one. It is filled before the empty check, so it is loaded even when there are no
            ' defects.
            fDtRepairResult = New DataTable
            Call fSysSet.gExecuteDT("select * from tbl044 where c002=" & RepairID & " order by c001", fDtRepairResult)

            Call fSysSet.gExecuteDT(strSql, dt)
            ' With no defect rows the list stays empty, and fBlnSave then refuses to save.
            If dt.Rows.Count = 0 Then Exit Sub
            ' The progress bar is sized to the row count, stepped once per row and reset to zero
            ' at the end.
            sbPro.Maximum = dt.Rows.Count
            sbPro.Minimum = 0
            sbPro.Value = 0
            Dim K As Integer
            For K = 0 To dt.Rows.Count - 1
                With lstResult
                    ' Column 0 holds a 1-based sequence number shown with image index 2. The
                    ' selection handler turns this number back into a 0-based row index. Columns 2
                    ' to 4 start blank and are filled by btnOK.
                    .Items.Add((K + 1).ToString(), 2)
                    .Items.Item(K).SubItems.Add(Trim(dt.Rows(K)("BadDes") & ""))
                    .Items.Item(K).SubItems.Add("")
                    .Items.Item(K).SubItems.Add("")
                    .Items.Item(K).SubItems.Add("")
                End With
                sbPro.Value = sbPro.Value + 1
            Next
            sbPro.Value = 0
        Catch ex As Exception

        End Try
    End Sub
    Private Function fChkIsn() As Boolean
        ' Matches the barcode exactly, with quotes doubled, and only among repairs in state G01. A
        ' failed lookup leaves its message in the status bar.
        Dim strSql As String = "select ID,RepairNo,WoID,WoNo,WoTypeCode,WoModelID,WoModelNo,BarcodeRouteDesc from v_t43 where RepairState='G01' and Barcode='" & txtIsn.Text.Trim().Replace("'", "''") & "'"
        Dim dt As New DataTable
        Try
            Call fSysSet.gExecuteDT(strSql, dt)
            If dt.Rows.Count = 0 Then
                sbInfo.Text = lblIsn.Text.Trim() & "[" & txtIsn.Text.Trim() & "]維修資料不存在!"
                Return False
            End If
            ' The Tags carry the ids that fAfterFindISN and the save path read: the repair ID, the
            ' work order id, the work order type code and the model id.
            txtIsn.Tag = Val(dt.Rows(0)("Id") & "")
            txtC002.Text = Trim(dt.Rows(0)("RepairNo") & "")
            txtWo.Tag = Val(dt.Rows(0)("WoID") & "")
            txtWo.Text = Trim(dt.Rows(0)("WoNo") & "")
            lblWo.Tag = Trim(dt.Rows(0)("WoTypeCode") & "")
            txtMdl.Tag = Val(dt.Rows(0)("WoModelID") & "")
            txtMdl.Text = Trim(dt.Rows(0)("WoModelNo") & "")
            txtRoute.Text = Trim(dt.Rows(0)("BarcodeRouteDesc") & "")
            fAfterFindISN()
            Return True
        Catch ex As Exception
            sbInfo.Text = ex.Message
            Return False
        Finally
            dt = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Checks run in order, and the first failure sets its message and returns False. A Tag value
    ''' of 0 means a barcode was typed but never confirmed, because fBaseClearItems sets the Tag to
    ''' "".
    ''' </summary>
    Private Function fBlnSave() As Boolean
        sbInfo.Text = ""
        If txtIsn.Text.Trim() = "" Then
            sbInfo.Text = "請輸入" & lblIsn.Text.Trim() & "!"
            txtIsn.Focus()
            Return False
        End If
        If Val(txtIsn.Tag & "") = 0 Then
            sbInfo.Text = "請確認" & lblIsn.Text.Trim() & "!"
            txtIsn.Focus()
            Return False
        End If
        ' A return route is required only when the result code is G02.
        If cboC004.SelectedValue = "G02" Then
            If cboC005.SelectedIndex = -1 Then
                sbInfo.Text = "請選擇" & lblC005.Text.Trim() & "!"
                cboC005.Focus()
                Return False
            End If
        End If
        If cboC004.SelectedIndex = -1 Then
            sbInfo.Text = "請選擇" & lblC004.Text.Trim() & "!"
            cboC004.Focus()
            Return False
        End If
        If txtC002.Text.Trim() = "" Then
            sbInfo.Text = "請確認" & lblC002.Text.Trim() & "!"
            Return False
        End If
        If lstResult.Items.Count = 0 Then
            sbInfo.Text = "請確認維修明細資料!"
            Return False
        End If
        Return True
    End Function
    Private Function fSaveData() As Boolean
        If fBlnSave() = False Then Return False
        ' The stored procedure receives the repair number, the result code, the user id and a
        ' route id. The route id is sent only for G02; other codes send DBNull.
        Dim tmpConn As New SqlConnection(sysPublic.clsPublic.gStrConn.StrCnn)
        Dim tmpCmd As New SqlCommand("usp_UpdateTbl043", tmpConn)
        Dim varReturn As SqlParameter
        Try
            tmpConn.Open()
            tmpCmd.CommandType = CommandType.StoredProcedure
            tmpCmd.Parameters.Clear()
            tmpCmd.Parameters.Add("@c002", SqlDbType.NVarChar, 30).Value = txtC002.Text.Trim()
            tmpCmd.Parameters.Add("@C004", SqlDbType.NChar, 3).Value = cboC004.SelectedValue
            tmpCmd.Parameters.Add("@C005", SqlDbType.Int).Value = IIf(cboC004.SelectedValue = "G02", cboC005.SelectedValue, DBNull.Value)
            tmpCmd.Parameters.Add("@c006", SqlDbType.Int).Value = sysPublic.clsPublic.gUserLoginInfo.UserID
            ' The procedure reports back through the @RETURN output text. Only the exact text
            ' "OK", after trimming, counts as success, and any other text is left in the status
            ' bar.
            varReturn = tmpCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            varReturn.Direction = ParameterDirection.Output
            tmpCmd.ExecuteNonQuery()
            sbInfo.Text = varReturn.Value.ToString().Trim()
            tmpConn.Close()
            tmpConn = Nothing
            Return IIf(sbInfo.Text.Trim() = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message
            If tmpConn IsNot Nothing Then tmpConn.Dispose()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' An empty list returns True without writing anything. Otherwise fDtRepairResult is written
    ''' back through gUpdateTable, using the same tbl044 select by repair ID that loaded it.
    ''' </summary>
    Private Function fSaveDataItems() As Boolean
        If lstResult.Items.Count = 0 Then Return True
        Dim strSql As String = "select * from tbl044 where c002=" & Val(txtIsn.Tag & "") & " order by c001"
        Try
            Return fSysSet.gUpdateTable(fDtRepairResult, strSql)
        Catch ex As Exception
            sbInfo.Text = ex.Message
            Return False
        End Try
    End Function
    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        ' Adding records is disabled, so the form only updates existing repairs.
        tlAddNew.Enabled = False
    End Sub
    Protected Overrides Sub fBaseClearItems()
        ' Setting txtIsn.Tag to "" makes Val return 0, so fBlnSave rejects saving until a repair
        ' is found again. Clearing the route combo's DataSource drops the routes of the previous
        ' repair.
        txtIsn.Tag = "" : txtC002.Text = "" : txtWo.Text = "" : txtMdl.Text = "" : txtRoute.Text = "" : btxtC003.Text = ""
        btxtC004.Text = "" : btxtC005.Text = "" : btxtC006.Text = "" : lstResult.Items.Clear() : cboC005.DataSource = Nothing
        btnOK.Enabled = False
        btnFindBC005.Enabled = False
    End Sub
    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()
        txtIsn.Text = ""
    End Sub
    Protected Overrides Sub tlRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)
        ' After the base refresh, the result code combo is reloaded from the database.
        Call fLoadCboC004()
    End Sub
    Protected Overrides Sub tlSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Save is disabled while saving so it cannot be started twice. It is enabled again only
        ' when the save fails.
        tlSave.Enabled = False
        sbInfo.Text = ""
        ' Defect rows are written only after the header save has reported OK. When they fail, the
        ' repair stays on screen with the error.
        If fSaveData() AndAlso fSaveDataItems() Then
            btnOK.Enabled = False
            btnFindBC005.Enabled = False
            fBaseClearItems()
            txtIsn.Text = "" : txtIsn.Focus()
        Else
            tlSave.Enabled = True
        End If
    End Sub
    Protected Overrides Sub tlExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' While Save is enabled, Exit runs the refresh handler instead of closing. The form closes
        ' only when Save is disabled.
        If tlSave.Enabled Then
            tlRefresh_Click(sender, e)
        Else
            Me.Close()
        End If
    End Sub
    Private Sub txtIsn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIsn.Enter, btxtC005.Enter, btxtC004.Enter, btxtC006.Enter, cboC004.Enter, cboC005.Enter
        ' This handler is shared by text boxes and combos, so sender is late-bound. It highlights
        ' the control and selects all its text, and errors from the selection properties are
        ' ignored.
        sender.backcolor = sysPublic.clsPublic.gColor.GotColor
        Try
            sender.SelectionStart = 0
            sender.SelectionLength = Len(sender.Text)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub txtIsn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIsn.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                ' F3 opens the same search dialog as the find button, but only when that button is
                ' enabled.
                If btnFindISN.Enabled Then btnFindISn_Click(sender, e)

            Case Keys.Enter
                sbInfo.Text = ""
                If txtIsn.Text.Trim() = "" Then Exit Sub
                ' Enter clears the previous repair first, then looks up the exact barcode. If the
                ' lookup fails, the typed barcode is cleared.
                Call fBaseClearItems()
                If fChkIsn() = False Then
                    txtIsn.Text = ""
                End If
        End Select
    End Sub
    Private Sub btxtC005_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btxtC005.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                ' F3 opens the part-number search, but only while a defect row is selected for
                ' editing.
                If btnFindBC005.Enabled Then btnFindBC005_Click(sender, e)

        End Select
    End Sub
    Private Sub txtIsn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIsn.Leave, btxtC005.Leave, btxtC004.Leave, btxtC006.Leave, cboC005.Leave, cboC004.Leave
        ' Restores the normal color for every control that the Enter handler highlighted.
        sender.backcolor = sysPublic.clsPublic.gColor.LostColor
    End Sub
    Private Sub lstResult_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstResult.SelectedIndexChanged
        If lstResult.Items.Count = 0 Then Exit Sub
        Dim lst As New ListViewItem
        Dim lstSel As ListView.SelectedListViewItemCollection = lstResult.SelectedItems
        For Each lst In lstSel
            ' The list shows a 1-based sequence number, so a row shown as "3" is stored as index 2
            ' in lstResult.Tag. When several rows are selected, the last one wins.
            lstResult.Tag = Val(lst.SubItems(0).Text.Trim()) - 1
            btxtC003.Text = lst.SubItems(1).Text.Trim()
            btxtC004.Text = lst.SubItems(2).Text.Trim()
            btxtC005.Text = lst.SubItems(3).Text.Trim()
            btxtC006.Text = lst.SubItems(4).Text.Trim()
        Next lst
        ' Editing buttons are enabled only after a row is picked, and btnOK disables them again.
        btnOK.Enabled = True
        btnFindBC005.Enabled = True
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If lstResult.Items.Count = 0 Then Exit Sub
        sbInfo.Text = ""
        ' At least one of the three repair fields must be filled.
        If btxtC004.Text.Trim() = "" And btxtC005.Text.Trim() = "" And btxtC006.Text.Trim() = "" Then
            sbInfo.Text = "請輸入維修資料!"
            btxtC004.Focus()
            Exit Sub
        End If

        ' The same index is used for the list and for fDtRepairResult. Their row order must
        ' therefore match: the list comes from v_t44 by id, and the table from tbl044 by c001.
        Dim intRow As Integer = Val(lstResult.Tag & "")
        With lstResult
            .Items.Item(intRow).SubItems(2).Text = btxtC004.Text.Trim()
            .Items.Item(intRow).SubItems(3).Text = btxtC005.Text.Trim()
            .Items.Item(intRow).SubItems(4).Text = btxtC006.Text.Trim()
        End With
        With fDtRepairResult.Rows(intRow)
            .Item("c004") = btxtC004.Text.Trim()
            .Item("c005") = btxtC005.Text.Trim()
            .Item("c006") = btxtC006.Text.Trim()
        End With
        btnOK.Enabled = False
        btnFindBC005.Enabled = False
    End Sub

    Private Sub btnFindISn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindISN.Click
        Try
            sbInfo.Text = ""
            ' The result columns are captioned with the form's label texts, and the barcode is
            ' matched as a substring. ReturnValues are read by column position in this select, so
            ' reordering columns changes the mapping below.
            Dim strSql As String = "select ID,WoID,WoTypeCode,WoModelID" & _
                        ",RepairNo N'" & lblC002.Text.Trim() & "',Barcode N'" & lblIsn.Text.Trim() & "'" & _
                        ",WoNo N'" & lblWo.Text.Trim() & "',WoModelNo N'" & lblMdl.Text.Trim() & "'" & _
                        ",BarcodeRouteDesc N'" & lblRoute.Text.Trim() & "' from v_t43 where RepairState='G01' and Barcode like '%" & txtIsn.Text.Trim().Replace("'", "''") & "%'"
            Dim DataPack As sysPublic.clsPublic.DataQueryItems = fSysSet.gShowFormsSearchData(strSql, 4, 800, 438)
            If DataPack.DlgResult = DialogResult.OK Then
                txtIsn.Tag = DataPack.ReturnValues(0)   'Id
                txtIsn.Text = DataPack.ReturnValues(5)  'Barcode
                txtC002.Text = DataPack.ReturnValues(4) 'RepairNo
                txtWo.Tag = DataPack.ReturnValues(1)    'WoID
                txtWo.Text = DataPack.ReturnValues(6)   'WoNo
                lblWo.Tag = DataPack.ReturnValues(2)    'WoTypeCode
                txtMdl.Tag = DataPack.ReturnValues(3)   'WoModelID
                txtMdl.Text = DataPack.ReturnValues(7)  'WoModelNo
                txtRoute.Text = DataPack.ReturnValues(8) 'BarcodeRouteDesc
                ' Same follow-up as the Enter path, so both ways of finding a repair load routes
                ' and defects identically.
                fAfterFindISN()
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString().Trim()
        End Try
    End Sub
    Private Sub J001_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Places each find button next to its text box.
        fSysSet.gSetFindButtonSizeLocation(txtIsn, btnFindISN)
        fSysSet.gSetFindButtonSizeLocation(btxtC005, btnFindBC005)
    End Sub

    Private Sub btnFindBC005_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindBC005.Click
        ' The part search needs a model number, so it does nothing until a repair is loaded. It
        ' calls fn_GetRepairPN with the model number and the btxtC004 text, then filters by the
        ' btxtC005 text as a substring.
        If txtMdl.Text.Trim() = "" Then Exit Sub
        Dim strSql As String = "select pn N'料號' from dbo.fn_GetRepairPN('" & txtMdl.Text.Trim().Replace("'", "''") & "','" & btxtC004.Text.Trim().Replace("'", "''") & "') " & _
                     "where pn like N'%" & btxtC005.Text.Trim().Replace("'", "''") & "%' order by pn"
        Try
            Dim dataPack As sysPublic.clsPublic.DataQueryItems = fSysSet.gShowFormsSearchData(strSql, 0, 532, 438)
            If dataPack.DlgResult = System.Windows.Forms.DialogResult.OK Then
                ' The chosen part number replaces btxtC005, and focus moves on to btxtC006.
                btxtC005.Text = dataPack.ReturnValues(0).Trim()
                btxtC006.Focus()
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message

        End Try
    End Sub
End Class
