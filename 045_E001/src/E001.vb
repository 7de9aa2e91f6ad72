' A maintenance form built on frmBaseForm that edits one set of records through stored procedures,
' using lookup dialogs to fill its fields. btnFindC002 loads an existing row from v_t36 and keeps
' that row's c001 value in txtC002.Tag, which the update later sends as @c001. btnFindC003 picks a
' code and name from tbl017. fBaseBlnSaveData rejects a blank txtC002 or txtC003, and the save and
' delete overrides count a call as successful only when the procedure's @RETURN output is "OK".
' The two find buttons are enabled in turn: the C002 lookup in browse and search mode, and the
' C003 lookup in add and modify mode.
Imports sysPublic
Imports sysPublic.clsPublic

Public Class E001
    Inherits sysPublic.frmBaseForm
    ''' <summary>
    ''' Shared helper that gives this form its lookup dialogs and positions its find buttons.
    ''' </summary>
    Private fSysSet As New clsPublic

#Region "Base Form Virtual Function"

    ''' <summary>
    ''' Stops at the first blank required field, shows the label's caption in the status bar and
    ''' focuses that box, so only one message appears at a time.
    ''' </summary>
    Protected Overrides Function fBaseBlnSaveData() As Boolean
        '檢查欄位資料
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
        Dim MySqlConnection As New SqlClient.SqlConnection(gStrConn.StrCnn)
        Dim MyCmd As New SqlClient.SqlCommand()

        Try
            MySqlConnection.Open()
            MyCmd.CommandText = IIf(blnAddNew, "usp_InsertTbl036", "usp_UpdateTbl036")
            MyCmd.CommandType = CommandType.StoredProcedure
            MyCmd.Connection = MySqlConnection
            MyCmd.Parameters.Clear()

            Dim MySqlPmt As New SqlClient.SqlParameter
            If Not blnAddNew Then
                MySqlPmt = MyCmd.Parameters.Add("@c001", SqlDbType.Int)
                MySqlPmt.Direction = ParameterDirection.Input
                ' txtC002.Tag holds c001 from the last C002 lookup. If no lookup has run, Nothing
                ' & "" gives "" and Val gives 0.
                MySqlPmt.Value = Val(txtC002.Tag & "")
            End If
            MyCmd.Parameters.Add("@c002", SqlDbType.NVarChar, 30).Value = txtC002.Text.Trim
            MyCmd.Parameters.Add("@c003", SqlDbType.NVarChar, 20).Value = txtC003.Text.Trim
            MyCmd.Parameters.Add("@c004", SqlDbType.NVarChar, 50).Value = txtC004.Text.Trim
            MyCmd.Parameters.Add("@c005", SqlDbType.NVarChar, 50).Value = txtC005.Text.Trim
            MyCmd.Parameters.Add("@c006", SqlDbType.NVarChar, 50).Value = txtC006.Text.Trim
            ' The check box is sent as a one-character "1" or "0" flag, which the lookup reads
            ' back at index 1.
            MyCmd.Parameters.Add("@c007", SqlDbType.NChar, 1).Value = IIf(chkC007.Checked = True, "1", "0")
            ' An unchecked date picker sends an empty string instead of a date. Otherwise the
            ' value goes as ten-character year-month-day text, which IsDate accepts again when the
            ' row is reloaded.
            MyCmd.Parameters.Add("@c008", SqlDbType.NVarChar, 10).Value = IIf(dtC008.Checked = True, Format(dtC008.Value, "yyyy-MM-dd"), "")
            MyCmd.Parameters.Add("@c009", SqlDbType.Int).Value = nUpC009.Value
            MyCmd.Parameters.Add("@c010", SqlDbType.Int).Value = nUpC010.Value
            MyCmd.Parameters.Add("@c011", SqlDbType.NVarChar, 300).Value = txtC011.Text.Trim
            ' The logged-in user's ID is always sent, whatever the form holds.
            MyCmd.Parameters.Add("@c012", SqlDbType.Int).Value = gUserLoginInfo.UserID
            Dim MySqlReturn As SqlClient.SqlParameter
            ' The procedure reports its outcome as text in this output parameter, not as a return
            ' code or an exception.
            MySqlReturn = MyCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            MySqlReturn.Direction = ParameterDirection.Output

            MyCmd.ExecuteNonQuery()

            sbInfo.Text = MySqlReturn.Value.ToString.Trim
            MySqlConnection.Close()
            MySqlConnection = Nothing
            ' Only a trimmed "OK" means success. Any other text, such as a message from the
            ' procedure, stays in the status bar and the call returns False.
            Return IIf(sbInfo.Text.Trim = "OK", True, False)

        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            ' The connection is set to Nothing only after a successful close, so this check closes
            ' it only when an exception came before that point.
            If Not MySqlConnection Is Nothing Then MySqlConnection.Close()
            Return False
        End Try
    End Function

    Protected Overrides Function fBaseDeleteData() As Boolean
        Dim MySqlConnection As New SqlClient.SqlConnection(gStrConn.StrCnn)
        Dim MyCmd As New SqlClient.SqlCommand("usp_DeleteTbl036", MySqlConnection)

        Try
            MySqlConnection.Open()
            MyCmd.CommandType = CommandType.StoredProcedure
            MyCmd.Parameters.Clear()

            ' Delete identifies the row by the c002 text, not by the c001 value that update uses.
            MyCmd.Parameters.Add("@c002", SqlDbType.NVarChar, 30).Value = txtC002.Text.Trim
            Dim MySqlReturn As SqlClient.SqlParameter
            MySqlReturn = MyCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            MySqlReturn.Direction = ParameterDirection.Output

            MyCmd.ExecuteNonQuery()

            sbInfo.Text = MySqlReturn.Value.ToString.Trim
            MySqlConnection.Close()
            MySqlConnection = Nothing
            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            If Not MySqlConnection Is Nothing Then MySqlConnection.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' After an add, the fields are cleared so the next record can be typed at once. After a modify
    ''' or delete, the base init and toolbar reset run instead.
    ''' </summary>
    Protected Overrides Sub fBaseSaveAddNewUpdateFormItems()
        fBaseClearItems()
        txtC002.Focus()
    End Sub

    Protected Overrides Sub fBaseSaveModifyUpdateFormItems()
        fBaseInit()
        fBaseInitToolBar()
    End Sub

    Protected Overrides Sub fBaseDeleteDataUpdateFormItems()
        fBaseInit()
        fBaseInitToolBar()
    End Sub


    ''' <summary>
    ''' Resets every input. The date is set to today but left unchecked, so it saves as empty unless
    ''' the user ticks it. The two up-downs go back to 30 and 7.
    ''' </summary>
    Protected Overrides Sub fBaseClearItems()
        txtC002.Text = ""
        txtC003.Text = ""
        txtC003Name.Text = ""
        txtC004.Text = ""
        txtC005.Text = ""
        txtC006.Text = ""
        chkC007.Checked = False
        dtC008.Value = Today
        dtC008.Checked = False
        nUpC009.Value = 30
        nUpC010.Value = 7
        txtC011.Text = ""

    End Sub

    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        tlSearch.Enabled = True
    End Sub

    ''' <summary>
    ''' Base init returns the form to browse mode, where only the C002 lookup is allowed.
    ''' </summary>
    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()
        btnFindC002.Enabled = True
        btnFindC003.Enabled = False
    End Sub
    
