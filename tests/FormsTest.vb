Imports System.IO
Imports System.Reflection

''' <summary>
''' Every form of the install folder is created (designer and resources) without an error.
''' </summary>
Public Class FormsTest
    <Fact>
    Public Sub EveryFormIsCreated()
        Dim failed As New List(Of String)
        Dim files = Directory.GetFiles(Path.Combine(Application.StartupPath, "dll"), "*.dll").Where(Function(f) Char.IsUpper(Path.GetFileName(f)(0)) AndAlso Path.GetFileName(f) Like "[A-Z]###.dll").
            Concat({GetType(clsPublic).Assembly.Location, Path.Combine(Application.StartupPath, "CntSvr.exe"), Path.Combine(Application.StartupPath, "RestoreDatabase.exe")})
        For Each f In files
            For Each t In Assembly.LoadFrom(f).GetTypes().Where(Function(x) GetType(Form).IsAssignableFrom(x) AndAlso Not x.IsAbstract)
                Try
                    Using frm As Form = Activator.CreateInstance(t)
                    End Using
                Catch ex As Exception
                    failed.Add(t.FullName & ": " & ex.GetBaseException().Message)
                End Try
            Next
        Next
        Assert.Empty(failed)
    End Sub
End Class
