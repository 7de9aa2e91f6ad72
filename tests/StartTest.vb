Imports System.IO

''' <summary>
''' The start program: the administrator's login with its licence check and login record, and the
''' menu tree whose every entry opens its screen.
''' </summary>
Public Class StartTest
    <Fact>
    Public Sub AdministratorLogsInOnTrial()
        Start.Login()
        Assert.Equal(CInt(clsPublic.enSoftRegResult.enMinRestart), clsPublic.gSoftRegInfo.RegReturn)
        Assert.NotEqual("", Value("select c001 from tbl010 where c006='UserLoginOn' and c002=" & clsPublic.gUserLoginInfo.UserID))
        Assert.Equal("用戶名或密碼錯誤!", MES.modMain.gLogin("admin", "wrong"))
    End Sub

    ''' <summary>The main window's tree holds every screen (and H003, D003); each entry opens with its Tag.</summary>
    <Fact>
    Public Sub MenuOpensEveryScreen()
        Start.Login()
        Dim codes = Directory.GetFiles(Path.Combine(Application.StartupPath, "dll"), "*.dll").
            Select(Function(f) Path.GetFileNameWithoutExtension(f)).Where(Function(n) n Like "[A-Z]###").Concat({"D003", "H003"})
        Dim failed As New List(Of String)
        Using main As New MES.frmMain
            Dim tvw As TreeView = Ui.Item(main, "tvwMenu")
            Dim nodes = tvw.Nodes.Cast(Of TreeNode).SelectMany(Function(m) m.Nodes.Cast(Of TreeNode)).ToList()
            Assert.Empty(codes.Except(nodes.Select(Function(n) n.Name)))
            For Each n In nodes
                Dim frm As Form = Nothing
                Try
                    Ui.Run(Sub() frm = Start.Open(n.Name))
                    If frm.Tag <> n.Name Then failed.Add(n.Name & ": Tag " & frm.Tag)
                Catch ex As Exception
                    failed.Add(n.Name & ": " & ex.GetBaseException().Message)
                End Try
                If frm IsNot Nothing Then Ui.Run(Sub() frm.Close())
            Next
        End Using
        Assert.Empty(failed)
    End Sub
End Class