#End Region

#Region "Base Form Toolbar"

    ''' <summary>
    ''' Add and modify both switch the lookups, so C003 can be chosen while the C002 search is
    ''' blocked.
    ''' </summary>
    Protected Overrides Sub fBasetlAddNewClick()
        MyBase.fBasetlAddNewClick()
        btnFindC002.Enabled = False
        btnFindC003.Enabled = True
        txtC002.Focus()
    End Sub

    Protected Overrides Sub fBasetlModifyClick()
        MyBase.fBasetlModifyClick()
        btnFindC002.Enabled = False
        btnFindC003.Enabled = True
        txtC002.Focus()
    End Sub

    ''' <summary>
    ''' Search mode goes back to the browse arrangement of find buttons.
    ''' </summary>
    Protected Overrides Sub fBasetlSearchClick()
        MyBase.fBasetlSearchClick()
        btnFindC002.Enabled = True
        btnFindC003.Enabled = False
        txtC002.Focus()
    End Sub

#End Region

#Region "Form Events"

    ''' <summary>
    ''' One handler serves text boxes and up-downs. Its members are late-bound on an Object sender,
    ''' and the Try ignores any control whose selection members fail, so the colour change still
    ''' applies.
    ''' </summary>
    Private Sub txtC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Enter, txtC004.Enter, txtC005.Enter, txtC006.Enter, txtC011.Enter, txtC003.Enter, nUpC009.Enter, nUpC010.Enter
        sender.backcolor = gColor.GotColor
        Try
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' F3 opens a lookup only when its button is enabled, so the keyboard follows the same mode
    ''' rules as the mouse.
    ''' </summary>
    Private Sub txtC002_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC002.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                If btnFindC002.Enabled Then
                    btnFindC002_Click(sender, e)
                End If
        End Select
    End Sub

    Private Sub txtC003_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC003.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                If btnFindC003.Enabled Then
                    btnFindC003_Click(sender, e)
                End If
        End Select
    End Sub

    Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Leave, txtC004.Leave, txtC005.Leave, txtC006.Leave, txtC011.Leave, txtC003.Leave, nUpC009.Leave, nUpC010.Leave
        sender.backcolor = gColor.LostColor
    End Sub

    Private Sub btnFindC002_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindC002.Click
        Try
            sbInfo.Text = ""
            ' Column aliases reuse the label captions, so the dialog headers match the form.
            ' Returned indexes follow this select list: 0 c001, 1 c007, 2 c002, 3 c003_no, 4
            ' c003_name, 5–7 c004–c006, 8 c007_Name, 9 c008, 10 c009, 11 c010, 12 C011. Quotes are
            ' doubled so typed text stays inside the LIKE literal, and an empty box matches every
            ' row.
            Dim tmpStrSQL As String = "select c001,c007,c002 N'" & lblC002.Text.Trim & "',c003_no N'" & lblC003.Text.Trim & _
                                    "',c003_name N'" & lblC003Name.Text.Trim & "',c004 N'" & lblC004.Text.Trim & _
                                    "',c005 N'" & lblC005.Text.Trim & "',c006 N'" & lblC006.Text.Trim & _
                                    "',c007_Name N'" & lblC007.Text.Trim & "',c008 N'" & lblC008.Text.Trim & _
                                    "',c009 N'" & lblC009.Text.Trim & "',c010 N'" & lblC010.Text.Trim & _
                                    "',C011 N'" & lblC011.Text.Trim & _
                                    "' from v_t36 where c002 like '%" & Replace(txtC002.Text.Trim, "'", "''") & "%' order by c002"
            Dim MyRet As clsPublic.DataQueryItems = fSysSet.gShowFormsSearchData(tmpStrSQL, 2, 800, 438)

            If MyRet.DlgResult = Windows.Forms.DialogResult.OK Then    '有選取資料
                txtC002.Tag = MyRet.ReturnValues(0)

                txtC002.Text = MyRet.ReturnValues(2).Trim
                txtC003.Text = MyRet.ReturnValues(3).Trim
                txtC003Name.Text = MyRet.ReturnValues(4).Trim
                txtC004.Text = MyRet.ReturnValues(5).Trim
                txtC005.Text = MyRet.ReturnValues(6).Trim
                txtC006.Text = MyRet.ReturnValues(7).Trim
                ' Index 1 is the raw flag. Its display name at index 8 is not read back.
                chkC007.Checked = IIf(MyRet.ReturnValues(1).Trim = "1", True, False)
                ' A c008 that saved as an empty string fails IsDate here, so the picker is left
                ' unchecked, the reverse of the save rule.
                If IsDate(MyRet.ReturnValues(9)) Then
                    dtC008.Value = MyRet.ReturnValues(9)
                    dtC008.Checked = True
                Else
                    dtC008.Checked = False
                End If
                ' An up-down throws if given a value outside its Minimum–Maximum range. The Catch
                ' then shows the message, and the fields already filled keep their new values.
                nUpC009.Value = MyRet.ReturnValues(10)
                nUpC010.Value = MyRet.ReturnValues(11)
                txtC011.Text = MyRet.ReturnValues(12)

                ' Once a row is loaded it can be modified or deleted, and the update uses the c001
                ' value stored in Tag above.
                tlModify.Enabled = True
                tlDel.Enabled = True
                txtC003.Focus()
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub

    Private Sub btnFindC003_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindC003.Click
        Try
            sbInfo.Text = ""
            ' Only tbl017 rows with c003 'H02' and c005 '1' are offered. Index 0 returns the code
            ' and index 1 the name.
            Dim tmpStrSQL As String = "select c002 N'" & lblC003.Text.Trim & "',c004 N'" & lblC003Name.Text.Trim & "' from tbl017 where c003='H02' and c005='1' and c002 like '%" & Replace(txtC003.Text.Trim, "'", "''") & "%' order by c002"
            Dim MyRet As clsPublic.DataQueryItems = fSysSet.gShowFormsSearchData(tmpStrSQL, 0, 532, 438)

            If MyRet.DlgResult = Windows.Forms.DialogResult.OK Then    '有選取資料
                txtC003.Text = MyRet.ReturnValues(0).Trim
                txtC003Name.Text = MyRet.ReturnValues(1).Trim
                txtC004.Focus()
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub

    ''' <summary>
    ''' Places each find button beside its text box when the form loads.
    ''' </summary>
    Private Sub E001_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fSysSet.gSetFindButtonSizeLocation(txtC002, btnFindC002)
        fSysSet.gSetFindButtonSizeLocation(txtC003, btnFindC003)
    End Sub
#End Region
   
End Class
