Namespace UPDataStructure
    ''' <summary>
    ''' Reads an update package: the version, the number of entries, then for each entry its size,
    ''' name, path and data. Entries are counted from 1.
    ''' </summary>
    Public Class ImportData
        Private banbenhao As String
        Private filelist As New List(Of Update.Form1.UpFileList)

        Public Sub IntLoad()
            banbenhao = Nothing
            filelist.Clear()
        End Sub

        ''' <summary>
        ''' False when the package is damaged: shorter than its layout, a negative size, or bytes
        ''' left over after the last entry.
        ''' </summary>
        Public Function InPutData(ByVal file As String) As Boolean
            Try
                Using reader As New System.IO.BinaryReader(System.IO.File.OpenRead(file))
                    banbenhao = reader.ReadString()
                    Dim zong As Long = reader.ReadInt64()
                    For i As Long = 1 To zong
                        Dim one As Update.Form1.UpFileList
                        one.size = reader.ReadInt64()
                        one.name = reader.ReadString()
                        one.path = reader.ReadString()
                        ' ReadBytes throws for a negative size and gives fewer bytes at the end of the file.
                        one.data = reader.ReadBytes(one.size)
                        If one.data.Length <> one.size Then
                            Return False
                        End If
                        filelist.Add(one)
                    Next
                    Return zong >= 0 AndAlso reader.BaseStream.Position = reader.BaseStream.Length
                End Using
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Function GetBanBenHao() As String
            Return banbenhao
        End Function

        Public Function GetZongTiaoShu() As Long
            Return filelist.Count
        End Function

        Public Sub GetOneData(ByRef size As Long, ByRef name As String, ByRef path As String, ByRef data() As Byte, ByVal i As Long)
            Dim one As Update.Form1.UpFileList = filelist(i - 1)
            size = one.size
            name = one.name
            path = one.path
            data = one.data
        End Sub
    End Class
End Namespace
