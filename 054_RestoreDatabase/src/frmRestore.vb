Imports System.IO
Imports System.Text
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices

Public Class frmRestore

#Region "Variable Area"
    ''' <summary>
    ''' Reads a value from an INI file into a caller-supplied string buffer through the ANSI entry
    ''' point; fGetINI ignores the Int32 result and instead cuts the buffer at the first null
    ''' character.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Int32, ByVal lpFileName As String) As Int32
    ''' <summary>
    ''' Holds the target physical file paths and the logical names read from the backup; the steps
    ''' of one restore fill it piece by piece, fRestoreDataBase reads it all, and nothing resets it
    ''' between runs.
    ''' </summary>
    Private fNewDB As DBFile
    ''' <summary>
    ''' Worker thread started by btnRestore_Click; fRestoreDb marshals itself back to the UI thread,
    ''' so the restore steps themselves run on the form's thread.
    ''' </summary>
    Private fThread As Threading.Thread
    ''' <summary>
    ''' Eight-byte arrays used by Md5Decrypt, which assigns fIV as the DES key and fKEY as the DES
    ''' IV; both must stay 8 bytes, the DES key and block size.
    ''' </summary>
    Private fIV As Byte() = New Byte(7) {&H1, &H2, &H3, &H4, &H5, &H6, &H7, &H8}
    Private fKEY As Byte() = New Byte(7) {&H8, &H7, &H6, &H5, &H4, &H3, &H2, &H1}
    ''' <summary>
    ''' INI file read by fGetINI and checked for existence by fOpenStrSqlCnn; it is always looked up
    ''' in the executable's folder.
    ''' </summary>
    Dim fINIFileName As String = Application.StartupPath & "\" & "AppSet.ini"
    ''' <summary>
    ''' Stays empty until fOpenStrSqlCnn succeeds with a type of 0 or 1; while it is empty,
    ''' fExecuteSQL and fExecuteDT return without contacting the server.
    ''' </summary>
    Dim fStrCnn As String = ""
#End Region

#Region "Command Area"
    ''' <summary>
    ''' 清空元件
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub fClearItems()
        Me.txtDB.Text = ""
        Me.txtFile.Text = ""
        Me.lstResult.Items.Clear()
    End Sub

    ''' <summary>
    ''' Prefills txtFile with the first .bak entry found in the dbback folder under the executable's
    ''' folder; any error, such as a missing folder, is swallowed and txtFile keeps its current
    ''' text.
    ''' </summary>
    Private Sub fLoadDBBakFiles()
        Dim myFile As String = ""
        Dim myDir As String = Application.StartupPath & "\dbback\"
        Try
            ' Passing the Directory attribute makes Dir return folders as well as normal files, so
            ' the loop skips the "." and ".." entries; each later Dir() call continues the same
            ' enumeration until an empty string ends it.
            myFile = Dir(myDir & "*.bak", FileAttribute.Directory)
            Do While myFile <> ""
                If myFile <> "." And myFile <> ".." Then
                    If (GetAttr(myDir & myFile) And FileAttribute.Normal) = FileAttribute.Normal Then
                        txtFile.Text = myDir & myFile
                        Exit Do
                    End If
                End If
                myFile = Dir()
            Loop
        Catch ex As Exception
        End Try
    End Sub
    
    ''' <summary>
    ''' 添加数据库恢复进行中的项目
    ''' </summary>
    ''' <param name="lstText"></param>
    ''' <remarks></remarks>
    Private Sub fAddLstItemRunning(ByVal lstText As String)
        ' Appends a row with image index 1 and status "Running..."; a later fAddLstItemRunOK or
        ' fAddLstItemRunNG call replaces this row, so each Running call must be followed by one of
        ' them.
        With lstResult
            Dim myRow As Integer = .Items.Count
            .Items.Add("", 1)
            .Items(myRow).SubItems.Add(lstText)
            .Items(myRow).SubItems.Add("Running...")
        End With

    End Sub

    ''' <summary>
    ''' 添加数据库恢复成功的项目
    ''' </summary>
    ''' <param name="lstText"></param>
    ''' <remarks></remarks>
    Private Sub fAddLstItemRunOK(ByVal lstText As String)
        ' Removes the last row, expected to be the Running row added just before, and appends a
        ' row with image index 0 and "OK" in its place; on an empty list RemoveAt(-1) throws.
        With lstResult
            .Items.RemoveAt(.Items.Count - 1)
            Dim myRow As Integer = .Items.Count
            .Items.Add("", 0)
            .Items(myRow).SubItems.Add(lstText)
            .Items(myRow).SubItems.Add("OK")
        End With
    End Sub

    ''' <summary>
    ''' 添加数据库恢复失败的项目
    ''' </summary>
    ''' <param name="lstText"></param>
    ''' <remarks></remarks>
    Private Sub fAddLstItemRunNG(ByVal lstText As String)
        ' Performs the same replacement as fAddLstItemRunOK, but with image index 2 and status
        ' "Fail".
        With lstResult
            .Items.RemoveAt(.Items.Count - 1)
            Dim myRow As Integer = .Items.Count
            .Items.Add("", 2)
            .Items(myRow).SubItems.Add(lstText)
            .Items(myRow).SubItems.Add("Fail")
        End With
    End Sub

    ''' <summary>
    ''' 解密密码，以DES算法及key、IV进行解密
    ''' </summary>
    ''' <param name="Source">要解密的Base64字符串</param>
    ''' <returns>解密后的字符串(<see cref="String"/>)</returns>
    Private Function Md5Decrypt(ByVal Source As String) As String
        ' Decodes the Base64 text, streams the bytes through a DES decryptor and reads the plain
        ' text with the system default encoding; bad Base64 or bad padding throws, and
        ' fOpenStrSqlCnn catches that and returns False.
        Dim Buffer As Byte() = Convert.FromBase64String(Source)
        Dim mStream As New MemoryStream(Buffer, 0, Buffer.Length)
        Dim TripleDES As New DESCryptoServiceProvider()
        TripleDES.Key = Me.fIV
        TripleDES.IV = Me.fKEY
        Dim Decryptor As ICryptoTransform = TripleDES.CreateDecryptor()
        Dim Psw As New CryptoStream(mStream, Decryptor, CryptoStreamMode.Read)
        Dim Dr As New StreamReader(Psw, System.Text.Encoding.Default)
        Return Dr.ReadToEnd()

    End Function

    ''' <summary>
    ''' 获取INI参数
    ''' </summary>
    ''' <param name="Section"></param>
    ''' <param name="AppName"></param>
    ''' <param name="lpDefault"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function fGetINI(ByVal Section As String, ByVal AppName As String, ByVal lpDefault As String) As String
        '''<param name="Section">INI文件的段落</param>
        '''<param name="AppName">INI文件的索引.</param>
        '''<param name="lpDefault">没有找到时的返回默认值.</param>
        Dim mReVal As String = Space(256)
        ' The 256-space buffer is a ByVal String in a Declare, so the API's writes are copied back
        ' into mReVal; a missing key yields lpDefault instead.
        GetPrivateProfileString(Section, AppName, lpDefault, mReVal, Len(mReVal), fINIFileName)
        ' The API null-terminates the value, so the result is everything before the first Chr(0);
        ' for example "sa" followed by a null gives "sa".
        Return Microsoft.VisualBasic.Left(mReVal, InStr(mReVal, Chr(0)) - 1)
    End Function

    ''' <summary>
    ''' 获取连接字符串
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function fOpenStrSqlCnn() As Boolean
        Try
            ' Without the INI file, fStrCnn stays empty and False is returned; frmRestore_Load
            ' ignores this result, so the restore later stops at the connection test.
            If My.Computer.FileSystem.FileExists(fINIFileName) = False Then Return False
            ' The default 1 is passed as a number and becomes the string "1", and Val turns the
            ' text read into a number; a missing type key therefore selects SQL Server
            ' authentication, while any value other than 0 or 1 leaves fStrCnn unchanged and still
            ' returns True.
            Select Case Val(fGetINI("Server", "type", 1))
                Case 0
                    Dim csbWin As New SqlConnectionStringBuilder()
                    csbWin.DataSource = fGetINI("Server", "server", "")
                    csbWin.InitialCatalog = fGetINI("Server", "db", "")
                    csbWin.IntegratedSecurity = True
                    csbWin.ConnectTimeout = CInt(Val(fGetINI("Server", "time", 30)))
                    fStrCnn = csbWin.ConnectionString
                Case 1
                    Dim csbSql As New SqlConnectionStringBuilder()
                    csbSql.DataSource = fGetINI("Server", "server", "")
                    csbSql.InitialCatalog = fGetINI("Server", "db", "")
                    csbSql.IntegratedSecurity = False
                    csbSql.ConnectTimeout = CInt(Val(fGetINI("Server", "time", 30)))
                    csbSql.UserID = fGetINI("Server", "uid", "")
                    ' The INI stores the password as Base64 DES cipher text, so it is decrypted
                    ' before it goes into the connection string.
                    csbSql.Password = Md5Decrypt(fGetINI("Server", "pwd", ""))
                    fStrCnn = csbSql.ConnectionString
            End Select
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 转义Sql字符串中的单引号
    ''' </summary>
    ''' <param name="mText"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function fSqlText(ByVal mText As String) As String
        ' Doubles single quotes so text can sit inside a quoted SQL literal, e.g. O'Neil becomes
        ' O''Neil; concatenating "" turns Nothing into an empty string.
        Return (mText & "").Replace("'", "''")
    End Function

    ''' <summary>
    ''' 以方括号括住Sql名称
    ''' </summary>
    ''' <param name="mName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function fSqlName(ByVal mName As String) As String
        ' Wraps an identifier in brackets and doubles any closing bracket inside it, so a]b
        ' becomes [a]]b].
        Return "[" & (mName & "").Replace("]", "]]") & "]"
    End Function

    ''' <summary>
    ''' 执行Sql
    ''' </summary>
    ''' <param name="mSql"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function fExecuteSQL(ByVal mSql As String) As Boolean
        ' Returns False without connecting when the SQL or the connection string is blank; each
        ' server error is appended to txtError with a dashed separator, so several errors from one
        ' run build up there.
        Dim sC As String = fStrCnn
        Dim sCnn As SqlConnection = Nothing
        Try
            If mSql.Trim = "" Or sC.Trim = "" Then
                Return False
            End If
            sCnn = New SqlConnection(sC)
            Dim sCmd As SqlCommand = New SqlCommand(mSql, sCnn)
            sCnn.Open()
            sCmd.ExecuteNonQuery()
            sCnn.Close()
            sCnn = Nothing
            Return True
        Catch ex As Exception
            txtError.Text &= ex.Message.ToString.Trim & vbCrLf & "--------------------" & vbCrLf
            Return False
        Finally
            ' Runs on every path, including the early return where sCnn is still Nothing and the
            ' success path where it was set to Nothing after closing.
            If sCnn IsNot Nothing Then sCnn.Dispose()
        End Try
    End Function


    ''' <summary>
    ''' Fills the caller's DataTable in place and returns it, or returns Nothing on blank input or
    ''' error; callers that ignore the return value read mDt directly, and on failure it simply has
    ''' no rows.
    ''' </summary>
    Private Function fExecuteDT(ByVal mSQL As String, ByVal mDt As DataTable) As DataTable
        Dim sC As String = fStrCnn
        Try
            If mSQL.Trim = "" Or sC.Trim = "" Then
                Return Nothing
            End If
            Dim sCnn As SqlConnection = New SqlConnection(sC)
            Dim sAdapter As SqlDataAdapter = New SqlDataAdapter(mSQL, sCnn)
            ' Fill opens and closes the connection itself, so no explicit Open or Close is needed
            ' here.
            sAdapter.Fill(mDt)
            Return mDt
        Catch ex As Exception
            txtError.Text &= ex.Message.ToString.Trim & vbCrLf & "--------------------" & vbCrLf
            Return Nothing
        End Try

    End Function
