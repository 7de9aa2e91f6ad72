' Maintains one header record and its detail lines. The header is saved through stored procedures;
' the detail lines come from tbl026 and are edited in dgvResult, with fDtResult holding the same
' rows. In the grid, column 0 holds the line code, 1 the part number and 5 the unit name. Columns
' 2 and 6 are lookup cells whose Tag holds the part id and unit id, and those ids are what is
' stored. fDvPN and fDvUnit translate between these ids and the displayed text. fUpdateDgvResult
' reads the header id from txtC002.Tag, which fBaseSaveData sets for a new header, so the header
' must be saved before the detail rows. Excel import starts on an STA worker thread, which hands
' the work back to the UI thread.
Imports System.Threading
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Math
Imports System.Data.SqlClient

Public Class C010
    ''' <summary>
    ''' Holds the most recent import thread, which runs fImportData.
    ''' </summary>
    Dim fThread As Thread
    ''' <summary>
    ''' Shared helper used for queries, table updates, lookup dialogs and layout.
    ''' </summary>
    Dim fSysSet As New sysPublic.clsPublic

    ''' <summary>
    ''' Views over the PN and Unit tables; every reader sets its own RowFilter first because the
    ''' filter left by the previous use stays in place.
    ''' </summary>
    Dim fDvPN As DataView
    Dim fDvUnit As DataView

    ''' <summary>
    ''' Detail rows in the tbl026 layout; rows created on this form get c001 = 0, and gUpdateTable
    ''' writes this table back.
    ''' </summary>
    Dim fDtResult As New DataTable
    ''' <summary>
    ''' Holds the PN and Unit tables; the grid lookup dialogs search these tables directly.
    ''' </summary>
    Dim fDsResultSearch As New DataSet

    ''' <summary>
    ''' Expects a fixed sheet layout: column 1 of rows 0 to 3 holds the header fields, and detail
    ''' lines start at row 6 with columns code, part number, flag text, quantity, unit name and
    ''' remark. A detail row is skipped when its part number is not in fDvPN.
    ''' </summary>
    Private Sub fImportDataAddList(ByVal dt As DataTable)
        Dim intC007 As Integer = 0
        Dim intRow As Integer = 0
        txtC002.Text = dt.Rows(0).Item(1)
        txtC003.Text = dt.Rows(1).Item(1)
        ' The date is only taken when it parses; otherwise dtC004 keeps its current value.
        If IsDate(dt.Rows(2).Item(1)) Then
            dtC004.Value = dt.Rows(2).Item(1)
        End If
        txtC005.Text = dt.Rows(3).Item(1)
        '單頭資料匯入

        '單身資料匯入
        For i As Integer = 6 To dt.Rows.Count - 1
            ' The view columns carry the aliases 編號 and 名稱, so the filters use those names rather
            ' than c002.
            fDvPN.RowFilter = "編號='" & Trim(dt.Rows(i).Item(1) & "") & "'"
            If fDvPN.Count > 0 Then
                fDvUnit.RowFilter = "名稱='" & Trim(dt.Rows(i).Item(4) & "") & "'"
                If fDvUnit.Count > 0 Then
                    ' Unit id from column c001; a unit name that is not found leaves id 0 in the
                    ' cell Tag and in c007.
                    intC007 = fDvUnit(0).Item(0)
                Else
                    intC007 = 0
                End If

                With dgvResult
                    ' Only the text 是 makes the flag True. The quantity is shown with six
                    ' decimals, so "2.5" becomes "2.500000". "..." fills the two lookup cells.
                    intRow = .Rows.Add(Trim(dt.Rows(i).Item(0) & ""), Trim(dt.Rows(i).Item(1) & ""), "...", _
                              IIf(Trim(dt.Rows(i).Item(2) & "") = "是", True, False), Format(Val(dt.Rows(i).Item(3) & ""), "0.000000"), _
                              Trim(dt.Rows(i).Item(4) & ""), "...", Trim(dt.Rows(i).Item(5) & ""))

                    ' The ids kept in Tags are what fAddBomList and saving read back; the visible
                    ' text is for display only.
                    .Item(2, intRow).Tag = fDvPN(0).Item(0)
                    .Item(6, intRow).Tag = intC007
                End With

                Dim dRow As DataRow
                dRow = fDtResult.NewRow
                dRow("c001") = 0
                ' For a new header this value is overwritten by fUpdateDgvResult once the header
                ' has its id.
                dRow("c002") = Val(txtC002.Tag & "")
                dRow("c003") = Trim(dt.Rows(i).Item(0) & "")
                dRow("c004") = fDvPN(0).Item(0)
                dRow("c005") = IIf(Trim(dt.Rows(i).Item(2) & "") = "是", True, False)
                dRow("c006") = Val(dt.Rows(i).Item(3) & "")
                dRow("c007") = intC007
                dRow("c008") = Trim(dt.Rows(i).Item(5) & "")
                dRow("c009") = sysPublic.clsPublic.gUserLoginInfo.UserID
                fDtResult.Rows.Add(dRow)
            End If
        Next
        '單身資料匯入 
    End Sub

    ''' <summary>
    ''' Started on the thread that fBasetlImportClick sets to STA for the file dialog, and run on
    ''' the UI thread. Errors only go to the status bar.
    ''' </summary>
    Private Sub fImportData()
        ' When called from the worker thread, the method runs itself again on the UI thread
        ' through Invoke and returns. Invoke waits, so the worker ends after the dialog and import
        ' finish.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf fImportData))
            Return
        End If
        Dim objLoadExcel As New OpenFileDialog
        Dim dt As DataTable
        With objLoadExcel
            .Filter = "Excel 文件(*.xls)|*.xls"
            .DefaultExt = "*.xls"
        End With

        Try
            sbInfo.Text = ""
            If objLoadExcel.ShowDialog() = Windows.Forms.DialogResult.OK Then
                dt = New DataTable
                ' The table from gExecuteDT for the chosen file replaces the empty table created
                ' just above.
                dt = fSysSet.gExecuteDT(objLoadExcel.FileName.Trim)
                ' An empty result imports nothing and shows no message.
                If dt.Rows.Count = 0 Then Exit Sub
                fImportDataAddList(dt)
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds both lookup tables and their views. In each table c001 stays the id and column 1 is
    ''' the displayed part number or unit name, which the grid code reads as Item(1).
    ''' </summary>
    Private Sub fLoadPNUnit()
        fDsResultSearch = New DataSet
        fDsResultSearch.Tables.Clear()
        fDsResultSearch.Tables.Add("PN")
        fDsResultSearch.Tables.Add("Unit")

        ' The overload that takes a table fills that table; PN is ordered by part number.
        fSysSet.gExecuteDT("select c001,c002 N'編號',c003 N'名稱',c004 N'封裝方式',c005 N'規格',c006 N'備註' from tbl024 order by c002", fDsResultSearch.Tables("PN"))
        fDvPN = New DataView(fDsResultSearch.Tables("PN"))

        fSysSet.gExecuteDT("select c001,c002 N'名稱' from tbl027 order by c002", fDsResultSearch.Tables("Unit"))
        fDvUnit = New DataView(fDsResultSearch.Tables("Unit"))
    End Sub

    ''' <summary>
    ''' Also controls the lookups: CellClick and KeyDown return early while the grid is read-only,
    ''' and DefaultValuesNeeded only fills new rows when adding is allowed.
    ''' </summary>
    Private Sub fAllowEditDgvResult(ByVal blnEdit As Boolean)
        With dgvResult
            .AllowUserToAddRows = blnEdit
            .AllowUserToDeleteRows = blnEdit
            .ReadOnly = Not blnEdit
        End With
    End Sub

    ''' <summary>
    ''' Reloads the detail lines of header mMainBOMID into fDtResult and the grid in the same order,
    ''' so grid row i matches table row i; fAddBomList relies on this. An id of -1 gives an empty
    ''' table with the tbl026 columns.
    ''' </summary>
    Private Sub fLoadDgvResultList(ByVal mMainBOMID As Integer)
        Dim strSql As String
        Dim strc003 As String = ""
        strSql = "select c001,c002,c003,c004,c005,c006,c007,c008,c009 from tbl026 where c002=" & mMainBOMID

        dgvResult.Rows.Clear()

        fDtResult = New DataTable
        fSysSet.gExecuteDT(strSql, fDtResult)

        With dgvResult
            For i As Integer = 0 To fDtResult.Rows.Count - 1
                ' Part and unit ids are matched on c001, and the displayed text comes from column
                ' 1 of the filtered view.
                fDvPN.RowFilter = "c001=" & fDtResult.Rows(i)("c004")
                fDvUnit.RowFilter = "c001=" & fDtResult.Rows(i)("c007")
                If fDvUnit.Count > 0 Then
                    ' A missing unit shows a blank name, but the cell Tag still keeps the stored
                    ' id.
                    strc003 = fDvUnit(0).Item(1)
                Else
                    strc003 = ""
                End If

                .Rows.Add(fDtResult.Rows(i)("c003"), fDvPN(0).Item(1), "...", fDtResult.Rows(i)("c005"), fDtResult.Rows(i)("c006"), _
                          strc003, "...", fDtResult.Rows(i)("c008"))
                .Item(2, i).Tag = fDtResult.Rows(i)("c004")
                .Item(6, i).Tag = fDtResult.Rows(i)("c007")
            Next
        End With
    End Sub

    ''' <summary>
    ''' With -1 this yields an editable, empty grid whose fDtResult is ready to receive new rows.
    ''' </summary>
    Private Sub fEditDgvResult(ByVal mMainBOMID As Integer)
        fAllowEditDgvResult(True)

        fLoadDgvResultList(mMainBOMID)
    End Sub

    ''' <summary>
    ''' Writes fDtResult through gUpdateTable. For a new header, every row's c002 is first set to
    ''' the header id that fBaseSaveData placed in txtC002.Tag. Returns False and shows the error in
    ''' the status bar on failure, and callers then leave the form unchanged.
    ''' </summary>
    Private Function fUpdateDgvResult(ByVal blnAddNew As Boolean) As Boolean
        Dim strSql As String
        Dim intIdx As Integer = 0

        strSql = "select c001,c002,c003,c004,c005,c006,c007,c008,c009 from tbl026"

        sbInfo.Text = ""
        Try
            If blnAddNew Then
                For intIdx = 0 To fDtResult.Rows.Count - 1
                    fDtResult.Rows(intIdx).Item("c002") = Val(txtC002.Tag & "")
                Next
                ' The two statements differ only in their WHERE clause: -1 for a new header, the
                ' current header id otherwise.
                strSql = strSql & " where c002=-1"
            Else
                strSql = strSql & " where c002=" & Val(txtC002.Tag & "")
            End If
            fSysSet.gUpdateTable(fDtResult, strSql)

            Return True
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString
            Return False
        End Try
    End Function

    '整列資料匯入資料列清單中,選定成功後即直接匯入資料列清單.
    Private Sub fAddBomList(ByVal RowIdx As Integer)
        With dgvResult
            Dim drData As DataRow
            If .Rows.Count - 1 = fDtResult.Select().Length Then
                fDtResult.Select()(RowIdx).Item("c003") = .Item(0, RowIdx).Value
                fDtResult.Select()(RowIdx).Item("c004") = Val(.Item(2, RowIdx).Tag & "")
                fDtResult.Select()(RowIdx).Item("c005") = .Item(3, RowIdx).Value
                fDtResult.Select()(RowIdx).Item("c006") = Val(.Item(4, RowIdx).Value & "")
                fDtResult.Select()(RowIdx).Item("c007") = Val(.Item(6, RowIdx).Tag & "")
                fDtResult.Select()(RowIdx).Item("c008") = .Item(7, RowIdx).Value
                fDtResult.Select()(RowIdx).Item("c009") = sysPublic.clsPublic.gUserLoginInfo.UserID
            Else
                drData = fDtResult.NewRow

                drData("c001") = 0
                drData("c002") = Val(txtC002.Tag & "")
                drData("c003") = .Item(0, RowIdx).Value
                drData("c004") = Val(.Item(2, RowIdx).Tag & "")
                drData("c005") = .Item(3, RowIdx).Value
                drData("c006") = Val(.Item(4, RowIdx).Value & "")
                drData("c007") = Val(.Item(6, RowIdx).Tag & "")
                drData("c008") = .Item(7, RowIdx).Value
                drData("c009") = sysPublic.clsPublic.gUserLoginInfo.UserID
                fDtResult.Rows.Add(drData)
            End If
        End With
    End Sub

    '整列資料匯入資料列清單中,選定成功後即直接匯入資料列清單.
    Private Sub fAddBomList(ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        With dgvResult
            Dim drData As DataRow
            If .Rows.Count - 1 = fDtResult.Rows.Count Then
                fDtResult.Rows(e.RowIndex).Item("c003") = .Item(0, e.RowIndex).Value
                fDtResult.Rows(e.RowIndex).Item("c004") = Val(.Item(2, e.RowIndex).Tag & "")
                fDtResult.Rows(e.RowIndex).Item("c005") = .Item(3, e.RowIndex).Value
                fDtResult.Rows(e.RowIndex).Item("c006") = Val(.Item(4, e.RowIndex).Value & "")
                fDtResult.Rows(e.RowIndex).Item("c007") = Val(.Item(6, e.RowIndex).Tag & "")
                fDtResult.Rows(e.RowIndex).Item("c008") = .Item(7, e.RowIndex).Value
                fDtResult.Rows(e.RowIndex).Item("c009") = sysPublic.clsPublic.gUserLoginInfo.UserID
            Else
                drData = fDtResult.NewRow

                drData("c001") = 0
                drData("c002") = Val(txtC002.Tag & "")
                drData("c003") = .Item(0, e.RowIndex).Value
                drData("c004") = Val(.Item(2, e.RowIndex).Tag & "")
                drData("c005") = .Item(3, e.RowIndex).Value
                drData("c006") = Val(.Item(4, e.RowIndex).Value & "")
                drData("c007") = Val(.Item(6, e.RowIndex).Tag & "")
                drData("c008") = .Item(7, e.RowIndex).Value
                drData("c009") = sysPublic.clsPublic.gUserLoginInfo.UserID
                fDtResult.Rows.Add(drData)
            End If
        End With
    End Sub

    '新增資料完成後，清除所有輸入欄位資料
    Protected Overrides Sub fBaseClearItems()
        txtC002.Text = ""
        txtC003.Text = ""
        txtC005.Text = ""
        dtC004.Value = Today
        dgvResult.Rows.Clear()

        txtC002.ReadOnly = False
    End Sub

    Protected Overrides Sub fBaseInitToolBar()
        ' The base class sets the toolbar first; import and search are then switched back on.
        MyBase.fBaseInitToolBar()
        tlSearch.Enabled = True
        tlImport.Enabled = True
    End Sub

    '清除所有編輯項目及狀態
    '異動畫面按鈕狀態
    Protected Overrides Sub fBaseInit()
        ' After the base reset, the header lookup is re-enabled and the grid is locked.
        MyBase.fBaseInit()
        btnFindC002.Enabled = True

        fAllowEditDgvResult(False)
    End Sub

    ''' <summary>
    ''' The only required field is the txtC002 text.
    ''' </summary>
    Protected Overrides Function fBaseBlnSaveData() As Boolean
        If txtC002.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & lblC002.Text.Trim & "!" : txtC002.Focus() : Return False
        End If

        Return True
    End Function

    Protected Overrides Function fBaseSaveData(ByVal blnAddNew As Boolean) As Boolean
        Dim cnSave As New SqlClient.SqlConnection(sysPublic.clsPublic.gStrConn.StrCnn)
        Dim cmSave As New SqlClient.SqlCommand
        Dim objID, objInfo As SqlParameter

        Try
            cnSave.Open()
            cmSave.CommandText = IIf(blnAddNew, "usp_InsertTbl025", "usp_UpdateTbl025")
            cmSave.CommandType = CommandType.StoredProcedure
            cmSave.Connection = cnSave

            cmSave.Parameters.Clear()
            objID = New SqlParameter
            If Not blnAddNew Then cmSave.Parameters.Add("@c001", SqlDbType.Int).Value = Val(txtC002.Tag & "")
            cmSave.Parameters.Add("@c002", SqlDbType.NVarChar, 50).Value = txtC002.Text.Trim
            cmSave.Parameters.Add("@c003", SqlDbType.NVarChar, 20).Value = txtC003.Text.Trim
            ' The date is sent as "yyyy-MM-dd" text, which is exactly 10 characters for the
            ' NChar(10) parameter.
            cmSave.Parameters.Add("@c004", SqlDbType.NChar, 10).Value = Format(dtC004.Value, "yyyy-MM-dd")
            cmSave.Parameters.Add("@c005", SqlDbType.NVarChar, 100).Value = txtC005.Text.Trim
            cmSave.Parameters.Add("@c006", SqlDbType.Int).Value = sysPublic.clsPublic.gUserLoginInfo.UserID
            If blnAddNew Then
                objID = cmSave.Parameters.Add("@c001", SqlDbType.Int)
                objID.Direction = ParameterDirection.Output
            End If

            objInfo = cmSave.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            objInfo.Direction = ParameterDirection.Output
            cmSave.ExecuteNonQuery()
            If blnAddNew Then txtC002.Tag = Val(objID.Value & "")
            sbInfo.Text = objInfo.Value.ToString.Trim

            cnSave.Close()
            ' The catch closes only a connection that has not yet been set to Nothing here.
            cnSave = Nothing

            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            If cnSave IsNot Nothing Then cnSave.Close()
            Return False
        End Try
    End Function

    Protected Overrides Function fBaseDeleteData() As Boolean
        Dim cnDelete As New SqlClient.SqlConnection(sysPublic.clsPublic.gStrConn.StrCnn)
        ' Deletes the header whose id is in txtC002.Tag; success follows the same @RETURN = "OK"
        ' rule as saving.
        Dim cmDelete As New SqlClient.SqlCommand("usp_DeleteTbl025", cnDelete)
        Dim objInfo As SqlParameter

        Try
            cnDelete.Open()
            cmDelete.CommandType = CommandType.StoredProcedure

            cmDelete.Parameters.Clear()
            cmDelete.Parameters.Add("@c001", SqlDbType.Int).Value = Val(txtC002.Tag & "")

            objInfo = cmDelete.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            objInfo.Direction = ParameterDirection.Output
            cmDelete.ExecuteNonQuery()
            sbInfo.Text = objInfo.Value.ToString.Trim

            cnDelete.Close()
            cnDelete = Nothing

            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            If cnDelete IsNot Nothing Then cnDelete.Close()
            Return False
        End Try
    End Function

    Protected Overrides Sub fBaseSaveAddNewUpdateFormItems()
        ' Detail rows are written only after the header save. On success, the form is cleared and
        ' an empty detail set (-1) is loaded for the next entry; on failure, the entered data
        ' stays on screen.
        If fUpdateDgvResult(True) Then
            fBaseClearItems()
            fEditDgvResult(-1)
            txtC002.Focus()
        End If
    End Sub

    Protected Overrides Sub fBaseSaveModifyUpdateFormItems()
        ' After an update, the detail rows are written, then the form and toolbar go back to
        ' browse state.
        If fUpdateDgvResult(False) Then
            fBaseInit()
            fBaseInitToolBar()
        End If
    End Sub

    Protected Overrides Sub fBaseDeleteDataUpdateFormItems()
        fBaseInit()
        fBaseInitToolBar()
    End Sub

    '新增資料時控制項設定
    Protected Overrides Sub fBasetlAddNewClick()
        ' Add-new mode opens an empty, editable grid and enables the header lookup.
        MyBase.fBasetlAddNewClick()

        btnFindC002.Enabled = True

        fEditDgvResult(-1)

        txtC002.Focus()
    End Sub

    '異動資料時控制項控制
    Protected Overrides Sub fBasetlModifyClick()
        ' Modify mode keeps the loaded rows editable and locks txtC002 so the header id cannot
        ' change.
        MyBase.fBasetlModifyClick()

        fAllowEditDgvResult(True)
        btnFindC002.Enabled = False
        txtC002.ReadOnly = True
        txtC003.Focus()
    End Sub

    Protected Overrides Sub fBasetlSearchClick()
        MyBase.fBasetlSearchClick()

        btnFindC002.Enabled = True
        txtC002.Focus()
    End Sub

    '匯入資料
    Protected Overrides Sub fBasetlImportClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Add-new mode is entered first so the imported rows become a new record. The thread needs
        ' STA because OpenFileDialog requires it; errors from starting the thread are ignored.
        tlAddNew_Click(sender, e)
        Try
            fThread = New Thread(AddressOf fImportData)
            fThread.SetApartmentState(ApartmentState.STA)
            fThread.Start()
        Catch ex As Exception

        End Try
    End Sub


    Protected Overrides Sub tlRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)

        ' fLoadPNUnit is called only from here in this class, and the lookups and import need the
        ' views it builds.
        fLoadPNUnit()
    End Sub

    Private Sub C010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Places the lookup button beside txtC002.
        fSysSet.gSetFindButtonSizeLocation(txtC002, btnFindC002)
    End Sub

    ''' <summary>
    ''' Shared by three text boxes through late binding on sender; on entry it highlights the box
    ''' and selects all its text, and any error there is ignored.
    ''' </summary>
    Private Sub txtC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Enter, txtC003.Enter, txtC005.Enter
        sender.backcolor = sysPublic.clsPublic.gColor.GotColor

        Try
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtC002_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC002.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                ' F3 opens the lookup only when the button is enabled, so it follows the current
                ' mode.
                If btnFindC002.Enabled Then btnFindC002_Click(sender, e)
        End Select
    End Sub

    Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Leave, txtC003.Leave, txtC005.Leave
        sender.backcolor = sysPublic.clsPublic.gColor.LostColor
    End Sub

    ''' <summary>
    ''' Handles clicks on the "..." cells in columns 2 and 6. The search starts from the text in the
    ''' column to the left (part number or unit name). The chosen id goes to the clicked cell's Tag
    ''' and the chosen text to the left column, then the row is copied to fDtResult. Rows with a
    ''' blank code are ignored.
    ''' </summary>
    Private Sub dgvResult_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvResult.CellClick
        Dim strSearch As String = ""
        Dim CurDataQuery As sysPublic.clsPublic.DataQueryItems

        If dgvResult.ReadOnly Then Exit Sub
        sbInfo.Text = ""

        Select Case e.ColumnIndex
            Case 2, 6
                If e.RowIndex < 0 Then Exit Sub
                If Trim(dgvResult.Item(0, e.RowIndex).Value & "") = "" Then Exit Sub

                If e.ColumnIndex = 2 Then
                    ' For example, part text AB gives the filter [編號] like '%AB%' on the PN table.
                    strSearch = "[編號] like '%" & dgvResult.Item(e.ColumnIndex - 1, e.RowIndex).Value & "%'"
                    CurDataQuery = fSysSet.gShowFormsSearchData(fDsResultSearch.Tables("PN"), 1, strSearch, 800, 438)
                Else
                    strSearch = "[名稱] like '%" & dgvResult.Item(e.ColumnIndex - 1, e.RowIndex).Value & "%'"
                    CurDataQuery = fSysSet.gShowFormsSearchData(fDsResultSearch.Tables("Unit"), 1, strSearch, 532, 438)
                End If

                If CurDataQuery.DlgResult = Windows.Forms.DialogResult.OK Then
                    dgvResult.Item(e.ColumnIndex, e.RowIndex).Tag = CurDataQuery.ReturnValues(0)
                    dgvResult.Item(e.ColumnIndex - 1, e.RowIndex).Value = CurDataQuery.ReturnValues(1)
                    fAddBomList(e.RowIndex)
                End If

                ' After a part lookup, a warning is shown if another row has the same code and
                ' part number; the row itself is kept.
                If e.ColumnIndex = 2 Then
                    With dgvResult
                        For i As Integer = 0 To .Rows.Count - 1
                            If Not i = e.RowIndex And .Item(0, i).Value = .Item(0, e.RowIndex).Value And .Item(1, i).Value = .Item(1, e.RowIndex).Value Then
                                sbInfo.Text = "資料[" & .Item(0, e.RowIndex).Value & "][" & .Item(1, e.RowIndex).Value & "]已存在"
                                Exit For
                            End If
                        Next
                    End With
                End If

            Case Else

        End Select
    End Sub

    '項目編輯完成後才更新資料
    Private Sub dgvResult_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvResult.CellEndEdit
        Try
            sbInfo.Text = ""
            With dgvResult
                Select Case e.ColumnIndex
                    Case 2
                        fDvPN.RowFilter = "c001=" & Val(.Item(2, e.RowIndex).Tag & "")
                        .Item(1, e.RowIndex).Value = fDvPN(0).Item(1).ToString
                    Case 6
                        fDvUnit.RowFilter = "c001=" & Val(.Item(6, e.RowIndex).Tag & "")
                        ' An unknown unit id leaves the name blank.
                        .Item(5, e.RowIndex).Value = IIf(fDvUnit.Count > 0, fDvUnit(0).Item(1), "")
                End Select

                If Trim(.Item(0, e.RowIndex).Value & "") = "" Then Exit Sub

                fAddBomList(e.RowIndex)
            End With
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Normalises the quantity column to six decimals: "1.5" becomes "1.500000", and text that Val
    ''' cannot read becomes "0.000000".
    ''' </summary>
    Private Sub dgvResult_CellParsing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellParsingEventArgs) Handles dgvResult.CellParsing
        sbInfo.Text = ""
        Try
            Select Case e.ColumnIndex
                Case 4
                    e.Value = Format(Val(e.Value & ""), "0.000000")
                    e.ParsingApplied = True
            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Line codes in column 0 must be unique among grid rows. A duplicate cancels validation, which
    ''' keeps focus in the cell; a blank code is allowed.
    ''' </summary>
    Private Sub dgvResult_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvResult.CellValidating
        Try
            sbInfo.Text = ""
            Select Case e.ColumnIndex
                Case 0
                    If e.FormattedValue.ToString.Trim = "" Then Exit Sub
                    With dgvResult
                        For i As Integer = 0 To .Rows.Count - 1
                            If Not i = e.RowIndex And .Item(0, i).Value = e.FormattedValue Then
                                sbInfo.Text = "資料[" & e.FormattedValue & "]已存在"
                                e.Cancel = True
                                Exit For
                            End If
                        Next
                    End With
            End Select
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString
        End Try
    End Sub

    Private Sub dgvResult_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvResult.DefaultValuesNeeded
        If dgvResult.AllowUserToAddRows Then
            ' New rows start with the flag off and a quantity of 1.
            e.Row.Cells(3).Value = False
            e.Row.Cells(4).Value = "1.000000"
        End If
    End Sub

    Private Sub dgvResult_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvResult.EditingControlShowing
        e.CellStyle.BackColor = sysPublic.clsPublic.gColor.GotColor
    End Sub

    ''' <summary>
    ''' F3 on the text columns 1 and 5 works like the "..." click, but starts from the text column
    ''' itself, so the id goes to the Tag of the column to its right (2 or 6).
    ''' </summary>
    Private Sub dgvResult_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvResult.KeyDown
        Dim strSearch As String = ""
        Dim CurDataQuery As sysPublic.clsPublic.DataQueryItems

        If dgvResult.ReadOnly Then Exit Sub
        sbInfo.Text = ""

        Select Case e.KeyCode
            Case Windows.Forms.Keys.F3
                Select Case dgvResult.CurrentCell.ColumnIndex
                    Case 1, 5

                    Case Else
                        Exit Sub
                End Select

                If Trim(dgvResult.Item(0, dgvResult.CurrentCell.RowIndex).Value & "") = "" Then Exit Sub

                If dgvResult.CurrentCell.ColumnIndex = 1 Then
                    strSearch = "[編號] like '%" & dgvResult.Item(dgvResult.CurrentCell.ColumnIndex, dgvResult.CurrentCell.RowIndex).Value & "%'"
                    CurDataQuery = fSysSet.gShowFormsSearchData(fDsResultSearch.Tables("PN"), 1, strSearch, 800, 438)
                Else
                    strSearch = "[名稱] like '%" & dgvResult.Item(dgvResult.CurrentCell.ColumnIndex, dgvResult.CurrentCell.RowIndex).Value & "%'"
                    CurDataQuery = fSysSet.gShowFormsSearchData(fDsResultSearch.Tables("Unit"), 1, strSearch, 532, 438)
                End If

                If CurDataQuery.DlgResult = Windows.Forms.DialogResult.OK Then
                    dgvResult.Item(dgvResult.CurrentCell.ColumnIndex + 1, dgvResult.CurrentCell.RowIndex).Tag = CurDataQuery.ReturnValues(0)
                    dgvResult.Item(dgvResult.CurrentCell.ColumnIndex, dgvResult.CurrentCell.RowIndex).Value = CurDataQuery.ReturnValues(1)
                    fAddBomList(dgvResult.CurrentCell.RowIndex)
                End If

                If dgvResult.CurrentCell.ColumnIndex = 1 Then
                    With dgvResult
                        For i As Integer = 0 To .Rows.Count - 1
                            If Not i = dgvResult.CurrentCell.RowIndex And .Item(0, i).Value = .Item(0, dgvResult.CurrentCell.RowIndex).Value And .Item(1, i).Value = .Item(1, dgvResult.CurrentCell.RowIndex).Value Then
                                sbInfo.Text = "資料[" & .Item(0, dgvResult.CurrentCell.RowIndex).Value & "][" & .Item(1, dgvResult.CurrentCell.RowIndex).Value & "]已存在"
                                Exit For
                            End If
                        Next
                    End With
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Draws a 1-based row number, right-aligned, in the row header, inset 4 pixels from its right
    ''' edge.
    ''' </summary>
    Private Sub dgvResult_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgvResult.RowPostPaint
        Try
            Dim rectOfRectHeader As New Rectangle(e.RowBounds.Location.X, e.RowBounds.Location.Y, sender.RowHeadersWidth - 4, e.RowBounds.Height)
            TextRenderer.DrawText(e.Graphics, _
                (e.RowIndex + 1).ToString, _
                sender.RowHeadersDefaultCellStyle.Font, _
                rectOfRectHeader, _
                sender.RowHeadersDefaultCellStyle.ForeColor, _
                TextFormatFlags.VerticalCenter Or TextFormatFlags.Right)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Marks every live fDtResult row whose c003 matches the deleted grid row's code as Deleted, so
    ''' the next table update removes it. Codes are unique in the grid, so this normally matches a
    ''' single row; errors are ignored.
    ''' </summary>
    Private Sub dgvResult_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles dgvResult.UserDeletingRow
        Dim dRecord As DataRow
        Try
            sbInfo.Text = ""
            For Each dRecord In fDtResult.Rows
                If Not dRecord.RowState = DataRowState.Deleted AndAlso dRecord("c003").ToString = dgvResult.Item(0, e.Row.Index).Value.ToString Then
                    dRecord.Delete()
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnFindC002_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindC002.Click
        Dim CurDataQuery As sysPublic.clsPublic.DataQueryItems
        Dim strSearch As String = ""

        ' The form is in add-new mode when the status note matches the AddNew button text. It then
        ' lists tbl019 rows with c007 = '1' that are not yet used as c002 in tbl025; otherwise it
        ' lists existing headers from v_t25.
        If sbNote.Text.Trim = tlAddNew.Text.Trim Then
            ' Single quotes in the typed text are doubled so it stays inside the SQL string
            ' literal.
            strSearch = "select c001,c002 N'" & lblC002.Text.Trim & "',c003 N'機種名稱',c004 N'客戶機種名稱',c008 N'備註'" & _
                        " from tbl019" & _
                        " where c007='1' and c001 not in(select distinct c002 from tbl025)" & _
                        " and c002 like '%" & Replace(txtC002.Text.Trim, "'", "''") & "%' order by c002"
            CurDataQuery = fSysSet.gShowFormsSearchData(strSearch, 1, 532, 438)
        Else
            strSearch = "select c001,c002_no N'" & lblC002.Text.Trim & "',c002_name N'機種名稱',c002_cusname N'客戶機種名稱',c003 N'" & lblC003.Text.Trim & "',c004 N'" & lblC004.Text.Trim & "',c005 N'" & lblC005.Text.Trim & "'" & _
                        " from v_t25 where c002_no like '%" & Replace(txtC002.Text.Trim, "'", "''") & "%' order by c002_no"
            CurDataQuery = fSysSet.gShowFormsSearchData(strSearch, 1, 700, 438)
        End If

        Try
            sbInfo.Text = ""
            If CurDataQuery.DlgResult = Windows.Forms.DialogResult.OK Then
                ' Column 0 is the id. In add-new mode it is the tbl019 id; an insert in
                ' fBaseSaveData later replaces it with the new header id.
                txtC002.Tag = CurDataQuery.ReturnValues(0).Trim
                txtC002.Text = CurDataQuery.ReturnValues(1).Trim

                ' For an existing header, columns 4 to 6 fill the header fields, its detail lines
                ' are loaded, and modify and delete become available.
                If Not sbNote.Text.Trim = tlAddNew.Text.Trim Then
                    txtC003.Text = CurDataQuery.ReturnValues(4).Trim
                    dtC004.Value = Format(CDate(CurDataQuery.ReturnValues(5)), "yyyy-MM-dd")
                    txtC005.Text = CurDataQuery.ReturnValues(6)
                    fLoadDgvResultList(Val(txtC002.Tag & ""))
                    tlModify.Enabled = True
                    tlDel.Enabled = True
                End If
                txtC003.Focus()
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString
        End Try
    End Sub

End Class
