Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports sysPublic

Public Class B003
   Inherits sysPublic.frmBaseForm

   '調用共用函數庫
   Dim fSysSet As New sysPublic.clsPublic

   ''' <summary>
   ''' 新增或者修改後，編輯頁面用到的控件
   ''' </summary>
   ''' <remarks></remarks>
   Private Sub fEditData()

      ' Starting an add or modify empties the session list and disables the lookup, which also
      ' makes F3 in txtC002 do nothing while editing.
      lstResult.Items.Clear()
      btnFindC002.Enabled = False

      txtC002.Focus()
   End Sub

   ''' <summary>
   ''' 放置資料到ListView中
   ''' </summary>
   ''' <remarks></remarks>
   Private Sub fAddList()
      Dim intT As Integer

      ' The new item's index equals the old count, so with 2 rows already the new row is labelled
      ' "3" and reached as Items(2); image index 2 is used for every row.
      intT = lstResult.Items.Count
      lstResult.Items.Add((intT + 1).ToString, 2)

      With lstResult.Items(intT).SubItems

         .Add(txtC002.Text.Trim)
         .Add(txtC004.Text.Trim)
         .Add(cboC005.Text)
         ' The list shows 是/否 from the check box, while the database gets "0" for checked and "1"
         ' for unchecked in fBaseSaveData.
         .Add(IIf(chkC006.Checked, "是", "否"))

      End With

   End Sub

   Private Sub fLoadCboItems()
      Try
         Me.Cursor = Cursors.WaitCursor
         Dim ClsLoadData As New sysPublic.clsLoadDataItems
         ' Any load error only goes to the status bar, and Finally restores the cursor in every
         ' case.
         ClsLoadData.gLoadDepartmentData(cboC005)

      Catch ex As Exception
         sbInfo.Text = ex.Message.ToString.Trim
      Finally
         Me.Cursor = Cursors.Default
      End Try

   End Sub

   Protected Overrides Sub fBaseClearItems()
      txtC002.Text = ""
      txtC003.Text = ""
      txtC004.Text = ""
      ' Index -1 leaves no department selected, which fBaseBlnSaveData rejects until the user
      ' picks one.
      cboC005.SelectedIndex = -1
      chkC006.Checked = False
   End Sub

   Protected Overrides Sub fBaseInit()
      MyBase.fBaseInit()
      'BASE選單按鈕
      btnFindC002.Enabled = True

      lstResult.Items.Clear()
   End Sub

   Protected Overrides Sub fBaseInitToolBar()
      MyBase.fBaseInitToolBar()
      '工具欄按鈕
      tlSearch.Enabled = True

   End Sub

   Protected Overrides Sub fBasetlAddNewClick()
      MyBase.fBasetlAddNewClick()
      fEditData()
   End Sub

   Protected Overrides Sub fBasetlModifyClick()
      MyBase.fBasetlModifyClick()
      fEditData()
   End Sub

   Protected Overrides Sub fBasetlSearchClick()
      MyBase.fBasetlSearchClick()

      btnFindC002.Enabled = True
      txtC002.Focus()

   End Sub

   Protected Overrides Sub tlRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
      MyBase.tlRefresh_Click(sender, e)
      fLoadCboItems()
   End Sub

   Protected Overrides Sub fBaseSaveAddNewUpdateFormItems()
      '將輸入欄位更新到lstResult ListView
      fAddList()
      ' The list row must be built before the fields are cleared, because fAddList reads the text
      ' boxes.
      fBaseClearItems()
      txtC002.Focus()
   End Sub

   Protected Overrides Sub fBaseSaveModifyUpdateFormItems()
      ' After an update, the form returns to its initial state with lookup enabled and the session
      ' list emptied.
      fBaseInit()
      fBaseInitToolBar()
      txtC002.Focus()
   End Sub

   Protected Overrides Sub fBaseDeleteDataUpdateFormItems()
      sbInfo.Text = ""
      fBaseClearItems()
      fBaseInitToolBar()
   End Sub


   Protected Overrides Function fBaseBlnSaveData() As Boolean

      ' Fields are checked in screen order, and only the first empty one is reported and focused;
      ' the message reuses that field's label text.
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
      If "" = txtC004.Text.Trim Then
         sbInfo.Text = "請輸入" & lblC004.Text.Trim & "!"
         txtC004.Focus()
         Return False
      End If

      If -1 = cboC005.SelectedIndex Then
         sbInfo.Text = "請選擇" & lblC005.Text.Trim & "!"
         cboC005.Focus()
         Return False
      End If

      Return True
   End Function

   Protected Overrides Function fBaseSaveData(ByVal blnAddNew As Boolean) As Boolean
      Dim mySqlConnection As New SqlConnection(clsPublic.gStrConn.StrCnn)
      Dim sqlCmd As New SqlCommand
      Dim sqlParameter As SqlParameter

      Try
         mySqlConnection.Open()

         If blnAddNew Then
            sqlCmd.CommandText = "usp_InsertTbl001"
         Else
            sqlCmd.CommandText = "usp_UpdateTbl001"
         End If

         sqlCmd.CommandType = CommandType.StoredProcedure

         sqlCmd.Connection = mySqlConnection

         sqlCmd.Parameters.Clear()
         sqlParameter = New SqlParameter

         ' An update identifies the row by c001 held in txtC002.Tag; if Tag is Nothing, Nothing &
         ' "" gives "" and Val returns 0.
         If Not blnAddNew Then
            'c001 INT identity(1,1) not for replication
            sqlCmd.Parameters.Add("@c001", SqlDbType.Int).Value = Val(txtC002.Tag & "")
         End If

         '@c002 NVARCHAR(10),
         sqlCmd.Parameters.Add("@c002", SqlDbType.NVarChar, 10).Value = txtC002.Text.Trim
         '@c003 NVARCHAR(10),
         sqlCmd.Parameters.Add("@c003", SqlDbType.NVarChar, 10).Value = txtC003.Text.Trim
         '@c004 NVARCHAR(30),
         sqlCmd.Parameters.Add("@c004", SqlDbType.NVarChar, 30).Value = txtC004.Text.Trim
         '@c005 NVARCHAR(10),
         sqlCmd.Parameters.Add("@c005", SqlDbType.NVarChar, 10).Value = cboC005.SelectedValue
         '@c006 NCHAR(1),
         sqlCmd.Parameters.Add("@c006", SqlDbType.NChar, 1).Value = IIf(chkC006.Checked, "0", "1")
         '@c007 INT
         sqlCmd.Parameters.Add("@c007", SqlDbType.Int).Value = clsPublic.gUserLoginInfo.UserID

         If blnAddNew Then
            ' On insert, @c001 is an output parameter, but its returned value is not read
            ' afterwards.
            sqlParameter = sqlCmd.Parameters.Add("@c001", SqlDbType.Int)
            sqlParameter.Direction = ParameterDirection.Output
         End If

         '@RETURN NVARCHAR(1000) OUTPUT
         sqlParameter = sqlCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
         ' sqlParameter now points at @RETURN, which is the value read after execution.
         sqlParameter.Direction = ParameterDirection.Output

         sqlCmd.ExecuteNonQuery()

         ' The procedure's message stays in the status bar, so the user sees either the error text
         ' or "OK".
         sbInfo.Text = sqlParameter.Value.ToString.Trim

         mySqlConnection.Close()
         mySqlConnection = Nothing

         ' Only an exact "OK" after trimming counts as success, and any other text makes the base
         ' form treat the save as failed.
         fBaseSaveData = IIf(sbInfo.Text.ToString.Trim = "OK", True, False)

      Catch ex As Exception
         sbInfo.Text = ex.Message.ToString.Trim
         ' The connection is closed here because the normal close above was skipped by the
         ' exception.
         If mySqlConnection IsNot Nothing Then mySqlConnection.Close()
         fBaseSaveData = False
      End Try

   End Function

   Protected Overrides Function fBaseDeleteData() As Boolean

      Dim mySqlConnection As New SqlConnection(clsPublic.gStrConn.StrCnn)
      Dim sqlCmd As New SqlCommand("usp_DeleteTbl001", mySqlConnection)
      Dim sqlPara As SqlParameter

      Try
         mySqlConnection.Open()

         sqlCmd.CommandType = CommandType.StoredProcedure

         sqlCmd.Parameters.Clear()

         '@c002 NVARCHAR(10)
         sqlPara = sqlCmd.Parameters.Add("@c002", SqlDbType.NVarChar, 10)
         sqlPara.Direction = ParameterDirection.Input
         ' Delete is keyed by the code text currently in txtC002, not by the c001 value in Tag.
         sqlPara.Value = txtC002.Text.Trim
         '@RETURN NVARCHAR(1000) OUTPUT
         sqlPara = sqlCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
         sqlPara.Direction = ParameterDirection.Output

         sqlCmd.ExecuteNonQuery()


         ' sqlPara was last set to @RETURN, so this reads the procedure's result message.
         sbInfo.Text = sqlPara.Value.ToString.Trim

         mySqlConnection.Close()
         mySqlConnection = Nothing

         fBaseDeleteData = IIf(sbInfo.Text.ToString.Trim = "OK", True, False)

      Catch ex As Exception
         sbInfo.Text = ex.Message.ToString.Trim
         If mySqlConnection IsNot Nothing Then mySqlConnection.Close()
         fBaseDeleteData = False
      End Try

   End Function

   Private Sub txtC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Enter, txtC003.Enter, txtC004.Enter, cboC005.Enter

      ' Late-bound member access on Object, shared by the text boxes and the combo box.
      sender.backcolor = clsPublic.gColor.GotColor

      'Select All Text
      Try
         ' Selecting all text means typing replaces the old value; any failure is ignored so the
         ' colour change still applies.
         sender.SelectionStart = 0
         sender.SelectionLength = sender.Text.Length
      Catch ex As Exception

      End Try

   End Sub
   Private Sub txtC002_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC002.KeyDown
      Select Case e.KeyCode
         Case Keys.F3
            ' Calling the click handler directly keeps F3 and the button on the same path, and the
            ' Enabled check blocks it while editing.
            If btnFindC002.Enabled = True Then btnFindC002_Click(sender, e)
      End Select
   End Sub

   Private Sub txtC002_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtC002.KeyPress
      Select Case e.KeyChar
         ' Backspace and ASCII letters and digits pass unchanged; every other typed key becomes
         ' Chr(0), which drops the character.
         Case ChrW(8)
         Case "0"c To "9"c
         Case "A"c To "Z"c
         Case "a"c To "z"c
         Case Else
            e.KeyChar = Chr(0)
      End Select
   End Sub

   Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Leave, txtC003.Leave, txtC004.Leave, cboC005.Leave
      sender.backcolor = clsPublic.gColor.LostColor
   End Sub

   ''' <summary>
   ''' 選取要顯示查詢資料
   ''' </summary>
   ''' <param name="sender"></param>
   ''' <param name="e"></param>
   ''' <remarks></remarks>
   Private Sub btnFindC002_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindC002.Click

      Dim DQI As clsPublic.DataQueryItems
      Dim strSqlStr As String

      Try
         sbInfo.Text = ""

         ' Column order fixes the ReturnValues indexes: 0 c001, 1 c003, 2 c005_no, 3 c002, 4 c004,
         ' 5 c005_name, 6 c006. Labels become display headers, and quotes in the search text are
         ' doubled inside the LIKE '%…%' pattern.
         strSqlStr = "select c001,c003,c005_no,c002 N'" & lblC002.Text.Trim & "',c004 N'" & lblC004.Text.Trim & _
                     "',c005_name N'" & lblC005.Text.Trim & "',c006 N'State' from v_t01 where c002 like '%" & txtC002.Text.Trim.Replace("'", "''") & "%' order by c002"

         DQI = fSysSet.gShowFormsSearchData(strSqlStr, 3, 532, 438)

         If DQI.DlgResult = Windows.Forms.DialogResult.OK Then

            ' The Tag is the only place the form keeps c001, and fBaseSaveData needs it for an
            ' update.
            txtC002.Tag = DQI.ReturnValues(0)
            txtC003.Text = DQI.ReturnValues(1)
            cboC005.SelectedValue = DQI.ReturnValues(2)
            txtC002.Text = DQI.ReturnValues(3).Trim
            txtC004.Text = DQI.ReturnValues(4).Trim
            ' A stored "1" clears the check box and any other value sets it, mirroring the "0"/"1"
            ' mapping used on save.
            chkC006.Checked = IIf(DQI.ReturnValues(6).Trim = "1", False, True)

            ' Modify and delete become available only after a record has been picked from the
            ' lookup.
            tlModify.Enabled = True
            tlDel.Enabled = True
            txtC003.Focus()
         End If

      Catch ex As Exception
         sbInfo.Text = ex.Message.ToString.Trim
      End Try
   End Sub

   Private Sub B003_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      fSysSet.gSetFindButtonSizeLocation(txtC002, btnFindC002)
   End Sub
End Class
