''' <summary>
''' Starts the way the program does: CntSvr saves the connection to AppSet.ini, the start program's
''' gStartUp reads it, and the seeded administrator logs in (licence check included).
''' </summary>
Public Module Start
    Public ReadOnly Port As String = If(Environment.GetEnvironmentVariable("SQLSERVER_PORT"), "1433")
    Private fLoggedIn As Boolean

    ''' <summary>CntSvr's own save, with the given password; returns the messages it showed.</summary>
    Public Function SaveConnection(ByVal pwd As String) As List(Of String)
        Using frm As New CntSvr.frmConnectServer
            frm.Show()
            Ui.Item(frm, "txtServer").Text = "127.0.0.1," & Port
            CType(Ui.Item(frm, "cboType"), ComboBox).SelectedIndex = 1
            Ui.Item(frm, "txtData").Text = If(Environment.GetEnvironmentVariable("PGDB"), "mes")
            Ui.Item(frm, "txtUid").Text = "mes"
            Ui.Item(frm, "txtPwd").Text = pwd
            Ui.Item(frm, "txtTime").Text = "30"
            Return Click(frm, "btnOk")
        End Using
    End Function

    ''' <summary>Once per run: the connection, gStartUp and the administrator's login.</summary>
    Public Sub Login()
        If fLoggedIn Then Exit Sub
        Dim msgs = SaveConnection("mes")
        Dim started As Boolean, strLogin As String = ""
        msgs.AddRange(Ui.Run(Sub()
                                 started = MES.modMain.gStartUp()
                                 If started Then strLogin = MES.modMain.gLogin("admin", "admin")
                             End Sub))
        Assert.True(started AndAlso strLogin = "", String.Join(" | ", msgs) & " " & strLogin)
        fLoggedIn = True
    End Sub

    ''' <summary>Opens a menu entry as the main window does (Tag = code, from the dll folder).</summary>
    Public Function Open(ByVal code As String) As Form
        Login()
        Return MES.modMain.gOpenMenuForm(code)
    End Function

    ''' <summary>The first value of a query through sysPublic, "" when there is no row.</summary>
    Public Function Value(ByVal sql As String) As String
        Login()
        Dim dt As New DataTable
        Call New clsPublic().gExecuteDT(sql, dt)
        Return If(dt.Rows.Count = 0, "", dt.Rows(0)(0) & "")
    End Function

    ''' <summary>Runs a statement through sysPublic.</summary>
    Public Sub Exec(ByVal sql As String)
        Login()
        Call New clsPublic().gExecuteSQL(sql)
    End Sub
End Module
