Imports System.IO
Imports System.Reflection
Imports System.Threading

' Runs 校对小助手 as its start does: its forms on one UI thread, a fresh program folder as the working
' folder, and the stand-in server behind http_proxy. A timer on the UI thread answers message boxes and
' file dialogs as a user would.
Public Module Harness
    Public ReadOnly Bin As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "bin"))
    Public ReadOnly Stubs As String = Path.GetFullPath(Path.Combine(Bin, "..", "stubs"))
    Public ReadOnly Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    Public ReadOnly Started As New List(Of Process)
    Private ReadOnly Folders As New List(Of String)
    Public FileToPick As String
    Public ServerFolder As String
    Private ui As Control
    Private server As Process

    ' Started by the first test that needs it (a module constructor would lock the UI thread out).
    Private Sub Init()
        ServerFolder = NewFolder(False)
        File.WriteAllText(Path.Combine(ServerFolder, "ckppver.rar"), "3.2.2.0")
        server = Process.Start(New ProcessStartInfo("python3", String.Format("""{0}"" {1} ""{2}""", Path.Combine(Stubs, "server", "server.py"), New Uri(Environment.GetEnvironmentVariable("http_proxy")).Port, ServerFolder)) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        AddHandler AppDomain.CurrentDomain.DomainUnload,
            Sub()
                server.Kill()
                For Each folder In Folders
                    Directory.Delete(folder, True)
                Next
            End Sub
        Thread.Sleep(500)
        Dim ready As New ManualResetEvent(False)
        Dim uiThread As New Thread(
            Sub()
                ui = New Control()
                Dim handle = ui.Handle
                Dim timer As New Windows.Forms.Timer With {.Interval = 200, .Enabled = True}
                AddHandler timer.Tick, AddressOf AnswerDialogs
                ready.Set()
                Application.Run()
            End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        ready.WaitOne()
    End Sub

    ' A new program folder: the program, and its database as the build makes it.
    Public Function NewFolder(Optional withProgram As Boolean = True) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "ckpp-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Folders.Add(folder)
        If withProgram Then
            For Each name In Directory.GetFiles(Bin).Where(Function(f) Not f.EndsWith(".pdb") And Not f.EndsWith(".so"))
                File.Copy(name, Path.Combine(folder, Path.GetFileName(name)))
            Next
        End If
        Return folder
    End Function

    Public Sub Run(action As Action)
        If ui Is Nothing Then Init()
        ui.Invoke(action)
    End Sub

    Public Function Run(Of T)(func As Func(Of T)) As T
        If ui Is Nothing Then Init()
        Return DirectCast(ui.Invoke(func), T)
    End Function

    Friend ReadOnly Property Forms As 校对小助手.My.MyProject.MyForms
        Get
            Return 校对小助手.My.MyProject.Forms
        End Get
    End Property

    ' Starts the program in folder as My.MyApplication does, with mainform as its main form.
    Public Function Start(folder As String) As 校对小助手.mainform
        Run(Sub()
                Close()
                Messages.Clear()
                Answer = DialogResult.OK
                Directory.SetCurrentDirectory(folder)
                Forms.mainform.Show()
            End Sub)
        Return Run(Function() Forms.mainform)
    End Function

    ' Closes every window of the program, as the user would.
    Public Sub Close()
        Run(Sub()
                If Forms.m_mainform IsNot Nothing Then Forms.m_mainform.Close()
                Forms.mainform = Nothing
                Forms.Form1 = Nothing
                Forms.Form2 = Nothing
                Forms.Form3 = Nothing
                Forms.Form4 = Nothing
                Forms.AboutBox1 = Nothing
            End Sub)
    End Sub

    Private Function Field(owner As Object, name As String) As Object
        Dim type As Type = owner.GetType()
        While type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance) Is Nothing
            type = type.BaseType
        End While
        Return type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner)
    End Function

    ' Each box is answered once while it shows; a file dialog still open 3 s after its answer (the file was refused) is cancelled.
    Private ReadOnly answered As New Dictionary(Of Form, Date)

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        Dim forms = Application.OpenForms.Cast(Of Form).ToList()
        Dim boxes = forms.Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
        For Each form As Form In If(boxes.Any(), boxes, forms)
            Dim button As Button = Nothing
            Dim fileName As ComboBox = Nothing
            If form.GetType().Name = "MessageBoxForm" And Not answered.ContainsKey(form) Then
                Messages.Add(CStr(Field(form, "msgbox_text")))
                Dim buttons = DirectCast(Field(form, "buttons"), Button())
                button = If(buttons.FirstOrDefault(Function(b) b IsNot Nothing AndAlso b.Text = Answer.ToString()), buttons.Last(Function(b) b IsNot Nothing))
            ElseIf form.GetType().Name = "DialogForm" AndAlso TypeOf Field(form, "owner") Is FileDialog Then
                Dim dialog As Object = Field(form, "owner")
                If Not answered.ContainsKey(form) Then
                    fileName = DirectCast(Field(dialog, "fileNameComboBox"), ComboBox)
                    button = DirectCast(Field(dialog, "openSaveButton"), Button)
                ElseIf Now - answered(form) > TimeSpan.FromSeconds(3) Then
                    button = DirectCast(Field(dialog, "cancelButton"), Button)
                End If
            End If
            If button IsNot Nothing Then
                ' A dialog shown again (the same form) is a new question.
                If Not answered.ContainsKey(form) Then AddHandler form.VisibleChanged, Sub(shown, args) answered.Remove(DirectCast(shown, Form))
                answered(form) = Now
                Dim pick As String = FileToPick
                form.BeginInvoke(Sub()
                                     If fileName IsNot Nothing Then fileName.Text = pick
                                     button.PerformClick()
                                 End Sub)
            End If
        Next
    End Sub

    ' Runs one of the two programs in its own process, as the README's start command does.
    Public Function StartProcess(folder As String, exe As String, Optional proxy As String = Nothing) As Process
        If ui Is Nothing Then Init()
        Dim info As New ProcessStartInfo("mono", exe) With {.UseShellExecute = False, .WorkingDirectory = folder}
        If proxy IsNot Nothing Then info.EnvironmentVariables("http_proxy") = proxy
        Started.Add(Process.Start(info))
        Return Started.Last()
    End Function

    ' The X window of that title, as xwininfo lists it; Nothing when none shows within the time.
    Public Function FindWindow(title As String, Optional seconds As Integer = 20) As String
        For i = 1 To seconds * 4
            Dim info As New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True}
            Dim lines = Process.Start(info).StandardOutput.ReadToEnd().Split(ChrW(10))
            Dim line = lines.FirstOrDefault(Function(l) l.Contains("""" & title & """"))
            If line IsNot Nothing Then Return line.Trim().Split(" "c)(0)
            Thread.Sleep(250)
        Next
        Return Nothing
    End Function

    ' Presses keys in that window, as the user would.
    Public Sub Press(window As String, ParamArray keys() As String)
        Process.Start(New ProcessStartInfo("xdotool", "key --window " & window & " " & String.Join(" ", keys)) With {.UseShellExecute = False}).WaitForExit()
    End Sub

    ' Browses from the disk list through the folder tree to folder, with the document type chosen.
    Public Sub Browse(main As 校对小助手.mainform, folder As String, docType As Integer)
        Run(Sub()
                main.DocType.SelectedIndex = docType
                main.DisksList.SelectedIndex = 0
                main.TreeView1.SelectedNode = main.TreeView1.Nodes(0)
                For Each part In folder.Trim("/"c).Split("/"c)
                    main.TreeView1.SelectedNode = main.TreeView1.SelectedNode.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "/" & part)
                Next
            End Sub)
    End Sub

    ' Clicks a cell's content, as the user's mouse does.
    Public Sub ClickCell(grid As DataGridView, column As Integer, row As Integer)
        Run(Sub()
                grid.CurrentCell = grid.Rows(row).Cells(column)
                GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(column, row)})
            End Sub)
    End Sub

    ' The rows of the error list: file, 序号, 位置, 误, 正, 修改.
    Public Function Errors(main As 校对小助手.mainform) As List(Of String)
        Return Run(Function() main.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value & ""))).ToList())
    End Function

    ' Lets the UI thread work until the condition holds, as a user waits for the window.
    Public Sub WaitFor(condition As Func(Of Boolean))
        For i = 1 To 100
            If Run(condition) Then Return
            Thread.Sleep(100)
        Next
        Throw New TimeoutException(String.Join(" | ", Messages))
    End Sub

    Public Function Proofread(main As 校对小助手.mainform) As List(Of String)
        Run(Sub() main.校对ToolStripMenuItem.PerformClick())
        Return Errors(main)
    End Function

    Public Function ServerLog() As String
        Dim log As String = Path.Combine(ServerFolder, "requests.log")
        Return If(File.Exists(log), File.ReadAllText(log), "")
    End Function

    Public Function Query(folder As String, sql As String) As String
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Path.Combine(folder, "jdck.mdb"))
            conn.Open()
            Using cmd = conn.CreateCommand()
                cmd.CommandText = sql
                Return CStr(cmd.ExecuteScalar() & "")
            End Using
        End Using
    End Function
End Module
