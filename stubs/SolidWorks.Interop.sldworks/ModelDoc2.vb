' Stand-in for a part (.sldprt) or assembly (.sldasm) document of the CAD host. The document is a
' UTF-8 text file: its first line is the material, and each line after it one custom property,
' as name=value.
Public Class ModelDoc2

    Private ReadOnly path As String
    Private ReadOnly material As String
    Private ReadOnly properties As New Dictionary(Of String, String)

    Public ReadOnly Property ActiveView As New ModelView

    Friend Sub New(path As String)
        Me.path = IO.Path.GetFullPath(path.Replace("\"c, IO.Path.DirectorySeparatorChar))
        Dim lines As String() = IO.File.ReadAllLines(Me.path)
        material = lines(0)
        For Each line As String In lines.Skip(1)
            Dim i As Integer = line.IndexOf("=")
            properties(line.Substring(0, i)) = line.Substring(i + 1)
        Next
    End Sub

    Public Function GetTitle() As String
        Return IO.Path.GetFileNameWithoutExtension(path)
    End Function

    Public Function GetPathName() As String
        Return path
    End Function

    Public Function GetMaterialPropertyName2(configName As String, ByRef database As String) As String
        Return material
    End Function

    ' 30 is the API's type for text.
    Public Function GetCustomInfoType3(configuration As String, fieldName As String) As Integer
        Return If(properties.ContainsKey(fieldName), 30, 0)
    End Function

    Public Function CustomInfo2(configuration As String, fieldName As String) As String
        Return If(properties.ContainsKey(fieldName), properties(fieldName), "")
    End Function

    Public Function DeleteCustomInfo2(configuration As String, fieldName As String) As Boolean
        Return properties.Remove(fieldName)
    End Function

    ' Adds the property as text; where the name exists, or the type is unknown (0), nothing changes.
    Public Function AddCustomInfo3(configuration As String, fieldName As String, fieldType As Integer, fieldValue As String) As Boolean
        If fieldType = 0 OrElse properties.ContainsKey(fieldName) Then Return False
        properties.Add(fieldName, fieldValue)
        Return True
    End Function

    Public Sub SaveAs2(newName As String, saveAsVersion As Integer, saveAsCopy As Boolean, silent As Boolean)
        IO.File.WriteAllLines(newName.Replace("\"c, IO.Path.DirectorySeparatorChar), {material}.Concat(properties.Select(Function(p) p.Key & "=" & p.Value)))
    End Sub
End Class

' The document's view. FrameState tells how its window is shown; the stand-in shows none.
Public Class ModelView

    Public Property FrameState As Integer
End Class
