Imports System.IO

''' <summary>At form load, templates listed in v_t11 for the screen are copied from the update share when the share's copy is newer.</summary>
Public Class ReportSyncTest
    <Fact>
    Public Sub NewerTemplateIsCopiedAtFormLoad()
        Start.Login()
        Dim share = Path.Combine(Path.GetTempPath(), "mes_share")
        Dim local = Path.Combine(Application.StartupPath, "rpt", "SyncTest.xls")
        Directory.CreateDirectory(Path.Combine(share, "rpt"))
        Directory.CreateDirectory(Path.GetDirectoryName(local))
        File.WriteAllText(local, "old")
        ' Backdating the local copy by a day makes the share's copy, written just after it, the
        ' newer one, so loading the form has a reason to copy it.
        File.SetLastWriteTime(local, Now.AddDays(-1))
        File.WriteAllText(Path.Combine(share, "rpt", "SyncTest.xls"), "new")
        Exec("delete from tbl011 where c003='SYNC'")
        ' This row registers SyncTest.xls for screen C014, the form opened below, and the old row
        ' is deleted first so a rerun leaves only one.
        Exec("insert into tbl011(c002,c003,c004,c005) values('C014','SYNC','SyncTest.xls','1')")
        Dim saved = clsPublic.gUpdateInfo
        clsPublic.gUpdateInfo.serverUpdatePath = share
        clsPublic.gUpdateInfo.serverRptPath = share & "\rpt"
        Try
            Using frm = Start.Open("C014")
                Ui.Run(Sub()
                           Dim t0 = Now
                           ' The copy can still be running after the form has loaded, so this loop
                           ' keeps the message loop running until the local file reads "new" or 15
                           ' seconds pass.
                           While File.ReadAllText(local) <> "new" AndAlso (Now - t0).TotalSeconds < 15
                               Application.DoEvents() : Threading.Thread.Sleep(50)
                           End While
                       End Sub)
            End Using
            Assert.Equal("new", File.ReadAllText(local))
        Finally
            clsPublic.gUpdateInfo = saved
        End Try
    End Sub
End Class
