Imports System.IO
Imports System.Net

' Jobs 1 (version check), 13 to 18: settings, about, register, help, closing.
Public Class FormsTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own fresh program folder.
    ''' </summary>
    Private ReadOnly folder As String = NewFolder()

    ''' <summary>
    ''' Clicks the menu item of the current main window on the UI thread, waits until the form it
    ''' opens is visible, then returns that form.
    ''' </summary>
    Private Function Open(Of T As Form)(item As Func(Of 校对小助手.mainform, ToolStripMenuItem), form As Func(Of T)) As T
        Dim main = Run(Function() Forms.mainform)
        Run(Sub() item(main).PerformClick())
        WaitFor(Function() form().Visible)
        Return Run(form)
    End Function

    <Fact>
    Public Sub NewerVersionOnServerEnablesUpdate()
        File.WriteAllText(Path.Combine(ServerFolder, "ckppver.rar"), "3.2.3.0")
        Try
            Assert.True(Run(Function() Start(folder).ToolStripMenuItem2.Enabled))
        Finally
            File.WriteAllText(Path.Combine(ServerFolder, "ckppver.rar"), "3.2.2.0")
        End Try
        Close()
    End Sub

    <Fact>
    Public Sub ChosenSkinIsUsedAtTheNextStart()
        Start(folder)
        Dim settings = Open(Function(m) m.ToolStripMenuItem4, Function() Forms.Form3)
        ' Form3_Load selects skinid - 1, so 4 means the first start used skin 5.
        Assert.Equal(4, Run(Function() settings.ListBox1.SelectedIndex))
        Run(Sub()
                ' Index 1 writes "2" to skin.rec, which the next start must read back as a pink
                ' window.
                settings.ListBox1.SelectedIndex = 1
                settings.Button1.PerformClick()
            End Sub)
        Close()
        Assert.Equal(Color.Pink.ToArgb(), Run(Function() Start(folder).BackColor.ToArgb()))
        Close()
    End Sub

    <Fact>
    Public Sub AboutShowsUserAndLicenceEveryTime()
        Start(folder)
        ' The box is opened twice because OK only hides it, and its text must survive that.
        For i = 1 To 2
            Dim about = Open(Function(m) m.关于ToolStripMenuItem, Function() Forms.AboutBox1)
            ' An unregistered program shows an empty user name between the full-width spaces.
            Assert.EndsWith("用户名：　　　　授权信息：共享版", Run(Function() about.TextBoxDescription.Text))
            Run(Sub() about.OKButton.PerformClick())
        Next
        Close()
    End Sub

    <Fact>
    Public Sub HelpShowsTheChosenTopic()
        Start(folder)
        Dim help = Open(Function(m) m.使用说明, Function() Forms.Form2)
        Dim topics = Run(Function() DirectCast(help.Controls.Find("ListView1", True)(0), ListView))
        Assert.Equal(9, Run(Function() topics.Items.Count))
        Run(Sub() topics.Items(3).Selected = True)
        Assert.StartsWith("　　打开文件的方式有两种", Run(Function() help.RichTextBox1.Text))
        Close()
    End Sub

    <Fact>
    Public Sub RegisteringChecksTheFieldsKeepsAndSendsThem()
        Dim main = Start(folder)
        Dim form = Open(Function(m) m.ToolStripMenuItem3, Function() Forms.Form4)
        Dim id As String = Run(Function() form.TextBox1.Text)
        Assert.Equal(Run(Function() main.CpuId()), id)
        ' The first click has the required fields empty, the second has an e-mail address without
        ' @, and only the third is valid; the harness records each message box in order.
        Run(Sub() form.Button1.PerformClick())
        Run(Sub()
                form.TextBox2.Text = "李明"
                form.TextBox3.Text = "author.mail.example"
                form.Button1.PerformClick()
                form.TextBox3.Text = "author@mail.example"
                form.TextBox5.Text = "13800000000"
                form.Button1.PerformClick()
            End Sub)
        Assert.Equal({"标注*的为必填项目！", "电子邮箱格式不正确！", "信息已提交！"}, Messages)
        ' This reads the jdck.mdb copy directly with SQLite, where || joins strings; the row is
        ' keyed by the machine id shown in TextBox1.
        Assert.Equal("李明|author@mail.example|13800000000", Query(folder, "select puser || '|' || pemail || '|' || pphone from tuserinfo where pserial='" & id & "'"))
        Assert.Contains("""usnm"": ""李明"", ""usid"": """ & id & """", ServerLog())
        Close()
        ' A new start must read the saved name back into the about box.
        Start(folder)
        Assert.EndsWith("用户名：李明　　　　授权信息：共享版", Run(Function() Forms.AboutBox1.TextBoxDescription.Text))
        Close()
    End Sub

    <Fact>
    Public Sub RegisteringWithoutServerReportsFailure()
        Start(folder)
        Dim form = Open(Function(m) m.ToolStripMenuItem3, Function() Forms.Form4)
        Dim proxy = WebRequest.DefaultWebProxy
        ' A proxy on port 9 of the local machine makes the upload fail, so the form must report
        ' the failure. The old proxy is restored in any case.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:9")
        Try
            Run(Sub()
                    form.TextBox2.Text = "李明"
                    form.TextBox3.Text = "author@mail.example"
                    form.Button1.PerformClick()
                End Sub)
        Finally
            WebRequest.DefaultWebProxy = proxy
        End Try
        Assert.Equal({"信息提交失败!"}, Messages)
        Close()
    End Sub

    <Fact>
    Public Sub ClosingKeepsTheWorkFolderForTheNextStart()
        ' False leaves the folder empty, without a copy of the program.
        Dim docs = NewFolder(False)
        File.WriteAllText(Path.Combine(docs, "a.txt"), "文本")
        File.WriteAllText(Path.Combine(docs, "b.htm"), "网页")
        Browse(Start(folder), docs, 3)
        Close()
        Dim main = Start(folder)
        Assert.Equal(3, Run(Function() main.DocType.SelectedIndex))
        ' After restarting, the same document type and folder are restored, and only a.txt is
        ' listed, not b.htm.
        Assert.Equal({"/a.txt"}, Run(Function() main.DataGridView2.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value)).ToArray()))
        Close()
    End Sub
End Class
