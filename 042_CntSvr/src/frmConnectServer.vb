Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.IO
Imports System
Imports System.Text

Public Class frmConnectServer

    ''' <summary>
    ''' Background given to an input control while it has focus; the shared Leave handler sets
    ''' LostColor back.
    ''' </summary>
    Dim GotColor As System.Drawing.Color = System.Drawing.Color.FromArgb(248, 255, 138)
    Dim LostColor As System.Drawing.Color = System.Drawing.Color.White
    ''' <summary>
    ''' fIV and fKEY are 8 bytes each, the size DES needs for both key and IV. Both crypto functions
    ''' set Key from fIV and IV from fKEY, so text encrypted by Md5Encrypt decrypts only with that
    ''' same assignment.
    ''' </summary>
    Dim fIV As Byte() = {1, 2, 3, 4, 5, 6, 7, 8}
    Dim fKEY As Byte() = {8, 7, 6, 5, 4, 3, 2, 1}
    '--標準密碼加密模式 
    Dim fKeyName As String = "SOFTWARE\WPSLink"
    ''' <summary>
    ''' Path of the INI file next to the executable, computed when the form instance is created.
    ''' </summary>
    Dim fINIFileName As String = Application.StartupPath & "\AppSet.ini"
    ''' <summary>
    ''' The "A" aliases are the ANSI kernel32 profile functions, so strings are marshalled as ANSI
    ''' text.
    ''' </summary>
    Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer


    ''' <summary>
    ''' Encrypts the text with DES in the provider's default mode and padding, then returns Base64
    ''' so the result fits in one INI value. Bytes come from Encoding.Default, which Md5Decrypt must
    ''' also use.
    ''' </summary>
    Private Function Md5Encrypt(ByVal strSource As String) As String
        Dim sourceBuf() As Byte
        Dim csp As DESCryptoServiceProvider
        Dim ct As ICryptoTransform
        Dim ms As MemoryStream
        Dim stm As CryptoStream
        sourceBuf = Encoding.Default.GetBytes(strSource)
        csp = New DESCryptoServiceProvider

        csp.Key = fIV
        csp.IV = fKEY
        ct = csp.CreateEncryptor
        ms = New MemoryStream

        stm = New CryptoStream(ms, ct, CryptoStreamMode.Write)
        stm.Write(sourceBuf, 0, sourceBuf.Length)
        ' FlushFinalBlock writes the last padded block. Without it the stream lacks that block and
        ' decryption fails. For example, a 5-byte password pads to one 8-byte block, which becomes
        ' 12 Base64 characters.
        stm.FlushFinalBlock()
        Md5Encrypt = Convert.ToBase64String(ms.ToArray())
    End Function

    ''' <summary>
    ''' Reverses Md5Encrypt. Any failure is caught and yields "", such as non-Base64 text or data
    ''' not made with this key and IV. A plain-text value in the INI therefore shows as an empty
    ''' password box, not an error.
    ''' </summary>
    Private Function Md5Decrypt(ByVal Source As String) As String
        '解密辭收到的密文 
        Dim sourceBuf() As Byte
        Dim csp As DESCryptoServiceProvider
        Dim ct As ICryptoTransform
        Dim ms As MemoryStream
        Dim stm As CryptoStream
        Try
            '解密開始 
            sourceBuf = Convert.FromBase64String(Source)
            csp = New DESCryptoServiceProvider

            csp.Key = fIV
            csp.IV = fKEY
            ms = New MemoryStream(sourceBuf, 0, sourceBuf.Length)
            ct = csp.CreateDecryptor()
            stm = New CryptoStream(ms, ct, CryptoStreamMode.Read)
            ' Reads with Encoding.Default so characters map back the same way Md5Encrypt turned
            ' them into bytes.
            Dim reader As New StreamReader(stm, Encoding.Default)
            Md5Decrypt = reader.ReadToEnd
        Catch err As Exception
            '密文未加密 
            Md5Decrypt = ""
        End Try
    End Function


    ''' <summary>
    ''' Reads Section/AppName into a 256-character buffer; the API null-terminates the value it
    ''' writes. Left up to the first Chr(0) keeps only the value. For example, "SRV01" gives InStr 6
    ''' and Left 5. Numeric defaults passed by callers are converted to text.
    ''' </summary>
    Private Function fGetINI(ByVal Section As String, ByVal AppName As String, ByVal lpDefault As String) As String
        Dim CommandResult As Integer
        Dim TempString As String
        TempString = Space(256)
        CommandResult = GetPrivateProfileString(Section, AppName, lpDefault, TempString, Len(TempString), fINIFileName)
        fGetINI = Strings.Left(TempString, InStr(TempString, Chr(0)) - 1)
    End Function

    ''' <summary>
    ''' Returns the API result, where zero means the write failed; fWriteClientINI relies on that.
    ''' </summary>
    Private Function fWriteINI(ByVal Section As String, ByVal AppName As String, ByVal WriteString As String) As Long
        fWriteINI = WritePrivateProfileString(Section, AppName, WriteString, fINIFileName)
    End Function

    ''' <summary>
    ''' Checks the fields in screen order, focusing the first bad one. It then builds a connection
    ''' string and returns True only if a connection actually opens.
    ''' </summary>
    Private Function fBlnSqlLink() As Boolean
        '測試連接
        Dim str As String = ""
        If txtServer.Text.Trim() = "" Then
            MessageBox.Show("請輸入" & lblServer.Text.Trim() & "!", "Msg", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtServer.Focus()
            Return False
        End If
        If cboType.SelectedIndex = -1 Then
            MessageBox.Show("請選擇" & lblType.Text.Trim() & "!", "Msg", MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboType.Focus()
            Return False
        End If
        If txtData.Text.Trim() = "" Then
            MessageBox.Show("請輸入" & lblData.Text.Trim() & "!", "Msg", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtData.Focus()
            Return False
        End If
        ' Val reads only a leading number, so "" or "abc" give 0 and are rejected, while "15s"
        ' gives 15.
        If Val(txtTime.Text & "") = 0 Then
            MessageBox.Show(lblTime.Text.Trim() & "不能為0!", "Msg", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtTime.Focus()
            Return False
        End If
        ' cboType holds only these two items, added in Load, and the index check above guarantees
        ' a selection, so str is always set.
        Select Case cboType.Text
            Case "Windows"
                Dim csbWin As New SqlConnectionStringBuilder()
                csbWin.DataSource = txtServer.Text.Trim()
                csbWin.InitialCatalog = txtData.Text.Trim()
                csbWin.IntegratedSecurity = True
                csbWin.ConnectTimeout = CInt(Val(txtTime.Text))
                str = csbWin.ConnectionString

            Case "SQL Server"
                Dim csbSql As New SqlConnectionStringBuilder()
                csbSql.DataSource = txtServer.Text.Trim()
                csbSql.InitialCatalog = txtData.Text.Trim()
                csbSql.IntegratedSecurity = False
                csbSql.ConnectTimeout = CInt(Val(txtTime.Text))
                csbSql.UserID = txtUid.Text.Trim()
                csbSql.Password = txtPwd.Text.Trim()
                str = csbSql.ConnectionString
        End Select
        ' Opening then closing at once only proves the server, database and login work. Errors
        ' such as a failed login or timeout are shown and return False.
        Dim SL As New SqlClient.SqlConnection(str)
        Try
            SL.Open()
            SL.Close()
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString().Trim(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Saves the same fields under HKLM\SOFTWARE\WPSLink and creates the key if it is missing.
    ''' Writing under LocalMachine normally needs administrative rights; a failure is shown and
    ''' returns False.
    ''' </summary>
    Private Function fWriteClientReg() As Boolean
        Dim RK As RegistryKey
        RK = Registry.LocalMachine
        Try
            Dim key As RegistryKey = RK.OpenSubKey(fKeyName, True)
            If key Is Nothing Then
                key = RK.CreateSubKey(fKeyName)
            End If
            key.SetValue("server", txtServer.Text.Trim())
            key.SetValue("type", cboType.SelectedIndex)
            key.SetValue("db", txtData.Text.Trim())
            key.SetValue("uid", txtUid.Text.Trim())
            key.SetValue("pwd", txtPwd.Text.Trim)
            key.SetValue("time", Val(txtTime.Text))
            key.Close()
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString().Trim(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' On first run it creates the key with defaults (type -1, time 30) and leaves the controls as
    ''' they are. Otherwise it loads each value into its control, and a stored type of -1 clears the
    ''' selection.
    ''' </summary>
    Private Sub fReadClientReg()
        Dim RK As RegistryKey
        RK = Registry.LocalMachine
        Try
            Dim key As RegistryKey = RK.OpenSubKey(fKeyName, True)
            If key Is Nothing Then
                key = RK.CreateSubKey(fKeyName)
                key.SetValue("server", "")
                key.SetValue("type", -1)
                key.SetValue("db", "")
                key.SetValue("uid", "")
                key.SetValue("pwd", "")
                key.SetValue("time", 30)
            Else
                txtServer.Text = key.GetValue("server")
                cboType.SelectedIndex = key.GetValue("type")
                txtData.Text = key.GetValue("db")
                txtUid.Text = key.GetValue("uid")
                txtPwd.Text = key.GetValue("pwd")
                txtTime.Text = key.GetValue("time")

            End If
            key.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes each field to [Server]. OrElse stops at the first failed write, leaving later keys
    ''' unchanged, and that failure is raised as an IOException for the catch to show. The type is
    ''' saved as its index, and the password is saved in Md5Encrypt form.
    ''' </summary>
    Private Function fWriteClientINI() As Boolean
        Try
            If fWriteINI("Server", "server", txtServer.Text.Trim()) = 0 OrElse _
               fWriteINI("Server", "type", cboType.SelectedIndex) = 0 OrElse _
               fWriteINI("Server", "db", txtData.Text.Trim()) = 0 OrElse _
               fWriteINI("Server", "uid", txtUid.Text.Trim()) = 0 OrElse _
               fWriteINI("Server", "pwd", Md5Encrypt(txtPwd.Text.Trim)) = 0 OrElse _
               fWriteINI("Server", "time", txtTime.Text.Trim()) = 0 Then
                Throw New IOException("無法寫入: " & fINIFileName)
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' If the INI is missing, the fields stay as Load cleared them.
    ''' </summary>
    Private Sub fReadClientINI()
        Try
            If My.Computer.FileSystem.FileExists(fINIFileName) = False Then
                Exit Sub
            End If
            txtServer.Text = fGetINI("Server", "server", "")
            ' The text is converted to Integer. Non-numeric text throws, so the catch skips the
            ' remaining fields; a missing key gives -1, which clears the selection.
            cboType.SelectedIndex = fGetINI("Server", "type", -1)
            txtData.Text = fGetINI("Server", "db", "")
            txtUid.Text = fGetINI("Server", "uid", "")
            ' Decryption failure leaves the password box empty instead of raising.
            txtPwd.Text = Md5Decrypt(fGetINI("Server", "pwd", ""))
            ' The default 30 applies only when the key is absent, not when it exists but is empty.
            txtTime.Text = fGetINI("Server", "time", 30)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        '--關閉窗體"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds the two authentication modes before fReadClientINI runs, because the saved type is an
    ''' index into these items in this order.
    ''' </summary>
    Private Sub frmSqlLink_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '初始化窗體"
        cboType.Items.Clear()
        cboType.Items.Add("Windows")
        cboType.Items.Add("SQL Server")
        txtServer.Text = ""
        txtData.Text = ""
        txtUid.Text = ""
        txtPwd.Text = ""
        txtTime.Text = ""
        fReadClientINI()
    End Sub

    ''' <summary>
    ''' One Enter handler for all inputs, late-bound through sender. It highlights the control and
    ''' selects its whole text; the empty Catch ignores any control where setting the selection
    ''' fails.
    ''' </summary>
    Private Sub txtServer_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtServer.Enter, txtTime.Enter, txtUid.Enter, txtPwd.Enter _
    , txtData.Enter, cboType.Enter
        sender.backcolor = GotColor
        Try
            sender.SelectionStart = 0
            sender.SelectionLength = Len(sender.Text)
        Catch
        End Try
    End Sub

    Private Sub txtServer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtServer.Leave, txtTime.Leave, txtUid.Leave, txtPwd.Leave _
    , txtData.Leave, cboType.Leave
        sender.backcolor = LostColor
    End Sub

    ''' <summary>
    ''' Only tests the connection; nothing is saved.
    ''' </summary>
    Private Sub btnLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLink.Click
        Me.Cursor = Cursors.WaitCursor
        If fBlnSqlLink() Then
            MessageBox.Show("連線成功!", "Msg", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Saves only after a successful connection test, and closes only when the INI write succeeds.
    ''' Otherwise the form stays open with the error already shown.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Cursor = Cursors.WaitCursor
        If fBlnSqlLink() Then
            If fWriteClientINI() = True Then
                MessageBox.Show("保存完畢!", "Msg", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

End Class
