' Maintains the records behind usp_InsertTbl023, usp_UpdateTbl023 and usp_DeleteTbl023 and shows
' them in tvwResult as group nodes keyed by c002 with one child per record keyed by c001. The base
' form calls the overridden hooks for validation, saving and UI reset. Selecting a child unpacks
' its Chr(176)-joined Tag into the edit fields and puts its c001 into tvwResult.Tag. That tag is
' the shared "current record" that update and the tree refresh read, and that insert overwrites
' with the new id. The Excel import starts on a worker thread, runs on the UI thread, and inserts
' each sheet row through the same procedure path.
Imports sysPublic

Public Class C008
    Inherits frmBaseForm
    ''' <summary>
    ''' Holds the STA thread started by fBasetlImportClick; fImportData immediately marshals itself
    ''' back to the UI thread from it.
    ''' </summary>
    Private fThread As System.Threading.Thread
    ''' <summary>
    ''' gExecuteDT is used two ways here: with a file name it returns a DataTable, and with SQL text
    ''' it fills the table passed in.
    ''' </summary>
    Private fSysSet As New clsPublic

    Private Sub fImportData()
        ' Called from the worker thread, the method re-runs itself on the UI thread through Invoke
        ' and returns, so the dialog and every control access happen on the UI thread.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf fImportData))
            Return
        End If

        Dim objDlg As New System.Windows.Forms.OpenFileDialog
        With objDlg
            .Filter = "Excel 文件(*.xls)|*.xls"
            .DefaultExt = "*.xls"
        End With

        Try
            sbInfo.Text = ""
            lstImport.Items.Clear()
            If objDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim dtb As New DataTable
                Dim fName As String = objDlg.FileName.Trim
                Dim intI As Integer
                ' Each insert overwrites tvwResult.Tag with the new id, so the selected record's
                ' id is saved here and restored after the loop.
                Dim oTag As Object = tvwResult.Tag
                dtb = fSysSet.gExecuteDT(fName)
                For intI = 0 To dtb.Rows.Count - 1
                    ' Rows whose first column is blank after trimming are skipped. Sheet columns
                    ' 0, 1, 2 and 4 map to c002, c003, c004 and c005. Column 3 gives "1" only when
                    ' it equals 是; any other value gives "0".
                    If Trim(dtb.Rows(intI).Item(0) & "") <> "" Then
                        fExecProcedures(True, _
                                        Trim(dtb.Rows(intI).Item(0) & ""), _
                                        Trim(dtb.Rows(intI).Item(1) & ""), _
                                        Trim(dtb.Rows(intI).Item(2) & ""), _
                                        Trim(dtb.Rows(intI).Item(4) & ""), _
                                        IIf(Trim(dtb.Rows(intI).Item(3) & "") = "是", "1", "0"))
                        ' Numbers come from the sheet row index plus one, so skipped rows leave
                        ' gaps: importing rows 0 and 2 lists 1 and 3. The last column copies the
                        ' @RETURN text or error that fExecProcedures left in sbInfo.
                        Dim itm As ListViewItem = lstImport.Items.Add((intI + 1).ToString, 2)
                        itm.SubItems.Add(Trim(dtb.Rows(intI).Item(1) & ""))   '編號
                        itm.SubItems.Add(sbInfo.Text.Trim)                    '說明
                    End If
                Next
                tvwResult.Tag = oTag
            End If
        Catch ex As Exception
            ' An exception ends the loop, and rows already inserted stay in the database; imported
            ' rows are not added to the tree.
            sbInfo.Text = ex.Message
        End Try
    End Sub

    Private Function fExecProcedures(ByVal blnAddNew As Boolean, _
                                 ByVal c002 As String, _
                                 ByVal c003 As String, _
                                 ByVal c004 As String, _
                                 ByVal c005 As String, _
                                 ByVal c006 As String) As Boolean
        Dim sqlConn As New SqlClient.SqlConnection(clsPublic.gStrConn.StrCnn)
        Dim sqlCmd As New SqlClient.SqlCommand
        Try
            sqlConn.Open()
            sqlCmd.CommandText = IIf(blnAddNew = True, "usp_InsertTbl023", "usp_UpdateTbl023")
            sqlCmd.CommandType = CommandType.StoredProcedure
            sqlCmd.Connection = sqlConn

            sqlCmd.Parameters.Clear()

            Dim parIn As New SqlClient.SqlParameter
            If blnAddNew = False Then
                With sqlCmd.Parameters.Add("@c001", SqlDbType.Int)
                    ' Update targets the record id held in tvwResult.Tag; Val turns a non-numeric
                    ' tag into 0.
                    .Value = Val(tvwResult.Tag & "")
                End With
            End If
            With sqlCmd.Parameters.Add("@c002", SqlDbType.NVarChar, 10)
                .Value = c002.Trim
            End With
            With sqlCmd.Parameters.Add("@c003", SqlDbType.NVarChar, 20)
                .Value = c003.Trim
            End With
            With sqlCmd.Parameters.Add("@c004", SqlDbType.NVarChar, 50)
                .Value = c004.Trim
            End With
            With sqlCmd.Parameters.Add("@c005", SqlDbType.NVarChar, 200)
                .Value = c005.Trim
            End With
            With sqlCmd.Parameters.Add("@c006", SqlDbType.NChar, 1)
                .Value = c006.Trim
            End With
            With sqlCmd.Parameters.Add("@c007", SqlDbType.Int)
                ' Both insert and update send the logged-in user's id as @c007.
                .Value = sysPublic.clsPublic.gUserLoginInfo.UserID   '建立者
            End With

            If blnAddNew = True Then
                ' On insert, @c001 is an output parameter that receives the new record's id.
                parIn = sqlCmd.Parameters.Add("@c001", SqlDbType.Int)
                parIn.Direction = ParameterDirection.Output
            End If

            '加入傳回資料表欄位參數物件
            Dim pRet As SqlClient.SqlParameter
            pRet = sqlCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            pRet.Direction = ParameterDirection.Output

            sqlCmd.ExecuteNonQuery()

            If blnAddNew = True Then
                ' The new id goes into tvwResult.Tag, where fBaseSaveAddNewUpdateFormItems and
                ' fUpdateTvwResultTag key and tag the new tree node.
                tvwResult.Tag = Val(parIn.Value & "")
            End If
            sbInfo.Text = pRet.Value.ToString.Trim
            sqlConn.Close()
            sqlConn = Nothing
            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            ' The connection is closed on the failure path as well.
            If sqlConn IsNot Nothing Then sqlConn.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Finds the group node by txtC002.Tag and the child by tvwResult.Tag. It rewrites the child's
    ''' text as "c003 c004" and packs seven fields in the same order fLoadBadCode uses, so the split
    ''' indices 1 to 6 in tvwResult_AfterSelect stay valid.
    ''' </summary>
    Private Sub fUpdateTvwResultTag()
        With tvwResult
            With .Nodes(txtC002.Tag.ToString.Trim)
                .Nodes(tvwResult.Tag.ToString.Trim).Text = txtC003.Text.Trim & " " & _
                    txtC004.Text.Trim
                .Nodes(tvwResult.Tag.ToString.Trim).Tag = tvwResult.Tag.ToString.Trim & Chr(176) & _
                                                  txtC002.Tag.Trim & Chr(176) & _
                                                  txtC002.Text.Trim & Chr(176) & _
                                                  txtC003.Text.Trim & Chr(176) & _
                                                  txtC004.Text.Trim & Chr(176) & _
                                                  txtC005.Text.Trim & Chr(176) & _
                                                  IIf(chkC006.Checked = True, "1", "0")
            End With
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from V_T23. Because rows are ordered by c002_name, a group node is added
    ''' whenever the name differs from the previous row's. For example, rows (X, a), (X, b), (Y,
    ''' blank c003) give group X with children a and b, and an empty group Y.
    ''' </summary>
    Private Sub fLoadBadCode()
        Dim strtmp As String = ""
        Dim str As String = "SELECT c001,c002_no c002,c002_name,c003,c004,c005,c006 FROM V_T23 Order by c002_name,c003"

        Dim dtb As New DataTable
        Try
            tvwResult.Nodes.Clear()

            fSysSet.gExecuteDT(str, dtb)
            Dim i As Integer
            For i = 0 To dtb.Rows.Count - 1
                If strtmp.Trim <> dtb.Rows(i).Item("c002_name").ToString.Trim Then
                    tvwResult.Nodes.Add(dtb.Rows(i).Item("c002").ToString, dtb.Rows(i).Item("c002_name").ToString.Trim, 0)
                    ' A Tag of "1" marks a group node; tvwResult_AfterSelect relies on this to
                    ' tell groups from records.
                    tvwResult.Nodes(dtb.Rows(i).Item("c002").ToString).Tag = "1"
                    strtmp = dtb.Rows(i).Item("c002_name").ToString.Trim
                End If
                If dtb.Rows(i).Item("c003").ToString.Trim <> "" Then
                    With tvwResult.Nodes(dtb.Rows(i).Item("c002").ToString)
                        .Nodes.Add(dtb.Rows(i).Item("c001").ToString.Trim, dtb.Rows(i).Item("c003").ToString.Trim & " " & _
                                   dtb.Rows(i).Item("c004").ToString.Trim, 1)
                        With .Nodes(dtb.Rows(i).Item("c001").ToString.Trim)
                            ' Packs c001, c002, c002_name, c003, c004, c005 and c006 with Chr(176)
                            ' between them, as index 0 to 6.
                            .Tag = dtb.Rows(i).Item("c001").ToString.Trim & Chr(176) & _
                                dtb.Rows(i).Item("c002").ToString.Trim & Chr(176) & _
                                dtb.Rows(i).Item("c002_name").ToString.Trim & Chr(176) & _
                                dtb.Rows(i).Item("c003").ToString.Trim & Chr(176) & _
                                dtb.Rows(i).Item("c004").ToString.Trim & Chr(176) & _
                                dtb.Rows(i).Item("c005").ToString.Trim & Chr(176) & _
                                dtb.Rows(i).Item("c006").ToString.Trim
                        End With
                    End With
                End If
            Next
            tvwResult.ExpandAll()
            Exit Sub
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            Exit Sub
        Finally
            dtb = Nothing
        End Try
    End Sub
    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()
        ' Until a group is picked in the tree, txtC002 stays empty and the edit box stays
        ' disabled, so validation fails.
        txtC002.Text = ""
        grpBox.Enabled = False
    End Sub

    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        tlImport.Enabled = True
    End Sub

    Protected Overrides Sub fBaseClearItems()
        txtC003.Text = ""
        txtC004.Text = ""
        txtC005.Text = ""
        ' New entries default to checked, which saves as "1".
        chkC006.Checked = True
        lstImport.Items.Clear()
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

    Protected Overrides Sub fBasetlImportClick()
        Try
            fThread = New Threading.Thread(AddressOf Me.fImportData)
            ' OpenFileDialog needs a single-threaded apartment, so the thread is set to STA before
            ' it starts; start failures are silently ignored.
            fThread.SetApartmentState(Threading.ApartmentState.STA)
            fThread.Start()
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Protected Overrides Sub tlRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)
        ' Refresh rebuilds the whole tree from the database.
        fLoadBadCode()
    End Sub

    Protected Overrides Function fBaseBlnSaveData() As Boolean
        ' Checks run in order: a group must be chosen from the tree, then c003 and c004 must be
        ' filled; c005 is optional.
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

        Return True
    End Function

    Protected Overrides Function fBaseSaveData(ByVal blnAddNew As Boolean) As Boolean
        ' The group is passed by its key in txtC002.Tag, not by the displayed name in
        ' txtC002.Text.
        Return fExecProcedures(blnAddNew, txtC002.Tag.ToString.Trim, txtC003.Text.Trim, txtC004.Text.Trim, txtC005.Text.Trim, IIf(chkC006.Checked = True, "1", "0"))
    End Function

    ''' <summary>
    ''' Sends only the c003 text to the delete procedure and uses the same "OK" return convention as
    ''' fExecProcedures.
    ''' </summary>
    Protected Overrides Function fBaseDeleteData() As Boolean
        Dim sqlConn As New SqlClient.SqlConnection(clsPublic.gStrConn.StrCnn)
        Dim sqlCmd As New SqlClient.SqlCommand("usp_DeleteTbl023", sqlConn)
        Try
            sqlConn.Open()
            sqlCmd.CommandType = CommandType.StoredProcedure
            sqlCmd.Parameters.Clear()

            Dim pRet As SqlClient.SqlParameter
            Dim parInput As SqlClient.SqlParameter
            parInput = sqlCmd.Parameters.Add("@c003", SqlDbType.NVarChar, 20)
            parInput.Direction = ParameterDirection.Input
            parInput.Value = txtC003.Text.Trim

            pRet = sqlCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            pRet.Direction = ParameterDirection.Output

            sqlCmd.ExecuteNonQuery()
            sbInfo.Text = pRet.Value.ToString.Trim
            sqlConn.Close()
            sqlConn = Nothing
            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            If sqlConn IsNot Nothing Then sqlConn.Close()
            Return False
        End Try
    End Function

    Protected Overrides Sub fBaseSaveAddNewUpdateFormItems()
        ' The new child is keyed by the id that the insert wrote into tvwResult.Tag;
        ' fUpdateTvwResultTag then fills its Tag. The toolbar is not reset, so further records can
        ' be entered under the same group.
        With tvwResult.Nodes(txtC002.Tag.ToString.Trim)
            .Nodes.Add(tvwResult.Tag.ToString.Trim, txtC003.Text.Trim & " " & _
             txtC004.Text.Trim, 1)
        End With
        tvwResult.ExpandAll()
        fUpdateTvwResultTag()
        fBaseClearItems()
        txtC003.Focus()
    End Sub

    Protected Overrides Sub fBaseSaveModifyUpdateFormItems()
        ' Updates the node in place, then leaves modify mode by resetting the toolbar, the note
        ' text and the group field.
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
        ' Removes whichever node is selected, which is the record whose fields were loaded for
        ' deletion.
        tvwResult.SelectedNode.Remove()
        txtC002.Text = ""
        fBaseClearItems()
        fBaseInitToolBar()
    End Sub

    Private Sub txtC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC005.Enter, txtC004.Enter, txtC003.Enter, txtC002.Enter
        ' sender is used late-bound. Selecting all the text is wrapped in an empty Try, so a
        ' failure there is ignored.
        sender.backcolor = clsPublic.gColor.GotColor
        Try
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch

        End Try

    End Sub

    Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC005.Leave, txtC004.Leave, txtC003.Leave, txtC002.Leave
        sender.backcolor = clsPublic.gColor.LostColor
    End Sub

    Private Sub tvwResult_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwResult.AfterSelect
        sbInfo.Text = ""
        ' While sbNote shows the modify caption, selection changes are ignored so the fields being
        ' edited are not replaced.
        If tvwResult.Nodes.Count = 0 Or sbNote.Text.Trim = tlModify.Text.Trim Then
            Exit Sub
        End If

        Try
            tlModify.Enabled = False
            tlDel.Enabled = False
            ' Selecting a group node clears the record fields and sets it as the target group,
            ' with its name shown and its key in the Tag.
            If tvwResult.SelectedNode.Tag.ToString.Trim = "1" Then
                fBaseClearItems()
                txtC002.Text = tvwResult.SelectedNode.Text.Trim
                txtC002.Tag = tvwResult.SelectedNode.Name.Trim
            Else
                ' In add mode, clicking a record node keeps the typed fields instead of loading
                ' the record.
                If sbNote.Text.Trim = tlAddNew.Text.Trim Then Exit Sub

                ' Splits the packed node Tag; index 0 (c001) is taken from the node Name instead.
                Dim tmpArr() As String = tvwResult.SelectedNode.Tag.ToString.Trim.Split(Chr(176))
                txtC002.Tag = tmpArr(1).Trim
                txtC002.Text = tmpArr(2).Trim
                txtC003.Text = tmpArr(3).Trim
                txtC004.Text = tmpArr(4).Trim
                txtC005.Text = tmpArr(5).Trim
                chkC006.Checked = IIf(tmpArr(6).Trim = "1", True, False)
                ' From here on, update and tree refresh act on this record id.
                tvwResult.Tag = tvwResult.SelectedNode.Name.Trim
                tlModify.Enabled = True
                tlDel.Enabled = True
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub

End Class
