' Lets an operator move barcodes between two packages ("boxes") and print a label sheet for either
' one. Entering a box number on either side loads its barcodes and header fields from the
' database. Double-clicking a row moves that barcode to the other box, first in the database and
' then in both lists. A new box number can be requested for the current work order. Refresh must
' run first: it checks the posting route and loads the report rows that printing needs, and each
' text box's Tag holds the box number that was last loaded successfully.
Imports sysPublic.clsPublic
Imports system.Data.sqlclient

Public Class H015
    Inherits sysPublic.frmBaseForm

    ''' <summary>
    ''' Report setup rows for this form; column c003 holds a customer number and c004 the path of
    ''' the Excel template to print, filtered per customer when printing.
    ''' </summary>
    Private fDvRpt As DataView
    Private fSysSet As New clsPublic
    Private fRouteItems As RouteItems

    ''' <summary>
    ''' Values written into the label template; PkgQty is filled from a list's item count, so it
    ''' holds the number of barcodes as text.
    ''' </summary>
    Private Structure PrintInfo
        Dim WoNo As String
        Dim ModelNo As String
        Dim CustomerNo As String
        Dim PkgNo As String
        Dim PkgQty As String
        Dim BarcodeList() As String
    End Structure

    ''' <summary>
    ''' Checks the original-box side before printing. The first empty field sets the status message
    ''' and stops the check, and an empty barcode list also blocks printing.
    ''' </summary>
    Private Function fBlnPrintPkg() As Boolean
        sbInfo.Text = ""
        If txtWo.Text.Trim = "" Then sbInfo.Text = lblWoNo.Text.Trim + "不能為空!" : Return False
        If txtMdl.Text.Trim = "" Then sbInfo.Text = lblModelNo.Text.Trim + "不能為空!" : Return False
        If txtVender.Text.Trim = "" Then sbInfo.Text = lblCustomerNo.Text.Trim + "不能為空!" : Return False
        If txtPkgNo.Text.Trim = "" Then sbInfo.Text = lblPkgNo.Text.Trim + "不能為空!" : Return False
        If lstResult.Items.Count = 0 Then sbInfo.Text = lblPkgNo.Text.Trim + "[" + txtPkgNo.Text + "]條碼明細不存在!" : Return False
        Return True
    End Function

    ''' <summary>
    ''' Same checks as fBlnPrintPkg, but for the new-box side of the form.
    ''' </summary>
    Private Function fBlnPrintNewPkg() As Boolean
        sbInfo.Text = ""
        If txtNewWo.Text.Trim = "" Then sbInfo.Text = lblNewWoNo.Text.Trim + "不能為空!" : Return False
        If txtNewMdl.Text.Trim = "" Then sbInfo.Text = lblNewModelNo.Text.Trim + "不能為空!" : Return False
        If txtNewVender.Text.Trim = "" Then sbInfo.Text = lblNewCustomerNo.Text.Trim + "不能為空!" : Return False
        If txtNewPkgNo.Text.Trim = "" Then sbInfo.Text = lblNewPkgNo.Text.Trim + "不能為空!" : Return False
        If lstNewResult.Items.Count = 0 Then sbInfo.Text = lblNewPkgNo.Text.Trim + "[" + txtNewPkgNo.Text + "]條碼明細不存在!" : Return False
        Return True
    End Function

    ''' <summary>
    ''' Prints one label by filling the template for the customer and sending Sheet1 to the default
    ''' printer through Excel automation. Errors only show in the status bar, and the catch block
    ''' quits Excel so that a failed print does not leave a hidden Excel process running.
    ''' </summary>
    Private Sub fPrintPkgInfo(ByVal mPrintInfo As PrintInfo)
        Dim xlAppObj As Microsoft.Office.Interop.Excel.Application = Nothing
        Try
            sbInfo.Text = ""
            ' fDvRpt is set in tlRefresh_Click. With no matching customer row there is no template
            ' path, so printing stops with a prompt to set up the report.
            fDvRpt.RowFilter = "c003='" + mPrintInfo.CustomerNo.Trim + "'"
            If fDvRpt.Count = 0 Then
                sbInfo.Text = "請設置報表資料!"
                Exit Sub
            End If

            Dim xlBookObj As Microsoft.Office.Interop.Excel.Workbook
            Dim xlSheetObj As Microsoft.Office.Interop.Excel.Worksheet

            xlAppObj = New Microsoft.Office.Interop.Excel.Application

            xlAppObj.Application.DisplayAlerts = False
            xlAppObj.Application.Visible = False
            ' Only the first row that matches the customer is used.
            xlBookObj = xlAppObj.Workbooks.Open(fDvRpt(0)("c004").ToString())
            xlSheetObj = xlBookObj.Worksheets("Sheet1")
            ' Column B is filled in pairs: even rows get the value wrapped in asterisks, and the
            ' odd row below gets the same value with a text label.
            xlSheetObj.Cells(2, 2).value = "*" + mPrintInfo.WoNo.Trim + "*"
            xlSheetObj.Cells(3, 2).value = "工單:" + mPrintInfo.WoNo.Trim
            xlSheetObj.Cells(4, 2).value = "*" + mPrintInfo.ModelNo.Trim + "*"
            xlSheetObj.Cells(5, 2).value = "機種:" + mPrintInfo.ModelNo.Trim
            xlSheetObj.Cells(6, 2).value = "*" + mPrintInfo.CustomerNo.Trim + "*"
            xlSheetObj.Cells(7, 2).value = "客戶:" + mPrintInfo.CustomerNo
            xlSheetObj.Cells(8, 2).value = "*" + mPrintInfo.PkgNo.Trim + "*"
            xlSheetObj.Cells(9, 2).value = "箱號:" + mPrintInfo.PkgNo.Trim
            xlSheetObj.Cells(10, 2).value = "*" + mPrintInfo.PkgQty + "*"
            xlSheetObj.Cells(11, 2).value = "數量:" + mPrintInfo.PkgQty
            ' The workbook is closed and Excel quit before the references are dropped and a
            ' collection forced, so the COM objects can be released.
            xlSheetObj.PrintOut()
            xlAppObj.ActiveWorkbook.Close()
            xlAppObj.Quit()
            xlSheetObj = Nothing
            xlBookObj = Nothing
            xlAppObj = Nothing
            System.GC.Collect()
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            If xlAppObj IsNot Nothing Then
                Try
                    xlAppObj.Quit()
                Catch
                End Try
                xlAppObj = Nothing
                System.GC.Collect()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Clears the original-box header and list but not the box number box, so the number typed by
    ''' the user is kept.
    ''' </summary>
    Private Sub fClearWoItems()
        txtWo.Text = ""
        txtVender.Text = ""
        txtMdl.Text = ""
        txtPkgCount.Text = ""

        lstResult.Items.Clear()
    End Sub

    Private Sub fClearNewWoItems()
        txtNewWo.Text = ""
        txtNewVender.Text = ""
        txtNewMdl.Text = ""
        txtNewPkgCount.Text = ""

        lstNewResult.Items.Clear()
    End Sub

    ''' <summary>
    ''' Reads the posting route for this form, keyed by the form's Tag. The numeric route id goes
    ''' into sbNote.Tag and the "number name" text into sbNote.Text. If no row is found, sbNote is
    ''' left unchanged.
    ''' </summary>
    Private Sub fLoadLocalRoute()
        Dim vCmd As String
        Dim vDT As DataTable

        vCmd = "select top 1 isnull(c010,0) c010,(isnull(c010_no,'')+' '+isnull(c010_name,'')) c010_no from v_t05 where c003='" + Me.Tag.ToString.Trim.Replace("'", "''") + "'"
        vDT = New DataTable
        Try
            fSysSet.gExecuteDT(vCmd, vDT)
            If vDT.Rows.Count = 0 Then Exit Sub

            sbNote.Tag = Val(vDT.Rows(0)("c010"))
            sbNote.Text = vDT.Rows(0)("c010_no").ToString.Trim
        Catch ex As Exception
            fSysSet.gFormShowError(ex.Message)
        Finally
            vDT = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Requires a working route in the environment settings, a route loaded for this form, and the
    ''' two route texts to be equal. The literal "Note" is treated as meaning no route has been
    ''' loaded.
    ''' </summary>
    Private Function fChkRoute() As Boolean

        If gWorkEvt.workRoute_No.Trim = "" Then
            fSysSet.gFormShowError("請在環境參數維護中設置當前作業工藝別!")
            Return False
        End If

        If sbNote.Text.Trim = "Note" Then
            fSysSet.gFormShowError("請設置當前表單的過賬工藝別!")
            Return False
        End If

        If gWorkEvt.workRoute_No.Trim <> sbNote.Text.Trim Then
            fSysSet.gFormShowError("作業工藝別與過賬工藝別不符!")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Loads route items for the id that fLoadLocalRoute stored in sbNote.Tag, so it only means
    ''' something after that call.
    ''' </summary>
    Private Sub fLoadRouteItems()
        Try
            sbInfo.Text = ""
            fRouteItems = fSysSet.gLoadRouteItems(CInt(Val(sbNote.Tag & "")))
        Catch ex As Exception
            sbInfo.Text = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Loads one box into either the new side (the default) or the original side. The target side
    ''' is cleared before the query, so a failed load leaves it empty. The first row's Result column
    ''' must be "OK"; any other value is shown as the error. Every row rewrites the header boxes, so
    ''' the values from the last row are the ones kept.
    ''' </summary>
    Private Function fLoadPkgItems(ByVal pkgNo As String, Optional ByVal blnNewPkg As Boolean = True) As Boolean
        Dim vCmd As String
        Dim vDT As DataTable
        ' Single quotes are doubled so that a box number containing a quote stays inside the SQL
        ' string literal.
        vCmd = "select * from dbo.fn_RemovePkgList('" + pkgNo.Trim.Replace("'", "''") + "') order by Barcode"
        vDT = New DataTable
        Try
            If blnNewPkg = True Then
                fClearNewWoItems()
            Else
                fClearWoItems()
            End If

            sbInfo.Text = ""
            fSysSet.gExecuteDT(vCmd, vDT)
            If vDT.Rows.Count = 0 Then
                sbInfo.Text = "箱號[" + pkgNo.Trim + "]條碼資料不存在!"
                Return False
            End If

            If vDT.Rows(0)("Result").ToString.Trim <> "OK" Then
                sbInfo.Text = vDT.Rows(0)("Result").ToString.Trim
                Return False
            End If

            sbPro.Maximum = vDT.Rows.Count
            sbPro.Minimum = 0
            For i As Integer = 0 To vDT.Rows.Count - 1
                If blnNewPkg = True Then
                    txtNewWo.Text = vDT.Rows(i)("WoNo").ToString.Trim
                    txtNewVender.Text = vDT.Rows(i)("CustomerNo").ToString.Trim
                    txtNewMdl.Text = vDT.Rows(i)("ModelNo").ToString.Trim
                    txtNewPkgCount.Text = vDT.Rows(i)("ModelPkgInCount").ToString.Trim
                    With lstNewResult
                        ' Each row shows its 1-based position with image index 2; sub-item 1 is
                        ' the barcode and sub-item 2 is the barcode id. fSetRemoveLstItems and the
                        ' double-click handlers depend on this layout.
                        .Items.Add((i + 1).ToString, 2)
                        .Items(i).SubItems.Add(vDT.Rows(i)("Barcode").ToString.Trim)
                        .Items(i).SubItems.Add(vDT.Rows(i)("BarcodeID").ToString.Trim)
                    End With
                Else
                    ' On the original side the Tag is overwritten on every row, so it ends up
                    ' holding the last row's BarcodeID.
                    txtWo.Tag = vDT.Rows(i)("BarcodeID").ToString.Trim

                    txtWo.Text = vDT.Rows(i)("WoNo").ToString.Trim
                    txtVender.Text = vDT.Rows(i)("CustomerNo").ToString.Trim
                    txtMdl.Text = vDT.Rows(i)("ModelNo").ToString.Trim
                    txtPkgCount.Text = vDT.Rows(i)("ModelPkgInCount").ToString.Trim
                    With lstResult
                        .Items.Add((i + 1).ToString, 2)
                        .Items(i).SubItems.Add(vDT.Rows(i)("Barcode").ToString.Trim)
                        .Items(i).SubItems.Add(vDT.Rows(i)("BarcodeID").ToString.Trim)
                    End With
                End If

                sbPro.Value += 1
            Next
            sbPro.Value = 0
            Return True
        Catch ex As Exception
            sbInfo.Text = ex.Message
            Return False
        Finally
            vDT = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Checks that the original side has a work order, a model and a box number, and a per-box
    ''' count that is not zero. Val makes non-numeric count text count as zero.
    ''' </summary>
    Private Function fBlnNewPkgNo() As Boolean
        sbInfo.Text = ""
        If txtWo.Text.Trim = "" Then sbInfo.Text = "請確定" + lblWoNo.Text.Trim + "!" : Return False
        If txtMdl.Text.Trim = "" Then sbInfo.Text = "請確定" + lblModelNo.Text.Trim + "!" : Return False
        If Val(txtPkgCount.Text & "") = 0 Then sbInfo.Text = "請確定" + lblPkgCount.Text.Trim + "!" : Return False
        If txtPkgNo.Text.Trim = "" Then sbInfo.Text = "請確定" + lblPkgNo.Text.Trim + "!" : Return False
        Return True
    End Function

    ''' <summary>
    ''' Asks usp_GetPkgNo for a new box number for the original work order. The number is put in
    ''' txtNewPkgNo.Tag whatever the result, and success is reported only when the returned message
    ''' is "OK"; any other message is shown as an error.
    ''' </summary>
    Private Function fGetNewPkgNo() As Boolean

        Dim conn As SqlConnection = New SqlConnection(gStrConn.StrCnn)
        Dim cmd As SqlCommand = New SqlCommand("usp_GetPkgNo", conn)

        ' Validation runs before the connection is opened, so a failed check opens no connection.
        If fBlnNewPkgNo() = False Then Return False

        Try
            conn.Open()
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Parameters.Clear()
            cmd.Parameters.Add("@WoNo", SqlDbType.NVarChar, 30).Value = txtWo.Text.Trim
            Dim blnT1 As SqlParameter = cmd.Parameters.Add("@PkgNo", SqlDbType.NVarChar, 50)
            blnT1.Direction = ParameterDirection.Output

            Dim blnReturn As SqlParameter = cmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            blnReturn.Direction = ParameterDirection.Output

            cmd.ExecuteNonQuery()
            Dim result As String = blnReturn.Value.ToString.Trim
            ' Appending an empty string turns a DBNull output value into "" before it is trimmed.
            txtNewPkgNo.Tag = Trim(blnT1.Value & "")
            conn.Close()
            conn = Nothing

            If result = "OK" Then
                Return True
            Else
                fSysSet.gFormShowError(result)
                Return False
            End If
        Catch ex As Exception
            fSysSet.gFormShowError(ex.Message)
            Return False
        Finally
            If conn IsNot Nothing Then conn.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Allows a move only when both sides have the same model and per-box count. Each box text must
    ''' still equal the number last loaded into its Tag, meaning it was not edited after loading,
    ''' and the two boxes must differ. The chosen row index is returned through the list's Tag.
    ''' </summary>
    Private Function fBlnRemovePkgItems(ByVal mlst As ListView) As Boolean
        With mlst
            If .Items.Count = 0 Then Return False
            If fBlnNewPkgNo() = False Then Return False

            sbInfo.Text = ""
            If txtMdl.Text.Trim <> txtNewMdl.Text.Trim Then sbInfo.Text = lblModelNo.Text.Trim + "不同!" : Return False
            If Val(txtPkgCount.Text & "") <> Val(txtNewPkgCount.Text.Trim & "") Then sbInfo.Text = lblPkgCount.Text.Trim + "不同!" : Return False
            If txtPkgNo.Text.Trim <> txtPkgNo.Tag.ToString.Trim Then sbInfo.Text = lblPkgNo.Text.Trim + "已变动!" : Return False
            If txtNewPkgNo.Text.Trim <> txtNewPkgNo.Tag.ToString.Trim Then sbInfo.Text = lblPkgNo.Text.Trim + "已变动!" : Return False
            If txtPkgNo.Text.Trim = txtNewPkgNo.Text.Trim Then sbInfo.Text = lblPkgNo.Text.Trim + "不能相同!" : Return False

            Dim vListItem As New ListViewItem
            Dim vItems As ListView.SelectedListViewItemCollection = .SelectedItems
            For Each vListItem In vItems
                ' Sub-item 0 holds the 1-based position, so subtracting one gives the index. With
                ' several rows selected, the last one wins; with none selected, the Tag keeps its
                ' previous value.
                .Tag = Val(vListItem.SubItems(0).Text.Trim) - 1
            Next
        End With
        Return True
    End Function

    ''' <summary>
    ''' Moves one barcode to another box through usp_UpdateTbl041_PkgNo and reports success only
    ''' when its output message is "OK".
    ''' </summary>
    Private Function fSaveRemovePkg(ByVal mIsnCode As String, ByVal newPkgNo As String)
        Dim conn As SqlConnection = New SqlConnection(gStrConn.StrCnn)
        Dim cmd As SqlCommand = New SqlCommand("usp_UpdateTbl041_PkgNo", conn)

        Try
            conn.Open()
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Parameters.Clear()
            cmd.Parameters.Add("@Barcode", SqlDbType.NVarChar, 50).Value = mIsnCode.Trim
            cmd.Parameters.Add("@NewPkgNo", SqlDbType.NVarChar, 50).Value = newPkgNo.Trim
            Dim blnReturn As SqlParameter = cmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            blnReturn.Direction = ParameterDirection.Output

            cmd.ExecuteNonQuery()
            Dim result As String = blnReturn.Value.ToString.Trim
            conn.Close()
            conn = Nothing

            If result = "OK" Then
                Return True
            Else
                fSysSet.gFormShowError(result)
                Return False
            End If
        Catch ex As Exception
            fSysSet.gFormShowError(ex.Message)
            Return False
        Finally
            If conn IsNot Nothing Then conn.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Appends the moved row to the end of the target list, numbered count + 1, then removes it
    ''' from the source and renumbers the source from 1. For example, removing index 2 from five
    ''' rows leaves four rows numbered 1 to 4.
    ''' </summary>
    Private Sub fSetRemoveLstItems(ByVal oldLst As ListView, ByVal newLst As ListView, ByVal oldLstIdx As Integer)
        Dim i As Integer = 0
        With newLst
            i = .Items.Count
            .Items.Add((i + 1).ToString, 2)
            .Items(i).SubItems.Add(oldLst.Items(oldLstIdx).SubItems(1).Text.ToString)
            .Items(i).SubItems.Add(oldLst.Items(oldLstIdx).SubItems(2).Text.ToString)
        End With

        oldLst.Items.RemoveAt(oldLstIdx)

        sbPro.Maximum = oldLst.Items.Count
        sbPro.Minimum = 0
        For i = 0 To oldLst.Items.Count - 1
            oldLst.Items(i).SubItems(0).Text = i + 1

            sbPro.Value += 1
        Next
        sbPro.Value = 0
    End Sub

    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        tlAddNew.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears both sides but keeps the two box number boxes; fBaseInit is what clears those.
    ''' </summary>
    Protected Overrides Sub fBaseClearItems()
        fClearWoItems()
        fClearNewWoItems()
    End Sub

    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()

        txtPkgNo.Text = ""
        txtNewPkgNo.Text = ""
    End Sub

    ''' <summary>
    ''' The route check runs on every refresh. On failure, box entry, printing and new-box creation
    ''' are disabled. The report rows are loaded either way.
    ''' </summary>
    Protected Overrides Sub tlRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)

        fLoadLocalRoute()
        If fChkRoute() = False Then
            txtPkgNo.Enabled = False
            txtNewPkgNo.Enabled = False
            btnPrint.Enabled = False
            btnNewPkgNo.Enabled = False
            btnNewPrint.Enabled = False
        End If

        fDvRpt = fSysSet.gGetReportsName(Me)
    End Sub

    Protected Overrides Sub tlExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shared by both box number boxes: highlights the box and selects all its text. The empty
    ''' catch covers the late-bound property calls on sender.
    ''' </summary>
    Private Sub txtPkgNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPkgNo.Enter, txtNewPkgNo.Enter
        sender.backcolor = gColor.GotColor

        Try
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.ToString().Length()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtPkgNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPkgNo.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If txtPkgNo.Text.Trim = "" Then Exit Sub
                ' The Tag is set only after a successful load, which is what fBlnRemovePkgItems
                ' compares against to detect later edits.
                If fLoadPkgItems(txtPkgNo.Text.Trim, False) = True Then
                    txtPkgNo.Tag = txtPkgNo.Text.Trim
                Else
                    txtPkgNo.Text = ""
                End If
        End Select
    End Sub

    Private Sub txtNewPkgNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNewPkgNo.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If txtNewPkgNo.Text.Trim = "" Then Exit Sub
                If fLoadPkgItems(txtNewPkgNo.Text.Trim) = True Then
                    ' The Tag stores the untrimmed text; fBlnRemovePkgItems trims both sides
                    ' before comparing.
                    txtNewPkgNo.Tag = txtNewPkgNo.Text
                Else
                    txtNewPkgNo.Text = ""
                End If
        End Select
    End Sub

    Private Sub txtPkgNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPkgNo.Leave, txtNewPkgNo.Leave
        sender.backcolor = gColor.LostColor
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If fBlnPrintPkg() = False Then Exit Sub

        Dim mPrintInfo As New PrintInfo

        With mPrintInfo
            .CustomerNo = txtVender.Text.Trim
            .ModelNo = txtMdl.Text.Trim
            .PkgNo = txtPkgNo.Text.Trim
            .PkgQty = lstResult.Items.Count
            .WoNo = txtWo.Text.Trim
        End With

        fPrintPkgInfo(mPrintInfo)
    End Sub

    Private Sub btnNewPkgNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewPkgNo.Click
        ' On success the new side starts empty with the original side's header values. The box
        ' text is set equal to its Tag, which passes the "changed" check in fBlnRemovePkgItems.
        If fGetNewPkgNo() = True Then
            fClearNewWoItems()

            txtNewWo.Text = txtWo.Text.Trim
            txtNewVender.Text = txtVender.Text.Trim
            txtNewMdl.Text = txtMdl.Text.Trim
            txtNewPkgCount.Text = txtPkgCount.Text.Trim
            txtNewPkgNo.Text = txtNewPkgNo.Tag.ToString.Trim

        End If

    End Sub

    Private Sub btnNewPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewPrint.Click
        If fBlnPrintNewPkg() = False Then Exit Sub

        Dim mPrintInfo As New PrintInfo

        With mPrintInfo
            .CustomerNo = txtNewVender.Text.Trim
            .ModelNo = txtNewMdl.Text.Trim
            .PkgNo = txtNewPkgNo.Text.Trim
            .PkgQty = lstNewResult.Items.Count
            .WoNo = txtNewWo.Text.Trim
        End With

        fPrintPkgInfo(mPrintInfo)
    End Sub

    ''' <summary>
    ''' Moves the chosen barcode from the original box to the new box. The lists are changed only
    ''' when the database update succeeds.
    ''' </summary>
    Private Sub lstResult_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstResult.DoubleClick
        If fBlnRemovePkgItems(lstResult) = False Then Exit Sub

        Dim idx As Integer = Val(lstResult.Tag & "")
        Dim isnCode As String = lstResult.Items(idx).SubItems(1).Text.ToString.Trim

        If fSaveRemovePkg(isnCode, txtNewPkgNo.Text.Trim) Then
            fSetRemoveLstItems(lstResult, lstNewResult, idx)
        End If
    End Sub

    ''' <summary>
    ''' Reverse move: the chosen barcode goes back to the box number typed on the original side.
    ''' </summary>
    Private Sub lstNewResult_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstNewResult.DoubleClick
        If fBlnRemovePkgItems(lstNewResult) = False Then Exit Sub

        Dim idx As Integer = Val(lstNewResult.Tag & "")
        Dim isnCode As String = lstNewResult.Items(idx).SubItems(1).Text.ToString.Trim

        If fSaveRemovePkg(isnCode, txtPkgNo.Text.Trim) Then
            fSetRemoveLstItems(lstNewResult, lstResult, idx)
        End If
    End Sub
End Class
