' Drives a barcode posting station in which a tin, and for the "H003" form variant also a sheel
' and a scraper, must be checked and opened before any barcode can be posted. Opening starts
' TimerTin, which counts down to the end time held in lblOpenTime.Tag, and fChkISNData refuses
' every post once that timer has stopped. A refresh loads work time and the route, checks the
' route and the station lock, loads route items and then the counts. Each OK or NG save bumps the
' counters and recomputes the NG rate, which may set the shared
' clsPublic.gWorkEvt.workStation_Lock to "0". Callers then check that flag through fChkStationLock
' and disable input.
Imports sysPublic

Public Class H002
    Inherits sysPublic.frmBaseForm

    ''' <summary>
    ''' Helper instance used for queries, error boxes, work time, route items and server time.
    ''' </summary>
    Dim fSysSet As New sysPublic.clsPublic
    ''' <summary>
    ''' Holds workBeginTime, workEndTime and formLoginInTime, which bound every tbl042 count and
    ''' detail query on this form.
    ''' </summary>
    Dim fWorkTime As sysPublic.clsPublic.WorkTime
    ''' <summary>
    ''' Route thresholds from gLoadRouteItems: C007 picks direct OK posting, C009 is the minimum
    ''' count before rates are computed, C008 the NG percent limit and C010 the time factor.
    ''' </summary>
    Dim fRouteItems As sysPublic.clsPublic.RouteItems

#Region "印刷錫開封使用"

    ''' <summary>
    ''' Runs before btnOpen opens a tin. The first empty required field gets the focus and a status
    ''' message. Only the "H003" variant also requires the sheel and scraper codes.
    ''' </summary>
    Private Function fChkTinSheelScraperValues() As Boolean
        If txtC005.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & lblC005.Text.Trim & "!"
            txtC005.Focus()
            Return False
        End If

        If Me.Tag = "H003" Then
            If txtC006.Text.Trim = "" Then
                sbInfo.Text = "請輸入" & lblC006.Text.Trim & "!"
                txtC006.Focus()
                Return False
            End If

            If txtC007.Text.Trim = "" Then
                sbInfo.Text = "請輸入" & lblC007.Text.Trim & "!"
                txtC007.Focus()
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns True whenever the shared lock flag is "0", so callers disable input. It records the
    ''' lock through fSaveLockStation and shows the locked message only when that insert reports OK;
    ''' a failed insert still returns True but shows no box.
    ''' </summary>
    Private Function fChkStationLock() As Boolean
        If clsPublic.gWorkEvt.workStation_Lock = "0" Then
            If fSaveLockStation() Then
                fSysSet.gFormShowError("當前工作站已被鎖定,請解鎖後使用!")
            End If
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Asks usp_ChkOpenTin about the tin code and keeps the output open time in txtC005OpenTime.Tag
    ''' and the use end in lblOpenTime.Tag. On "OK", an empty open time leaves the tin unopened and
    ''' enables btnOpen. Otherwise the tin is already open, so its time is shown and the countdown
    ''' resumes at once.
    ''' </summary>
    Private Function fChkTinCode() As Boolean
        Dim objConn As New SqlClient.SqlConnection(clsPublic.gStrConn.StrCnn)
        Dim objCmd As New SqlClient.SqlCommand("usp_ChkOpenTin", objConn)

        Try
            objConn.Open()

            objCmd.CommandType = CommandType.StoredProcedure
            objCmd.Parameters.Clear()
            objCmd.Parameters.Add("@c002", SqlDbType.NVarChar, 30).Value = txtC005.Text.Trim

            Dim prmC027 As SqlClient.SqlParameter = objCmd.Parameters.Add("@c027", SqlDbType.NVarChar, 19)
            prmC027.Direction = ParameterDirection.Output

            Dim prmTinUseEnd As SqlClient.SqlParameter = objCmd.Parameters.Add("@TinUseEnd", SqlDbType.DateTime)
            prmTinUseEnd.Direction = ParameterDirection.Output

            Dim prmMsg As SqlClient.SqlParameter = objCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            prmMsg.Direction = ParameterDirection.Output

            objCmd.ExecuteNonQuery()

            ' Appending "" turns a DBNull output into an empty string, so a missing value ends up
            ' as "" in the Tag rather than failing in Trim.
            txtC005OpenTime.Tag = Trim(prmC027.Value & "")
            lblOpenTime.Tag = Trim(prmTinUseEnd.Value & "")

            Dim strMsg As String = prmMsg.Value.ToString().Trim()
            ' Closing and clearing the connection here lets Finally close it only when an
            ' exception came before this point.
            objConn.Close()
            objConn = Nothing

            If strMsg = "OK" Then
                If txtC005OpenTime.Tag.ToString().Trim() = "" Then
                    btnOpen.Enabled = True
                Else
                    txtC005OpenTime.Text = txtC005OpenTime.Tag
                    TimerTin.Enabled = True                                                          '開始計時
                End If
                Return True
            Else
                fSysSet.gFormShowError(strMsg)
                Return False
            End If

        Catch ex As Exception
            fSysSet.gFormShowError(ex.Message)
            Return False
        Finally
            If objConn IsNot Nothing Then objConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Succeeds when at least one tbl034 row has c002 equal to the sheel code. Single quotes are
    ''' doubled so the code can sit inside the SQL literal; a failed query is reported as a data
    ''' error.
    ''' </summary>
    Private Function fChkSheel() As Boolean
        Dim strSql As String = "select c001 from tbl034 where c002=N'" & txtC006.Text.Replace("'", "''") & "'"
        Dim dt As New DataTable

        Try
            fSysSet.gExecuteDT(strSql, dt)

            If dt.Rows.Count > 0 Then
                Return True
            Else
                fSysSet.gFormShowError(lblC006.Text.Trim & "[" & txtC006.Text.Trim & "]不存在!")
                Return False
            End If

        Catch ex As Exception
            fSysSet.gFormShowError(lblC006.Text.Trim & "[" & txtC006.Text.Trim & "]資料錯誤!")
            Return False
        Finally
            dt = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same lookup as fChkSheel, against tbl035 for the scraper code.
    ''' </summary>
    Private Function fChkScraper() As Boolean
        Dim strSql As String = "select c001 from tbl035 where c002=N'" & txtC007.Text.Replace("'", "''") & "'"
        Dim dt As New DataTable

        Try
            fSysSet.gExecuteDT(strSql, dt)

            If dt.Rows.Count > 0 Then
                Return True
            Else
                fSysSet.gFormShowError(lblC007.Text.Trim & "[" & txtC007.Text.Trim & "]不存在!")
                Return False
            End If

        Catch ex As Exception
            fSysSet.gFormShowError(lblC007.Text.Trim & "[" & txtC007.Text.Trim & "]資料錯誤!")
            Return False
        Finally
            dt = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Registers the tin, sheel and scraper opening through usp_TinSheelScraper, returning True
    ''' only when its message is "OK". The open time is always refreshed, but the end time is
    ''' replaced only when no countdown is running, so a tin already opened keeps its end time.
    ''' </summary>
    Private Function fTinOpen() As Boolean
        Dim objConn As New SqlClient.SqlConnection(clsPublic.gStrConn.StrCnn)
        Dim objCmd As New SqlClient.SqlCommand("usp_TinSheelScraper", objConn)

        Try
            objConn.Open()

            objCmd.CommandType = CommandType.StoredProcedure
            objCmd.Parameters.Clear()
            objCmd.Parameters.Add("@TinNo", SqlDbType.NVarChar, 30).Value = txtC005.Text.Trim
            objCmd.Parameters.Add("@SheelNo", SqlDbType.NVarChar, 30).Value = txtC006.Text.Trim
            objCmd.Parameters.Add("@ScraperNo", SqlDbType.NVarChar, 30).Value = txtC007.Text.Trim

            Dim prmC027 As SqlClient.SqlParameter = objCmd.Parameters.Add("@c027", SqlDbType.NVarChar, 19)
            prmC027.Direction = ParameterDirection.Output

            Dim prmTinUseEnd As SqlClient.SqlParameter = objCmd.Parameters.Add("@TinUseEnd", SqlDbType.DateTime)
            prmTinUseEnd.Direction = ParameterDirection.Output

            Dim prmMsg As SqlClient.SqlParameter = objCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            prmMsg.Direction = ParameterDirection.Output

            objCmd.ExecuteNonQuery()

            txtC005OpenTime.Tag = Trim(prmC027.Value & "")                               '開封時間得到生產日期后,設置保質期!
            If Not TimerTin.Enabled Then
                lblOpenTime.Tag = Trim(prmTinUseEnd.Value & "")
            End If

            Dim strMsg As String = prmMsg.Value.ToString().Trim()
            objConn.Close()
            objConn = Nothing

            If strMsg = "OK" Then
                Return True
            Else
                fSysSet.gFormShowError(strMsg)
                Return False
            End If

        Catch ex As Exception
            fSysSet.gFormShowError(ex.Message)
            Return False
        Finally
            If objConn IsNot Nothing Then objConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Inserts a lock record through usp_InsertTbl022 for this station, user and workCmpName. The
    ''' procedure's message is left in sbInfo, and the result is True only when that message is
    ''' "OK".
    ''' </summary>
    Private Function fSaveLockStation() As Boolean
        Dim objConn As New SqlClient.SqlConnection(clsPublic.gStrConn.StrCnn)
        Dim objCmd As New SqlClient.SqlCommand("usp_InsertTbl022", objConn)

        Try
            sbInfo.Text = ""

            objConn.Open()

            objCmd.CommandType = CommandType.StoredProcedure
            objCmd.Parameters.Clear()
            objCmd.Parameters.Add("@c002", SqlDbType.Int).Value = clsPublic.gWorkEvt.workStation_ID
            objCmd.Parameters.Add("@c003", SqlDbType.Int).Value = clsPublic.gUserLoginInfo.UserID
            objCmd.Parameters.Add("@c007", SqlDbType.NVarChar, 50).Value = clsPublic.gWorkEvt.workCmpName

            Dim prmMsg As SqlClient.SqlParameter = objCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            prmMsg.Direction = ParameterDirection.Output

            objCmd.ExecuteNonQuery()
            sbInfo.Text = prmMsg.Value.ToString().Trim()
            objConn.Close()
            objConn = Nothing
            ' IIf returns an Object, which is narrowed to Boolean on return.
            Return IIf(sbInfo.Text.Trim = "OK", True, False)                 ' if job end ,change return true;否則返回False

        Catch ex As Exception
            sbInfo.Text = ex.Message
            Return False
        Finally
            If objConn IsNot Nothing Then objConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Sets the shared unlock time to c006 of the newest tbl022 row (highest c001) for this station
    ''' with a non-empty c006. With no such row it falls back to five days before now in "yyyy-MM-dd
    ''' HH:mm:ss" form. Errors are rethrown to fChkRoute, which shows them.
    ''' </summary>
    Private Sub fGetStationUnLockTime()
        Dim strSql As String = "select top 1 c006 from tbl022 where c002=" & clsPublic.gWorkEvt.workStation_ID & " and isnull(c006,'')<>'' order by c001 desc"
        Dim dt As New DataTable

        Try
            fSysSet.gExecuteDT(strSql, dt)

            If dt.Rows.Count > 0 Then
                clsPublic.gWorkEvt.workStation_UnLockTime = Trim(dt.Rows(0)("c006") & "")
            Else
                clsPublic.gWorkEvt.workStation_UnLockTime = Format(DateAdd(DateInterval.Day, -5, Now()), "yyyy-MM-dd HH:mm:ss")
            End If

        Catch ex As Exception
            Throw
        Finally
            dt = Nothing
        End Try
    End Sub
#End Region

#Region "常用方法"

    ''' <summary>
    ''' Reads the route bound to this form: the v_t05 row whose c003 equals the form Tag. sbNote.Tag
    ''' gets the numeric route id and sbNote.Text the number and name joined by a space. With no row
    ''' sbNote keeps its text, and errors are ignored.
    ''' </summary>
    Private Sub fLoadLocalRoute()
        Dim strSql As String = "select top 1 isnull(c010,0) c010,(isnull(c010_no,'')+' '+isnull(c010_name,'')) c010_no " & _
        "from v_t05 where c003='" & Me.Tag.ToString.Trim & "'"
        Dim dt As New DataTable

        Try
            fSysSet.gExecuteDT(strSql, dt)

            ' A non-zero row count converts to True here.
            If dt.Rows.Count Then
                sbNote.Tag = Val(dt.Rows(0).Item("c010"))
                sbNote.Text = dt.Rows(0).Item("c010_no").ToString().Trim()
            End If

        Catch ex As Exception

        Finally
            dt = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Called on each refresh so the count queries use the current shift window.
    ''' </summary>
    Private Sub fLoadWorkTime()
        fWorkTime.workBeginTime = fSysSet.gLoadWorkTime.workBeginTime
        fWorkTime.workEndTime = fSysSet.gLoadWorkTime.workEndTime
    End Sub

    ''' <summary>
    ''' Gate for a refresh, checked in order: a work route must be set, the form's route must be
    ''' loaded (sbNote still reading "Note" means it was not), and the two must match. Then the
    ''' station's tbl031 lock flag is read into the shared state, a lock rejects, and the last
    ''' unlock time is fetched for fGetRate.
    ''' </summary>
    Private Function fChkRoute() As Boolean
        If clsPublic.gWorkEvt.workRoute_No.Trim = "" Then
            fSysSet.gFormShowError("請在環境參數維護中設置當前作業工藝別!")
            Return False
        End If

        If sbNote.Text.Trim = "Note" Then
            fSysSet.gFormShowError("請設置當前表單的過賬工藝別!")
            Return False
        End If

        ' workRoute_No is compared with the combined "number name" text built in fLoadLocalRoute,
        ' so it must be in that same form to match.
        If clsPublic.gWorkEvt.workRoute_No.Trim <> sbNote.Text.Trim Then
            fSysSet.gFormShowError("作業工藝別與過賬工藝別不符!")
            Return False
        End If

        Dim strSql As String = "select isnull(c006,'1') c006 from tbl031 where c001=" & clsPublic.gWorkEvt.workStation_ID
        Dim dt As New DataTable

        Try
            sbInfo.Text = ""
            fSysSet.gExecuteDT(strSql, dt)

            If dt.Rows.Count = 0 Then
                fSysSet.gFormShowError("請確認當前工做站資料是否存在!")
                Return False
            End If

            ' A NULL c006 was turned into "1" by the query, so a station with no flag counts as
            ' unlocked.
            clsPublic.gWorkEvt.workStation_Lock = dt.Rows(0).Item("c006").ToString().Trim

            If clsPublic.gWorkEvt.workStation_Lock = "0" Then       '1-Unlock,0-Lock 可以在此判斷
                fSysSet.gFormShowError("當前工作站已被鎖定，請解鎖後使用!")
                Return False
            End If

            fGetStationUnLockTime()

            Return True

        Catch ex As Exception
            sbInfo.Text = ex.Message
            Return False
        Finally
            dt = Nothing
        End Try
    End Function

    ''' <summary>
    ''' sbNote.Tag holds the route id set by fLoadLocalRoute; Val of "" gives 0 when it is unset.
    ''' Tin inputs are enabled only when loading does not throw.
    ''' </summary>
    Private Sub fLoadRouteItems()
        Try
            sbInfo.Text = ""
            fRouteItems = fSysSet.gLoadRouteItems(Val(sbNote.Tag & ""))

            fSetTinEbl(True)
        Catch ex As Exception
            sbInfo.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Counts this user's tbl042 rows at this station with c008 inside the shift window. A zero
    ''' count, no row or any error all give "", so the box shows blank instead of "0".
    ''' </summary>
    Private Function fGetIsnCount() As String
        Dim strSql As String = "select count(c001) isncount from tbl042 " & _
            "where c007=" & clsPublic.gUserLoginInfo.UserID & " and c003=" & clsPublic.gWorkEvt.workStation_ID & _
            " and c008>='" & fWorkTime.workBeginTime & "' and c008<='" & fWorkTime.workEndTime & "'"
        Dim dt As New DataTable

        Try
            fSysSet.gExecuteDT(strSql, dt)

            If dt.Rows.Count = 0 Then
                Return ""
            End If

            ' For example a count of 12 returns "12", while 0 returns "".
            Return IIf(Val(dt.Rows(0)("isncount") & "") = 0, "", Trim(dt.Rows(0)("isncount") & ""))
        Catch ex As Exception
            Return ""
        Finally
            dt = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same count, but starting from the time the form loaded, which gives the barcodes posted in
    ''' this session. The SQL is built first, yet it runs only when a login time exists.
    ''' </summary>
    Private Function fGetIsnCurCount() As String
        Dim strSql As String = "select count(c001) isncount from tbl042 " & _
            "where c007=" & clsPublic.gUserLoginInfo.UserID & " and c003=" & clsPublic.gWorkEvt.workStation_ID & _
            " and c008>='" & fWorkTime.formLoginInTime & "' and c008<='" & fWorkTime.workEndTime & "'"
        Dim dt As New DataTable

        Try
            If Trim(fWorkTime.formLoginInTime & "") = "" Then
                Return ""
            End If

            fSysSet.gExecuteDT(strSql, dt)

            If dt.Rows.Count = 0 Then
                Return ""
            End If

            Return IIf(Val(dt.Rows(0)("isncount") & "") = 0, "", Trim(dt.Rows(0)("isncount") & ""))
        Catch ex As Exception
            Return ""
        Finally
            dt = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Shift count limited to c006 equal to mState; the form passes "OK" or "NG".
    ''' </summary>
    Private Function fGetIsnStateCount(ByVal mState As String) As String
        Dim strSql As String = "select count(c001) isncount from tbl042 " & _
            "where c007=" & clsPublic.gUserLoginInfo.UserID & " and c003=" & clsPublic.gWorkEvt.workStation_ID & _
            " and c008>='" & fWorkTime.workBeginTime & "' and c008<='" & fWorkTime.workEndTime & "' and c006='" & mState & "'"
        Dim dt As New DataTable

        Try
            fSysSet.gExecuteDT(strSql, dt)

            If dt.Rows.Count = 0 Then
                Return ""
            End If

            Return IIf(Val(dt.Rows(0)("isncount") & "") = 0, "", Trim(dt.Rows(0)("isncount") & ""))

        Catch ex As Exception
            Return ""
        Finally
            dt = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Computes NG and OK percentages once the shift count reaches C009. It locks the station when
    ''' the NG rate exceeds C008 and more than C010*60 minutes have passed since the last unlock.
    ''' While already locked, intMinite stays 0, so the lock is not set again.
    ''' </summary>
    Private Sub fGetRate()
        Dim intMinite As Double = 0
        If clsPublic.gWorkEvt.workStation_Lock <> "0" Then                 'Lock狀態要重新計算時間
            ' The unlock time string is converted implicitly to a Date; it is the value stored by
            ' fGetStationUnLockTime.
            Dim dateLockTime As Date = clsPublic.gWorkEvt.workStation_UnLockTime
            intMinite = DateDiff(DateInterval.Minute, dateLockTime, Now())
        End If

        ' Example: C009=50, count 50 and NG 3 give NG 6.0000 and OK 94.0000. With C008=5, C010=2
        ' and an unlock 200 minutes ago, 6 > 5 and 200 > 120, so the flag becomes "0".
        If Val(txtISNCount.Text) >= fRouteItems.C009 Then                         'C009-條碼數量 C008-不良率 C010-不良時間
            txtRateNG.Text = Format(Val(txtISNNG.Text) / Val(txtISNCount.Text) * 100, "0.0000")
            txtRateOK.Text = Format((1 - Val(txtISNNG.Text) / Val(txtISNCount.Text)) * 100, "0.0000")
            If Val(txtRateNG.Text) > fRouteItems.C008 And intMinite > (fRouteItems.C010 * 60) Then
                clsPublic.gWorkEvt.workStation_Lock = "0"                           '鎖定
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads all four counters from the database, then recomputes the rates; fRouteItems must
    ''' already be loaded for fGetRate.
    ''' </summary>
    Private Sub fInitIsnCount()
        txtISNCur.Text = fGetIsnCurCount()
        txtISNCount.Text = fGetIsnCount()
        txtISNOK.Text = fGetIsnStateCount("OK")
        txtISNNG.Text = fGetIsnStateCount("NG")
        fGetRate()
    End Sub

    ''' <summary>
    ''' Updates the counters locally instead of querying again; Val of a blank box is 0, so blank
    ''' becomes 1. fGetRate may then set the lock, which the caller checks afterwards through
    ''' fChkStationLock.
    ''' </summary>
    Private Sub fSetIsnCountValue(ByVal blnOK As Boolean)
        txtISNCur.Text = Val(txtISNCur.Text & "") + 1
        txtISNCount.Text = Val(txtISNCount.Text & "") + 1
        If blnOK Then
            txtISNOK.Text = Val(txtISNOK.Text & "") + 1
        Else
            txtISNNG.Text = Val(txtISNNG.Text & "") + 1
        End If
        fGetRate()
    End Sub

    ''' <summary>
    ''' The parameter is overwritten with the full v_t42 query, and its original text is appended as
    ''' the tail filter. The Chinese column aliases become the headers of the detail list.
    ''' </summary>
    Private Sub fShowBarcodeItems(ByVal mFilter As String)
        mFilter = "select barcode N'條碼編號',wono N'工單編號',womodelno N'機種編號',machineno N'機台編號',(currentrouteno+' '+currentroutename) N'工藝別'," & _
            "BarcodeState N'狀態',UserName N'作業員',BarcodeTime N'過帳時間' from v_t42 " & _
        "where userid=" & clsPublic.gUserLoginInfo.UserID & " and machineid=" & clsPublic.gWorkEvt.workStation_ID & _
        " and BarcodeTime<='" & fWorkTime.workEndTime & "' " & mFilter

        Try
            Cursor = Cursors.WaitCursor

            sbInfo.Text = ""
            fSysSet.gShowFormsDataList("過帳明細信息查詢", mFilter)
        Catch ex As Exception
            sbInfo.Text = ex.Message
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Checked before every save. It requires a running countdown, the tin code and, for "H003",
    ''' the sheel and scraper. The barcode text must also equal the value stored in txtC002.Tag when
    ''' Enter was pressed, which blocks saving a barcode edited after it was checked.
    ''' </summary>
    Private Function fChkISNData() As Boolean
        sbInfo.Text = ""
        If Not TimerTin.Enabled Then
            sbInfo.Text = "請確認" & lblC005.Text & "[" & txtC005.Text.Trim & "]是否可以使用!"
            Return False
        End If

        If txtC005.Text.Trim = "" Then
            sbInfo.Text = "請確認" & lblC005.Text & "!"
            Return False
        End If

        If Me.Tag = "H003" Then
            If txtC006.Text.Trim = "" Then
                sbInfo.Text = "請確認" & lblC006.Text & "!"
                Return False
            End If

            If txtC007.Text.Trim = "" Then
                sbInfo.Text = "請確認" & lblC007.Text & "!"
                Return False
            End If
        End If

        If txtC002.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & lblC002.Text.Trim & "!"
            txtC002.Focus()
            Return False
        End If

        If txtC002.Text.Trim <> txtC002.Tag.ToString().Trim Then
            sbInfo.Text = "請確認" & lblC002.Text & "是否已變動!"
            txtC002.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Asks usp_ChkBarcodeRoute whether the barcode stored on Enter may be posted at this station
    ''' and route. Any message other than "OK" is shown and returns False.
    ''' </summary>
    Private Function fChkISN() As Boolean
        Dim objConn As New SqlClient.SqlConnection(clsPublic.gStrConn.StrCnn)
        Dim objCmd As New SqlClient.SqlCommand("usp_ChkBarcodeRoute", objConn)

        Try
            sbInfo.Text = ""
            objConn.Open()

            objCmd.CommandType = CommandType.StoredProcedure
            objCmd.Parameters.Clear()
            objCmd.Parameters.Add("@Barcode", SqlDbType.NVarChar, 50).Value = Trim(txtC002.Tag & "")
            objCmd.Parameters.Add("@MachineID", SqlDbType.Int).Value = clsPublic.gWorkEvt.workStation_ID
            objCmd.Parameters.Add("@RouteID", SqlDbType.Int).Value = clsPublic.gWorkEvt.workRoute_ID

            Dim prmMsg As SqlClient.SqlParameter = objCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            prmMsg.Direction = ParameterDirection.Output

            objCmd.ExecuteNonQuery()

            Dim strMsg As String = prmMsg.Value.ToString().Trim()
            objConn.Close()
            objConn = Nothing

            If strMsg = "OK" Then
                Return True
            Else
                fSysSet.gFormShowError(strMsg)
                Return False
            End If

        Catch ex As Exception
            fSysSet.gFormShowError(ex.Message)
            Return False
        Finally
            If objConn IsNot Nothing Then objConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Validates one NG code before txtC003_KeyDown adds it. Duplicates already in column 1 of
    ''' lstResult are rejected. A tbl023 row with c006 of 0 is accepted on any route; otherwise its
    ''' c002 must equal the current route id. On success the name goes to txtC003.Tag and the id to
    ''' lstResult.Tag, and each failure clears the input.
    ''' </summary>
    Private Function fAddNGItems() As Boolean
        Dim strSql As String = "select c001,c002,c003,c004,c006 from tbl023 where c003='" & txtC003.Text.Trim.Replace("'", "''") & "'"
        Dim dt As New DataTable

        Try
            sbInfo.Text = ""
            For i As Integer = 0 To lstResult.Items.Count - 1
                If txtC003.Text.Trim = lstResult.Items(i).SubItems(1).Text Then
                    sbInfo.Text = lblC003.Text.Trim & "[" & txtC003.Text.Trim & "]已存在!"
                    txtC003.Text = ""
                    Return False
                End If
            Next

            fSysSet.gExecuteDT(strSql, dt)

            If dt.Rows.Count = 0 Then
                sbInfo.Text = lblC003.Text.Trim & "[" & txtC003.Text.Trim & "]不存在!"
                txtC003.Text = ""
                Return False
            Else
                If Val(dt.Rows(0).Item("c006") & "") = 0 Then
                    txtC003.Tag = Trim(dt.Rows(0).Item("c004") & "")
                    lstResult.Tag = dt.Rows(0).Item("c001").ToString()
                    Return True
                Else
                    If clsPublic.gWorkEvt.workRoute_ID <> Val(dt.Rows(0).Item("c002") & "") Then
                        sbInfo.Text = lblC003.Text & "[" & txtC003.Text.Trim & "]不屬於工藝別[" & clsPublic.gWorkEvt.workRoute_No & "]!"
                        txtC003.Text = ""
                        Return False
                    End If

                    txtC003.Tag = Trim(dt.Rows(0).Item("c004") & "")
                    lstResult.Tag = dt.Rows(0).Item("c001").ToString()
                    Return True
                End If
            End If

        Catch ex As Exception
            sbInfo.Text = ex.Message
            Return False
        Finally
            dt = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Saves an OK post through usp_SaveTbl042_OK_TinSheelScraper with the barcode stored on Enter,
    ''' the station, route, user and the tin, sheel and scraper codes.
    ''' </summary>
    Private Function fSaveISNOK() As Boolean
        Dim objConn As New SqlClient.SqlConnection(clsPublic.gStrConn.StrCnn)
        Dim objCmd As New SqlClient.SqlCommand("usp_SaveTbl042_OK_TinSheelScraper", objConn)

        Try
            objConn.Open()

            objCmd.CommandType = CommandType.StoredProcedure
            objCmd.Parameters.Clear()
            objCmd.Parameters.Add("@c002", SqlDbType.NVarChar, 50).Value = Trim(txtC002.Tag & "")
            objCmd.Parameters.Add("@c003", SqlDbType.Int).Value = clsPublic.gWorkEvt.workStation_ID
            objCmd.Parameters.Add("@c004", SqlDbType.Int).Value = clsPublic.gWorkEvt.workRoute_ID
            objCmd.Parameters.Add("@c007", SqlDbType.Int).Value = clsPublic.gUserLoginInfo.UserID
            objCmd.Parameters.Add("@TinNo", SqlDbType.NVarChar, 30).Value = txtC005.Text.Trim
            objCmd.Parameters.Add("@SheelNo", SqlDbType.NVarChar, 30).Value = txtC006.Text.Trim
            objCmd.Parameters.Add("@ScraperNo", SqlDbType.NVarChar, 30).Value = txtC007.Text.Trim

            Dim prmMsg As SqlClient.SqlParameter = objCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            prmMsg.Direction = ParameterDirection.Output

            objCmd.ExecuteNonQuery()
            Dim strMsg As String = prmMsg.Value.ToString().Trim()
            objConn.Close()
            objConn = Nothing

            If strMsg = "OK" Then
                Return True
            Else
                fSysSet.gFormShowError(strMsg)
                Return False
            End If

        Catch ex As Exception
            fSysSet.gFormShowError(ex.Message)
            Return False
        Finally
            If objConn IsNot Nothing Then objConn.Close()
        End Try
    End Function

    Private Function fSaveISNNG() As Boolean
        Dim objConn As New SqlClient.SqlConnection(clsPublic.gStrConn.StrCnn)
        Dim objCmd As New SqlClient.SqlCommand("usp_SaveTbl042_NG_TinSheelScraper", objConn)

        Try
            objConn.Open()

            objCmd.CommandType = CommandType.StoredProcedure
            objCmd.Parameters.Clear()
            objCmd.Parameters.Add("@c002", SqlDbType.NVarChar, 50).Value = Trim(txtC002.Tag & "")
            objCmd.Parameters.Add("@c003", SqlDbType.Int).Value = clsPublic.gWorkEvt.workStation_ID
            objCmd.Parameters.Add("@c004", SqlDbType.Int).Value = clsPublic.gWorkEvt.workRoute_ID
            objCmd.Parameters.Add("@c007", SqlDbType.Int).Value = clsPublic.gUserLoginInfo.UserID
            objCmd.Parameters.Add("@TinNo", SqlDbType.NVarChar, 30).Value = txtC005.Text.Trim
            objCmd.Parameters.Add("@SheelNo", SqlDbType.NVarChar, 30).Value = txtC006.Text.Trim
            objCmd.Parameters.Add("@ScraperNo", SqlDbType.NVarChar, 30).Value = txtC007.Text.Trim

            Dim prmC001 As SqlClient.SqlParameter = objCmd.Parameters.Add("@C001_ERR_ID", SqlDbType.Int)
            prmC001.Direction = ParameterDirection.Output

            Dim prmMsg As SqlClient.SqlParameter = objCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            prmMsg.Direction = ParameterDirection.Output

            objCmd.ExecuteNonQuery()
            Dim intC001 As Integer = Val(prmC001.Value & "")
            Dim strMsg As String = prmMsg.Value.ToString().Trim()
            objConn.Close()
            objConn = Nothing

            If strMsg = "OK" Then
                Return fSaveISNNGItems(intC001)
            Else
                fSysSet.gFormShowError(strMsg)
                Return False
            End If

        Catch ex As Exception
            fSysSet.gFormShowError(ex.Message)
            Return False
        Finally
            If objConn IsNot Nothing Then objConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Inserts one tbl044 row per lstResult item, linking the header id to each NG id. The
    ''' command's first text is only a starting value and is replaced before each execute. The
    ''' connection is closed and disposed in every case.
    ''' </summary>
    Private Function fSaveISNNGItems(ByVal mC001 As Integer) As Boolean
        Dim objConn As New SqlClient.SqlConnection(clsPublic.gStrConn.StrCnn)
        Dim objCmd As New SqlClient.SqlCommand("select top 1 c001 from tbl044", objConn)

        Try
            objConn.Open()

            For i As Integer = 0 To lstResult.Items.Count - 1
                With lstResult
                    ' SubItems(3) is the NG id column added in txtC003_KeyDown; column 0 is the
                    ' row number, 1 the code and 2 the name.
                    objCmd.CommandText = "insert into tbl044(c002,c003) values(" & mC001 & "," & Val(.Items(i).SubItems(3).Text & "") & ")"
                    objCmd.ExecuteNonQuery()
                End With
            Next
            Return True
        Catch ex As Exception
            fSysSet.gFormShowError(ex.Message)
            Return False
        Finally
            objConn.Close()
            objConn.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Only the "H003" variant uses sheel and scraper inputs; other variants keep them disabled
    ''' whatever is passed.
    ''' </summary>
    Private Sub fSetTinEbl(ByVal bln As Boolean)
        txtC005.Enabled = bln
        If Me.Tag = "H003" Then
            txtC006.Enabled = bln
            txtC007.Enabled = bln
        Else
            txtC006.Enabled = False
            txtC007.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Enables or disables barcode entry and the four detail buttons together; used to freeze the
    ''' form when the station locks.
    ''' </summary>
    Private Sub fSetItemEbl(ByVal bln As Boolean)
        txtC002.Enabled = bln
        btnFindCount.Enabled = bln
        btnFindCur.Enabled = bln
        btnFindNG.Enabled = bln
        btnFindOK.Enabled = bln
    End Sub
