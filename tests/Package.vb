''' <summary>
''' Writes update packages in the layout that ImportData reads. Entry i (from 1) is named "entry i",
''' lies at the given path and holds Content(path).
''' </summary>
Module Package
    Function Build(ByVal ParamArray paths() As String) As Byte()
        Using stream As New MemoryStream, writer As New BinaryWriter(stream)
            writer.Write("2.0")
            writer.Write(CLng(paths.Length))
            For i As Integer = 0 To paths.Length - 1
                Dim data() As Byte = Content(paths(i))
                writer.Write(CLng(data.Length))
                writer.Write("entry " & (i + 1))
                writer.Write(paths(i))
                writer.Write(data)
            Next
            Return stream.ToArray()
        End Using
    End Function

    Function Content(ByVal path As String) As Byte()
        Return Text.Encoding.UTF8.GetBytes("new " & path)
    End Function
End Module
