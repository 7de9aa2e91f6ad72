''' <summary>
''' A data-entry form for one kind of record, built on the hooks of frmBaseForm. It checks input,
''' saves through usp_InsertTbl033 or usp_UpdateTbl033, deletes through usp_DeleteTbl033, and resets
''' its controls after each action. The C002 lookup queries v_t33 and fills every control from the
''' chosen row. That lookup also keeps the row's c001 in txtC002.Tag, which an update later sends as
''' its key. The C002 lookup is enabled in browse and search modes, while the C003 lookup (codes
''' from tbl017) is enabled only when adding or modifying.
''' </summary>
Public Class D001
    Inherits sysPublic.frmBaseForm
    ''' <summary>
    ''' Shared helper instance whose gShowFormsSearchData and gSetFindButtonSizeLocation are called
    ''' by the lookup buttons and on load.
    ''' </summary>
    Private fSysSet As New sysPublic.clsPublic
    Protected Overrides Function fBaseBlnSaveData() As Boolean
        ' Fields txtC002 and txtC003 must not be blank after trimming. The first blank one gets a
        ' status message built from its label and receives focus, and False stops the save.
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
        Dim cnn As New Data.SqlClient.SqlConnection(sysPublic.clsPublic.gStrConn.StrCnn)
        Dim cmd As New Data.SqlClient.SqlCommand
        Dim pm As New Data.SqlClient.SqlParameter
        Dim pmRE As Data.SqlClient.SqlParameter
        Try


            cnn.Open()
            cmd.CommandText = IIf(blnAddNew, "usp_InsertTbl033", "usp_UpdateTbl033")
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = cnn

            cmd.Parameters.Clear()

            ' Only an update sends @c001. It comes from the Tag set by the C002 lookup, so a Tag
            ' holding "15" sends 15, while an empty Tag gives Val("") = 0.
            If blnAddNew = False Then
                pm = cmd.Parameters.Add("@c001", SqlDbType.Int)
                pm.Direction = ParameterDirection.Input
                pm.Value = Val(txtC002.Tag & "")
            End If
            cmd.Parameters.Add("@c002", SqlDbType.NVarChar, 30).Value = txtC002.Text.Trim
            cmd.Parameters.Add("@c003", SqlDbType.NVarChar, 20).Value = txtC003.Text.Trim
            cmd.Parameters.Add("@c004", SqlDbType.NVarChar, 50).Value = txtC004.Text.Trim
            cmd.Parameters.Add("@c005", SqlDbType.NVarChar, 50).Value = txtC005.Text.Trim
            cmd.Parameters.Add("@c006", SqlDbType.NVarChar, 30).Value = txtC006.Text.Trim
            cmd.Parameters.Add("@c007", SqlDbType.NVarChar, 30).Value = txtC007.Text.Trim
            cmd.Parameters.Add("@c008", SqlDbType.NVarChar, 30).Value = txtC008.Text.Trim
            cmd.Parameters.Add("@c009", SqlDbType.NVarChar, 30).Value = txtC009.Text.Trim
            ' Check boxes go to the database as the single characters "1" or "0". This matches how
            ' the lookup reads them back.
            cmd.Parameters.Add("@c010", SqlDbType.NChar, 1).Value = IIf(chkC010.Checked = True, "1", "0")
            ' An unchecked date picker sends an empty string. A checked one sends the date as
            ' yyyy-MM-dd, which is exactly 10 characters and fits NVarChar(10).
            cmd.Parameters.Add("@c011", SqlDbType.NVarChar, 10).Value = IIf(dtC011.Checked = True, Format(dtC011.Value, "yyyy-MM-dd"), "")
            cmd.Parameters.Add("@c012", SqlDbType.NVarChar, 10).Value = IIf(dtC012.Checked = True, Format(dtC012.Value, "yyyy-MM-dd"), "")
            cmd.Parameters.Add("@c013", SqlDbType.NChar, 1).Value = IIf(chkC013.Checked = True, "1", "0")
            cmd.Parameters.Add("@c014", SqlDbType.Int).Value = nUDC014.Value
            cmd.Parameters.Add("@c015", SqlDbType.Int).Value = nUDC015.Value
            cmd.Parameters.Add("@c016", SqlDbType.Int).Value = nUDC016.Value
            cmd.Parameters.Add("@c017", SqlDbType.Int).Value = nUDC017.Value
            cmd.Parameters.Add("@c018", SqlDbType.Int).Value = nUDC018.Value
            cmd.Parameters.Add("@c019", SqlDbType.Int).Value = nUDC019.Value
            cmd.Parameters.Add("@c020", SqlDbType.NVarChar, 300).Value = txtC020.Text.Trim
            ' Each save stamps @c028 with the ID of the logged-in user.
            cmd.Parameters.Add("@c028", SqlDbType.Int).Value = sysPublic.clsPublic.gUserLoginInfo.UserID


            ' The procedure's message comes back through this output parameter and is shown in the
            ' status bar whether or not it is "OK".
            pmRE = cmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            pmRE.Direction = ParameterDirection.Output
            cmd.ExecuteNonQuery()
            sbInfo.Text = pmRE.Value.ToString.Trim
            cnn.Close()
            cnn = Nothing

            ' Any text other than "OK" counts as failure and stays visible to the user. The same
            ' text test is used by delete.
            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            ' Closes the connection if the error struck before the normal close, for example when
            ' opening or executing fails.
            If cnn IsNot Nothing Then cnn.Close()
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Deletes by the c002 text now in the box, not by the c001 Tag that update uses. The result
    ''' follows the same "OK" rule as the save.
    ''' </summary>
    Protected Overrides Function fBaseDeleteData() As Boolean
        Dim cnn As New Data.SqlClient.SqlConnection(sysPublic.clsPublic.gStrConn.StrCnn)
        Dim cmd As New Data.SqlClient.SqlCommand("usp_DeleteTbl033", cnn)
        Dim pmRE As Data.SqlClient.SqlParameter
        Try
            cnn.Open()

            cmd.CommandType = CommandType.StoredProcedure


            cmd.Parameters.Clear()
            cmd.Parameters.Add("@c002", SqlDbType.NVarChar, 30).Value = txtC002.Text.Trim
            pmRE = cmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            pmRE.Direction = ParameterDirection.Output
            cmd.ExecuteNonQuery()
            sbInfo.Text = pmRE.Value.ToString.Trim
            cnn.Close()
            cnn = Nothing

            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            If cnn IsNot Nothing Then cnn.Close()
            Return False
        End Try

    End Function
    ''' <summary>
    ''' After a successful add, the form clears for the next entry and returns the cursor to the
    ''' first key field.
    ''' </summary>
    Protected Overrides Sub fBaseSaveAddNewUpdateFormItems()
        fBaseClearItems()
        txtC002.Focus()
    End Sub
    ''' <summary>
    ''' After a modify, the form goes back to its initial and toolbar state instead of clearing for
    ''' further entry.
    ''' </summary>
    Protected Overrides Sub fBaseSaveModifyUpdateFormItems()
        fBaseInit()
        fBaseInitToolBar()
    End Sub
    Protected Overrides Sub fBaseDeleteDataUpdateFormItems()
        fBaseInit()
        fBaseInitToolBar()
    End Sub
    ''' <summary>
    ''' Empties the text fields and unchecks the boxes and date pickers. It also resets the six
    ''' number boxes to their defaults: 6, 8, 168, 2, 4 and 24.
    ''' </summary>
    Protected Overrides Sub fBaseClearItems()


        txtC002.Text = ""
        txtC003.Text = ""
        txtC003Name.Text = ""
        txtC004.Text = ""
        txtC005.Text = ""
        txtC006.Text = ""
        txtC007.Text = ""
        txtC008.Text = ""
        txtC009.Text = ""
        txtC020.Text = ""
        chkC010.Checked = False
        chkC013.Checked = False
        dtC011.Checked = False
        dtC012.Checked = False

        nUDC014.Value = 6
        nUDC015.Value = 8
        nUDC016.Value = 168
        nUDC017.Value = 2
        nUDC018.Value = 4
        nUDC019.Value = 24

    End Sub
    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        tlSearch.Enabled = True
    End Sub
    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()
        ' In the initial state only the C002 lookup is offered, so an existing record can be
        ' found. Add and modify reverse this, and search restores it.
        btnFindC002.Enabled = True
        btnFindC003.Enabled = False
    End Sub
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
    Protected Overrides Sub fBasetlSearchClick()
        MyBase.fBasetlSearchClick()
        btnFindC002.Enabled = True
        btnFindC003.Enabled = False
        txtC002.Focus()
    End Sub
    Private Sub txtC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            txtC002.Enter, _
txtC003.Enter, _
txtC004.Enter, _
txtC005.Enter, _
txtC006.Enter, _
txtC007.Enter, _
txtC009.Enter, _
txtC008.Enter, _
nUDC015.Enter, _
nUDC014.Enter, _
nUDC018.Enter, _
nUDC017.Enter, _
nUDC016.Enter, _
nUDC019.Enter, _
txtC020.Enter
        ' The sender is late-bound, so every control in the Handles list must expose BackColor.
        ' The matching Leave handler resets the color.
        sender.backcolor = sysPublic.clsPublic.gColor.GotColor
        ' Selects the whole current text so typing replaces it. Any failure of these late-bound
        ' selection calls is swallowed, and the control then just keeps its highlight color.
        Try
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length

        Catch ex As Exception

        End Try

    End Sub
    Private Sub txtC002_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
txtC002.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                ' F3 opens the lookup only while its button is enabled, so the key follows the
                ' same mode rules as the button. The same holds for txtC003 below.
                If btnFindC002.Enabled = True Then
                    btnFindC002_Click(sender, e)
                End If
        End Select
    End Sub

    Private Sub txtC003_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
        txtC003.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                If btnFindC003.Enabled = True Then
                    btnFindC003_Click(sender, e)
                End If
        End Select
    End Sub

    Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            txtC002.Leave, _
txtC003.Leave, _
txtC004.Leave, _
txtC005.Leave, _
txtC006.Leave, _
txtC007.Leave, _
txtC008.Leave, _
txtC009.Leave, _
txtC020.Leave, _
nUDC014.Leave, _
nUDC015.Leave, _
nUDC016.Leave, _
nUDC017.Leave, _
nUDC018.Leave, _
nUDC019.Leave


        sender.backcolor = sysPublic.clsPublic.gColor.LostColor
    End Sub

    Private Sub btnFindC002_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindC002.Click
        Dim dtResult As sysPublic.clsPublic.DataQueryItems
        Dim strSql As String
        Try
            sbInfo.Text = ""

            ' Column aliases come from the label texts so the search grid shows readable headers.
            ' The column order fixes the ReturnValues indexes 0 to 20 used below. Typed text is
            ' matched anywhere in c002, with quotes doubled, so "O'B" becomes '%O''B%'. A blank
            ' box lists every row.
            strSql = "select " & _
                     "c001," & _
                     "c002 N'" & lblC002.Text.Trim & "'," & _
                     "c003_no N'" & lblC003.Text.Trim & "'," & _
                     "c003_name N'" & lblC003Name.Text.Trim & "'," & _
                     "c004 N'" & lblC004.Text.Trim & "'," & _
                     "c005 N'" & lblC005.Text.Trim & "'," & _
                     "c006 N'" & lblC006.Text.Trim & "'," & _
                     "c007 N'" & lblC007.Text.Trim & "'," & _
                     "c008 N'" & lblC008.Text.Trim & "'," & _
                     "c009 N'" & lblC009.Text.Trim & "'," & _
                     "c010 N'" & lblC010.Text.Trim & "'," & _
                     "c011 N'" & lblC011.Text.Trim & "'," & _
                     "c012 N'" & lblC012.Text.Trim & "'," & _
                     "c013 N'" & lblC013.Text.Trim & "'," & _
                     "c014 N'" & lblC014.Text.Trim & "(From)'," & _
                     "c015 N'" & lblC014.Text.Trim & "(To)'," & _
                     "c016 N'" & lblC016.Text.Trim & "'," & _
                     "c017 N'" & lblC017.Text.Trim & "(From)'," & _
                     "c018 N'" & lblC017.Text.Trim & "(To)'," & _
                     "c019 N'" & lblC019.Text.Trim & "'," & _
                     "c020 N'" & lblC020.Text.Trim & "'" & _
                     " from v_t33 where c002 like '%" & txtC002.Text.Trim.Replace("'", "''") & "%'" & _
                     " order by c002"
            dtResult = fSysSet.gShowFormsSearchData(strSql, 1, 800, 438)
            If dtResult.DlgResult = DialogResult.OK Then
                ' Keeps c001 hidden in the Tag. The update parameter @c001 is read from here.
                txtC002.Tag = dtResult.ReturnValues(0)
                txtC002.Text = dtResult.ReturnValues(1).Trim
                txtC003.Text = dtResult.ReturnValues(2).Trim
                txtC003Name.Text = dtResult.ReturnValues(3).Trim
                txtC004.Text = dtResult.ReturnValues(4).Trim
                txtC005.Text = dtResult.ReturnValues(5).Trim
                txtC006.Text = dtResult.ReturnValues(6).Trim
                txtC007.Text = dtResult.ReturnValues(7).Trim
                txtC008.Text = dtResult.ReturnValues(8).Trim
                txtC009.Text = dtResult.ReturnValues(9).Trim
                chkC010.Checked = IIf(dtResult.ReturnValues(10).Trim = "1", True, False)
                ' A value that is not a date leaves the picker unchecked, so a later save sends an
                ' empty string for it.
                If IsDate(dtResult.ReturnValues(11)) = True Then
                    dtC011.Value = dtResult.ReturnValues(11)
                    dtC011.Checked = True
                Else
                    dtC011.Checked = False
                End If
                If IsDate(dtResult.ReturnValues(12)) = True Then
                    dtC012.Value = dtResult.ReturnValues(12)
                    dtC012.Checked = True
                Else
                    dtC012.Checked = False
                End If
                chkC013.Checked = IIf(dtResult.ReturnValues(13).Trim = "1", True, False)
                ' A value outside a number box's allowed range throws. The Catch then shows the
                ' message, leaving the earlier fields filled and Modify and Delete not enabled.
                nUDC014.Value = dtResult.ReturnValues(14)
                nUDC015.Value = dtResult.ReturnValues(15)
                nUDC016.Value = dtResult.ReturnValues(16)
                nUDC017.Value = dtResult.ReturnValues(17)
                nUDC018.Value = dtResult.ReturnValues(18)
                nUDC019.Value = dtResult.ReturnValues(19)
                txtC020.Text = dtResult.ReturnValues(20).Trim

                ' Modify and Delete become available only once a record has been loaded.
                tlModify.Enabled = True
                tlDel.Enabled = True
                txtC003.Focus()
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub

    Private Sub btnFindC003_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindC003.Click
        Dim dtResult As sysPublic.clsPublic.DataQueryItems
        Dim strSql As String
        Try
            sbInfo.Text = ""

            ' Fixed filters on c003 and c005 limit which tbl017 rows can be picked. Columns 0 and
            ' 1 become the code and its name.
            strSql = "select " & _
                     "c002 N'" & lblC003.Text.Trim & "'," & _
                     "c004 N'" & lblC003Name.Text.Trim & "'" & _
                     " from tbl017 where c003='H02' and c005='1' and c002 like '%" & txtC003.Text.Trim.Replace("'", "''") & "%'" & _
                     " order by c002"
            dtResult = fSysSet.gShowFormsSearchData(strSql, 0, 532, 438)
            If dtResult.DlgResult = DialogResult.OK Then
                txtC003.Text = dtResult.ReturnValues(0).Trim
                txtC003Name.Text = dtResult.ReturnValues(1).Trim
                txtC004.Focus()
            End If

        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub

    Private Sub D001_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Pairs each lookup button with its text box through the shared helper once the form
        ' loads.
        fSysSet.gSetFindButtonSizeLocation(txtC002, btnFindC002)
        fSysSet.gSetFindButtonSizeLocation(txtC003, btnFindC003)
    End Sub
End Class
