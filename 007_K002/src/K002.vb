' Records which cartons go onto a shipment order, checking each one against the database before it
' is saved. The user first picks an order through the search dialog, which fills the order fields,
' reloads the cartons already recorded into lstResult and puts their total quantity in txtC005Qty.
' Pressing Enter on a carton number checks it through fn_ShipPkgList and lists its barcodes.
' Pressing Enter on the pallet box checks everything again and runs usp_InsertTbl046. Only when
' the procedure answers "OK" is the carton appended to the list and its quantity added to the
' running total.
Imports sysPublic
Imports System.Data.SqlClient
Imports System.Threading
Public Class K002
    ''' <summary>
    ''' Shared helper instance behind the queries, the search dialog, the Excel export and the find
    ''' button layout.
    ''' </summary>
    Dim fSysSet As New clsPublic
    Dim fThread As Thread
    ''' <summary>
    ''' 新增出貨箱號資料
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub fAddlstItems()
        ' Appends the carton just saved, numbered one past the current row count, so three
        ' existing rows give row "4". It relies on txtPkgQty still holding the barcode count from
        ' the last successful check.
        With lstResult
            Dim intListItems As Int32 = .Items.Count
            .Items.Add((intListItems + 1).ToString, 2)
            With .Items(intListItems).SubItems
                .Add(txtPkgNo.Text.Trim)
                .Add(txtPkgQty.Text)
                .Add(txtPallet.Text.Trim)
            End With
        End With
    End Sub
    ''' <summary>
    ''' 顯示出貨單資訊
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub fAddShipList()
        ' Rebuilds lstResult from the view for the current order number. Apostrophes are doubled
        ' so that the typed text stays inside the SQL literal.
        Dim strSql As String = "select * from V_T46PkgCount where c002_shipno=N'" & txtC002.Text.Trim.Replace("'", "''") & "'"
        Dim dt As New DataTable
        Try
            fSysSet.gExecuteDT(strSql, dt)
            lstResult.Items.Clear()
            ' The Tag serves as an accumulator and is reset to 0, so totals from a previously
            ' chosen order are not carried over.
            txtC005Qty.Tag = 0
            For i As Integer = 0 To dt.Rows.Count - 1
                With lstResult
                    .Items.Add((i + 1).ToString, 2)
                    With .Items(i).SubItems
                        .Add(dt.Rows(i).Item("c003"))
                        .Add(dt.Rows(i).Item("c003count"))
                        .Add(dt.Rows(i).Item("c004"))
                    End With
                    ' Appending "" turns a DBNull count into an empty string, which Val reads as
                    ' 0. For example, rows with counts 12 and 8 leave the Tag at 20.
                    txtC005Qty.Tag = Val(txtC005Qty.Tag) + Val(dt.Rows(i).Item("c003count") & "")
                End With
            Next
            ' This total is the starting figure that fBaseBlnSaveData checks against the order
            ' limit and that txtPallet_KeyDown later increases.
            txtC005Qty.Text = txtC005Qty.Tag
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            ' Clearing the order number on a failed load makes every later check and save stop at
            ' the empty-order test.
            txtC002.Text = ""
        End Try
    End Sub
    ''' <summary>
    ''' 檢查出貨箱號
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function fExistsPkgInfo() As Boolean
        ' Each row returned for the carton is one barcode, so the number of rows becomes the
        ' carton quantity.
        Dim strSql As String = "select * from dbo.fn_ShipPkgList(N'" & txtPkgNo.Text.Trim.Replace("'", "''") & "') order by Barcode"
        Dim dt As New DataTable
        Try
            sbInfo.Text = ""
            If txtC002.Text.Trim = "" Then
                sbInfo.Text = "請輸入" & lblC002.Text & "!"
                txtC002.Focus()
                Return False
            End If
            ' txtC004 is filled only by choosing an order in the search dialog. A typed order
            ' number that was never picked therefore fails here.
            If txtC004.Text.Trim = "" Then
                sbInfo.Text = "請確認出貨單機種資料!"
                txtC002.Focus()
                Return False
            End If
            fSysSet.gExecuteDT(strSql, dt)
            If dt.Rows.Count = 0 Then
                sbInfo.Text = "資料錯誤!"
                Return False
            End If
            ' Only the first row's Result column is read. Any value other than "OK" is shown as it
            ' stands in the status bar.
            If dt.Rows(0).Item("Result") <> "OK" Then
                sbInfo.Text = dt.Rows(0).Item("Result")
                Return False
            End If
            If txtC004.Text.Trim <> dt.Rows(0).Item("ModelNo") Then
                sbInfo.Text = "機種資料不同!"
                Return False
            End If
            ' For example, 24 returned rows give a carton quantity of 24, and 24 barcodes are
            ' listed.
            txtPkgQty.Text = dt.Rows.Count
            txtPkgWo.Text = dt.Rows(0).Item("WoNo")
            txtPkgModel.Text = dt.Rows(0).Item("ModelNo")
            lstBoxList.Items.Clear()
            For i As Integer = 0 To dt.Rows.Count - 1
                lstBoxList.Items.Add(dt.Rows(i).Item("Barcode"))
            Next
            Return True
        Catch ex As Exception
            sbInfo.Text = ex.Message
        Finally
            dt = Nothing
        End Try
        ' This return is reached only after the Catch has run, because every other path returns
        ' inside the Try.
        Return False
    End Function
    ''' <summary>
    ''' 檢查資料
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function fBaseBlnSaveData() As Boolean
        ' The checks run in a fixed order: required fields first, then a fresh carton check, then
        ' the quantity limit. Each failure moves focus to the field to correct.
        If "" = txtC002.Text.Trim Then
            sbInfo.Text = "請輸入" & lblC002.Text.Trim & "!"
            txtC002.Focus()
            Return False
        End If
        If "" = txtPkgNo.Text.Trim Then
            sbInfo.Text = "請輸入" & lblPkgNo.Text.Trim & "!"
            txtPkgNo.Focus()
            Return False
        End If
        If "" = txtPallet.Text.Trim Then
            sbInfo.Text = "請輸入" & lblPallet.Text.Trim & "!"
            txtPallet.Focus()
            Return False
        End If
        ' The carton is checked again, so one whose number was edited after its Enter is not
        ' saved unchecked.
        Call fClearListItems()
        If Not fExistsPkgInfo() Then
            txtPkgNo.Focus()
            Return False
        End If
        ' Empty boxes count as 0 through Val. With a limit of 100 and 90 already packed, a
        ' 12-barcode carton gives 102 and is refused, while one of exactly 10 reaches 100 and
        ' passes.
        If Val(txtPkgQty.Text) + Val(txtC005Qty.Text) > Val(txtC005.Text) Then
            sbInfo.Text = lblC005.Text & "不能大於[" & txtC005.Text & "]!"
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' 儲存資料
    ''' </summary>
    ''' <param name="blnAddNew"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function fBaseSaveData(ByVal blnAddNew As Boolean) As Boolean
        ' The order number, carton number, pallet number and user ID are passed to the stored
        ' procedure. Success is decided only by the output @RETURN text trimmed to "OK", and any
        ' other text stays in the status bar as the message.
        Dim SqlConn As New SqlConnection(clsPublic.gStrConn.StrCnn)
        Dim SqlCmd As New SqlCommand
        Try
            SqlConn.Open()
            SqlCmd.CommandText = "usp_InsertTbl046"
            SqlCmd.CommandType = CommandType.StoredProcedure
            SqlCmd.Connection = SqlConn
            SqlCmd.Parameters.Clear()
            SqlCmd.Parameters.Add("@c002", SqlDbType.NVarChar, 50).Value = txtC002.Text.Trim
            SqlCmd.Parameters.Add("@c003", SqlDbType.NVarChar, 50).Value = txtPkgNo.Text.Trim
            SqlCmd.Parameters.Add("@c004", SqlDbType.NVarChar, 50).Value = txtPallet.Text.Trim
            SqlCmd.Parameters.Add("@c005", SqlDbType.Int).Value = clsPublic.gUserLoginInfo.UserID
            Dim param As SqlParameter = SqlCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            param.Direction = ParameterDirection.Output
            SqlCmd.ExecuteNonQuery()
            sbInfo.Text = param.Value.ToString.Trim
            SqlConn.Close()
            ' After a normal close the reference is cleared, so Finally skips Dispose. If an
            ' exception occurs, the connection is still set and Finally disposes it.
            SqlConn = Nothing
            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            Return False
        Finally
            SqlCmd.Dispose()
            If SqlConn IsNot Nothing Then
                SqlConn.Dispose()
            End If
        End Try
    End Function
    ''' <summary>
    ''' 清除資料
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub fBaseClearItems()
        ' Resets the order fields, the carton and pallet inputs and both lists. The Tags of
        ' txtC002 and txtC005Qty are left unchanged.
        txtC002.Text = ""
        txtC004.Text = ""
        txtC004Customer.Text = ""
        txtC005.Text = ""
        txtC005Qty.Text = ""
        txtC006.Text = ""
        txtC008.Text = ""
        txtC008Name.Text = ""
        txtPkgNo.Text = ""
        txtPallet.Text = ""
        fClearListItems()
        lstResult.Items.Clear()
    End Sub
    ''' <summary>
    ''' 清除出箱內容
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub fClearListItems()
        ' Clears only the carton details. It runs before every carton check, so a failed check
        ' never shows the count or barcodes of an earlier carton.
        txtPkgQty.Text = ""
        txtPkgWo.Text = ""
        txtPkgModel.Text = ""
        lstBoxList.Items.Clear()
    End Sub
    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        tlAddNew.Enabled = False
        tlExport.Enabled = True
    End Sub
    Protected Overrides Sub fBasetlExportClick()
        ' With no rows there is nothing to export, so the click does nothing.
        If lstResult.Items.Count = 0 Then
            Exit Sub
        End If
        fSysSet.gExportDataListViewToExcel(lstResult, 0, True)
    End Sub
    Protected Overrides Sub tlExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' One handler serves all three input boxes. It highlights the box and selects its text so that
    ''' the next scan replaces it, and any error is ignored.
    ''' </summary>
    Private Sub txtC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPkgNo.Enter, txtC002.Enter, txtPallet.Enter
        Try
            sender.backcolor = clsPublic.gColor.GotColor
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtC002_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC002.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                If btnFindC002.Enabled Then
                    ' F3 opens the same order search as the button, but only while that button is
                    ' enabled.
                    btnFindC002_Click(sender, e)
                End If
        End Select
    End Sub
    Private Sub txtPkgNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPkgNo.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                sbInfo.Text = ""
                ' A blank Enter is ignored and leaves the current carton details in place.
                If txtPkgNo.Text.Trim = "" Then
                    Exit Sub
                End If
                Call fClearListItems()
                ' A passing carton moves focus to the pallet box. A failing one keeps focus and
                ' selects the text so that a rescan overwrites it.
                If fExistsPkgInfo() Then
                    txtPallet.Focus()
                Else
                    sender.SelectionStart = 0
                    sender.SelectionLength = sender.Text.Length
                End If
        End Select
    End Sub
    Private Sub txtPallet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPallet.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                sbInfo.Text = ""
                If Not fBaseBlnSaveData() Then
                    Exit Sub
                End If
                If fBaseSaveData(True) Then
                    ' The running total is increased locally rather than reloaded from the view.
                    ' For example, 80 plus a 12-barcode carton gives 92.
                    txtC005Qty.Text = Val(txtC005Qty.Text) + Val(txtPkgQty.Text)
                    fAddlstItems()
                    txtPkgNo.Focus()
                Else
                    sender.SelectionStart = 0
                    sender.SelectionLength = sender.Text.Length
                End If
        End Select
    End Sub
    Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPkgNo.Leave, txtC002.Leave, txtPallet.Leave
        sender.backcolor = clsPublic.gColor.LostColor
    End Sub
    Private Sub btnFindC002_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindC002.Click
        Try
            sbInfo.Text = ""
            ' The label captions are used as column aliases so that the dialog headings match the
            ' form. ReturnValues 0 to 7 follow the order of this select list.
            Dim strSql As String = "select c001,c002 N'" & lblC002.Text.Trim & "',c004_no N'" & lblC004.Text.Trim _
                                    & "',c004_cusno N'" & lblC004Customer.Text.Trim _
                                    & "',c005 N'" & lblC005.Text.Trim _
                                    & "',c006 N'" & lblC006.Text.Trim _
                                    & "',c008_no N'" & lblC008.Text.Trim _
                                    & "',c008_name N'" & lblC008Name.Text.Trim _
                                    & "' from v_t45 where c002 like N'%" & txtC002.Text.Trim.Replace("'", "''") & "%' order by c002"
            Dim sysData As clsPublic.DataQueryItems = fSysSet.gShowFormsSearchData(strSql, 1, 800, 438)
            If sysData.DlgResult = DialogResult.OK Then
                ' The Tag keeps c001, which is not read anywhere else in this form.
                txtC002.Tag = sysData.ReturnValues(0)
                txtC002.Text = sysData.ReturnValues(1)
                txtC004.Text = sysData.ReturnValues(2).Trim
                txtC004Customer.Text = sysData.ReturnValues(3).Trim
                txtC005.Text = sysData.ReturnValues(4)
                txtC006.Text = sysData.ReturnValues(5)
                txtC008.Text = sysData.ReturnValues(6)
                txtC008Name.Text = sysData.ReturnValues(7)
                ' After an order is chosen, its recorded cartons and total are loaded before focus
                ' moves to carton entry.
                fAddShipList()
                txtPkgNo.Focus()
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub
    Private Sub K002_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On load, the find button is placed relative to the order number box.
        Call fSysSet.gSetFindButtonSizeLocation(txtC002, btnFindC002)
    End Sub

End Class
