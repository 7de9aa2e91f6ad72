' Records pass/fail results for barcodes scanned at one work station and keeps running counts and
' rates for the current user. A refresh loads the shift window and resolves the form's posting
' route from v_t05 by the form's Tag. It then checks that route against the session route and the
' station's lock flag in tbl031, and loads route parameters and counts from tbl042. Pressing Enter
' in txtC002 either posts OK at once or checks the barcode through a stored procedure and enables
' OK/NG; an NG post first collects defect codes in lstResult, which are saved to tbl044 with the
' NG record. After each save the counters are bumped locally and the NG rate is recomputed, which
' may set the shared lock flag in gWorkEvt, write a lock record and disable input.
Imports sysPublic
Imports sysPublic.clsPublic
Imports System.Data.SqlClient

Public Class H001
    Inherits frmBaseForm

    ''' <summary>
    ''' Shared helper used for every query, error dialog, detail list and the server clock.
    ''' </summary>
    Private fSysSet As New clsPublic
    ''' <summary>
    ''' Shift begin/end come from fLoadWorkTime and formLoginInTime from H001_Load. Every count
    ''' query and detail list puts these strings into its SQL date filters.
    ''' </summary>
    Private fWorkTime As clsPublic.WorkTime
    ''' <summary>
    ''' Route parameters from gLoadRouteItems. C007 = "0" makes a scan post OK directly, C008 is the
    ''' NG-rate limit in percent, C009 is the minimum total before rates are computed, and C010 is
    ''' multiplied by 60 to compare with minutes since unlock.
    ''' </summary>
    Private fRouteItems As clsPublic.RouteItems

    ''' <summary>
    ''' Returns True when the shared lock flag is "0", meaning locked. It then writes a lock record
    ''' and shows the error only if that write answered "OK", but it returns True either way.
    ''' Callers disable input on True.
    ''' </summary>
    Private Function fChkStationLock() As Boolean
        If gWorkEvt.workStation_Lock = "0" Then
            If fSaveLockStation() = True Then
                fSysSet.gFormShowError("當前工作站已被鎖定,請解鎖後使用!")
            End If
            Return True
        End If
        Return False
    End Function
    Private Function fSaveLockStation() As Boolean
        ' usp_InsertTbl022 receives the station, the user and workCmpName. Its output @RETURN is
        ' shown in sbInfo, and success means that text is exactly "OK".
        Dim objcnn As New SqlConnection(gStrConn.StrCnn)
        Dim objcmd As New SqlCommand("usp_InsertTbl022", objcnn)
        Try
            sbInfo.Text = ""
            objcnn.Open()
            objcmd.CommandType = CommandType.StoredProcedure
            objcmd.Parameters.Clear()
            objcmd.Parameters.Add("@c002", SqlDbType.Int).Value = gWorkEvt.workStation_ID
            objcmd.Parameters.Add("@c003", SqlDbType.Int).Value = gUserLoginInfo.UserID
            objcmd.Parameters.Add("@c007", SqlDbType.NVarChar, 50).Value = gWorkEvt.workCmpName
            Dim prmRtn As SqlParameter = objcmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            prmRtn.Direction = ParameterDirection.Output

            objcmd.ExecuteNonQuery()
            sbInfo.Text = prmRtn.Value.ToString.Trim
            ' Setting objcnn to Nothing after Close keeps the Catch block from closing it again if
            ' a later line throws.
            objcnn.Close() : objcnn = Nothing
            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            If objcnn IsNot Nothing Then objcnn.Close()
            sbInfo.Text = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The unlock time is c006 of the newest tbl022 row (highest c001) for this station with a
    ''' non-empty c006. With no such row it falls back to five days ago, i.e. 7200 minutes, which
    ''' passes fGetRate's elapsed test whenever C010 is below 120.
    ''' </summary>
    Private Sub fGetStationUnLockTime()
        Dim strFilter As String = "select top 1 c006 from tbl022 where c002=" & gWorkEvt.workStation_ID & " and isnull(c006,'')<>'' order by c001 desc"
        Dim dtbl As New DataTable
        Try
            fSysSet.gExecuteDT(strFilter, dtbl)
            If dtbl.Rows.Count > 0 Then
                gWorkEvt.workStation_UnLockTime = Trim(dtbl.Rows(0).Item("c006") & "")
            Else
                gWorkEvt.workStation_UnLockTime = Format(DateAdd(DateInterval.Day, -5, Now), "yyyy-MM-dd HH:mm:ss")
            End If
        Catch ex As Exception
            ' Rethrown, so fChkRoute's handler puts the message in sbInfo and returns False.
            Throw
        Finally
            dtbl = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Finds this form's posting route in v_t05 by the form's Tag. sbNote.Tag gets the numeric
    ''' route id (0 when null) and sbNote.Text gets number and name joined by a space. With no row
    ''' or an error, sbNote keeps its earlier values, including the "Note" text that fChkRoute
    ''' treats as unset.
    ''' </summary>
    Private Sub fLoadLocalRoute()
        Dim strFilter As String = "select top 1 isnull(c010,0) c010,(isnull(c010_no,'')+' '+isnull(c010_name,'')) c010_no from v_t05 where c003='" & Me.Tag.ToString.Trim & "'"
        Dim dtbl As New DataTable
        Try
            fSysSet.gExecuteDT(strFilter, dtbl)
            If dtbl.Rows.Count <> 0 Then
                sbNote.Tag = Val(dtbl.Rows(0).Item("c010"))
                sbNote.Text = dtbl.Rows(0).Item("c010_no").ToString.Trim
            End If
        Catch ex As Exception
        Finally
            dtbl = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Calls gLoadWorkTime twice, once for each bound.
    ''' </summary>
    Private Sub fLoadWorkTime()
        fWorkTime.workBeginTime = fSysSet.gLoadWorkTime.workBeginTime
        fWorkTime.workEndTime = fSysSet.gLoadWorkTime.workEndTime
    End Sub
    ''' <summary>
    ''' The checks run in order: session route set, form route loaded, both texts equal after
    ''' trimming, station row present in tbl031, and station not locked. Only when all pass is the
    ''' unlock time loaded and True returned.
    ''' </summary>
    Private Function fChkRoute() As Boolean
        If gWorkEvt.workRoute_No.Trim = "" Then
            fSysSet.gFormShowError("請在環境參數維護中設置當前作業工藝別!")
            Return False
        End If
        If sbNote.Text.Trim = "Note" Then
            fSysSet.gFormShowError("請設置當前表單的過賬工藝別!")
            Return False
        ElseIf gWorkEvt.workRoute_No.Trim <> sbNote.Text.Trim Then
            fSysSet.gFormShowError("作業工藝別與過賬工藝別不符!")
            Return False
        End If
        ' isnull maps a missing c006 to "1", so a null flag counts as unlocked.
        Dim strFilter As String = "select isnull(c006,'1') c006 from tbl031 where c001=" & gWorkEvt.workStation_ID
        Dim dtbl As New DataTable
        Try
            sbInfo.Text = ""
            fSysSet.gExecuteDT(strFilter, dtbl)
            If dtbl.Rows.Count = 0 Then
                fSysSet.gFormShowError("請確認當前工做站資料是否存在!")
                Return False
            End If
            ' Stored globally because fGetRate and fChkStationLock read this flag later.
            gWorkEvt.workStation_Lock = dtbl.Rows(0).Item("c006").ToString.Trim
            If gWorkEvt.workStation_Lock = "0" Then
                fSysSet.gFormShowError("當前工作站已被鎖定，請解鎖後使用!")
                Return False
            End If
            ' Must follow the lock check: fGetRate parses the unlock time only when the flag is
            ' not "0".
            fGetStationUnLockTime()
            Return True
        Catch ex As Exception
            sbInfo.Text = ex.Message
            Return False
        Finally
            dtbl = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Loads route parameters by the id in sbNote.Tag, where an empty Tag gives Val 0. Scanning and
    ''' the find buttons are enabled only if the load does not throw.
    ''' </summary>
    Private Sub fLoadRouteItems()
        Try
            sbInfo.Text = ""
            fRouteItems = fSysSet.gLoadRouteItems(Val(sbNote.Tag & ""))
            fSetItemEbl(True)
        Catch ex As Exception
            sbInfo.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Counts this user's tbl042 rows at this station whose c008 falls in the shift window. A zero
    ''' count, no row or any error all return "", so the box shows blank and later Val reads it as
    ''' 0.
    ''' </summary>
    Private Function fGetIsnCount() As String
        Dim strFilter As String = "select count(c001) isncount from tbl042 where c007=" & gUserLoginInfo.UserID & " and c003=" & gWorkEvt.workStation_ID & _
                                    " and c008>='" & fWorkTime.workBeginTime & "' and c008<='" & fWorkTime.workEndTime & "'"
        Dim dtbl As New DataTable
        Try
            fSysSet.gExecuteDT(strFilter, dtbl)
            If dtbl.Rows.Count = 0 Then
                Return ""
            Else
                Return IIf(Val(dtbl.Rows(0).Item("isncount") & "") = 0, "", Trim(dtbl.Rows(0).Item("isncount") & ""))
            End If
        Catch ex As Exception
            Return ""
        Finally
            dtbl = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Like fGetIsnCount, but the window starts at the time the form opened.
    ''' </summary>
    Private Function fGetIsnCurCount() As String
        Dim strFilter As String = "select count(c001) isncount from tbl042 where c007=" & gUserLoginInfo.UserID & " and c003=" & gWorkEvt.workStation_ID & _
                                    " and c008>='" & fWorkTime.formLoginInTime & "' and c008<='" & fWorkTime.workEndTime & "'"
        Dim dtbl As New DataTable
        Try
            ' Returns "" before H001_Load has stored the open time, without running the query.
            If Trim(fWorkTime.formLoginInTime & "") = "" Then
                Return ""
            End If
            fSysSet.gExecuteDT(strFilter, dtbl)
            If dtbl.Rows.Count = 0 Then
                Return ""
            Else
                Return IIf(Val(dtbl.Rows(0).Item("isncount") & "") = 0, "", Trim(dtbl.Rows(0).Item("isncount") & ""))
            End If
        Catch ex As Exception
            Return ""
        Finally
            dtbl = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Same shift-window count, further limited to c006 equal to mState ("OK" or "NG").
    ''' </summary>
    Private Function fGetIsnStateCount(ByVal mState As String) As String
        Dim strFilter As String = "select count(c001) isncount from tbl042" & _
                                  " where c007=" & gUserLoginInfo.UserID & " and c003=" & gWorkEvt.workStation_ID & _
                                    " and c008>='" & fWorkTime.workBeginTime & "' and c008<='" & fWorkTime.workEndTime & _
                                    "' and c006='" & mState & "'"

        Dim dtbl As New DataTable
        Try
            fSysSet.gExecuteDT(strFilter, dtbl)
            If dtbl.Rows.Count = 0 Then
                Return ""
            Else
                Return IIf(Val(dtbl.Rows(0).Item("isncount") & "") = 0, "", Trim(dtbl.Rows(0).Item("isncount") & ""))
            End If
        Catch ex As Exception
            Return ""
        Finally
            dtbl = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Rates are computed only once the total reaches C009. For example, 200 total and 3 NG give
    ''' 1.5000 NG and 98.5000 OK. The station flag is set to "0" in memory only when the NG rate
    ''' exceeds C008 and more than C010*60 minutes have passed since unlock.
    ''' </summary>
    Private Sub fGetRate()
        Dim diffTime As Double = 0
        If gWorkEvt.workStation_Lock <> "0" Then
            ' Parses the stored string into a DateTime and throws if it is not a valid date.
            Dim unLockTime As DateTime = CType(gWorkEvt.workStation_UnLockTime, DateTime)
            diffTime = DateDiff(DateInterval.Minute, unLockTime, Now)
        End If
        If Val(txtISNCount.Text) >= fRouteItems.C009 Then
            txtRateNG.Text = Format(Val(txtISNNG.Text) / Val(txtISNCount.Text) * 100, "0.0000")
            txtRateOK.Text = Format((1 - Val(txtISNNG.Text) / Val(txtISNCount.Text)) * 100, "0.0000")
            ' Compares the formatted value, so the rate is rounded to four decimals before the
            ' test.
            If Val(txtRateNG.Text) > fRouteItems.C008 And diffTime > fRouteItems.C010 * 60 Then
                gWorkEvt.workStation_Lock = "0"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads all four counters from the database, then recomputes the rates from them.
    ''' </summary>
    Private Sub fInitIsnCount()
        txtISNCur.Text = fGetIsnCurCount()
        txtISNCount.Text = fGetIsnCount()
        txtISNOK.Text = fGetIsnStateCount("OK")
        txtISNNG.Text = fGetIsnStateCount("NG")
        fGetRate()
    End Sub
    ''' <summary>
    ''' Bumps the boxes locally instead of requerying, and a blank box counts as 0. For example, ""
    ''' becomes 1 and "41" becomes 42.
    ''' </summary>
    Private Sub fSetIsnCountValue(ByVal blnOK As Boolean)
        txtISNCur.Text = Val(Me.txtISNCur.Text & "") + 1
        txtISNCount.Text = Val(txtISNCount.Text & "") + 1
        If blnOK = True Then
            txtISNOK.Text = Val(txtISNOK.Text & "") + 1
        Else
            txtISNNG.Text = Val(txtISNNG.Text & "") + 1
        End If
        fGetRate()
    End Sub
    ''' <summary>
    ''' Builds a v_t42 query with display captions, limited to this user, this station and rows up
    ''' to shift end. The caller's mFilter adds the lower time bound and an optional state, and the
    ''' result is shown in a list window.
    ''' </summary>
    Private Sub fShowBarcodeItems(ByVal mFilter As String)
        mFilter = "select barcode N'條碼編號',wono N'工單編號',womodelno N'機種編號',machineno N'機台編號',(currentrouteno+' '+currentroutename) N'工藝別',BarcodeState N'狀態',UserName N'作業員',BarcodeTime N'過帳時間' from v_t42 where userid=" & _
                        gUserLoginInfo.UserID & " and machineid=" & gWorkEvt.workStation_ID & _
                        " and BarcodeTime<='" & fWorkTime.workEndTime & "' " & mFilter
        Try
            Me.Cursor = Cursors.WaitCursor
            sbInfo.Text = ""
            fSysSet.gShowFormsDataList("過帳明細信息查詢", mFilter)
        Catch ex As Exception
            sbInfo.Text = ex.Message
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Requires a non-empty barcode equal to txtC002.Tag, which is set only on Enter. Text edited
    ''' after confirmation is rejected until Enter is pressed again.
    ''' </summary>
    Private Function fChkISNData() As Boolean
        sbInfo.Text = ""
        If txtC002.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & lblC002.Text.Trim & "!"
            txtC002.Focus()
            Return False
        End If
        If txtC002.Text.Trim <> txtC002.Tag.ToString.Trim Then
            sbInfo.Text = "請確認" & lblC002.Text & "是否已變動!"
            txtC002.Focus()
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' usp_ChkBarcodeRoute checks the confirmed barcode against the station and session route. "OK"
    ''' passes, and any other returned text is shown as the error.
    ''' </summary>
    Private Function fChkISN() As Boolean
        Dim objcnn As New SqlConnection(gStrConn.StrCnn)
        Dim objcmd As New SqlCommand("usp_ChkBarcodeRoute", objcnn)
        Try
            sbInfo.Text = ""
            objcnn.Open()
            objcmd.CommandType = CommandType.StoredProcedure
            objcmd.Parameters.Clear()
            objcmd.Parameters.Add("@Barcode", SqlDbType.NVarChar, 50).Value = Trim(txtC002.Tag & "")
            objcmd.Parameters.Add("@MachineID", SqlDbType.Int).Value = gWorkEvt.workStation_ID
            objcmd.Parameters.Add("@RouteID", SqlDbType.Int).Value = gWorkEvt.workRoute_ID
            Dim prmRtn As SqlParameter = objcmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            prmRtn.Direction = ParameterDirection.Output
            objcmd.ExecuteNonQuery()
            Dim strRtn As String = prmRtn.Value.ToString.Trim
            objcnn.Close() : objcnn = Nothing
            If strRtn = "OK" Then
                Return True
            Else
                fSysSet.gFormShowError(strRtn)
                Return False
            End If
        Catch ex As Exception
            If objcnn IsNot Nothing Then objcnn.Close()
            fSysSet.gFormShowError(ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Rejects a code already in column 1 of lstResult, then looks it up in tbl023 by c003 with
    ''' quotes doubled. A row with c006 = 0 is accepted for any route; otherwise its c002 must equal
    ''' the session route id. On success c004 is left in txtC003.Tag and c001 in lstResult.Tag for
    ''' txtC003_KeyDown to add a row; each failure clears the input.
    ''' </summary>
    Private Function fAddNGItems() As Boolean
        Dim strFilter As String = "select c001,c002,c003,c004,c006 from tbl023 where c003='" & Me.txtC003.Text.Trim.Replace("'", "''") & "'"
        Dim dtbl As New DataTable
        Try

            sbInfo.Text = ""
            For i = 0 To lstResult.Items.Count - 1
                If txtC003.Text.Trim = lstResult.Items(i).SubItems(1).Text Then
                    sbInfo.Text = lblC003.Text.Trim & "[" & txtC003.Text.Trim & "]已存在!"
                    Me.txtC003.Text = ""
                    Return False
                End If
            Next
            fSysSet.gExecuteDT(strFilter, dtbl)
            If dtbl.Rows.Count = 0 Then
                sbInfo.Text = lblC003.Text.Trim & "[" & txtC003.Text.Trim & "]不存在!"
                Me.txtC003.Text = ""
                Return False
            End If
            If Val(dtbl.Rows(0).Item("c006") & "") = 0 Then
                txtC003.Tag = Trim(dtbl.Rows(0).Item("c004") & "")
                lstResult.Tag = dtbl.Rows(0).Item("c001").ToString
                Return True
            Else
                If gWorkEvt.workRoute_ID <> Val(dtbl.Rows(0).Item("c002") & "") Then
                    sbInfo.Text = lblC003.Text & "[" & txtC003.Text.Trim & "]不屬於工藝別[" & gWorkEvt.workRoute_No & "]!"
                    Me.txtC003.Text = ""
                    Return False
                End If
                txtC003.Tag = Trim(dtbl.Rows(0).Item("c004") & "")
                lstResult.Tag = dtbl.Rows(0).Item("c001").ToString
                Return True
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Saves the OK record through usp_SaveTbl042_OK for the confirmed barcode, and shows any
    ''' non-"OK" reply as an error.
    ''' </summary>
    Private Function fSaveISNOK() As Boolean
        Dim objcnn As New SqlConnection(gStrConn.StrCnn)
        Dim objcmd As New SqlCommand("usp_SaveTbl042_OK", objcnn)
        Try

            objcnn.Open()
            objcmd.CommandType = CommandType.StoredProcedure
            objcmd.Parameters.Clear()
            objcmd.Parameters.Add("@c002", SqlDbType.NVarChar, 50).Value = Trim(txtC002.Tag & "")
            objcmd.Parameters.Add("@c003", SqlDbType.Int).Value = gWorkEvt.workStation_ID
            objcmd.Parameters.Add("@c004", SqlDbType.Int).Value = gWorkEvt.workRoute_ID
            objcmd.Parameters.Add("@c007", SqlDbType.Int).Value = gUserLoginInfo.UserID
            Dim prmRtn As SqlParameter = objcmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            prmRtn.Direction = ParameterDirection.Output
            objcmd.ExecuteNonQuery()
            Dim strRtn As String = prmRtn.Value.ToString.Trim
            objcnn.Close() : objcnn = Nothing
            If strRtn = "OK" Then
                Return True
            Else
                fSysSet.gFormShowError(strRtn)
                Return False
            End If
        Catch ex As Exception
            If objcnn IsNot Nothing Then objcnn.Close()
            fSysSet.gFormShowError(ex.Message)
            Return False
        End Try
    End Function
    Private Function fSaveISNNG() As Boolean
        Dim objcnn As New SqlConnection(gStrConn.StrCnn)
        Dim objcmd As New SqlCommand("usp_SaveTbl042_NG", objcnn)
        Try
            objcnn.Open()
            objcmd.CommandType = CommandType.StoredProcedure
            objcmd.Parameters.Clear()

            objcmd.Parameters.Add("@c002", SqlDbType.NVarChar, 50).Value = Trim(txtC002.Tag & "")
            objcmd.Parameters.Add("@c003", SqlDbType.Int).Value = gWorkEvt.workStation_ID
            objcmd.Parameters.Add("@c004", SqlDbType.Int).Value = gWorkEvt.workRoute_ID
            objcmd.Parameters.Add("@c007", SqlDbType.Int).Value = gUserLoginInfo.UserID

            Dim prmErrID As SqlParameter = objcmd.Parameters.Add("@C001_ERR_ID", SqlDbType.Int)
            prmErrID.Direction = ParameterDirection.Output

            Dim prmRtn As SqlParameter = objcmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            prmRtn.Direction = ParameterDirection.Output

            objcmd.ExecuteNonQuery()
            ' A null output gives Val("") = 0.
            Dim intC001 As Integer = Val(prmErrID.Value & "")
            Dim strRtn As String = prmRtn.Value.ToString.Trim

            objcnn.Close() : objcnn = Nothing
            If strRtn = "OK" Then
                Return fSaveISNNGItems(intC001)
            Else
                fSysSet.gFormShowError(strRtn)
                Return False
            End If
        Catch ex As Exception
            If objcnn IsNot Nothing Then objcnn.Close()
            fSysSet.gFormShowError(ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Writes one tbl044 row per list item, pairing the NG record id with the tbl023 id held in
    ''' subitem 3. The select text set at construction is replaced before every execution, and the
    ''' connection is closed in Finally.
    ''' </summary>
    Private Function fSaveISNNGItems(ByVal mC001 As Integer) As Boolean
        Dim objcnn As New SqlConnection(gStrConn.StrCnn)
        Dim objcmd As New SqlCommand("select top 1 c001 from tbl044", objcnn)
        Try
            objcnn.Open()
            For i = 0 To lstResult.Items.Count - 1
                With lstResult
                    ' For record id 57 and subitem "12", the statement becomes insert into
                    ' tbl044(c002,c003) values(57,12).
                    objcmd.CommandText = "insert into tbl044(c002,c003) values(" & mC001 & "," & Val(.Items(i).SubItems(3).Text & "") & ")"
                    objcmd.ExecuteNonQuery()
                End With
            Next
            Return True
        Catch ex As Exception
            fSysSet.gFormShowError(ex.Message)
            Return False
        Finally
            objcnn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Toggles the scan box and the four find buttons. OK, NG, defect entry and save are switched
    ''' separately by the scan and save handlers.
    ''' </summary>
    Private Sub fSetItemEbl(ByVal bln As Boolean)
        txtC002.Enabled = bln
        btnFindCount.Enabled = bln
        btnFindCur.Enabled = bln
        btnFindNG.Enabled = bln
        btnFindOK.Enabled = bln
    End Sub
    ''' <summary>
    ''' Result controls start disabled and are enabled only after a barcode passes its check.
    ''' </summary>
    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()
        Me.btnOK.Enabled = False
        Me.btnNG.Enabled = False
        Me.txtC003.Enabled = False
        Me.btnSave.Enabled = False
    End Sub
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
    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        Me.tlAddNew.Enabled = False
    End Sub

    ''' <summary>
    ''' The order matters: count queries need the shift window, fChkRoute loads the lock flag and
    ''' unlock time used by fGetRate, and route items supply C009/C008/C010. If the route check
    ''' fails, counts are not loaded and input is disabled.
    ''' </summary>
    Protected Overrides Sub tlRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)
        fLoadWorkTime()
        fLoadLocalRoute()
        If fChkRoute() = True Then
            fLoadRouteItems()
            fInitIsnCount()
            ' Checked after the counts because fGetRate may have just set the lock flag.
            If fChkStationLock() = True Then
                fSetItemEbl(False)
            End If
        Else
            fSetItemEbl(False)
        End If

    End Sub
    Protected Overrides Sub tlExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each find button is disabled while its list is built. This one starts from the form's open
    ''' time; the other three start from shift begin.
    ''' </summary>
    Private Sub btnFindCur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindCur.Click
        btnFindCur.Enabled = False
        fShowBarcodeItems(" and BarcodeTime>='" & fWorkTime.formLoginInTime & "' ")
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
    ''' Shared by both text boxes through late-bound sender members. A selection error is ignored.
    ''' </summary>
    Private Sub txtC002_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtC002.Enter, txtC003.Enter
        sender.backcolor = gColor.GotColor
        Try
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.ToString.Length
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Enter confirms the barcode by copying it into Tag. With C007 = "0" it posts OK straight away
    ''' and selects the text for the next scan. Otherwise a passing check enables OK/NG, and a
    ''' failing one disables every result control.
    ''' </summary>
    Private Sub txtC002_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC002.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If txtC002.Text.Trim = "" Then Exit Sub
                txtC002.Tag = txtC002.Text.Trim

                If fRouteItems.C007 = "0" Then
                    btnOK_Click(sender, e)
                    txtC002.SelectionStart = 0
                    txtC002.SelectionLength = txtC002.Text.Length
                    Exit Select
                End If
                If fChkISN() = True Then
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

        End Select
    End Sub

    ''' <summary>
    ''' Enter adds a validated defect row with image index 2. Column 1 holds the typed code, column
    ''' 2 the c004 value and column 3 the tbl023 id that fSaveISNNGItems saves.
    ''' </summary>
    Private Sub txtC003_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC003.KeyDown
        Dim intCount As Integer = 0
        Select Case e.KeyCode
            Case Keys.Enter
                If Trim(txtC003.Text.Trim) = "" Then Exit Sub
                If fAddNGItems() = True Then
                    With Me.lstResult
                        intCount = .Items.Count
                        ' The row number is count plus one, so the first row reads "1".
                        .Items.Add((intCount + 1).ToString, 2)
                        .Items(intCount).SubItems.Add(txtC003.Text)
                        .Items(intCount).SubItems.Add(Trim(txtC003.Tag & ""))
                        .Items(intCount).SubItems.Add(Val(lstResult.Tag))
                    End With
                    Me.txtC003.Text = ""
                End If
        End Select
    End Sub
    Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Leave, txtC003.Leave
        sender.backcolor = gColor.LostColor
    End Sub

    ''' <summary>
    ''' After a successful save it clears any defect list, shows the last barcode as OK, bumps
    ''' counters, then runs the lock check because fGetRate may have set the flag. A failed save
    ''' clears the list and disables OK/NG.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            If fChkISNData() = False Then Exit Sub
            If fSaveISNOK() = True Then
                txtC003.Text = ""
                lstResult.Items.Clear()
                Me.lblC002Old.Text = txtC002.Tag.ToString.Trim
                Me.lblC002State.Text = "OK"
                fSetIsnCountValue(True)
                txtC002.Focus()
                btnOK.Enabled = False
                btnNG.Enabled = False
                If fChkStationLock() = True Then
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
            fSysSet.gFormShowError(ex.Message.ToString.Trim)
        End Try
    End Sub

    ''' <summary>
    ''' Only opens defect entry; nothing is saved until btnSave is clicked.
    ''' </summary>
    Private Sub btnNG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNG.Click
        Try
            If fChkISNData() = False Then Exit Sub
            txtC003.Text = ""
            lstResult.Items.Clear()
            txtC003.Enabled = True
            btnSave.Enabled = True
            txtC003.Focus()

        Catch ex As Exception
            fSysSet.gFormShowError(ex.Message.ToString.Trim)
        End Try
    End Sub

    ''' <summary>
    ''' Needs at least one defect row. Whatever the outcome, defect entry, save, OK and NG are
    ''' disabled afterwards, so the next barcode must be confirmed again.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            sbInfo.Text = ""
            If fChkISNData() = False Then Exit Sub
            If lstResult.Items.Count = 0 Then
                sbInfo.Text = "不良內容不能為空!"
                Exit Sub
            End If
            If fSaveISNNG() = True Then
                Me.lblC002Old.Text = txtC002.Tag.ToString.Trim
                Me.lblC002State.Text = "NG"
                fSetIsnCountValue(False)
                txtC002.Focus()
                If fChkStationLock() = True Then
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
    ''' The open time comes from the server clock and is set first, since fGetIsnCurCount returns ""
    ''' until it exists. Then each find button is placed beside its count box.
    ''' </summary>
    Private Sub H001_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        fWorkTime.formLoginInTime = fSysSet.gGetServerDateTime
        txtISNCur.Text = fGetIsnCurCount()
        fSysSet.gSetFindButtonSizeLocation(txtISNCur, btnFindCur)
        fSysSet.gSetFindButtonSizeLocation(txtISNCount, btnFindCount)
        fSysSet.gSetFindButtonSizeLocation(txtISNOK, btnFindOK)
        fSysSet.gSetFindButtonSizeLocation(txtISNNG, btnFindNG)
    End Sub
End Class
