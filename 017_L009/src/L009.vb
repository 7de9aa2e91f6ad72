''' <summary>
''' Provides a query form for material loading and unloading records, with an optional second query
''' that also returns barcode posting details. The user ticks filter checkboxes and fills the
''' matching text boxes or date ranges, then presses a list button. That button validates the input
''' with fBlnFind and builds a SELECT from a column list, a view name, the WHERE fragments from
''' fGetFilter and an ORDER BY. It then passes a title and the SQL to fSysSet.gShowFormsDataList.
''' The F3 key and the find buttons fill the text boxes through the lookups on fSysLoad, and
''' clearing the form resets it to today's whole-day ranges.
''' </summary>
Public Class L009
    ''' <summary>
    ''' Used both to show query results and to place each find button beside its text box on load.
    ''' </summary>
    Dim fSysSet As New sysPublic.clsPublic()
    ''' <summary>
    ''' Provides the lookup dialogs used by the F3 key and the find buttons; each lookup's return
    ''' value replaces the box text.
    ''' </summary>
    Dim fSysLoad As New sysPublic.clsLoadDataItems()

    ''' <summary>
    ''' Returns only the column list. Each N'...' alias becomes the column caption, and combined
    ''' columns join code and name with a space, so "L1" and "SMT" give "L1 SMT".
    ''' </summary>
    Private Function fGetHeaderUpLoad() As String
        Dim vBuilder As String

        vBuilder = "StackNo N'料棧表',WoNo N'工單',(LinesNo+' '+LinesName) N'線別'," & _
                   "StateDes N'狀態',SlotNo N'插槽',TrayNo N'料盤編號',PN N'料號',(VenderNo+' '+VenderName) N'供應商',VenderPN N'供應商料號',LotNo N'Lot No',DC N'D/C',Qty N'數量'," & _
                   "UpOpName N'上料員',UpTime N'上料時間',DownOpName N'下料員',DownTime N'下料時間'"
        Return vBuilder
    End Function
    ''' <summary>
    ''' Has no leading comma, so fGetUpLoadBarcodeSQL inserts one when it appends this list after
    ''' the upload columns.
    ''' </summary>
    Private Function fGetHeaderBarcode() As String
        Dim vBuilder As String
        vBuilder = "Barcode N'條碼編號',(CurrentRouteNo+' '+CurrentRouteName) N'工藝別',(MachineLineNo+' '+MachineLineName) N'過帳線別',(MachineNo+' '+MachineName) N'機台',BarcodeState N'State',UserName N'作業員',BarcodeTime N'過帳時間'"
        Return vBuilder
    End Function
    Private Function fGetUpLoadSQL() As String
        Dim vBuilder As String
        ' The "1=1" lets every fragment from fGetFilter start with " and". With no boxes ticked,
        ' the query returns every row of the view.
        vBuilder = "select " & fGetHeaderUpLoad() & " from V_UpLoad" & _
                    " where 1=1 " & fGetFilter() & _
                    " order by StackNo,LotNo,TrayNo"
        Return vBuilder
    End Function
    Private Function fGetUpLoadBarcodeSQL() As String
        Dim vBuilder As String
        ' Both column lists are used, so every upload column is repeated for each barcode row.
        ' Rows are grouped by work order first.
        vBuilder = "select " & fGetHeaderUpLoad() & "," & fGetHeaderBarcode() & _
                    " from V_UpLoadBarcode" & _
                    " where 1=1 " & fGetFilter() & _
                    " order by WoNo,Barcode,StackNo,LotNo,TrayNo"

        Return vBuilder
    End Function
    ''' <summary>
    ''' Only ticked filters add a fragment, and each fragment starts with " and". Text is trimmed
    ''' and any single quote is doubled, so a ticked work order "W'01 " adds " and WoNo=N'W''01'".
    ''' Run fBlnFind first so that ticked boxes are never empty.
    ''' </summary>
    Private Function fGetFilter() As String
        Dim vBuilder As String = ""

        If chkWoNo.Checked Then vBuilder = vBuilder & " and WoNo=N'" & txtWoNo.Text.Trim.Replace("'", "''") & "'"
        If chkTrayNo.Checked Then vBuilder = vBuilder & " and TrayNo=N'" & txtTrayNo.Text.Trim.Replace("'", "''") & "'"
        If chkPN.Checked Then vBuilder = vBuilder & " and PN =N'" & txtPN.Text.Trim.Replace("'", "''") & "'"
        If chkVenNo.Checked Then vBuilder = vBuilder & " and VenderNo=N'" & txtVenNo.Text.Trim.Replace("'", "''") & "'"
        If chkVenPN.Checked Then vBuilder = vBuilder & " and VenderPN=N'" & txtVenPN.Text.Trim.Replace("'", "''") & "'"
        ' Lot No and D/C match substrings through "like" with % on both sides, while the other
        ' text filters need an exact match.
        If chkLotNo.Checked Then vBuilder = vBuilder & " and LotNo like N'%" & txtLotNo.Text.Trim.Replace("'", "''") & "%'"
        If chkDC.Checked Then vBuilder = vBuilder & " and dc like N'%" & txtDC.Text.Trim.Replace("'", "''") & "%'"
        If chkUpOP.Checked Then vBuilder = vBuilder & " and upopno=N'" & txtUpOP.Text.Trim.Replace("'", "''") & "'"
        If chkDownOP.Checked Then vBuilder = vBuilder & " and downopno = N'" & txtDownOP.Text.Trim.Replace("'", "''") & "'"
        ' Both ends of each time range are inclusive and are sent as text down to the second.
        If chkUpTime.Checked Then vBuilder = vBuilder & " and UpTime>='" & Format(dtUpBegin.Value, "yyyy-MM-dd HH:mm:ss") & _
                                                               "'  and UpTime<='" & Format(dtUpEnd.Value, "yyyy-MM-dd HH:mm:ss") & "'"
        If chkDownTime.Checked Then vBuilder = vBuilder & " and DownTime>='" & Format(dtDownBegin.Value, "yyyy-MM-dd HH:mm:ss") & _
                                                               "'  and DownTime<='" & Format(dtDownEnd.Value, "yyyy-MM-dd HH:mm:ss") & "'"

        Return vBuilder
    End Function

    ''' <summary>
    ''' Checks the filters in a fixed order and stops at the first problem. It shows a message in
    ''' the status bar, moves focus to the control at fault and returns False. It returns True when
    ''' every ticked text box holds non-blank text and each ticked time range passes its check.
    ''' </summary>
    Private Function fBlnFind() As Boolean
        If chkWoNo.Checked And txtWoNo.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkWoNo.Text.Trim & "!"
            txtWoNo.Focus()
            Return False
        ElseIf chkTrayNo.Checked And txtTrayNo.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkTrayNo.Text.Trim & "!"
            txtTrayNo.Focus()
            Return False
        ElseIf chkPN.Checked And txtPN.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkPN.Text.Trim & "!"
            txtPN.Focus()
            Return False
        ElseIf chkVenNo.Checked And txtVenNo.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkVenNo.Text.Trim & "!"
            txtVenNo.Focus()
            Return False
        ElseIf chkVenPN.Checked And txtVenPN.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkVenPN.Text.Trim & "!"
            txtVenPN.Focus()
            Return False
        ElseIf chkLotNo.Checked And txtLotNo.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkLotNo.Text.Trim & "!"
            txtLotNo.Focus()
            Return False
        ElseIf chkDC.Checked And txtDC.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkDC.Text.Trim & "!"
            txtDC.Focus()
            Return False
        ElseIf chkUpOP.Checked And txtUpOP.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkUpOP.Text.Trim & "!"
            txtUpOP.Focus()
            Return False
        ElseIf chkDownOP.Checked And txtDownOP.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkDownOP.Text.Trim & "!"
            txtDownOP.Focus()
            Return False
        ElseIf chkUpTime.Checked And Format(dtUpBegin.Value, "yyyy-MM-dd HH:mm:ss") > Format(dtUpEnd.Value, "yyy-MM-dd HH:mm:ss") Then
            sbInfo.Text = "開始時間不能大於結束時間!"
            dtUpBegin.Focus()
            Return False
        ElseIf chkDownTime.Checked And Format(dtDownBegin.Value, "yyyy-MM-dd HH:mm:ss") > Format(dtDownEnd.Value, "yyy-MM-dd HH:mm:ss") Then
            sbInfo.Text = "開始時間不能大於結束時間!"
            dtDownBegin.Focus()
            Return False
        End If


        Return True
    End Function
    ''' <summary>
    ''' Restores the default filter state: every text box is empty, and both ranges run from the
    ''' start to the end of today.
    ''' </summary>
    Protected Overrides Sub fBaseClearItems()
        chkWoNo.Checked = False
        chkTrayNo.Checked = False
        chkPN.Checked = False
        chkVenNo.Checked = False
        chkVenPN.Checked = False
        chkLotNo.Checked = False
        chkDC.Checked = False
        chkUpOP.Checked = False
        chkUpTime.Checked = False
        chkDownOP.Checked = False
        ' Down time is the only filter left ticked, so a query on a freshly cleared form returns
        ' today's unloading records.
        chkDownTime.Checked = True

        txtWoNo.Text = ""
        txtTrayNo.Text = ""
        txtPN.Text = ""
        txtVenNo.Text = ""
        txtVenPN.Text = ""
        txtLotNo.Text = ""
        txtDC.Text = ""
        txtUpOP.Text = ""
        txtDownOP.Text = ""

        ' Formats today's date and parses it back with a fixed time, which gives 00:00:00 through
        ' 23:59:59 of the current day.
        dtUpBegin.Value = CDate(Format(Today(), "yyyy-MM-dd") & " 00:00:00")
        dtUpEnd.Value = CDate(Format(Today(), "yyyy-MM-dd") & " 23:59:59")
        dtDownBegin.Value = CDate(Format(Today(), "yyyy-MM-dd") & " 00:00:00")
        dtDownEnd.Value = CDate(Format(Today(), "yyyy-MM-dd") & " 23:59:59")
    End Sub
    ''' <summary>
    ''' Calls the base setup first and then disables the add-new button, which suits a form that
    ''' only queries.
    ''' </summary>
    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        tlAddNew.Enabled = False
    End Sub

    Protected Overrides Sub tlExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shared by the nine filter text boxes. It works on sender through late binding, highlights
    ''' the box and selects all of its text, so typing replaces the old value. Any error is ignored.
    ''' </summary>
    Private Sub txtDC_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDC.Enter, txtLotNo.Enter, txtWoNo.Enter, _
    txtVenPN.Enter, txtVenNo.Enter, txtUpOP.Enter, txtPN.Enter, txtDownOP.Enter, txtTrayNo.Enter
        Try
            sender.backcolor = sysPublic.clsPublic.gColor.GotColor
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only these seven boxes have lookups; Lot No and D/C are typed by hand. The handler picks the
    ''' lookup by the sender's control name, so renaming a control would silently stop its F3
    ''' lookup.
    ''' </summary>
    Private Sub txtWoNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDownOP.KeyDown, txtUpOP.KeyDown, txtVenNo.KeyDown, txtPN.KeyDown, txtVenPN.KeyDown, txtWoNo.KeyDown, txtTrayNo.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                Select Case sender.name
                    Case "txtWoNo" : txtWoNo.Text = fSysLoad.gFindWoNo(txtWoNo.Text.Trim())
                    Case "txtTrayNo" : txtTrayNo.Text = fSysLoad.gFindTrayNo(txtTrayNo.Text.Trim())
                    Case "txtPN" : txtPN.Text = fSysLoad.gFindPN(txtPN.Text.Trim())
                    Case "txtVenNo" : txtVenNo.Text = fSysLoad.gFindVenderNo(txtVenNo.Text.Trim())
                    Case "txtVenPN" : txtVenPN.Text = fSysLoad.gFindVenderPN(txtVenPN.Text.Trim())
                    Case "txtUpOP" : txtUpOP.Text = fSysLoad.gFindUserNo(txtUpOP.Text.Trim())
                    Case "txtDownOP" : txtDownOP.Text = fSysLoad.gFindUserNo(txtDownOP.Text.Trim())
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Undoes the highlight set on entry, using the same late-bound sender.
    ''' </summary>
    Private Sub txtDC_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDC.Leave, txtLotNo.Leave, txtWoNo.Leave, _
   txtVenPN.Leave, txtVenNo.Leave, txtUpOP.Leave, txtPN.Leave, txtDownOP.Leave, txtTrayNo.Leave
        sender.backcolor = sysPublic.clsPublic.gColor.LostColor
    End Sub

    ''' <summary>
    ''' Runs the same lookups as the F3 key, chosen by button name. Each button fills its paired
    ''' text box.
    ''' </summary>
    Private Sub btnFindWoNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindUpOP.Click, btnFindDownOP.Click, btnFindPN.Click, btnFindTrayNo.Click, btnFindWoNo.Click, btnFindVenNo.Click, btnFindVenPN.Click
        Select Case sender.name
            Case "btnFindWoNo" : txtWoNo.Text = fSysLoad.gFindWoNo(txtWoNo.Text.Trim())
            Case "btnFindTrayNo" : txtTrayNo.Text = fSysLoad.gFindTrayNo(txtTrayNo.Text.Trim())
            Case "btnFindPN" : txtPN.Text = fSysLoad.gFindPN(txtPN.Text.Trim())
            Case "btnFindVenNo" : txtVenNo.Text = fSysLoad.gFindVenderNo(txtVenNo.Text.Trim())
            Case "btnFindVenPN" : txtVenPN.Text = fSysLoad.gFindVenderPN(txtVenPN.Text.Trim())
            Case "btnFindUpOP" : txtUpOP.Text = fSysLoad.gFindUserNo(txtUpOP.Text.Trim())
            Case "btnFindDownOP" : txtDownOP.Text = fSysLoad.gFindUserNo(txtDownOP.Text.Trim())
        End Select
    End Sub

    ''' <summary>
    ''' Shows the wait cursor and clears the old status message first. Exit Try skips the query when
    ''' validation fails, but Finally still restores the cursor. Any error from building or showing
    ''' the list goes to the status bar.
    ''' </summary>
    Private Sub btnUpList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpList.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            sbInfo.Text = ""
            If Not fBlnFind() Then Exit Try
            ' The window title comes from the button caption followed by a fixed suffix.
            fSysSet.gShowFormsDataList(btnUpList.Text.Trim & "信息查詢", fGetUpLoadSQL())
        Catch ex As Exception
            sbInfo.Text = ex.Message
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same flow as the upload list, but runs the query that includes barcode columns.
    ''' </summary>
    Private Sub btnBarcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBarcode.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            sbInfo.Text = ""
            If Not fBlnFind() Then Exit Try
            fSysSet.gShowFormsDataList(btnBarcode.Text.Trim & "信息查詢", fGetUpLoadBarcodeSQL())
        Catch ex As Exception
            sbInfo.Text = ex.Message
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Runs on load, pairing each lookup text box with its find button so the button is sized and
    ''' placed next to its box.
    ''' </summary>
    Private Sub L009_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fSysSet.gSetFindButtonSizeLocation(txtDownOP, btnFindDownOP)
        fSysSet.gSetFindButtonSizeLocation(txtPN, btnFindPN)
        fSysSet.gSetFindButtonSizeLocation(txtTrayNo, btnFindTrayNo)
        fSysSet.gSetFindButtonSizeLocation(txtUpOP, btnFindUpOP)
        fSysSet.gSetFindButtonSizeLocation(txtVenNo, btnFindVenNo)
        fSysSet.gSetFindButtonSizeLocation(txtVenPN, btnFindVenPN)
        fSysSet.gSetFindButtonSizeLocation(txtWoNo, btnFindWoNo)
    End Sub
End Class
