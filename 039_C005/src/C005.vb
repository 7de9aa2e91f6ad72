' A data-entry form for tbl019 rows that adds, updates, deletes, searches and bulk-imports them.
' All writes go through fExecProcedures, which calls a stored procedure and treats the output
' message "OK" as success. Searching through btnFindC002 fills the fields and keeps the row ID in
' txtC002.Tag, which fBaseSaveData later passes as c001 for updates. Import runs on a separate STA
' thread and hands itself back to the UI thread. It then inserts one row per spreadsheet line and
' lists each stored-procedure message in lstImport.
Imports System.Data.SqlClient
Imports System.Threading
Imports sysPublic.clsPublic

Public Class C005

    '建立自用物件
    Dim fThread As Thread
    ''' <summary>
    ''' Shared helper used here to read the Excel file, show the search dialog and place the find
    ''' button.
    ''' </summary>
    Dim fSysSet As New clsPublic

#Region "自用程序及子程式"

    Private Sub fImportData()
        ' When reached from the import thread, this re-runs itself on the form's UI thread and
        ' returns, so all control access below happens on the UI thread.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf fImportData))
            Return
        End If
        Dim oDlg As New OpenFileDialog
        With oDlg
            .Filter = "Excel 文件(*.xls)|*.xls"
            .DefaultExt = "*.xls"
        End With
        Try
            sbInfo.Text = ""
            lstImport.Items.Clear()
            If oDlg.ShowDialog = DialogResult.OK Then
                Dim dt As New DataTable
                ' The spreadsheet's columns are read by position: 0 to 5 map to c002 through c006
                ' and c008.
                dt = fSysSet.gExecuteDT(oDlg.FileName.Trim)
                For iRow As Integer = 0 To dt.Rows.Count - 1
                    With dt.Rows(iRow)
                        ' Rows whose first column is blank are skipped entirely, so they neither
                        ' insert nor appear in lstImport.
                        If Trim(.Item(0) & "") <> "" Then
                            ' Always an insert, and c007 is fixed to "1", the same value
                            ' fBaseSaveData sends for an unchecked chkC007. Val turns non-numeric
                            ' text into 0, so "" gives 0 and "12abc" gives 12. The Boolean result
                            ' is ignored; success or failure is shown only through the message
                            ' left in sbInfo.
                            fExecProcedures(True, 0, Trim(.Item(0) & ""), _
                                            (Trim(.Item(1) & "")), Trim(.Item(2) & ""), _
                                            Val(.Item(3) & ""), Val(.Item(4) & ""), "1", _
                                            Trim(.Item(5) & ""))
                            ' The list shows the 1-based spreadsheet row number, so row index 4 is
                            ' listed as "5" even when earlier rows were skipped.
                            Dim oItem As ListViewItem = lstImport.Items.Add((iRow + 1).ToString, 2)
                            oItem.SubItems.Add(Trim(.Item(0) & ""))
                            ' sbInfo holds whatever fExecProcedures just wrote, either the
                            ' procedure's output message or an exception text.
                            oItem.SubItems.Add(sbInfo.Text.Trim)
                        End If
                    End With
                Next
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message
        End Try
    End Sub

    Private Sub fAddLstResultItems()
        ' The current count is also the index the new item will get, because Add appends at the
        ' end. For example, with 0 items the new row is labelled "01" and then filled through
        ' Items(0).
        Dim iRowCount As Integer = lstResult.Items.Count
        With lstResult
            .Items.Add(Format(iRowCount + 1, "00"), 2)
            .Items(iRowCount).SubItems.Add(txtC002.Text.Trim)
            .Items(iRowCount).SubItems.Add(txtC003.Text.Trim)
            .Items(iRowCount).SubItems.Add(txtC004.Text.Trim)
            .Items(iRowCount).SubItems.Add(nUpC005.Value)
            .Items(iRowCount).SubItems.Add(nUpC006.Value)
            ' Shown as 是/否 for display only, unlike the "0"/"1" code that is actually stored.
            .Items(iRowCount).SubItems.Add(IIf(chkC007.Checked = True, "是", "否"))
            .Items(iRowCount).SubItems.Add(txtC008.Text.Trim)
        End With
    End Sub

    ''' <summary>
    ''' 建立/更新 Tbl019 資料(改使用儲存程序)
    ''' </summary>
    ''' <param name="blnAddNew">使否為新增資料</param>
    ''' <returns>成功與否</returns>
    Private Function fExecProcedures(ByVal blnAddNew As Boolean, ByVal c001 As Integer, _
                                     ByVal c002 As String, ByVal c003 As String, _
                                     ByVal c004 As String, ByVal c005 As Integer, _
                                     ByVal c006 As Integer, ByVal c007 As String, _
                                     ByVal c008 As String) As Boolean
        ' Each call opens and closes its own connection.
        Dim sqlConnection1 As New SqlConnection(gStrConn.StrCnn)
        Dim cmd As New SqlCommand
        Try
            sqlConnection1.Open()
            If blnAddNew = True Then
                '新增的儲存程序
                cmd.CommandText = "usp_InsertTbl019"
            Else
                '修改的儲存程序
                cmd.CommandText = "usp_UpdateTbl019"
            End If
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = sqlConnection1
            cmd.Parameters.Clear()
            Dim pram1 As New SqlParameter
            ' Only the update procedure receives the row ID. Inserts send no @c001.
            If blnAddNew = False Then
                cmd.Parameters.Add("@c001", SqlDbType.Int).Value = c001
            End If
            ' String arguments are trimmed here, so callers may pass untrimmed text, as
            ' fBaseSaveData does for c008.
            cmd.Parameters.Add("@c002", SqlDbType.NVarChar, 50).Value = c002.Trim
            cmd.Parameters.Add("@c003", SqlDbType.NVarChar, 50).Value = c003.Trim
            cmd.Parameters.Add("@c004", SqlDbType.NVarChar, 50).Value = c004.Trim
            cmd.Parameters.Add("@c005", SqlDbType.Int).Value = c005
            cmd.Parameters.Add("@c006", SqlDbType.Int).Value = c006
            cmd.Parameters.Add("@c007", SqlDbType.NChar, 1).Value = c007.Trim
            cmd.Parameters.Add("@c008", SqlDbType.NVarChar, 100).Value = c008.Trim
            ' The logged-in user's ID is sent with every insert and update.
            cmd.Parameters.Add("@c009", SqlDbType.Int).Value = gUserLoginInfo.UserID
            ' The procedure reports its outcome as text of up to 1000 characters in this output
            ' parameter.
            Dim R As SqlParameter = cmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            R.Direction = ParameterDirection.Output
            cmd.ExecuteNonQuery()
            sbInfo.Text = R.Value.ToString.Trim()
            sqlConnection1.Close()
            sqlConnection1 = Nothing
            ' Success requires the trimmed message to equal exactly "OK". Any other text is
            ' returned as False and remains visible in sbInfo.
            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch Ex As Exception
            ' Errors are not rethrown. They show in the status bar and become a False result.
            sbInfo.Text = Ex.Message.ToString.Trim()
            If sqlConnection1 IsNot Nothing Then sqlConnection1.Close()
            Return False
        End Try
    End Function

#End Region

#Region "基準程式"

    Protected Overrides Sub fBaseClearItems()
        txtC002.Text = ""
        txtC003.Text = ""
        txtC004.Text = ""
        ' The numeric fields reset to 1, not 0.
        nUpC005.Value = 1
        nUpC006.Value = 1
        chkC007.Checked = False
        txtC008.Text = ""
        lstImport.Items.Clear()
    End Sub

    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()
        lstResult.Items.Clear()
        lstImport.Items.Clear()
        ' The lookup button is available in the initial state. The add and modify modes disable
        ' it, and search mode re-enables it.
        btnFindC002.Enabled = True
    End Sub

    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        tlSearch.Enabled = True
        tlImport.Enabled = True
    End Sub

    Protected Overrides Sub fBasetlAddNewClick()
        MyBase.fBasetlAddNewClick()
        lstResult.Items.Clear()
        ' Disabling the button also blocks the F3 shortcut, because txtC002_KeyDown checks
        ' Enabled.
        btnFindC002.Enabled = False
        txtC002.Focus()
    End Sub

    Protected Overrides Sub fBasetlModifyClick()
        MyBase.fBasetlModifyClick()
        lstResult.Items.Clear()
        btnFindC002.Enabled = False
        txtC002.Focus()
    End Sub

    Protected Overrides Sub fBasetlSearchClick()
        MyBase.fBasetlSearchClick()
        lstResult.Items.Clear()
        btnFindC002.Enabled = True
        txtC002.Focus()
    End Sub

    ''' <summary>
    ''' A separate thread with STA apartment state is used because the file dialog needs an STA
    ''' thread. Any error while starting it is silently ignored.
    ''' </summary>
    Protected Overrides Sub fBasetlImportClick()
        Try
            fThread = New Thread(AddressOf fImportData)
            fThread.SetApartmentState(System.Threading.ApartmentState.STA)
            fThread.Start()
        Catch ex As Exception

        End Try

    End Sub

    Protected Overrides Function fBaseBlnSaveData() As Boolean
        ' C002 is checked before C003, so only the first missing field gets the message and the
        ' focus.
        If txtC002.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & lblC002.Text.Trim & "!"
            txtC002.Focus()
            Return False
        ElseIf txtC003.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & lblC003.Text.Trim & "!"
            txtC003.Focus()
            Return False
        Else
            Return True
        End If
    End Function

    Protected Overrides Function fBaseSaveData(ByVal blnAddNew As Boolean) As Boolean
        ' The ID comes from txtC002.Tag, set by a search. With no lookup, Val of an empty Tag
        ' gives 0. A checked chkC007 is stored as "0" and an unchecked one as "1".
        Return fExecProcedures(blnAddNew, Val(txtC002.Tag & ""), txtC002.Text.Trim, _
                               txtC003.Text.Trim, txtC004.Text.Trim, _
                               nUpC005.Value, nUpC006.Value, _
                               IIf(chkC007.Checked = True, "0", "1"), _
                               txtC008.Text)
    End Function

    Protected Overrides Function fBaseDeleteData() As Boolean
        Dim sqlConnection1 As New SqlConnection(gStrConn.StrCnn)
        ' Deletion is by the C002 text currently in the field, not by the row ID kept in Tag.
        Dim cmd As New SqlCommand("usp_DeleteTbl019", sqlConnection1)
        Try
            sqlConnection1.Open()
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Clear()
            Dim PramRETURN As SqlParameter = cmd.Parameters.Add("@c002", SqlDbType.NVarChar, 50)
            PramRETURN.Direction = ParameterDirection.Input
            PramRETURN.Value = txtC002.Text.Trim
            Dim R As SqlParameter = cmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            R.Direction = ParameterDirection.Output
            cmd.ExecuteNonQuery()
            sbInfo.Text = R.Value.ToString.Trim
            sqlConnection1.Close()
            sqlConnection1 = Nothing

            ' Like fExecProcedures, this counts only an exact "OK" message as success.
            Return IIf(sbInfo.Text.Trim = "OK", True, False)

        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim()
            If sqlConnection1 IsNot Nothing Then sqlConnection1.Close()
            Return False
        End Try
    End Function

    Protected Overrides Sub fBaseSaveAddNewUpdateFormItems()
        '新增時更新畫面資料
        fAddLstResultItems()
        fBaseClearItems()
        txtC002.Focus()
    End Sub

    Protected Overrides Sub fBaseSaveModifyUpdateFormItems()
        '修改時更新畫面資料
        fBaseInit()
        fBaseInitToolBar()
    End Sub

    Protected Overrides Sub fBaseDeleteDataUpdateFormItems()
        '刪除時更新畫面資料
        fBaseInit()
        fBaseInitToolBar()
    End Sub

#End Region

#Region "自行撰寫事件程式"

    Private Sub txtC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                            Handles txtC002.Enter, _
                                                            txtC003.Enter, _
                                                            txtC004.Enter, _
                                                            nUpC005.Enter, _
                                                            nUpC006.Enter, _
                                                            txtC008.Enter
        ' Late-bound calls on sender are used because the handler serves both text boxes and
        ' numeric up/downs. The colour is set before the Try, so it still applies if the selection
        ' calls fail for a control.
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
                ' F3 runs the same lookup as the button, but only while the button is enabled.
                If btnFindC002.Enabled = True Then btnFindC002_Click(sender, e)
        End Select
    End Sub

    Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                        Handles txtC002.Leave, _
                                                        txtC003.Leave, _
                                                        txtC004.Leave, _
                                                        nUpC005.Leave, _
                                                        nUpC006.Leave, _
                                                        txtC008.Leave
        sender.backcolor = gColor.LostColor
    End Sub

    Private Sub btnFindC002_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindC002.Click
        Try
            sbInfo.Text = ""
            ' Each column is aliased with its label's caption, so the search dialog presents the
            ' form's own field names as headers. The search text has its quotes doubled and is
            ' matched anywhere within C002, so an empty box lists every row ordered by C002.
            Dim strSQL As String = "SELECT c001 ID," & _
                      "c002 N'" & lblC002.Text.Trim & "'," & _
                      "c003 N'" & lblC003.Text.Trim & "'," & _
                      "c004 N'" & lblC004.Text.Trim & "'," & _
                      "c005 N'" & lblC005.Text.Trim & "'," & _
                      "c006 N'" & lblC006.Text.Trim & "'," & _
                      "c007 N'State'," & _
                      "c008 N'" & lblC008.Text.Trim & "'" & _
                      " FROM tbl019 " & _
                      "WHERE C002 LIKE '%" & txtC002.Text.Trim.Replace("'", "''") & "%' " & _
                      "ORDER BY C002"
            ' ReturnValues follows the SELECT column order: 0 is the ID, then c002 to c008.
            Dim resultValue As DataQueryItems = fSysSet.gShowFormsSearchData(strSQL, 1, 800, 438)
            If resultValue.DlgResult = Windows.Forms.DialogResult.OK Then
                txtC002.Tag = resultValue.ReturnValues(0).Trim
                txtC002.Text = resultValue.ReturnValues(1).Trim
                txtC003.Text = resultValue.ReturnValues(2).Trim
                txtC004.Text = resultValue.ReturnValues(3).Trim
                ' Text is converted implicitly to the numeric value. A non-numeric or out-of-range
                ' value throws and ends in the Catch below, leaving the later fields unfilled.
                nUpC005.Value = resultValue.ReturnValues(4).Trim
                nUpC006.Value = resultValue.ReturnValues(5).Trim
                ' This is the reverse of the save mapping: a stored "0" means checked.
                chkC007.Checked = IIf(resultValue.ReturnValues(6).Trim = "0", True, False)
                txtC008.Text = resultValue.ReturnValues(7).Trim
                ' Modify and delete are enabled only after a row has been picked, so Tag holds its
                ' ID.
                tlModify.Enabled = True
                tlDel.Enabled = True
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub

    Private Sub C005_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Positions the lookup button relative to txtC002 when the form loads.
        fSysSet.gSetFindButtonSizeLocation(txtC002, btnFindC002)
    End Sub

#End Region

End Class
