' Maintains the barcode ranges recorded against one work order: the user picks a work order in a
' lookup dialog, its header fields and saved ranges are loaded into the list, and start/end codes
' with a quantity can then be added or deleted. A save runs in order: validation in fBlnSaveData,
' the stored procedure call in fSaveData, then fAddlstItems appends the row locally. Selecting a
' list row copies its values into the input boxes and stores its index in lstResult.Tag. The
' delete overrides then use those boxes and that index to remove the row in the database and in
' the list.
Option Explicit On
Imports System.Data.SqlClient

Public Class G002
    Inherits sysPublic.frmBaseForm
    Private fSysSet As New sysPublic.clsPublic

#Region "私用function/sub"

    ''' <summary>
    ''' Numbers the new row as the current count plus one (3 rows gives "4"), then fills its columns
    ''' in the order start code, end code, length, quantity; lstResult_SelectedIndexChanged reads
    ''' SubItems 1 to 4 in this same order.
    ''' </summary>
    Private Sub fAddlstItems() '新增掃描資料
        With lstResult
            Dim intC002cnt As Integer = .Items.Count
            .Items.Add((intC002cnt + 1).ToString, 2)
            With .Items(intC002cnt).SubItems
                .Add(txtSC003.Text.Trim)
                .Add(txtSC004.Text.Trim)
                .Add(txtSC005.Text)   '長度
                .Add(nupSC006.Value)   '數量
            End With
        End With
    End Sub

    Private Sub fClearList() '清除條碼輸入資料
        txtSC003.Text = ""
        txtSC004.Text = ""
        txtSC005.Text = ""
        ' Quantity resets to 1 rather than 0, so the next entry starts with a usable default.
        nupSC006.Value = 1
    End Sub

    Private Sub fLoadListData() '載入明細資料
        Dim strSql As String
        Dim dt As New DataTable
        strSql = "select c003,c004,c005,c006 from v_t40 where c002_wono='" & txtC002.Text.Trim.Replace("'", "''") & "'"
        Try
            With lstResult
                ' The list is cleared before the query runs, so if the query fails the list stays
                ' empty and the error shows in the status bar.
                .Items.Clear()
                fSysSet.gExecuteDT(strSql, dt)
                For ii As Integer = 0 To dt.Rows.Count - 1
                    ' Rows are numbered from 1 and use the same column layout as fAddlstItems, so
                    ' loaded rows and newly added rows look the same.
                    .Items.Add((ii + 1).ToString, 2)
                    With .Items(ii).SubItems
                        .Add(dt.Rows(ii)("c003"))
                        .Add(dt.Rows(ii)("c004"))
                        .Add(dt.Rows(ii)("c005"))   '長度
                        .Add(dt.Rows(ii)("c006"))   '數量
                    End With
                Next ii
            End With
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        Finally
            dt = Nothing
        End Try
    End Sub

    Private Function fBlnSaveData() As Boolean
        sbInfo.Text = ""
        ' Checks run in a fixed order and the first failure stops the save. The message is built
        ' from the label caption, and focus moves to the field to correct.
        If "" = txtC002.Text.Trim Then
            sbInfo.Text = "請確定" & lblC002.Text.Trim & "!"
            txtC002.Focus()
            Return False
        End If

        If "" = txtSC003.Text.Trim Then
            sbInfo.Text = "請輸入" & lblSC003.Text.Trim & "!"
            txtSC003.Focus()
            Return False
        End If

        If "" = txtSC004.Text.Trim Then
            sbInfo.Text = "請輸入" & lblSC004.Text.Trim & "!"
            txtSC004.Focus()
            Return False
        End If

        ' Val gives 0 for empty or non-numeric text such as "" or "abc". The length box is filled
        ' by the Leave handler from the codes, so focus goes back to the start code.
        If Val(txtSC005.Text) = 0 Then
            sbInfo.Text = "請確定" & lblSC005.Text.Trim & "!"
            txtSC003.Focus()
            Return False
        End If

        ' This is a text comparison, not a numeric one. Together with the equal-length check
        ' below, same-length codes such as "A001" and "A010" compare in their natural order and
        ' pass.
        If txtSC003.Text.Trim > txtSC004.Text.Trim Then
            sbInfo.Text = lblSC003.Text.Trim & "不能大於" & lblSC004.Text.Trim & "!"
            txtSC003.Focus()
            Return False
        End If

        If txtSC003.Text.Trim.Length <> txtSC004.Text.Trim.Length Then
            sbInfo.Text = lblSC003.Text.Trim & "與" & lblSC004.Text.Trim & "長度不同!"
            txtSC003.Focus()
            Return False
        End If

        Return True
    End Function

    Private Function fSaveData() As Boolean
        Dim ssqlConnetStr As New SqlConnection(sysPublic.clsPublic.gStrConn.StrCnn)
        Dim sscmdSave As New SqlClient.SqlCommand
        Dim blnSave As Boolean
        Try
            ssqlConnetStr.Open()
            With sscmdSave
                .CommandText = "usp_InsertTbl040"
                .CommandType = CommandType.StoredProcedure
                .Connection = ssqlConnetStr
                .Parameters.Clear()
                .Parameters.Add("@c002", SqlDbType.NVarChar, 30).Value = txtC002.Text.Trim
                .Parameters.Add("@c003", SqlDbType.NVarChar, 50).Value = txtSC003.Text.Trim
                .Parameters.Add("@c004", SqlDbType.NVarChar, 50).Value = txtSC004.Text.Trim
                .Parameters.Add("@c005", SqlDbType.Int).Value = Val(txtSC005.Text)
                .Parameters.Add("@c006", SqlDbType.Int).Value = nupSC006.Value
                ' The logged-in user's ID is passed with each inserted range.
                .Parameters.Add("@c007", SqlDbType.Int).Value = sysPublic.clsPublic.gUserLoginInfo.UserID
                Dim Reply As SqlParameter = .Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
                Reply.Direction = ParameterDirection.Output
                .ExecuteNonQuery()
                sbInfo.Text = Reply.Value.ToString.Trim
                ssqlConnetStr.Close()
                ssqlConnetStr = Nothing
                ' Only a reply of exactly "OK" counts as success; any other reply text stays in
                ' the status bar as the message.
                blnSave = IIf(sbInfo.Text.Trim = "OK", True, False)
            End With
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            ' The connection is set to Nothing after a normal close, so this check skips a second
            ' Close if an error comes later.
            If ssqlConnetStr IsNot Nothing Then ssqlConnetStr.Close()
            blnSave = False
        End Try
        Return blnSave
    End Function

    Protected Overrides Function fBaseDeleteData() As Boolean '資料刪除
        Dim ssqlConnetStr As New SqlConnection(sysPublic.clsPublic.gStrConn.StrCnn)
        Dim sscmdStr As New SqlClient.SqlCommand("usp_DeleteTbl040", ssqlConnetStr)
        Dim blnDeleteData As Boolean
        Try
            ssqlConnetStr.Open()
            With sscmdStr
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                ' Deletes by work order plus start and end code, taken from the text boxes that
                ' selecting a list row filled in.
                .Parameters.Add("@c002", SqlDbType.NVarChar, 30).Value = txtC002.Text.Trim
                .Parameters.Add("@c003", SqlDbType.NVarChar, 50).Value = txtSC003.Text.Trim
                .Parameters.Add("@c004", SqlDbType.NVarChar, 50).Value = txtSC004.Text.Trim
                Dim Reply As SqlParameter = .Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
                Reply.Direction = ParameterDirection.Output
                .ExecuteNonQuery()
                sbInfo.Text = Reply.Value.ToString.Trim
                ssqlConnetStr.Close()
                ssqlConnetStr = Nothing
                blnDeleteData = IIf(sbInfo.Text.Trim = "OK", True, False)
            End With
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            If ssqlConnetStr IsNot Nothing Then ssqlConnetStr.Close()
            blnDeleteData = False
        End Try
        Return blnDeleteData
    End Function

    Protected Overrides Sub fBaseDeleteDataUpdateFormItems() '刪除資料後，顯示項目處理
        fClearList()
        ' lstResult.Tag holds the index of the last selected row as text. Rows after it are
        ' renumbered: deleting index 2 out of 5 gives the former rows "4" and "5" the numbers "3"
        ' and "4".
        lstResult.Items.RemoveAt(Val(lstResult.Tag))
        For ii As Integer = Val(lstResult.Tag) To lstResult.Items.Count - 1
            lstResult.Items(ii).SubItems(0).Text = ii + 1    '重新設定序號
        Next
        ' Delete stays off until another row is selected.
        tlDel.Enabled = False
    End Sub

    Protected Overrides Sub fBaseClearItems() '清除顯示資料/變數
        txtC002.Text = ""
        txtC003.Text = ""
        txtC003Name.Text = ""
        txtC005.Text = ""
        txtC006.Text = ""
        txtC009.Text = ""
        fClearList()
        lstResult.Items.Clear()
    End Sub

    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        ' Rows are only added through Save after a work order lookup, so the base form's Add New
        ' is turned off.
        tlAddNew.Enabled = False
        tlSearch.Enabled = True
    End Sub

    Protected Overrides Sub fBasetlSearchClick()
        MyBase.fBasetlSearchClick()
        txtC002.Focus()
    End Sub

    Protected Overrides Sub tlSave_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If fBlnSaveData() = False Then Exit Sub
        ' Save is disabled during the database call so a second click cannot send a duplicate
        ' insert. It is re-enabled whether or not the save worked.
        tlSave.Enabled = False
        If fSaveData() = True Then
            ' The row is appended locally only when the procedure replies "OK", instead of
            ' reloading the whole list.
            fAddlstItems()   '新增列表資料
            fClearList()
            tlDel.Enabled = False
            txtSC003.Focus()
        End If
        tlSave.Enabled = True
    End Sub

    Protected Overrides Sub tlExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub txtC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Enter, _
    txtSC003.Enter, txtSC004.Enter, nupSC006.Enter
        Try
            ' The members are late-bound on sender, so the same handler serves the text boxes and
            ' the numeric box. The empty Catch ignores a control that lacks one of these members,
            ' and since BackColor is set first, its colour still changes. Selecting all the text
            ' lets the next entry overwrite it.
            sender.backcolor = sysPublic.clsPublic.gColor.GotColor
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtC002_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC002.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                ' F3 opens the same lookup as the find button, but only while that button is
                ' enabled.
                If btnFindC002.Enabled Then
                    btnFindC002_Click(sender, e)
                End If
        End Select
    End Sub

    Private Sub txtSC003_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSC003.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter moves focus from start code to end code only when a code was entered, so a
                ' scanned value followed by Enter advances the cursor.
                If txtSC003.Text.Trim <> "" Then
                    txtSC004.Focus()
                End If
        End Select
    End Sub

    Private Sub txtSC004_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSC004.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If txtSC004.Text.Trim <> "" Then
                    nupSC006.Focus()
                End If
        End Select
    End Sub

    Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Leave, _
    txtSC003.Leave, txtSC004.Leave, nupSC006.Leave
        sender.backcolor = sysPublic.clsPublic.gColor.LostColor
        Select Case sender.name
            ' Leaving either code box sets the length to that code's trimmed length, e.g.
            ' "AB00123" gives 7. Whichever box is left last decides the value, and validation then
            ' requires both codes to have the same length.
            Case "txtSC003", "txtSC004"
                If sender.text.ToString.Trim <> "" Then
                    txtSC005.Text = sender.text.ToString.Trim.Length
                End If
        End Select

    End Sub

    '開啟查詢視窗
    Private Sub btnFindC002_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindC002.Click
        Dim R As sysPublic.clsPublic.DataQueryItems
        Dim strSql As String
        Try
            sbInfo.Text = ""
            ' The label captions are used as column aliases so the lookup dialog's headers match
            ' the form. The LIKE '%text%' filter matches any part of the work order, and empty
            ' text lists all work orders.
            strSql = "select c002 N'" & lblC002.Text.Trim & _
                "',c003_no N'" & lblC003.Text.Trim & _
                "',c003_name N'" & lblC003Name.Text.Trim & _
                "',c005_name N'" & lblC005.Text.Trim & _
                "',c006_no N'" & lblC006.Text.Trim & _
                "',c009 N'" & lblC009.Text.Trim & _
                "' from v_t39 where c002 like '%" & txtC002.Text.Trim.Replace("'", "''") & "%' order by c002"
            R = fSysSet.gShowFormsSearchData(strSql, 0, 800, 438)
            If R.DlgResult = Windows.Forms.DialogResult.OK Then
                ' ReturnValues follows the select column order: work order, c003_no, c003_name,
                ' c005_name, c006_no, c009.
                txtC002.Text = R.ReturnValues(0).Trim
                txtC003.Text = R.ReturnValues(1).Trim
                txtC003Name.Text = R.ReturnValues(2).Trim
                txtC005.Text = R.ReturnValues(3).Trim
                txtC006.Text = R.ReturnValues(4)
                txtC009.Text = R.ReturnValues(5)
                ' Save becomes available only once a work order has been chosen. The inputs are
                ' then cleared and that order's saved ranges loaded.
                tlSave.Enabled = True
                fClearList()
                fLoadListData()
                txtSC003.Focus()
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub

    Private Sub lstResult_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstResult.SelectedIndexChanged
        If lstResult.Items.Count = 0 Then Exit Sub
        Dim ListItem As ListViewItem
        Dim ListItemCollect As ListView.SelectedListViewItemCollection
        Try
            ListItem = New ListViewItem
            ListItemCollect = lstResult.SelectedItems
            ' If several rows are selected, the loop leaves the values of the last one. The
            ' quantity text is converted implicitly, and any conversion error is swallowed by the
            ' empty Catch.
            For Each ListItem In ListItemCollect
                txtSC003.Tag = ListItem.SubItems(1).Text
                txtSC004.Tag = ListItem.SubItems(2).Text
                txtSC003.Text = ListItem.SubItems(1).Text.Trim
                txtSC004.Text = ListItem.SubItems(2).Text.Trim
                txtSC005.Text = ListItem.SubItems(3).Text.Trim
                nupSC006.Value = ListItem.SubItems(4).Text
                ' The row index is kept as text in lstResult.Tag for
                ' fBaseDeleteDataUpdateFormItems to remove and renumber from.
                lstResult.Tag = ListItem.Index.ToString
            Next
            tlDel.Enabled = True
        Catch ex As Exception
        End Try
    End Sub

    '載入設定
    Private Sub G002_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Places the find button relative to the work order box when the form loads.
        fSysSet.gSetFindButtonSizeLocation(txtC002, btnFindC002)
    End Sub
#End Region

End Class
