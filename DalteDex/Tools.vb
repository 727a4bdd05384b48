' What the CAD host creates through COM, once 梦缘工具配置 has registered DalteDex.dll.
<Runtime.InteropServices.ComVisible(True), Runtime.InteropServices.ProgId("DalteDex.Tools")>
Public Class Tools

    ' Opens 零部件属性处理 and returns when it closes.
    Public Sub ShowBatchChAr()
        Using screen As New BatchChAr
            screen.ShowDialog()
        End Using
    End Sub
End Class

Module Host

    ' The CAD host, while 零部件属性处理 processes files.
    Public swApp As SolidWorks.Interop.sldworks.SldWorks
End Module
