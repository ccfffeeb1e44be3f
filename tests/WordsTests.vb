Imports System.IO

' Jobs 11, 12 and the last step of 7: the 词库更新 window (Form1).
Public Class WordsTests
    Private ReadOnly folder As String = NewFolder()
    Private ReadOnly docs As String = NewFolder(False)

    ''' <summary>
    ''' The chosen menu item is clicked, then the test waits until Form1 exists and is visible.
    ''' </summary>
    Private Function OpenWords(item As Func(Of 校对小助手.mainform, ToolStripMenuItem)) As 校对小助手.Form1
        Dim main = Run(Function() Forms.mainform)
        Run(Sub() item(main).PerformClick())
        WaitFor(Function() Forms.m_Form1 IsNot Nothing AndAlso Forms.m_Form1.Visible)
        Return Run(Function() Forms.Form1)
    End Function

    Private Sub Save(words As 校对小助手.Form1)
        Run(Sub() words.Button1.PerformClick())
    End Sub

    ''' <summary>
    ''' Each call overwrites a.txt, browses again and returns column 3, the error word of each row.
    ''' </summary>
    Private Function ProofreadText(main As 校对小助手.mainform, text As String) As IEnumerable(Of String)
        File.WriteAllText(Path.Combine(docs, "a.txt"), text)
        Browse(main, docs, 3)
        Return Proofread(main).Select(Function(r) r.Split("|"c)(3))
    End Function

    <Fact>
    Public Sub AddedWordsAreKeptUploadedAndFound()
        Dim main = Start(folder)
        Dim words = OpenWords(Function(m) m.增加词汇ToolStripMenuItem)
        Run(Sub()
                ' Each row is error, correction and exception; both rows here have no exception.
                words.DataGridView1.Rows.Add("无独有遇", "无独有偶", "")
                words.DataGridView1.Rows.Add("金榜提名", "金榜题名", "")
            End Sub)
        Save(words)
        Assert.Equal({"词库已更新！"}, Messages)
        ' Added words are stored with tperson 1 and grade 基本, which is why the proofreading below
        ' finds them.
        Assert.Equal("1|基本", Query(folder, "select tperson || '|' || tgrade from words where terror='无独有遇'"))
        ' The upload sends each row as error;correction; followed by </br>.
        Assert.Contains("无独有遇;无独有偶;</br>金榜提名;金榜题名;</br>", ServerLog())
        Assert.Equal("", Run(Function() main.action))
        Assert.Equal({"无独有遇", "金榜提名"}, ProofreadText(main, "真是无独有遇，他金榜提名了。").OrderBy(Function(w) w))
        Close()
    End Sub

    <Fact>
    Public Sub RowWithoutErrorWordIsRefused()
        Start(folder)
        Dim words = OpenWords(Function(m) m.增加词汇ToolStripMenuItem)
        Run(Sub() words.DataGridView1.Rows.Add("", "无独有偶", ""))
        Save(words)
        Assert.Equal({"错误词汇不能为空！"}, Messages)
        Assert.Equal("0", Query(folder, "select count(*) from words where tright='无独有偶'"))
        Close()
    End Sub

    <Fact>
    Public Sub ImportingATextFile()
        Start(folder)
        FileToPick = Path.Combine(docs, "words.txt")
        ' Fields after the second, 金榜提名单 and 金榜提名册, are joined with ';' into tbut, as the query
        ' below expects.
        File.WriteAllText(FileToPick, "无独有遇;无独有偶;" & vbLf & "金榜提名;金榜题名;金榜提名单;金榜提名册" & vbLf)
        Dim words = OpenWords(Function(m) m.导入词汇ToolStripMenuItem)
        WaitFor(Function() words.DataGridView1.Rows.Count > 2)
        Save(words)
        Assert.Equal("金榜题名|金榜提名单;金榜提名册|1", Query(folder, "select tright || '|' || tbut || '|' || tperson from words where terror='金榜提名'"))
        Close()
    End Sub

    <Fact>
    Public Sub ImportingAnExcelFile()
        Start(folder)
        FileToPick = Path.GetFullPath(Path.Combine(Bin, "..", "tests", "data", "words.xls"))
        Dim words = OpenWords(Function(m) m.导入词汇ToolStripMenuItem)
        WaitFor(Function() words.DataGridView1.Rows.Count > 2)
        Save(words)
        ' The sheet's header cell 错误 must not be stored as a word.
        Assert.Equal("0", Query(folder, "select count(*) from words where terror='错误'"))
        Assert.Equal("金榜题名|金榜提名单", Query(folder, "select tright || '|' || tbut from words where terror='金榜提名'"))
        Assert.Equal("无独有偶", Query(folder, "select tright from words where terror='无独有遇'"))
        Close()
    End Sub

    ' After 修改 with errors left unchecked: one gets the exception offered, another is deleted.
    <Fact>
    Public Sub UncheckedErrorsGetAnExceptionOrAreDeleted()
        Dim main = Start(folder)
        ' The text has three seeded errors: 再接再励, 迫不急待 and 按装.
        Dim text = "我们要再接再励，他迫不急待地走了，按装软件。"
        Dim rows = ProofreadText(main, text).ToList()
        Run(Sub()
                main.DataGridView1.Rows(rows.IndexOf("迫不急待")).Cells(5).Value = False
                main.DataGridView1.Rows(rows.IndexOf("按装")).Cells(5).Value = False
                main.修改ToolStripMenuItem.PerformClick()
            End Sub)
        WaitFor(Function() Forms.m_Form1 IsNot Nothing AndAlso Forms.m_Form1.Visible)
        Dim words = Run(Function() Forms.Form1)
        ' Column 2 offers the error with two characters on each side as context: 了，按装软件 for 按装 and
        ' ，他迫不急待地走 for 迫不急待.
        Dim offered = Run(Function() words.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & "|" & r.Cells(2).Value).ToList())
        Assert.Equal({"按装|了，按装软件", "迫不急待|，他迫不急待地走"}, offered.OrderBy(Function(r) r))
        ' Ticking column 3 of the 按装 row deletes that word, while the other row keeps its context
        ' as an exception.
        Run(Sub() words.DataGridView1.Rows(offered.FindIndex(Function(r) r.StartsWith("按装"))).Cells(3).Value = True)
        Save(words)
        Assert.Equal("，他迫不急待地走", Query(folder, "select tbut from words where terror='迫不急待'"))
        Assert.Equal("0", Query(folder, "select count(*) from words where terror='按装'"))
        ' Proofreading again finds only 再接再励: 迫不急待 is suppressed by its new exception, and 按装 no
        ' longer exists.
        Assert.Equal({"再接再励"}, ProofreadText(main, text))
        Close()
    End Sub
End Class