#End Region

#Region "Restore local database"
    Private Sub fRestoreDb()
        ' When called from the worker thread, this re-enters through Invoke, so the whole sequence
        ' runs on the UI thread and can touch controls; Invoke blocks the worker until it
        ' finishes.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf fRestoreDb))
            Exit Sub
        End If
        Try
            Cursor = Cursors.WaitCursor
            btnRestore.Enabled = False
            btnFile.Enabled = False
            lstResult.Items.Clear()
            ' Each step records its own Fail row and returns False, so the chain stops at the
            ' first failure; the order matters because later steps need the paths and logical
            ' names that earlier ones store in fNewDB, and sessions are killed just before the
            ' restore, which needs exclusive access to the database.
            If fTestDBConnect() = False Then Exit Sub '测试数据库连接是否可以登录
            If fExistsRestoreDB() = False Then Exit Sub '数据库存在
            If fGetRestoreDBFileName() = False Then Exit Sub '获取备份文件相关参数
            If fKillDBProcess() = False Then Exit Sub   '关闭用户连接
            fRestoreDataBase()  '恢复数据库
        Catch ex As Exception
            MsgBox(ex.Message.ToString.Trim, MsgBoxStyle.Critical, "Error")
        Finally
            btnFile.Enabled = True
            btnRestore.Enabled = True
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 尝试连接数据库
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function fTestDBConnect() As Boolean
        ' An empty connection string does not throw here; Open then fails, and the catch shows the
        ' message and records a Fail row.
        Dim Cnn As SqlConnection = New SqlConnection(fStrCnn)
        Try
            fAddLstItemRunning("connect database")
            Cnn.Open()
            Cnn.Close()
            fAddLstItemRunOK("connect database")
            Return True
        Catch ex As Exception
            MsgBox(ex.Message.ToString.Trim, MsgBoxStyle.Critical, "Error")
            fAddLstItemRunNG("connect database")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' 其数据库是否存在
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function fExistsRestoreDB() As Boolean
        Try
            ' If the query returns zero rows the database does not exist and is created; otherwise
            ' its current file paths are read; either branch sets fNewDB.mdf and fNewDB.ldf for
            ' the restore.
            Dim strSql As String = "select [name] from master..sysdatabases where [name]='" & fSqlText(txtDB.Text.Trim) & "'"
            Dim myDt As DataTable = New DataTable
            fAddLstItemRunning("database [" & txtDB.Text.Trim & "] was exists")
            ' Nothing comes back only when the query itself failed, so only that counts as a
            ' failure; an empty result is a normal outcome.
            If fExecuteDT(strSql, myDt) Is Nothing Then
                fAddLstItemRunNG("database [" & txtDB.Text.Trim & "] was exists")
                Return False
            End If
            fAddLstItemRunOK("database [" & txtDB.Text.Trim & "] was exists")
            If myDt.Rows.Count = 0 Then
                Return fCreateDB()
            Else
                Return fGetRestoreDBPath()
            End If

        Catch ex As Exception
            MsgBox(ex.Message.ToString.Trim, MsgBoxStyle.Critical, "Error")
            fAddLstItemRunNG("database [" & txtDB.Text.Trim & "] was exists")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 创建数据库
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function fCreateDB() As Boolean
        Try
            fAddLstItemRunning("建立数据库[" & txtDB.Text.Trim & "]")
            Dim strSql As String = "select filename from master..sysfiles"
            Dim myDt As New DataTable
            fExecuteDT(strSql, myDt)
            If myDt.Rows.Count > 0 Then
                ' The folder of master's first file decides where the new files go; e.g.
                ' C:\Data\master.mdf with database Sales gives C:\Data\Sales.mdf and
                ' C:\Data\Sales_log.ldf. If no rows come back, fNewDB keeps the paths from a
                ' previous run, or Nothing.
                Dim myFile As New FileInfo(myDt.Rows(0).Item("filename").ToString.Trim)
                fNewDB.mdf = myFile.DirectoryName.ToString.Trim & "\" & txtDB.Text.Trim & ".mdf"
                fNewDB.ldf = myFile.DirectoryName.ToString.Trim & "\" & txtDB.Text.Trim & "_log.ldf"
            End If
            ' The database name goes through fSqlName and the file paths through fSqlText, so
            ' brackets and quotes in them stay inside their identifiers and literals.
            strSql = "create database " & fSqlName(txtDB.Text.Trim) & " on(name=" & fSqlName(txtDB.Text.Trim) & ",filename='" & fSqlText(fNewDB.mdf) & "')" & _
                    " log on(name=" & fSqlName(txtDB.Text.Trim & "_log") & ",filename='" & fSqlText(fNewDB.ldf) & "')"
            If fExecuteSQL(strSql) Then
                fAddLstItemRunOK("create database [" & txtDB.Text.Trim & "]")
                Return True
            Else
                fAddLstItemRunNG("create database [" & txtDB.Text.Trim & "]")
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString.Trim, MsgBoxStyle.Critical, "Error")
            fAddLstItemRunNG("create database [" & txtDB.Text.Trim & "]")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 获取数据库取原始mdf,ldf存放路径
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function fGetRestoreDBPath() As Boolean
        Try
            Dim strSql As String
            Dim myType As String
            Dim myDt As DataTable
            fAddLstItemRunning("database [" & txtDB.Text.Trim & "] logical file path")
            ' The three-part name reads sysfiles in the target database itself.
            strSql = "select filename from " & fSqlName(txtDB.Text.Trim) & "..sysfiles"
            myDt = New DataTable
            fExecuteDT(strSql, myDt)
            If myDt.Rows.Count > 0 Then
                For i As Integer = 0 To myDt.Rows.Count - 1
                    ' The last three characters of each physical path decide its kind, so only
                    ' paths ending exactly in mdf or ldf are kept; other files are skipped, and
                    ' when several match, the last one wins.
                    myType = Microsoft.VisualBasic.Right(Trim(myDt.Rows(i).Item("filename") & ""), 3)
                    If myType = "mdf" Then
                        fNewDB.mdf = Trim(myDt.Rows(i).Item("filename") & "")
                    ElseIf myType = "ldf" Then
                        fNewDB.ldf = Trim(myDt.Rows(i).Item("filename") & "")
                    End If
                Next
                fAddLstItemRunOK("database [" & txtDB.Text.Trim & "] logical file path")
                Return True
            End If
            fAddLstItemRunNG("database [" & txtDB.Text.Trim & "] logical file path")
            Return False
        Catch ex As Exception
            MsgBox(ex.Message.ToString.Trim, MsgBoxStyle.Critical, "Error")
            fAddLstItemRunNG("database [" & txtDB.Text.Trim & "] logical file path")
            Return False
        End Try


    End Function

    ''' <summary>
    ''' 获取备份文件中源数据存放的原始mdf,ldf路径
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function fGetRestoreDBFileName() As Boolean
        Try
            Dim strSql As String
            Dim myType As String, myDt As DataTable
            ' RESTORE FILELISTONLY returns one row per file in the backup, with the logical name
            ' in column 0 and a Type of D for data or L for log; the password must match the one
            ' used when the backup was written.
            strSql = "restore filelistonly from  disk='" & fSqlText(txtFile.Text.Trim) & "' with password='BACKUP_PASSWORD'"
            myDt = New DataTable
            fAddLstItemRunning("database logical file name")
            fExecuteDT(strSql, myDt)
            If myDt.Rows.Count > 0 Then
                For i As Integer = 0 To myDt.Rows.Count - 1
                    ' Type is a single letter, so Right(...,3) returns it unchanged.
                    myType = Microsoft.VisualBasic.Right(Trim(myDt.Rows(i).Item("Type") & ""), 3)
                    If myType = "D" Then
                        fNewDB.Rmdf = Trim(myDt.Rows(i).Item(0) & "")
                    ElseIf myType = "L" Then
                        fNewDB.Rldf = Trim(myDt.Rows(i).Item(0) & "")
                    End If
                Next
                fAddLstItemRunOK("database logical file name")
                Return True
            End If
            fAddLstItemRunNG("database logical file name")
            Return False
        Catch ex As Exception
            MsgBox(ex.Message.ToString.Trim, MsgBoxStyle.Critical, "Error")
            fAddLstItemRunNG("database logical file name")
            Return False
        End Try


    End Function

    ''' <summary>
    ''' 杀掉用户进程
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function fKillDBProcess() As Boolean
        Try
            Dim mSql As String
            Dim myDt As DataTable
            ' Finds every session connected to the target database; when the database does not
            ' exist, db_id gives NULL and no rows come back.
            mSql = "select spid from master..sysprocesses where dbid=db_id('" & fSqlText(txtDB.Text.Trim) & "')"
            myDt = New DataTable
            fAddLstItemRunning("closed user process")
            fExecuteDT(mSql, myDt)
            ' Each KILL runs on its own connection and its result is ignored, so failed kills
            ' still end with an OK row.
            For i As Integer = 0 To myDt.Rows.Count - 1
                mSql = "kill " & myDt.Rows(i).Item("spid").ToString.Trim
                fExecuteSQL(mSql)
            Next
            fAddLstItemRunOK("closed user process")
            Return True
        Catch ex As Exception
            MsgBox(ex.Message.ToString.Trim, MsgBoxStyle.Critical, "Error")
            fAddLstItemRunNG("closed user process")
            Return False
        End Try

    End Function

    Private Function fRestoreDataBase() As Boolean
        Try
            Dim mSql As String
            ' MOVE maps each logical name from the backup to the physical path chosen earlier, and
            ' REPLACE lets the restore overwrite an existing database with that name.
            mSql = "restore database " & fSqlName(txtDB.Text.Trim) & " from disk='" & fSqlText(txtFile.Text.Trim) & "' with Move '" & fSqlText(fNewDB.Rmdf) & "' to '" & fSqlText(fNewDB.mdf) & _
                    "',Move '" & fSqlText(fNewDB.Rldf) & "' to '" & fSqlText(fNewDB.ldf) & "',password='BACKUP_PASSWORD',REPLACE"

            fAddLstItemRunning("restore database [" & txtDB.Text.Trim & "]")
            If fExecuteSQL(mSql) Then
                fAddLstItemRunOK("restore database [" & txtDB.Text.Trim & "]")
                Return True
            Else
                fAddLstItemRunNG("restore database [" & txtDB.Text.Trim & "]")
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString.Trim, MsgBoxStyle.Critical, "Error")
            fAddLstItemRunNG("restore database [" & txtDB.Text.Trim & "]")
            Return False
        End Try

    End Function

