' Stand-in for Windows' net.exe, of which the code runs only "net use <share> <pwd> /user:<uid>"
' and "net use <share> /del" (clsPublic.gCreateNetConnect / gRemoveNetConnect). The share is a local
' folder here: connecting succeeds when the folder exists, and there is nothing to disconnect.
Module modNet
    Function Main(ByVal args() As String) As Integer
        If args.Length < 2 OrElse args(0).ToLower() <> "use" Then
            Console.Error.WriteLine("The syntax of this command is: NET USE")
            Return 1
        End If
        If args.Length > 2 AndAlso args(2).ToLower() = "/del" Then
            Console.WriteLine(args(1) & " was deleted successfully.")
        ElseIf IO.Directory.Exists(args(1).Replace("\", IO.Path.DirectorySeparatorChar)) Then
            Console.WriteLine("The command completed successfully.")
        Else
            Console.Error.WriteLine("System error 53 has occurred." & vbCrLf & "The network path was not found.")
            Return 2
        End If
        Return 0
    End Function
End Module
