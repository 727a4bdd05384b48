Public Class Form1

    ''' <summary>
    ''' Exiting here ends the whole application, not just this window.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Application.Exit()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim path As String
        path = Application.StartupPath
        ' File number 1 is fixed, and OpenMode.Output overwrites any earlier temp.bat in the
        ' startup folder.
        FileOpen(1, path & "\temp.bat", OpenMode.Output, OpenAccess.Default, OpenShare.Default)
        PrintLine(1, "cd " & Chr(34) & path & Chr(34))
        PrintLine(1, "")
        ' cd alone does not change the drive in cmd, so the drive letter is run as its own
        ' command. For example, "D:\Tools" yields "D:".
        PrintLine(1, Strings.Left(path, 2))
        PrintLine(1, "")
        ' /codebase also records the DLL's file path when it registers its types.
        PrintLine(1, Chr(34) & "C:\Windows\Microsoft.NET\Framework64\v4.0.30319\regasm.exe" & Chr(34) & " " & Chr(34) & "DalteDex.dll" & Chr(34) & " /codebase")
        ' The script deletes itself once regasm returns.
        PrintLine(1, "del temp.bat")
        PrintLine(1, "")
        FileClose(1)
        ' Shell does not wait here, so the message below may appear before regasm finishes.
        Shell(path & "\temp.bat", AppWinStyle.Hide)
        MsgBox("注册完毕！")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim path As String
        path = Application.StartupPath
        FileOpen(1, path & "\temp.bat", OpenMode.Output, OpenAccess.Default, OpenShare.Default)
        PrintLine(1, "cd " & Chr(34) & path & Chr(34))
        PrintLine(1, "")
        PrintLine(1, Strings.Left(path, 2))
        PrintLine(1, "")
        ' Same script as registration, but /U unregisters the DLL's types.
        PrintLine(1, Chr(34) & "C:\Windows\Microsoft.NET\Framework64\v4.0.30319\regasm.exe" & Chr(34) & " " & Chr(34) & "DalteDex.dll" & Chr(34) & " /U")
        PrintLine(1, "del temp.bat")
        PrintLine(1, "")
        FileClose(1)
        Shell(path & "\temp.bat", AppWinStyle.Hide)
        MsgBox("卸载完毕！")
    End Sub

End Class
