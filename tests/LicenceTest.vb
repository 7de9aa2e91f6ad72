Imports System.Data.SqlClient

''' <summary>The licence check stays in force: a tampered licence row closes the screens after their countdown, then the vendor dialog shows.</summary>
Public Class LicenceTest
    <Fact>
    Public Sub TamperedLicenceClosesScreens()
        Start.Login()
        Dim cs As New clsPublic
        Dim dt As New DataTable
        ' Keeps the licence row's current c004 in dt, so the Finally block can write it back
        ' whatever the test's outcome.
        cs.gExecuteDT("select c004 from tbl012", dt)
        Try
            cs.gExecuteSQL("update tbl012 set c004=N'tampered'")
            cs.gSoftRegUse()
            Assert.Equal(CInt(clsPublic.enSoftRegResult.enRandRestart), clsPublic.gSoftRegInfo.RegReturn)
            Dim frm = Start.Open("C002")
            Dim msgs = Ui.Run(Sub()
                                  Dim t0 = Now
                                  ' Pumps messages for up to 40 seconds while the screen's
                                  ' countdown runs; if the form is still open when the time runs
                                  ' out, the IsDisposed assertion below fails.
                                  While Not frm.IsDisposed AndAlso (Now - t0).TotalSeconds < 40
                                      Application.DoEvents() : Threading.Thread.Sleep(20)
                                  End While
                              End Sub)
            Assert.True(frm.IsDisposed)
            Assert.Contains("軟體供應商", msgs)
        Finally
            ' The restore uses its own connection and a parameter, so the saved value goes back
            ' exactly as it was read.
            Using cnn As New SqlConnection(clsPublic.gStrConn.StrCnn), cmd As New SqlCommand("update tbl012 set c004=@c004", cnn)
                cmd.Parameters.AddWithValue("@c004", dt.Rows(0)(0))
                cnn.Open() : cmd.ExecuteNonQuery()
            End Using
            cs.gSoftRegUse()
        End Try
        ' Once the row is restored, the licence check must report enMinRestart again, the result
        ' other tests run with.
        Assert.Equal(CInt(clsPublic.enSoftRegResult.enMinRestart), clsPublic.gSoftRegInfo.RegReturn)
    End Sub
End Class
