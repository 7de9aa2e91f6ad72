' A query form that lists user login and logout records from v_t10, filtered by a date-time range
' and, optionally, by user number, department and login type. The search handler builds the SQL
' from these controls and passes it to gShowFormsDataList for display. Refresh clears the user box
' and reloads the department list. F3 or the find button replaces the user box text with the
' result of gFindUserNo.
Imports System
Imports System.Data.SqlClient
Imports System.Windows
Imports System.Windows.Forms
Imports sysPublic.clsPublic

Public Class Z002
    Inherits sysPublic.frmBaseForm
    Dim fSysSet As New sysPublic.clsPublic
    Dim fSysLoad As New sysPublic.clsLoadDataItems
#Region "Base 操作"
    ''' <summary>
    ''' Add-new is disabled and search is enabled, so the toolbar only offers querying here.
    ''' </summary>
    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        Me.tlAddNew.Enabled = False
        Me.tlSearch.Enabled = True
    End Sub

    ''' <summary>
    ''' All three optional filters start unticked, so a fresh search is limited only by the date
    ''' range.
    ''' </summary>
    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()
        chkUser.Checked = False
        chkDept.Checked = False
        chkLoginType.Checked = False
        With cboLoginType
            .Text = ""
            .Items.Clear()
            ' These four entries are compared by exact equality against c006, so they must match
            ' the stored login-type values.
            .Items.Add("FormLoginOn")
            .Items.Add("FormLoginOut")
            .Items.Add("UserLoginOn")
            .Items.Add("UserLoginOut")
        End With
        Try
            ' The range defaults to the whole current day. A failed date conversion is ignored and
            ' leaves the pickers unchanged.
            dtBegin.Value = CDate(Format(Now, "yyyy-MM-dd") & " 00:00:00")
            dtEnd.Value = CDate(Format(Now, "yyyy-MM-dd") & " 23:59:59")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The Finally block restores the cursor even if loading the departments throws.
    ''' </summary>
    Private Sub fLoadDept()
        Try
            Me.Cursor = Cursors.WaitCursor
            Me.cboDept.Text = ""
            fSysLoad.gLoadDepartmentData(cboDept)
        Catch ex As Exception

        Finally

            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Both ends of the range are inclusive. Each optional filter is added only when its box is
    ''' ticked and its text is not blank. Single quotes are doubled, so O'Neil becomes N'O''Neil'.
    ''' </summary>
    Protected Overrides Sub fBasetlSearchClick()
        Dim aSQl As String
        aSQl = "select c002_name [User Name],c002_dept [Department Name],c005 [Computer Name]," + _
                      "c004 [Computer IP],c003 [Computer MAC],c006 [Login Type],c008 [Form Name],c009 [Date Time] " + _
                      "from v_t10 where c009>=N'" & Format(Me.dtBegin.Value, "yyyy-MM-dd HH:mm:ss") & "' " & _
                      "and c009<=N'" & Format(Me.dtEnd.Value, "yyyy-MM-dd HH:mm:ss") & "' "
        If Me.chkUser.Checked = True And Me.txtUser.Text.Trim <> "" Then
            aSQl = aSQl + " and c002_no=N'" & Me.txtUser.Text.Trim.Replace("'", "''") & "' "
        End If
        If Me.chkDept.Checked = True And Me.cboDept.Text.Trim <> "" Then
            aSQl = aSQl + " and c002_dept=N'" & Me.cboDept.Text.Trim.Replace("'", "''") & "' "
        End If
        If Me.chkLoginType.Checked = True And Me.cboLoginType.Text.Trim <> "" Then
            aSQl = aSQl + " and c006=N'" & Me.cboLoginType.Text.Trim.Replace("'", "''") & "' "
        End If
        aSQl = aSQl + " order by c002_name,c009"
        fSysSet.gShowFormsDataList(Me.Text & "[資料明細]", aSQl)
    End Sub

    Protected Overrides Sub tlRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' After the base refresh, the user box is cleared and the department list is reloaded.
        MyBase.tlRefresh_Click(sender, e)
        txtUser.Text = ""
        fLoadDept()
    End Sub

    Protected Overrides Sub tlExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
#End Region

    Private Sub txtUser_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUser.Enter, cboLoginType.Enter, cboDept.Enter
        ' This handler is shared by three controls and sets backcolor through the late-bound
        ' sender.
        sender.backcolor = gColor.GotColor
    End Sub
    Private Sub txtUser_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUser.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                Me.txtUser.Text = fSysLoad.gFindUserNo(Me.txtUser.Text.Trim)
        End Select
    End Sub
    Private Sub txtUser_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUser.Leave, cboLoginType.Leave, cboDept.Leave
        sender.backcolor = gColor.LostColor
    End Sub

    Private Sub btnFindUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindUser.Click
        Me.txtUser.Text = fSysLoad.gFindUserNo(Me.txtUser.Text.Trim)
    End Sub

    Private Sub Z002_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        fSysSet.gSetFindButtonSizeLocation(Me.txtUser, Me.btnFindUser)
    End Sub
End Class
