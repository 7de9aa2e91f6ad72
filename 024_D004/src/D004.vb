' A Windows form for maintaining one kind of record through stored procedures. The required C002
' and C003 fields are validated first. Saving then inserts or updates through usp_InsertTbl034 or
' usp_UpdateTbl034, deleting goes through usp_DeleteTbl034, and the @RETURN text each procedure
' outputs is shown in sbInfo, with only "OK" counted as success. A search popup on C002 loads an
' existing row into the controls and keeps its c001 key in txtC002.Tag for a later update, so a
' search must come before Modify. The mode overrides switch between the C002 finder
' (search/browse) and the C003 finder (add/modify).
Imports System.Data.SqlClient
Imports sysPublic
Imports sysPublic.clsPublic
Public Class D004
  ''' <summary>
  ''' Shared helper that opens the search popups and places the find buttons beside their text
  ''' boxes.
  ''' </summary>
  Private fSysSet As New clsPublic

  '********************************************************************'
  '存檔
  '********************************************************************'
  Protected Overrides Function fBaseBlnSaveData() As Boolean
    '檢查必輸入欄位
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
    Dim sqlcn As New SqlClient.SqlConnection(clsPublic.gStrConn.StrCnn)
    Dim sqlCmd As New SqlCommand
    Dim cmdParm As SqlClient.SqlParameter
    Try
      sqlcn.Open()
      ' Both procedures take the same parameters, except @c001, which only the update receives.
      sqlCmd.CommandText = IIf(blnAddNew, "usp_InsertTbl034", "usp_UpdateTbl034")
      sqlCmd.CommandType = CommandType.StoredProcedure
      sqlCmd.Connection = sqlcn
      sqlCmd.Parameters.Clear()
      Dim paraID As New SqlClient.SqlParameter
      If Not blnAddNew Then
        paraID = sqlCmd.Parameters.Add("@c001", SqlDbType.Int)
        paraID.Direction = ParameterDirection.Input
        ' The key comes from the Tag set by the C002 search. If no search has run, Tag is Nothing,
        ' "Nothing & """ gives "", and Val gives 0 instead of throwing.
        paraID.Value = Val(txtC002.Tag & "")
      End If
      sqlCmd.Parameters.Add("@c002", SqlDbType.NVarChar, 30).Value = txtC002.Text.Trim
      sqlCmd.Parameters.Add("@c003", SqlDbType.NVarChar, 20).Value = txtC003.Text.Trim
      sqlCmd.Parameters.Add("@c004", SqlDbType.NVarChar, 50).Value = txtC004.Text.Trim
      sqlCmd.Parameters.Add("@c005", SqlDbType.NVarChar, 50).Value = txtC005.Text.Trim
      sqlCmd.Parameters.Add("@c006", SqlDbType.NVarChar, 50).Value = txtC006.Text.Trim
      sqlCmd.Parameters.Add("@c007", SqlDbType.NVarChar, 30).Value = txtC007.Text.Trim
      ' An unchecked picker sends an empty string. A checked one sends ten characters in
      ' yyyy-MM-dd form, which fits the size of 10.
      sqlCmd.Parameters.Add("@c008", SqlDbType.NVarChar, 10).Value = IIf(dtC008.Checked, Format(dtC008.Value, "yyyy-MM-dd"), "")
      sqlCmd.Parameters.Add("@c009", SqlDbType.NVarChar, 10).Value = IIf(dtC009.Checked, Format(dtC009.Value, "yyyy-MM-dd"), "")
      sqlCmd.Parameters.Add("@c010", SqlDbType.NVarChar, 300).Value = txtC010.Text.Trim
      ' Records the logged-in user's ID with the row.
      sqlCmd.Parameters.Add("@c011", SqlDbType.Int).Value = gUserLoginInfo.UserID
      ' The procedure reports its outcome as text in this output parameter, which holds up to 1000
      ' characters.
      cmdParm = sqlCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
      cmdParm.Direction = ParameterDirection.Output
      sqlCmd.ExecuteNonQuery()
      sbInfo.Text = cmdParm.Value.ToString.Trim
      sqlcn.Close()
      sqlcn = Nothing
      ' Any text other than "OK" stays visible in sbInfo as the failure message, and False is
      ' returned.
      Return IIf(sbInfo.Text.Trim = "OK", True, False)
    Catch ex As Exception
      ' Connection or procedure errors surface as the exception message instead of propagating to
      ' the caller.
      sbInfo.Text = ex.Message.ToString.Trim
      If sqlcn IsNot Nothing Then sqlcn.Close()
      Return False
    End Try
  End Function
  Protected Overrides Function fBaseDeleteData() As Boolean
    Dim sqlcn As New SqlClient.SqlConnection(clsPublic.gStrConn.StrCnn)
    ' The delete is keyed by the C002 text, not by the c001 key kept in txtC002.Tag.
    Dim sqlCmd As New SqlCommand("usp_DeleteTbl034", sqlcn)
    Dim cmdParm As SqlClient.SqlParameter
    Try
      sqlcn.Open()
      sqlCmd.CommandType = CommandType.StoredProcedure
      sqlCmd.Parameters.Clear()
      sqlCmd.Parameters.Add("@c002", SqlDbType.NVarChar, 30).Value = txtC002.Text.Trim
      cmdParm = sqlCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
      cmdParm.Direction = ParameterDirection.Output
      sqlCmd.ExecuteNonQuery()
      '執行回傳
      sbInfo.Text = cmdParm.Value.ToString.Trim
      sqlcn.Close()
      sqlcn = Nothing
      Return IIf(sbInfo.Text.Trim = "OK", True, False)
    Catch ex As Exception
      sbInfo.Text = ex.Message.ToString.Trim
      If sqlcn IsNot Nothing Then sqlcn.Close()
      Return False
    End Try
  End Function
  ''' <summary>
  ''' After a successful insert, the form is emptied and focus returns to C002 for the next entry.
  ''' </summary>
  Protected Overrides Sub fBaseSaveAddNewUpdateFormItems()
    fBaseClearItems()
    txtC002.Focus()
  End Sub
  Protected Overrides Sub fBaseSaveModifyUpdateFormItems()
    ' After a modify, the form returns to its initial state, which re-enables the C002 finder.
    fBaseInit()
    fBaseInitToolBar()
  End Sub
  Protected Overrides Sub fBaseDeleteDataUpdateFormItems()
    fBaseInit()
    fBaseInitToolBar()
  End Sub
  ''' <summary>
  ''' The dates are cleared by unchecking the pickers, so the next save sends "" for them.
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
    txtC010.Text = ""
  End Sub
  Protected Overrides Sub fBaseInitToolBar()
    MyBase.fBaseInitToolBar()
    ' This is set after the base setup, so the base call cannot leave the search button disabled.
    tlSearch.Enabled = True 'Search Button
  End Sub
  Protected Overrides Sub fBaseInit()
    MyBase.fBaseInit()
    btnFindC002.Enabled = True
    ' In the initial mode, only records can be looked up. The C003 finder stays off until Add or
    ' Modify.
    btnFindC003.Enabled = False
  End Sub
  Protected Overrides Sub fBasetlAddNewClick()
    MyBase.fBasetlAddNewClick()
    ' While editing, C002 cannot be searched, so the loaded record's Tag key cannot change
    ' mid-edit.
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

  '********************************************************************'
  '碰到欄位的事件
  '********************************************************************'
  Private Sub txtC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Enter, txtC003.Enter, txtC004.Enter, txtC005.Enter, txtC006.Enter, txtC007.Enter, txtC010.Enter
    ' sender is Object, so these members are late-bound. Any failure while selecting the text is
    ' swallowed, leaving only the colour change.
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
        ' F3 acts exactly like the button and respects the current mode's enabled state.
        If btnFindC002.Enabled = True Then 'Query FindData
          btnFindC002_Click(sender, e)
        End If
    End Select
  End Sub
  Private Sub txtC003_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC003.KeyDown
    Select Case e.KeyCode
      Case Keys.F3
        If btnFindC003.Enabled = True Then 'Query FindData
          btnFindC003_Click(sender, e)
        End If
    End Select
  End Sub

  '********************************************************************'
  '失去焦點顏色設定為白色
  '********************************************************************'
  Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Leave, txtC003.Leave, txtC004.Leave, txtC005.Leave, txtC006.Leave, txtC007.Leave, txtC010.Leave
    sender.backcolor = gColor.LostColor
  End Sub

  '********************************************************************'
  '查詢資料
  '********************************************************************'
  Private Sub btnFindC002_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindC002.Click
    Try
      '得到左下label顯示的文字
      sbInfo.Text = ""
      ' The column aliases come from the form's labels, so the popup headers match the captions.
      ' The filter is a substring LIKE on c002 with doubled quotes. The select order fixes the
      ' ReturnValues indexes: 0 is c001, 1 is c002, and so on up to 10 for c010.
      Dim fSqlStr As String = "select c001,c002 N'" & lblC002.Text.Trim & "',c003_no N'" & lblC003.Text.Trim & "',c003_name N'" & lblC003Name.Text.Trim & "',c004 N'" & lblC004.Text.Trim & "',c005 N'" & lblC005.Text.Trim & _
        "',c006 N'" & lblC006.Text.Trim & "',c007 N'" & lblC007.Text.Trim & "',c008 N'" & lblC008.Text.Trim & _
       "',c009 N'" & lblC009.Text.Trim & "',c010 N'" & lblC010.Text.Trim & "' from v_t34 where c002 like '%" & _
       txtC002.Text.Trim.Replace("'", "''") & "%' order by c002"
      Dim rtnDR As clsPublic.DataQueryItems = fSysSet.gShowFormsSearchData(fSqlStr, 1, 800, 438)
      If rtnDR.DlgResult = DialogResult.OK Then
        ' The c001 key kept here is what fBaseSaveData sends as @c001 on update.
        txtC002.Tag = rtnDR.ReturnValues(0)
        txtC002.Text = rtnDR.ReturnValues(1).Trim
        txtC003.Text = rtnDR.ReturnValues(2).Trim
        txtC003Name.Text = rtnDR.ReturnValues(3).Trim
        txtC004.Text = rtnDR.ReturnValues(4).Trim
        txtC005.Text = rtnDR.ReturnValues(5).Trim
        txtC006.Text = rtnDR.ReturnValues(6).Trim
        txtC007.Text = rtnDR.ReturnValues(7).Trim
        ' An empty or non-date value leaves the picker unchecked, so saving it again sends "".
        If IsDate(rtnDR.ReturnValues(8)) Then
          dtC008.Value = rtnDR.ReturnValues(8)
          dtC008.Checked = True
        Else
          dtC008.Checked = False
        End If
        If IsDate(rtnDR.ReturnValues(9)) Then
          dtC009.Value = rtnDR.ReturnValues(9)
          dtC009.Checked = True
        Else
          dtC009.Checked = False
        End If
        txtC010.Text = rtnDR.ReturnValues(10).Trim
        ' Modify and Delete become available only once a row has been loaded.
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
      '得到左下label顯示的文字
      sbInfo.Text = ""
      ' Candidates come from tbl017, filtered by fixed c003 and c005 values. Index 0 is the code,
      ' which fills C003, and index 1 is the name.
      Dim fSqlStr As String = "select c002 N'" & lblC003.Text.Trim & "',c004 N'" & lblC003Name.Text.Trim & _
                              "' from tbl017 " & _
                              "where c003='H02' and c005='1' and c002 like '%" & _
       txtC003.Text.Trim.Replace("'", "''") & "%' order by c002"
      Dim rtnDR As clsPublic.DataQueryItems = fSysSet.gShowFormsSearchData(fSqlStr, 0, 532, 438)
      If rtnDR.DlgResult = DialogResult.OK Then
        txtC003.Text = rtnDR.ReturnValues(0).Trim
        txtC003Name.Text = rtnDR.ReturnValues(1).Trim
        ' Focus moves on to the next field after a choice is made.
        txtC004.Focus()
      End If
    Catch ex As Exception
      sbInfo.Text = ex.Message.ToString.Trim
    End Try
  End Sub

  '********************************************************************'
  'Load
  '********************************************************************'
  Private Sub D004_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Each find button is positioned relative to its text box when the form opens.
    fSysSet.gSetFindButtonSizeLocation(txtC002, btnFindC002)
    fSysSet.gSetFindButtonSizeLocation(txtC003, btnFindC003)
  End Sub
End Class
