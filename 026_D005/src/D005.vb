''' <summary>
''' A data-entry form for rows handled by the tbl035 stored procedures. The user finds a record with
''' the C002 lookup, which fills every field and stores the record key in txtC002.Tag. The user can
''' then modify it, delete it, or enter a new one. The overridden base-form hooks check the two
''' required fields, send all fields to the insert or update procedure, and reset the form
''' afterwards. The two find buttons are switched by mode, so the C002 lookup works while browsing
''' or searching and the C003 lookup works while adding or modifying.
''' </summary>
Public Class D005
    Inherits sysPublic.frmBaseForm
    ''' <summary>
    ''' Shared helper instance used here for the combo query, the lookup dialogs and placing the
    ''' find buttons.
    ''' </summary>
    Private fSysSet As New sysPublic.clsPublic

    ''' <summary>
    ''' Fills cboC010 from tbl014 rows where c003=1, sorted by c004. It stores c004 as the value and
    ''' shows c002. Any error is swallowed, so the combo keeps its previous items.
    ''' </summary>
    Private Sub fLoadCboC010()
        Dim dtTemp As New DataTable
        Try
            fSysSet.gExecuteDT("select c004,c002 from tbl014 where c003=1 order by c004", dtTemp)
            With cboC010
                .ValueMember = "c004"
                .DisplayMember = "c002"
                .DataSource = dtTemp
            End With
        Catch ex As Exception

        Finally
            ' Clears only the local variable. The combo still holds the table as its DataSource.
            dtTemp = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Validation hook. It stops at the first empty required field: C002 is checked before C003. It
    ''' puts a "please enter" prompt built from that field's label in the status bar and moves focus
    ''' there.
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
    Protected Overrides Function fBaseSaveData(ByVal blnAddNew As Boolean) As Boolean
        Dim sqlConn As New SqlClient.SqlConnection(sysPublic.clsPublic.gStrConn.StrCnn)
        Dim sqlComm As New SqlClient.SqlCommand
        Try
            sqlConn.Open()        'Open()方法開啟連接
            sqlComm.CommandText = IIf(blnAddNew, "usp_InsertTbl035", "usp_UpdateTbl035")

            sqlComm.CommandType = CommandType.StoredProcedure
            sqlComm.Connection = sqlConn
            sqlComm.Parameters.Clear()
            Dim sqlParam As New SqlClient.SqlParameter
            ' Only an update sends @c001. Its value is the key that the C002 lookup stored in
            ' txtC002.Tag. Appending "" turns a Nothing Tag into "", and Val then yields 0. A Tag
            ' of "15" gives 15.
            If Not blnAddNew Then
                sqlParam = sqlComm.Parameters.Add("@c001", SqlDbType.Int)
                sqlParam.Direction = ParameterDirection.Input
                sqlParam.Value = Val(txtC002.Tag & "")
            End If

            sqlComm.Parameters.Add("@c002", SqlDbType.NVarChar, 30).Value = txtC002.Text.Trim
            sqlComm.Parameters.Add("@c003", SqlDbType.NVarChar, 20).Value = txtC003.Text.Trim
            sqlComm.Parameters.Add("@c004", SqlDbType.NVarChar, 50).Value = txtC004.Text.Trim
            sqlComm.Parameters.Add("@c005", SqlDbType.NVarChar, 50).Value = txtC005.Text.Trim
            sqlComm.Parameters.Add("@c006", SqlDbType.NVarChar, 50).Value = txtC006.Text.Trim
            sqlComm.Parameters.Add("@c007", SqlDbType.NVarChar, 30).Value = txtC007.Text.Trim
            ' A checked picker sends its day as ten-character yyyy-MM-dd text. An unchecked picker
            ' sends an empty string, so the date can be left blank.
            sqlComm.Parameters.Add("@c008", SqlDbType.NVarChar, 10).Value = IIf(dtC008.Checked, Format(dtC008.Value, "yyyy-MM-dd"), "")
            sqlComm.Parameters.Add("@c009", SqlDbType.NVarChar, 10).Value = IIf(dtC009.Checked, Format(dtC009.Value, "yyyy-MM-dd"), "")
            ' Sends the c004 code bound by fLoadCboC010, as fixed three-character text.
            sqlComm.Parameters.Add("@c010", SqlDbType.NChar, 3).Value = cboC010.SelectedValue
            sqlComm.Parameters.Add("@c011", SqlDbType.NVarChar, 30).Value = txtC011.Text.Trim
            sqlComm.Parameters.Add("@c012", SqlDbType.NVarChar, 300).Value = txtC012.Text.Trim
            ' Records the logged-in user's id with the row.
            sqlComm.Parameters.Add("@c013", SqlDbType.Int).Value = sysPublic.clsPublic.gUserLoginInfo.UserID

            ' Output parameter through which the procedure reports its outcome. The text is shown
            ' in the status bar as-is.
            Dim sqlReturn As SqlClient.SqlParameter = sqlComm.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            sqlReturn.Direction = ParameterDirection.Output

            sqlComm.ExecuteNonQuery()        '使用無輸出結果的ExecuteNonQuery
            sbInfo.Text = sqlReturn.Value.ToString.Trim
            sqlConn.Close()
            sqlConn = Nothing
            ' Only the exact trimmed text "OK" counts as success. Any other message returns False
            ' but stays visible to the user.
            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            ' Connection or procedure errors are shown in the status bar, and the save reports
            ' failure.
            sbInfo.Text = ex.Message.ToString.Trim
            Return False
        Finally
            If sqlConn IsNot Nothing Then sqlConn.Dispose()
        End Try
    End Function


    ''' <summary>
    ''' Deletes the record identified by the trimmed C002 text, not by the key held in txtC002.Tag.
    ''' Success follows the same "OK" rule as saving.
    ''' </summary>
    Protected Overrides Function fBaseDeleteData() As Boolean
        Dim sqlConn As New SqlClient.SqlConnection(sysPublic.clsPublic.gStrConn.StrCnn)
        Dim sqlComm As New SqlClient.SqlCommand("usp_DeleteTbl035", sqlConn)

        Try
            sqlConn.Open()        'Open()方法開啟連接
            sqlComm.CommandType = CommandType.StoredProcedure
            sqlComm.Parameters.Clear()
            sqlComm.Parameters.Add("@c002", SqlDbType.NVarChar, 30).Value = txtC002.Text.Trim
            Dim sqlReturn As SqlClient.SqlParameter = sqlComm.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            sqlReturn.Direction = ParameterDirection.Output

            sqlComm.ExecuteNonQuery()        '使用無輸出結果的ExecuteNonQuery
            sbInfo.Text = sqlReturn.Value.ToString.Trim
            sqlConn.Close()
            sqlConn = Nothing
            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            Return False
        Finally
            If sqlConn IsNot Nothing Then sqlConn.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' After a successful add, empties the fields and returns focus to C002 for the next entry.
    ''' </summary>
    Protected Overrides Sub fBaseSaveAddNewUpdateFormItems()
        fBaseClearItems()
        txtC002.Focus()
    End Sub
    ''' <summary>
    ''' After a successful modify, returns to the base idle state with this form's button settings.
    ''' </summary>
    Protected Overrides Sub fBaseSaveModifyUpdateFormItems()
        fBaseInit()
        fBaseInitToolBar()
    End Sub
    ''' <summary>
    ''' After a successful delete, resets the form in the same way as after a modify.
    ''' </summary>
    Protected Overrides Sub fBaseDeleteDataUpdateFormItems()

        fBaseInit()
        fBaseInitToolBar()
    End Sub
    ''' <summary>
    ''' cboC010 and txtC002.Tag are left unchanged. Only the text boxes are emptied and the date
    ''' pickers unchecked.
    ''' </summary>
    Protected Overrides Sub fBaseClearItems()
        txtC002.Text = ""
        txtC003.Text = ""
        txtC003Name.Text = ""
        txtC004.Text = ""
        txtC005.Text = ""
        txtC006.Text = ""
        txtC007.Text = ""
        dtC008.Checked = False
        dtC009.Checked = False

        txtC011.Text = ""
        txtC012.Text = ""
    End Sub
    ''' <summary>
    ''' Keeps Search usable after the base toolbar setup.
    ''' </summary>
    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        tlSearch.Enabled = True
    End Sub
    ''' <summary>
    ''' Idle state: records can be looked up by C002, but C003 cannot be chosen.
    ''' </summary>
    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()
        btnFindC002.Enabled = True
        btnFindC003.Enabled = False

    End Sub
    ''' <summary>
    ''' While adding, the C003 lookup is offered and the C002 lookup is blocked.
    ''' </summary>
    Protected Overrides Sub fBasetlAddNewClick()
        MyBase.fBasetlAddNewClick()
        btnFindC002.Enabled = False
        btnFindC003.Enabled = True
        txtC002.Focus()
    End Sub
    ''' <summary>
    ''' Modifying uses the same button states as adding.
    ''' </summary>
    Protected Overrides Sub fBasetlModifyClick()
        MyBase.fBasetlModifyClick()
        btnFindC002.Enabled = False
        btnFindC003.Enabled = True
        txtC002.Focus()
    End Sub
    ''' <summary>
    ''' Search mode restores the idle button states and puts focus on C002.
    ''' </summary>
    Protected Overrides Sub fBasetlSearchClick()
        MyBase.fBasetlSearchClick()
        btnFindC002.Enabled = True
        btnFindC003.Enabled = False
        txtC002.Focus()
    End Sub
    ''' <summary>
    ''' This is the only call to fLoadCboC010 in this class.
    ''' </summary>
    Protected Overrides Sub tlRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)
        fLoadCboC010()
    End Sub
    ''' <summary>
    ''' Shared handler for all editable fields. It uses late binding on sender to color the control
    ''' and select its whole text. The Try absorbs failures from controls that reject selection
    ''' properties.
    ''' </summary>
    Private Sub txtC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC004.Enter, txtC011.Enter, txtC012.Enter, txtC007.Enter, txtC006.Enter, txtC005.Enter, cboC010.Enter, txtC002.Enter, txtC003.Enter
        sender.backcolor = sysPublic.clsPublic.gColor.GotColor
        Try
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' F3 opens the lookup only when the current mode has enabled its button.
    ''' </summary>
    Private Sub txtC002_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC002.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                If btnFindC002.Enabled Then btnFindC002_Click(sender, e)
        End Select
    End Sub
    Private Sub txtC003_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC003.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                If btnFindC003.Enabled Then btnFindC003_Click(sender, e)
        End Select
    End Sub
    ''' <summary>
    ''' Restores the normal color when focus leaves any of the fields shared with the Enter handler.
    ''' </summary>
    Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC004.Leave, txtC011.Leave, txtC012.Leave, txtC007.Leave, txtC006.Leave, txtC005.Leave, cboC010.Leave, txtC002.Leave, txtC003.Leave
        sender.backcolor = sysPublic.clsPublic.gColor.LostColor
    End Sub


    ''' <summary>
    ''' Builds the query on v_t35 with each column aliased to its form label, so the dialog headers
    ''' match the form. It filters on a C002 substring, with single quotes doubled so typed text
    ''' cannot end the literal.
    ''' </summary>
    Private Sub btnFindC002_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindC002.Click
        Try
            sbInfo.Text = ""
            Dim sSql As String = "select c001,c010,c002 N'" & _
                lblC002.Text.Trim & "',c003_no N'" & _
                lblC003.Text.Trim & "',c003_name N'" & _
                lblC003Name.Text.Trim & "',c004 N'" & _
                lblC004.Text.Trim & "',c005 N'" & _
                lblC005.Text.Trim & "',c006 N'" & _
                lblC006.Text.Trim & "',c007 N'" & _
                lblC007.Text.Trim & "',c008 N'" & _
                lblC008.Text.Trim & "',c009 N'" & _
                lblC009.Text.Trim & "',c010_Name N'" & _
                lblC010.Text.Trim & "',C011 N'" & _
                            lblC011.Text.Trim & "',C012 N'" & _
                lblC012.Text.Trim & "' from v_t35 where c002 like '%" & txtC002.Text.Trim.Replace("'", "''") & "%' order by c002"
            Dim ttDQI As sysPublic.clsPublic.DataQueryItems = fSysSet.gShowFormsSearchData(sSql, 2, 800, 438)

            ' ReturnValues follow the select order. Index 0 is the key and 1 is the c010 code.
            ' Indexes 2 to 10 are c002 to c009. Index 11, the c010 name, is skipped. Indexes 12
            ' and 13 are C011 and C012.
            If ttDQI.DlgResult = Windows.Forms.DialogResult.OK Then
                txtC002.Tag = ttDQI.ReturnValues(0)
                txtC002.Text = ttDQI.ReturnValues(2).Trim
                txtC003.Text = ttDQI.ReturnValues(3).Trim
                txtC003Name.Text = ttDQI.ReturnValues(4).Trim
                txtC004.Text = ttDQI.ReturnValues(5).Trim
                txtC005.Text = ttDQI.ReturnValues(6).Trim
                txtC006.Text = ttDQI.ReturnValues(7).Trim
                txtC007.Text = ttDQI.ReturnValues(8).Trim
                ' A value that is not a date leaves the picker unchecked. A later save then sends
                ' an empty string.
                If IsDate(ttDQI.ReturnValues(9)) Then
                    dtC008.Value = ttDQI.ReturnValues(9)
                    dtC008.Checked = True
                Else
                    dtC008.Checked = False
                End If
                If IsDate(ttDQI.ReturnValues(10)) Then
                    dtC009.Value = ttDQI.ReturnValues(10)
                    dtC009.Checked = True
                Else
                    dtC009.Checked = False
                End If
                cboC010.SelectedValue = ttDQI.ReturnValues(1).Trim
                txtC011.Text = ttDQI.ReturnValues(12)
                txtC012.Text = ttDQI.ReturnValues(13)

                ' Modify and Delete are enabled only once a record has been loaded.
                tlModify.Enabled = True
                tlDel.Enabled = True
                txtC003.Focus()
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub
    ''' <summary>
    ''' Looks up C003 in tbl017 under fixed c003 and c005 filters, matching a substring of the typed
    ''' text. The chosen code and name fill txtC003 and txtC003Name.
    ''' </summary>
    Private Sub btnFindC003_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindC003.Click
        Try
            sbInfo.Text = ""
            Dim sSql As String = "select c002 N'" & _
                lblC003.Text.Trim & "',c004 N'" & _
                lblC003Name.Text.Trim & "' from tbl017 where c003='H02' and c005='1' and c002 like '%" & txtC003.Text.Trim.Replace("'", "''") & "%' order by c002"
            Dim ttDQI As sysPublic.clsPublic.DataQueryItems = fSysSet.gShowFormsSearchData(sSql, 0, 532, 438)

            If ttDQI.DlgResult = Windows.Forms.DialogResult.OK Then
                txtC003.Text = ttDQI.ReturnValues(0).Trim
                txtC003Name.Text = ttDQI.ReturnValues(1).Trim

                txtC004.Focus()
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub

    ''' <summary>
    ''' Sizes and places each find button against its text box when the form loads.
    ''' </summary>
    Private Sub D005_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        fSysSet.gSetFindButtonSizeLocation(txtC002, btnFindC002)
        fSysSet.gSetFindButtonSizeLocation(txtC003, btnFindC003)
    End Sub
End Class
