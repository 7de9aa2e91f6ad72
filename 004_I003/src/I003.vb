' A data-entry form that records rework for scanned barcodes. The user picks a type, then scans or
' types a barcode and presses Enter. The barcode is checked with a database function, which fills
' the work order, model and current route and enables Save; the return routes are then loaded for
' the user to pick. Save checks the inputs and calls a stored procedure. When it reports "OK", a
' row is added to the result list and the fields are cleared for the next barcode. Changing the
' type, or rescanning, clears the fields that came from the earlier check.
Imports sysPublic.clsPublic

Public Class I003
    Inherits sysPublic.frmBaseForm
    ''' <summary>
    ''' Helper whose gExecuteDT runs each SELECT in this form and fills the given DataTable.
    ''' </summary>
    Dim fSysSet As New sysPublic.clsPublic

    Public Sub New()
        MyBase.New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
    End Sub
#Region "檢查作業"
    ''' <summary>
    ''' Checks run in screen order. The first failure writes a prompt built from the field's label
    ''' to the status bar, moves focus to that control and stops.
    ''' </summary>
    Private Function fBlnSaveData() As Boolean
        If Me.cboIsnType.SelectedIndex = -1 Then
            Me.sbInfo.Text = "請選擇" & Me.lblIsnType.Text & "!"
            Me.cboIsnType.Focus()
            Return False
        End If
        If Me.txtC002.Text.Trim = "" Then
            Me.sbInfo.Text = "請輸入" & Me.lblC002.Text.Trim & "!"
            Me.txtC002.Focus()
            Return False
        End If
        If Me.cboC004.SelectedIndex = -1 Then
            Me.sbInfo.Text = "請選擇" & Me.lblC004.Text.Trim & "!"
            Me.cboC004.Focus()
            Return False
        End If
        If Me.cboC004.Items.Count = 0 Then
            Me.sbInfo.Text = "請確認" & Me.lblC004.Text.Trim & "!"
            Return False
        End If

        Return True
    End Function
    Private Function fSaveData() As Boolean
        Dim conn As New SqlClient.SqlConnection(gStrConn.StrCnn)
        Dim cmd As New SqlClient.SqlCommand

        Try
            conn.Open()

            cmd.CommandText = "usp_InsertTbl048"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = conn
            cmd.Parameters.Clear()

            cmd.Parameters.Add("@Type", SqlDbType.NChar, 3).Value = Me.cboIsnType.SelectedValue
            cmd.Parameters.Add("@Barcode", SqlDbType.NVarChar, 50).Value = Me.txtC002.Text.Trim
            cmd.Parameters.Add("@ReturnRouteID", SqlDbType.Int).Value = Me.cboC004.SelectedValue
            cmd.Parameters.Add("@Remark", SqlDbType.VarChar, 200).Value = Me.txtC005.Text.Trim
            cmd.Parameters.Add("@CrtUser", SqlDbType.Int).Value = gUserLoginInfo.UserID
            ' Output parameter that carries the procedure's status text, up to 1000 characters.
            Dim rtnValue As SqlClient.SqlParameter = cmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            rtnValue.Direction = ParameterDirection.Output
            cmd.ExecuteNonQuery()
            Me.sbInfo.Text = rtnValue.Value.ToString.Trim
            conn.Close()
            conn = Nothing
            Return IIf(Me.sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            Me.sbInfo.Text = ex.Message.ToString.Trim
            Return False
        Finally
            cmd.Dispose()
            ' On success conn was already set to Nothing, so it is disposed here only when an
            ' exception skipped that step.
            If conn IsNot Nothing Then conn.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' The row number is the current count plus one: with 3 rows present, the new row shows "4".
    ''' Sub-items must follow the list's column order. The method reads the input fields, so it has
    ''' to run before they are cleared.
    ''' </summary>
    Private Sub fAddList()
        Dim tmpItemNo As Integer = Me.lstResult.Items.Count
        Me.lstResult.Items.Add((tmpItemNo + 1).ToString, 2)
        With Me.lstResult.Items(tmpItemNo)
            .SubItems.Add(Me.txtC002.Text.Trim)     '編號名稱
            .SubItems.Add(Me.txtWo.Text.Trim)
            .SubItems.Add(Me.txtMdl.Text.Trim)
            .SubItems.Add(Me.txtC003.Text.Trim)
            .SubItems.Add(Me.cboC004.Text)
            .SubItems.Add(Me.txtC005.Text.Trim)
        End With
    End Sub
    ''' <summary>
    ''' Reads only the first row. If the function returns no row, Rows(0) throws and the message
    ''' goes to the status bar. On "OK" it stores the work order and model IDs, and the work order
    ''' type, in Tag properties for fLoadReturnRoute.
    ''' </summary>
    Private Function fCheckBarcode() As Boolean
        ' Single quotes in the barcode are doubled so they stay inside the SQL string literal.
        Dim strSql As String = "select * from dbo.fn_ChkReWoBarcode('" & Replace(Me.txtC002.Text.Trim, "'", "''") & "','" & Me.cboIsnType.SelectedValue & "')"
        Dim dt As New DataTable
        Try
            fSysSet.gExecuteDT(strSql, dt)
            If dt.Rows(0).Item("Result").ToString.Trim <> "OK" Then
                Me.sbInfo.Text = dt.Rows(0).Item("Result").ToString.Trim
                Return False
            Else
                Me.txtWo.Tag = dt.Rows(0).Item("WoID").ToString.Trim        '工單ID
                Me.txtWo.Text = dt.Rows(0).Item("WoNo").ToString.Trim      '工單號
                Me.txtMdl.Tag = dt.Rows(0).Item("ModelID").ToString.Trim      '機種ID
                Me.txtMdl.Text = dt.Rows(0).Item("ModelNo").ToString.Trim      '機種號
                Me.txtC003.Text = dt.Rows(0).Item("CurRoute").ToString.Trim      '當前工藝別
                Me.lblWo.Tag = dt.Rows(0).Item("WoType").ToString.Trim       '工單類型
                Return True
            End If
        Catch ex As Exception
            Me.sbInfo.Text = ex.Message
            Return False
        Finally
            dt = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Normally filters by model ID with type "0". When the work order type is "D03", it uses the
    ''' work order ID with type "1" instead. Val of an empty Tag gives 0.
    ''' </summary>
    Private Sub fLoadReturnRoute()
        Dim mdlID As Integer = Val(Me.txtMdl.Tag & "")
        Dim ReWoType As String = "0"
        If Trim(Me.lblWo.Tag & "") = "D03" Then
            mdlID = Val(Me.txtWo.Tag & "")
            ReWoType = "1"
        End If
        Dim strSql As String = "select c003,(c003_no+' '+c003_name) c003_des" & _
                               " from v_t21 where c002=" & mdlID & _
                               " and c005='" & ReWoType & "'" & _
                               " and c003_state='1' and c003_rework='1'" & _
                               " order by c004"
        Dim dt As New DataTable
        Try
            fSysSet.gExecuteDT(strSql, dt)
            With Me.cboC004
                .ValueMember = "c003"
                .DisplayMember = "c003_des"
                .DataSource = dt
            End With
        Catch ex As Exception
            Me.sbInfo.Text = ex.Message
        Finally
            dt = Nothing
        End Try
    End Sub
    Private Sub fLoadReType()
        Dim strSql As String = "select c002,c004 from v_t14 where c003=5 order by c004"
        Dim dt As New DataTable
        Try
            fSysSet.gExecuteDT(strSql, dt)
            With Me.cboIsnType
                .ValueMember = "c004"
                .DisplayMember = "c002"
                .DataSource = dt
            End With
        Catch ex As Exception
            Me.sbInfo.Text = ex.Message
        Finally
            dt = Nothing
        End Try
    End Sub
#End Region
#Region "基類方法"
    ''' <summary>
    ''' Clears only the fields derived from a barcode check and the route list. The barcode and the
    ''' chosen type stay.
    ''' </summary>
    Protected Overrides Sub fBaseClearItems()
        Me.txtWo.Text = ""
        Me.txtMdl.Text = ""
        Me.txtC003.Text = ""
        Me.txtC005.Text = ""
        Me.cboC004.DataSource = Nothing
    End Sub
    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()
        Me.txtC002.Text = ""
        Me.lstResult.Items.Clear()
    End Sub
    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        Me.tlAddNew.Enabled = False
    End Sub

    Protected Overrides Sub tlRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)
        fLoadReType()
    End Sub

    ''' <summary>
    ''' Save is disabled before the call so it cannot be pressed twice. It is re-enabled on failure
    ''' so the user can retry. After a success it stays off until the next barcode check passes.
    ''' </summary>
    Protected Overrides Sub tlSave_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.sbInfo.Text = ""
        If Not fBlnSaveData() Then Exit Sub
        Me.tlSave.Enabled = False
        If fSaveData() Then
            fAddList()
            Me.txtC002.Text = ""
            fBaseClearItems()
            Me.txtC002.Focus()
        Else
            Me.tlSave.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' While Save is enabled, Exit runs Refresh instead of closing the form.
    ''' </summary>
    Protected Overrides Sub tlExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.tlSave.Enabled Then
            tlRefresh_Click(sender, e)
        Else
            Me.Close()
        End If
    End Sub
