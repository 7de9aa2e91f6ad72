''' <summary>
''' The start program: the connection from AppSet.ini, the login with its licence check, then the
''' main menu whose entries open the screens from the dll folder.
''' </summary>
Public Module modMain
    Public fSysSet As New clsPublic

    Public Sub Main()
        Application.EnableVisualStyles()
        If Not gStartUp() Then Exit Sub
        If New frmLogin().ShowDialog() <> DialogResult.OK Then Exit Sub
        Application.Run(New frmMain)
        fSysSet.gWriteUserLoginLog(False)
    End Sub

    ''' <summary>
    ''' Everything before the login dialog. False when there is no working connection; a missing
    ''' AppSet.ini offers the connection wizard first.
    ''' </summary>
    Public Function gStartUp() As Boolean
        fSysSet.gSetColor()
        fSysSet.gGetOSLocalInfo()
        If Not IO.File.Exists(Application.StartupPath & "\AppSet.ini") AndAlso _
           MsgBox("找不到數據庫連接設置,是否現在設置?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Process.Start(IO.Path.Combine(Application.StartupPath, "CntSvr.exe")).WaitForExit()
        End If
        fSysSet.gOpenStrSqlCnn()
        If Not fSysSet.gTestDBConnect() Then Return False
        fSysSet.gGetAppExeName()
        fSysSet.gLoadUpdateInfo()
        fSysSet.gInitSoftRegInfo()
        fSysSet.gLoadUserCount()
        Return True
    End Function

    ''' <summary>
    ''' Logs the user in: checks the password (v_t01), fills gUserLoginInfo, runs the licence check
    ''' and the user-count check, writes the login record and reads this PC's station.
    ''' Returns "" when the user is in, else the message to show.
    ''' </summary>
    Public Function gLogin(ByVal mUserNo As String, ByVal mUserPwd As String) As String
        Dim dt As New DataTable
        Try
            Dim da As New SqlDataAdapter("select c001,c002,c003,c004,c005_name from v_t01 where c002=@c002 and c006='1'", clsPublic.gStrConn.StrCnn)
            da.SelectCommand.Parameters.Add("@c002", SqlDbType.NVarChar, 10).Value = mUserNo.Trim
            da.Fill(dt)
        Catch ex As Exception
            Return ex.Message
        End Try
        If dt.Rows.Count = 0 OrElse dt.Rows(0)("c003").ToString.Trim <> mUserPwd Then Return "用戶名或密碼錯誤!"

        With clsPublic.gUserLoginInfo
            .UserID = dt.Rows(0)("c001")
            .UserNo = dt.Rows(0)("c002").ToString.Trim
            .UserPwd = mUserPwd
            .UserName = dt.Rows(0)("c004").ToString.Trim
            .UserLoginName = .UserName
            .UserDeptName = dt.Rows(0)("c005_name").ToString.Trim
            .LoginTime = fSysSet.gGetServerDateTime()
            .CmpName = Environment.MachineName
            ' The first IPv4 address, and the first MAC address that is not all zeros.
            .CmpIP = ""
            For Each mAddr As Net.IPAddress In Net.Dns.GetHostAddresses(Net.Dns.GetHostName())
                If mAddr.AddressFamily = Net.Sockets.AddressFamily.InterNetwork Then .CmpIP = mAddr.ToString : Exit For
            Next
            .CmpMAC = ""
            For Each mNic As Net.NetworkInformation.NetworkInterface In Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
                If mNic.GetPhysicalAddress().ToString.Trim("0"c) <> "" Then .CmpMAC = mNic.GetPhysicalAddress().ToString : Exit For
            Next
            .ProgramName = Application.ProductName
            .ProgramCompany = Application.CompanyName
        End With
        fSysSet.gSoftRegUse()
        If fSysSet.gSpSingleLogin() <> 0 Then Return "已超過軟體授權的用戶數!"
        fSysSet.gWriteUserLoginLog(True)
        fSysSet.gOpenWorkEvt()
        Return ""
    End Function

    ''' <summary>
    ''' Opens a menu entry: the screen's class is named by the entry's program code (sC006), in
    ''' dll\&lt;code&gt;.dll; the form's Tag is the entry code (sC003).
    ''' </summary>
    Public Function gOpenMenuForm(ByVal mFormCode As String) As Form
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter("select sC006 from V_SysMenuList where sC003=@sC003", clsPublic.gStrConn.StrCnn)
        da.SelectCommand.Parameters.Add("@sC003", SqlDbType.NVarChar, 20).Value = mFormCode
        da.Fill(dt)
        Dim strPrg As String = dt.Rows(0)("sC006").ToString.Trim
        Dim asm As Reflection.Assembly = Reflection.Assembly.LoadFrom(clsPublic.gUpdateInfo.localDllPath & "\" & strPrg & ".dll")
        Dim frm As Form = asm.CreateInstance(strPrg & "." & strPrg, True)
        frm.Tag = mFormCode
        fSysSet.gWriteUserFormLoginLog(True, mFormCode, frm.Text)
        frm.Show()
        Return frm
    End Function
End Module