#End Region

#Region "按鈕事件"

    ''' <summary>
    ''' After base setup, every posting control starts disabled and tin state is reset, so a tin
    ''' must be opened again before anything can be posted.
    ''' </summary>
    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()
        btnOK.Enabled = False
        btnNG.Enabled = False
        txtC002.Enabled = False
        txtC003.Enabled = False
        btnSave.Enabled = False

        fInitTin()
    End Sub

    ''' <summary>
    ''' Clears the current barcode, NG list and every counter and rate; the tin fields are handled
    ''' separately by fInitTin.
    ''' </summary>
    Protected Overrides Sub fBaseClearItems()
        txtC002.Text = ""
        lblC002Old.Text = ""
        lblC002State.Text = ""
        txtC003.Text = ""
        lstResult.Items.Clear()
        txtISNCur.Text = ""
        txtISNCount.Text = ""
        txtISNOK.Text = ""
        txtISNNG.Text = ""
        txtRateNG.Text = ""
        txtRateOK.Text = ""
    End Sub

    ''' <summary>
    ''' Stops the countdown and clears the tin fields, leaving them disabled until route items load.
    ''' </summary>
    Private Sub fInitTin()
        TimerTin.Enabled = False
        lblOpenTime.Text = "剩余时间"
        txtC005.Text = ""
        fSetTinEbl(False)
        fClearTin()
    End Sub

    Private Sub fClearTin()
        txtC006.Text = ""
        txtC007.Text = ""
        txtC005OpenTime.Text = ""
        btnOpen.Enabled = False
    End Sub

    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        '禁用tlAddNew按鈕
        Me.tlAddNew.Enabled = False
    End Sub

    ''' <summary>
    ''' Order matters: work time and route must load before fChkRoute, route items before the counts
    ''' because fGetRate reads fRouteItems, and the lock check last because fInitIsnCount may set
    ''' the lock.
    ''' </summary>
    Protected Overrides Sub tlRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)

        fLoadWorkTime()
        fLoadLocalRoute()

        If fChkRoute() Then
            fLoadRouteItems()
            fInitIsnCount()
            If fChkStationLock() Then
                fSetItemEbl(False)
                fSetTinEbl(False)
            End If
        Else
            fSetItemEbl(False)
            fSetTinEbl(False)
        End If
    End Sub

    Protected Overrides Sub tlExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each detail button disables itself while the query runs so a second click cannot start
    ''' another. This one filters from the form's login time.
    ''' </summary>
    Private Sub btnFindCur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindCur.Click
        btnFindCur.Enabled = False
        fShowBarcodeItems(" and BarcodeTime>='" & fWorkTime.formLoginInTime & "'")
        btnFindCur.Enabled = True
    End Sub

    Private Sub btnFindCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindCount.Click
        btnFindCount.Enabled = False
        fShowBarcodeItems(" and BarcodeTime>='" & fWorkTime.workBeginTime & "'")
        btnFindCount.Enabled = True
    End Sub

    Private Sub btnFindOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindOK.Click
        btnFindOK.Enabled = False
        fShowBarcodeItems(" and BarcodeTime>='" & fWorkTime.workBeginTime & "' and BarcodeState='OK'")
        btnFindOK.Enabled = True
    End Sub

    Private Sub btnFindNG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindNG.Click
        btnFindNG.Enabled = False
        fShowBarcodeItems(" and BarcodeTime>='" & fWorkTime.workBeginTime & "' and BarcodeState='NG'")
        btnFindNG.Enabled = True
    End Sub

    ''' <summary>
    ''' One Enter handler for all five input boxes. sender is late bound; it highlights the box and
    ''' selects all its text, ignoring any failure.
    ''' </summary>
    Private Sub txtC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Enter, txtC003.Enter, txtC005.Enter, txtC006.Enter, txtC007.Enter
        sender.backcolor = clsPublic.gColor.GotColor
        Try
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.ToString.Length
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' On Enter the trimmed barcode is stored in Tag for fChkISNData and the saves. When route item
    ''' C007 is "0", the barcode is posted as OK at once, skipping fChkISN; otherwise fChkISN must
    ''' pass before OK and NG are enabled.
    ''' </summary>
    Private Sub txtC002_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC002.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If txtC002.Text.Trim = "" Then
                    Exit Sub
                End If

                txtC002.Tag = (txtC002.Text.Trim)

                If fRouteItems.C007 = "0" Then
                    btnOK_Click(sender, e)
                    txtC002.SelectionStart = 0
                    txtC002.SelectionLength = txtC002.Text.Length
                Else
                    '檢查是否已過!
                    If fChkISN() Then
                        btnOK.Enabled = True
                        btnNG.Enabled = True
                        btnOK.Focus()
                    Else
                        btnOK.Enabled = False
                        btnNG.Enabled = False
                        txtC003.Enabled = False
                        btnSave.Enabled = False
                        txtC002.SelectionStart = 0
                        txtC002.SelectionLength = txtC002.Text.Length
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' On Enter, an NG code accepted by fAddNGItems becomes a new lstResult row, and the input
    ''' clears for the next code.
    ''' </summary>
    Private Sub txtC003_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC003.KeyDown
        Dim intC As Integer = 0

        Select Case e.KeyCode
            Case Keys.Enter
                If Trim(txtC003.Text.Trim) = "" Then
                    Exit Sub
                End If

                If fAddNGItems() Then
                    With lstResult
                        intC = .Items.Count
                        ' Row numbers are 1-based, so with two rows the new one reads "3"; 2 is
                        ' the image index.
                        .Items.Add((intC + 1).ToString(), 2)
                        .Items(intC).SubItems.Add(txtC003.Text)
                        .Items(intC).SubItems.Add(Trim(txtC003.Tag & ""))       'NG名稱
                        .Items(intC).SubItems.Add(Val(Me.lstResult.Tag))  'NG ID
                    End With
                    txtC003.Text = ""
                End If
        End Select

    End Sub

    ''' <summary>
    ''' When the tin check passes, btnOpen is enabled even if fChkTinCode already resumed the
    ''' countdown. "H003" then moves the focus to the sheel code; other variants go to btnOpen.
    ''' </summary>
    Private Sub txtC005_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC005.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If txtC005.Text.Trim = "" Then
                    Exit Sub
                End If

                If fChkTinCode() Then
                    btnOpen.Enabled = True
                    If Me.Tag = "H003" Then
                        txtC006.Enabled = True
                        txtC007.Enabled = True
                        txtC006.Focus()
                    Else
                        btnOpen.Focus()
                    End If
                Else
                    txtC005.SelectionStart = 0
                    txtC005.SelectionLength = txtC005.Text.Length
                End If
        End Select
    End Sub

    ''' <summary>
    ''' A valid sheel code moves the focus to the scraper; an invalid one is selected for retyping.
    ''' </summary>
    Private Sub txtC006_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC006.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If txtC006.Text.Trim = "" Then
                    Exit Sub
                End If

                If fChkSheel() Then
                    txtC007.Focus()
                Else
                    txtC006.SelectionStart = 0
                    txtC006.SelectionLength = txtC006.Text.Length
                End If
        End Select
    End Sub

    ''' <summary>
    ''' A valid scraper code moves the focus to btnOpen.
    ''' </summary>
    Private Sub txtC007_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC007.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If txtC007.Text.Trim = "" Then
                    Exit Sub
                End If

                If fChkScraper() Then
                    btnOpen.Focus()
                Else
                    txtC007.SelectionStart = 0
                    txtC007.SelectionLength = txtC007.Text.Length
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Shared Leave handler that restores the normal back color set aside by the Enter handler.
    ''' </summary>
    Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Leave, txtC003.Leave, txtC005.Leave, txtC006.Leave, txtC007.Leave
        sender.backcolor = clsPublic.gColor.LostColor
    End Sub

    ''' <summary>
    ''' Posts the barcode as OK. On success it shows the last barcode and state, bumps the counters,
    ''' then checks the lock the rate update may have set. On failure it clears the NG list and
    ''' returns to the barcode; both paths disable OK and NG until the next Enter.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            If Not fChkISNData() Then
                Exit Sub
            End If

            If fSaveISNOK() Then
                txtC003.Text = ""
                lstResult.Items.Clear()

                lblC002Old.Text = txtC002.Tag.ToString().Trim()
                lblC002State.Text = "OK"
                fSetIsnCountValue(True)
                txtC002.Focus()
                btnOK.Enabled = False
                btnNG.Enabled = False

                If fChkStationLock() Then
                    fSetItemEbl(False)
                End If
            Else
                txtC003.Text = ""
                lstResult.Items.Clear()
                txtC002.Focus()
                btnOK.Enabled = False
                btnNG.Enabled = False
            End If

        Catch ex As Exception
            fSysSet.gFormShowError(ex.Message.ToString().Trim)
        End Try
    End Sub

    ''' <summary>
    ''' Saves nothing; it only opens NG entry. The NG codes are stored when btnSave is pressed.
    ''' </summary>
    Private Sub btnNG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNG.Click
        Try
            If Not fChkISNData() Then
                Exit Sub
            End If

            txtC003.Text = ""
            lstResult.Items.Clear()
            txtC003.Enabled = True
            btnSave.Enabled = True
            txtC003.Focus()
        Catch ex As Exception
            fSysSet.gFormShowError(ex.Message.ToString().Trim)
        End Try
    End Sub

    ''' <summary>
    ''' Saves an NG post, and at least one NG code is required. Success updates the display,
    ''' counters and lock check like btnOK; every path that reaches the end disables NG entry and
    ''' the OK and NG buttons.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            sbInfo.Text = ""
            If Not fChkISNData() Then
                Exit Sub
            End If

            If lstResult.Items.Count = 0 Then
                sbInfo.Text = "不良內容不能為空!"
                Exit Sub
            End If

            If fSaveISNNG() Then
                lblC002Old.Text = txtC002.Tag.ToString().Trim()
                lblC002State.Text = "NG"
                fSetIsnCountValue(False)
                txtC002.Focus()
                If fChkStationLock() Then
                    fSetItemEbl(False)
                End If
            Else
                txtC003.Text = ""
                lstResult.Items.Clear()
                txtC002.Focus()
            End If

            txtC003.Enabled = False
            btnSave.Enabled = False
            btnOK.Enabled = False
            btnNG.Enabled = False
        Catch ex As Exception
            sbInfo.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Ticks show the time left until the end in lblOpenTime.Tag; an empty end stops the timer
    ''' without a check.
    ''' </summary>
    Private Sub TimerTin_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerTin.Tick
        If Me.lblOpenTime.Tag.ToString.Trim = "" Then
            '不檢查
            TimerTin.Enabled = False
            Exit Sub
        End If

        ' Positive while the end lies ahead. For example 3725 seconds gives 1 hour, (3725-3600)\60
        ' = 2 minutes and 5 seconds, shown as "01:02:05".
        Dim dbSecond As Integer = DateDiff(DateInterval.Second, Date.Now(), CDate(Me.lblOpenTime.Tag))
        Dim dbHour As Double = dbSecond \ 3600
        Dim dbMin As Double = (dbSecond - dbHour * 3600) \ 60
        Dim dbSec As Double = dbSecond - dbHour * 3600 - dbMin * 60
        Me.lblOpenTime.Text = Format(dbHour, "00") & ":" & Format(dbMin, "00") & ":" & Format(dbSec, "00")
        ' The first tick at or past the end stops the timer and shows 0 on the label. Because
        ' fChkISNData requires TimerTin to be running, this also blocks posting barcodes with
        ' this jar.
        If dbSecond <= 0 Then                  '倒計時為0,關閉定時器
            TimerTin.Enabled = False
            Me.lblOpenTime.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Opens the tin after validating the inputs. The countdown starts only if fChkTinCode has not
    ''' already resumed it. Barcode entry is then enabled and the tin fields locked, so the tin
    ''' cannot change mid-session without a refresh.
    ''' </summary>
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        If Not fChkTinSheelScraperValues() Then
            Exit Sub
        End If

        If fTinOpen() Then
            If Not TimerTin.Enabled Then
                txtC005OpenTime.Text = txtC005OpenTime.Tag
                TimerTin.Enabled = True                             '開始計時
            End If

            txtC002.Enabled = True
            txtC002.Focus()

            fSetTinEbl(False)
            btnOpen.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The server time is recorded first because fGetIsnCurCount returns "" until formLoginInTime
    ''' is set. The detail buttons are then placed by their count boxes.
    ''' </summary>
    Private Sub H002_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fWorkTime.formLoginInTime = fSysSet.gGetServerDateTime()

        txtISNCur.Text = fGetIsnCurCount()

        fSysSet.gSetFindButtonSizeLocation(txtISNCur, btnFindCur)
        fSysSet.gSetFindButtonSizeLocation(txtISNCount, btnFindCount)
        fSysSet.gSetFindButtonSizeLocation(txtISNOK, btnFindOK)
        fSysSet.gSetFindButtonSizeLocation(txtISNNG, btnFindNG)
    End Sub

#End Region

End Class