#End Region
#Region "控件事件"
    Private Sub txtC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Enter, cboC004.Enter, txtC005.Enter, cboIsnType.Enter
        ' sender is Object, so these property calls are late-bound. Any error from the selection
        ' calls is ignored.
        sender.backcolor = gColor.GotColor
        Try
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Enter starts the barcode check. On failure the text is reselected so the next scan
    ''' overwrites it.
    ''' </summary>
    Private Sub txtC002_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC002.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If Me.txtC002.Text.Trim = "" Then Exit Sub
                Me.sbInfo.Text = ""
                fBaseClearItems()
                If fCheckBarcode() Then
                    Me.tlSave.Enabled = True
                    fLoadReturnRoute()  '返回工藝
                    Me.cboC004.Focus()
                Else
                    Me.txtC002.Focus()
                    Me.txtC002.SelectionStart = 0
                    Me.txtC002.SelectionLength = Me.txtC002.Text.Length
                End If
        End Select
    End Sub
    Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Leave, cboC004.Leave, txtC005.Leave, cboIsnType.Leave
        sender.backcolor = gColor.LostColor
    End Sub
    ''' <summary>
    ''' A new type makes the earlier barcode check invalid, so the barcode and the fields derived
    ''' from it are cleared.
    ''' </summary>
    Private Sub cboIsnType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIsnType.SelectedIndexChanged
        Me.txtC002.Text = ""
        Me.sbInfo.Text = ""
        fBaseClearItems()
        Me.txtC002.Focus()
    End Sub
#End Region
End Class
