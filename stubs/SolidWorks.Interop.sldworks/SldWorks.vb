' Stand-in for the CAD host's application object, as its interop assembly shows it; the host itself
' is not rebuilt. It opens documents kept in the plain text files that ModelDoc2 describes.
Public Class SldWorks

    Public Property ActiveDoc As ModelDoc2

    ' Opens the file as the active document: type 1 for a part, 2 for an assembly. A file of the
    ' other kind is not opened; errors then tells so.
    Public Function OpenDoc6(fileName As String, type As Integer, options As Integer, configuration As String, ByRef errors As Integer, ByRef warnings As Integer) As ModelDoc2
        If type <> If(LCase(IO.Path.GetExtension(fileName)) = ".sldasm", 2, 1) Then
            errors = 1
            Return Nothing
        End If
        ActiveDoc = New ModelDoc2(fileName)
        Return ActiveDoc
    End Function

    Public Sub CloseDoc(name As String)
        ActiveDoc = Nothing
    End Sub
End Class
