''' <summary>
''' Drives 零部件属性处理 through its COM entry point. Before each test, the test folder and a designer are
''' put in the current user's registry, and they are removed after it. Run shows the screen modally
''' and works it from a 100 ms timer that ticks inside the dialog's message loop. The timer hands
''' the screen to a test's action, records and closes message boxes, answers folder dialogs in turn,
''' and then clicks 取消退出. The tests then check the text box, the sorted list, the recorded messages
''' and the property lines written back into the plain-text documents.
''' </summary>
Public Class DalteDexTests
    Implements IDisposable

    Private Const Key As String = "Software\Microsoft\Windows\CurrentVersion\solidworks\"
    ''' <summary>
    ''' A random folder under the temp path, created for each class instance. xUnit makes a new
    ''' instance for each test, so each test gets a folder of its own.
    ''' </summary>
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly messages As New List(Of String)

    ' Each test starts with the registry values that the screen reads: this test's folder and a designer.
    Public Sub New()
        Using settings As RegistryKey = Registry.CurrentUser.CreateSubKey(Key)
            settings.SetValue("path", folder)
            settings.SetValue("Designer", "张三")
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' False lets Dispose pass when a test has already deleted the key, as
        ' ProcessWithoutTheRegistryKeyStopsAndLeavesTheFile does. The folder goes with everything
        ' the screen wrote into it.
        Registry.CurrentUser.DeleteSubKeyTree(Key, False)
        Directory.Delete(folder, True)
    End Sub

    ' Opens 零部件属性处理 as the host does, runs act on it once it shows, then clicks 取消退出. Meanwhile
    ' each message box is closed and its text kept in messages, and each folder dialog is answered
    ' with the next of answers: OK with that folder, or Cancel where it is Nothing.
    Private Function Run(act As Action(Of BatchChAr), ParamArray answers As String()) As BatchChAr
        Dim screen As BatchChAr = Nothing
        Dim failure As Exception = Nothing
        ' Index into answers. A test must give one answer for each folder dialog its action opens,
        ' or this index runs past the array.
        Dim answered As Integer
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                ' ToArray copies the open forms first, so closing one inside the loop doesn't
                ' change the collection being walked.
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    Select Case f.GetType().Name
                        ' The message box form's private msgbox_text field is read through
                        ' PartDriver's Field.
                        Case "MessageBoxForm"
                            messages.Add(Field(f, "msgbox_text"))
                            f.Close()
                        Case "DialogForm"
                            ' The path goes onto the FolderBrowserDialog that owns this form
                            ' before the result is set, so the screen reads the answered folder
                            ' once the dialog returns. A Nothing answer leaves the path alone and
                            ' cancels.
                            If answers(answered) IsNot Nothing Then CType(Field(f, "owner"), FolderBrowserDialog).SelectedPath = answers(answered)
                            f.DialogResult = If(answers(answered) Is Nothing, DialogResult.Cancel, DialogResult.OK)
                            answered += 1
                        Case Else
                            ' Any other form is taken as the screen the first time it appears. On
                            ' later ticks the screen itself lands here again, so this branch also
                            ' bounds how long it may stay open.
                            If screen Is Nothing Then
                                screen = f
                                ' Run from the message queue, not within this tick, so that the timer goes on ticking.
                                f.BeginInvoke(New MethodInvoker(
                                    Sub()
                                        Try
                                            act(screen)
                                        Catch ex As Exception
                                            failure = ex
                                        End Try
                                        ' Clicked even after a failure, so that ShowBatchChAr
                                        ' returns and the failure reaches the assertion instead of
                                        ' hanging the test.
                                        Click(screen, "Button3")
                                    End Sub))
                            ElseIf watch.Elapsed.TotalSeconds > 20 Then
                                ' After 20 seconds the screen is closed and the test fails with
                                ' this timeout, where neither the action nor 取消退出 closed it.
                                failure = New TimeoutException("零部件属性处理 is still open")
                                f.Close()
                            End If
                    End Select
                Next
            End Sub
        timer.Start()
        ' Blocks until the screen closes. The timer ticks inside that modal loop, since a Windows
        ' Forms timer only ticks while messages are pumped.
        CreateObject("DalteDex.Tools").ShowBatchChAr()
        timer.Dispose()
        ' Checked on the test's thread after the screen has closed, so an exception inside the
        ' action, or a timeout, fails the test.
        Assert.Null(failure)
        Return screen
    End Function

    Private Shared Function Find(Of T As Control)(screen As Form, name As String) As T
        ' Searches nested controls too and takes the first match. A name that isn't on the screen
        ' throws.
        Return CType(screen.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Sub Click(screen As Form, name As String)
        Find(Of Button)(screen, name).PerformClick()
    End Sub

    Private Shared Function Items(screen As Form) As String()
        ' Ordinal order makes the result independent of the list's own order. Uppercase sorts
        ' first, so B.SLDASM (B is 66) comes before a.sldprt (a is 97).
        Return Find(Of ListBox)(screen, "ListBox1").Items.Cast(Of String).OrderBy(Function(s) s, StringComparer.Ordinal).ToArray()
    End Function

    Private Sub WriteFiles(ParamArray names As String())
        For Each name As String In names
            ' Empty files are enough for listing and deleting. Only the processing test needs
            ' documents in the text form that ModelDoc2 reads.
            File.WriteAllText(Path.Combine(folder, name), "")
        Next
    End Sub

    <Fact>
    Public Sub OpensWithThePathFromTheRegistry()
        Dim box As String = Nothing
        Run(Sub(screen) box = Find(Of TextBox)(screen, "TextBox1").Text)
        Assert.Equal(folder, box)
    End Sub

    <Fact>
    Public Sub PathAsksAgainAfterAnEmptyChoiceAndCancelKeepsIt()
        Dim chosen As String = Path.Combine(folder, "parts")
        Dim boxes As New List(Of String)
        Run(Sub(screen)
                Click(screen, "Button4")
                boxes.Add(Find(Of TextBox)(screen, "TextBox1").Text)
                Click(screen, "Button4")
                boxes.Add(Find(Of TextBox)(screen, "TextBox1").Text)
            End Sub, "", chosen, Nothing)
        Assert.Equal({chosen, chosen}, boxes)
    End Sub

    <Fact>
    Public Sub ReadListsOnlyPartsAndAssemblies()
        WriteFiles("a.sldprt", "B.SLDASM", "c.SldPrt", "notes.txt", "d.sldprt.bak")
        Dim listed As String() = Nothing
        Run(Sub(screen)
                Click(screen, "Button1")
                listed = Items(screen)
            End Sub)
        ' Extensions match regardless of case, while notes.txt and d.sldprt.bak are left out.
        Assert.Equal({"B.SLDASM", "a.sldprt", "c.SldPrt"}, listed)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedFiles()
        WriteFiles("a.sldprt", "b.sldprt", "c.sldasm")
        Dim listed As String() = Nothing
        Run(Sub(screen)
                Click(screen, "Button1")
                Dim list As ListBox = Find(Of ListBox)(screen, "ListBox1")
                ' Two items are selected at once. After Button5, the list must show only the file
                ' that wasn't selected.
                list.SetSelected(list.Items.IndexOf("a.sldprt"), True)
                list.SetSelected(list.Items.IndexOf("c.sldasm"), True)
                Click(screen, "Button5")
                listed = Items(screen)
            End Sub)
        Assert.Equal({"b.sldprt"}, listed)
    End Sub

    <Fact>
    Public Sub ProcessWritesTheTickedProperties()
        ' Each document is its material line followed by name=value properties. The title splits
        ' at the space into 图号 and 名称, so P-03, which has no space, gets an empty 名称.
        File.WriteAllLines(Path.Combine(folder, "P-01 支架.sldprt"), {"Q235", "图号=old"})
        File.WriteAllLines(Path.Combine(folder, "A-02 总成.SLDASM"), {"", "品牌=X", "图号=old"})
        File.WriteAllLines(Path.Combine(folder, "P-03.sldprt"), {"Q345"})
        Run(Sub(screen)
                Click(screen, "Button1")
                For Each box As String In {"CheckBox1", "CheckBox2", "CheckBox4", "CheckBox5"}
                    Find(Of CheckBox)(screen, box).Checked = True
                Next
                Click(screen, "Button2")
            End Sub)
        ' The design date as the screen writes it, in yyyy.MM.dd form with dots.
        Dim today As String = "设计日期=" & Date.Now.ToString("yyyy.MM.dd")
        Assert.Equal({"已处理完成！"}, messages)
        Assert.Equal({"Q235", "图号=P-01", "名称=支架", "材料=Q235", "设计=张三", today}.OrderBy(Function(s) s), File.ReadAllLines(Path.Combine(folder, "P-01 支架.sldprt")).OrderBy(Function(s) s))
        Assert.Equal({"", "品牌=X", "图号=old", "名称=总成", "材料= ", "设计=张三", today}.OrderBy(Function(s) s), File.ReadAllLines(Path.Combine(folder, "A-02 总成.SLDASM")).OrderBy(Function(s) s))
        Assert.Equal({"Q345", "图号=P-03", "名称=", "材料=Q345", "设计=张三", today}.OrderBy(Function(s) s), File.ReadAllLines(Path.Combine(folder, "P-03.sldprt")).OrderBy(Function(s) s))
    End Sub

    <Fact>
    Public Sub ProcessWithoutTheRegistryKeyStopsAndLeavesTheFile()
        ' This throws if the key is missing, which the constructor rules out. Without the key,
        ' TextBox1 starts empty and the folder has to be typed in.
        Registry.CurrentUser.DeleteSubKeyTree(Key)
        File.WriteAllLines(Path.Combine(folder, "P-01 支架.sldprt"), {"Q235", "图号=old"})
        Dim box As String = Nothing
        Run(Sub(screen)
                box = Find(Of TextBox)(screen, "TextBox1").Text
                Find(Of TextBox)(screen, "TextBox1").Text = folder
                Click(screen, "Button1")
                Click(screen, "Button2")
            End Sub)
        Assert.Equal("", box)
        ' Only the message asking for a signature appears, and the file keeps its original lines.
        Assert.Equal({"请到属性设置中设置签名， 再执行此操作！"}, messages)
        Assert.Equal({"Q235", "图号=old"}, File.ReadAllLines(Path.Combine(folder, "P-01 支架.sldprt")))
    End Sub

    <Fact>
    Public Sub CancelClosesTheScreen()
        ' Closing a modal form doesn't dispose it. The Using in Tools.ShowBatchChAr does, so a
        ' disposed screen shows that 取消退出 closed it and ShowBatchChAr returned.
        Assert.True(Run(Sub(screen) Exit Sub).IsDisposed)
    End Sub
End Class
