Imports System.IO
Imports System.Text

' Jobs 2 to 7 and 10: browse, show a file, proofread, click an error, modify, close.
Public Class ProofreadTests
    Private ReadOnly folder As String = NewFolder()
    Private ReadOnly docs As String = NewFolder(False)

    <Fact>
    Public Sub BrowsingListsOnlyTheChosenType()
        ' Three types are present, and type index 3 is expected to list only the .txt file.
        File.WriteAllText(Path.Combine(docs, "a.txt"), "文本")
        File.WriteAllText(Path.Combine(docs, "b.htm"), "网页")
        File.WriteAllText(Path.Combine(docs, "c.png"), "")
        ' Lock files of the chosen type among files of another type, in the file system's own order.
        For n = 1 To 8
            ' The ~n.txt files match the chosen type but must still be left out, so a.txt stays
            ' the only row.
            File.WriteAllText(Path.Combine(docs, "~" & n & ".txt"), "")
            File.WriteAllText(Path.Combine(docs, n & ".png"), "")
        Next
        Dim main = Start(folder)
        Browse(main, docs, 3)
        ' Column 2 holds each file's path relative to the work path, starting with '/'.
        Assert.Equal({"/a.txt"}, Run(Function() main.DataGridView2.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value)).ToArray()))
        Run(Sub() main.DocType.SelectedIndex = 0)
        ' With type index 0 the same folder gives two rows, so that filter differs from index 3's.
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
        ' The row fields are file name, error number, position, error, correction and the check
        ' flag. The name appears only on a file's first row. Positions are 0-based character
        ' offsets: 再 is at 3 in 我们要再接再励, and 迫 is at 9.
        Assert.Equal({name & "|1|3|再接再励|再接再厉|True", "|2|9|迫不急待|迫不及待|True"}, rows)
        Assert.Equal({"校对完毕！"}, Messages)
        ' The check column stays editable, so 修改 can be told to skip an error.
        Assert.Equal({False, False}, Run(Function() main.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(5).ReadOnly).ToArray()))
        Close()
    End Sub

    <Fact>
    Public Sub TypoAtTheStartIsListedWithItsLaterPlaces()
        Query(folder, "INSERT INTO words (terror, tright) VALUES ('象', '像')")
        ' Offsets: 再接再励 is at 0 and again at 7 (after 再接再励，大家), and 象 is at 12.
        File.WriteAllText(Path.Combine(docs, "a.txt"), "再接再励，大家再接再励，象这样。")
        Dim main = Start(folder)
        Browse(main, docs, 3)
        ' A word of one character is searched for again after its place, not at it.
        Dim checking = Task.Run(Function() Proofread(main))
        Assert.True(checking.Wait(30000))
        Assert.Equal({"0|再接再励", "7|再接再励", "12|象"}, checking.Result.Select(Function(r) String.Join("|", r.Split("|"c).Skip(2).Take(2))))
        Close()
    End Sub

    <Fact>
    Public Sub ExceptionSuppressesOnlyItsOwnPlace()
        ' tbut lists exceptions separated by ';'. 按装置 at 0 is an exception, so only the 按装 at 10
        ' (after 按装置说明操作，然后) is reported.
        Query(folder, "UPDATE words SET tbut='按装置;按装好' WHERE terror='按装'")
        File.WriteAllText(Path.Combine(docs, "a.txt"), "按装置说明操作，然后按装软件。")
        Dim main = Start(folder)
        Browse(main, docs, 3)
        Assert.Equal({"10|按装"}, Proofread(main).Select(Function(r) String.Join("|", r.Split("|"c).Skip(2).Take(2))))
        Close()
    End Sub

    <Fact>
    Public Sub QuickModeUsesOnlyBasicWords()
        ' Only 按装 is expected, so 一如继往 must not be among the words this mode checks.
        File.WriteAllText(Path.Combine(docs, "a.txt"), "一如继往地按装软件。")
        Dim main = Start(folder)
        Browse(main, docs, 3)
        Assert.Equal({"按装"}, Proofread(main).Select(Function(r) r.Split("|"c)(3)))
        Close()
    End Sub

    <Fact>
    Public Sub NothingCheckedGivesMessage()
        File.WriteAllText(Path.Combine(docs, "a.txt"), "再接再励")
        Dim main = Start(folder)
        Browse(main, docs, 3)
        ' With the select-all box cleared, no file is chosen for proofreading.
        Run(Sub() main.AllselectCheckBox.Checked = False)
        Assert.Empty(Proofread(main))
        Assert.Equal({"没有选中的校对对象！"}, Messages)
        Close()
    End Sub

    <Fact>
    Public Sub ShowingAFileFindsItsEncoding()
        ' b.txt is written as GB2312 bytes, while c.txt is written by WriteAllText as UTF-8. Both
        ' must show the same text, with ComboBox1 naming the encoding found.
        File.WriteAllBytes(Path.Combine(docs, "b.txt"), Encoding.GetEncoding("GB2312").GetBytes("大家一股作气。"))
        File.WriteAllText(Path.Combine(docs, "c.txt"), "大家一股作气。")
        Dim main = Start(folder)
        Browse(main, docs, 3)
        ClickCell(main.DataGridView2, 2, 0)
        Assert.Equal("大家一股作气。", Run(Function() main.RichTextBox1.Text))
        Assert.Equal("GB2312", Run(Function() main.ComboBox1.Text))
        ClickCell(main.DataGridView2, 2, 1)
        Assert.Equal("大家一股作气。", Run(Function() main.RichTextBox1.Text))
        Assert.Equal("UTF8", Run(Function() main.ComboBox1.Text))
        Close()
    End Sub

    <Fact>
    Public Sub ShowingAndProofreadingADoc()
        File.Copy(Path.Combine(Bin, "..", "tests", "data", "sample.doc"), Path.Combine(docs, "sample.doc"))
        Dim main = Start(folder)
        ' Type index 2 lists the .doc file.
        Browse(main, docs, 2)
        ClickCell(main.DataGridView2, 2, 0)
        Assert.Contains("我们要再接再励，争取更大的成绩。", Run(Function() main.RichTextBox1.Text))
        Assert.Equal({"再接再励", "迫不急待"}, Proofread(main).Select(Function(r) r.Split("|"c)(3)))
        Close()
    End Sub

    <Fact>
    Public Sub ShowingAndProofreadingAPdfOfThreePages()
        File.Copy(Path.Combine(Bin, "..", "tests", "data", "sample.pdf"), Path.Combine(docs, "sample.pdf"))
        Dim main = Start(folder)
        Browse(main, docs, 5)
        ClickCell(main.DataGridView2, 2, 0)
        Dim text As String = Run(Function() main.RichTextBox1.Text)
        ' The three page markers must appear in page order. The text is passed as the failure
        ' message.
        Assert.True(text.IndexOf("第一页") < text.IndexOf("第二页") And text.IndexOf("第二页") < text.IndexOf("第三页"), text)
        ' The words are sorted so the check does not depend on the order of pages or rows.
        Assert.Equal({"一股作气", "再接再励", "穿流不息"}, Proofread(main).Select(Function(r) r.Split("|"c)(3)).OrderBy(Function(w) w))
        Close()
    End Sub

    <Fact>
    Public Sub ClickingAnErrorShowsItsFileAndSelectsIt()
        File.WriteAllText(Path.Combine(docs, "a.txt"), "我们要再接再励，他迫不急待地走了。")
        File.WriteAllText(Path.Combine(docs, "b.txt"), "大家一股作气。")
        Dim main = Start(folder)
        Browse(main, docs, 3)
        Proofread(main)
        ' a's row index is taken first. Clicking b's error and then a's proves that a click
        ' switches the shown file as well as the selection.
        Dim row As Integer = Errors(main).FindIndex(Function(r) r.Contains("迫不急待"))
        ' Column 3 holds the error word that gets selected in RichTextBox1.
        ClickCell(main.DataGridView1, 3, Errors(main).FindIndex(Function(r) r.Contains("一股作气")))
        Assert.Equal("一股作气", Run(Function() main.RichTextBox1.SelectedText))
        ClickCell(main.DataGridView1, 3, row)
        Assert.Equal(Run(Function() main.workpath) & "/a.txt", Run(Function() main.TextBox1.Text))
        Assert.Equal("迫不急待", Run(Function() main.RichTextBox1.SelectedText))
        Close()
    End Sub

    <Fact>
    Public Sub OpeningOneFileShowsIt()
        File.WriteAllText(Path.Combine(docs, "a.txt"), "我们要再接再励。")
        Dim main = Start(folder)
        Browse(main, docs, 0)
        ' A bare file name is given, and TextBox1 shows it joined to the work path.
        FileToPick = "a.txt"
        Run(Sub() main.打开ToolStripMenuItem.PerformClick())
        Assert.Equal(Run(Function() main.workpath) & "/a.txt", Run(Function() main.TextBox1.Text))
        Assert.Equal("我们要再接再励。", Run(Function() main.RichTextBox1.Text))
        ' A Word file is read as a document, not as text.
        File.Copy(Path.Combine(Bin, "..", "tests", "data", "sample.doc"), Path.Combine(docs, "sample.doc"))
        FileToPick = "sample.doc"
        Run(Sub() main.打开ToolStripMenuItem.PerformClick())
        Assert.Contains("我们要再接再励，争取更大的成绩。", Run(Function() main.RichTextBox1.Text))
        Close()
    End Sub

    <Fact>
    Public Sub ClosingTheFileClearsIt()
        File.WriteAllText(Path.Combine(docs, "a.txt"), "我们要再接再励。")
        Dim main = Start(folder)
        Browse(main, docs, 3)
        Proofread(main)
        Run(Sub() main.关闭ToolStripMenuItem.PerformClick())
        ' Joining both texts checks that the name box and the content box are both empty.
        Assert.Equal("", Run(Function() main.TextBox1.Text & main.RichTextBox1.Text))
        Assert.Equal(0, Run(Function() main.DataGridView1.Rows.Count))
        Close()
    End Sub
End Class
