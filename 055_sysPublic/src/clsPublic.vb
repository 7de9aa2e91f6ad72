Imports System.Data.SqlClient
Imports System.IO
Imports System.Text
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Threading

''' <summary>
''' Loads connection, update, work-station and licence settings into Shared structures, reading them
''' from an INI file beside the executable, the registry and SQL Server tables; the data,
''' permission, log, form and export methods then work from those structures. gOpenStrSqlCnn must
''' fill gStrConn.StrCnn before any SQL helper runs, because each SQL helper opens its own
''' SqlConnection from that string. The two query-to-table helpers swallow errors and leave the
''' caller's table empty. Login, form and licence methods write log rows and call stored procedures
''' using gUserLoginInfo, while the search, list and report methods show modal forms over query
''' results. Export methods copy ListView, DataGridView or query data into a new Excel workbook
''' through COM interop, optionally on an STA worker thread that reads its inputs from an instance
''' field.
''' </summary>
Public Class clsPublic

    ''' <summary>
    ''' 連接串各分量
    ''' </summary>
    Public Structure ConnectionSet
        ''' <summary>
        ''' 連接字符串
        ''' </summary>
        Public StrCnn As String
        ''' <summary>
        ''' 服務器名
        ''' </summary>
        Public ServerName As String
        ''' <summary>
        ''' 數據庫類型
        ''' </summary>
        Public ServerType As Integer
        ''' <summary>
        ''' 主數據庫名
        ''' </summary>
        Public ServerMainDB As String
        ''' <summary>
        ''' 用戶名
        ''' </summary>
        Public ServerUID As String
        ''' <summary>
        ''' 密碼
        ''' </summary>
        Public ServerPWD As String
        ''' <summary>
        ''' 連接超時設置
        ''' </summary>
        Public ServerTime As Integer
    End Structure

    ''' <summary>
    ''' Paths and names for the update mechanism: gLoadUpdateInfo fills the local and server paths
    ''' plus winLoginUid and winLoginPwd, gGetAppExeName fills appExeName and appUpdateName, and
    ''' gGetReportsName reads localRptPath.
    ''' </summary>
    Public Structure UpdateInfo
        Public winLoginUid As String
        Public winLoginPwd As String
        Public serverDllPath As String
        Public serverRptPath As String
        Public serverUpdatePath As String
        Public appExeName As String
        Public appUpdateName As String
        Public localDllPath As String
        Public localRptPath As String
        Public localStartupPath As String
        Public localUpdateFileName As String
    End Structure

    ''' <summary>
    ''' Version resource fields of one file, as copied by gGetFileVersionInfo; LastWriteTime is
    ''' stored as text in yyyy-MM-dd HH:mm:ss form rather than as a DateTime.
    ''' </summary>
    Public Structure FileVerInfo
        Public CompanyName As String
        Public FileName As String
        Public FileVersion As String
        Public FileDescription As String
        Public Language As String
        Public ProductName As String
        Public ProductVersion As String
        Public LastWriteTime As String
    End Structure

    ''' <summary>
    ''' Outcome of a search dialog, held in the Shared gDataQueryItems. gShowFormsSearchData sets
    ''' DlgResult and HideColCount; ReturnValues is not assigned anywhere in this class, so it keeps
    ''' whatever it last held.
    ''' </summary>
    Public Structure DataQueryItems
        Public DlgResult As DialogResult
        Public HideColCount As Integer
        Public ReturnValues() As String
    End Structure

    ''' <summary>
    ''' Details of the logged-in user and machine. Only OSLocaleID and OSLocaleName are assigned in
    ''' this class, by gGetOSLocalInfo; the rest are read by the login, log-writing and permission
    ''' methods and must be filled before those run.
    ''' </summary>
    Public Structure UserLoginInfo
        Public UserID As Integer
        Public UserNo As String
        Public UserPwd As String
        Public UserName As String
        Public UserLoginName As String
        Public UserDeptName As String
        Public LoginTime As String
        Public CmpName As String
        Public CmpIP As String
        Public CmpMAC As String
        Public ProgramName As String
        Public ProgramCompany As String
        Public OSLocaleID As Integer
        Public OSLocaleName As String
    End Structure

    ''' <summary>
    ''' Shift times filled by gLoadWorkTime; formLoginInTime is never assigned in this class.
    ''' </summary>
    Public Structure WorkTime
        Public workBeginTime As String
        Public workEndTime As String
        Public formLoginInTime As String
    End Structure

    ''' <summary>
    ''' Current line, station and route. The six ID and No fields round-trip through the INI
    ''' [WorkEvt] section via gWriteWorkEvt and gOpenWorkEvt, while workCmpName, workStation_Lock
    ''' and workStation_UnLockTime are only set on load.
    ''' </summary>
    Public Structure WorkEnvironment
        Public workLine_ID As Integer
        Public workLine_No As String
        Public workStation_ID As Integer
        Public workStation_No As String
        Public workStation_Lock As String
        Public workStation_UnLockTime As String
        Public workRoute_ID As Integer
        Public workRoute_No As String
        Public workCmpName As String
    End Structure

    ''' <summary>
    ''' One row of tbl020 as loaded by gLoadRouteItems, each field named after its source column;
    ''' when a row is found, zeros in C008 and C009 are replaced by defaults of 1 and 200.
    ''' </summary>
    Public Structure RouteItems
        Public C004 As String
        Public C005 As String
        Public C006 As String
        Public C007 As String
        Public C008 As Double
        Public C009 As Integer
        Public C010 As Double
    End Structure

    ''' <summary>
    ''' The two colours set by gSetColor and held in the Shared gColor.
    ''' </summary>
    Public Structure FileColor
        Public GotColor As Color
        Public LostColor As Color
    End Structure

    ''' <summary>
    ''' Export inputs handed to the parameterless worker-thread entry points; the threaded export
    ''' overloads write this structure just before starting fThread, and the worker reads it back.
    ''' </summary>
    Private Structure ExportDataToExcelArguments
        Public strSQL As String
        Public dgvName As DataGridView
        Public dgvArrayName() As DataGridView
        Public lstView As ListView
        Public lstArrayView As ListView
        Public lstViewHideColumns As Integer
    End Structure

    ''' <summary>
    ''' Each value selects one flag column that gUserPermissions requires to be '1' in
    ''' V_UserRolePermissions.
    ''' </summary>
    Public Enum UserPermissions
        UserNew
        UserModify
        UserSearch
        UserDelete
        UserPrint
        UserImport
        UserExport
    End Enum

    ' The licence result that gSoftRegUse leaves in gSoftRegInfo.RegReturn.
    Public Enum enSoftRegResult
        enMinRestart = 1
        enNumberTimes = 2
        enRandRestart = 3
        enHandRestart = 4
    End Enum


    ''' <summary>
    ''' These Shared fields hold one copy for the whole process, so every instance of this class
    ''' reads and writes the same settings even though most methods are instance methods.
    ''' </summary>
    Public Shared gColor As FileColor
    ''' <summary>
    ''' Most SQL helpers return False or Nothing while StrCnn is blank, so it must be built before
    ''' any query runs.
    ''' </summary>
    Public Shared gStrConn As ConnectionSet
    Public Shared gUpdateInfo As UpdateInfo
    Public Shared gWorkEvt As WorkEnvironment
    Public Shared gUserLoginInfo As UserLoginInfo
    Public Shared gDataQueryItems As DataQueryItems
    Public Shared gSoftRegInfo As clsLoadDataItems.SoftRegisterInfo
    ''' <summary>
    ''' Per-instance, unlike the Shared fields: a threaded export on one instance replaces the
    ''' thread and arguments of any earlier export on that instance.
    ''' </summary>
    Private fThread As Thread
    Private fExpDataToExcelArgs As ExportDataToExcelArguments

    ''' <summary>
    ''' Registry path under HKEY_LOCAL_MACHINE that fOpenStrReg reads.
    ''' </summary>
    Private fKeyName As String = "SOFTWARE\CaldaVex"
    ' placeholder key bytes
    Private fIV() As Byte = {1, 2, 3, 4, 5, 6, 7, 8}
    ''' <summary>
    ''' fIV and fKEY drive Md5Encrypt and Md5Decrypt, with fIV set as the DES key and fKEY as the
    ''' IV, and gInitSoftRegInfo copies them into gSoftRegInfo; DES needs each array to be exactly 8
    ''' bytes.
    ''' </summary>
    Private fKEY() As Byte = {8, 7, 6, 5, 4, 3, 2, 1}
    ' placeholder key bytes
    Private fRegIV() As Byte = {21, 22, 23, 24, 25, 26, 27, 28}
    ' placeholder key bytes
    Private fRegKEY() As Byte = {31, 32, 33, 34, 35, 36, 37, 38}
    ''' <summary>
    ''' The settings file used by every INI helper; the path is fixed from the executable's folder
    ''' when an instance is constructed.
    ''' </summary>
    Private fINIFileName As String = Application.StartupPath + "\AppSet.ini"

