' Unpacks an update package whose file name is passed on the command line and writes each entry to
' a path under the application's startup folder. Form1_Load checks the package and starts Timer1.
' The single timer tick loads every entry into UpFile through packageReader, then deletes,
' recreates and writes each target file while updating the label and progress bar. The borderless
' window is dragged by sending the system a caption click, and the process ends on either button.
Imports System.IO

Namespace Update
Public Class Form1
    Inherits CCWin.SkinMain

    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="ReleaseCapture")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function
    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="SendMessage")> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function


    ''' <summary>
    ''' Holds the package contents: entries live at filelist indexes 1 to the count, and slot 0 is
    ''' left unused.
    ''' </summary>
    Public Structure UpDataList
        Public banbenhao As String
        Public filelist() As UpFileList
    End Structure

    Public Structure UpFileList
        Public size As Long
        Public name As String
        Public path As String
        Public data() As Byte
    End Structure
    Private UpFile As UpDataList
    Private packageReader As UPDataStructure.ImportData = New UPDataStructure.ImportData
    Private lujing As String
    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown, Label6.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized Then
            Me.DragWindow()
        End If
    End Sub
    Private Sub DragWindow()
        ' Releases the mouse capture so the simulated caption press can start the system's own
        ' window-move loop.
        Call ReleaseCapture()
        Call SendMessage(Me.Handle, &HA1, 2, 0) '非客户区按下鼠标  ,相当于标题栏
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With no argument there is no package to read, so the process ends at once.
        If Trim(Command$) = "" Then
            End
        End If

        lujing = Application.StartupPath & "\" & Trim(Command$)

        If File_Exist(lujing) Then
            '开始提取数据
            ReDim UpFile.filelist(0)
            Label1.Text = "请稍候，正在解析数据文件..."
            ' Parsing is deferred to a one-second timer so the form and its label are shown before
            ' the work blocks the UI thread.
            Timer1.Enabled = True
            Timer1.Interval = 1000


        Else

            End

        End If

    End Sub

    '判断文件是否存在
    Private Function File_Exist(ByVal DocumentName As String) As Boolean
        Try
            If System.IO.File.Exists(DocumentName) Then
                Dim TargetFile As IO.FileInfo
                TargetFile = New IO.FileInfo(DocumentName)
                ' A zero-length file counts as missing, so an empty package ends the program in
                ' Form1_Load.
                If TargetFile.Length <= 0 Then

                    File_Exist = False
                Else

                    File_Exist = True
                End If
                TargetFile = Nothing
            Else

                File_Exist = False
            End If

        Catch ex As ApplicationException
            File_Exist = False
        End Try
        GC.Collect()
    End Function


    ''' <summary>
    ''' Returns the absolute target path only when it lies strictly inside the startup folder, else
    ''' Nothing. With the start folder at C:\App, "sub\a.dll" gives C:\App\sub\a.dll, while
    ''' "..\x.dll" resolves to C:\x.dll and is refused.
    ''' </summary>
    Private Function ResolveEntryPath(ByVal entryPath As String) As String
        Try
            Dim baseDir As String = System.IO.Path.GetFullPath(Application.StartupPath)
            If Not baseDir.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) Then
                baseDir = baseDir & System.IO.Path.DirectorySeparatorChar
            End If
            Dim full As String = System.IO.Path.GetFullPath(Application.StartupPath & "\" & entryPath)
            If full.Length > baseDir.Length AndAlso full.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase) Then
                Return full
            End If
        Catch ex As Exception

        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Creates each missing folder above a file path. For C:\App\sub\a.dll it builds C:\, C:\App\
    ''' and C:\App\sub\ in turn. The last segment is treated as the file name and skipped, and
    ''' nothing is done if the file already exists.
    ''' </summary>
    Private Sub ConvertDir(ByVal pdir As String)
        Try

            If System.IO.File.Exists(pdir) = False Then
                Dim str() As String = pdir.Split("\"c, "/"c)
                Dim ldir As String = String.Empty
                For i As Integer = 0 To str.Length - 2
                    ldir = ldir & str(i).Trim & "\"
                    If Not System.IO.Directory.Exists(ldir) Then
                        System.IO.Directory.CreateDirectory(ldir)
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled first so the whole update runs on a single tick.
        Timer1.Enabled = False
        packageReader.IntLoad()
        If packageReader.InPutData(lujing) = True Then

            Dim zong As Long = 0
            zong = packageReader.GetZongTiaoShu
            Me.UpFile.banbenhao = packageReader.GetBanBenHao()
            ' Sized to the count so the loops can use indexes 1 to zong directly.
            ReDim UpFile.filelist(zong)

            ' The bar runs from 1 to zong+1. With zong = 4 the maximum is 5, and after entry i the
            ' value is i+1, so the last entry fills it.
            Me.ProgressBar1.Maximum = zong + 1
            Me.ProgressBar1.Value = 1
            For i As Long = 1 To zong
                Application.DoEvents()
                ' With zong = 4, entry 1 shows 25%. When zong is 0 neither loop runs and the
                ' update reports success.
                Label1.Text = "正在提取数据..." & CInt((i / zong) * 100).ToString & "%"
                packageReader.GetOneData(UpFile.filelist(i).size, UpFile.filelist(i).name, UpFile.filelist(i).path, UpFile.filelist(i).data, i)
                Me.ProgressBar1.Value = i + 1
            Next
            Me.ProgressBar1.Value = 1
            Dim shibai As Boolean = False
            For i As Long = 1 To zong
                Application.DoEvents()
                Label1.Text = "正在释放文件..." & CInt((i / zong) * 100).ToString & "%"
                ' Entries that resolve outside the startup folder are skipped without setting
                ' shibai.
                Dim target As String = ResolveEntryPath(UpFile.filelist(i).path)
                If target IsNot Nothing Then
                    '判断文件是否存在，存在则删除
                    Try
                        ' An existing empty file is not deleted here, but File.Create below still
                        ' truncates it.
                        If File_Exist(target) Then
                            Kill(target)
                        End If
                    Catch ex As Exception
                        ' A locked file is retried while pumping messages, up to 40000 failed
                        ' attempts. If all of them fail, File.Create usually fails as well and the
                        ' failure is recorded in shibai.
                        Dim retrying As Boolean = True
                        Dim failures As Long = 0
                        While (retrying = True)

                            Application.DoEvents()
                            Try
                                Kill(target)
                                retrying = False
                            Catch exx As Exception
                                failures = failures + 1
                                If failures > 40000 Then
                                    retrying = False
                                End If
                            End Try

                        End While

                    End Try
                    '判断各级文件目录是否存在，不存在则进行创建
                    ConvertDir(target)


                    '创建新文件
                    Try
                        ' File.Create overwrites any file still present and throws if the folder
                        ' could not be made.
                        Using stream As System.IO.FileStream = System.IO.File.Create(target)
                            stream.Write(UpFile.filelist(i).data, 0, UpFile.filelist(i).data.Length)
                            stream.Close()
                        End Using
                    Catch ex As Exception
                        shibai = True
                    End Try
                End If

                Me.ProgressBar1.Value = i + 1
            Next

            ' One failed write marks the whole update as failed, but the entries after it are
            ' still written.
            If shibai Then
                Label1.Text = "更新失败，部分文件无法写入！"
            Else
                Label1.Text = "更新完成！"
            End If
            Me.PngButton1.Enabled = True
            Me.Button1.Visible = True
        Else
            Label1.Text = "更新失败，数据包已损坏！"
            Me.PngButton1.Enabled = True
            Me.Button1.Visible = True
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        End
    End Sub

    Private Sub PngButton1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PngButton1.MouseClick
        End
    End Sub

End Class

End Namespace
