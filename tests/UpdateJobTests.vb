''' <summary>
''' Starts the built App.exe under Mono (MONO_IOMAP=all) from a scratch copy of its folder, on the display
''' that xvfb-run gives, finds its windows by their text with xwininfo and clicks with xdotool. The program
''' is single-instance, so each test ends its process before the next one starts.
''' </summary>
Public Class UpdateJobTests
    Implements IDisposable

    Private ReadOnly scratch As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly folder As String = Path.Combine(scratch, "app")
    Private program As Process

    Public Sub New()
        Directory.CreateDirectory(folder)
        For Each file As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            IO.File.Copy(file, Path.Combine(folder, Path.GetFileName(file)))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not program.HasExited Then
            program.Kill()
            program.WaitForExit()
        End If
        Directory.Delete(scratch, True)
    End Sub

    Private Sub Start(ByVal package As String)
        Dim info As New ProcessStartInfo("mono", "App.exe " & package) With {.WorkingDirectory = folder, .UseShellExecute = False}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        program = Process.Start(info)
    End Sub

    Private Shared Function Run(ByVal tool As String, ByVal arguments As String) As String
        Dim info As New ProcessStartInfo(tool, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}
        info.EnvironmentVariables("LC_ALL") = "C.UTF-8"
        Using started As Process = Process.Start(info)
            Dim output As String = started.StandardOutput.ReadToEnd()
            started.WaitForExit()
            Return output
        End Using
    End Function

    ''' <summary>Waits up to 30 seconds for the first window that shows the text; gives its place on the screen.</summary>
    Private Shared Function WaitForWindow(ByVal text As String) As Rectangle
        ' A line of xwininfo: 0x200065 "退出更新": ()  70x23+377+5  +792+557
        Dim line As New Text.RegularExpressions.Regex("""" & text & """: .*? (\d+)x(\d+)\S*\s+\+(-?\d+)\+(-?\d+)")
        Dim waited As Stopwatch = Stopwatch.StartNew()
        Do
            Dim found = line.Match(Run("xwininfo", "-root -tree"))
            If found.Success Then
                Return New Rectangle(found.Groups(3).Value, found.Groups(4).Value, found.Groups(1).Value, found.Groups(2).Value)
            End If
            Assert.True(waited.Elapsed.TotalSeconds < 30, "no window shows " & text)
            Threading.Thread.Sleep(200)
        Loop
    End Function

    <Fact>
    Public Sub WritesEachEntryInsideTheFolderAndSkipsTheOthers()
        File.WriteAllText(Path.Combine(folder, "old.txt"), "old bytes, longer than the new ones")
        File.WriteAllBytes(Path.Combine(folder, "update.dat"), Package.Build("..\outside.txt", "..\app2\sibling.txt", "a.txt", "sub\deep\b.txt", "old.txt"))
        Start("update.dat")
        WaitForWindow("更新完成！")
        For Each entry As String In {"a.txt", "sub\deep\b.txt", "old.txt"}
            Assert.Equal(Package.Content(entry), File.ReadAllBytes(Path.Combine(folder, entry.Replace("\"c, Path.DirectorySeparatorChar))))
        Next
        Assert.Equal({folder}, Directory.GetFileSystemEntries(scratch))
    End Sub

    ''' <summary>A file named "sub" stands where the entry needs a folder, so that entry cannot be written.</summary>
    <Fact>
    Public Sub ReportsAnEntryThatCannotBeWritten()
        File.WriteAllText(Path.Combine(folder, "sub"), "a file, not a folder")
        File.WriteAllBytes(Path.Combine(folder, "update.dat"), Package.Build("sub\b.txt", "a.txt"))
        Start("update.dat")
        WaitForWindow("更新失败，部分文件无法写入！")
        Assert.Equal(Package.Content("a.txt"), File.ReadAllBytes(Path.Combine(folder, "a.txt")))
    End Sub

    <Fact>
    Public Sub DamagedPackageWritesNothing()
        Dim bytes() As Byte = Package.Build("a.txt")
        ReDim Preserve bytes(bytes.Length - 2)
        File.WriteAllBytes(Path.Combine(folder, "update.dat"), bytes)
        Start("update.dat")
        WaitForWindow("更新失败，数据包已损坏！")
        Assert.False(File.Exists(Path.Combine(folder, "a.txt")))
    End Sub

    <Theory>
    <InlineData("")>
    <InlineData("missing.dat")>
    <InlineData("empty.dat")>
    Public Sub EndsAtOnceWithoutAPackage(ByVal package As String)
        File.WriteAllBytes(Path.Combine(folder, "empty.dat"), {})
        Start(package)
        Assert.True(program.WaitForExit(10000))
    End Sub

    ''' <summary>
    ''' "更新程序" is the form's own window; its close button lies about 25 pixels in from the top right corner.
    ''' A press on the title panel beside it ends the program too, through an error (no user32 under Mono).
    ''' </summary>
    <Theory>
    <InlineData("退出更新")>
    <InlineData("更新程序")>
    Public Sub ExitButtonEndsTheProgram(ByVal window As String)
        File.WriteAllBytes(Path.Combine(folder, "update.dat"), Package.Build("a.txt"))
        Start("update.dat")
        WaitForWindow("更新完成！")
        Dim place As Rectangle = WaitForWindow(window)
        Run("xdotool", "mousemove " & (place.Right - 25) & " " & (place.Top + 15) & " click 1")
        Assert.True(program.WaitForExit(10000))
    End Sub
End Class
