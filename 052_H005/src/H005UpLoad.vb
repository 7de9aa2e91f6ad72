' Drives a material-loading screen worked by typed or scanned input: characters collect in a scan
' buffer, and each Enter either switches between the UPLOAD, CHANGE, DOWNLOAD, UNDO and DONE
' commands or feeds the buffer into the current numbered step of the active command. The fStepScan
' structure holds the step state that every handler shares, and each step is checked against a
' database function before it advances. The three save routines write through stored procedures.
' Loaded slot and tray pairs build up in lstResult while lstBox lists the stack's slots still
' waiting, and DONE writes the rows only when lstBox is empty. fRunDone enables timerUpload after
' saving; while it is enabled, UPLOAD and DONE are blocked, CHANGE and DOWNLOAD are allowed, and
' lstResult is reloaded from the database at intervals.
Imports sysPublic.clsPublic
Imports System.Data.SqlClient
Imports System.Threading

Public Class H005UpLoad
    '純為更新上料記錄需要
    Private fThread As Thread
    Private fSysSet As New sysPublic.clsPublic
    ''' <summary>
    ''' Scan state shared by every handler. fInitStepScan empties all of it, while
    ''' fAddLstUpLoadItems clears only the slot and tray part, so the operator and work order carry
    ''' over to the next slot.
    ''' </summary>
    Private fStepScan As StepCommand
    ''' <summary>
    ''' Tick countdown. timerUpload_Tick decrements it and reloads the list each time it reaches 0,
    ''' so a reload happens once every 600 ticks of timerUpload.
    ''' </summary>
    Private fTimerRun As Integer = 600
    Public Sub New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。

    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal; for example O'B
    ''' becomes O''B. Nothing becomes an empty string, so callers can pass blank text boxes.
    ''' </summary>
    Private Function fSqlText(ByVal mValue As String) As String
        If mValue Is Nothing Then Return ""
        Return mValue.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Fills lstBox with the distinct slots (c003 of v_t29) of the stack number in txtC002. lstBox
    ''' acts as the to-do list of unloaded slots: fAddLstUpLoadItems shrinks it and fChkDone
    ''' requires it to be empty.
    ''' </summary>
    Public Sub fLoadSlotData()
        Dim mStrSQL As String
        Dim mTable As DataTable
        Dim mRow As Integer
        mStrSQL = "select distinct c003 from v_t29 where c002_no=N'" & fSqlText(txtC002.Text.Trim) & "' order by c003"
        mTable = New DataTable
        Try
            ' Cleared before the query, so a stack with no slots, or a failed query, leaves lstBox
            ' empty.
            lstBox.Items.Clear()
            fSysSet.gExecuteDT(mStrSQL, mTable)
            If mTable.Rows.Count = 0 Then Exit Sub
            ' The progress bar steps once per row; for example 12 slots take Value through 1 to
            ' 12, and it then returns to 0.
            sbPro.Maximum = mTable.Rows.Count
            sbPro.Minimum = 0
            For mRow = 0 To mTable.Rows.Count - 1
                lstBox.Items.Add(mTable.Rows(mRow).Item("c003"))
                sbPro.Value = sbPro.Value + 1
            Next
            sbPro.Value = 0
        Catch ex As Exception

        Finally
            mTable = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds lstResult from v_t51 for the stack, work order and line in txtC002, txtC003 and
    ''' txtC004. Only rows whose c006 is filled and whose c008 is blank are kept, in slot then
    ''' part-number order. It runs on the UI thread through fLoadUpLoadListOnUI.
    ''' </summary>
    Public Sub fLoadUpLoadList()
        Dim mStrSQL As String
        Dim mTable As DataTable
        Dim mRow As Integer
        mStrSQL = "select c003,c003_slotno,c004,c004_no,c004_pn,c005,c005_name,c006 from v_t51 where c002_stackno=N'" & fSqlText(txtC002.Text.Trim) & "' and c002_wono=N'" & fSqlText(txtC003.Text) & "' and c002_lineno=N'" & fSqlText(txtC004.Text.Trim) & "' and isnull(c006,'')<>'' and isnull(c008,'')='' order by c003_slotno,c004_pn"
        mTable = New DataTable
        Try
            fSysSet.gExecuteDT(mStrSQL, mTable)
            ' An empty result returns before Clear, so the rows already shown stay in place.
            If mTable.Rows.Count = 0 Then Exit Sub
            lstResult.Items.Clear()
            sbPro.Maximum = mTable.Rows.Count
            sbPro.Minimum = 0
            For mRow = 0 To mTable.Rows.Count - 1
                With lstResult
                ' Columns follow the layout of fAddLstUpLoadItems: number, slot, tray, part
                ' number, c005_name, c006, then the c003, c004 and c005 ids in columns 6 to 8.
                ' Indexing by mRow works because the list was just cleared.
                .Items.Add((mRow + 1).ToString, 2)
                .Items(mRow).SubItems.Add(mTable.Rows(mRow).Item("c003_slotno").ToString.Trim)
                .Items(mRow).SubItems.Add(mTable.Rows(mRow).Item("c004_no").ToString.Trim)
                .Items(mRow).SubItems.Add(mTable.Rows(mRow).Item("c004_pn").ToString.Trim)
                .Items(mRow).SubItems.Add(mTable.Rows(mRow).Item("c005_name").ToString.Trim)
                .Items(mRow).SubItems.Add(mTable.Rows(mRow).Item("c006").ToString.Trim)
                .Items(mRow).SubItems.Add(mTable.Rows(mRow).Item("c003").ToString.Trim)
                .Items(mRow).SubItems.Add(mTable.Rows(mRow).Item("c004").ToString.Trim)
                .Items(mRow).SubItems.Add(mTable.Rows(mRow).Item("c005").ToString.Trim)
                End With
                sbPro.Value = sbPro.Value + 1
            Next
            sbPro.Value = 0
        Catch ex As Exception

        Finally
            mTable = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Ends a job after a download. It resets the step state, stops the reload timer so UPLOAD is
    ''' accepted again, and blanks the stack, work order and line fields and both lists.
    ''' </summary>
    Private Sub fClearItems()
        fInitStepScan()
        timerUpload.Enabled = False
        txtC002.Text = ""
        txtC003.Text = ""
        txtC004.Text = ""
        lstBox.Items.Clear()
        lstResult.Items.Clear()
    End Sub

    ''' <summary>
    ''' Resets every field of fStepScan, including ScanKey and CurrentStep, so the next Enter starts
    ''' with no active command.
    ''' </summary>
    Private Sub fInitStepScan()
        fStepScan.ScanKey = ""
        fStepScan.StepName = ""
        fStepScan.OperaterName = ""
        fStepScan.OperaterID = 0
        fStepScan.WoCode = ""
        fStepScan.SlotCode = ""
        fStepScan.SlotID = 0
        fStepScan.TrayCode = ""
        fStepScan.TrayID = 0
        fStepScan.TrayPN = ""
        fStepScan.OldTray = ""
        fStepScan.OldTrayID = 0
        fStepScan.OldTrayPN = ""
        fStepScan.NewTray = ""
        fStepScan.CurrentStep = 0
    End Sub
    ''' <summary>
    ''' Runs on each Enter with the buffered ScanKey. Command words are handled here; anything else
    ''' goes to fRunScanKey as input for the current step.
    ''' </summary>
    Private Sub fRunScanCommand()
        ' Cleared first, so a check that fails without writing a message leaves the status line
        ' blank.
        sbInfo.Text = ""
        Select Case fStepScan.ScanKey.ToUpper.Trim
            Case ""
                Exit Sub
            ' UNDO drops the active command and every scanned value, but leaves the text boxes,
            ' both lists and the timer state as they are.
            Case "UNDO"
                fInitStepScan()
                sbNote.Text = "UNDO"
                sbInfo.Text = "請選擇[UPLOAD][CHANGE][DOWNLOAD]命令!"
            Case "UPLOAD"
                ' timerUpload is enabled by fRunDone once a load is saved. While it is enabled a
                ' second UPLOAD is refused, and CHANGE and DOWNLOAD below require it.
                If timerUpload.Enabled Then
                    sbInfo.Text = "上料中,命令無效!"
                    Exit Sub
                End If
                fRunUpLoad()
            Case "CHANGE"
                If Not timerUpload.Enabled Then
                    sbInfo.Text = "請先做上料作業,命令無效!"
                    Exit Sub
                End If
                fRunChange()
            Case "DOWNLOAD"
                If Not timerUpload.Enabled Then
                    sbInfo.Text = "請先做上料作業,命令無效!"
                    Exit Sub
                End If
                fRunDownLoad()
            Case "DONE"
                ' DONE is accepted only while UPLOAD is the active command and the timer is off.
                If timerUpload.Enabled Then
                    sbInfo.Text = "上料中,命令無效!"
                    Exit Sub
                End If
                If fStepScan.StepName.Trim = "UPLOAD" Then
                    fRunDone()
                Else
                    sbInfo.Text = "正在執行[" & fStepScan.StepName.Trim & "]作業,命令無效!"
                End If
            Case Else
                fRunScanKey()
        End Select
    End Sub
    '上料作業
    Private Sub fRunUpLoad()
        ' Only the stack and line are needed here, because the work order is scanned in step 2 and
        ' may fill txtC003. Issuing UPLOAD again during an UPLOAD restarts at step 1 and keeps the
        ' rows already in lstResult.
        sbInfo.Text = ""
        If txtC002.Text.Trim = "" Then
            sbInfo.Text = lblC002.Text & "資料錯誤!"
            Exit Sub
        End If
        If txtC004.Text.Trim = "" Then
            sbInfo.Text = lblC004.Text & "資料錯誤!"
            Exit Sub
        End If
        Select Case fStepScan.StepName.ToUpper.Trim
            Case "UPLOAD", ""
                fStepScan.StepName = "UPLOAD"
                fStepScan.CurrentStep = 1
                sbNote.Text = "UPLOAD"
                sbInfo.Text = "輸入作業員編號!"
            Case "CHANGE", "DOWNLOAD"
                sbInfo.Text = "正在執行[" & fStepScan.StepName.Trim & "]作業,命令無效!"
        End Select
    End Sub
    '換料作業
    Private Sub fRunChange()
        ' CHANGE and DOWNLOAD demand all three fields, work order included.
        If fBlnEmpty() = False Then Exit Sub
        Select Case fStepScan.StepName.ToUpper.Trim
            Case "CHANGE", ""
                fStepScan.StepName = "CHANGE"
                fStepScan.CurrentStep = 1
                sbNote.Text = "CHANGE"
                sbInfo.Text = "輸入作業員編號!"
            Case "UPLOAD", "DOWNLOAD"
                sbInfo.Text = "正在執行[" & fStepScan.StepName.Trim & "]作業,命令無效!"
        End Select
    End Sub
    '下料作業
    Private Sub fRunDownLoad()
        If fBlnEmpty() = False Then Exit Sub
        Select Case fStepScan.StepName.ToUpper.Trim
            Case "DOWNLOAD", ""
                fStepScan.StepName = "DOWNLOAD"
                fStepScan.CurrentStep = 1
                sbNote.Text = "DOWNLOAD"
                sbInfo.Text = "輸入作業員編號!"
            Case "UPLOAD", "CHANGE"
                sbInfo.Text = "正在執行[" & fStepScan.StepName.Trim & "]作業,命令無效!"
        End Select
    End Sub

    ''' <summary>
    ''' Feeds a non-command scan into the current step of the active command. Each step advances
    ''' CurrentStep only when its check returns True; otherwise the same step waits for a new scan.
    ''' </summary>
    Private Sub fRunScanKey()
        If txtC002.Text.Trim = "" Then
            sbInfo.Text = lblC002.Text & "資料錯誤!"
            Exit Sub
        End If
        If txtC004.Text.Trim = "" Then
            sbInfo.Text = lblC004.Text & "資料錯誤!"
            Exit Sub
        End If
        Select Case fStepScan.StepName.ToUpper.Trim
            ' With no active command nothing is recorded, and a value other than a command word
            ' gets the invalid-command message.
            Case ""
                If fStepScan.ScanKey.ToUpper.Trim = "UPLOAD" Or _
                fStepScan.ScanKey.ToUpper.Trim = "CHANGE" Or _
                fStepScan.ScanKey.ToUpper.Trim = "DOWNLOAD" Or _
                fStepScan.ScanKey.ToUpper.Trim = "UNDO" Then
                Else
                    sbInfo.Text = "[" & fStepScan.ScanKey.ToUpper.Trim & "]命令無效,請輸入正確的命令[UPLOAD][CHANGE][DOWNLOAD]!"
                End If
            Case "UPLOAD"
                fRunCommandUpLoad()
            Case "CHANGE"
                fRunCommandChange()
            Case "DOWNLOAD"
                ' DOWNLOAD has two steps: the operator, then the work order checked in mode 2. A
                ' successful save ends the job through fClearItems.
                Select Case fStepScan.CurrentStep
                    Case 1
                        If fChkOperater(fStepScan.ScanKey.Trim) = True Then
                            fStepScan.CurrentStep = 2
                            sbInfo.Text = "作業員[" & fStepScan.ScanKey.ToUpper.Trim & "]OK,輸入工單編號!"
                        End If
                    Case 2
                        If fChkWoCode(fStepScan.ScanKey.Trim, 2) = True Then
                            If fSaveDownLoad() Then
                                sbInfo.Text = "料棧表[" & txtC002.Text.Trim & "]工單[" & fStepScan.ScanKey.ToUpper.Trim & "]下料OK!"
                                ' The OK message stays visible because fClearItems does not touch
                                ' sbInfo.
                                fClearItems()
                            End If
                        End If
                End Select
        End Select
    End Sub
    '上料作業
    Private Sub fRunCommandUpLoad()
        ' UPLOAD steps are 1 operator, 2 work order, 3 slot and 4 tray. A good tray adds its row
        ' and returns to step 3, so the slot and tray pair repeats until DONE.
        Select Case fStepScan.CurrentStep
            Case 1 '上料人員
                If fChkOperater(fStepScan.ScanKey.Trim) = True Then
                    fStepScan.CurrentStep = 2
                    sbInfo.Text = "作業員[" & fStepScan.ScanKey.ToUpper.Trim & "]OK,輸入工單編號!"
                End If
            Case 2 '料棧表工單
                If fChkWoCode(fStepScan.ScanKey.Trim, 1) = True Then
                    fStepScan.CurrentStep = 3
                    sbInfo.Text = "工單編號[" & fStepScan.ScanKey.ToUpper.Trim & "]OK,輸入插槽編號!"
                End If
            Case 3 '插槽
                If fChkSlotCode(fStepScan.ScanKey.Trim, 1) = True Then
                    fStepScan.CurrentStep = 4
                    sbInfo.Text = "插槽編號[" & fStepScan.ScanKey.ToUpper.Trim & "]OK,輸入料盤編號!"
                End If
            Case 4 '料盤
                If fChkTrayCode(fStepScan.ScanKey.Trim, 1) = True Then
                    fStepScan.CurrentStep = 3
                    ' The message is built before fAddLstUpLoadItems runs, because that call
                    ' clears SlotCode and TrayCode.
                    sbInfo.Text = "插槽編號[" & fStepScan.SlotCode.Trim & "]料盤編號[" & fStepScan.TrayCode.Trim & "]上料OK,輸入插槽編號繼續上料,[DONE]命令完成上料!"
                    fAddLstUpLoadItems()
                End If
        End Select
    End Sub
    '換料作業
    Private Sub fRunCommandChange()
        ' CHANGE steps are 1 operator, 2 slot (mode 2), 3 old tray (mode 2, filling the Old
        ' fields) and 4 new tray (mode 3, filling the Tray fields). After each saved swap it
        ' returns to step 2 for another slot; a failed save leaves it at step 4.
        Select Case fStepScan.CurrentStep
            Case 1 '上料人員
                If fChkOperater(fStepScan.ScanKey.Trim) = True Then
                    fStepScan.CurrentStep = 2
                    sbInfo.Text = "作業員[" & fStepScan.ScanKey.ToUpper.Trim & "]OK,輸入插槽編號!"
                End If
            Case 2 '插槽
                If fChkSlotCode(fStepScan.ScanKey.Trim, 2) = True Then
                    fStepScan.CurrentStep = 3
                    sbInfo.Text = "插槽編號[" & fStepScan.ScanKey.ToUpper.Trim & "]OK,輸入原料盤編號!"
                End If
            Case 3 '原料盤
                If fChkTrayCode(fStepScan.ScanKey.Trim, 2) = True Then
                    fStepScan.CurrentStep = 4
                    sbInfo.Text = "插槽編號[" & fStepScan.SlotCode.Trim & "]原料盤編號[" & fStepScan.OldTray.Trim & "]OK,輸入新料盤編號!"
                End If
            Case 4 '新料盤
                If fChkTrayCode(fStepScan.ScanKey.Trim, 3) = True Then
                    If fSaveChange() Then
                        fStepScan.CurrentStep = 2
                        sbInfo.Text = "插槽編號[" & fStepScan.SlotCode.Trim & "]原料盤編號[" & fStepScan.OldTray.Trim & "]新料盤編號[" & fStepScan.TrayCode.Trim & "]換料OK!"
                    End If
                End If
        End Select
    End Sub
    '檢查上料時所有插槽都已上料,才能執行上料功能
    Private Sub fRunDone()
        ' Completes an UPLOAD. fChkDone confirms every slot is covered, fSaveUpLoadMain creates
        ' the header record, and then each lstResult row is inserted into tbl051.
        Dim mStrSQL As String
        Dim mRow As Integer
        Try
            If fChkDone() = False Then Exit Sub
            If Not fSaveUpLoadMain() Then Exit Sub
            sbPro.Maximum = lstResult.Items.Count
            sbPro.Minimum = 0
            For mRow = 0 To lstResult.Items.Count - 1
                With lstResult
                    ' SubItems 5 to 8 are the load time and the hidden Slot_ID, Tray_ID and
                    ' Operater_ID columns. lstResult.Tag must already hold the header id from
                    ' fSaveUpLoadMain, so the two calls must stay in this order. Each row is its
                    ' own insert. If one fails, the Catch stops the loop and shows the error, rows
                    ' already written stay, and the timer stays off.
                    mStrSQL = "insert into tbl051(c002,c003,c004,c005,c006) values(" & Val(lstResult.Tag & "") & "," & Val(.Items(mRow).SubItems(6).Text & "") & "," & Val(.Items(mRow).SubItems(7).Text & "") & "," & Val(.Items(mRow).SubItems(8).Text & "") & ",'" & fSqlText(.Items(mRow).SubItems(5).Text.Trim) & "') "
                    fSysSet.gExecuteSQL(mStrSQL)
                End With
                sbPro.Value = sbPro.Value + 1
            Next
            sbPro.Value = 0
            fInitStepScan()
            sbNote.Text = "Note"
            sbInfo.Text = "上料完成!"
            ' Enabling the timer marks the load as finished: UPLOAD and DONE are now refused,
            ' CHANGE and DOWNLOAD are allowed, and lstResult is reloaded every 600 ticks.
            timerUpload.Enabled = True
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim & "!"
        End Try
    End Sub
    '----------------------------------------------------------------------------------------------

    Private Function fChkOperater(ByVal mOperater As String) As Boolean
        ' Asks dbo.fn_ChkUpLoadOperater about the scanned operator, passing the form's Tag as the
        ' second argument. A c001 of OK accepts the operator and fills OperaterName from c002 and
        ' OperaterID from c003; any other c001 text is shown as the error.
        Dim mStrSQL As String
        Dim mTable As DataTable
        mStrSQL = "SELECT * FROM dbo.fn_ChkUpLoadOperater(N'" & fSqlText(mOperater.Trim) & "',N'" & fSqlText(Trim(Me.Tag & "")) & "')"
        mTable = New DataTable
        Try
            fSysSet.gExecuteDT(mStrSQL, mTable)
            ' When no row comes back, the function returns False without writing a message.
            If mTable.Rows.Count = 0 Then fChkOperater = False : Exit Function
            If Trim(mTable.Rows(0).Item("c001") & "") = "OK" Then
                fStepScan.OperaterName = Trim(mTable.Rows(0).Item("c002") & "")
                fStepScan.OperaterID = Val(mTable.Rows(0).Item("c003") & "")
                fChkOperater = True
            Else
                sbInfo.Text = Trim(mTable.Rows(0).Item("c001") & "")
                fChkOperater = False
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim & "!"
            fChkOperater = False
        End Try
    End Function
    Private Function fChkWoCode(ByVal mWoCode As String, Optional ByVal mUpload As Int16 = 1) As Boolean
        ' mUpload is passed through to dbo.fn_ChkUpLoadWo; the UPLOAD step sends 1 and the
        ' DOWNLOAD step sends 2.
        Dim mStrSQL As String
        Dim mTable As DataTable
        mStrSQL = "SELECT * FROM dbo.fn_ChkUpLoadWo(N'" & fSqlText(txtC002.Text.Trim) & "',N'" & fSqlText(mWoCode.Trim) & "'," & mUpload & ")"
        mTable = New DataTable
        Try
            ' Once txtC003 holds a work order, the scan must equal it after trimming. For example,
            ' with WO1 shown, a scan of WO2 is refused before any query runs.
            If txtC003.Text.Trim <> "" Then
                If txtC003.Text.Trim <> mWoCode.Trim Then
                    sbInfo.Text = "工單輸入不符，請輸入正確工單編號[" & txtC003.Text.Trim & "]!"
                    fChkWoCode = False
                    Exit Function
                End If
            End If
            ' The scan is also compared with the work order already accepted into fStepScan, so
            ' the text box and the step state cannot disagree.
            If txtC003.Text.Trim <> "" And fStepScan.WoCode.Trim <> "" Then
                If txtC003.Text.Trim <> fStepScan.WoCode.Trim Then
                    sbInfo.Text = "工單輸入不符，請輸入正確工單編號[" & txtC003.Text.Trim & "]!"
                    fChkWoCode = False
                    Exit Function
                End If
            End If

            fSysSet.gExecuteDT(mStrSQL, mTable)
            If mTable.Rows.Count = 0 Then fChkWoCode = False : Exit Function
            ' On OK the code is stored in fStepScan and written back to txtC003, and the id from
            ' column c002 is kept in txtC003.Tag.
            If Trim(mTable.Rows(0).Item("c001") & "") = "OK" Then
                fStepScan.WoCode = mWoCode.Trim
                txtC003.Text = mWoCode.Trim
                txtC003.Tag = Val(mTable.Rows(0).Item("c002") & "")
                fChkWoCode = True
            Else
                sbInfo.Text = mTable.Rows(0).Item("c001").ToString.Trim
                fChkWoCode = False
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim & "!"
            fChkWoCode = False
        End Try
    End Function

    Private Function fChkSlotCode(ByVal mSlotCode As String, Optional ByVal mUpload As Int16 = 1) As Boolean
        'mUpload=1 上料作業,mUpload=2 換料作業中
        Dim mStrSQL As String
        Dim mLstRow As Integer
        Dim mTable As DataTable
        mStrSQL = "SELECT * FROM dbo.fn_ChkUpLoadSlot(N'" & fSqlText(txtC002.Text.Trim) & "',N'" & fSqlText(txtC003.Text.Trim) & "',N'" & fSqlText(mSlotCode.Trim) & "'," & mUpload & ")"
        mTable = New DataTable
        Try
            ' In mode 1 a slot already present in lstResult column 1 is refused locally, before
            ' the database is asked; mode 2 skips this check.
            If mUpload = 1 Then
                For mLstRow = 0 To lstResult.Items.Count - 1
                    With lstResult
                        If .Items(mLstRow).SubItems(1).Text.Trim = mSlotCode.Trim Then
                            sbInfo.Text = "插槽編號[" & mSlotCode & "]已上料,請重新輸入!" : fChkSlotCode = False : Exit Function
                        End If
                    End With
                Next
            End If
            fSysSet.gExecuteDT(mStrSQL, mTable)
            If mTable.Rows.Count = 0 Then fChkSlotCode = False : Exit Function
            ' On OK the slot code and its id from column c002 are kept for the tray step and the
            ' saves.
            If Trim(mTable.Rows(0).Item("c001") & "") = "OK" Then
                fStepScan.SlotCode = mSlotCode.Trim
                fStepScan.SlotID = Val(mTable.Rows(0).Item("c002") & "")
                fChkSlotCode = True
            Else
                sbInfo.Text = mTable.Rows(0).Item("c001").ToString.Trim
                fChkSlotCode = False
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim & "!"
            fChkSlotCode = False
        End Try
    End Function

    Private Function fChkTrayCode(ByVal mTrayCode As String, Optional ByVal mUpload As Int16 = 1) As Boolean
        Dim mStrSQL As String
        Dim mLstRow As Integer
        Dim mTable As DataTable
        ' Checks a tray for the slot in fStepScan.SlotCode through dbo.fn_ChkUpLoadTray. Callers
        ' pass mode 1 when loading, 2 for the old tray of a change and 3 for the new tray.
        mStrSQL = "SELECT * FROM DBO.fn_ChkUpLoadTray('" & fSqlText(txtC002.Text.Trim) & "','" & fSqlText(txtC003.Text.Trim) & "','" & fSqlText(fStepScan.SlotCode.Trim) & "','" & fSqlText(mTrayCode.Trim) & "'," & mUpload & ")"
        mTable = New DataTable
        Try
            ' Mode 1 refuses locally when the current slot is already in lstResult or the tray
            ' code already sits in column 2, so one tray cannot be listed against two slots in the
            ' same load.
            If mUpload = 1 Then
                For mLstRow = 0 To lstResult.Items.Count - 1
                    With lstResult
                        If .Items(mLstRow).SubItems(1).Text.Trim = fStepScan.SlotCode.Trim Then
                            sbInfo.Text = "插槽編號[" & fStepScan.SlotCode.Trim & "]已上料!" : fChkTrayCode = False : Exit Function
                        End If
                        If .Items(mLstRow).SubItems(2).Text.Trim = mTrayCode.Trim Then
                            sbInfo.Text = "料盤編號[" & mTrayCode.Trim & "]已上料!" : fChkTrayCode = False : Exit Function
                        End If

                    End With
                Next
            End If
            fSysSet.gExecuteDT(mStrSQL, mTable)
            If mTable.Rows.Count = 0 Then fChkTrayCode = False : Exit Function
            If Trim(mTable.Rows(0).Item("c001") & "") = "OK" Then
                ' Mode 2 fills the Old fields. Modes 1 and 3 fill TrayCode, TrayID and TrayPN, and
                ' fSaveChange sends TrayCode as the new tray.
                If mUpload <> 2 Then
                    fStepScan.TrayCode = mTrayCode.Trim
                    fStepScan.TrayID = Val(mTable.Rows(0).Item("c002") & "")
                    fStepScan.TrayPN = Trim(mTable.Rows(0).Item("c003") & "")
                Else
                    fStepScan.OldTray = mTrayCode.Trim
                    fStepScan.OldTrayID = Val(mTable.Rows(0).Item("c002") & "")
                    fStepScan.OldTrayPN = Trim(mTable.Rows(0).Item("c003") & "")
                End If
                fChkTrayCode = True
            Else
                sbInfo.Text = mTable.Rows(0).Item("c001").ToString.Trim
                fChkTrayCode = False
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim & "!"
            fChkTrayCode = False
        End Try
    End Function

    ''' <summary>
    ''' Lets DONE proceed only when all three fields are set, lstResult has rows, lstBox is empty,
    ''' and v_t29 has no slot of the stack outside the loaded list. Otherwise the missing slots are
    ''' listed in sbInfo.
    ''' </summary>
    Private Function fChkDone() As Boolean
        Dim mStrSQL As String
        Dim mRow As Integer
        Dim mSlot As String = ""
        Dim mStrMsg As String = ""
        Dim mTable As DataTable
        mTable = New DataTable
        Try
            If fBlnEmpty() = False Then fChkDone = False : Exit Function
            If lstResult.Items.Count = 0 Or lstBox.Items.Count <> 0 Then
                sbInfo.Text = "命令無效!" : fChkDone = False : Exit Function
            End If
            ' Example: slots A1 and B2 give A1,B2, and then A1,B2 after the last comma is dropped.
            ' Replacing each comma then gives A1','B2, so the IN clause reads ('A1','B2'). Each
            ' slot's text is escaped before the commas are added.
            For mRow = 0 To lstResult.Items.Count - 1
                mSlot = mSlot & fSqlText(lstResult.Items(mRow).SubItems(1).Text) & ","
            Next
            mSlot = mSlot.Substring(0, Len(mSlot) - 1)
            mSlot = mSlot.Replace(",", "','")
            mStrSQL = "select c003 from v_t29 where c002_no='" & fSqlText(txtC002.Text.Trim) & "' and c003 not in('" & mSlot & "') group by c003 order by c003"
            fSysSet.gExecuteDT(mStrSQL, mTable)
            ' No uncovered slot comes back, so the load counts as complete.
            If mTable.Rows.Count = 0 Then fChkDone = True : Exit Function
            ' Missing slots are joined the same way; for example C3 and D4 give the message text
            ' C3,D4.
            For mRow = 0 To mTable.Rows.Count - 1
                mStrMsg = mStrMsg & mTable.Rows(mRow).Item("c003").ToString.Trim & ","
            Next
            mStrMsg = mStrMsg.Substring(0, Len(mStrMsg) - 1)
            sbInfo.Text = "插槽[" & mStrMsg & "]還未上料!"
            fChkDone = False
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim & "!"
            fChkDone = False
        End Try
    End Function

    ''' <summary>
    ''' Shared guard for the stack, work order and line fields. The first blank field's label goes
    ''' into the error message and False is returned.
    ''' </summary>
    Private Function fBlnEmpty() As Boolean
        If txtC002.Text.Trim = "" Then
            sbInfo.Text = lblC002.Text & "資料錯誤!"
            Return False
        End If
        If txtC003.Text.Trim = "" Then
            sbInfo.Text = lblC003.Text & "資料錯誤!"
            Return False
        End If
        If txtC004.Text.Trim = "" Then
            sbInfo.Text = lblC004.Text & "資料錯誤!"
            Return False
        End If
        Return True
    End Function

    Private Function fSaveUpLoadMain()
        Dim mSqlConn As New SqlClient.SqlConnection(gStrConn.StrCnn)
        Dim mSqlComm As New SqlCommand("usp_SaveTbl050_UpLoad", mSqlConn)
        Try
            mSqlConn.Open()
            mSqlComm.CommandType = CommandType.StoredProcedure
            mSqlComm.Parameters.Clear()
            mSqlComm.Parameters.Add("@c002", SqlDbType.NVarChar, 50).Value = txtC002.Text.Trim '料棧表
            mSqlComm.Parameters.Add("@c003", SqlDbType.NVarChar, 30).Value = txtC003.Text.Trim '工單編號
            mSqlComm.Parameters.Add("@c004", SqlDbType.NVarChar, 30).Value = txtC004.Text.Trim '線別
            mSqlComm.Parameters.Add("@c006", SqlDbType.Int).Value = gUserLoginInfo.UserID '上料人員
            Dim mParaC001 As SqlClient.SqlParameter = mSqlComm.Parameters.Add("@c001", SqlDbType.Int)
            mParaC001.Direction = ParameterDirection.Output
            Dim mParaReturn As SqlClient.SqlParameter = mSqlComm.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            mParaReturn.Direction = ParameterDirection.Output
            mSqlComm.ExecuteNonQuery()
            ' Tag is set before @RETURN is checked, so it changes even when the procedure reports
            ' a failure.
            lstResult.Tag = Val(mParaC001.Value & "")
            Dim mFun As String = mParaReturn.Value.ToString.Trim
            ' The connection is closed and set to Nothing on the normal path, so Finally disposes
            ' it only after an exception.
            mSqlConn.Close()
            mSqlConn = Nothing
            If mFun = "OK" Then fSaveUpLoadMain = True : Exit Function
            sbInfo.Text = mFun.Trim
            fSaveUpLoadMain = False
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim & "!"
            fSaveUpLoadMain = False
        Finally
            If mSqlConn IsNot Nothing Then mSqlConn.Dispose()
        End Try
    End Function

    Private Function fSaveChange()
        ' Saves one tray swap through usp_SaveTbl051_Change. It sends the slot, the old tray from
        ' step 3, the new tray held in TrayCode from step 4 and the scanned operator's id. Only a
        ' @RETURN of OK counts as success; any other text is shown.
        Dim mSqlConn As New SqlClient.SqlConnection(gStrConn.StrCnn)
        Dim mSqlComm As New SqlCommand("usp_SaveTbl051_Change", mSqlConn)
        Try
            mSqlConn.Open()
            mSqlComm.CommandType = CommandType.StoredProcedure
            mSqlComm.Parameters.Clear()
            mSqlComm.Parameters.Add("@StackNo", SqlDbType.NVarChar, 30).Value = txtC002.Text.Trim '料棧表
            mSqlComm.Parameters.Add("@WoNo", SqlDbType.NVarChar, 30).Value = txtC003.Text.Trim '工單編號
            mSqlComm.Parameters.Add("@LineNo", SqlDbType.NVarChar, 30).Value = txtC004.Text.Trim '線別
            mSqlComm.Parameters.Add("@SlotNo", SqlDbType.NVarChar, 30).Value = fStepScan.SlotCode.Trim '插槽編號
            mSqlComm.Parameters.Add("@OldTraySN", SqlDbType.NVarChar, 30).Value = fStepScan.OldTray.Trim '原料盤編號
            mSqlComm.Parameters.Add("@NewTraySN", SqlDbType.NVarChar, 30).Value = fStepScan.TrayCode.Trim '新料盤編號
            mSqlComm.Parameters.Add("@Operater", SqlDbType.Int).Value = fStepScan.OperaterID '上料人員
            Dim mParaReturn As SqlClient.SqlParameter = mSqlComm.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            mParaReturn.Direction = ParameterDirection.Output
            mSqlComm.ExecuteNonQuery()
            Dim mFun As String = mParaReturn.Value.ToString.Trim
            mSqlConn.Close()
            mSqlConn = Nothing
            If mFun = "OK" Then fSaveChange = True : Exit Function
            sbInfo.Text = mFun.Trim
            fSaveChange = False
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim & "!"
            fSaveChange = False
        Finally
            If mSqlConn IsNot Nothing Then mSqlConn.Dispose()
        End Try
    End Function

    Private Function fSaveDownLoad()
        ' Saves the unload of the stack, work order and line through usp_SaveTbl050_DownLoad with
        ' the scanned operator's id; success again means @RETURN equals OK.
        Dim mSqlConn As New SqlClient.SqlConnection(gStrConn.StrCnn)
        Dim mSqlComm As New SqlCommand("usp_SaveTbl050_DownLoad", mSqlConn)
        Try
            mSqlConn.Open()
            mSqlComm.CommandType = CommandType.StoredProcedure
            mSqlComm.Parameters.Clear()
            mSqlComm.Parameters.Add("@StackNo", SqlDbType.NVarChar, 30).Value = txtC002.Text.Trim '料棧表
            mSqlComm.Parameters.Add("@WoNo", SqlDbType.NVarChar, 30).Value = txtC003.Text.Trim '工單編號
            mSqlComm.Parameters.Add("@LineNo", SqlDbType.NVarChar, 30).Value = txtC004.Text.Trim '線別
            mSqlComm.Parameters.Add("@Operater", SqlDbType.Int).Value = fStepScan.OperaterID '上料人員
            Dim mParaReturn As SqlClient.SqlParameter = mSqlComm.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            mParaReturn.Direction = ParameterDirection.Output
            mSqlComm.ExecuteNonQuery()
            Dim mFun As String = mParaReturn.Value.ToString.Trim
            mSqlConn.Close()
            mSqlConn = Nothing
            If mFun = "OK" Then fSaveDownLoad = True : Exit Function
            sbInfo.Text = mFun.Trim
            fSaveDownLoad = False
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim & "!"
            fSaveDownLoad = False
        Finally
            If mSqlConn IsNot Nothing Then mSqlConn.Dispose()
        End Try
    End Function

    Private Sub fAddLstUpLoadItems()
        ' Appends the slot and tray just checked as a new lstResult row, numbered Count+1 with
        ' image index 2 and stamped with the server time.
        Dim mLstRow, mRow As Integer
        With lstResult
            mLstRow = .Items.Count
            .Items.Add((mLstRow + 1).ToString, 2)
            .Items(mLstRow).SubItems.Add(fStepScan.SlotCode.Trim)
            .Items(mLstRow).SubItems.Add(fStepScan.TrayCode.Trim)
            .Items(mLstRow).SubItems.Add(fStepScan.TrayPN.Trim)
            .Items(mLstRow).SubItems.Add(fStepScan.OperaterName.Trim)
            .Items(mLstRow).SubItems.Add(fSysSet.gGetServerDateTime)
            .Items(mLstRow).SubItems.Add(fStepScan.SlotID)
            .Items(mLstRow).SubItems.Add(fStepScan.TrayID)
            .Items(mLstRow).SubItems.Add(fStepScan.OperaterID)
        End With

        ' Removes the first lstBox entry equal to the slot, so lstBox shrinks toward the empty
        ' state that fChkDone requires. A slot not found there leaves lstBox unchanged.
        For mRow = 0 To lstBox.Items.Count - 1
            If lstBox.Items(mRow) = fStepScan.SlotCode Then
                lstBox.Items.RemoveAt(mRow)

                Exit For
            End If
        Next
        ' Clears only the slot and tray data, keeping the operator and work order for the next
        ' slot and tray pair.
        fStepScan.SlotCode = ""
        fStepScan.SlotID = 0
        fStepScan.TrayCode = ""
        fStepScan.TrayID = 0
        fStepScan.TrayPN = ""
    End Sub

    ''' <summary>
    ''' Holds one scan dialogue. CurrentStep numbers the steps within StepName: 1 to 4 for UPLOAD
    ''' and CHANGE, 1 to 2 for DOWNLOAD, and 0 after a reset.
    ''' </summary>
    Private Structure StepCommand
        Dim ScanKey As String '輸入命令 UPLOAD,CHANGE,DOWNLOAD按鈕
        Dim StepName As String 'UPLOAD,CHANGE,DOWNLOAD
        Dim OperaterName As String '作業員
        Dim OperaterID As Integer '作業員ID
        Dim WoCode As String '工單編號
        Dim SlotCode As String '插槽編號
        Dim SlotID As Integer
        Dim TrayCode As String '料盤編號
        Dim TrayID As Integer '料盤ID
        Dim TrayPN As String '料號
        Dim OldTray As String '原料盤編號,用于換料
        Dim OldTrayID As Integer
        Dim OldTrayPN As String
        Dim NewTray As String '新料盤編號
        Dim CurrentStep As Integer
    End Structure

