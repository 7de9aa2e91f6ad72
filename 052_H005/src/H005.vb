''' <summary>
''' A form on the shared base form lists rows from v_t50 whose c005 is '1', lets the user fill the
''' line box (txtC004) and the item box (txtC002, with its model in txtC002Model), then checks them
''' with the database function fn_ChkUpLoad before opening H005UpLoad. Both the Up button and a
''' double-click on lstUpLoad lead to btnUp_Click, which validates the boxes. It then calls
''' fShowUpLoadData, which reads the function's Result and calls fShowUpLoad to show the dialog
''' modally. txtC002Model.Tag is shared state: it carries a work-order value, from the
''' double-clicked row or from the function's WoNo column, into the dialog's txtC003 when the result
''' is UPLOADING. The F3 key and the search buttons fill the boxes from lookup dialogs, and choosing
''' an item also reloads lstResult from v_t29.
''' </summary>
Public Class H005
    Inherits sysPublic.frmBaseForm
    ''' <summary>
    ''' Single helper instance used for every query, lookup dialog and error popup on this form.
    ''' </summary>
    Dim fSysSet As New sysPublic.clsPublic

    ''' <summary>
    ''' 加載時未上料工單
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub fLoadUpLoadItems()
        ' A null c005 counts as '0', so only rows with c005 equal to '1' are listed, sorted by
        ' c002_no and then c004_no.
        Dim mStrSql As String = "select c001,c002_no,c002_modelno,c003_wono,c004,c004_no from v_t50 " & _
                                "where isnull(c005,'0')='1' order by c002_no,c004_no"
        Dim mDTbl As New DataTable
        Try
            lstUpLoad.Items.Clear()
            fSysSet.gExecuteDT(mStrSql, mDTbl)
            ' On an empty result the list stays cleared and the progress bar is left as it was.
            If mDTbl.Rows.Count = 0 Then
                Exit Sub
            End If
            Me.sbPro.Maximum = mDTbl.Rows.Count
            Me.sbPro.Minimum = 0
            For i As Integer = 0 To mDTbl.Rows.Count - 1
                With lstUpLoad
                    ' Items(i) is valid because the list was cleared first, so the i-th added row
                    ' has index i. The subitem order is 1 c002_no, 2 c003_wono, 3 c004_no, 4 c001,
                    ' 5 c004, 6 c002_modelno, and lstUpLoad_DoubleClick reads indices 1, 2, 3 and
                    ' 6, so reordering these lines breaks it.
                    .Items.Add((i + 1).ToString, 2)
                    .Items(i).SubItems.Add(mDTbl.Rows(i)("c002_no"))
                    .Items(i).SubItems.Add(mDTbl.Rows(i)("c003_wono"))
                    .Items(i).SubItems.Add(mDTbl.Rows(i)("c004_no"))
                    .Items(i).SubItems.Add(mDTbl.Rows(i)("c001"))
                    .Items(i).SubItems.Add(mDTbl.Rows(i)("c004"))
                    .Items(i).SubItems.Add(mDTbl.Rows(i)("c002_modelno"))
                End With
                ' The bar steps once per row and reaches Maximum on the last row; for example, 5
                ' rows give values 1 through 5, and it is then reset to 0.
                sbPro.Value = sbPro.Value + 1
            Next
            sbPro.Value = 0
        Catch ex As Exception
            ' Resetting here keeps a failure partway through the loop from leaving the bar half
            ' filled.
            sbPro.Value = 0
            fSysSet.gFormShowError(ex.Message.ToString.Trim)
        Finally
            mDTbl = Nothing
        End Try
    End Sub

    Private Sub fLoadLstResultItems()
        ' This uses an exact match on the trimmed txtC002 rather than LIKE. Single quotes are
        ' doubled, so A'B is sent as A''B inside the literal.
        Dim mStrSql As String = "select c003,c004_no from v_t29 where c002_no=N'" & Me.txtC002.Text.Trim.Replace("'", "''") & "' order by c003,c004_no"
        Dim mDTbl As New DataTable
        Try
            lstResult.Items.Clear()
            fSysSet.gExecuteDT(mStrSql, mDTbl)
            If mDTbl.Rows.Count = 0 Then
                Exit Sub
            End If
            Me.sbPro.Maximum = mDTbl.Rows.Count
            Me.sbPro.Minimum = 0
            For i As Integer = 0 To mDTbl.Rows.Count - 1
                With lstResult
                    .Items.Add((i + 1).ToString, 2)
                    .Items(i).SubItems.Add(mDTbl.Rows(i)("c003"))
                    .Items(i).SubItems.Add(mDTbl.Rows(i)("c004_no"))
                End With
                sbPro.Value = sbPro.Value + 1
            Next
            sbPro.Value = 0
        Catch ex As Exception
            sbPro.Value = 0
            fSysSet.gFormShowError(ex.Message.ToString.Trim)
        End Try
    End Sub
    ''' <summary>
    ''' 掃描數據資料
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub fShowUpLoadData()
        ' Both boxes are trimmed and quote-doubled before being passed to fn_ChkUpLoad, and only
        ' the first returned row is read.
        Dim mStrSql As String = "select * from dbo.fn_ChkUpLoad(N'" & Me.txtC002.Text.Trim.Replace("'", "''") & "',N'" & Me.txtC004.Text.Trim.Replace("'", "''") & "')"
        Dim mDTbl As New DataTable
        Try
            fSysSet.gExecuteDT(mStrSql, mDTbl)
            If mDTbl.Rows.Count = 0 Then
                Exit Sub
            End If
            ' ToUpper makes the match case-insensitive, so "uploading" also takes the first
            ' branch. Any other value is shown to the user as the error text itself.
            Select Case mDTbl.Rows(0)("Result").ToString.ToUpper
                Case "UPLOADING"
                    ' WoNo must be stored before calling fShowUpLoad, because that method copies
                    ' this Tag into the dialog's txtC003.
                    txtC002Model.Tag = mDTbl.Rows(0)("WoNo").ToString.Trim
                    fShowUpLoad("UPLOADING")
                Case "OK"
                    fShowUpLoad("OK")
                Case Else
                    fSysSet.gFormShowError(mDTbl.Rows(0)("Result"))
            End Select
        Catch ex As Exception
            fSysSet.gFormShowError(ex.Message.ToString.Trim)
        Finally
            mDTbl = Nothing
        End Try
    End Sub


    Private Sub fShowUpLoad(Optional ByVal mUpLoadType As String = "OK")
        Dim mFrm As New H005UpLoad
        With mFrm
            .txtC002.Text = Me.txtC002.Text.Trim
            .txtC002.Tag = Me.txtC002Model.Text.Trim
            .txtC004.Text = Me.txtC004.Text.Trim
            .Text = Me.Text
            .Icon = Me.Icon
            .Tag = Me.Tag
            ' Only "OK" loads slot data. Any other value takes the uploading branch, which loads
            ' the existing list and starts the dialog's timer before it is shown.
            If mUpLoadType.Trim = "OK" Then
                .fLoadSlotData()
            Else '上传中
                .txtC003.Text = txtC002Model.Tag
                .fLoadUpLoadList()
                .timerUpload.Enabled = True
            End If
            ' ShowDialog blocks until the dialog closes, and a form shown modally is not disposed
            ' on close, so Dispose is called explicitly.
            .ShowDialog()
            .Dispose()
        End With
        mFrm = Nothing
    End Sub

    Protected Overloads Overrides Sub fBaseClearItems()
        Me.txtC002.Text = ""
        Me.txtC002Model.Text = ""
        Me.txtC004.Text = ""
        Me.lstResult.Items.Clear()
        Me.lstUpLoad.Items.Clear()
    End Sub

    Protected Overloads Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        ' This runs after the base toolbar setup, leaving this form without an add-new action.
        Me.tlAddNew.Enabled = False
    End Sub

    Protected Overloads Overrides Sub tlRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)
        ' Refresh reloads only lstUpLoad and leaves lstResult and the text boxes unchanged.
        Call Me.btnFind_Click(sender, e)
    End Sub

    Protected Overloads Overrides Sub tlExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        Call Me.fLoadUpLoadItems()
        Exit Sub
    End Sub

    Private Sub btnFindC004_Click(sender As Object, e As EventArgs) Handles btnFindC004.Click
        Dim mRS As sysPublic.clsPublic.DataQueryItems
        Dim mStrSql As String
        Try
            sbInfo.Text = ""
            ' The %...% pattern matches partial text, and an empty box lists every tbl030 row. The
            ' first column's heading comes from lblC004, and ReturnValues(0) is that c002 column.
            mStrSql = "select c002 N'" & Me.lblC004.Text.Trim & "',c003 N'線別名稱' from tbl030 where c002 like N'%" & Me.txtC004.Text.Trim.Replace("'", "''") & "%' order by c002"
            mRS = fSysSet.gShowFormsSearchData(mStrSql, 0, 532, 438)
            If mRS.DlgResult = Windows.Forms.DialogResult.OK Then
                txtC004.Text = mRS.ReturnValues(0).Trim
                txtC002.Focus()
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub

    Private Sub btnFindC002_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindC002.Click
        Dim mRS As sysPublic.clsPublic.DataQueryItems
        Dim mStr As String
        Try
            sbInfo.Text = ""
            ' ReturnValues(0) and (1) are c002 and c003_no in this select order. They fill txtC002
            ' and txtC002Model before lstResult is reloaded for the chosen code.
            mStr = "select c002 N'" & lblC002.Text.Trim & "',c003_no N'" & lblC002Model.Text.Trim & "' from v_t28 where c002 like N'%" & txtC002.Text.Trim.Replace("'", "''") & "%' order by c002"
            mRS = fSysSet.gShowFormsSearchData(mStr, 0, 532, 438)
            If mRS.DlgResult = Windows.Forms.DialogResult.OK Then
                Me.txtC002.Text = mRS.ReturnValues(0).Trim
                txtC002Model.Text = mRS.ReturnValues(1).Trim
                fLoadLstResultItems()
                Me.btnUp.Focus()
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub

    Private Sub txtC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Enter, txtC004.Enter
        Try
            ' sender is late-bound so one handler serves both boxes, and any error from these
            ' calls is ignored.
            sender.backcolor = sysPublic.clsPublic.gColor.GotColor
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtC002_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC002.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                ' F3 opens the lookup only while its button is enabled.
                If Me.btnFindC002.Enabled Then btnFindC002_Click(sender, e)
        End Select
    End Sub

    Private Sub txtC004_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC004.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                If Me.btnFindC004.Enabled Then btnFindC004_Click(sender, e)
        End Select
    End Sub


    Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Leave, txtC004.Leave
        sender.backcolor = sysPublic.clsPublic.gColor.LostColor
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        sbInfo.Text = ""
        ' txtC004 is checked first, so when both boxes are empty the message names lblC004.
        If txtC004.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & lblC004.Text.Trim & "!"
            txtC004.Focus()
            Exit Sub
        End If
        If txtC002.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & lblC002.Text.Trim & "!"
            txtC002.Focus()
            Exit Sub
        End If
        Call fShowUpLoadData()
    End Sub

    Private Sub lstUpLoad_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstUpLoad.DoubleClick
        If lstUpLoad.Items.Count = 0 Then Exit Sub
        Dim mLvItem As New ListViewItem
        ' If several rows are selected, the last one's values remain in the boxes.
        For Each mLvItem In lstUpLoad.SelectedItems
            txtC004.Text = mLvItem.SubItems(3).Text.ToString.Trim
            txtC002.Text = mLvItem.SubItems(1).Text.ToString.Trim
            txtC002Model.Text = mLvItem.SubItems(6).Text.Trim
            ' The row's c003_wono goes into the Tag, and fShowUpLoadData overwrites it if the
            ' function returns UPLOADING.
            txtC002Model.Tag = mLvItem.SubItems(2).Text.Trim
        Next
        ' A double-click runs the same validation and check as the Up button.
        Call Me.btnUp_Click(sender, e)
        Exit Sub
    End Sub

    Private Sub H005_Load(sender As Object, e As EventArgs) Handles Me.Load
        fSysSet.gSetFindButtonSizeLocation(txtC002, btnFindC002)
        fSysSet.gSetFindButtonSizeLocation(txtC004, btnFindC004)
    End Sub
End Class
