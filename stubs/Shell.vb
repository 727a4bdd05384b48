' Stand-in for Microsoft.VisualBasic's Shell, built into 梦缘工具配置 where the OS is not Windows,
' which has no command interpreter and no regasm. It carries out the script that Form1 writes, as
' cmd would: cd, regasm (which it only reports) and del; any other line, such as the drive, is passed over.
Module ShellStandIn

    Sub Shell(ByVal PathName As String, ByVal Style As AppWinStyle)
        Dim folder As String = IO.Path.GetDirectoryName(PathName)
        For Each line As String In IO.File.ReadAllLines(PathName)
            Dim words As String() = Split(line, Chr(34))
            If line.StartsWith("cd ") Then
                folder = words(1)
            ElseIf line.StartsWith("del ") Then
                IO.File.Delete(IO.Path.Combine(folder, Mid(line, 5)))
            ElseIf words.Length > 3 AndAlso words(1).EndsWith("regasm.exe") Then
                If Not IO.File.Exists(IO.Path.Combine(folder, words(3))) Then
                    Console.WriteLine("regasm: can't find " & words(3))
                ElseIf line.EndsWith("/U") Then
                    Console.WriteLine("regasm: unregistered " & words(3) & " (/U)")
                Else
                    Console.WriteLine("regasm: registered " & words(3) & " (/codebase)")
                End If
            End If
        Next
    End Sub
End Module
