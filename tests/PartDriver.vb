' Runs 梦缘工具配置 from its entry point in a process of its own, so that Application.StartupPath is
' the folder of this program. It prints the texts on the window, clicks the button named in its
' argument, prints and closes each message box, and prints "still open" where the window outlives it.
Module PartDriver

    Sub Main(args As String())
        Dim clicked As Boolean
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    If Not TypeOf f Is 梦缘工具.Form1 Then
                        Console.WriteLine(Field(f, "msgbox_text"))
                        f.Close()
                        Exit Sub
                    End If
                Next
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    If clicked Then
                        Console.WriteLine("still open")
                        f.Close()
                    Else
                        clicked = True
                        For Each c As Control In f.Controls
                            Console.WriteLine(c.Text)
                        Next
                        ' Clicked from the message queue, not within this tick, so that the timer goes on ticking.
                        If args.Length > 0 Then f.BeginInvoke(New MethodInvoker(AddressOf CType(f.Controls(args(0)), Button).PerformClick))
                    End If
                Next
            End Sub
        timer.Start()
        GetType(梦缘工具.Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
    End Sub

    ' A private field of a Windows Forms dialog, such as the text of a message box.
    Function Field(f As Form, name As String) As Object
        Return f.GetType().GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
    End Function
End Module
