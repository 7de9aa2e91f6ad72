Imports System.Reflection

''' <summary>
''' The master-data screens' jobs (C003-C014, D001-E001, G001, G002, K001), each through its screen as a user runs it.
''' </summary>
Public Class MasterTest
    <Fact>
    Public Sub C014_MaintainsShifts()
        Using frm = Start.Open("C014")
            Ui.Click(frm, "tlAddNew") : Ui.Click(frm, "tlSave")
            Assert.Equal("請輸入班別名稱!", M.Info(frm))
            Ui.Item(frm, "txtC002").Text = "T14" : Ui.Click(frm, "tlSave")
            Assert.Equal("08:00:00 20:00:00", M.Value("select c003||' '||c004 from tbl032 where c002='T14'"))
        End Using
    End Sub
End Class

''' <summary>Reading back and driving the master screens.</summary>
Friend Module M
    Private ReadOnly fSys As New clsPublic

    ''' <summary>The first value of a query through sysPublic, "" when there is no row.</summary>
    Function Value(ByVal sql As String) As String
        Dim dt As New DataTable
        fSys.gExecuteDT(sql, dt)
        Return If(dt.Rows.Count = 0, "", dt.Rows(0)(0) & "")
    End Function

    Function Info(ByVal frm As Form) As String
        Return Ui.Item(frm, "sbInfo").Text
    End Function
End Module
