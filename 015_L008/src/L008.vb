' Builds a filtered query over the V_T38 view from the form's criteria and shows the result rows
' in a separate list window. A search click clears the status bar, runs fBlnFind to check the
' input, then calls fFindData, which gets the SQL from fGetSql and hands it to
' fSysSet.gShowFormsDataList. Each criterion is switched on by its checkbox, and that checkbox's
' caption also serves as the result column header and as the field name in validation messages. F3
' or the find buttons fill the code boxes through fSysLoad lookups, and fBaseClearItems resets the
' form to a date range covering today.
Imports sysPublic.clsPublic

Public Class L008
    Private fSysSet As New sysPublic.clsPublic
    Private fSysLoad As New sysPublic.clsLoadDataItems
    Private Function fGetSql() As String
        ' Column aliases are taken from the checkbox captions, so result headers match the form
        ' labels. WHERE 1=1 lets every enabled filter below simply append "and ...".
        fGetSql = "SELECT c002 N'" & chkC002.Text.Trim & "',(c003_no+' '+c003_name) N'供應商',c004_no N'" + chkC004.Text.Trim + "',c004_name N'料號名稱',c005 N'" + _
                chkC005.Text.Trim + "',c006 N'" & chkC006.Text.Trim & "',c007 N'" & chkC007.Text.Trim & "',c008 N'數量',c009_name N'" & chkC009.Text.Trim & "',c010 N'" & _
                chkC010.Text.Trim & "' FROM V_T38 WHERE 1=1 "

        If chkC002.Checked Then
            ' Doubling single quotes keeps typed text inside the literal, so O'Neil becomes
            ' N'O''Neil'.
            fGetSql = fGetSql & " and c002=N'" & txtC002.Text.Trim.Replace("'", "''") & "'"
        End If

        If chkC003.Checked Then
            fGetSql = fGetSql & " and c003_no=N'" & txtC003.Text.Trim.Replace("'", "''") & "'"
        End If

        If chkC004.Checked Then
            fGetSql = fGetSql & " and c004_no=N'" & txtC004.Text.Trim.Replace("'", "''") & "'"
        End If


        If chkC005.Checked Then
            ' c005 and c007 match on any substring through LIKE with % on both sides, while the
            ' other text filters need an exact match.
            fGetSql = fGetSql & " and c005 like N'%" & txtC005.Text.Trim.Replace("'", "''") & "%'"
        End If

        If chkC006.Checked Then
            fGetSql = fGetSql & " and c006= N'" & txtC006.Text.Trim.Replace("'", "''") & "'"
        End If


        If chkC007.Checked Then
            fGetSql = fGetSql & " and c007 like N'%" & txtC007.Text.Trim.Replace("'", "''") & "%'"
        End If

        If chkC009.Checked Then
            fGetSql = fGetSql & " and c009_no=N'" & txtC009.Text.Trim.Replace("'", "''") & "'"
        End If

        If chkC010.Checked Then
            ' Both ends are inclusive. With the cleared defaults the range runs from 00:00:00 to
            ' 23:59:59 of the current day.
            fGetSql = fGetSql & " and c010>=N'" & Format(dtBegin.Value, "yyyy-MM-dd HH:mm:ss") & _
                    "'  and c010<=N'" & Format(dtEnd.Value, "yyyy-MM-dd HH:mm:ss") & "'"
        End If

        fGetSql = fGetSql & " ORDER BY c002"

    End Function

    Private Sub fFindData()
        Try
            ' The Finally block restores the cursor even when the Catch leaves through Exit Sub.
            Cursor = Cursors.WaitCursor
            Dim vSQL As String
            vSQL = fGetSql()

            fSysSet.gShowFormsDataList(Text & "-資料明細", vSQL)
        Catch ex As Exception
            ' Errors from building or showing the query are shown in the status bar and are not
            ' raised further.
            sbInfo.Text = ex.Message
            Exit Sub
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Function fBlnFind() As Boolean
        ' Each checked criterion needs non-blank trimmed text. The first one that fails writes a
        ' message built from its caption, moves focus to its box and returns False, so the later
        ' checks are skipped.
        If chkC002.Checked And txtC002.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkC002.Text.Trim & "!"
            txtC002.Focus()
            Return False
        End If

        If chkC003.Checked And txtC003.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkC003.Text.Trim & "!"
            txtC003.Focus()
            Return False
        End If

        If chkC004.Checked And txtC004.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkC004.Text.Trim & "!"
            txtC004.Focus()
            Return False
        End If

        If chkC005.Checked And txtC005.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkC005.Text.Trim & "!"
            txtC005.Focus()
            Return False
        End If

        If chkC006.Checked And txtC006.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkC006.Text.Trim & "!"
            txtC006.Focus()
            Return False
        End If


        If chkC007.Checked And txtC007.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkC007.Text.Trim & "!"
            txtC007.Focus()
            Return False
        End If

        If chkC009.Checked And txtC009.Text.Trim = "" Then
            sbInfo.Text = "請輸入" & chkC009.Text.Trim & "!"
            txtC009.Focus()
            Return False
        End If

        If chkC010.Checked And Format(dtBegin.Value, "yyyy-MM-dd HH:mm:ss") > Format(dtEnd.Value, "yyy-MM-dd HH:mm:ss") Then
            sbInfo.Text = "開始時間不能大於結束時間!"
            dtBegin.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Turns off every filter except the date range, which stays on and is set to today.
    ''' </summary>
    Protected Overrides Sub fBaseClearItems()
        chkC002.Checked = False
        chkC003.Checked = False
        chkC004.Checked = False
        chkC005.Checked = False
        chkC006.Checked = False
        chkC007.Checked = False
        chkC009.Checked = False
        chkC010.Checked = True

        txtC002.Text = ""
        txtC003.Text = ""
        txtC004.Text = ""
        txtC005.Text = ""
        txtC006.Text = ""
        txtC007.Text = ""
        txtC009.Text = ""
        ' The date is formatted and parsed back so the time part becomes exactly midnight, and
        ' 23:59:59 for the end value below.
        dtBegin.Value = CDate(Format(Today, "yyyy-MM-dd") & " 00:00:00")
        dtEnd.Value = CDate(Format(Today, "yyyy-MM-dd") & " 23:59:59")
    End Sub

    Protected Overrides Sub fBaseInitToolBar()
        ' The base toolbar setup runs first, then adding is disabled and search stays enabled for
        ' this query-only form.
        MyBase.fBaseInitToolBar()

        tlAddNew.Enabled = False
        tlSearch.Enabled = True
    End Sub

    Protected Overloads Overrides Sub fBasetlSearchClick()

        ' Clears any earlier message so that an old error is not left on screen after a successful
        ' search.
        sbInfo.Text = ""
        If fBlnFind() = True Then
            fFindData()
        End If

    End Sub

    Protected Overloads Overrides Sub tlExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()

    End Sub

    Private Sub txtC002_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtC002.Enter, txtC003.Enter, txtC004.Enter, _
        txtC005.Enter, txtC006.Enter, txtC007.Enter, txtC009.Enter
        Try
            ' sender is late-bound, and the Try ignores a sender that lacks these members. All
            ' text is selected, so typing replaces the whole value.
            sender.backcolor = gColor.GotColor
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtC002_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC002.KeyDown, txtC003.KeyDown, txtC004.KeyDown, _
       txtC006.KeyDown, txtC009.KeyDown
        ' F3 runs the same lookup as the matching find button. The trimmed current text is passed
        ' in and the returned value replaces it. txtC005 and txtC007 have no lookup.
        Select Case e.KeyCode
            Case Keys.F3
                ' Dispatch is by control Name, so renaming a control silently stops its lookup.
                Select Case sender.name
                    Case "txtC002"
                        txtC002.Text = fSysLoad.gFindTrayNo(txtC002.Text.Trim)
                    Case "txtC003"
                        txtC003.Text = fSysLoad.gFindVenderNo(txtC003.Text.Trim)
                    Case "txtC004"
                        txtC004.Text = fSysLoad.gFindPN(txtC004.Text.Trim)
                    Case "txtC006"
                        txtC006.Text = fSysLoad.gFindVenderPN(txtC006.Text.Trim)
                    Case "txtC009"
                        txtC009.Text = fSysLoad.gFindUserNo(txtC009.Text.Trim)
                End Select
        End Select
    End Sub

    Private Sub txtC002_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtC002.Leave, txtC003.Leave, txtC004.Leave, _
        txtC005.Leave, txtC006.Leave, txtC007.Leave, txtC009.Leave
        ' Undoes the highlight set on Enter.
        sender.backcolor = gColor.LostColor
    End Sub

    Private Sub btnFindC002_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindC002.Click, btnFindC003.Click, _
        btnFindC004.Click, btnFindC006.Click, btnFindC009.Click
        ' Same name-to-lookup mapping as the F3 handler, so the two must be kept in step.
        Select Case sender.name
            Case "btnFindC002"
                txtC002.Text = fSysLoad.gFindTrayNo(txtC002.Text.Trim)
            Case "btnFindC003"
                txtC003.Text = fSysLoad.gFindVenderNo(txtC003.Text.Trim)
            Case "btnFindC004"
                txtC004.Text = fSysLoad.gFindPN(txtC004.Text.Trim)
            Case "btnFindC006"
                txtC006.Text = fSysLoad.gFindVenderPN(txtC006.Text.Trim)
            Case "btnFindC009"
                txtC009.Text = fSysLoad.gFindUserNo(txtC009.Text.Trim)
        End Select
    End Sub

    Private Sub L008_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the five boxes that have lookups get a find button placed beside them.
        fSysSet.gSetFindButtonSizeLocation(txtC002, btnFindC002)
        fSysSet.gSetFindButtonSizeLocation(txtC003, btnFindC003)
        fSysSet.gSetFindButtonSizeLocation(txtC004, btnFindC004)
        fSysSet.gSetFindButtonSizeLocation(txtC006, btnFindC006)
        fSysSet.gSetFindButtonSizeLocation(txtC009, btnFindC009)

    End Sub

End Class
