Imports System.IO

' Jobs 7 to 9: modify, save, save as.
Public Class ModifyTests
    ''' <summary>
    ''' xUnit builds a new instance of the test class for each test, so both folders are set up
    ''' again for every test below.
    ''' </summary>
    Private ReadOnly folder As String = NewFolder()
    Private ReadOnly docs As String = NewFolder(False)

    ' Proofreads a.txt and b.txt, leaves the 迫不急待 error unchecked and runs 修改.
    Private Function Modify() As 校对小助手.mainform
        ' a.txt holds two seeded typos and b.txt holds one, so proofreading yields three error
        ' rows spread over two files.
        File.WriteAllText(Path.Combine(docs, "a.txt"), "我们要再接再励，他迫不急待地走了。")
        File.WriteAllText(Path.Combine(docs, "b.txt"), "大家一股作气。")
        Dim main = Start(folder)
        Browse(main, docs, 3)
        ' Each proofread row is a '|'-joined string, so its index in the list is also its row
        ' index in DataGridView1.
        Dim row = Proofread(main).FindIndex(Function(r) r.Contains("迫不急待"))
        ' Column 5 is the check box that 修改 reads. Unticking it makes 修改 leave 迫不急待 as written,
        ' while 再接再励 in the same file is still corrected, as the assertion below expects.
        Run(Sub() main.DataGridView1.Rows(row).Cells(5).Value = False)
        Run(Sub() main.修改ToolStripMenuItem.PerformClick())
        Return main
    End Function

    <Fact>
    Public Sub ModifyKeepsEachFilesCorrectionsAndOffersTheUncheckedWord()
        Dim main = Modify()
        Dim temp = Path.Combine(folder, "temp")
        ' Ordering by length matches each expected text to its file without relying on the order
        ' GetFiles returns. b's text has 7 characters and a's has 17, so b's comes first.
        Assert.Equal({"大家一鼓作气。", "我们要再接再厉，他迫不急待地走了。"}, Directory.GetFiles(temp).Select(Function(f) File.ReadAllText(f)).OrderBy(Function(t) t.Length))
        ' With two modified files, splitting the record on ';' must give exactly two parts.
        Assert.Equal(2, File.ReadAllText(Path.Combine(folder, "modifiedfiles.rec")).Split(";"c).Length)
        ' m_Form1 is checked before Visible because reading Forms.Form1 would create the default
        ' instance if none existed yet.
        WaitFor(Function() Forms.m_Form1 IsNot Nothing AndAlso Forms.m_Form1.Visible)
        ' Only one error was unticked, so it is the sole row offered and sits at row 0.
        Assert.Equal("迫不急待", Run(Function() Forms.Form1.DataGridView1.Rows(0).Cells(0).Value))
        Close()
    End Sub

    <Fact>
    Public Sub SaveReplacesTheOriginals()
        Dim main = Modify()
        Run(Sub() main.保存ToolStripMenuItem.PerformClick())
        Assert.Equal("我们要再接再厉，他迫不急待地走了。", File.ReadAllText(Path.Combine(docs, "a.txt")))
        Assert.Equal("大家一鼓作气。", File.ReadAllText(Path.Combine(docs, "b.txt")))
        ' After saving, the record of modified files is gone, so a later close has nothing left to
        ' ask about.
        Assert.False(File.Exists(Path.Combine(folder, "modifiedfiles.rec")))
        Close()
        ' The only message comes from proofreading; saving the two text files adds none.
        Assert.Equal({"校对完毕！"}, Messages)
    End Sub

    <Fact>
    Public Sub ClosingWithUnsavedChangesAsksAndSaves()
        Modify()
        ' Answer is set before Close so that the unsaved-changes prompt raised during closing is
        ' answered Yes.
        Answer = DialogResult.Yes
        Close()
        ' Last() is used because the proofreading message is recorded before the prompt.
        Assert.Equal("修改文件尚未保存，现在保存吗？", Messages.Last())
        Assert.Equal("大家一鼓作气。", File.ReadAllText(Path.Combine(docs, "b.txt")))
    End Sub

    <Fact>
    Public Sub SaveWithNothingModifiedGivesMessage()
        ' Nothing is browsed or proofread, so no modified files exist when saving.
        Dim main = Start(folder)
        Run(Sub() main.保存ToolStripMenuItem.PerformClick())
        Assert.Equal({"没有需要保存的修改文件！"}, Messages)
        Close()
    End Sub

    <Fact>
    Public Sub SaveRefusesDoc()
        Dim doc = Path.Combine(docs, "sample.doc")
        File.Copy(Path.Combine(Bin, "..", "tests", "data", "sample.doc"), doc)
        Dim main = Start(folder)
        Browse(main, docs, 2)
        Proofread(main)
        Run(Sub() main.修改ToolStripMenuItem.PerformClick())
        Run(Sub() main.保存ToolStripMenuItem.PerformClick())
        ' The refusal appears in the status label rather than in Messages. The byte comparison
        ' that follows shows the .doc is unchanged.
        Assert.Equal("不支持该类文件直接保存！", Run(Function() main.ToolStripStatusLabel1.Text))
        Assert.Equal(File.ReadAllBytes(Path.Combine(Bin, "..", "tests", "data", "sample.doc")), File.ReadAllBytes(doc))
        Close()
    End Sub

    <Fact>
    Public Sub SaveAsWritesTheShownText()
        File.WriteAllText(Path.Combine(docs, "a.txt"), "第一行" & vbLf & "第二行")
        Dim main = Start(folder)
        Browse(main, docs, 3)
        ' Clicking column 2 of row 0 shows a.txt in the text box that 另存为 writes out.
        ClickCell(main.DataGridView2, 2, 0)
        FileToPick = Path.Combine(docs, "copy.txt")
        Run(Sub() main.另存为ToolStripMenuItem.PerformClick())
        ' The file was written with LF but comes back with CRLF, so the saved text is the shown
        ' text with its line ends written as CRLF.
        Assert.Equal("第一行" & vbCrLf & "第二行", File.ReadAllText(FileToPick))
        Assert.Equal({"文件保存完毕！"}, Messages)
        Close()
    End Sub

    <Fact>
    Public Sub SaveAsWithEmptyTextGivesMessage()
        ' No file has been shown, so the text to save is empty.
        Dim main = Start(folder)
        Run(Sub() main.另存为ToolStripMenuItem.PerformClick())
        Assert.Equal({"没有内容需要保存！"}, Messages)
        Close()
    End Sub
End Class
