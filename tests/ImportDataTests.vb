''' <summary>
''' Checks ImportData against packages that Package.Build writes: one read gives back the version,
''' count and each entry, and each of three kinds of damage makes InPutData give False. Every read
''' goes through Read, which writes the bytes to a temporary file, resets the reader and deletes the
''' file afterwards.
''' </summary>
Public Class ImportDataTests
    Private ReadOnly reader As New UPDataStructure.ImportData

    Private Function Read(ByVal bytes() As Byte) As Boolean
        Dim file As String = Path.GetTempFileName()
        Try
            IO.File.WriteAllBytes(file, bytes)
            ' Clears the version and entries first, so a list left from an earlier read is not
            ' added to.
            reader.IntLoad()
            Return reader.InPutData(file)
        Finally
            IO.File.Delete(file)
        End Try
    End Function

    <Fact>
    Public Sub ReadsBackVersionCountAndEachEntry()
        Dim paths() As String = {"a.txt", "sub\deep\b.txt"}
        Assert.True(Read(Package.Build(paths)))
        Assert.Equal("2.0", reader.GetBanBenHao())
        Assert.Equal(2L, reader.GetZongTiaoShu())
        For i As Integer = 1 To 2
            Dim size As Long, name As String = Nothing, entryPath As String = Nothing, data() As Byte = Nothing
            ' Entries count from 1, so entry i is compared with paths(i - 1).
            reader.GetOneData(size, name, entryPath, data, i)
            Assert.Equal("entry " & i, name)
            Assert.Equal(paths(i - 1), entryPath)
            Assert.Equal(Package.Content(entryPath), data)
            Assert.Equal(CLng(data.Length), size)
        Next
    End Sub

    <Theory>
    <InlineData("truncated")>
    <InlineData("bytes left over")>
    <InlineData("negative size")>
    Public Sub DamagedPackageGivesFalse(ByVal damage As String)
        Dim bytes As New List(Of Byte)(Package.Build("a.txt"))
        Select Case damage
            Case "truncated"
                bytes.RemoveAt(bytes.Count - 1)
            Case "bytes left over"
                bytes.Add(0)
            Case "negative size"
                ' The first size follows the version ("2.0": 4 bytes) and the count (8 bytes).
                bytes.RemoveRange(12, 8)
                ' A size of -1 makes ReadBytes throw, which InPutData turns into False.
                bytes.InsertRange(12, BitConverter.GetBytes(-1L))
        End Select
        Assert.False(Read(bytes.ToArray()))
    End Sub
End Class