#Region "loading SoftRegInfo"
    Private Function fGetServerMACInfo() As String
        Dim fConn As New SqlConnection(gStrConn.StrCnn)
        Dim fCmd As New SqlCommand("usp_UserRolePermissions", fConn)
        Dim prmReturn As SqlParameter
        Dim prmRole As SqlParameter
        Dim strTemp As String = ""

        Try
            fConn.Open()
            fCmd.CommandType = CommandType.StoredProcedure
            fCmd.Parameters.Clear()
            fCmd.Parameters.Add("@UserID", SqlDbType.Int).Value = gUserLoginInfo.UserID
            fCmd.Parameters.Add("@RoleID", SqlDbType.Int).Value = 100
            fCmd.Parameters.Add("@FormCode", SqlDbType.NVarChar, 20).Value = "Me.Tag"
            prmRole = fCmd.Parameters.Add("@UserRole", SqlDbType.NVarChar, 100)
            prmRole.Direction = ParameterDirection.Output
            prmReturn = fCmd.Parameters.Add("@Return", SqlDbType.NVarChar, 1000)
            prmReturn.Direction = ParameterDirection.Output
            fCmd.ExecuteNonQuery()
            ' Concatenating with an empty string turns a DBNull or Nothing output into text before
            ' it is trimmed.
            strTemp = Trim(prmRole.Value & "")
            fConn.Close()
            fConn = Nothing
            If strTemp.Trim.Length < 12 Then Return ""
            Return strTemp.Trim.Substring(0, 12)
        Catch ex As Exception
            Return ""
        End Try
    End Function
#End Region

#Region "En/Decrypt"
    ''' <summary>
    ''' DES-encrypts the text's default-code-page bytes with fIV as the key and fKEY as the IV,
    ''' using the provider's default CBC mode and PKCS7 padding, and returns Base64. Padding adds 1
    ''' to 8 bytes: a 5-byte input gives 8 cipher bytes (12 Base64 characters), and an 8-byte input
    ''' gives 16 (24 characters). A failure inside the stream steps returns an empty string.
    ''' </summary>
    Private Function Md5Encrypt(ByVal strSource As String) As String
        Dim fKey() As Byte = Encoding.Default.GetBytes(strSource)

        Dim mCryptico As System.Security.Cryptography.ICryptoTransform
        Dim mDES As New System.Security.Cryptography.DESCryptoServiceProvider
        mDES.Key = fIV
        mDES.IV = fKEY
        mCryptico = mDES.CreateEncryptor
        Try
            Dim ms As New MemoryStream()
            Dim cs As New System.Security.Cryptography.CryptoStream(ms, mCryptico, System.Security.Cryptography.CryptoStreamMode.Write)
            cs.Write(fKey, 0, fKey.Length)
            cs.FlushFinalBlock()
            Return Convert.ToBase64String(ms.ToArray())
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reverses Md5Encrypt with the same key arrays and reads the decoded bytes in the machine's
    ''' default code page, which must match the one used to encrypt. Base64 decoding runs before the
    ''' Try, so malformed input throws to the caller, while a wrong key or bad padding returns an
    ''' empty string.
    ''' </summary>
    Private Function Md5Decrypt(ByVal Source As String) As String
        Dim mBuf() As Byte = Convert.FromBase64String(Source)

        Dim mDES As New System.Security.Cryptography.DESCryptoServiceProvider
        mDES.Key = fIV
        mDES.IV = fKEY
        Try
            Dim ms As New MemoryStream(mBuf, 0, mBuf.Length)
            Dim mCrpt As System.Security.Cryptography.ICryptoTransform = mDES.CreateDecryptor
            Dim cs As New System.Security.Cryptography.CryptoStream(ms, mCrpt, System.Security.Cryptography.CryptoStreamMode.Read)
            Dim sr As New StreamReader(cs, Encoding.Default)
            Return sr.ReadToEnd
        Catch ex As Exception
            Return ""
        End Try
    End Function
#End Region



    ''' <summary>
    ''' ANSI entry points for INI access; VB Declare marshalling lets GetPrivateProfileString write
    ''' into the String passed as its buffer.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Returns the system default locale identifier that gGetOSLocalInfo stores.
    ''' </summary>
    Private Declare Function GetSystemDefaultLCID Lib "kernel32" () As Integer

    ''' <summary>
    ''' Reads one key of fINIFileName and falls back to lpDefault when the key or file is missing.
    ''' The API fills a 256-character buffer of spaces and ends the value with a null character, so
    ''' the value is cut at the first Chr(0) and holds at most 255 characters. Numeric defaults
    ''' passed by callers are converted to text.
    ''' </summary>
    Private Function fGetINI(ByVal Section As String, ByVal AppName As String, ByVal lpDefault As String) As String
        Dim strTemp As String
        strTemp = Space(256)
        GetPrivateProfileString(Section, AppName, lpDefault, strTemp, Len(strTemp), fINIFileName)
        fGetINI = Left(strTemp, InStr(strTemp, Chr(0)) - 1)
    End Function

