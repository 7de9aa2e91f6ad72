Imports System.IO

Public Class CntSvrTest
    <Fact>
    Public Sub EmptyServerIsRefused()
        Using frm As New CntSvr.frmConnectServer
            frm.Show()
            Dim msgs = Click(frm, "btnOk")
            Assert.Single(msgs)
            Assert.StartsWith("請輸入", msgs(0))
        End Using
    End Sub
End Class
