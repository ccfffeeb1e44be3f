Imports System.IO

''' <summary>
''' Tests in the same xUnit collection never run in parallel with each other.
''' </summary>
<Collection("program")>
Public Class StartTests
    <Fact>
    Public Sub StartMakesUserRowAndShowsShareware()
        Dim folder = NewFolder()
        Dim main = Start(folder)
        ' The CPU id is the key of this machine's tuserinfo row.
        Dim id As String = Run(Function() main.CpuId())
        Assert.NotEqual("", id)
        ' Starting once must leave exactly one row for this machine.
        Assert.Equal("1", Query(folder, "select count(*) from tuserinfo where pserial='" & id & "'"))
        Assert.Equal("工作路径已找到", Run(Function() main.ToolStripStatusLabel1.Text))
        Assert.Equal("C:\", Run(Function() main.DisksList.Items(0).ToString()))
        Assert.Contains("授权信息：共享版", Run(Function() Forms.AboutBox1.TextBoxDescription.Text))
        ' On a fresh shareware start, this menu item stays disabled.
        Assert.False(Run(Function() main.ToolStripMenuItem2.Enabled))
        Assert.Empty(Messages)
        Close()
    End Sub
End Class
