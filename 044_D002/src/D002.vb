' Runs a two-mode form for tracking solder paste. When the form's Tag is "D002" it times warming;
' otherwise it times mixing, and each query, caption, time column and time unit switches on that
' Tag. The list buttons fill three tree views with paste codes keyed by c001. Double-clicking a
' node passes the code to fBlnState, which reads the row from v_t33, checks its configured flag
' and hands off to fStateTemperature or fStateMix to choose between Begin, End and the countdown.
' Begin and End call fSaveData with a step code, the procedure's times come back through the Tag
' of lblBegin and lblEnd, and TimerEnd recomputes the remaining time on each tick from
' lblBegin.Text and the limits on screen.
Imports System.Data.SqlClient
Imports sysPublic.clsPublic

Public Class D002
    Inherits sysPublic.frmBaseForm
    ''' <summary>
    ''' Shared helper through which fLoadResult runs its list queries.
    ''' </summary>
    Private fSysSet As New sysPublic.clsPublic

    Private Function fSaveData(ByVal mType As Integer) As Boolean
        sbInfo.Text = ""

        ' txtC002.Tag holds c001 of the loaded row; Val of an empty or non-numeric Tag is 0, so
        ' the save is refused before a connection opens.
        If "" = txtC002.Text.Trim Or 0 = Val(txtC002.Tag & "") Then
            sbInfo.Text = "請確認錫膏是否存在!"
            Return False
        End If

        Dim oConn As New SqlClient.SqlConnection(gStrConn.StrCnn)
        Dim oCmd As New SqlClient.SqlCommand("usp_UpdateTbl033_TinMix", oConn)

        Try
            oConn.Open()
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.Parameters.Clear()

            oCmd.Parameters.Add("@c001", SqlDbType.Int).Value = Val(txtC002.Tag)
            oCmd.Parameters.Add("@uid", SqlDbType.Int).Value = gUserLoginInfo.UserID
            oCmd.Parameters.Add("@type", SqlDbType.Int).Value = mType
            ' The procedure fills these outputs; the click handlers move them from lblBegin.Tag
            ' and lblEnd.Tag into the visible labels only after an "OK".
            Dim sBegin As SqlClient.SqlParameter = oCmd.Parameters.Add("@BeginTime", SqlDbType.NChar, 19)
            sBegin.Direction = ParameterDirection.Output
            Dim sEnd As SqlClient.SqlParameter = oCmd.Parameters.Add("@EndTime", SqlDbType.NChar, 19)
            sEnd.Direction = ParameterDirection.Output
            Dim sReturn As SqlClient.SqlParameter = oCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            sReturn.Direction = ParameterDirection.Output

            oCmd.ExecuteNonQuery()

            sbInfo.Text = sReturn.Value.ToString.Trim
            lblBegin.Tag = sBegin.Value.ToString.Trim
            lblEnd.Tag = sEnd.Value.ToString.Trim

            oConn.Close()
            oConn = Nothing
            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
            If oConn IsNot Nothing Then oConn.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads the paste selected in the named view: the node key (c001) goes to txtC002.Tag and the
    ''' node text (c002) to txtC002.Text, then fBlnState reloads the whole row by code. Errors here
    ''' are dropped by the empty Catch.
    ''' </summary>
    Private Sub fShowItems(ByVal tvwName As String)
        Try
            Dim iNd As TreeNode = Nothing
            Select Case tvwName.Trim
                Case "tvwBegin"
                    iNd = tvwBegin.SelectedNode
                Case "tvwResult"
                    iNd = tvwResult.SelectedNode
                Case "tvwEnd"
                    iNd = tvwEnd.SelectedNode
            End Select

            txtC002.Tag = iNd.Name
            txtC002.Text = iNd.Text
            fBlnState(txtC002.Text.Trim)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads the paste by code and sets the form up for its current stage. The form is cleared
    ''' first, so a missing or unconfigured paste leaves an empty form with only a message;
    ''' fBaseClearItems does not reset txtC002.Tag.
    ''' </summary>
    Private Function fBlnState(ByVal mC002 As String) As Boolean
        ' isnull turns unset c021/c022/c024/c025 into empty strings, which the state checks read
        ' as "not yet". dtnow comes from the server clock, so elapsed time at load is measured on
        ' the server, while TimerEnd uses the local clock.
        Dim mSqlCmd As String = "select top 1 c001,c002,c003_name,c004,c005,c006,c010,c013" & _
                                ",c014,c015,c016,c017,c018," & _
                                "isnull(c021,'') c021,isnull(c022,'') c022,isnull(c024,'') c024,isnull(c025,'') c025," & _
                                "getdate() dtnow " & _
                                "from v_t33 where c002=@c002 "
        Dim mT As New DataTable

        fBaseClearItems()
        sbInfo.Text = ""
        Try
            Using oConn As New SqlClient.SqlConnection(gStrConn.StrCnn)
                Dim oDa As New SqlClient.SqlDataAdapter(mSqlCmd, oConn)
                oDa.SelectCommand.Parameters.AddWithValue("@c002", mC002.Trim)
                oDa.Fill(mT)
            End Using

            If 0 = mT.Rows.Count Then
                sbInfo.Text = lblC002.Text & mC002 & "不存在!"
                Return False
            End If

            '判斷是否設置該物料的回溫時間，攪拌時間等！
            If mT.Rows(0)("c013").ToString.Trim <> "1" Then
                sbInfo.Text = lblC002.Text & "[" & mC002 & "]沒有設置" & lblC013.Text.Trim & "！"
                Return False
            End If

            ' Mode picks the pair of time columns examined: c021/c022 for warming, c024/c025 for
            ' mixing.
            If Me.Tag = "D002" Then
                Return fStateTemperature(mC002, mT)
            Else
                Return fStateMix(mC002, mT)
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Warming stage from c021 (begin) and c022 (end): both set means finished, neither set means
    ''' ready to begin, and begin-only means in progress. The not-started case shows the fields and
    ''' enables Begin, yet returns False like the refusals.
    ''' </summary>
    Private Function fStateTemperature(ByVal mC002 As String, ByVal dt As DataTable) As Boolean
        If "" <> dt.Rows(0)("c021").ToString.Trim And _
         "" <> dt.Rows(0)("c022").ToString.Trim Then '結束標識
            sbInfo.Text = "[" & mC002 & "]錫膏回溫已結束！"
            Return False
        ElseIf "" = dt.Rows(0)("c021").ToString.Trim And _
         "" = dt.Rows(0)("c022").ToString.Trim Then
            fShowItemsWithDT(dt)
            btnBegin.Enabled = True
            btnBegin.Focus()
            Return False
        ElseIf "" <> dt.Rows(0)("c021").ToString.Trim And _
         "" = dt.Rows(0)("c022").ToString.Trim Then
            ' c014 and c015 are used as hours, multiplied by 60 to compare with elapsed minutes.
            ' Example: c014=6, c015=8, begin 08:00, server now 15:00 gives 420, which is at least
            ' 360, so End is enabled, and below 480, so the countdown runs. At 17:00 (540) lblEnd
            ' shows 0 and no timer starts.
            Dim dateBegin As DateTime = dt.Rows(0)("c021").ToString
            Dim dateNow As DateTime = dt.Rows(0)("dtnow")

            fShowItemsWithDT(dt)
            '結束回溫按扭有效，計時器計時
            If DateDiff(DateInterval.Minute, dateBegin, dateNow) >= (Val(dt.Rows(0)("c014") & "") * 60) Then
                If DateDiff(DateInterval.Minute, dateBegin, dateNow) >= (Val(dt.Rows(0)("c015") & "") * 60) Then
                    lblEnd.Text = 0
                Else
                    TimerEnd.Enabled = True
                End If
                btnEnd.Enabled = True
                btnEnd.Focus()
            Else
                TimerEnd.Enabled = True
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Mixing follows a finished warming, so both c021 and c022 must be set; after that, c024
    ''' (begin) and c025 (end) drive the same three cases as warming.
    ''' </summary>
    Private Function fStateMix(ByVal mC002 As String, ByVal dt As DataTable) As Boolean
        If "" = dt.Rows(0)("c021").ToString.Trim Or _
            "" = dt.Rows(0)("c022").ToString.Trim Then '結束標識
            sbInfo.Text = "[" & mC002 & "]錫膏回溫還未結束！"
            Return False
        End If
        If "" <> dt.Rows(0)("c024").ToString.Trim And _
          "" <> dt.Rows(0)("c025").ToString.Trim Then
            sbInfo.Text = "[" & mC002 & "]錫膏攪拌已結束!"
            Return False
        ElseIf "" = dt.Rows(0)("c024").ToString.Trim And _
          "" = dt.Rows(0)("c025").ToString.Trim Then
            fShowItemsWithDT(dt)

            btnBegin.Enabled = True
            btnBegin.Focus()

            Return False
        ElseIf "" <> dt.Rows(0)("c024").ToString.Trim And _
          "" = dt.Rows(0)("c025").ToString.Trim Then
            ' Here c017 and c018 are minutes, multiplied by 60 to compare with elapsed seconds.
            ' Example: c017=2, c018=4, begin 10:00:00, now 10:03:00 gives 180, which is at least
            ' 120, so End is enabled, and below 240, so the countdown runs.
            Dim dateBegin As DateTime = dt.Rows(0)("c024").ToString
            Dim dateNow As DateTime = dt.Rows(0)("dtnow")

            fShowItemsWithDT(dt)

            '結束攪拌按扭有效，計時器計時
            If DateDiff(DateInterval.Second, dateBegin, dateNow) >= (Val(dt.Rows(0)("c017") & "") * 60) Then
                If DateDiff(DateInterval.Second, dateBegin, dateNow) >= (Val(dt.Rows(0)("c018") & "") * 60) Then
                    lblEnd.Text = 0
                Else
                    TimerEnd.Enabled = True
                End If
                btnEnd.Enabled = True
                btnEnd.Focus()
            Else
                TimerEnd.Enabled = True
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Copies the row onto the form. lblBegin.Text receives the stage's begin time, which TimerEnd
    ''' parses with CDate whenever the timer runs.
    ''' </summary>
    Private Sub fShowItemsWithDT(ByVal dt As DataTable)

        txtC002.Tag = dt.Rows(0)("c001").ToString.Trim
        txtC002.Text = dt.Rows(0)("c002").ToString.Trim

        txtC003Name.Text = dt.Rows(0)("c003_name").ToString.Trim
        txtC004.Text = dt.Rows(0)("c004").ToString.Trim
        txtC005.Text = dt.Rows(0)("c005").ToString.Trim
        chkC010.Checked = IIf(dt.Rows(0)("c010") = "1", True, False)
        chkC013.Checked = IIf(dt.Rows(0)("c013").ToString.Trim = "1", True, False)

        nUDC014.Value = Val(dt.Rows(0)("c014") & "")
        nUDC015.Value = Val(dt.Rows(0)("c015") & "")
        nUDC016.Value = Val(dt.Rows(0)("c016") & "")
        nUDC017.Value = Val(dt.Rows(0)("c017") & "")
        nUDC018.Value = Val(dt.Rows(0)("c018") & "")

        If Me.Tag = "D002" Then
            lblBegin.Text = dt.Rows(0)("c021").ToString.Trim
        Else
            lblBegin.Text = dt.Rows(0)("c024").ToString.Trim

        End If
    End Sub

    ''' <summary>
    ''' Refills a tree view from a query returning c001 and c002, with c001 as the node key so
    ''' btnEnd_Click can find a node by txtC002.Tag. A failure leaves the view cleared or partly
    ''' filled; the cursor is restored in Finally.
    ''' </summary>
    Private Sub fLoadResult(ByVal mSql As String, ByVal mTvw As TreeView)

        Dim mT As New DataTable

        Try
            Me.Cursor = Cursors.WaitCursor
            mTvw.Nodes.Clear()
            fSysSet.gExecuteDT(mSql, mT)
            Dim i As Integer = 0
            For i = 0 To mT.Rows.Count - 1
                With mT.Rows(i)
                    mTvw.Nodes.Add(.Item("c001").ToString.Trim, .Item("c002").ToString.Trim)
                End With
            Next
        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Resets the limits to 6/8/168/2/4, which TimerEnd reads, and stops the timer so it does not
    ''' parse the emptied lblBegin.
    ''' </summary>
    Protected Overrides Sub fBaseClearItems()

        txtC002.Text = ""

        txtC003Name.Text = ""
        txtC004.Text = ""
        txtC005.Text = ""
        chkC010.Checked = False
        chkC013.Checked = False

        nUDC014.Value = 6
        nUDC015.Value = 8
        nUDC016.Value = 168
        nUDC017.Value = 2
        nUDC018.Value = 4

        lblBegin.Text = ""
        lblEnd.Text = ""
        btnBegin.Enabled = False
        btnEnd.Enabled = False
        TimerEnd.Enabled = False
    End Sub

    ''' <summary>
    ''' Adding is disabled on this form; pastes are chosen from the lists.
    ''' </summary>
    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        tlAddNew.Enabled = False
    End Sub

    ''' <summary>
    ''' Refresh reloads all three lists in the current mode.
    ''' </summary>
    Protected Overrides Sub tlRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)
        btnFindBegin_Click(sender, e)
        btnFindResult_Click(sender, e)
        btnFindEnd_Click(sender, e)
    End Sub
    Protected Overrides Sub tlExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btnFindBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindBegin.Click
        Try
            btnFindBegin.Enabled = False

            If Me.Tag = "D002" Then
                fLoadResult("select c001,c002 from v_t33_tinbegin order by c002", tvwBegin)
            Else
                fLoadResult("select c001,c002 from v_t33_mixbegin order by c002", tvwBegin)
            End If
        Catch ex As Exception
        Finally
            btnFindBegin.Enabled = True
        End Try

    End Sub

    Private Sub btnFindResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindResult.Click
        Try
            btnFindBegin.Enabled = False
            If Me.Tag = "D002" Then
                fLoadResult("select c001,c002 from V_T33_TinDoing order by c002", tvwResult)
            Else
                fLoadResult("select c001,c002 from V_T33_MixDoing order by c002", tvwResult)
            End If
        Catch ex As Exception
        Finally
            btnFindBegin.Enabled = True
        End Try
    End Sub

    Private Sub btnFindEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindEnd.Click
        Try
            btnFindBegin.Enabled = False
            If Me.Tag = "D002" Then
                fLoadResult("select c001,c002 from V_T33_TinEnd order by c002", tvwEnd)
            Else
                fLoadResult("select c001,c002 from V_T33_MixEnd order by c002", tvwEnd)
            End If
        Catch ex As Exception
        Finally
            btnFindBegin.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the three tree views; the sender's name selects which view's node is loaded, so it
    ''' must match a case in fShowItems.
    ''' </summary>
    Private Sub tvwBegin_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tvwResult.DoubleClick, tvwBegin.DoubleClick, tvwEnd.DoubleClick
        sbInfo.Text = ""
        If sender.Nodes.Count = 0 Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            fShowItems(sender.name.ToString.Trim)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' On success the paste joins the in-progress list and the procedure's begin time becomes
    ''' lblBegin.Text, from which the timer counts.
    ''' </summary>
    Private Sub btnBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBegin.Click
        Dim iType As Integer = 0
        If Me.Tag = "D002" Then iType = 1 Else iType = 3 '1:回溫開始 2:回溫結束 3:攪拌開始，4: 攪拌結束

        If fSaveData(iType) Then
            tvwResult.Nodes.Add(txtC002.Tag, txtC002.Text)

            lblBegin.Text = lblBegin.Tag
            TimerEnd.Enabled = True
            btnBegin.Enabled = False
        End If
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Dim iType As Integer = 0
        If Me.Tag = "D002" Then iType = 2 Else iType = 4 '1:回溫開始 2:回溫結束 3:攪拌開始，4: 攪拌結束
        If fSaveData(iType) Then
            lblEnd.Text = lblEnd.Tag
            TimerEnd.Enabled = False
            Try
                ' The node is looked up by the c001 key that fLoadResult assigned; a failed lookup
                ' is ignored.
                tvwEnd.Nodes.Remove(tvwEnd.Nodes.Item(txtC002.Tag))
            Catch ex As Exception
            End Try
            btnEnd.Enabled = False
        End If
    End Sub

    Private Sub TimerEnd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerEnd.Tick
        '兩點之間的時間差計算
        Dim dateEnd As DateTime
        Dim iSum As Integer
        Dim iHour As Double
        Dim iMini As Double
        Dim iSeco As Double
        If Me.Tag = "D002" Then
            ' Warming: the end is begin plus c015 hours, and iSum is the seconds left. Example:
            ' begin 08:00, c015=8, now 14:30 gives iSum 5400, shown as 01:30:00; with c014=6, End
            ' enables once iSum is at most 7200, i.e. six hours after begin.
            dateEnd = DateAdd(DateInterval.Hour, Convert.ToDouble(nUDC015.Value), CDate(lblBegin.Text))  '結束時間
            iSum = DateDiff(DateInterval.Second, DateTime.Now, dateEnd)

            iHour = iSum \ 3600
            iMini = (iSum - (iHour * 3600)) \ 60
            iSeco = (iSum - (iHour * 3600)) - (iMini * 60)

            lblEnd.Text = Format(iHour, "00") & ":" & Format(iMini, "00") & ":" & Format(iSeco, "00")
            If iSum <= ((nUDC015.Value - nUDC014.Value) * 3600) Then
                btnEnd.Enabled = True
            End If
            If iSum <= 0 Then
                TimerEnd.Enabled = False
                lblEnd.Text = "0"
            End If
        Else
            ' Mixing: the end is begin plus c018 minutes, and the hours field is fixed at 00.
            ' Example: c018=4, begin 10:00:00, now 10:01:30 gives iSum 150, shown as 00:02:30;
            ' with c017=2, End enables once iSum is at most 120.
            dateEnd = DateAdd(DateInterval.Minute, Convert.ToDouble(nUDC018.Value), CDate(lblBegin.Text))  '結束時間
            iSum = DateDiff(DateInterval.Second, DateTime.Now, dateEnd)

            iMini = iSum \ 60
            iSeco = iSum - (iMini * 60)

            ' Warming stops at zero, but mixing stops only once iSum is negative, so on a tick
            ' where iSum is 0 mixing shows 00:00:00 and keeps running.
            If iSum < 0 Then
                TimerEnd.Enabled = False
                lblEnd.Text = "0"
            Else
                lblEnd.Text = "00" & ":" & Format(iMini, "00") & ":" & Format(iSeco, "00")
            End If

            If iSum <= ((nUDC018.Value - nUDC017.Value) * 60) Then
                btnEnd.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Captions follow the mode Tag, the same value the other members test when choosing queries,
    ''' columns and step codes.
    ''' </summary>
    Private Sub D002_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Trim(Me.Tag & "") = "D002" Then
            TabPage1.Text = "回溫錫膏"
            TabPage2.Text = "回溫中錫膏"
            TabPage3.Text = "未結束回溫錫膏"
            btnBegin.Text = "开始回温"
            btnEnd.Text = "结束回温"
        Else
            TabPage1.Text = "攪拌錫膏"
            TabPage2.Text = "攪拌中錫膏"
            TabPage3.Text = "未結束攪拌錫膏"
            btnBegin.Text = "开始攪拌"
            btnEnd.Text = "结束攪拌"
        End If
    End Sub

End Class
