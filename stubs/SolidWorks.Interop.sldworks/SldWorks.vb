' Stand-in for the CAD host's application object, as its interop assembly shows it; the host itself
' is not rebuilt. It opens documents kept in the plain text files that ModelDoc2 describes.
Public Class SldWorks

    Public Property ActiveDoc As ModelDoc2

    ' Opens the document at templateName as the active document; the paper is not used.
    Public Function NewDocument(templateName As String, paperSize As Integer, width As Double, height As Double) As ModelDoc2
        ActiveDoc = New ModelDoc2(templateName)
        Return ActiveDoc
    End Function

    Public Sub CloseDoc(name As String)
        ActiveDoc = Nothing
    End Sub
End Class
