Imports System.Windows.Forms
Imports System.IO
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
''' <summary>
''' 該類為窗體基本類。
''' </summary>
''' <remarks>
''' 為所有窗體類別的基本類，用於實現該類所有業務子窗體的基本運行。
''' </remarks>
Public Class frmBaseForm
    Dim fThread As System.Threading.Thread
    Dim fSysSet As New clsPublic
    ' Under Mono, the edit that ended in a grid's new row, to be ended again (fMonoGrid_CellLeave).
    Dim fMonoEndEdit As DataGridViewCellEventArgs
    Dim fMonoEndEditGrid As DataGridView
    '更新報表系統
    Private Sub fUpdateRptSystem()
        '建立網路聯結
        If fSysSet.gCreateNetConnect(clsPublic.gUpdateInfo.serverUpdatePath, clsPublic.gUpdateInfo.winLoginUid, clsPublic.gUpdateInfo.winLoginPwd) = False Then
            ' If the share cannot be connected, no file is checked and no disconnect is attempted.
            Exit Sub
        End If
        '更新報表檔案
        Call fUpdateRptFile()
        '斷開網路聯結
        fSysSet.gRemoveNetConnect(clsPublic.gUpdateInfo.serverUpdatePath)
    End Sub
    Private Sub fUpdateRptFile()
        Dim sSql As String = ""
        Dim dtTable As DataTable
        Dim sLocalReportFileName As String = "", sServerReportFileName As String = ""
        Dim fLocalVer As clsPublic.FileVerInfo = Nothing
        Dim fServerVer As clsPublic.FileVerInfo = Nothing
        ' Each single quote in the tag is doubled so the tag stays inside the N'...' literal. Only
        ' rows with C005 = '1' for this form are read.
        sSql = "SELECT c004 FROM V_T11 WHERE C005='1' and C002_NO=N'" & Replace(Me.Tag.ToString.Trim, "'", "''") & "'"
        dtTable = New DataTable
        Try
            fSysSet.gExecuteDT(sSql, dtTable)
            ' When the form has no report files listed, nothing is copied.
            If dtTable.Rows.Count = 0 Then
                Exit Sub
            End If
            For iRow As Integer = 0 To dtTable.Rows.Count - 1
                fLocalVer = Nothing
                fServerVer = Nothing
                ' The same trimmed file name is joined to both the server folder and the local
                ' folder, so the two paths name the same report.
                sServerReportFileName = clsPublic.gUpdateInfo.serverRptPath & "\" & dtTable.Rows(iRow).Item("c004").ToString.Trim
                Call fSysSet.gGetFileVersionInfo(sServerReportFileName, fServerVer)
                sLocalReportFileName = clsPublic.gUpdateInfo.localRptPath & "\" & dtTable.Rows(iRow).Item("c004").ToString.Trim
                Call fSysSet.gGetFileVersionInfo(sLocalReportFileName, fLocalVer)
                ' A file is copied only when the server copy was written later than the local one.
                ' Equal times leave the local file as it is.
                If fServerVer.LastWriteTime > fLocalVer.LastWriteTime Then
                    Try
                        ' The local file is overwritten. A failed copy is ignored so the remaining
                        ' files are still checked.
                        File.Copy(sServerReportFileName, sLocalReportFileName, True)
                    Catch ex As Exception

                    End Try
                End If
            Next
            dtTable = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' 該函數在窗體載時才被激活，用於窗體載入時進行變數初始化。
    ''' </summary>
    ''' <remarks>
    ''' 使用該函數時，請把該函數定義加入到變數窗體的load事件函數中，並把要初始化的
    ''' 變數寫入該函數中，同時在operate事件中，禁止調用該函數。
    ''' </remarks>
    Protected Overridable Sub fBaseClearItems()
    End Sub
    ''' <summary>
    ''' 用於初始化工具條
    ''' </summary>
    ''' <remarks>
    ''' 該函數在load事件中被激活，或點刷新工具條時被激活，當前窗體派生新的表單時，
    ''' 必需覆蓋該函數，下面給出了如何編寫覆蓋該函數，該函數設置了工具條的初始狀態，窗體
    ''' 派生頊根據需要看加入自已實現的代碼，在該函數中，派生類必需調用父類函數。示例：
    ''' 用戶代碼Protected Overrides Sub fBaseInitToolBar()
    ''' 'Call fBaseInitToolBar的意思是調用父類同名函數即這裡的fBaseInitToolBar；
    ''' 其中本類，父類為frmBaseForm，因此這裡就寫成Call fBaseInitToolBar。
    ''' MyBase.fBaseInitToolBar()
    ''' End Sub
    ''' </remarks>
    Protected Overridable Sub fBaseInitToolBar()
        ' Only Add, Refresh and Exit start enabled. tlExit_Click and Escape treat an enabled Add
        ' button as the idle state in which the form may close.
        tlAddNew.Enabled = True
        tlModify.Enabled = False
        tlSearch.Enabled = False
        tlDel.Enabled = False
        tlPrint.Enabled = False
        tlImport.Enabled = False
        tlExport.Enabled = False
        tlRefresh.Enabled = True
        tlSave.Enabled = False
        tlExit.Enabled = True
    End Sub
    ''' <summary>
    ''' 用於子窗體中數據的顯示方式
    ''' </summary>
    ''' <remarks>
    ''' 該函數在Load事件中被激活，主要用於定義窗體的初是狀態，如用於標簽，輸入框的數據
    ''' 顯示狀態設置．該函數的定義如兩面示例該函數在fBaseInitToolBar函數之後充行．
    ''' 　Call fBaseClearItems()
    ''' End Sub
    ''' </remarks>
    Protected Overridable Sub fBaseInit()
        ' "Note" matches neither caption, so after a refresh Save does nothing until Add or Modify
        ' is clicked.
        sbNote.Text = "Note"
        sbInfo.Text = ""
        sbInfo.ToolTipText = sbInfo.Text.Trim
        Call fBaseClearItems()
    End Sub
    ''' <summary>
    ''' 當單擊新增按鈕時所調用函數，盡在工具條上新增按鈕被單擊時激活，當窗體從該窗體派生
    ''' 時，該函數必需被繼承覆蓋。覆蓋時必需先調用父類函數如下例所示，接下來，開發人員根
    ''' 據實際需要可加入開發者自已的為完成功能的代碼．
    ''' Overrides Protected Sub fBasetlAddNewClick()
    ''' Call fBasetlAddNewClick()
    ''' End Sub
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub fBasetlAddNewClick()
        sbInfo.Text = ""
        ' sbNote holds the caption of the button that started editing. tlSave_Click compares it
        ' with the tlAddNew and tlModify captions to choose between insert and update, so those
        ' captions and this label must stay in step.
        sbNote.Text = tlAddNew.Text.Trim
        tlSave.Enabled = True
        tlAddNew.Enabled = False
        tlModify.Enabled = False
        tlSearch.Enabled = False
        tlDel.Enabled = False
        tlPrint.Enabled = False
        tlImport.Enabled = False
        tlExport.Enabled = False
        Call fBaseClearItems()
    End Sub
    ''' <summary>
    ''' 當單出修改按鈕時所調用函數，只在工具條上修改按鈕被單擊時時激活，當窗體從該窗體派生
    ''' 時，該函數必需被繼承覆蓋。覆蓋時必需先調用父類函數如下例所示，接下來，開發人員根
    ''' 據實際需要可加入開發者自已的為完成功能的代碼．
    ''' Overrides Protected Sub fBasetlModifyClick()
    ''' 'Call fBasetlModifyClick()代表調用父類函數，是必需的一但不調用就會出錯。
    ''' Call fBasetlModifyClick()
    ''' End Sub
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub fBasetlModifyClick()
        sbInfo.Text = ""
        ' Marks the pending save as an update. See the note in fBasetlAddNewClick.
        sbNote.Text = tlModify.Text.Trim
        tlSave.Enabled = True
        tlAddNew.Enabled = False
        tlModify.Enabled = False
        tlSearch.Enabled = False
        tlDel.Enabled = False
        tlPrint.Enabled = False
        tlImport.Enabled = False
        tlExport.Enabled = False
    End Sub
    ''' <summary>
    ''' 當單出查詢按鈕時所調用函數，只在工具條上查詢按鈕被單擊時時激活，當窗體從該窗體派生
    ''' 時，該函數必需被繼承覆蓋。覆蓋時必需先調用父類函數如下例所示，接下來，開發人員根
    ''' 據實際需要可加入開發者自已的為完成功能的代碼．
    ''' Overrides Protected Sub fBasetlSearchClick()
    ''' 'Call fBasetlSearchClick()調用父類的函數
    ''' Call fBasetlSearchClick()
    ''' End Sub
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub fBasetlSearchClick()
        sbInfo.Text = ""
        tlSave.Enabled = False
        tlModify.Enabled = False
        tlDel.Enabled = False
        tlPrint.Enabled = False
        tlImport.Enabled = False
        tlExport.Enabled = False
        Call fBaseClearItems()
    End Sub
    ''' <summary>
    ''' 當點刪除按鈕時被調用，當窗體從該窗體派生時，用於標示刪除是否不成功，如果該函數返回值為True，
    ''' ，則代表成功，否則代時不成功
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overridable Function fBaseDeleteData() As Boolean

    End Function
    ''' <summary>
    ''' 當刪除數完成後調用該函數，用於更新界面的內容的顯示，在被繼承的窗體中可不繼承該函數，系統
    ''' 默會會調用該函數，當需要顯示用戶自已編輯的內容時，可繼承在該函數中完成相應的代碼。
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub fBaseDeleteDataUpdateFormItems()

    End Sub
    ''' <summary>
    ''' 當單擊打印按鈕時調用該函數觸發打印動作，當被繼承的窗體需要實現打印功能時，必需在繼承類中覆蓋
    ''' 該函數，當未被繼承時，該函數不作任何動作，示例:
    ''' 當需要繼承該函數時，示例代碼如下:
    ''' Overrides Protected Sub fBasetlPrintClick()
    ''' End Sub
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub fBasetlPrintClick()
    End Sub
    ''' <summary>
    ''' 當單擊導入按鈕時調用該函數，用於觸發導入功能，當繼承該函數時，開發人員根據需要實現導入功能，
    ''' 並把代碼添加到該函數中，同樣在繼承時，需先調用父類函數，如下所示:
    ''' 'Call fBasetlImportClick()調用父類函數。
    ''' Call fBasetlImportClick()
    ''' End Sub
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub fBasetlImportClick()
    End Sub
    ''' <summary>
    ''' 當單擊導入按鈕時調用該函數，用於觸發導入功能，當繼承該函數時，開發人員根據需要實現導入功能，
    ''' 並把代碼添加到該函數中，同樣在繼承時，需先調用父類函數，如下所示:
    ''' Overrides Protected Sub fBasetlImportClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ''' 'Call fBasetlImportClick(sender, e)調用父類函數。
    ''' Call fBasetlImportClick(sender, e)
    ''' End Sub
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub fBasetlImportClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' 當單擊導出按鈕時調用該函數，用於觸發導出功能，當繼承該函數時，開發人員根據需要實現導出功能，
    ''' 並把代碼添加到該函數中，同樣在繼承時，需先調用父類函數，如下所示:
    ''' Overrides Protected Sub fBasetlExportClick()
    ''' 'Call fBasetlExportClick()調用父類函數。
    ''' Call fBasetlExportClick()
    ''' End Sub
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub fBasetlExportClick()
    End Sub
    ''' <summary>
    ''' 當單擊保存按鈕時，先檢查用戶輸入的數據是否符合邏輯，檢查用戶是否輸入有誤。該檢查在
    ''' 繼承類中可以被覆蓋，也可不覆蓋，當該函數返回後為True時，代碼往下走，否則，不執行任
    ''' 何動作，相應代碼如下:
    ''' Overrides Protected Function fBaseBlnSaveData() As Boolean
    ''' End Function
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overridable Function fBaseBlnSaveData() As Boolean

    End Function
    ''' <summary>
    ''' 當所有檢查合格後，調用該函數，用於保存數據，當繼承該函數時，必需在子函數中先調用父類的代碼，
    ''' 保存數據包括了對數據的新增，及更新動作，在該函數中，用戶可通輸入的blnAddNew值在函數中判斷，
    ''' 該函數返回值為True時代表成功，否則為失敗，開發人員可在此判斷並根據函數返回值，設置提示信息和
    ''' 過程相關的信息。示例用戶實現該函數的代碼為:
    ''' Overrides Protected Function fBaseSaveData(ByVal blnAddNew As Boolean) As Boolean
    ''' '調用父函數
    ''' Call fBaseSaveData(blnAddNew)
    ''' End Function
    ''' </summary>
    ''' <param name="blnAddNew"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overridable Function fBaseSaveData(ByVal blnAddNew As Boolean) As Boolean

    End Function
    ''' <summary>
    ''' 當操作成功後，該函數的作用是用於刷新界面，使得新增資料後，用戶還能繼續輸入，示例如下代
    ''' 表繼承類中實現該函數的代碼:
    ''' Overrides Protected Sub fBaseSaveAddNewUpdateFormItems()
    ''' '.....用戶添加的用於更新窗體資料的相關代碼.....
    ''' End Sub
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub fBaseSaveAddNewUpdateFormItems()

    End Sub
    ''' <summary>
    ''' 當修改後的資料被保存後成功，調用該函數，使得用戶能繼續修改資料，該函數是相對應新增狀態下的
    ''' 　完的用戶界面的刷新，使得用戶能繼續操作新增或修改資料。當繼承該函數時，代碼入下所示:
    ''' Overrides Protected Sub fBaseSaveModifyUpdateFormItems()
    ''' '添加用戶自已的代碼
    ''' End Sub
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub fBaseSaveModifyUpdateFormItems()

    End Sub

    Private Sub frmBaseForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Try
            ' Only the enHandRestart registration result asks for confirmation. Answering No
            ' cancels the close and writes no logout record. Every other result logs and closes
            ' without a prompt, so the close from Timer2 is never held up by a dialog.
            If clsPublic.gSoftRegInfo.RegReturn = clsPublic.enSoftRegResult.enHandRestart Then
                If MsgBox("您確實要退出嗎?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Msg") = MsgBoxResult.No Then
                    e.Cancel = True
                Else
                    '寫登出信息
                    Call fSysSet.gWriteUserFormLoginLog(False, Me.Tag.ToString.Trim, Me.Text.Trim)
                End If
            Else
                '寫登出信息
                Call fSysSet.gWriteUserFormLoginLog(False, Me.Tag.ToString.Trim, Me.Text.Trim)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmBaseForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' Escape follows the same two-step path as the Exit button.
            Case Keys.Escape : Call tlExit_Click(sender, e)
        End Select
    End Sub

    Private Sub frmBaseForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        ' Under Mono the grids get, before the screen fills them, the .NET grid behaviour that Mono leaves out.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then Call fMonoGrids(Me)
        sbVer.Text = "ver:" & Me.ProductVersion

        Try
            ' Report files are refreshed on a separate thread so Load does not wait on the network
            ' share. A failure to start the thread is ignored.
            fThread = New System.Threading.Thread(AddressOf fUpdateRptSystem)
            fThread.Start()
        Catch ex As Exception

        End Try

        ' The toolbar and status bar are set up through the same path as the Refresh button.
        Call tlRefresh_Click(sender, e)

        Timer1.Enabled = False
        Timer2.Enabled = False
        If clsPublic.gSoftRegInfo.RegReturn <> clsPublic.enSoftRegResult.enHandRestart Then
            Dim x As New Random()
            Select Case clsPublic.gSoftRegInfo.RegReturn
                Case clsPublic.enSoftRegResult.enMinRestart
                    Timer1.Interval = 1000
                    ' The form closes after a countdown in seconds. The timer ticks once a second
                    ' and Next's upper bound is exclusive, so Tag starts between 600 and 1140. For
                    ' example, Next returning 12 gives 720 ticks, about twelve minutes, before
                    ' Timer2 starts.
                    Timer1.Tag = x.Next(10, 20) * 60
                Case clsPublic.enSoftRegResult.enNumberTimes
                    ' Tag is 0, so the first tick, 10 to 29 seconds after load, hands over
                    ' straight to Timer2.
                    Timer1.Interval = x.Next(10, 30) * 1000
                    Timer1.Tag = 0
                Case clsPublic.enSoftRegResult.enRandRestart
                    ' Tag is 0 here too, so the first tick, 5 to 14 seconds after load, hands over
                    ' to Timer2.
                    Timer1.Interval = x.Next(5, 15) * 1000
                    Timer1.Tag = 0
            End Select
            ' Other result values keep the designer defaults: a 100 ms interval and a Tag of
            ' Nothing. Timer1_Tick reads that as 0, so they also reach Timer2 on the first tick.
            Timer1.Enabled = True
        End If

    End Sub

    Private Sub fMonoGrids(ByVal ctl As Control)
        For Each c As Control In ctl.Controls
            If TypeOf c Is DataGridView Then Call fMonoGrid(c) Else Call fMonoGrids(c)
        Next
    End Sub

    ''' <summary>
    ''' Mono's DataGridView (6.8) never raises UserDeletingRow or DefaultValuesNeeded, ends an edit in the
    ''' new row while the row is still the new row (its cells read empty in CellEndEdit), and its combo
    ''' cell neither shows nor commits the item's value: these handlers do as .NET does.
    ''' </summary>
    Private Sub fMonoGrid(ByVal dgv As DataGridView)
        AddHandler dgv.KeyDown, AddressOf fMonoGrid_KeyDown
        AddHandler dgv.RowEnter, AddressOf fMonoGrid_RowEnter
        AddHandler dgv.CellEndEdit, AddressOf fMonoGrid_CellEndEdit
        AddHandler dgv.CellLeave, AddressOf fMonoGrid_CellLeave
        For Each col As DataGridViewColumn In dgv.Columns
            If TypeOf col Is DataGridViewComboBoxColumn Then col.CellTemplate = New clsMonoComboCell
        Next
    End Sub

    ' The Delete key: each selected row is asked for before Mono removes it; a refused one is unselected and so kept.
    Private Sub fMonoGrid_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim dgv As DataGridView = sender
        Dim mRows As New List(Of DataGridViewRow)
        If e.KeyCode <> Keys.Delete OrElse Not dgv.AllowUserToDeleteRows Then Exit Sub
        For Each mRow As DataGridViewRow In dgv.SelectedRows
            If Not mRow.IsNewRow Then mRows.Add(mRow)
        Next
        For Each mRow As DataGridViewRow In mRows
            Dim mArgs As New DataGridViewRowCancelEventArgs(mRow)
            fRaise(dgv, "OnUserDeletingRow", mArgs)
            If mArgs.Cancel Then mRow.Selected = False
        Next
    End Sub

    ' Entering the new row asks for its default values.
    Private Sub fMonoGrid_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim dgv As DataGridView = sender
        If e.RowIndex = dgv.NewRowIndex Then fRaise(dgv, "OnDefaultValuesNeeded", New DataGridViewRowEventArgs(dgv.Rows(e.RowIndex)))
    End Sub

    ' An edit that ended in the new row ends again once Mono has made it a row (the cell is left then).
    Private Sub fMonoGrid_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim dgv As DataGridView = sender
        fMonoEndEditGrid = dgv
        fMonoEndEdit = IIf(e.RowIndex = dgv.NewRowIndex, e, Nothing)
    End Sub

    Private Sub fMonoGrid_CellLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim dgv As DataGridView = sender
        Dim mArgs As DataGridViewCellEventArgs = fMonoEndEdit
        If mArgs Is Nothing OrElse dgv IsNot fMonoEndEditGrid OrElse e.RowIndex = dgv.NewRowIndex Then Exit Sub
        fMonoEndEdit = Nothing
        fRaise(dgv, "OnCellEndEdit", mArgs)
    End Sub

    Private Shared Sub fRaise(ByVal dgv As DataGridView, ByVal name As String, ByVal e As EventArgs)
        GetType(DataGridView).GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(dgv, New Object() {e})
    End Sub

    Protected Overridable Sub tlAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlAddNew.Click
        sbInfo.Text = ""
        ' Me.Tag must hold the form's id. Permission checks, the report lookup and the logout
        ' record all key on it.
        If fSysSet.gUserPermissions(Me.Tag.ToString.Trim, clsPublic.UserPermissions.UserNew) = False Then Exit Sub
        Call fBasetlAddNewClick()
    End Sub

    Protected Overridable Sub tlModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlModify.Click
        sbInfo.Text = ""
        If fSysSet.gUserPermissions(Me.Tag.ToString.Trim, clsPublic.UserPermissions.UserModify) = False Then Exit Sub
        Call fBasetlModifyClick()
    End Sub

    Protected Overridable Sub tlSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlSearch.Click
        sbInfo.Text = ""
        If fSysSet.gUserPermissions(Me.Tag.ToString.Trim, clsPublic.UserPermissions.UserSearch) = False Then Exit Sub
        Call fBasetlSearchClick()
    End Sub

    Protected Overridable Sub tlDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlDel.Click
        sbInfo.Text = ""
        If fSysSet.gUserPermissions(Me.Tag.ToString.Trim, clsPublic.UserPermissions.UserDelete) = False Then Exit Sub
        If MsgBox("您確實要刪除當前資料嗎？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Msg") = MsgBoxResult.Yes Then
            ' The base fBaseDeleteData returns False, so the screen is refreshed only when a
            ' derived form reports a successful delete.
            If fBaseDeleteData() = True Then
                Call fBaseDeleteDataUpdateFormItems()
            End If
        End If
    End Sub

    Protected Overridable Sub tlPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlPrint.Click
        sbInfo.Text = ""
        If fSysSet.gUserPermissions(Me.Tag.ToString.Trim, clsPublic.UserPermissions.UserPrint) = False Then Exit Sub
        Call fBasetlPrintClick()
    End Sub

    Protected Overridable Sub tlImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlImport.Click
        sbInfo.Text = ""
        If fSysSet.gUserPermissions(Me.Tag.ToString.Trim, clsPublic.UserPermissions.UserImport) = False Then Exit Sub
        ' Both overloads are called, so a derived form can override either the plain one or the
        ' one with sender and e.
        Call fBasetlImportClick()
        Call fBasetlImportClick(sender, e)
    End Sub

    Protected Overridable Sub tlExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlExport.Click
        sbInfo.Text = ""
        If fSysSet.gUserPermissions(Me.Tag.ToString.Trim, clsPublic.UserPermissions.UserExport) = False Then Exit Sub
        Call fBasetlExportClick()
    End Sub

    Protected Overridable Sub tlRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlRefresh.Click
        ' The toolbar is reset before fBaseInit, which in turn clears the input items.
        Call fBaseInitToolBar()
        Call fBaseInit()
    End Sub

    Protected Overridable Sub tlSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlSave.Click
        Dim sIntentionStr As String
        Dim blnNew As Boolean

        sbInfo.Text = ""
        ' The base check returns False, so nothing is saved unless a derived form overrides it.
        If fBaseBlnSaveData() = False Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        tlSave.Enabled = False
        ' The intent comes from the status label set by the Add or Modify click.
        sIntentionStr = sbNote.Text.Trim

        If sIntentionStr = tlAddNew.Text.Trim Then
            blnNew = fBaseSaveData(True)
            If blnNew = True Then
                Call fBaseSaveAddNewUpdateFormItems()
            End If
            ' After an add, Save is re-enabled whether or not the insert succeeded, so the user
            ' can go on entering records.
            tlSave.Enabled = True
        ElseIf sIntentionStr = tlModify.Text.Trim Then
            blnNew = fBaseSaveData(False)
            If blnNew = True Then
                Call fBaseSaveModifyUpdateFormItems()
            Else
                ' After an update, Save stays disabled only when the update succeeded.
                tlSave.Enabled = True
            End If
        End If

        Me.Cursor = Cursors.Default
    End Sub

    Protected Overridable Sub tlExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlExit.Click
        ' While editing, Add is disabled, so Exit or Escape first drops back to the idle toolbar.
        ' A second press closes the form.
        If tlAddNew.Enabled = True Then
            Call Me.Close()
        Else
            Call tlRefresh_Click(sender, e)
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Tag & "" turns a missing tag into "", and Val("") is 0, so an unset countdown counts as
        ' expired.
        If Val(Timer1.Tag & "") <= 0 Then
            Timer1.Enabled = False
            Dim x As New Random()
            ' A second random delay of 5 to 14 seconds passes before the form closes.
            Timer2.Interval = x.Next(5, 15) * 1000
            Timer2.Enabled = True
        Else
            Timer1.Tag = Val(Timer1.Tag & "") - 1
        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' The timer is stopped first so that the close and the message after it happen only once.
        Timer2.Enabled = False
        Call Me.Close()
        ' This runs after Close has returned, including the FormClosing logout record.
        Call fSysSet.gShowSoftwareVender()

    End Sub
End Class