#Region "Form Method"

    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()
        ' Sets the opening prompt after the base initialisation has run.
        sbInfo.Text = "請選擇[UPLOAD][CHANGE][DOWNLOAD]命令!"
    End Sub
    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        Me.tlAddNew.Enabled = False
        Me.tlRefresh.Enabled = False
    End Sub
    Protected Overrides Sub fBaseClearItems()
        ' The base clear resets only the scan state, not the text boxes or lists.
        fInitStepScan()
    End Sub
    Protected Overrides Sub tlExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
#End Region


    Private Sub H005UpLoad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' Enter runs the buffered scan and empties the buffer afterwards, so each scan is
            ' handled once.
            Case Keys.Enter
                fRunScanCommand()
                fStepScan.ScanKey = ""
            Case Keys.Escape
                Me.Close()
                Exit Sub
        End Select
    End Sub

    Private Sub H005UpLoad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Appends each typed or scanned character in upper case, so command words match whatever
        ' case was entered.
        fStepScan.ScanKey = fStepScan.ScanKey & e.KeyChar.ToString.ToUpper
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. Invoke moves fLoadUpLoadList onto the UI thread because it
    ''' touches controls, and any failure, such as the form having closed, is ignored.
    ''' </summary>
    Private Sub fLoadUpLoadListOnUI()
        Try
            Me.Invoke(New MethodInvoker(AddressOf fLoadUpLoadList))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub timerUpload_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerUpload.Tick
        ' Counts down fTimerRun. At 0 it resets to 600 and starts a new thread for the reload, so
        ' the tick handler itself returns at once.
        fTimerRun = fTimerRun - 1
        If fTimerRun = 0 Then
            fTimerRun = 600
            Try
                fThread = New Thread(AddressOf fLoadUpLoadListOnUI)
                fThread.Start()
            Catch ex As Exception

            End Try
        End If
    End Sub
End Class
