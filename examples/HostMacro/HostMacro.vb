' Does the CAD host's part and no more: as a macro in the host would, it creates DalteDex's COM class
' by its ProgId and opens 零部件属性处理, which returns when the screen closes.
Module HostMacro

    Sub Main()
        CreateObject("DalteDex.Tools").ShowBatchChAr()
    End Sub
End Module
