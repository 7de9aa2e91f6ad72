' A Windows form for maintaining tbl024 rows: a user can search by c002 in a popup query, add,
' modify or delete a row through stored procedures, and bulk-insert rows from an .xls sheet. It
' overrides hooks of its base form for toolbar actions, saving and post-save refresh. Both the
' save hook and the Excel import go through fExecProcedures, which puts the procedure's @RETURN
' text or an error into sbInfo. The search stores the chosen row's c001 in txtC002.Tag, and the
' update path sends that Tag as @c001, so a modify depends on an earlier pick from the search.
Imports sysPublic
Imports sysPublic.clsPublic
Public Class C009
    '定義一Thread用於匯入Excel文件
    Private fThread As System.Threading.Thread

    ''' <summary>
    ''' Helper instance used to read the Excel file, show the search dialog and place the find
    ''' button.
    ''' </summary>
    Private fSysSet As New clsPublic

    ''' <summary>
    ''' This first runs on the import thread, where InvokeRequired is True. It then re-enters itself
    ''' on the UI thread through Invoke, so everything below runs on the UI thread.
    ''' </summary>
    Private Sub fImportData()
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf fImportData))
            Return
        End If
        Dim OFD As New OpenFileDialog
        With OFD
            .Filter = "Excel 文件(*.xls)|*.xls"
            .DefaultExt = "*.xls"
        End With

        Dim iCounter As Integer
        Dim ImportFileDT As DataTable

        Try
            sbInfo.Text = ""
            lstImport.Items.Clear()

            If OFD.ShowDialog = Windows.Forms.DialogResult.OK Then
                ImportFileDT = New DataTable
                ' The first five columns of each sheet row are taken, in order, as c002 to c006.
                ImportFileDT = fSysSet.gExecuteDT(OFD.FileName.Trim)

                For iCounter = 0 To ImportFileDT.Rows.Count - 1
                    ' A row with a blank first column is skipped, but numbering still follows the
                    ' row index, so gaps appear: if index 2 is blank, the list shows 1, 2, 4.
                    If Trim(ImportFileDT.Rows(iCounter)(0) & "") <> "" Then
                        ' Every row is inserted as new and the Boolean result is ignored. The
                        ' outcome reaches the list only through sbInfo, which fExecProcedures has
                        ' just overwritten with this row's message.
                        fExecProcedures(True, Trim(ImportFileDT.Rows(iCounter)(0) & ""), Trim(ImportFileDT.Rows(iCounter)(1) & ""), Trim(ImportFileDT.Rows(iCounter)(2) & ""), Trim(ImportFileDT.Rows(iCounter)(3) & ""), Trim(ImportFileDT.Rows(iCounter)(4) & ""))

                        Dim itmImport As ListViewItem = lstImport.Items.Add((iCounter + 1).ToString, 2)
                        itmImport.SubItems.Add(Trim(ImportFileDT.Rows(iCounter)(0) & ""))
                        itmImport.SubItems.Add(sbInfo.Text.Trim)
                    End If
                Next

            End If
        Catch ex As Exception
            ' An exception ends the whole loop at that row; rows already sent stay in the
            ' database.
            sbInfo.Text = ex.Message
        End Try
    End Sub

    Private Function fExecProcedures(ByVal blnAddNew As Boolean, ByVal c002 As String, ByVal c003 As String, ByVal c004 As String, ByVal c005 As String, ByVal c006 As String) As Boolean
        '設置數據庫連接
        Dim cnADOConnection As New SqlClient.SqlConnection(CStr(clsPublic.gStrConn.StrCnn))

        '設置SqlCommand
        Dim cmCommand As New SqlClient.SqlCommand()
        Try
            cnADOConnection.Open()

            With cmCommand
                .CommandText = IIf(blnAddNew, "usp_InsertTbl024", "usp_UpdateTbl024")
                .CommandType = CommandType.StoredProcedure
                .Connection = cnADOConnection

                .Parameters.Clear()
                Dim prmParameter As New SqlClient.SqlParameter()  ' 接收回傳值

                If Not blnAddNew Then
                    ' An update finds its row by the ID that the search put in txtC002.Tag, not by
                    ' the c002 argument; an empty Tag gives Val 0.
                    .Parameters.Add("@c001", SqlDbType.Int).Value = Val(txtC002.Tag & "")
                End If

                .Parameters.Add("@c002", SqlDbType.NVarChar, 50).Value = c002.Trim
                .Parameters.Add("@c003", SqlDbType.NVarChar, 50).Value = c003.Trim
                .Parameters.Add("@c004", SqlDbType.NVarChar, 50).Value = c004.Trim
                .Parameters.Add("@c005", SqlDbType.NVarChar, 50).Value = c005.Trim
                .Parameters.Add("@c006", SqlDbType.NVarChar, 200).Value = c006.Trim
                .Parameters.Add("@c007", SqlDbType.Int).Value = gUserLoginInfo.UserID

                prmParameter = .Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
                prmParameter.Direction = ParameterDirection.Output

                .ExecuteNonQuery()

                sbInfo.Text = prmParameter.Value.ToString().Trim
                cnADOConnection.Close()
                ' Setting Nothing here makes the Finally skip Dispose after a normal close; after
                ' an exception, the Finally disposes the connection that is still open.
                cnADOConnection = Nothing

                fExecProcedures = IIf(sbInfo.Text.Trim = "OK", True, False)
            End With
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString().Trim
            fExecProcedures = False
        Finally
            If cnADOConnection IsNot Nothing Then cnADOConnection.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Appends the just-saved textbox values to lstResult, numbered from the current count: a count
    ''' of 0 shows "01", and 9 shows "10".
    ''' </summary>
    Private Sub fAddLstResultItems()
        '加資料添加到結果列表
        Dim iCounter As Integer = lstResult.Items.Count

        With lstResult
            .Items.Add(Format(iCounter + 1, "00"), 2)
            .Items(iCounter).SubItems.Add(txtC002.Text.Trim)
            .Items(iCounter).SubItems.Add(txtC003.Text.Trim)
            .Items(iCounter).SubItems.Add(txtC004.Text.Trim)
            .Items(iCounter).SubItems.Add(txtC005.Text.Trim)
            .Items(iCounter).SubItems.Add(txtC006.Text.Trim)
        End With
    End Sub

    ''' <summary>
    ''' txtC002.Tag is not cleared, so an ID from an earlier search stays in place.
    ''' </summary>
    Protected Overrides Sub fBaseClearItems()
        txtC002.Text = ""
        txtC003.Text = ""
        txtC004.Text = ""
        txtC005.Text = ""
        txtC006.Text = ""

        lstImport.Items.Clear()
    End Sub

    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()

        lstResult.Items.Clear()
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

    Protected Overrides Sub fBasetlImportClick()
        Try
            ' The dialog and the row loop are started from their own thread and run on the UI
            ' thread, and this call returns at once.
            fThread = New System.Threading.Thread(AddressOf fImportData)
            fThread.SetApartmentState(Threading.ApartmentState.STA)     '*** 記得把執行緒狀態設為STA 否則開窗將會得到例外
            fThread.Start()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only c002 and c003 are required; the first empty one gets focus and its label text in the
    ''' message.
    ''' </summary>
    Protected Overrides Function fBaseBlnSaveData() As Boolean
        '檢查必須輸入選項
        If txtC002.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & lblC002.Text.Trim & "!"
            txtC002.Focus()
            Return False
        End If

        If txtC003.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & lblC003.Text.Trim & "!"
            txtC003.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' The base form passes whether this is an add or a modify.
    ''' </summary>
    Protected Overrides Function fBaseSaveData(blnAddNew As Boolean) As Boolean
        Return fExecProcedures(blnAddNew, txtC002.Text.Trim, txtC003.Text.Trim, txtC004.Text.Trim, txtC005.Text.Trim, txtC006.Text.Trim)
    End Function

    Protected Overrides Function fBaseDeleteData() As Boolean
        ' 設置ADO
        Dim cnADOConnection As New SqlClient.SqlConnection(CStr(clsPublic.gStrConn.StrCnn))
        Dim cmCommand As New SqlClient.SqlCommand("usp_DeleteTbl024", cnADOConnection)
        Try
            cnADOConnection.Open()

            cmCommand.CommandType = CommandType.StoredProcedure
            ' 設置命令參數
            cmCommand.Parameters.Clear()
            Dim prmParameter As SqlClient.SqlParameter

            prmParameter = cmCommand.Parameters.Add("@c002", SqlDbType.NVarChar, 50)
            prmParameter.Direction = ParameterDirection.Input
            prmParameter.Value = txtC002.Text.Trim

            prmParameter = cmCommand.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            prmParameter.Direction = ParameterDirection.Output

            cmCommand.ExecuteNonQuery()
            sbInfo.Text = prmParameter.Value.ToString().Trim
            cnADOConnection.Close()

            cnADOConnection = Nothing

            fBaseDeleteData = IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString().Trim
            fBaseDeleteData = False
        Finally
            If cnADOConnection IsNot Nothing Then cnADOConnection.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' After an add, the row is listed and the inputs are cleared, ready for the next entry.
    ''' </summary>
    Protected Overrides Sub fBaseSaveAddNewUpdateFormItems()
        fAddLstResultItems()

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
    ''' Shared by all five textboxes through late binding on sender; it colours the box and selects
    ''' its whole text, and the Try hides any failure of the selection.
    ''' </summary>
    Private Sub txtC002_Enter(sender As Object, e As EventArgs) Handles txtC002.Enter, txtC003.Enter, txtC004.Enter, txtC005.Enter, txtC006.Enter
        sender.backcolor = gColor.GotColor

        Try
            '設置全選
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' F3 opens the search only while the find button is enabled, which add and modify turn off.
    ''' </summary>
    Private Sub txtC002_KeyDown(sender As Object, e As KeyEventArgs) Handles txtC002.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                If btnFindC002.Enabled Then
                    btnFindC002_Click(sender, e)
                End If
        End Select
    End Sub

    Private Sub txtC002_Leave(sender As Object, e As EventArgs) Handles txtC002.Leave, txtC003.Leave, txtC004.Leave, txtC005.Leave, txtC006.Leave
        sender.backcolor = gColor.LostColor
    End Sub

    Private Sub btnFindC002_Click(sender As Object, e As EventArgs) Handles btnFindC002.Click
        Try
            Dim strSQL As String
            Dim stcReturnValue As DataQueryItems

            sbInfo.Text = ""

            ' Lists tbl024 rows whose c002 contains the typed text, with column headers taken from
            ' the labels; single quotes in the input are doubled so they stay inside the literal.
            strSQL = "SELECT c001 ID,c002 N'" & lblC002.Text.Trim & "',c003 N'" & lblC003.Text.Trim & "',c004 N'" & lblC004.Text.Trim & "',c005 N'" & lblC005.Text.Trim & "',c006 N'" & lblC006.Text.Trim & "' FROM tbl024 " & _
                          "WHERE C002 LIKE '%" & Replace(txtC002.Text.Trim, "'", "''") & "%' " & _
                          "ORDER BY C002"
            ' ReturnValues follow the SELECT order: index 0 is the ID, and 1 to 5 are c002 to
            ' c006.
            stcReturnValue = fSysSet.gShowFormsSearchData(strSQL, 1, 800, 438)
            If stcReturnValue.DlgResult = Windows.Forms.DialogResult.OK Then
                txtC002.Tag = stcReturnValue.ReturnValues(0).Trim
                txtC002.Text = stcReturnValue.ReturnValues(1).Trim
                txtC003.Text = stcReturnValue.ReturnValues(2).Trim
                txtC004.Text = stcReturnValue.ReturnValues(3).Trim
                txtC005.Text = stcReturnValue.ReturnValues(4).Trim
                txtC006.Text = stcReturnValue.ReturnValues(5).Trim

                ' Modify and delete become available only once a row has been picked.
                tlModify.Enabled = True
                tlDel.Enabled = True
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString().Trim
        End Try
    End Sub

    Private Sub C009_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Places the find button against txtC002 when the form loads.
        fSysSet.gSetFindButtonSizeLocation(txtC002, btnFindC002)
    End Sub
End Class
