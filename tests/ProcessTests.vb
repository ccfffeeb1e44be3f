Imports System.IO

' The jobs that end the program (End), each run in its own process as the README's start commands run them.
Public Class ProcessTests
    Implements IDisposable
    Private ReadOnly folder As String = NewFolder()

    ''' <summary>
    ''' Any started process still running is killed, so a failed assertion does not leave the
    ''' program or the updater open for later tests.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each program In Started.Where(Function(p) Not p.HasExited)
            program.Kill()
        Next
    End Sub

    <Fact>
    Public Sub MissingDatabaseIsReported()
        ' With jdck.mdb removed, the program must show the 提示： box and then exit within 20 s once
        ' Return dismisses it.
        File.Delete(Path.Combine(folder, "jdck.mdb"))
        Dim program = StartProcess(folder, "校对小助手.exe")
        Dim box = FindWindow("提示：")
        Assert.NotNull(box)
        Press(box, "Return")
        Assert.True(program.WaitForExit(20000))
    End Sub

    <Fact>
    Public Sub UpdateFromTheMenuReplacesTheProgram()
        Dim oldProgram = File.ReadAllBytes(Path.Combine(folder, "校对小助手.exe"))
        File.WriteAllText(Path.Combine(ServerFolder, "ckppver.rar"), "3.2.3.0")
        File.WriteAllText(Path.Combine(ServerFolder, "ckpp.rar"), "the new program")
        Try
            Dim program = StartProcess(folder, "校对小助手.exe")
            Dim window = FindWindow("校对小助手")
            ' The pauses give the window time to accept keys. alt+h opens the menu, then two Downs
            ' and Return choose the item that starts the update.
            Threading.Thread.Sleep(2000)
            Press(window, "alt+h")
            Threading.Thread.Sleep(500)
            Press(window, "Down", "Down", "Return")
            Dim ask = FindWindow("询问？")
            Assert.NotNull(ask)
            ' When the question appears, the program has already exited, the old exe has been kept
            ' as .bak and the new content written in its place.
            Assert.True(program.HasExited)
            Assert.Equal(oldProgram, File.ReadAllBytes(Path.Combine(folder, "校对小助手.bak")))
            Assert.Equal("the new program", File.ReadAllText(Path.Combine(folder, "校对小助手.exe")))
            Press(FindWindow("No"), "Return")
        Finally
            File.WriteAllText(Path.Combine(ServerFolder, "ckppver.rar"), "3.2.2.0")
        End Try
    End Sub

    <Fact>
    Public Sub UpdaterWithoutServerKeepsTheProgram()
        Dim oldProgram = File.ReadAllBytes(Path.Combine(folder, "校对小助手.exe"))
        ' Port 9 on loopback is the discard port, where normally nothing answers, so the download
        ' cannot succeed.
        Dim updater = StartProcess(folder, "ckppupload.exe", "http://127.0.0.1:9")
        Dim box = FindWindow("提示：")
        Assert.NotNull(box)
        ' No .bak and unchanged bytes show that a failed download leaves the program untouched.
        Assert.False(File.Exists(Path.Combine(folder, "校对小助手.bak")))
        Assert.Equal(oldProgram, File.ReadAllBytes(Path.Combine(folder, "校对小助手.exe")))
        Press(box, "Return")
        Assert.True(updater.WaitForExit(20000))
    End Sub
End Class