#End Region

#Region "Window Control Action Area"
    Private Sub frmRestore_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub frmRestore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Disabling the cross-thread check stops WinForms from raising an exception when a control
        ' is used from a thread that did not create it.
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        fClearItems()
        ' The connection string has to be built before any restore step; whether that succeeded is
        ' not checked here.
        fOpenStrSqlCnn()
        fLoadDBBakFiles()
    End Sub

    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        If txtDB.Text.Trim = "" Then
            MsgBox("Please inpute " & lblDB.Text.Trim & "!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Msg")
            txtDB.Focus()
            Exit Sub
        End If
        If txtFile.Text.Trim = "" Then
            MsgBox("Please inpute " & lblFile.Text.Trim & "!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Msg")
            btnFile.Focus()
            Exit Sub
        End If
        ' DefaultButton2 makes No the default choice, so pressing Enter cancels the restore.
        If MsgBox("Are you sure want to restore database?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Msg") = MsgBoxResult.No Then
            Exit Sub
        End If
        txtError.Text = ""
        Try
            ' The click handler returns at once while fRestoreDb runs; any exception from creating
            ' or starting the thread is discarded.
            fThread = New Threading.Thread(New Threading.ThreadStart(AddressOf fRestoreDb))
            fThread.SetApartmentState(Threading.ApartmentState.STA)
            fThread.Start()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFile.Click
        Dim oOpe As New OpenFileDialog

        With oOpe
            .Filter = "file type(*.bak)|*.bak"
            .DefaultExt = "*.bak"
            If IO.Directory.Exists(Application.StartupPath & "\dbback") Then
                ' A wildcard file name makes the dialog open in the dbback folder, listing .bak
                ' files.
                .FileName = Application.StartupPath & "\dbback\*.bak"
            End If
        End With
        If oOpe.ShowDialog <> DialogResult.OK Then Exit Sub
        txtFile.Text = oOpe.FileName.ToString.Trim
    End Sub

#End Region

   
    ''' <summary>
    ''' Value type held in the fNewDB field; its members are assigned directly on that field, so
    ''' each step's values carry over to the next.
    ''' </summary>
    Private Structure DBFile
        Dim mdf As String   '数据库原始数据的mdf录取路径
        Dim ldf As String   '数据库原始数据的ldf录取路径
        Dim Rmdf As String	'备份文件的mdf逻辑名称
        Dim Rldf As String	'备份文件的ldf逻辑名称
    End Structure

    
End Class
