Public Class PartTests

    ' Installs 梦缘工具配置 in a new folder, with DalteDex.dll where asked, starts it there, clicks the
    ' button and returns what it printed and showed.
    Private Function Run(button As String, Optional withDalteDex As Boolean = True) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        ' names(0) must stay the driver, since that copy is the one mono starts.
        Dim names As New List(Of String) From {GetType(PartDriver).Assembly.Location, GetType(梦缘工具.Form1).Assembly.Location}
        If withDalteDex Then names.Add(GetType(DalteDex.Tools).Assembly.Location)
        For Each name As String In names
            File.Copy(name, Path.Combine(folder, Path.GetFileName(name)))
        Next
        ' The driver's path is quoted in case the temp path has spaces. An empty button leaves the
        ' driver without an argument, so it clicks nothing and prints still open.
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(folder, Path.GetFileName(names(0))) & """ " & button) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(start)
            ' Killed after 60 seconds, so a window that never closes fails the test instead of
            ' hanging it.
            Dim exited As Boolean = p.WaitForExit(60000)
            If Not exited Then p.Kill()
            Assert.True(exited)
            Assert.Equal(0, p.ExitCode)
            Dim output As String = p.StandardOutput.ReadToEnd()
            ' The script's own del line must leave no temp.bat behind.
            Assert.False(File.Exists(Path.Combine(folder, "temp.bat")))
            Directory.Delete(folder, True)
            Return output
        End Using
    End Function

    <Fact>
    Public Sub StartShowsTheNoticesAndTheButtons()
        Dim output As String = Run("")
        For Each text As String In {"注意：必需右键以管理员方式运行本程序！", "程序移动位置时一定要重新注册！", "注册", "卸载", "退出", "still open"}
            Assert.Contains(text, output)
        Next
    End Sub

    <Fact>
    Public Sub RegisterRunsRegasmWithCodebase()
        Dim output As String = Run("Button3")
        Assert.Contains("regasm: registered DalteDex.dll (/codebase)" & vbLf & "注册完毕！", output)
    End Sub

    <Fact>
    Public Sub UnregisterRunsRegasmWithU()
        Dim output As String = Run("Button4")
        Assert.Contains("regasm: unregistered DalteDex.dll (/U)" & vbLf & "卸载完毕！", output)
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgram()
        Assert.DoesNotContain("still open", Run("Button2"))
    End Sub

    <Fact>
    Public Sub RegisterWithoutDalteDexSaysSoAndGoesOn()
        Dim output As String = Run("Button3", False)
        Assert.Contains("regasm: can't find DalteDex.dll" & vbLf & "注册完毕！", output)
    End Sub
End Class
