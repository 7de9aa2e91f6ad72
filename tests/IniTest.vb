Imports System.IO

''' <summary>AppSet.ini through kernel32: CntSvr writes it, sysPublic reads it.</summary>
Public Class IniTest
    ''' <summary>A wrong password fails CntSvr's connection test with the server's login error, and is not saved.</summary>
    <Fact>
    Public Sub WrongPasswordIsRefused()
        Start.Login()
        Dim msgs = Start.SaveConnection("wrong")
        Assert.Single(msgs)
        Assert.Contains("mes", msgs(0))
        Call New clsPublic().gOpenStrSqlCnn()
        Assert.Equal("mes", clsPublic.gStrConn.ServerPWD)
    End Sub

    ''' <summary>A006's station settings go to [WorkEvt] and come back; keys missing from the file give their defaults.</summary>
    <Fact>
    Public Sub WorkEvtRoundTrip()
        Start.Login()
        Dim saved = clsPublic.gWorkEvt
        Dim cs As New clsPublic
        Try
            With clsPublic.gWorkEvt
                .workLine_ID = 7 : .workLine_No = "L7" : .workStation_ID = 8 : .workStation_No = "S8"
                .workRoute_ID = 9 : .workRoute_No = "R9 回流焊"
            End With
            cs.gWriteWorkEvt()
            clsPublic.gWorkEvt = Nothing
            cs.gOpenWorkEvt()
            With clsPublic.gWorkEvt
                Assert.Equal({"7", "L7", "8", "S8", "9", "R9 回流焊"}, {.workLine_ID & "", .workLine_No, .workStation_ID & "", .workStation_No, .workRoute_ID & "", .workRoute_No})
            End With

            Dim ini = Path.Combine(Application.StartupPath, "AppSet.ini")
            File.WriteAllLines(ini, File.ReadAllLines(ini).Where(Function(l) Not l.StartsWith("Route")))
            cs.gOpenWorkEvt()
            Assert.Equal({"0", ""}, {clsPublic.gWorkEvt.workRoute_ID & "", clsPublic.gWorkEvt.workRoute_No})
        Finally
            clsPublic.gWorkEvt = saved
            cs.gWriteWorkEvt()
        End Try
    End Sub
End Class
