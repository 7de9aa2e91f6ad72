''' <summary>
''' Form that registers the software against the database server's serial number. On load it enables
''' SQL Server's advanced options and xp_cmdshell, then shows the serial, fetching it with
''' gGetServerSN when the shared gSoftRegInfo holds none. Registration stays open only while that
''' serial differs from the registered one. Otherwise the stored registration number is shown
''' read-only.
''' </summary>
Public Class A005
    Dim fSysSet As New sysPublic.clsPublic
    Private Sub fUseXPCmdShell()
        Dim mSQL As String
        ' xp_cmdshell is an advanced option, so 'show advanced options' must be set and
        ' reconfigured before the second sp_configure call accepts it.
        mSQL = "sp_configure 'show advanced options',1; " & vbCr & "reconfigure; "
        fSysSet.gExecuteSQL(mSQL)
        mSQL = "sp_configure 'xp_cmdshell',1; " & vbCr & "reconfigure; "
        fSysSet.gExecuteSQL(mSQL)
    End Sub
    Private Sub A005_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape : Me.Close()
        End Select
    End Sub
    Private Sub A005_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtSN.Text = "" : txtRN.Text = ""
        fUseXPCmdShell()
        Try
            ' The fetched serial is cached in the shared gSoftRegInfo, so later loads reuse it.
            If sysPublic.clsPublic.gSoftRegInfo.ServerSN.Trim = "" Then sysPublic.clsPublic.gSoftRegInfo.ServerSN = fSysSet.gGetServerSN
            txtSN.Text = sysPublic.clsPublic.gSoftRegInfo.ServerSN
            If sysPublic.clsPublic.gSoftRegInfo.ServerSN <> sysPublic.clsPublic.gSoftRegInfo.RegSN Then
                btnReg.Enabled = True
            Else
                txtRN.Text = sysPublic.clsPublic.gSoftRegInfo.RegRN : txtRN.ReadOnly = True
                btnReg.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReg.Click
        ' Both trimmed values must be exactly 19 characters; an 18-character number is rejected
        ' before gRegSoftware runs.
        If txtRN.Text.Trim.Length <> 19 Or txtSN.Text.Trim.Length <> 19 Then
            MsgBox("註冊資料錯誤!", MsgBoxStyle.Critical, "Error")
            Exit Sub
        Else
            If fSysSet.gRegSoftware(txtSN.Text.Trim, txtRN.Text.Trim) = True Then
                txtRN.ReadOnly = True : btnReg.Enabled = False
                MsgBox("註冊成功!", MsgBoxStyle.Information, "Msg")
            End If
        End If
    End Sub
    Private Sub txtRN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRN.Enter
        ' The selection properties are reached through late binding on sender, so typing replaces
        ' the whole number.
        sender.SelectionStart = 0 : sender.SelectionLength = sender.Text.Length
    End Sub
End Class
