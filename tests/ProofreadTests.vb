Imports System.IO
Imports System.Text

' Jobs 2 to 7 and 10: browse, show a file, proofread, click an error, modify, close.
Public Class ProofreadTests
    Private ReadOnly folder As String = NewFolder()
    Private ReadOnly docs As String = NewFolder(False)

    Private Function Proofread(main As 校对小助手.mainform) As List(Of String)
        Run(Sub() main.校对ToolStripMenuItem.PerformClick())
        Return Errors(main)
    End Function

    <Fact>
    Public Sub BrowsingListsOnlyTheChosenType()
        File.WriteAllText(Path.Combine(docs, "a.txt"), "文本")
        File.WriteAllText(Path.Combine(docs, "b.htm"), "网页")
        File.WriteAllText(Path.Combine(docs, "c.png"), "")
        Dim main = Start(folder)
        Browse(main, docs, 3)
        Assert.Equal({"/a.txt"}, Run(Function() main.DataGridView2.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value)).ToArray()))
        Run(Sub() main.DocType.SelectedIndex = 0)
        Assert.Equal(2, Run(Function() main.DataGridView2.Rows.Count))
        Close()
    End Sub

    <Fact>
    Public Sub ProofreadingListsSeedTyposWithPositions()
        File.WriteAllText(Path.Combine(docs, "a.txt"), "我们要再接再励，他迫不急待地走了。")
        Dim main = Start(folder)
        Browse(main, docs, 3)
        Dim rows = Proofread(main)
        Dim name As String = Run(Function() main.workpath) & "/a.txt"
        Assert.Equal({name & "|1|3|再接再励|再接再厉|True", "|2|9|迫不急待|迫不及待|True"}, rows)
        Assert.Equal({"校对完毕！"}, Messages)
        Close()
    End Sub
End Class
