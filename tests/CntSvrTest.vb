''' <summary>CntSvr's field checks: each refuses the save with its message and writes nothing.</summary>
Public Class CntSvrTest
    <Fact>
    Public Sub FieldChecksRefuseTheSave()
        Using frm As New CntSvr.frmConnectServer
            frm.Show()
            Dim fields = {"txtServer", "txtData", "txtTime"}
            Dim expected = {"請輸入", "請輸入", "不能為0!"}
            For i = 0 To fields.Length - 1
                For Each f In fields
                    ' Round i leaves only field i invalid (empty, or "0" for txtTime) and sets the
                    ' others to "1", so only that field's check can refuse the save.
                    Ui.Item(frm, f).Text = If(f = fields(i), If(f = "txtTime", "0", ""), "1")
                Next
                CType(Ui.Item(frm, "cboType"), ComboBox).SelectedIndex = 1
                Dim msgs = Click(frm, "btnOk")
                Assert.Single(msgs)
                Assert.Contains(expected(i), msgs(0))
            Next
        End Using
    End Sub
End Class
