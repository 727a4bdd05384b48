' Lets the user pick a folder, lists the SolidWorks part and assembly files in it, and then
' rewrites chosen custom properties in each listed file. Use starts at the folder text box, which
' is filled from the registry value "path" on load or by the browse button. The list button then
' fills ListBox1 with bare file names, and selected entries can be removed. The run button rejoins
' each name with the current folder, opens the file, and rebuilds the checked properties. It takes
' values from the document title, its material and the registry value "Designer", then saves and
' closes each file.
Imports Microsoft.Win32
Imports SolidWorks.Interop.sldworks
Public Class BatchChAr
    Private lastePath As String
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim d As FolderBrowserDialog
        ' The dialog opens again until OK returns a non-empty path; Cancel leaves TextBox1 as it
        ' was.
        Do
            d = New FolderBrowserDialog
            If d.ShowDialog = Windows.Forms.DialogResult.OK Then
                TextBox1.Text = d.SelectedPath
                If TextBox1.Text <> "" Then Exit Do
            Else
                Exit Sub
            End If
        Loop
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ListBox1.Items.Clear()
        Dim fp As String
        ' Dir on a folder path with a trailing backslash lists the files in it, one per call, and
        ' returns an empty string when done.
        fp = TextBox1.Text & "\"
        Dim myName As String
        myName = Dir(fp, vbNormal)   ' 开始检索
        Do Until myName = ""    ' 空字符串表示文件检索文件结束
            ' The check uses the last seven characters in lowercase, so "Bracket.SLDPRT" matches
            ' ".sldprt"; only the name is stored, not the folder.
            If LCase(Microsoft.VisualBasic.Right(myName, 7)) = ".sldprt" Or LCase(Microsoft.VisualBasic.Right(myName, 7)) = ".sldasm" Then
                ListBox1.Items.Add(myName)
            End If
            myName = Dir()   ' 返回下一个文件。
        Loop
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        ' Removing shifts SelectedItems, so the loop runs from the end to avoid skipping entries.
        For i As Integer = ListBox1.SelectedItems.Count - 1 To 0 Step -1
            ListBox1.Items.Remove(ListBox1.SelectedItems(i))
        Next
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        swApp = New SldWorks

        ' The maximum equals the file count, so each finished file moves the bar one step.
        ProgressBar1.Maximum = ListBox1.Items.Count
        ProgressBar1.Minimum = 0
        ProgressBar1.Step = 1
        ProgressBar1.Value = 0
        Dim v As Integer = 0

        For Each fileName As Object In ListBox1.Items
            Dim filePath As String
            filePath = TextBox1.Text & "\" & fileName
            Dim swDoc As ModelDoc2
            ' Assemblies open as document type 2 and parts as type 1. The returned reference is
            ' then replaced by ActiveDoc, so the later calls assume the opened file is the active
            ' one.
            swDoc = swApp.OpenDoc6(filePath, If(LCase(Microsoft.VisualBasic.Right(filePath, 7)) = ".sldasm", 2, 1), 1, "", 0, 0)
            swDoc = swApp.ActiveDoc

            swApp.ActiveDoc.ActiveView.FrameState = 1


            Dim material As String
            Dim database As String
            Dim titlename As String
            Dim pathName As String
            Dim drawingName As String
            Dim Designer As String
            database = ""   '材料库
            titlename = swApp.ActiveDoc.GetTitle   ' 取图纸标题开始位置
            pathName = swApp.ActiveDoc.GetPathName  '取路径
            ' For example, "A-001 Big Bracket" gives number "A-001" and name "Big", because only
            ' the second word is kept.
            Dim nameList As String() = Split(titlename, " ")
            ' The first word of the title becomes the drawing number and the second the name; a
            ' title with no space has no name.
            drawingName = If(nameList.Length > 1, nameList(1), "")  '图名
            Dim number As String = nameList(0)  '图号
            Dim extension As String
            extension = LCase(Microsoft.VisualBasic.Right(pathName, 7))
            ' Assemblies get a single-space material; parts read the material of the "Default"
            ' configuration.
            If extension = ".sldasm" Then
                material = " "
            Else
                material = swDoc.GetMaterialPropertyName2("Default", database)
            End If
            Designer = ""
            Dim keyText As String
            keyText = "Software\Microsoft\Windows\CurrentVersion\solidworks\"
            Dim key As RegistryKey
            Dim regkey As RegistryKey
            key = Registry.CurrentUser
            ' If the registry key is missing, this file is closed unchanged and the whole batch
            ' stops. Files before it are already saved.
            Try
                ' A missing key makes OpenSubKey return Nothing, and GetValue then throws, which
                ' leads to the Catch.
                regkey = key.OpenSubKey(keyText, True)
                Designer = regkey.GetValue("Designer")
                regkey.Close()
            Catch ee As Exception
                MsgBox("请到属性设置中设置签名， 再执行此操作！")
                swApp.CloseDoc(filePath)
                Exit Sub
            End Try
            Dim fieldType As Integer
            ' The type of the existing 材料 property is reused for every property added below;
            ' without one they are added as text (30).
            fieldType = swDoc.GetCustomInfoType3("", "材料")
            ' A result of 0 is taken to mean no 材料 property exists.
            If fieldType = 0 Then fieldType = 30
            Dim brand As String
            ' 品牌 is read before the deletes, so the 图号 delete and the 图号 add below apply the same
            ' test.
            brand = swDoc.CustomInfo2("", "品牌")
            Try
                ' Each chosen property is deleted first, so the add below writes a fresh value;
                ' 图号 only where it is written again below.
                ' Errors from the deletes are ignored.
                If CheckBox1.Checked = True And (brand = "" Or Microsoft.VisualBasic.Left(brand, 1) = " ") Then
                    swDoc.DeleteCustomInfo2("", "图号")
                End If
                If CheckBox2.Checked = True Then
                    swDoc.DeleteCustomInfo2("", "名称")
                End If

                If CheckBox3.Checked = True Then
                    swDoc.DeleteCustomInfo2("", "材料")
                End If
                If CheckBox4.Checked = True Then
                    swDoc.DeleteCustomInfo2("", "设计")
                End If

                If CheckBox5.Checked = True Then
                    swDoc.DeleteCustomInfo2("", "设计日期")
                End If
            Catch ex As Exception

            End Try

            If CheckBox1.Checked = True Then
                ' The drawing number is written only when 品牌 is empty or starts with a space;
                ' otherwise the existing one stays.
                If brand = "" Or Microsoft.VisualBasic.Left(brand, 1) = " " Then
                    swDoc.AddCustomInfo3("", "图号", fieldType, number)
                End If
            End If

            If CheckBox2.Checked = True Then
                swDoc.AddCustomInfo3("", "名称", fieldType, drawingName)
            End If
            If CheckBox3.Checked = True Then
                swDoc.AddCustomInfo3("", "材料", fieldType, material)
            End If
            If CheckBox4.Checked = True Then
                swDoc.AddCustomInfo3("", "设计", fieldType, Designer)
            End If
            If CheckBox5.Checked = True Then
                ' The date is written as a four-digit year, a two-digit month and a two-digit day,
                ' separated by dots.
                swDoc.AddCustomInfo3("", "设计日期", fieldType, DateTime.Now.ToString("yyyy.MM.dd"))
            End If

            ' The file is saved over itself at its original path before it is closed.
            swDoc.SaveAs2(filePath, 0, False, False)

            swApp.CloseDoc(filePath)
            v = v + 1
            ProgressBar1.Value = v

        Next
        MsgBox("已处理完成！")
        ' The bar is reset only after the completion message is dismissed.
        ProgressBar1.Value = 0

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Errors raised while disposing or hiding the form are ignored.
        On Error Resume Next
        swApp = Nothing
        Me.Dispose()
        Me.Hide()

    End Sub

    Private Sub BatchChAr_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


        Try
            Dim key As RegistryKey
            key = Registry.CurrentUser
            Dim regkey As RegistryKey
            Dim keyText As String
            keyText = "Software\Microsoft\Windows\CurrentVersion\solidworks\"
            ' The folder is restored from the same key that holds "Designer"; if the key is
            ' missing, the error is swallowed and the folder box stays empty.
            regkey = key.OpenSubKey(keyText, True)
            TextBox1.Text = regkey.GetValue("path")
            regkey.Close()
        Catch ex As Exception
        End Try

    End Sub
End Class
