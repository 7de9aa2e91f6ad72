''' <summary>
''' A data-entry form that registers SN records through the stored procedures usp_InsertTbl038 and
''' usp_DeleteTbl038, loads existing records from v_t38, and prints each saved record by filling and
''' printing an Excel workbook. It overrides base-form hooks: fBaseBlnSaveData validates,
''' fBaseSaveData inserts through fSaveData, and fBaseSaveAddNewUpdateFormItems then prints, logs
''' the row in lstResult, optionally repeats the insert, and clears the fields. fSetFindButtonEnable
''' switches between add-new mode, where the SN box is read-only and the supplier and part lookups
''' are on, and search mode, which is the reverse. Printing reads fDvRpt, which is assigned only in
''' tlRefresh_Click. Enter and F3 handlers check codes against the database and move focus from C003
''' through C008, and Enter on C008 can start the save.
''' </summary>
Public Class F001
    ''' <summary>
    ''' Report settings from gGetReportsName. Printing filters it to c003 = 'R01' and opens the
    ''' workbook whose path is in column c004 of the first matching row.
    ''' </summary>
    Private fDvRpt As DataView
    Dim fSysSet As New sysPublic.clsPublic '找出報表名稱
    Dim fSysLoad As New sysPublic.clsLoadDataItems '找出PN資料
    ''' <summary>
    ''' Appends the current field values to lstResult as one row, numbered by the current item count
    ''' plus one. For example, with 3 rows already listed the new row is "4". It reads the text
    ''' boxes, so it must run before fBaseClearItems empties them.
    ''' </summary>
    Private Sub fAddlstItems()
        With lstResult
            Dim intCount As Integer = .Items.Count
            ' The second argument of Items.Add is the image index for the new item.
            .Items.Add((intCount + 1).ToString, 2)
            With .Items(intCount).SubItems
                .Add(txtC002.Text.Trim) '第2欄
                .Add(txtC003.Text.Trim) '第3欄
                .Add(txtC003Name.Text.Trim) '第4欄
                .Add(txtC004.Text.Trim) '第5欄
                .Add(txtC005.Text.Trim) '第6欄   
                .Add(txtC006.Text.Trim) '第7欄
                .Add(txtC007.Text.Trim) '第8欄
                .Add(txtC008.Text.Trim) '第9欄
            End With
        End With
    End Sub

    ''' <summary>
    ''' True selects add-new mode: the SN box becomes read-only because the insert procedure returns
    ''' the SN, SN lookup is off, and supplier and part lookups are on. False selects search mode,
    ''' which reverses all three.
    ''' </summary>
    Private Sub fSetFindButtonEnable(ByVal blnEnable As Boolean)
        '設置Find Button是否可用
        txtC002.ReadOnly = blnEnable
        btnFindC002.Enabled = (Not blnEnable)
        btnFindC003.Enabled = blnEnable
        btnFindC004.Enabled = blnEnable
        ' The result list is emptied on every mode switch, so it only shows rows saved since the
        ' last switch.
        lstResult.Items.Clear()
    End Sub
    ''' <summary>
    ''' Runs after an existing SN has been loaded, so that record can be deleted or printed again.
    ''' </summary>
    Private Sub fSetFindSNToolBar()
        '設置Find後的Toolbar
        tlDel.Enabled = True
        tlPrint.Enabled = True
        txtC003.Focus()
    End Sub

    Private Function fSaveData() As Boolean
        '把資料新增到資料表
        Dim SqlConn As New SqlClient.SqlConnection(sysPublic.clsPublic.gStrConn.StrCnn)
        Dim cmdPublic As New SqlClient.SqlCommand()
        Try
            SqlConn.Open()
            cmdPublic.CommandText = "usp_InsertTbl038"
            cmdPublic.CommandType = CommandType.StoredProcedure
            cmdPublic.Connection = SqlConn
            cmdPublic.Parameters.Clear()
            '參數設置
            Dim sqlPar As SqlClient.SqlParameter = cmdPublic.Parameters.Add("@c002", SqlDbType.NVarChar, 50)
            sqlPar.Direction = ParameterDirection.Output
            cmdPublic.Parameters.Add("@c003", SqlDbType.NVarChar, 20).Value = txtC003.Text.Trim
            cmdPublic.Parameters.Add("@c004", SqlDbType.NVarChar, 50).Value = txtC004.Text.Trim
            cmdPublic.Parameters.Add("@c005", SqlDbType.NVarChar, 50).Value = txtC005.Text.Trim
            cmdPublic.Parameters.Add("@c006", SqlDbType.NVarChar, 50).Value = txtC006.Text.Trim
            cmdPublic.Parameters.Add("@c007", SqlDbType.NVarChar, 50).Value = txtC007.Text.Trim
            ' Val reads the leading number of the text, so "12" gives 12 and an empty box gives 0.
            ' The KeyPress filter on txtC008 limits typed input to digits.
            cmdPublic.Parameters.Add("@c008", SqlDbType.Int).Value = Val(txtC008.Text)
            cmdPublic.Parameters.Add("@c009", SqlDbType.Int).Value = sysPublic.clsPublic.gUserLoginInfo.UserID
            '返回值
            Dim sqlParReturn As SqlClient.SqlParameter
            sqlParReturn = cmdPublic.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            sqlParReturn.Direction = ParameterDirection.Output
            '執行
            cmdPublic.ExecuteNonQuery()
            ' The new SN is written into txtC002 so that the printing and fAddlstItems calls made
            ' after the save use it.
            txtC002.Text = sqlPar.Value
            sbInfo.Text = sqlParReturn.Value.ToString.Trim
            SqlConn.Close()
            SqlConn = Nothing
            ' Any status other than "OK" is treated as a failure, and its text stays visible in
            ' sbInfo.
            fSaveData = IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            If SqlConn IsNot Nothing Then SqlConn.Close()
            fSaveData = False
        End Try
    End Function

    ''' <summary>
    ''' Deletes the record whose SN is in txtC002 through usp_DeleteTbl038, using the same "OK"
    ''' status convention and exception handling as fSaveData.
    ''' </summary>
    Protected Overrides Function fBaseDeleteData() As Boolean
        '刪除選取的資料
        Dim SqlConn As New SqlClient.SqlConnection(sysPublic.clsPublic.gStrConn.StrCnn)
        Dim cmdPublic As New SqlClient.SqlCommand("usp_DeleteTbl038", SqlConn)
        Try
            SqlConn.Open()
            cmdPublic.CommandType = CommandType.StoredProcedure '參數設置
            cmdPublic.Parameters.Clear()
            '刪除資料
            cmdPublic.Parameters.Add("@c002", SqlDbType.NVarChar, 50).Value = txtC002.Text.Trim
            Dim sqlParR As SqlClient.SqlParameter
            sqlParR = cmdPublic.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            sqlParR.Direction = ParameterDirection.Output
            cmdPublic.ExecuteNonQuery()
            sbInfo.Text = sqlParR.Value.ToString.Trim
            SqlConn.Close()
            SqlConn = Nothing
            fBaseDeleteData = IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            If SqlConn IsNot Nothing Then SqlConn.Close()
            fBaseDeleteData = False
        End Try
    End Function

    Protected Overrides Sub fBasetlPrintClick()
        '列印
        Try
            sbInfo.Text = ""
            ' Setting RowFilter leaves fDvRpt filtered, so later prints see the same filter.
            fDvRpt.RowFilter = "c003='R01'"
            ' If no report row matches, nothing is printed and the user is asked to set up the
            ' report data.
            If fDvRpt.Count = 0 Then
                sbInfo.Text = "請設置報表資料!"
                Exit Sub
            End If
            '調查開Excel程式
            Dim excelApp As New Microsoft.Office.Interop.Excel.ApplicationClass
            excelApp.Application.DisplayAlerts = False
            excelApp.Application.Visible = False
            Dim workbook As Microsoft.Office.Interop.Excel.Workbook
            ' The workbook path is taken from column c004 of the first filtered report row.
            workbook = excelApp.Workbooks.Open(fDvRpt.Item(0).Item("c004").ToString)
            Dim worksheet As Microsoft.Office.Interop.Excel.Worksheet
            worksheet = workbook.Worksheets("Sheet1")
            ' Rows 2 to 7 of column B get SN, part number and quantity. Each value is written
            ' twice: once between asterisks and once after a text label.
            worksheet.Cells(2, 2).value = "*" & txtC002.Text.Trim & "*"
            worksheet.Cells(3, 2).value = "SN:" & txtC002.Text.Trim
            worksheet.Cells(4, 2).value = "*" & txtC004.Text.Trim & "*"
            worksheet.Cells(5, 2).value = "PN:" & txtC004.Text.Trim
            worksheet.Cells(6, 2).value = "*" & txtC008.Text.Trim & "*"
            worksheet.Cells(7, 2).value = "Qty:" & txtC008.Text.Trim
            worksheet.PrintOut()
            ' The workbook is closed and Excel is quit after printing. The references are then
            ' cleared and a garbage collection is forced so the Excel objects can be released.
            excelApp.ActiveWorkbook.Close()
            excelApp.Quit()
            worksheet = Nothing
            workbook = Nothing
            excelApp = Nothing
            GC.Collect()
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub

    ''' <summary>
    ''' Checks the fields in order and stops at the first failure, showing "please enter" plus the
    ''' field's label caption and focusing that field. Quantity fails when Val gives 0, which
    ''' includes an empty box.
    ''' </summary>
    Protected Overrides Function fBaseBlnSaveData() As Boolean
        '確認儲存資料正確
        If "" = txtC003.Text.Trim Then
            sbInfo.Text = "請輸入" & lblC003.Text.Trim & "!" : txtC003.Focus() : Return False
        End If
        If "" = txtC004.Text.Trim Then
            sbInfo.Text = "請輸入" & lblC004.Text.Trim & "!" : txtC004.Focus() : Return False
        End If
        If 0.0 = Val(txtC008.Text) Then
            sbInfo.Text = "請輸入" & lblC008.Text.Trim & "!" : txtC008.Focus() : Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Every save, whether blnAddNew is true or not, goes to fSaveData, which calls the insert
    ''' procedure.
    ''' </summary>
    Protected Overrides Function fBaseSaveData(ByVal blnAddNew As Boolean) As Boolean
        '儲存資料
        fBaseSaveData = fSaveData()
    End Function

    ''' <summary>
    ''' Runs the base add-new handling, switches to add-new mode and starts entry at the supplier
    ''' field.
    ''' </summary>
    Protected Overrides Sub fBasetlAddNewClick()
        '新增
        MyBase.fBasetlAddNewClick()
        '設置Find button是否可用
        fSetFindButtonEnable(True)
        '游標設置
        txtC003.Focus()
    End Sub
    ''' <summary>
    ''' Runs the base search handling, switches to search mode and puts the cursor in the SN box so
    ''' an SN can be typed or looked up.
    ''' </summary>
    Protected Overrides Sub fBasetlSearchClick()
        '搜索
        MyBase.fBasetlSearchClick()
        '設置Find button是否可用
        fSetFindButtonEnable(False)
        '游標設置
        txtC002.Focus()
    End Sub
    ''' <summary>
    ''' Reloads fDvRpt on every refresh, so changed report settings take effect without reopening
    ''' the form.
    ''' </summary>
    Protected Overrides Sub tlRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)
        fDvRpt = fSysSet.gGetReportsName(Me)
    End Sub
    ''' <summary>
    ''' Runs after a successful add-new save. It prints and lists the record just inserted. If
    ''' chkAuto is checked, it inserts the same field values nUpAuto more times, and each insert
    ''' gets its own SN. Each successful insert is printed and listed, and a failed one is skipped
    ''' while the loop goes on. For example, with nUpAuto at 3, up to 4 records and 4 printouts
    ''' result. The fields are cleared at the end.
    ''' </summary>
    Protected Overrides Sub fBaseSaveAddNewUpdateFormItems()
        fBasetlPrintClick()
        fAddlstItems()
        '單一SN中有多筆資料-自製
        If chkAuto.Checked Then
            For intI As Integer = 1 To nUpAuto.Value
                If fSaveData() Then
                    fBasetlPrintClick()
                    fAddlstItems()
                End If
            Next
        End If
        fBaseClearItems()
        txtC003.Focus()
    End Sub
    ''' <summary>
    ''' After a delete the form goes back to its initial state and toolbar.
    ''' </summary>
    Protected Overrides Sub fBaseDeleteDataUpdateFormItems()
        fBaseInit()
        fBaseInitToolBar()
    End Sub

    ''' <summary>
    ''' Initialisation always leaves the form in search mode.
    ''' </summary>
    Protected Overrides Sub fBaseInit()
        '設置初始化
        MyBase.fBaseInit()
        '設置Find button是否可用
        fSetFindButtonEnable(False)
    End Sub
    ''' <summary>
    ''' Besides emptying the fields, resets auto-repeat to unchecked with a count of 1 and the count
    ''' box disabled.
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
        chkAuto.Checked = False
        nUpAuto.Value = 1
        nUpAuto.Enabled = False
    End Sub
    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        ' Search stays available after every toolbar reset.
        tlSearch.Enabled = True
    End Sub


    ''' <summary>
    ''' Shared focus handler for all input boxes. It highlights the control and selects its text.
    ''' The calls are late-bound on sender, and any error they raise is swallowed.
    ''' </summary>
    Private Sub txtC002_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtC004.Enter, txtC005.Enter, txtC006.Enter, txtC008.Enter, nUpAuto.Enter, txtC007.Enter, txtC003.Enter, txtC002.Enter
        Try
            sender.backcolor = sysPublic.clsPublic.gColor.GotColor
            sender.SelectionStart = 0                                      ' 選取的起始點
            sender.SelectionLength = sender.Text.Length                    ' 選取的長度
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' F3 opens the SN lookup only in search mode. Enter loads the record with exactly that SN from
    ''' v_t38 and fills every field. If none is found, the text is selected for retyping and a
    ''' not-found message is shown.
    ''' </summary>
    Private Sub txtC002_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC002.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                If Not txtC002.ReadOnly And btnFindC002.Enabled Then
                    Call btnFindC002_Click(sender, e)
                End If
            Case Keys.Enter
                sbInfo.Text = ""
                ' Enter does nothing in add-new mode, where the SN comes from the insert, or when
                ' the box is empty.
                If (txtC002.ReadOnly Or txtC002.Text.Trim = "") Then : Exit Sub : End If
                Dim strSQL As String
                Dim dt As DataTable
                ' Single quotes in the typed SN are doubled before the text is put into the SQL
                ' literal.
                strSQL = "select c002,c003_no,c003_name,c004_no,c005,c006,c007,c008 from v_t38 where c002='" & txtC002.Text.Trim.Replace("'", "''") & "'"
                dt = New DataTable
                fSysSet.gExecuteDT(strSQL, dt)
                If dt.Rows.Count > 0 Then
                    With dt.Rows(0)
                        txtC002.Text = .Item("c002")    'SN
                        txtC003.Text = .Item("c003_no") '供應商編號
                        txtC003Name.Text = .Item("c003_name") '供應商名稱
                        txtC004.Text = .Item("c004_no") '料號
                        txtC005.Text = .Item("c005")    'Lot No.
                        txtC006.Text = .Item("c006")    '供應商料號
                        txtC007.Text = .Item("c007")    'DateCode
                        txtC008.Text = .Item("c008")    '數量
                    End With
                    ' A found record enables delete and print and moves the cursor to the supplier
                    ' field.
                    Call fSetFindSNToolBar()
                Else
                    txtC002.SelectionStart = 0                                      ' 選取的起始點
                    txtC002.SelectionLength = txtC002.Text.Length                    ' 選取的長度
                    sbInfo.Text = "SN[" & txtC002.Text.Trim & "]不存在!"
                End If
                dt = Nothing
        End Select
    End Sub
    ''' <summary>
    ''' Active only in add-new mode, when btnFindC004 is enabled. Enter checks for an exact match in
    ''' tbl024 and replaces the text with the stored value before moving on to txtC005. F3 opens the
    ''' part lookup.
    ''' </summary>
    Private Sub txtC004_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC004.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                If btnFindC004.Enabled Then
                    Call btnFindC004_Click(sender, e)
                End If
            Case Keys.Enter
                sbInfo.Text = ""
                If Not btnFindC004.Enabled Or txtC004.Text.Trim = "" Then : Exit Sub : End If
                Dim dt As DataTable
                Dim strSQL As String
                strSQL = "select c002 from tbl024 where c002='" & txtC004.Text.Trim.Replace("'", "''") & "'"
                dt = New DataTable
                fSysSet.gExecuteDT(strSQL, dt)
                If dt.Rows.Count > 0 Then
                    txtC004.Text = dt.Rows(0).Item("c002")
                    txtC005.Focus()
                Else
                    txtC004.SelectionStart = 0                                      ' 選取的起始點
                    txtC004.SelectionLength = txtC004.Text.Length                    ' 選取的長度
                    sbInfo.Text = "料號[" & txtC004.Text.Trim & "]不存在!"
                End If
                dt = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Like the part handler, but checks the supplier code against tbl017 rows with c003 = 'H02'
    ''' and c005 = '1', and also fills in the supplier name from c004.
    ''' </summary>
    Private Sub txtC003_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC003.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                If btnFindC003.Enabled Then
                    Call btnFindC003_Click(sender, e)
                End If
            Case Keys.Enter
                sbInfo.Text = ""
                If Not btnFindC003.Enabled Or txtC003.Text.Trim = "" Then : Exit Sub : End If
                Dim dt As DataTable
                Dim strSQL As String

                strSQL = "select c002,c004 from tbl017 where c003='H02' and c005='1' and c002='" & txtC003.Text.Trim.Replace("'", "''") & "'"

                dt = New DataTable
                fSysSet.gExecuteDT(strSQL, dt)
                If dt.Rows.Count > 0 Then
                    txtC003.Text = dt.Rows(0).Item("c002")        '供應商編號
                    txtC003Name.Text = dt.Rows(0).Item("c004") '供應商名稱
                    txtC004.Focus()
                Else
                    txtC003.SelectionStart = 0                                      ' 選取的起始點
                    txtC003.SelectionLength = txtC003.Text.Length
                    sbInfo.Text = "供應商編號[" & txtC003.Text.Trim & "]不存在!"
                End If
                dt = Nothing
        End Select
    End Sub
    ''' <summary>
    ''' Enter moves focus C005 to C006 to C007 to C008, but only when the current box is not empty.
    ''' </summary>
    Private Sub txtC005_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC007.KeyDown, txtC006.KeyDown, txtC005.KeyDown, txtC008.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                '如為Enter跳下一個欄位
                If sender.Text.Trim = "" Then : Exit Sub : End If
                Dim strTmp As String = sender.name.ToString.Trim
                If strTmp = "txtC005" Then
                    txtC006.Focus()
                ElseIf strTmp = "txtC006" Then
                    txtC007.Focus()
                ElseIf strTmp = "txtC007" Then
                    txtC008.Focus()
                ElseIf strTmp = "txtC008" Then
                    ' On the last field, a save starts only when the quantity is positive.
                    If Val(txtC008.Text) > 0.0 Then
                        ' The form is in add-new or modify mode when sbNote shows the caption of
                        ' tlAddNew or tlModify. In any other mode Enter on C008 does nothing.
                        If (sbNote.Text.Trim = tlAddNew.Text.Trim) Or (sbNote.Text.Trim = tlModify.Text.Trim) Then
                            Call tlSave_Click(sender, e)
                        End If
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Only digits and Backspace are accepted as typed keys. Any other character is replaced with
    ''' the null character, so it does not appear.
    ''' </summary>
    Private Sub txtC008_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtC008.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back
            Case Else
                e.KeyChar = ControlChars.NullChar
        End Select
    End Sub

    Private Sub txtC002_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtC004.Leave, txtC005.Leave, txtC006.Leave, txtC008.Leave, nUpAuto.Leave, txtC007.Leave, txtC003.Leave, txtC002.Leave
        '恢復離開的顏色
        sender.backcolor = sysPublic.clsPublic.gColor.LostColor
    End Sub
    ''' <summary>
    ''' Opens a search dialog listing v_t38 rows whose SN contains the typed text. The columns are
    ''' aliased with the form's label captions, so the dialog headers match the form.
    ''' </summary>
    Private Sub btnFindC002_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindC002.Click
        Try
            sbInfo.Text = ""
            Dim strSQL As String = "select c002 N'" & lblC002.Text.Trim & "',c003_no N'" & lblC003.Text.Trim _
                                   & "',c003_name N'" & lblC003Name.Text.Trim _
                                   & "',c004_no N'" & lblC004.Text.Trim _
                                   & "',c005 N'" & lblC005.Text.Trim _
                                   & "',c006 N'" & lblC006.Text.Trim _
                                   & "',c007 N'" & lblC007.Text.Trim _
                                   & "',c008 N'" & lblC008.Text.Trim _
                                   & "' from v_t38" & " where c002 like '%" & txtC002.Text.Trim.Replace("'", "''") & "%' order by c002"
            '調查
            Dim FCUS As sysPublic.clsPublic.DataQueryItems
            FCUS = fSysSet.gShowFormsSearchData(strSQL, 0, 800, 438)
            If FCUS.DlgResult = Windows.Forms.DialogResult.OK Then
                ' The ReturnValues indexes follow the column order of the select: 0 is the SN and
                ' 7 is the quantity.
                txtC002.Text = FCUS.ReturnValues(0).Trim  'SN
                txtC003.Text = FCUS.ReturnValues(1).Trim  '供應商編號
                txtC003Name.Text = FCUS.ReturnValues(2).Trim  '供應商名稱
                txtC004.Text = FCUS.ReturnValues(3).Trim '料號
                txtC005.Text = FCUS.ReturnValues(4).Trim
                txtC006.Text = FCUS.ReturnValues(5).Trim
                txtC007.Text = FCUS.ReturnValues(6).Trim
                txtC008.Text = FCUS.ReturnValues(7).Trim
                fSetFindSNToolBar()
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub

    ''' <summary>
    ''' Supplier search dialog with the same tbl017 filter as the Enter handler, matching any code
    ''' that contains the typed text.
    ''' </summary>
    Private Sub btnFindC003_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindC003.Click
        Try
            sbInfo.Text = ""
            Dim strSQL As String
            strSQL = "select c002 N'" & lblC003.Text.Trim & "',c004 N'" & lblC003Name.Text.Trim _
                     & "' from tbl017 where c003='H02' and c005='1' and c002 like '%" & txtC003.Text.Trim.Replace("'", "''") & "%' order by c002"
            Dim FCUS As sysPublic.clsPublic.DataQueryItems
            FCUS = fSysSet.gShowFormsSearchData(strSQL, 0, 532, 438)
            If FCUS.DlgResult = Windows.Forms.DialogResult.OK Then
                txtC003.Text = FCUS.ReturnValues(0).Trim
                txtC003Name.Text = FCUS.ReturnValues(1).Trim
                txtC004.Focus()
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub

    Private Sub btnFindC004_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindC004.Click
        ' The result of gFindPN always replaces txtC004, whatever that call returns.
        txtC004.Text = fSysLoad.gFindPN(txtC004.Text.Trim)
        txtC005.Focus()
    End Sub

    ''' <summary>
    ''' The repeat count can only be edited while auto-repeat is checked.
    ''' </summary>
    Private Sub chkAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAuto.CheckedChanged
        nUpAuto.Enabled = chkAuto.Checked
    End Sub

    Private Sub F001_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each text box is passed to gSetFindButtonSizeLocation together with the find button that
        ' belongs to it.
        fSysSet.gSetFindButtonSizeLocation(txtC002, btnFindC002)
        fSysSet.gSetFindButtonSizeLocation(txtC003, btnFindC003)
        fSysSet.gSetFindButtonSizeLocation(txtC004, btnFindC004)
    End Sub
End Class