#Region "Login,Upgrade,Register"
    ''' <summary>
    ''' 處理函數
    ''' </summary>
    Public Function gSpSingleLogin() As Integer
        ' Calls usp_UserPermissions with the user and machine details from gUserLoginInfo and
        ' returns its integer @Return output. Any exception, including a missing connection or a
        ' null output that cannot convert to Integer, yields 2. The licensed user count from
        ' gSoftRegInfo is sent in the @RoleID parameter.
        Try
            Dim cnn As New SqlConnection(gStrConn.StrCnn)
            Dim cmd As New SqlCommand("usp_UserPermissions", cnn)
            Dim prmReturn As SqlParameter
            cnn.Open()
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Clear()
            ' @UserID receives the textual UserNo, not the numeric UserID that the other queries
            ' use.
            cmd.Parameters.Add("@UserID", SqlDbType.NVarChar, 10).Value = gUserLoginInfo.UserNo
            cmd.Parameters.Add("@UserName", SqlDbType.NVarChar, 100).Value = gUserLoginInfo.UserLoginName
            cmd.Parameters.Add("@UserDeptName", SqlDbType.NVarChar, 50).Value = gUserLoginInfo.UserDeptName
            cmd.Parameters.Add("@ComputerName", SqlDbType.NVarChar, 50).Value = gUserLoginInfo.CmpName
            cmd.Parameters.Add("@ComputerIP", SqlDbType.NVarChar, 50).Value = gUserLoginInfo.CmpIP
            cmd.Parameters.Add("@ComputerMac", SqlDbType.NVarChar, 50).Value = gUserLoginInfo.CmpMAC
            cmd.Parameters.Add("@LoginTime", SqlDbType.NVarChar, 19).Value = gUserLoginInfo.LoginTime

            cmd.Parameters.Add("@RoleID", SqlDbType.Int).Value = gSoftRegInfo.RegUserCount
            prmReturn = cmd.Parameters.Add("@Return", SqlDbType.Int)
            prmReturn.Direction = ParameterDirection.Output
            cmd.ExecuteNonQuery()
            Return prmReturn.Value
        Catch ex As Exception
            Return 2
        End Try
    End Function

    ''' <summary>
    ''' Derives a serial from the 12 characters of fGetServerMACInfo. The characters at zero-based
    ''' positions 1, 4, 7 and 10 are put in front, and the 16-character result is split into four
    ''' groups of four joined by dashes. For ABCDEFGHIJKL this gives BEHK, then BEHKABCDEFGHIJKL,
    ''' then BEHK-ABCD-EFGH-IJKL. An empty source or any error returns Error!.
    ''' </summary>
    Public Function gGetServerSN() As String
        Dim str As String = fGetServerMACInfo()
        Dim strTemp As String = ""
        Dim i As Integer = 0
        If str.Trim = "" Then Return "Error!"

        Try
            For i = 1 To str.ToString.Trim.Length Step 3
                strTemp = strTemp & str.Substring(i, 1)
            Next
            str = strTemp & str
            strTemp = ""
            For i = 0 To str.ToString.Trim.Length - 1 Step 4
                strTemp = strTemp & str.Substring(i, 4) & "-"
            Next
            ' Drops the dash added after the last group.
            Return strTemp.ToString.Trim.Substring(0, strTemp.Trim.Length - 1)
        Catch ex As Exception
            Return "Error!"
        End Try
    End Function

    ''' <summary>
    ''' Writes one key to fINIFileName, creating the file or section if needed; the result is the
    ''' API's return value, which is nonzero on success.
    ''' </summary>
    Public Function fWriteINI(ByVal Section As String, ByVal AppName As String, ByVal WriteString As String) As Long
        fWriteINI = WritePrivateProfileString(Section, AppName, WriteString, fINIFileName)
    End Function

    Private Function fWriteClientINI() As Boolean
        Try

            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Private Sub fReadClientINI()
        Try
            If Not My.Computer.FileSystem.FileExists(fINIFileName) Then
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Resets licence state: copies the four key arrays, sets RegUserCount to 10 and RegReturn to 4
    ''' (the enHandRestart value), and clears the serial strings. It must run before gLoadUserCount,
    ''' which decrypts with RegIV and RegKEY.
    ''' </summary>
    Public Sub gInitSoftRegInfo()
        gSoftRegInfo.IV = fIV
        gSoftRegInfo.KEY = fKEY
        gSoftRegInfo.RegIV = fRegIV
        gSoftRegInfo.RegKEY = fRegKEY
        gSoftRegInfo.RegUserCount = 10
        gSoftRegInfo.RegReturn = 4
        gSoftRegInfo.RegSN = ""
        gSoftRegInfo.RegRN = ""
        gSoftRegInfo.ServerSN = ""
    End Sub

    ''' <summary>
    ''' Loads the licensed user count from c002 of the first tbl013 row, decrypted with RegIV and
    ''' RegKEY and parsed with Val. A decrypted 25 gives 25. Text that Val reads as 0, such as the
    ''' empty result of a failed decrypt, falls back to 10, as does any exception. With no rows the
    ''' current RegUserCount is kept.
    ''' </summary>
    Public Sub gLoadUserCount()
        Dim dt As New DataTable
        Try
            gExecuteDT("select top 1 c002 from tbl013", dt)
            If dt.Rows.Count <> 0 Then
                gSoftRegInfo.RegUserCount = Val(gMd5Decrypt(dt.Rows(0).Item("c002").ToString, gSoftRegInfo.RegIV, gSoftRegInfo.RegKEY) & "")
                If gSoftRegInfo.RegUserCount = 0 Then gSoftRegInfo.RegUserCount = 10
            End If
        Catch ex As Exception
            gSoftRegInfo.RegUserCount = 10
        Finally
            dt = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Delegates licence loading to a new clsLoadDataItems instance on each call.
    ''' </summary>
    Public Sub gSoftRegUse()
        Dim clsLoad As New clsLoadDataItems
        clsLoad.gLoadSoftRegInfo()
    End Sub

    ''' <summary>
    ''' Passes the serial and registration strings to a new clsLoadDataItems instance and returns
    ''' its answer.
    ''' </summary>
    Public Function gRegSoftware(ByVal mSN As String, ByVal mRN As String) As Boolean
        Dim clsLoad As New clsLoadDataItems
        Return clsLoad.gRegSoftware(mSN, mRN)
    End Function

    ''' <summary>
    ''' Uses the same DES-and-Base64 scheme as Md5Encrypt, but with caller-supplied arrays: mIV
    ''' becomes the DES key and mKEY the IV, so callers must pass them in the same order to
    ''' gMd5Decrypt. A key or IV that is not 8 bytes throws before the Try and reaches the caller.
    ''' </summary>
    Public Function gMd5Encrypt(ByVal strSource As String, ByVal mIV() As Byte, ByVal mKEY() As Byte) As String
        Dim fKey() As Byte = Encoding.Default.GetBytes(strSource)

        Dim mCryptico As System.Security.Cryptography.ICryptoTransform
        Dim mDES As New System.Security.Cryptography.DESCryptoServiceProvider
        mDES.Key = mIV
        mDES.IV = mKEY
        mCryptico = mDES.CreateEncryptor
        Try
            Dim ms As New MemoryStream()
            Dim cs As New System.Security.Cryptography.CryptoStream(ms, mCryptico, System.Security.Cryptography.CryptoStreamMode.Write)
            cs.Write(fKey, 0, fKey.Length)
            cs.FlushFinalBlock()
            Return Convert.ToBase64String(ms.ToArray())
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Counterpart of gMd5Encrypt. Malformed Base64 throws to the caller, as in Md5Decrypt, while a
    ''' wrong key or a padding error returns an empty string.
    ''' </summary>
    Public Function gMd5Decrypt(ByVal Source As String, ByVal mIV() As Byte, ByVal mKEY() As Byte) As String
        Dim fKey() As Byte = Convert.FromBase64String(Source)

        Dim mDES As New System.Security.Cryptography.DESCryptoServiceProvider
        mDES.Key = mIV
        mDES.IV = mKEY
        Try
            Dim ms As New MemoryStream(fKey, 0, fKey.Length)
            Dim mCrpt As System.Security.Cryptography.ICryptoTransform = mDES.CreateDecryptor
            Dim cs As New System.Security.Cryptography.CryptoStream(ms, mCrpt, System.Security.Cryptography.CryptoStreamMode.Read)
            Dim sr As New StreamReader(cs, Encoding.Default)
            Return sr.ReadToEnd
        Catch ex As Exception
            Return ""
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Lists the active reports (c005 = '1') for the form whose trimmed Tag matches c002_no. It
    ''' returns c003 and a full file path in c004, built in SQL from localRptPath, so
    ''' gLoadUpdateInfo should run first. The form's Tag must be set, because it is read before the
    ''' Try. A query error leaves the table empty, so the result is an empty view rather than
    ''' Nothing.
    ''' </summary>
    Public Function gGetReportsName(ByVal rptForm As Form) As DataView
        Dim strSql As String = "select c003,(@RptPath+'\'+c004) c004 from v_t11 where c005='1' and c002_no=@FormNo"
        ' Appending an empty string sends an unset path as empty text instead of a parameter with
        ' no value.
        Dim prmRptPath As New SqlParameter("@RptPath", gUpdateInfo.localRptPath & "")
        Dim prmFormNo As New SqlParameter("@FormNo", rptForm.Tag.ToString.Trim)
        Dim dtData As New DataTable
        Try
            fExecuteDT(strSql, dtData, prmRptPath, prmFormNo)

            Return New DataView(dtData)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Takes the executable's file name by cutting the startup folder and the following backslash
    ''' off the full path. For example, C:\App\Main.exe with a startup path of C:\App (6 characters)
    ''' gives Substring(7, 8), which is Main.exe. The name is saved to the INI, and appUpdateName is
    ''' read from the same section.
    ''' </summary>
    Public Sub gGetAppExeName()
        gUpdateInfo.appExeName = Application.ExecutablePath.ToString.Substring(Application.StartupPath.Length + 1, Application.ExecutablePath.Length - Application.StartupPath.Length - 1)
        fWriteINI("Application", "appExeName", gUpdateInfo.appExeName)
        gUpdateInfo.appUpdateName = fGetINI("Application", "appUpdateName", "")
    End Sub

    ''' <summary>
    ''' Checks one permission flag for the current user on a form. The user ID is inlined as a
    ''' number, the form number is a parameter, and the chosen enum value adds a test that its
    ''' column equals '1'; any matching row grants the permission. On denial the method shows its
    ''' own message box, so callers need only act on the result. A failed query also counts as
    ''' denial, because fExecuteDT leaves the table empty.
    ''' </summary>
    Public Function gUserPermissions(ByVal mFormNo As String, ByVal mUserPermissions As UserPermissions) As Boolean
        Dim strSql As String = "select UserID from V_UserRolePermissions where userid=" & gUserLoginInfo.UserID & " and winformno=@FormNo "
        Dim prmFormNo As New SqlParameter("@FormNo", mFormNo.Trim)
        Dim mDt As New DataTable
        Select Case mUserPermissions
            Case mUserPermissions.UserNew
                strSql = strSql & " and c004_new='1'"
            Case mUserPermissions.UserModify
                strSql = strSql & " and c005_modify='1'"
            Case mUserPermissions.UserSearch
                strSql = strSql & " and c006_search='1'"
            Case mUserPermissions.UserDelete
                strSql = strSql & " and c007_delete='1'"
            Case mUserPermissions.UserPrint
                strSql = strSql & " and c008_print='1'"
            Case mUserPermissions.UserImport
                strSql = strSql & " and c009_import='1'"
            Case mUserPermissions.UserExport
                strSql = strSql & " and c010_export='1'"
            ' Reached only for values outside the enum, such as an integer cast to
            ' UserPermissions.
            Case Else
                MsgBox("此功能的權限還未設置!", MsgBoxStyle.Information, "Msg")
                Return False
        End Select
        fExecuteDT(strSql, mDt, prmFormNo)
        If mDt.Rows.Count = 0 Then
            MsgBox("此用戶沒有操作該功能的權限!", MsgBoxStyle.Information, "Msg")
            mDt = Nothing
            Return False
        Else
            mDt = Nothing
            Return True
        End If
    End Function

    ''' <summary>
    ''' Docks the button to the right edge of the text box as a square with the box's height. A box
    ''' at left 10, top 20, width 100 and height 21 puts a 21 by 21 button at left 110, top 20.
    ''' Errors are ignored.
    ''' </summary>
    Public Sub gSetFindButtonSizeLocation(ByVal TextBox As TextBox, ByVal Button As Button)
        Try
            Button.Top = TextBox.Top
            Button.Left = TextBox.Left + TextBox.Width
            Button.Width = TextBox.Height
            Button.Height = TextBox.Height
        Catch ex As Exception
        End Try
    End Sub

    Public Sub gSetColor()
        gColor.GotColor = Color.FromArgb(255, 243, 156)
        gColor.LostColor = Color.White
    End Sub

    ''' <summary>
    ''' Copies the version resource of a file into the ByRef structure and also returns it. A
    ''' missing file returns Nothing, an all-empty structure, and leaves the argument unchanged; a
    ''' later error also returns Nothing. Fields absent from the resource come back empty.
    ''' </summary>
    Public Function gGetFileVersionInfo(ByVal mFileName As String, ByRef mFileVerInfo As FileVerInfo) As FileVerInfo
        Try
            If My.Computer.FileSystem.FileExists(mFileName) = False Then
                Return Nothing
            End If
            Dim myFileVersionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(mFileName)
            With myFileVersionInfo
                mFileVerInfo.CompanyName = .CompanyName
                mFileVerInfo.FileName = .FileName
                mFileVerInfo.FileVersion = .FileVersion
                mFileVerInfo.FileDescription = .FileDescription
                mFileVerInfo.Language = .Language
                mFileVerInfo.ProductName = .ProductName
                mFileVerInfo.ProductVersion = .ProductVersion
            End With
            Dim mFileInfo As FileInfo = New FileInfo(mFileName)
            ' Local last-write time, formatted as 19 characters in the same layout that
            ' gGetServerDateTime returns.
            mFileVerInfo.LastWriteTime = Format(mFileInfo.LastWriteTime, "yyyy-MM-dd HH:mm:ss")
            Return mFileVerInfo
        Catch ex As Exception
           Return Nothing
        End Try
    End Function

    Public Sub gLoadUpdateInfo()
        gUpdateInfo.localUpdateFileName = fINIFileName
        gUpdateInfo.localStartupPath = Application.StartupPath
        gUpdateInfo.localDllPath = gUpdateInfo.localStartupPath + "\dll"
        gUpdateInfo.localRptPath = gUpdateInfo.localStartupPath + "\rpt"
        Dim strSql As String = "select c002,c003,c004 from tbl003"
        Dim dt As New DataTable

        gUpdateInfo.serverUpdatePath = fGetINI("Application", "UpdatePath", "")
        gUpdateInfo.serverDllPath = gUpdateInfo.serverUpdatePath + "\dll"
        gUpdateInfo.serverRptPath = gUpdateInfo.serverUpdatePath + "\rpt"

        Try
            gUpdateInfo.winLoginUid = ""
            gUpdateInfo.winLoginPwd = ""
            gExecuteDT(strSql, dt)
            If dt.Rows.Count = 0 Then Exit Sub
            gUpdateInfo.winLoginUid = dt.Rows(0).Item("c002").ToString.Trim
            gUpdateInfo.winLoginPwd = dt.Rows(0).Item("c003").ToString.Trim
            If gUpdateInfo.serverUpdatePath.Trim = "" Then
                gUpdateInfo.serverUpdatePath = dt.Rows(0).Item("c004").ToString.Trim
                gUpdateInfo.serverDllPath = gUpdateInfo.serverUpdatePath + "\dll"
                gUpdateInfo.serverRptPath = gUpdateInfo.serverUpdatePath + "\rpt"
                fWriteINI("Application", "UpdatePath", dt.Rows(0).Item("c004").ToString.Trim)
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#Region "open,write WorkEnvV"
    ''' <summary>
    ''' Builds gStrConn from the values under fKeyName in HKEY_LOCAL_MACHINE. StrCnn is cleared
    ''' first, so a missing key or a type other than 0 or 1 leaves it empty. Type 0 uses Windows
    ''' authentication and type 1 uses the stored uid and pwd. A missing server, db, uid or pwd
    ''' value makes ToString fail, and that exception is rethrown.
    ''' </summary>
    Private Sub fOpenStrReg()
        Dim key = Microsoft.Win32.Registry.LocalMachine
        Dim RegKeyName = fKeyName
        Dim RegKey As Microsoft.Win32.RegistryKey
        Try
            gStrConn.StrCnn = ""
            RegKey = key.OpenSubKey(RegKeyName, True)
            If RegKey IsNot Nothing Then
                gStrConn.ServerName = RegKey.GetValue("server").ToString.Trim
                gStrConn.ServerType = Val(RegKey.GetValue("type"))
                gStrConn.ServerMainDB = RegKey.GetValue("db").ToString.Trim
                gStrConn.ServerUID = RegKey.GetValue("uid").ToString.Trim
                gStrConn.ServerPWD = RegKey.GetValue("pwd").ToString.Trim
                gStrConn.ServerTime = Val(RegKey.GetValue("time"))
                Select Case Val(gStrConn.ServerType)
                    Case 0
                        gStrConn.StrCnn = "server=" + gStrConn.ServerName.ToString.Trim + _
                                          ";database=" + gStrConn.ServerMainDB.ToString.Trim + _
                                          ";Trusted_Connection=yes" + _
                                          ";Connection Timeout=" + CStr(Val(gStrConn.ServerTime))
                    Case 1
                        gStrConn.StrCnn = "server=" + gStrConn.ServerName.ToString.Trim + _
                                          ";database=" + gStrConn.ServerMainDB.ToString.Trim + _
                                          ";Trusted_Connection=no" + _
                                          ";Connection Timeout=" + CStr(Val(gStrConn.ServerTime)) + _
                                          ";uid=" + gStrConn.ServerUID.ToString.Trim + _
                                          ";pwd=" + gStrConn.ServerPWD.ToString.Trim
                End Select
                RegKey.Close()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Saves the six persisted work-environment fields to the INI [WorkEvt] section. Integer IDs
    ''' are written as text and read back by gOpenWorkEvt with Val, and errors are shown in a
    ''' message box.
    ''' </summary>
    Public Sub gWriteWorkEvt()
        Try
            fWriteINI("WorkEvt", "LineID", gWorkEvt.workLine_ID)
            fWriteINI("WorkEvt", "LineNo", gWorkEvt.workLine_No)
            fWriteINI("WorkEvt", "StationID", gWorkEvt.workStation_ID)
            fWriteINI("WorkEvt", "StationNo", gWorkEvt.workStation_No)
            fWriteINI("WorkEvt", "RouteID", gWorkEvt.workRoute_ID)
            fWriteINI("WorkEvt", "RouteNo", gWorkEvt.workRoute_No)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Restores the saved work-environment fields; without the INI file nothing changes. Val turns
    ''' missing or non-numeric IDs into 0. workCmpName is copied from gUserLoginInfo, so user info
    ''' should be loaded first, and the station is marked locked with 1 and stamped with the server
    ''' time. Errors are silently ignored, which can leave only some fields updated.
    ''' </summary>
    Public Sub gOpenWorkEvt()
        Try
            If Not My.Computer.FileSystem.FileExists(fINIFileName) Then Exit Sub
            gWorkEvt.workLine_ID = Val(fGetINI("WorkEvt", "LineID", 0) & "")
            gWorkEvt.workLine_No = fGetINI("WorkEvt", "LineNo", "")
            gWorkEvt.workStation_ID = Val(fGetINI("WorkEvt", "StationID", 0) & "")
            gWorkEvt.workStation_No = fGetINI("WorkEvt", "StationNo", "")
            gWorkEvt.workRoute_ID = Val(fGetINI("WorkEvt", "RouteID", 0) & "")
            gWorkEvt.workRoute_No = fGetINI("WorkEvt", "RouteNo", "")
            gWorkEvt.workCmpName = gUserLoginInfo.CmpName
            gWorkEvt.workStation_Lock = "1"
            gWorkEvt.workStation_UnLockTime = gGetServerDateTime()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds gStrConn.StrCnn from the INI [Server] section; the SQL helpers depend on this string.
    ''' The stored pwd is Base64 DES text decoded by Md5Decrypt. Type 0 gives Windows authentication
    ''' and type 1 SQL logins. A missing type defaults to -1, matches neither case and leaves StrCnn
    ''' as it was. Both strings enable pooling with a minimum pool size of 1 and use the stored
    ''' time, 30 seconds by default, as the connect timeout. Errors such as non-numeric type or time
    ''' text are shown in a message box.
    ''' </summary>
    Public Sub gOpenStrSqlCnn()
        Try
            If Not My.Computer.FileSystem.FileExists(fINIFileName) Then Exit Sub
            gStrConn.ServerName = fGetINI("Server", "server", "")
            gStrConn.ServerType = fGetINI("Server", "type", -1)
            gStrConn.ServerMainDB = fGetINI("Server", "db", "")
            gStrConn.ServerUID = fGetINI("Server", "uid", "")
            gStrConn.ServerPWD = Md5Decrypt(fGetINI("Server", "pwd", ""))
            gStrConn.ServerTime = fGetINI("Server", "time", 30)
            Select Case Val(gStrConn.ServerType)
                Case 0
                    Dim csbWin As New SqlConnectionStringBuilder("Pooling=true;Min Pool Size=1")
                    csbWin.DataSource = gStrConn.ServerName.ToString.Trim
                    csbWin.InitialCatalog = gStrConn.ServerMainDB.ToString.Trim
                    csbWin.IntegratedSecurity = True
                    csbWin.ConnectTimeout = CInt(Val(gStrConn.ServerTime))
                    gStrConn.StrCnn = csbWin.ConnectionString
                Case 1
                    Dim csbSql As New SqlConnectionStringBuilder("Pooling=true;Min Pool Size=1")
                    csbSql.DataSource = gStrConn.ServerName.ToString.Trim
                    csbSql.InitialCatalog = gStrConn.ServerMainDB.ToString.Trim
                    csbSql.IntegratedSecurity = False
                    csbSql.ConnectTimeout = CInt(Val(gStrConn.ServerTime))
                    csbSql.UserID = gStrConn.ServerUID.ToString.Trim
                    csbSql.Password = gStrConn.ServerPWD.ToString.Trim
                    gStrConn.StrCnn = csbSql.ConnectionString
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a program without a window, with standard output redirected, reads that output to the
    ''' end, and returns True only when the output contains non-blank text. ReadToEnd blocks until
    ''' the process closes its output. Standard error is not read, so a program that reports only
    ''' there returns False. A start failure shows a message box and returns False.
    ''' </summary>
    Public Function gExecProcess(ByVal FileName As String, ByVal Arguments As String) As Boolean
        Try
            Dim fProcess As New Process
            Dim fOutString As String = ""

            fProcess.StartInfo.RedirectStandardOutput = True
            fProcess.StartInfo.CreateNoWindow = True
            fProcess.StartInfo.FileName = FileName
            fProcess.StartInfo.Arguments = Arguments
            fProcess.StartInfo.UseShellExecute = False
            fProcess.Start()

            fOutString = fProcess.StandardOutput.ReadToEnd()
            fProcess.Close()
            fProcess.Dispose()
            If fOutString.Trim = "" Then Return False
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            Return False
        End Try
    End Function

#Region "NetConnect"
    ''' <summary>
    ''' Maps a network path with net use, quoting the path, password and user name; success is
    ''' judged only by gExecProcess seeing text on standard output.
    ''' </summary>
    Public Function gCreateNetConnect(ByVal mConnPath As String, ByVal mUid As String, ByVal mPwd As String) As Boolean
        Try
            Dim mCmd As String = "use """ & mConnPath & """ """ & mPwd & """ /user:""" & mUid & """"
            gCreateNetConnect = gExecProcess("net.exe", mCmd)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Removes a mapping with net use /del and judges success the same way through gExecProcess.
    ''' </summary>
    Public Function gRemoveNetConnect(ByVal mConnPath As String) As Boolean
        Try
            Dim mCmd As String = "use """ & mConnPath & """ /del"
            gRemoveNetConnect = gExecProcess("net.exe", mCmd)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            Return False
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Opens and closes one connection with gStrConn.StrCnn to test the settings; a failure is
    ''' shown in a message box.
    ''' </summary>
    Public Function gTestDBConnect() As Boolean
        Dim cnn As New SqlConnection(gStrConn.StrCnn)
        Try
            cnn.Open()
            cnn.Close()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical, "Error")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs a statement that takes no parameters and returns no result set. Blank SQL or a blank
    ''' connection string returns False. Because Or evaluates both sides, a Nothing SQL or
    ''' connection string throws instead. Database errors are rethrown after the connection is
    ''' closed, so callers must catch them.
    ''' </summary>
    Public Function gExecuteSQL(ByVal msql As String) As Boolean
        Dim cnn As SqlConnection
        Dim cmd As SqlCommand
        Try
            Dim strCnn As String = gStrConn.StrCnn
            If msql.Trim = "" Or strCnn.Trim = "" Then Return False
            cnn = New SqlConnection(strCnn)
            cmd = New SqlCommand(msql, cnn)
            cnn.Open()
            cmd.ExecuteNonQuery()
            cnn.Close()
            cnn = Nothing
            Return True
        Catch ex As Exception
            If cnn IsNot Nothing Then cnn.Close()
            cnn = Nothing
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Parameterised counterpart of gExecuteSQL with no Try, so any error reaches the caller. The
    ''' SqlParameter objects are added to this command, and a parameter can belong to only one
    ''' command's collection, so callers must build new ones for each call.
    ''' </summary>
    Private Function fExecuteSQL(ByVal msql As String, ByVal ParamArray mParams() As SqlParameter) As Boolean
        Dim strCnn As String = gStrConn.StrCnn
        If msql.Trim = "" Or strCnn.Trim = "" Then Return False
        Dim cnn As New SqlConnection(strCnn)
        Dim cmd As New SqlCommand(msql, cnn)
        cmd.Parameters.AddRange(mParams)
        cnn.Open()
        cmd.ExecuteNonQuery()
        cnn.Close()
        Return True
    End Function

    ''' <summary>
    ''' Saves pending changes in myTable back to the database. SqlCommandBuilder derives the insert,
    ''' update and delete commands from the SELECT in mSql, which must name a single table and
    ''' return a primary or unique key for the update and delete commands to be built. Update runs
    ''' only when GetChanges finds changes, and on success it accepts them in myTable. Errors close
    ''' the connection and are rethrown.
    ''' </summary>
    Public Function gUpdateTable(ByVal myTable As DataTable, ByVal mSql As String) As Boolean
        Dim strCnn As String = gStrConn.StrCnn
        Dim cnn As New SqlConnection(strCnn)
        Try
            If mSql.Trim = "" Or strCnn.Trim = "" Then Return False
            Dim cmd As New SqlCommand(mSql, cnn)
            Dim da As New SqlDataAdapter(cmd)
            Dim scb As New SqlCommandBuilder(da)

            da.InsertCommand = scb.GetInsertCommand
            da.UpdateCommand = scb.GetUpdateCommand
            da.DeleteCommand = scb.GetDeleteCommand

            cnn.Open()
            Dim mTable As DataTable = myTable.GetChanges
            If Not mTable Is Nothing Then
                da.Update(myTable)
            End If
            cnn.Close()
            Return True
        Catch ex As Exception
            cnn.Close()
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Reads the first worksheet of an Excel workbook through a hidden Excel instance. Cells are
    ''' addressed relative to UsedRange, so the header row is the first used row even when that is
    ''' not row 1. Every column has type Object, two equal header texts make Columns.Add throw, and
    ''' an empty sheet yields one column and no rows.
    ''' </summary>
    Public Function gExecuteDT(ByVal mExcelFileName As String) As DataTable
        Dim WsApp As Microsoft.Office.Interop.Excel.Application
        Dim WbBook As Microsoft.Office.Interop.Excel.Workbook
        Dim WsSheet As Microsoft.Office.Interop.Excel.Worksheet

        Try
            WsApp = New Microsoft.Office.Interop.Excel.ApplicationClass
            WsApp.Application.DisplayAlerts = False
            WsApp.Application.Visible = False
            WbBook = WsApp.Workbooks.Open(mExcelFileName)
            WsSheet = CType(WbBook.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)
            ' Jet OLE DB is not there under Mono: the rows are read from the open sheet as Jet gives
            ' them (first row = column names, an empty one F1, F2...; numbers as Double).
            Dim mDt As New DataTable
            With WsSheet.UsedRange
                For c As Integer = 1 To .Columns.Count
                    mDt.Columns.Add(IIf(.Cells(1, c).Text = "", "F" & c, .Cells(1, c).Text), GetType(Object))
                Next
                For r As Integer = 2 To .Rows.Count
                    Dim mRow As DataRow = mDt.Rows.Add()
                    For c As Integer = 1 To .Columns.Count
                        mRow(c - 1) = .Cells(r, c).Value
                    Next
                Next
            End With
            ' Closing the workbook, quitting Excel, dropping the references and forcing a
            ' collection let the COM wrappers be released so the Excel process can end.
            WsApp.ActiveWorkbook.Close()
            WsApp.Quit()

            WsSheet = Nothing
            WbBook = Nothing
            WsApp = Nothing

            GC.Collect()

            Return mDt
        Catch ex As Exception
            WsSheet = Nothing
            WbBook = Nothing
            WsApp = Nothing
            GC.Collect()
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Fills the caller's table with the query result and returns it, appending to any rows already
    ''' in the table. Blank input returns Nothing. Any error is swallowed and also returns Nothing,
    ''' so callers that ignore the return value, as every caller in this class does, just see an
    ''' empty or partly filled table.
    ''' </summary>
    Public Function gExecuteDT(ByVal mSQL As String, ByVal mDt As DataTable) As DataTable
        Dim strCnn As String = gStrConn.StrCnn
        Dim cnn As New SqlConnection(strCnn)
        Try
            If mSQL.Trim = "" Or strCnn.Trim = "" Then Return Nothing
            Dim adp As New SqlDataAdapter(mSQL, cnn)
            cnn.Open()
            adp.Fill(mDt)
            cnn.Close()
            cnn = Nothing
            Return mDt
        Catch ex As Exception
            cnn.Close()
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Works like gExecuteDT but adds parameters to the SELECT command; those SqlParameter objects
    ''' cannot be reused in another command afterwards.
    ''' </summary>
    Private Function fExecuteDT(ByVal mSQL As String, ByVal mDt As DataTable, ByVal ParamArray mParams() As SqlParameter) As DataTable
        Dim strCnn As String = gStrConn.StrCnn
        Dim cnn As New SqlConnection(strCnn)
        Try
            If mSQL.Trim = "" Or strCnn.Trim = "" Then Return Nothing
            Dim adp As New SqlDataAdapter(mSQL, cnn)
            adp.SelectCommand.Parameters.AddRange(mParams)
            cnn.Open()
            adp.Fill(mDt)
            cnn.Close()
            cnn = Nothing
            Return mDt
        Catch ex As Exception
            cnn.Close()
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the server clock as 19-character text via CONVERT style 120, yyyy-mm-dd hh:mi:ss. If
    ''' the query fails the table has no rows, Rows(0) throws, and the local clock in the same
    ''' format is returned instead.
    ''' </summary>
    Public Function gGetServerDateTime() As String
        Dim strSql As String = "select convert(nchar(19),getdate(),120)"
        Dim dtRet As New DataTable
        Try
            gExecuteDT(strSql, dtRet)
            Return dtRet.Rows(0).Item(0)
        Catch ex As Exception
            Return Format(Now, "yyyy-MM-dd HH:mm:ss")
        End Try
    End Function

    ''' <summary>
    ''' Records the system default locale identifier and sets a display name for 1028, 2052 and
    ''' 1033, the traditional Chinese, simplified Chinese and US English locales. Any other
    ''' identifier leaves OSLocaleName unchanged, and gStrConvertChsOrCht depends on this method
    ''' having run.
    ''' </summary>
    Public Sub gGetOSLocalInfo()
        gUserLoginInfo.OSLocaleID = GetSystemDefaultLCID()
        Select Case gUserLoginInfo.OSLocaleID
            Case 1028
                gUserLoginInfo.OSLocaleName = "当前系统为：中文繁体"
            Case 2052
                gUserLoginInfo.OSLocaleName = "当前系统为：中文简体"
            Case 1033
                gUserLoginInfo.OSLocaleName = "当前系统为：英文"
        End Select
    End Sub

    ''' <summary>
    ''' Converts text to match the system script: to traditional on a 1028 system, to simplified on
    ''' 2052, and otherwise unchanged. Text is also left unchanged when gGetOSLocalInfo has not run
    ''' and OSLocaleID is still 0.
    ''' </summary>
    Public Function gStrConvertChsOrCht(ByVal ConvertString As String) As String
        Dim strRet As String = ConvertString
        Select Case gUserLoginInfo.OSLocaleID
            Case 1028 '繁体
                strRet = gStrConvertToChtOSCht(ConvertString)
            Case 2052 '简体
                strRet = gStrConvertToChsOSCht(ConvertString)
            Case 1033 '英文
                strRet = ConvertString
        End Select
        Return strRet
    End Function

    ''' <summary>
    ''' StrConv needs a Chinese locale for these conversions, so both directions pass 2052.
    ''' </summary>
    Public Function gStrConvertToChsOSCht(ByVal strCht As String) As String
        Return StrConv(strCht, vbSimplifiedChinese, 2052)
    End Function

    Public Function gStrConvertToChtOSCht(ByVal strChs As String) As String
        Return StrConv(strChs, vbTraditionalChinese, 2052)
    End Function

#Region "user,form login"
    ''' <summary>
    ''' Inserts a UserLoginOn or UserLoginOut row into tbl010, with the user ID inlined and the
    ''' machine details as parameters. Appending an empty string turns unset fields into empty text,
    ''' since a parameter whose value is Nothing is not sent. Errors from the insert are ignored.
    ''' </summary>
    Public Sub gWriteUserLoginLog(ByVal blnLoginOn As Boolean)
        Dim strSql As String = "insert into tbl010(c002,c003,c004,c005,c006) values(" & gUserLoginInfo.UserID & ",@CmpMAC," + _
                                "@CmpIP,@CmpName," + _
                                "@LogType)"
        Dim prms() As SqlParameter = {New SqlParameter("@CmpMAC", gUserLoginInfo.CmpMAC & ""), _
                                      New SqlParameter("@CmpIP", gUserLoginInfo.CmpIP & ""), _
                                      New SqlParameter("@CmpName", gUserLoginInfo.CmpName & ""), _
                                      New SqlParameter("@LogType", IIf(blnLoginOn, "UserLoginOn", "UserLoginOut"))}
        Try
            fExecuteSQL(strSql, prms)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Performs the same log insert as gWriteUserLoginLog, adding the form's tag and caption and
    ''' logging FormLoginOn or FormLoginOut. Both form strings must be non-Nothing, because they are
    ''' trimmed before the Try. Afterwards the method calls gSpSingleLogin and discards the result,
    ''' so each form log also runs usp_UserPermissions.
    ''' </summary>
    Public Sub gWriteUserFormLoginLog(ByVal blnLoginOn As Boolean, ByVal frmTag As String, _
                                      ByVal frmText As String)
        Dim strSql As String = "insert into tbl010(c002,c003,c004,c005,c006,c007,c008) values(" & gUserLoginInfo.UserID & ",@CmpMAC," + _
                                "@CmpIP,@CmpName," + _
                                "@LogType," + _
                                "@FormTag,@FormText)"
        Dim prms() As SqlParameter = {New SqlParameter("@CmpMAC", gUserLoginInfo.CmpMAC & ""), _
                                      New SqlParameter("@CmpIP", gUserLoginInfo.CmpIP & ""), _
                                      New SqlParameter("@CmpName", gUserLoginInfo.CmpName & ""), _
                                      New SqlParameter("@LogType", IIf(blnLoginOn, "FormLoginOn", "FormLoginOut")), _
                                      New SqlParameter("@FormTag", frmTag.Trim), _
                                      New SqlParameter("@FormText", frmText.Trim)}
        Try
            fExecuteSQL(strSql, prms)
        Catch ex As Exception

        End Try
        gSpSingleLogin()
    End Sub
#End Region

    ''' <summary>
    ''' Shows the trimmed message in a modal frmError.
    ''' </summary>
    Public Sub gFormShowError(ByVal ErrorMsg As String)
        Dim fFrmError As New frmError
        fFrmError.txtErr.Text = ErrorMsg.Trim
        fFrmError.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs the query into a fresh table, wraps the table in the form's view, and shows
    ''' frmSearchData modally at the given size. HideColCount is stored in the Shared
    ''' gDataQueryItems before the form opens and the dialog result after it closes, and the
    ''' structure is returned by value. A blank query or any error returns Cancel. A failed query
    ''' still opens the form with an empty table, because gExecuteDT swallows errors.
    ''' </summary>
    Public Function gShowFormsSearchData(ByVal mStrSQL As String, Optional ByVal hideColCount As Integer = 0, Optional ByVal FormWidth As Integer = 532, Optional ByVal FormHeight As Integer = 438) As DataQueryItems
        Try
            If mStrSQL.Trim = "" Then
                gDataQueryItems.DlgResult = DialogResult.Cancel
                Return gDataQueryItems
            End If
            Dim fFrmSrchData As New frmSearchData
            gDataQueryItems.HideColCount = hideColCount
            fFrmSrchData.fDataTable = New DataTable
            gExecuteDT(mStrSQL, fFrmSrchData.fDataTable)

            fFrmSrchData.fSerchView = New DataView(fFrmSrchData.fDataTable)
            fFrmSrchData.Width = FormWidth
            fFrmSrchData.Height = FormHeight
            fFrmSrchData.ShowDialog()
            gDataQueryItems.DlgResult = fFrmSrchData.DialogResult
            Return gDataQueryItems
        Catch ex As Exception
            gDataQueryItems.DlgResult = DialogResult.Cancel
            Return gDataQueryItems
        End Try
    End Function

    ''' <summary>
    ''' Table-based variant: the form gets a copy of dt, so filtering or edits there leave the
    ''' caller's table untouched. A non-blank rowFilter is applied to the view. An invalid filter
    ''' expression throws and ends in Cancel, as does a Nothing table.
    ''' </summary>
    Public Function gShowFormsSearchData(ByVal dt As DataTable, Optional ByVal hideColCount As Integer = 0, Optional ByVal rowFilter As String = "", Optional ByVal FormWidth As Integer = 532, Optional ByVal FormHeight As Integer = 438) As DataQueryItems
        Try
            If dt Is Nothing Then
                gDataQueryItems.DlgResult = DialogResult.Cancel
                Return gDataQueryItems
            End If
            Dim fFrmSrchData As New frmSearchData
            gDataQueryItems.HideColCount = hideColCount
            fFrmSrchData.fDataTable = New DataTable
            fFrmSrchData.fDataTable = dt.Copy

            fFrmSrchData.fSerchView = New DataView(fFrmSrchData.fDataTable)
            If rowFilter.Trim <> "" Then fFrmSrchData.fSerchView.RowFilter = rowFilter
            fFrmSrchData.Width = FormWidth
            fFrmSrchData.Height = FormHeight
            fFrmSrchData.ShowDialog()
            gDataQueryItems.DlgResult = fFrmSrchData.DialogResult
            Return gDataQueryItems
        Catch ex As Exception
            gDataQueryItems.DlgResult = DialogResult.Cancel
            Return gDataQueryItems
        End Try
    End Function

    ''' <summary>
    ''' Shows a query result in a modal grid form titled FormText; a failed query shows an empty
    ''' grid.
    ''' </summary>
    Public Sub gShowFormsDataList(ByVal FormText As String, ByVal mSql As String)
        Dim mDt As New DataTable
        gExecuteDT(mSql, mDt)

        With New frmDataList
            .Tag = FormText
            .Text = FormText
            .dgView.DataSource = mDt
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Shows a Crystal report in a modal viewer. When requested, the logon details from gStrConn
    ''' are applied to the report's first table only, so any other tables keep their own logon.
    ''' Errors, including a report without tables, are shown in a message box.
    ''' </summary>
    Public Sub gShowFormsViewReports(ByVal frmText As String, _
                                     ByVal mRpt As ReportDocument, _
                                     Optional ByVal blnUseTblLogOnInfo As Boolean = False)
        Try
            If blnUseTblLogOnInfo Then
                Dim mLogonInfo As New TableLogOnInfo
                With mLogonInfo
                    .ConnectionInfo.ServerName = gStrConn.ServerName
                    .ConnectionInfo.DatabaseName = gStrConn.ServerMainDB
                    .ConnectionInfo.UserID = gStrConn.ServerUID
                    .ConnectionInfo.Password = gStrConn.ServerPWD
                End With
                mRpt.Database.Tables(0).ApplyLogOnInfo(mLogonInfo)
            End If

            With New frmViewReports
                .Tag = frmText
                .Text = frmText
                .cryReportView.ReportSource = mRpt
                .ShowDialog()
            End With

        Catch ex As Exception
            MsgBox(ex.Message.ToString.Trim, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Public Sub gShowSoftwareVender()
        Dim fFrmSoftVender As New frmSoftVender
        fFrmSoftVender.ShowDialog()
    End Sub

#Region "worktimer,toolisactive"
    ''' <summary>
    ''' Reads the first row of fn_GetWorkTime into a new WorkTime. No rows gives empty fields. An
    ''' error returns Nothing, which for a structure is also a value with empty fields, so callers
    ''' cannot tell the two cases apart.
    ''' </summary>
    Public Function gLoadWorkTime() As WorkTime
        Dim cWorkTime As New WorkTime
        Dim strSql As String = "select wkBeginTime,wkEndTime from dbo.fn_GetWorkTime()"
        Dim dtWorkTime As New DataTable
        Try
            gExecuteDT(strSql, dtWorkTime)
            If dtWorkTime.Rows.Count <> 0 Then
                cWorkTime.workBeginTime = dtWorkTime.Rows(0).Item("wkBeginTime").ToString.Trim
                cWorkTime.workEndTime = dtWorkTime.Rows(0).Item("wkEndTime").ToString.Trim
            End If
            Return cWorkTime
        Catch ex As Exception
            Return Nothing
        Finally
            dtWorkTime = Nothing
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Loads the first active (c011 = '1') tbl020 row for the route; with no row it shows frmError
    ''' and returns an all-default RouteItems. Val parses the numeric columns, so NULL or blank
    ''' becomes 0: C008 then defaults to 1 and C009 to 200, while C010 stays 0. C009 is an Integer,
    ''' so a decimal is rounded to even, with 12.5 becoming 12 and 13.5 becoming 14. Errors are
    ''' rethrown.
    ''' </summary>
    Public Function gLoadRouteItems(ByVal RouteID As Integer) As RouteItems
        Dim strSql As String = "select top 1 * from tbl020 where c001=" & RouteID & " and c011='1'"
        Dim dt As New DataTable
        Dim strValueType As New RouteItems
        Try
            gExecuteDT(strSql, dt)
            If dt.Rows.Count = 0 Then
                gFormShowError("請確認此工藝別是否設置OK!")
                Exit Function
            End If
            With dt.Rows(0)
                strValueType.C004 = .Item("c004").ToString.Trim
                strValueType.C005 = .Item("c005").ToString.Trim
                strValueType.C006 = .Item("c006").ToString.Trim
                strValueType.C007 = .Item("c007").ToString.Trim
                If Val(.Item("c008") & "") = 0 Then
                    strValueType.C008 = 1
                Else
                    strValueType.C008 = Val(.Item("c008") & "")
                End If
                If Val(.Item("c009") & "") = 0 Then
                    strValueType.C009 = 200
                Else
                    strValueType.C009 = Val(.Item("c009") & "")
                End If
                strValueType.C010 = Val(.Item("c010") & "")
            End With
            Return strValueType
        Catch ex As Exception
            Throw ex
        Finally
            dt = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Exports the visible part of a ListView to a new .xls file chosen in a save dialog. The last
    ''' hideLstCol columns are dropped: with 5 columns and hideLstCol 2, columns 0 to 2 are written.
    ''' The target range is formatted as text, so values such as 007 keep their leading zeros.
    ''' Headers go in row 1 and items follow from row 2, each value trimmed, and every item needs a
    ''' subitem for each exported column. An empty list or a cancelled dialog returns False, and
    ''' errors show a message box and return False.
    ''' </summary>
    Private Function fExportDataListViewToExcel(ByVal lstView As ListView, ByVal hideLstCol As Integer) As Boolean
        Dim strTmp As String = ""
        Dim sFileDialog As New SaveFileDialog
        Dim App As Microsoft.Office.Interop.Excel.Application
        Dim Book As Microsoft.Office.Interop.Excel.Workbook
        Dim Sheet As Microsoft.Office.Interop.Excel.Worksheet

        Try
            If lstView.Items.Count = 0 Then
                MsgBox("沒有數據資料!", MsgBoxStyle.Information, "Msg")
                Return False
            End If
            With sFileDialog
                .Filter = "Excel 文件(*.xls)|*.xls"
                .DefaultExt = "*.xls"
                .FileName = Application.StartupPath & "\Exp" & Format(Now, "yyyyMMddHHmmss") & ".xls"
            End With
            If sFileDialog.ShowDialog() <> DialogResult.OK Then
                Return False
            End If

            App = New Microsoft.Office.Interop.Excel.Application
            App.Application.DisplayAlerts = False
            App.Application.Visible = False
            Book = App.Workbooks.Add
            Sheet = CType(Book.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)
            With Sheet
                .Select()
                ' The range covers the header row plus one row per item; hideLstCol must be less
                ' than the column count, or the range has no valid last column.
                .Range(.Cells(1, 1), .Cells(lstView.Items.Count + 1, lstView.Columns.Count - hideLstCol)).Select()
                App.Selection.NumberFormatLocal = "@"
            End With
            For i As Integer = 0 To lstView.Columns.Count - 1 - hideLstCol
                Sheet.Cells(1, i + 1) = lstView.Columns(i).Text
            Next
            For i As Integer = 0 To lstView.Items.Count - 1
                For j As Integer = 0 To lstView.Columns.Count - 1 - hideLstCol
                    strTmp = Trim(lstView.Items(i).SubItems(j).Text & "")
                    Sheet.Cells(i + 2, j + 1) = strTmp.Trim
                Next
            Next

            Sheet.Name = "Export"
            ' SaveAs on the sheet saves the whole workbook to the chosen path before Excel quits.
            Sheet.SaveAs(sFileDialog.FileName)
            App.Quit()

            Sheet = Nothing
            Book = Nothing
            App = Nothing

            GC.Collect()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Exports every column.
    ''' </summary>
    Public Function gExportDataListViewToExcel(ByVal lstView As ListView) As Boolean
        Return fExportDataListViewToExcel(lstView, 0)
    End Function

    ''' <summary>
    ''' 輸出listview數據到excel文件
    ''' </summary>
    ''' <param name="lstView">listview名稱</param>
    ''' <param name="hideLstCol">隱藏的列數</param>
    Public Function gExportDataListViewToExcel(ByVal lstView As ListView, ByVal hideLstCol As Integer) As Boolean
        Return fExportDataListViewToExcel(lstView, hideLstCol)
    End Function

    ''' <summary>
    ''' threading時使用的輸出函數
    ''' </summary>
    Private Function fExportListViewToExcel() As Boolean
        ' Worker-thread entry point that reads its inputs from fExpDataToExcelArgs, because the
        ' thread start routine takes no arguments; exceptions become False.
        Try
            Return fExportDataListViewToExcel(fExpDataToExcelArgs.lstView, fExpDataToExcelArgs.lstViewHideColumns)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 輸出數據到excel文件
    ''' </summary>
    ''' <param name="lstView">listview名稱</param>
    ''' <param name="hideLstCol">隱藏的列數</param>
    ''' <param name="useThreading">是否使用線程處理！</param>
    Public Function gExportDataListViewToExcel(ByVal lstView As ListView, ByVal hideLstCol As Integer, ByVal useThreading As Boolean) As Boolean

        ' Under Mono a dialog on a second UI thread crashes the program (X11): the export runs on this thread there.
        If useThreading AndAlso Type.GetType("Mono.Runtime") Is Nothing Then
            ' The arguments are stored before the thread starts, since the worker reads them back.
            ' The STA apartment is required for the save dialog and the Excel COM calls made on
            ' that thread. After Start, the method does not wait for the export to finish.
            Try
                fExpDataToExcelArgs.lstView = lstView
                fExpDataToExcelArgs.lstViewHideColumns = hideLstCol
                fThread = New Thread(AddressOf fExportListViewToExcel)
                fThread.SetApartmentState(System.Threading.ApartmentState.STA)
                fThread.Start()
            Catch ex As Exception
                Return False
            End Try

        Else
            Return fExportDataListViewToExcel(lstView, hideLstCol)
        End If
    End Function

    ''' <summary>
    ''' Writes one DataGridView into a given worksheet and names the sheet after a non-blank name.
    ''' Unlike the ListView export, hidden columns keep their place but are written as blank headers
    ''' and cells, so column positions match the grid. An empty grid only renames the sheet. Every
    ''' value is written as trimmed text in a text-formatted range, and the new-row placeholder,
    ''' when the grid shows one, is counted in Rows and written as an empty row. Errors are
    ''' swallowed, so a partly filled sheet can still be saved.
    ''' </summary>
    Private Sub fAddExcelSheetData(ByVal ExlApp As Microsoft.Office.Interop.Excel.Application, _
                                   ByVal ExlBook As Microsoft.Office.Interop.Excel.Workbook, _
                                   ByVal ExlSheet As Microsoft.Office.Interop.Excel.Worksheet, _
                                   ByVal dgvResult As DataGridView, _
                                   ByVal ExlSheetName As String)
        Dim strTmp As String = ""
        Try

            With ExlSheet
                If Not ExlSheetName.Trim = "" Then .Name = ExlSheetName.Trim
                If dgvResult.Rows.Count = 0 Then Exit Sub

                .Select()
                .Range(.Cells(1, 1), .Cells(dgvResult.Rows.Count + 1, dgvResult.Columns.Count)).Select()
                ExlApp.Selection.NumberFormatLocal = "@"
            End With

            For i As Integer = 0 To dgvResult.Columns.Count - 1
                If dgvResult.Columns(i).Visible = True Then
                    ExlSheet.Cells(1, i + 1) = dgvResult.Columns(i).HeaderText
                Else
                    ExlSheet.Cells(1, i + 1) = ""
                End If
            Next
            For i As Integer = 0 To dgvResult.Rows.Count - 1
                For j As Integer = 0 To dgvResult.Columns.Count - 1
                    If dgvResult.Columns(j).Visible = True Then
                        strTmp = Trim(dgvResult.Rows(i).Cells(j).Value & "")
                    Else
                        strTmp = ""
                    End If
                    ExlSheet.Cells(i + 2, j + 1) = strTmp.Trim
                Next
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Exports one grid to a chosen .xls file and names the sheet after the grid's Tag. An empty
    ''' grid or a cancelled dialog exits silently, while other errors show a message box. Excel is
    ''' created by ProgID with CreateObject rather than through the interop class.
    ''' </summary>
    Public Sub gExportDataGridViewToExcel(ByVal dgvResult As DataGridView)
        Dim strTmp As String = ""
        Dim sFileDialog As New SaveFileDialog
        Dim App As Microsoft.Office.Interop.Excel.Application
        Dim Book As Microsoft.Office.Interop.Excel.Workbook
        Dim Sheet As Microsoft.Office.Interop.Excel.Worksheet

        Try
            If dgvResult.Rows.Count = 0 Then Exit Sub
            With sFileDialog
                .Filter = "Excel 文件(*.xls)|*.xls"
                .DefaultExt = "*.xls"
                .FileName = Application.StartupPath & "\Exp" & Format(Now, "yyyyMMddHHmmss") & ".xls"
            End With
            If sFileDialog.ShowDialog() <> DialogResult.OK Then Exit Sub

            App = CreateObject("Excel.Application")
            App.Application.DisplayAlerts = False
            App.Application.Visible = False
            Book = App.Workbooks.Add
            Sheet = CType(Book.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)

            Call fAddExcelSheetData(App, Book, Sheet, dgvResult, Trim(dgvResult.Tag & ""))

            Sheet.SaveAs(sFileDialog.FileName)
            App.Quit()

            Sheet = Nothing
            Book = Nothing
            App = Nothing

            GC.Collect()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Worker entry point for the single-grid threaded export; it reads the grid from
    ''' fExpDataToExcelArgs and ignores errors.
    ''' </summary>
    Private Sub fExportDgvDataToExcel()
        Try
            gExportDataGridViewToExcel(fExpDataToExcelArgs.dgvName)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The empty check and the argument store come before the thread starts, so the worker finds
    ''' its grid already set.
    ''' </summary>
    Public Sub gExportDataGridViewToExcel(ByVal dgvResult As DataGridView, _
                                           ByVal useThreading As Boolean)
        If dgvResult.Rows.Count = 0 Then Exit Sub
        fExpDataToExcelArgs.dgvName = dgvResult
        ' Under Mono a dialog on a second UI thread crashes the program (X11): the export runs on this thread there.
        If useThreading AndAlso Type.GetType("Mono.Runtime") Is Nothing Then
            Try
                fThread = New Thread(AddressOf fExportDgvDataToExcel)
                fThread.SetApartmentState(System.Threading.ApartmentState.STA)
                fThread.Start()
            Catch ex As Exception

            End Try
        Else
            gExportDataGridViewToExcel(dgvResult)
        End If
    End Sub

    ''' <summary>
    ''' Exports several grids to one workbook, with grid i going to worksheet i+1, each sheet named
    ''' after its grid's Tag. Worksheets.Add is called until there are at least as many sheets as
    ''' grids: with 5 grids and a workbook that starts with 3 sheets, the loop runs for i = 0 and 1
    ''' and adds 2 sheets. With fewer grids than default sheets, the extra sheets stay blank. An
    ''' empty array fails on the first grid and shows a message box.
    ''' </summary>
    Public Sub gExportDataGridViewToExcel(ByVal dgvResult() As DataGridView)
        Dim sFileDialog As New SaveFileDialog
        Dim App As Microsoft.Office.Interop.Excel.Application
        Dim Book As Microsoft.Office.Interop.Excel.Workbook
        Dim Sheet As Microsoft.Office.Interop.Excel.Worksheet

        Try
            With sFileDialog
                .Filter = "Excel 文件(*.xls)|*.xls"
                .DefaultExt = "*.xls"
                .FileName = Application.StartupPath & "\Exp" & Format(Now, "yyyyMMddHHmmss") & ".xls"
            End With
            If sFileDialog.ShowDialog() <> DialogResult.OK Then Exit Sub

            App = CreateObject("Excel.Application")
            App.Application.DisplayAlerts = False
            App.Application.Visible = False
            Book = App.Workbooks.Add
            ' VB evaluates the For bound once, so the sheet count taken at the start fixes how
            ' many sheets are added.
            For i As Integer = 0 To dgvResult.Length - 1 - Book.Worksheets.Count
                Book.Worksheets.Add()
            Next

            Sheet = CType(Book.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)
            Call fAddExcelSheetData(App, Book, Sheet, dgvResult(0), Trim(dgvResult(0).Tag & ""))
            For i As Integer = 1 To dgvResult.Length - 1
                Sheet = CType(Book.Worksheets(i + 1), Microsoft.Office.Interop.Excel.Worksheet)
                Call fAddExcelSheetData(App, Book, Sheet, dgvResult(i), Trim(dgvResult(i).Tag & ""))
            Next

            ' Sheet is the last filled worksheet at this point; SaveAs on it saves the whole
            ' workbook.
            Sheet.SaveAs(sFileDialog.FileName)
            App.Quit()

            Sheet = Nothing
            Book = Nothing
            App = Nothing

            GC.Collect()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Worker entry point for the multi-grid threaded export; errors are ignored.
    ''' </summary>
    Private Sub fExportArrayDgvDataToExcel()
        Try
            gExportDataGridViewToExcel(fExpDataToExcelArgs.dgvArrayName)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Stores the array before choosing between the STA worker and a direct call, so the worker
    ''' finds it set.
    ''' </summary>
    Public Sub gExportDataGridViewToExcel(ByVal dgvResult() As DataGridView, _
                                          ByVal useThreading As Boolean)
        fExpDataToExcelArgs.dgvArrayName = dgvResult
        ' Under Mono a dialog on a second UI thread crashes the program (X11): the export runs on this thread there.
        If useThreading AndAlso Type.GetType("Mono.Runtime") Is Nothing Then
            Try
                fThread = New Thread(AddressOf fExportArrayDgvDataToExcel)
                fThread.SetApartmentState(System.Threading.ApartmentState.STA)
                fThread.Start()
            Catch ex As Exception

            End Try
        Else
            gExportDataGridViewToExcel(dgvResult)
        End If
    End Sub

    ''' <summary>
    ''' Exports a query result to a chosen .xls file: the dialog comes first, then Excel is started
    ''' and the query is run. Column captions, which default to the column names, fill row 1, and
    ''' trimmed values follow from row 2 in a text-formatted range on a sheet named Export.
    ''' gExecuteDT swallows query errors, leaving dtExportData empty.
    ''' </summary>
    Public Sub gExportDataToExcel(ByVal mSql As String)
        Dim strTmp As String = ""
        Dim sFileDialog As New SaveFileDialog
        Dim App As Microsoft.Office.Interop.Excel.Application
        Dim Book As Microsoft.Office.Interop.Excel.Workbook
        Dim Sheet As Microsoft.Office.Interop.Excel.Worksheet

        Dim ExcelFileName As String
        ' Header row index; data rows start one row below it, at i + 2.
        Dim iRow As Integer = 1

        strTmp = ""
        Dim dtExportData As New DataTable

        Try
            With sFileDialog
                .Filter = "Excel 文件(*.xls)|*.xls"
                .DefaultExt = "*.xls"
                .FileName = Application.StartupPath & "\Exp" & Format(Now, "yyyyMMddHHmmss") & ".xls"
            End With
            If sFileDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
            ExcelFileName = sFileDialog.FileName

            App = New Microsoft.Office.Interop.Excel.Application
            App.Application.DisplayAlerts = False
            App.Application.Visible = False
            Book = App.Workbooks.Add
            Sheet = CType(Book.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)

            gExecuteDT(mSql, dtExportData)
            With Sheet
                .Select()
                .Range(.Cells(1, 1), .Cells(dtExportData.Rows.Count + 1, dtExportData.Columns.Count)).Select()
                App.Selection.NumberFormatLocal = "@"
            End With

            For i As Integer = 0 To dtExportData.Columns.Count - 1
                Sheet.Cells(iRow, i + 1) = dtExportData.Columns.Item(i).Caption
            Next
            For i As Integer = 0 To dtExportData.Rows.Count - 1
                For j As Integer = 0 To dtExportData.Columns.Count - 1
                    strTmp = Trim(dtExportData.Rows.Item(i).Item(j).ToString & "")
                    Sheet.Cells(i + 2, j + 1) = strTmp.Trim
                Next
            Next

            Sheet.Name = "Export"
            Sheet.SaveAs(ExcelFileName)
            App.Quit()

            Sheet = Nothing
            Book = Nothing
            App = Nothing

            GC.Collect()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
End Class
