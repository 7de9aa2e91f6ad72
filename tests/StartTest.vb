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

    ''' <summary>
    ''' The first run: without AppSet.ini, Yes to the offer starts CntSvr.exe, which stays up with its window
    ''' (here it is closed after a while, with the connection saved meanwhile); the start then goes on.
    ''' </summary>
    <Fact>
    Public Sub FirstRunStartsCntSvr()
        Start.Login()
        Dim ini = Path.Combine(Application.StartupPath, "AppSet.ini")
        Dim saved = File.ReadAllBytes(ini)
        File.Delete(ini)
        Dim upFor As Integer = 0
        Dim watch As New Threading.Thread(
            Sub()
                For i = 1 To 300
                    Threading.Thread.Sleep(100)
                    Dim child As String = Nothing
                    For Each d In Directory.GetDirectories("/proc")
                        Try
                            If File.ReadAllText(d & "/cmdline").Contains("CntSvr.exe") Then child = d
                        Catch ex As Exception
                        End Try
                    Next
                    If child Is Nothing Then
                        If upFor > 0 Then Exit For Else Continue For
                    End If
                    upFor += 1
                    If upFor = 80 Then
                        File.WriteAllBytes(ini, saved)
                        Process.GetProcessById(CInt(Path.GetFileName(child))).Kill()
                    End If
                Next
            End Sub)
        watch.Start()
        Dim started As Boolean
        Dim msgs = Ui.Run(Sub() started = MES.modMain.gStartUp(), DialogResult.Yes)
        watch.Join()
        If Not File.Exists(ini) Then File.WriteAllBytes(ini, saved)
        Assert.Equal({"找不到數據庫連接設置,是否現在設置?"}, msgs)
        Assert.True(upFor >= 80, "CntSvr ended after " & upFor / 10 & " s")
        Assert.True(started)
    End Sub

    ''' <summary>Under a system locale with no conversion of its own, texts are kept as they are.</summary>
    <Fact>
    Public Sub TextsKeptUnderAnotherLocale()
        clsPublic.gUserLoginInfo.OSLocaleID = 1049
        Assert.Equal("用戶", New clsPublic().gStrConvertChsOrCht("用戶"))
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
