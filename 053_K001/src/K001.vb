Public Class K001
    Inherits sysPublic.frmBaseForm

    ''' <summary>
    ''' Shared helper instance used for the lookup dialogs and for placing the lookup buttons on
    ''' load.
    ''' </summary>
    Dim fSysSet As New sysPublic.clsPublic

    ''' <summary>
    ''' Appends the just-saved values as a row of lstResult, with image index 2 and a 1-based
    ''' running number as its text; with 3 rows present, the new row shows "4". Items(iCount)
    ''' reaches the new row because iCount was read before Add. The subitems follow the save
    ''' parameter order, plus the display-only fields txtC004Customer and txtC008Name.
    ''' </summary>
    Private Sub fAddlstItems()
        Dim iCount As Integer

        iCount = lstResult.Items.Count
        lstResult.Items.Add((iCount + 1).ToString, 2)


        With lstResult.Items(iCount).SubItems
            .Add(txtC002.Text.Trim)
            .Add(txtC003.Text.Trim)
            .Add(txtC004.Text.Trim)
            .Add(txtC004Customer.Text.Trim)
            .Add(nUpC005.Value)
            .Add(Format(dtC006.Value, "yyyy-MM-dd"))
            .Add(txtC007.Text.Trim)
            .Add(txtC008.Text.Trim)
            .Add(txtC008Name.Text.Trim)
            .Add(txtC009.Text.Trim)
            .Add(txtC010.Text.Trim)
        End With
    End Sub

    ''' <summary>
    ''' True (add or modify) enables the C004 and C008 lookups and disables the C002 lookup, while
    ''' False (search or init) does the reverse. It also clears lstResult on every call, so a change
    ''' of mode drops rows listed by earlier saves.
    ''' </summary>
    Private Sub fSetFindButtonEnable(ByVal blnEnable As Boolean)
        btnFindC002.Enabled = Not blnEnable
        btnFindC004.Enabled = blnEnable
        btnFindC008.Enabled = blnEnable

        lstResult.Items.Clear()
    End Sub

    ''' <summary>
    ''' After a record is picked, Modify and Delete become usable, because txtC002.Tag now holds
    ''' that record's key.
    ''' </summary>
    Private Sub fSetFindToolBar()
        tlModify.Enabled = True
        tlDel.Enabled = True
        txtC002.Focus()
    End Sub

    Protected Overrides Function fBaseDeleteData() As Boolean
        Dim SqlCnn As New SqlClient.SqlConnection(sysPublic.clsPublic.gStrConn.StrCnn)
        Dim SqlComm As New SqlClient.SqlCommand("usp_DeleteTbl045", SqlCnn)
        Dim para As SqlClient.SqlParameter

        Try
            SqlCnn.Open()
            SqlComm.CommandType = CommandType.StoredProcedure
            SqlComm.Parameters.Clear()
            SqlComm.Parameters.Add("@c002", SqlDbType.NVarChar, 50).Value = txtC002.Text.Trim
            para = SqlComm.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            para.Direction = ParameterDirection.Output

            SqlComm.ExecuteNonQuery()
            sbInfo.Text = para.Value.ToString.Trim
            SqlCnn.Close()
            SqlCnn = Nothing
            ' The comparison is exact text, so any other reply from the procedure fails the delete
            ' while still being shown.
            Return IIf(sbInfo.Text.Trim = "OK", True, False)

        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            If Not SqlCnn Is Nothing Then SqlCnn.Dispose()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Required fields are checked in this order, and the first empty one gets a prompt built from
    ''' its label caption, takes the focus and fails the save. Text made only of spaces counts as
    ''' empty because of Trim.
    ''' </summary>
    Protected Overrides Function fBaseBlnSaveData() As Boolean
        If "" = txtC002.Text.Trim Then
            sbInfo.Text = "請輸入" & lblC002.Text.Trim & "!"
            txtC002.Focus()
            Return False
        End If

        If "" = txtC004.Text.Trim Then
            sbInfo.Text = "請輸入" & lblC004.Text.Trim & "!"
            txtC004.Focus()
            Return False
        End If

        If "" = txtC008.Text.Trim Then
            sbInfo.Text = "請輸入" & lblC008.Text.Trim & "!"
            txtC008.Focus()
            Return False
        End If

        Return True
    End Function

    Protected Overrides Function fBaseSaveData(ByVal blnAddNew As Boolean) As Boolean
        Dim SqlCnn As New SqlClient.SqlConnection(sysPublic.clsPublic.gStrConn.StrCnn)
        Dim SqlComm As New SqlClient.SqlCommand
        Dim para As SqlClient.SqlParameter

        Try
            SqlCnn.Open()
            SqlComm.CommandText = IIf(blnAddNew, "usp_InsertTbl045", "usp_UpdateTbl045")
            SqlComm.CommandType = CommandType.StoredProcedure

            SqlComm.Connection = SqlCnn
            SqlComm.Parameters.Clear()

            ' Tag is set by the txtC002 lookup. Val of Tag & "" gives 0 when Tag is Nothing or
            ' holds no leading number, since Nothing & "" is "".
            If Not blnAddNew Then SqlComm.Parameters.Add("@c001", SqlDbType.Int).Value = Val(txtC002.Tag & "")
            SqlComm.Parameters.Add("@c002", SqlDbType.NVarChar, 50).Value = txtC002.Text.Trim
            SqlComm.Parameters.Add("@c003", SqlDbType.NVarChar, 50).Value = txtC003.Text.Trim
            SqlComm.Parameters.Add("@c004", SqlDbType.NVarChar, 50).Value = txtC004.Text.Trim
            SqlComm.Parameters.Add("@c005", SqlDbType.Int).Value = nUpC005.Value
            ' yyyy-MM-dd is always ten characters, which fills the NChar(10) parameter exactly.
            SqlComm.Parameters.Add("@c006", SqlDbType.NChar, 10).Value = Format(dtC006.Value, "yyyy-MM-dd")
            SqlComm.Parameters.Add("@c007", SqlDbType.NVarChar, 100).Value = txtC007.Text.Trim
            SqlComm.Parameters.Add("@c008", SqlDbType.NVarChar, 50).Value = txtC008.Text.Trim
            SqlComm.Parameters.Add("@c009", SqlDbType.NVarChar, 50).Value = txtC009.Text.Trim
            SqlComm.Parameters.Add("@c010", SqlDbType.NVarChar, 100).Value = txtC010.Text.Trim
            ' @c011 records the logged-in user's ID with each insert or update.
            SqlComm.Parameters.Add("@c011", SqlDbType.Int).Value = sysPublic.clsPublic.gUserLoginInfo.UserID

            para = SqlComm.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            para.Direction = ParameterDirection.Output

            SqlComm.ExecuteNonQuery()
            sbInfo.Text = para.Value.ToString.Trim
            SqlCnn.Close()
            SqlCnn = Nothing
            ' As with delete, only an exact "OK" reply counts as success.
            Return IIf(sbInfo.Text.Trim = "OK", True, False)

        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            If Not SqlCnn Is Nothing Then SqlCnn.Dispose()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Add-new mode switches to the C004 and C008 lookups and clears lstResult.
    ''' </summary>
    Protected Overrides Sub fBasetlAddNewClick()
        MyBase.fBasetlAddNewClick()
        fSetFindButtonEnable(True)
        txtC002.Focus()
    End Sub


    Protected Overrides Sub fBasetlModifyClick()
        MyBase.fBasetlModifyClick()
        fSetFindButtonEnable(True)
        txtC002.Focus()
    End Sub

    ''' <summary>
    ''' Search mode leaves only the C002 lookup, so an existing record can be found by its code.
    ''' </summary>
    Protected Overrides Sub fBasetlSearchClick()
        MyBase.fBasetlSearchClick()
        fSetFindButtonEnable(False)
        txtC002.Focus()
    End Sub

    ''' <summary>
    ''' After an insert the form stays in entry mode. The values are listed before the fields are
    ''' cleared, because clearing first would list empty values.
    ''' </summary>
    Protected Overrides Sub fBaseSaveAddNewUpdateFormItems()
        fAddlstItems()
        fBaseClearItems()
        txtC002.Focus()
    End Sub

    ''' <summary>
    ''' After an update the form resets, and fBaseInit's call to fSetFindButtonEnable(False) also
    ''' empties lstResult.
    ''' </summary>
    Protected Overrides Sub fBaseSaveModifyUpdateFormItems()
        fBaseInit()
        fBaseInitToolBar()
    End Sub

    Protected Overrides Sub fBaseDeleteDataUpdateFormItems()
        fBaseInit()
        fBaseInitToolBar()
    End Sub

    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()
        fSetFindButtonEnable(False)
    End Sub

    ''' <summary>
    ''' Resets the quantity to 1 and the date to today. txtC002.Tag is not cleared here.
    ''' </summary>
    Protected Overrides Sub fBaseClearItems()
        txtC002.Text = ""
        txtC003.Text = ""
        txtC004.Text = ""
        txtC004Customer.Text = ""
        nUpC005.Value = 1
        dtC006.Value = Today()
        txtC007.Text = ""
        txtC008.Text = ""
        txtC008Name.Text = ""
        txtC009.Text = ""
        txtC010.Text = ""
    End Sub

    ''' <summary>
    ''' Search stays available after every toolbar reset.
    ''' </summary>
    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        tlSearch.Enabled = True
    End Sub

    ''' <summary>
    ''' Shared focus handler, late-bound on sender, so it serves both the text boxes and the
    ''' NumericUpDown. Any property call that fails ends in the empty Catch, leaving the remaining
    ''' steps undone.
    ''' </summary>
    Private Sub txtC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Enter, txtC004.Enter, txtC008.Enter, txtC009.Enter, txtC010.Enter, txtC003.Enter, txtC007.Enter, nUpC005.Enter
        Try
            sender.backcolor = sysPublic.clsPublic.gColor.GotColor
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' F3 opens the same lookup as the button, but only while the current mode has it enabled.
    ''' </summary>
    Private Sub txtC002_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC002.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                If btnFindC002.Enabled = True Then btnFindC002_Click(sender, e)
        End Select
    End Sub

    Private Sub txtC004_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC004.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                If btnFindC004.Enabled = True Then btnFindC004_Click(sender, e)
        End Select
    End Sub

    Private Sub txtC008_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC008.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                If btnFindC008.Enabled = True Then btnFindC008_Click(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' Restores the lost-focus color for the same controls that the Enter handler colors.
    ''' </summary>
    Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Leave, txtC004.Leave, txtC008.Leave, txtC009.Leave, txtC010.Leave, txtC003.Leave, txtC007.Leave, nUpC005.Leave
        sender.backcolor = sysPublic.clsPublic.gColor.LostColor

    End Sub

    ''' <summary>
    ''' Searches view v_t45 for c002 containing the typed text, with column aliases taken from the
    ''' label captions so the dialog headers match the form. Single quotes are doubled so the typed
    ''' text stays inside the LIKE literal.
    ''' </summary>
    Private Sub btnFindC002_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindC002.Click
        Dim DQI As sysPublic.clsPublic.DataQueryItems
        Dim StrSql As String
        Try
            sbInfo.Text = ""

            StrSql = "select c001,c002 N'" & lblC002.Text.Trim & "',c003 N'" & lblC003.Text.Trim & "',c004_no N'" & lblC004.Text.Trim & "',c004_cusno N'" & lblC004Customer.Text.Trim & "',c005 N'" & _
                     lblC005.Text.Trim & "',c006 N'" & lblC006.Text.Trim & "',c007 N'" & lblC007.Text.Trim & "',c008_no N'" & lblC008.Text.Trim & "',c008_name N'" & _
                     lblC008Name.Text.Trim & "',c009 N'" & lblC009.Text.Trim & "',c010 N'" & lblC010.Text.Trim & _
                     "' from v_t45 where c002 like N'%" & txtC002.Text.Trim.Replace("'", "''") & "%' order by c002"


            DQI = fSysSet.gShowFormsSearchData(StrSql, 1, 800, 438)
            If DQI.DlgResult = DialogResult.OK Then
                ' ReturnValues follow the select column order: index 0 is c001, the key kept in
                ' Tag for later updates, and indexes 1 to 11 map to the fields in screen order.
                txtC002.Tag = DQI.ReturnValues(0)
                txtC002.Text = DQI.ReturnValues(1)
                txtC003.Text = DQI.ReturnValues(2).Trim
                txtC004.Text = DQI.ReturnValues(3).Trim
                txtC004Customer.Text = DQI.ReturnValues(4).Trim
                nUpC005.Value = DQI.ReturnValues(5)
                dtC006.Value = DQI.ReturnValues(6)
                txtC007.Text = DQI.ReturnValues(7)
                txtC008.Text = DQI.ReturnValues(8)
                txtC008Name.Text = DQI.ReturnValues(9)
                txtC009.Text = DQI.ReturnValues(10)
                txtC010.Text = DQI.ReturnValues(11)

                fSetFindToolBar()
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub

    Private Sub btnFindC004_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindC004.Click
        Dim DQI As sysPublic.clsPublic.DataQueryItems
        Dim StrSql As String
        Try
            sbInfo.Text = ""

            ' Lists only tbl019 rows where c007 is '1'. Columns 0 and 2 fill the form, and the
            ' other columns are only shown in the dialog.
            StrSql = "select c002 N'" & lblC004.Text.Trim & "',c003 N'機種名稱',c004 N'" & lblC004Customer.Text.Trim & "',c005 N'內包數量',c006 N'外包數量',c008 N'備註' from tbl019 where c007='1' and c002 like N'%" & txtC004.Text.Trim.Replace("'", "''") & "%' order by c002"

            DQI = fSysSet.gShowFormsSearchData(StrSql, 0, 800, 438)
            If DQI.DlgResult = DialogResult.OK Then
                txtC004.Text = DQI.ReturnValues(0).Trim
                txtC004Customer.Text = DQI.ReturnValues(2).Trim
                txtC008.Focus()
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub

    Private Sub btnFindC008_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindC008.Click
        Dim DQI As sysPublic.clsPublic.DataQueryItems
        Dim StrSql As String
        Try
            sbInfo.Text = ""

            ' Lists only tbl017 rows where c003 is 'H01' and c005 is '1', matching on codes that
            ' contain the typed text.
            StrSql = "select c002 N'" & lblC008.Text.Trim & "',c004 N'" & lblC008Name.Text.Trim & "' from tbl017 where c003='H01' and c005='1' and c002 like N'%" & txtC008.Text.Trim.Replace("'", "''") & "%' order by c002"

            DQI = fSysSet.gShowFormsSearchData(StrSql, 0, 532, 438)
            If DQI.DlgResult = DialogResult.OK Then
                txtC008.Text = DQI.ReturnValues(0).Trim
                txtC008Name.Text = DQI.ReturnValues(1).Trim
                txtC009.Focus()
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub

    ''' <summary>
    ''' Places each lookup button beside its text box when the form loads.
    ''' </summary>
    Private Sub K001_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fSysSet.gSetFindButtonSizeLocation(txtC002, btnFindC002)
        fSysSet.gSetFindButtonSizeLocation(txtC004, btnFindC004)
        fSysSet.gSetFindButtonSizeLocation(txtC008, btnFindC008)
    End Sub
End Class
