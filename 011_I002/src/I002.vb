' Pairs two scanned barcodes through an Enter-key flow and logs each saved pair in a list.
' Pressing Enter in txtC002 runs fCheckReWoBarcode against the database, and focus moves to
' txtC003 only when the reply is "OK". Pressing Enter in txtC003 runs fSaveData, which revalidates
' both fields and calls the insert procedure. On success, the work order numbers that procedure
' returns are parked in the two text boxes' Tag properties, fAddList reads them into a new row,
' and focus goes back to txtC002 for the next pair. Database replies and exception texts are shown
' in sbInfo.
Partial Public Class I002
    Inherits sysPublic.frmBaseForm
    Dim fSysSet As New sysPublic.clsPublic

    Private Function fBlnSave() As Boolean
        ' The two empty-field checks leave with Exit Function, so they return Boolean's default
        ' False, the same as the explicit Return False below.
        If txtC002.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & lblC002.Text & "！"
            txtC002.Focus() : Exit Function
        End If
        If txtC003.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & lblC003.Text & "!"
            txtC003.Focus() : Exit Function
        End If
        ' Both sides are trimmed first, so "A1 " and "A1" count as the same barcode and are
        ' rejected.
        If txtC002.Text.Trim = txtC003.Text.Trim Then
            sbInfo.Text = lblC002.Text & "不能與" & lblC003.Text & "相同!"
            Return False
        End If
        Return True
    End Function
    Private Function fCheckReWoBarcode() As Boolean
        Dim Cn As New SqlClient.SqlConnection(sysPublic.clsPublic.gStrConn.StrCnn)
        Dim Cmd As New SqlClient.SqlCommand
        Try
            Cn.Open()
            ' The procedure answers through the @RETURN output parameter, whose text goes straight
            ' to the status bar; only a trimmed value of exactly "OK" counts as success, so any
            ' other reply doubles as the message the user sees.
            Cmd.CommandText = "usp_ChkChangeReWoBarcode"
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Cn
            Cmd.Parameters.Clear()
            Cmd.Parameters.Add("@Barcode", SqlDbType.NVarChar, 50).Value = txtC002.Text.Trim
            Dim p As SqlClient.SqlParameter = Cmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            p.Direction = ParameterDirection.Output
            Cmd.ExecuteNonQuery()
            sbInfo.Text = p.Value.ToString.Trim
            Cn.Close() : Cn = Nothing
            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            ' Cn is set to Nothing only after a successful close, so here it still holds the
            ' connection when Open or ExecuteNonQuery threw.
            If Cn IsNot Nothing Then Cn.Close()
            sbInfo.Text = ex.Message.ToString.Trim
            Return False
        End Try
    End Function
    Private Function fSaveData() As Boolean
        ' Only field validation is repeated here; fCheckReWoBarcode is not called again, so the
        ' insert procedure receives txtC002 as it stands.
        If fBlnSave() = False Then Return False
        Dim Cn As New SqlClient.SqlConnection(sysPublic.clsPublic.gStrConn.StrCnn)
        Dim Cmd As New SqlClient.SqlCommand
        Try
            Cn.Open()
            Cmd.CommandText = "usp_InsertTbl047"
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Cn
            Cmd.Parameters.Clear()
            Cmd.Parameters.Add("@ReBarcode", SqlDbType.NVarChar, 50).Value = txtC002.Text.Trim
            Dim p As SqlClient.SqlParameter = Cmd.Parameters.Add("@ReWoNo", SqlDbType.NVarChar, 30) : p.Direction = ParameterDirection.Output
            Cmd.Parameters.Add("@Barcode", SqlDbType.NVarChar, 50).Value = txtC003.Text.Trim
            Dim p2 As SqlClient.SqlParameter = Cmd.Parameters.Add("@WoNo", SqlDbType.NVarChar, 30) : p2.Direction = ParameterDirection.Output
            Cmd.Parameters.Add("@CrtUser", SqlDbType.Int).Value = sysPublic.clsPublic.gUserLoginInfo.UserID
            Dim p3 As SqlClient.SqlParameter = Cmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            p3.Direction = ParameterDirection.Output
            Cmd.ExecuteNonQuery()
            sbInfo.Text = p3.Value.ToString.Trim
            ' The Tags carry the returned work order numbers to fAddList; they are set whatever
            ' the reply, but fAddList runs only after an "OK".
            txtC002.Tag = p.Value
            txtC003.Tag = p2.Value

            Cn.Close() : Cn = Nothing
            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            If Cn IsNot Nothing Then Cn.Close()
            sbInfo.Text = ex.Message.ToString.Trim
            Return False
        End Try
    End Function
    Private Sub fAddList()
        ' Rows are numbered from 1: with 3 rows already present, the new row gets the text "4" at
        ' index 3, which the With block then addresses; 2 is an image index.
        Dim intI As Integer = lstResult.Items.Count  '編號
        lstResult.Items.Add((intI + 1).ToString, 2)
        With lstResult.Items(intI)
            .SubItems.Add(txtC002.Text.Trim)
            .SubItems.Add(txtC002.Tag.ToString.Trim)
            .SubItems.Add(txtC003.Text.Trim)
            .SubItems.Add(txtC003.Tag.ToString.Trim)
        End With
    End Sub

    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        ' Entries are created only through the Enter-key flow, so the new-record button stays off
        ' after the base setup.
        tlAddNew.Enabled = False
    End Sub

    Protected Overrides Sub fBaseClearItems()
        txtC002.Text = ""
        txtC003.Text = ""
        ' Clearing the list also restarts fAddList's numbering at 1.
        lstResult.Items.Clear()
    End Sub

    Protected Overrides Sub tlExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub txtC002_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtC003.Enter, txtC002.Enter
        Try
            ' sender is late-bound, so BackColor and the selection members resolve at run time;
            ' the Catch silently skips a sender lacking them.
            sender.backcolor = sysPublic.clsPublic.gColor.GotColor
            sender.SelectionStart = 0 : sender.SelectionLength = sender.Text.Length
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub txtC002_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC002.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If txtC002.Text.Trim = "" Then Exit Sub
                sbInfo.Text = ""
                If fCheckReWoBarcode() Then
                    txtC003.Focus()
                Else
                    ' On failure the status bar already holds the reply, and selecting the text
                    ' lets the next scan replace it.
                    txtC002.Focus()
                    txtC002.SelectionStart = 0 : txtC002.SelectionLength = txtC002.Text.Length
                End If
        End Select
    End Sub
    Private Sub txtC003_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC003.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If txtC003.Text.Trim = "" Then Exit Sub
                sbInfo.Text = ""
                If fSaveData() Then
                    fAddList()
                    ' Focus returning to txtC002 fires its Enter handler, which selects the old
                    ' barcode so the next scan overwrites it.
                    txtC002.Focus()
                Else
                    txtC003.Focus()
                    txtC003.SelectionStart = 0 : txtC003.SelectionLength = txtC003.Text.Length
                End If
        End Select
    End Sub

    Private Sub txtC002_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtC003.Leave, txtC002.Leave
        ' Shared by both boxes through Handles, it restores the colour that the Enter handler
        ' changed.
        sender.backcolor = sysPublic.clsPublic.gColor.LostColor
    End Sub
End Class
