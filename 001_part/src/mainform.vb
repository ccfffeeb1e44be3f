Imports System.IO
Imports System.Net
Imports System.Text
Imports System.DirectoryServices
Imports iTextSharp.text.pdf
Imports iTextSharp.text.pdf.parser
Imports Spire.Doc

''' <summary>
''' Main window of the proofreading tool. A drive list and a folder tree pick a folder,
''' DataGridView2 lists its supported files, RichTextBox1 shows one file's text, and DataGridView1
''' collects hits against the words table of the local Jet database. Corrections run through
''' papercheck, papermodify and savemodifiles in that order, passing data through grid cells, the
''' temp folder and the record files under Mypath.
''' </summary>
Public Class mainform

    ''' <summary>
    ''' Shared by AskCer, mainform_Shown and papercheck. AskCer sets the connection string, so it
    ''' must run before mainform_Shown opens the connection for the word update; each user opens and
    ''' closes it around one batch of commands.
    ''' </summary>
    Private conn As New System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' Replaced by a new command for each query. OleDb binds the "?" placeholders by the order in
    ''' which parameters are added, not by their names.
    ''' </summary>
    Private cmd As New System.Data.OleDb.OleDbCommand
    Private dr As System.Data.OleDb.OleDbDataReader
    Private sqlstr As String
    ''' <summary>
    ''' Scratch table reused by every query; Reset is called before each Load so columns from an
    ''' earlier query do not stay behind.
    ''' </summary>
    Private dts As New DataTable
    ''' <summary>
    ''' Row of DataGridView2 last loaded by clicking its name cell. Only that handler updates it, so
    ''' a second click on the same row does not reload the file.
    ''' </summary>
    Private curindex As Integer = -1
    ''' <summary>
    ''' Folder holding skin.rec, mypath.rec, modifiedfiles.rec, the database and the temp folder,
    ''' fixed from the current directory when the form is created.
    ''' </summary>
    Public Mypath As String = CurDir()
    ''' <summary>
    ''' Folder currently listed. File names from DataGridView2 are appended to it directly, so when
    ''' set from the tree or a dialog it ends with a backslash, e.g. "D:\Books\".
    ''' </summary>
    Public workpath As String = Environment.CurrentDirectory
    Dim Flnm As String = ""
    ''' <summary>
    ''' Extensions accepted when DocType is at index 0; listfiles looks an extension up in this
    ''' whole string with InStr.
    ''' </summary>
    Private checktypes As String = "fbd;doc;txt;htm;html;asp;pdf"
    ''' <summary>
    ''' ANSI call that fills the buffer with entries like "C:\", each ended by a null character,
    ''' with one more null ending the whole list.
    ''' </summary>
    Public Declare Function GetLogicalDriveStrings Lib "kernel32.dll" Alias "GetLogicalDriveStringsA" (ByVal nBufferLength As Integer, ByVal lpBuffer As String) As Integer
    Public curfiles() As String
    ''' <summary>
    ''' Tree node highlighted by the last AfterSelect; its BackColor is reset to white when another
    ''' node is selected.
    ''' </summary>
    Dim oldnode As TreeNode = New TreeNode()
    Public action As String = ""
    ''' <summary>
    ''' Index 1 to 7 into the skin cases in mainform_Load and, minus one, into ImageList1.
    ''' </summary>
    Public skinid As Integer = 1
    ''' <summary>
    ''' Three color names: form and menu background, tool strip background, DataGridView1
    ''' background.
    ''' </summary>
    Public skinsstyle As String()

    ''' <summary>
    ''' Adds one DisksList item per logical drive. Each entry is three characters followed by a
    ''' null, so the loop reads three characters and steps four. For "C:\", null, "D:\", null, null
    ''' it reads "C:\" at 1 and "D:\" at 5, then at 9 reads a null plus two padding spaces, which
    ''' Trim reduces to the null, ending the loop.
    ''' </summary>
    Private Sub getdisk()
        Dim Disks As String
        Dim Buffer As String
        ' The 255 spaces give the call room to write and also bound the loop.
        Buffer = StrDup(255, " ")
        GetLogicalDriveStrings(255, Buffer)
        Dim i As Integer = 1
        Do
            Disks = Mid(Buffer, i, 3)
            If Trim(Disks) = vbNullChar Then
                Exit Do
            End If
            DisksList.Items.Add(Disks)
            i += 4
        Loop While i <= 255
    End Sub

    ''' <summary>
    ''' Owner-drawn nodes: a selected node wins over a hovered one. The background is filled from
    ''' the node's left edge to the control's right edge, so the highlight spans the whole row
    ''' rather than just the text.
    ''' </summary>
    Private Sub treeView1_DrawNode(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawTreeNodeEventArgs) Handles TreeView1.DrawNode
        ' 设置节点选择、没有选择时节点的文本和背景颜色

        Dim nodeForeColor As Color
        Dim nodeBackColor As Color
        If (e.State And TreeNodeStates.Selected) <> 0 Then
            nodeForeColor = Color.OrangeRed
            nodeBackColor = Color.LightBlue
        ElseIf (e.State And TreeNodeStates.Hot) <> 0 Then
            nodeForeColor = Color.Green
            nodeBackColor = Color.DarkSeaGreen
        Else
            nodeForeColor = TreeView1.ForeColor
            nodeBackColor = TreeView1.BackColor
        End If

        ' 绘制节点外观
        Using backBrush As New SolidBrush(nodeBackColor), foreBrush As New SolidBrush(nodeForeColor)
            e.Graphics.FillRectangle(backBrush, New Rectangle(e.Bounds.Location, New Size(TreeView1.Width - e.Bounds.X, e.Bounds.Height)))
            e.Graphics.DrawString(e.Node.Text, TreeView1.Font, foreBrush, e.Bounds)
        End Using
    End Sub

    ''' <summary>
    ''' Resets the tree to one root node for the chosen drive. The root text drops the trailing
    ''' backslash, e.g. "C:\" becomes "C:", because AfterSelect appends one to FullPath. Selecting
    ''' the root raises AfterSelect at once, which lists files and adds the subfolders, so the
    ''' Expand call that follows has children to show.
    ''' </summary>
    Private Sub DisksList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisksList.SelectedIndexChanged
        ' Cleared so AfterSelect does not recolor a node from the tree that is about to be
        ' cleared.
        oldnode = Nothing
        workpath = DisksList.SelectedItem
        AllselectCheckBox.Checked = False
        Dim dirnode As TreeNode = New TreeNode()
        TreeView1.Nodes.Clear()
        dirnode.Text = Microsoft.VisualBasic.Left(DisksList.SelectedItem, Len(DisksList.SelectedItem) - 1)
        TreeView1.Nodes.Add(dirnode)
        TreeView1.SelectedNode = dirnode
        TreeView1.SelectedNode.Expand()
        dirnode = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds workpath from the node path, e.g. root "C:" with child "Docs" gives "C:\Docs\".
    ''' AddDirectory reads workpath rather than the node, so workpath must be set before it runs.
    ''' Subfolders are added one level at a time, as nodes are selected.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        TreeView1.SelectedNode.BackColor = Color.LightBlue
        If oldnode IsNot Nothing Then
            oldnode.BackColor = Color.White
        End If
        oldnode = TreeView1.SelectedNode
        workpath = TreeView1.SelectedNode.FullPath + "\"
        RichTextBox1.Text = ""
        DataGridView1.Rows.Clear()
        AllselectCheckBox.Checked = False
        listfiles(workpath)
        AddDirectory(TreeView1.SelectedNode)
    End Sub

    ''' <summary>
    ''' Changing the filter relists the current folder and drops the old hit list.
    ''' </summary>
    Private Sub DocType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DocType.SelectedIndexChanged
        DataGridView2.Rows.Clear()
        If workpath <> "" Then
            listfiles(workpath)
            DataGridView1.Rows.Clear()
        End If

    End Sub

    ''' <summary>
    ''' Fills DataGridView2 with the files of one folder that pass the DocType filter: 0 all
    ''' extensions in checktypes, 1 fbd, 2 doc, 3 txt, 4 htm, html or asp, 5 pdf, any other index
    ''' none. Each row starts ticked and holds a placeholder icon and the bare file name; a second
    ''' pass sets the icon from the name. Nothing happens if the folder does not exist.
    ''' </summary>
    Private Sub listfiles(ByVal rootdir As String)
        If Directory.Exists(rootdir) Then
            Dim FilePath() As String = Directory.GetFiles(rootdir, "*.*", SearchOption.TopDirectoryOnly)
            Dim index As Integer
            Dim istoshow As Boolean = False
            DataGridView2.Rows.Clear()
            Dim img As Image = ImageList2.Images(0)
            ' Raises the check box handler while DataGridView2 is empty, so this only sets the box
            ' state; new rows are ticked by the True passed to Rows.Add.
            AllselectCheckBox.Checked = True
            For index = 0 To UBound(FilePath)
                Select Case DocType.SelectedIndex
                    Case 0
                        ' The extension is the text after the last dot, lowercased; e.g.
                        ' "Notes.PDF" gives "pdf", which is found inside checktypes.
                        If InStr(checktypes, Strings.Right(FilePath(index), Len(FilePath(index)) - InStrRev(FilePath(index), ".")).ToLower) > 0 Then
                            istoshow = True
                        End If
                    Case 1
                        If Strings.Right(FilePath(index), 4).ToLower = ".fbd" Then
                            istoshow = True
                        End If
                    Case 2
                        If Strings.Right(FilePath(index), 4).ToLower = ".doc" Then
                            istoshow = True
                        End If
                    Case 3
                        If Strings.Right(FilePath(index), 4).ToLower = ".txt" Then
                            istoshow = True
                        End If
                    Case 4
                        If Strings.Right(FilePath(index), 4).ToLower = ".htm" Or Strings.Right(FilePath(index), 5).ToLower = ".html" Or Strings.Right(FilePath(index), 4).ToLower = ".asp" Then
                            istoshow = True
                        End If
                    Case 5
                        If Strings.Right(FilePath(index), 4).ToLower = ".pdf" Then
                            istoshow = True
                        End If
                    Case Else
                        istoshow = False
                End Select
                ' Names containing "~" are never listed.
                If istoshow = True And InStr(FilePath(index), "~") = 0 Then
                    DataGridView2.Rows.Add(True, img, Strings.Right(FilePath(index), Len(FilePath(index)) - InStrRev(FilePath(index), "\")))
                    DataGridView2.ClearSelection()
                End If
                ' Reset for each file, since each Case only ever sets it to True.
                istoshow = False
            Next

            For index = 0 To DataGridView2.Rows.Count - 1
                ' Compares the last four characters, so "html" is matched without its dot:
                ' "page.html" ends in "html", "page.htm" in ".htm". Image indexes 0 to 6 follow
                ' the order of the cases.
                Select Case Strings.Right(DataGridView2.Rows(index).Cells(2).Value, 4).ToLower
                    Case ".fbd"
                        img = ImageList2.Images(0)
                    Case ".doc"
                        img = ImageList2.Images(1)
                    Case ".txt"
                        img = ImageList2.Images(2)
                    Case ".htm"
                        img = ImageList2.Images(3)
                    Case "html"
                        img = ImageList2.Images(4)
                    Case ".asp"
                        img = ImageList2.Images(5)
                    Case ".pdf"
                        img = ImageList2.Images(6)
                End Select
                DataGridView2.Rows(index).Cells(1).Value = img
            Next

        End If
    End Sub


    ''' <summary>
    ''' Adds one child node to fathernode for each subfolder of workpath that is not hidden; the
    ''' caller must have set workpath to fathernode's folder. The node text is the folder path minus
    ''' workpath, e.g. "D:\Books\Notes" under "D:\Books\" gives "Notes". A name already among the
    ''' children is not added again, so reselecting a node does not duplicate its children.
    ''' </summary>
    Public Sub AddDirectory(ByVal fathernode As TreeNode)

        Dim DirPath() As String = Directory.GetDirectories(workpath, "*", SearchOption.TopDirectoryOnly)
        Dim index As Integer
        For index = 0 To UBound(DirPath)
            Dim dirnode As TreeNode = New TreeNode()
            If (My.Computer.FileSystem.GetDirectoryInfo(DirPath(index)).Attributes And FileAttributes.Hidden) = 0 Then
                dirnode.Text = Strings.Right(DirPath(index), Len(DirPath(index)) - Len(workpath))
                Dim isexist As Boolean = False
                Dim nodeindex As Integer
                For nodeindex = 0 To fathernode.Nodes.Count - 1
                    If fathernode.Nodes(nodeindex).Text = dirnode.Text Then
                        isexist = True
                        Exit For
                    End If
                Next
                If isexist = False Then
                    dirnode.Text = Strings.Right(DirPath(index), Len(DirPath(index)) - Len(workpath))
                    fathernode.Nodes.Add(dirnode)
                End If
            End If
            dirnode = Nothing
        Next
        fathernode = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds the tree as a single chain for a path ending with a backslash, which is dropped
    ''' before splitting. "D:\Books\Vol1\" yields nodes "D:", "Books" and "Vol1", each the child of
    ''' the one before. Selecting the deepest node raises AfterSelect, which lists that folder. When
    ''' opfile is given, one ticked row for it is added to DataGridView2.
    ''' </summary>
    Public Sub Singlefileopen(ByVal oppath As String, ByVal opfile As String)
        Dim arrpath() As String = Split(Strings.Left(oppath, Len(oppath) - 1), "\")
        Dim index As Integer
        Dim dirnode As TreeNode
        Dim node1 As TreeNode
        dirnode = New TreeNode()
        node1 = New TreeNode()

        For index = 0 To UBound(arrpath)
            If index = 0 Then
                dirnode.Text = arrpath(index)
                TreeView1.Nodes.Add(dirnode)
            Else
                node1 = New TreeNode()
                node1.Text = arrpath(index)
                dirnode.Nodes.Add(node1)
                dirnode = node1
                node1 = Nothing
            End If
        Next

        TreeView1.SelectedNode = dirnode
        dirnode = Nothing

        If opfile <> "" Then
            Dim img As Bitmap
            Select Case Strings.Right(opfile, 4).ToLower
                Case ".htm"
                    img = ImageList2.Images(3)
                Case "html"
                    img = ImageList2.Images(4)
                Case ".asp"
                    img = ImageList2.Images(5)
                Case Else
                    ' Other extensions take the DocType index minus one as the image index; e.g.
                    ' DocType 2 (doc) gives image 1.
                    img = ImageList2.Images(DocType.SelectedIndex - 1)
            End Select
            ' Rows.Add returns the new row's index, which is used to select it.
            DataGridView2.Rows(DataGridView2.Rows.Add(True, img, opfile)).Selected = True
            DataGridView2.ClearSelection()
        End If
    End Sub

    ''' <summary>
    ''' Runs before the form is shown: checks for a newer version, loads the skin, and restores the
    ''' saved folder and filter. The license check, drive list and word update follow in
    ''' mainform_Shown.
    ''' </summary>
    Private Sub mainform_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim tmpfile As String = "http://www.proofhelper.example/download/ckppver.rar"
        Dim ver As String = "1.0.0"
        ' Reads the version of the application executable from the current directory.
        Dim currver As String = System.Reflection.Assembly.LoadFrom("校对小助手.exe").GetName().Version.ToString()

        If My.Computer.Network.IsAvailable = True Then
            Dim destfile As String = "ver.tmp"
            File.Delete("ver.tmp")

            Dim wc As WebClient = New WebClient()
            ' Any download or read failure is ignored and ver keeps "1.0.0", so the update item is
            ' then enabled only if that exceeds the current version.
            Try
                wc.DownloadFile(tmpfile, destfile)
                ver = My.Computer.FileSystem.ReadAllText("ver.tmp", System.Text.Encoding.Default)
            Catch
            End Try
            System.GC.Collect()
            System.GC.WaitForPendingFinalizers()

            Dim newver As Version = Nothing
            If Version.TryParse(ver, newver) AndAlso newver > New Version(currver) Then
                ToolStripMenuItem2.Enabled = True
            End If
        End If

        CheckBox2.Enabled = False
        CheckBox3.Enabled = False

        oldnode = Nothing
        ' In getcharset, index 0 is UTF-8 and index 1 is GB2312. The change handler does nothing
        ' here because RichTextBox1 is still empty.
        ComboBox1.SelectedIndex = 0
        skinid = 5
        ' skin.rec holds a single number that must be 1 to 7, the range of the cases below and of
        ' the ImageList1 index skinid minus one.
        If File.Exists(Mypath & "\skin.rec") Then
            skinid = CInt(File.ReadAllText(Mypath & "\skin.rec"))
        End If
        Dim skinicon As Bitmap
        skinicon = New Bitmap(ImageList1.Images(skinid - 1))
        Me.Icon = Icon.FromHandle(skinicon.GetHicon)
        Select Case skinid
            Case 1
                skinsstyle = {"CornflowerBlue", "LightSteelBlue", "Beige"}
            Case 2
                skinsstyle = {"Pink", "LavenderBlush", "Honeydew"}
            Case 3
                skinsstyle = {"DarkSeaGreen", "Honeydew", "LavenderBlush"}
            Case 4
                skinsstyle = {"PaleGoldenrod", "Beige", "LightSteelBlue"}
            Case 5
                skinsstyle = {"Control", "Activecaption", "Info"}
            Case 6
                skinsstyle = {"DarkGray", "Gainsboro", "Control"}
            Case 7
                skinsstyle = {"Coral", "Wheat", "Bisque"}
        End Select
        Me.BackColor = Color.FromName(skinsstyle(0))
        MenuStrip1.BackColor = Color.FromName(skinsstyle(0))
        ToolStrip1.BackColor = Color.FromName(skinsstyle(1))
        DataGridView1.BackgroundColor = Color.FromName(skinsstyle(2))

        Dim arr() As String
        workpath = ""
        ' mypath.rec holds "folder;DocType index", written by mainform_FormClosed, e.g.
        ' "D:\Books\;2". Setting DocType.SelectedIndex raises its handler, which lists that folder
        ' right away. A folder that no longer exists resets the filter and leaves workpath empty,
        ' so mainform_Shown falls back to the first drive.
        If File.Exists(Mypath & "\mypath.rec") Then
            arr = Split(File.ReadAllText(Mypath & "\mypath.rec"), ";")
            workpath = arr(0)
            If Directory.Exists(workpath) Then
                DocType.SelectedIndex = CInt(arr(1))
            Else
                DocType.SelectedIndex = 0
                workpath = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Queries WMI through a late-bound moniker and joins the ProcessorId of every processor with
    ''' ", ". Substring(2) drops the leading separator, so two processors give "id1, id2" and none
    ''' gives "".
    ''' </summary>
    Function CpuId() As String
        Dim strComputer As String = "."
        Dim Ser As Object = GetObject("winmgmts:" & "{impersonationLevel=impersonate}!\\" & strComputer & "\root\cimv2")
        Dim Matches = Ser.ExecQuery("Select * from Win32_Processor")
        Dim Result As String = ""
        For Each objItem As Object In Matches
            Result &= ", " & objItem.ProcessorId
        Next
        If Result.Length > 0 Then Result = Result.Substring(2)
        Return Result
    End Function

    ''' <summary>
    ''' Records this machine's CPU id in tuserinfo if absent, posts the id to the server, and writes
    ''' the user name and license state into the About box text. mainform_Shown decides on the word
    ''' update by searching that text, so this must run first.
    ''' </summary>
    Private Sub AskCer()
        Dim wc As New WebClient
        Dim URI As String
        Dim values As New Specialized.NameValueCollection
        Dim responseBytes As Byte()

        conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Mypath & "\jdck.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
        conn.Open()
        sqlstr = "Select * from tuserinfo where pserial=?"
        cmd = New System.Data.OleDb.OleDbCommand(sqlstr, conn)
        ' Each CpuId call runs a fresh WMI query; this method computes the same id three times.
        cmd.Parameters.AddWithValue("pserial", CpuId())
        dr = cmd.ExecuteReader
        dts.Reset()
        dts.Load(dr)
        dr.Close()
        ' On first run the id is inserted and a placeholder row is added to dts, so column 1, read
        ' below as the user name, holds "" rather than the table being empty.
        If dts.Rows.Count = 0 Then
            sqlstr = "INSERT INTO tuserinfo (pserial) Values (?)"
            cmd = New System.Data.OleDb.OleDbCommand(sqlstr, conn)
            cmd.Parameters.AddWithValue("pserial", CpuId())
            dr = cmd.ExecuteReader()
            dr.Close()
            dts.Rows.Add(0, "")
        End If
        conn.Close()

        wc.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
        wc.Encoding = Encoding.UTF8
        URI = "http://www.proofhelper.example/jdzsgetcer.asp"
        values.Add("usid", CpuId())
        ' A network failure is turned into the text "Error", which then falls into the shareware
        ' branch.
        Try
            responseBytes = wc.UploadValues(URI, "POST", values)
        Catch ex As Exception
            responseBytes = Encoding.UTF8.GetBytes("Error")
        End Try
        wc.Dispose()
        Dim tmpstr As String = AboutBox1.TextBoxDescription.Text
        ' Both labels must sit at exactly these character positions in the About text; otherwise a
        ' message is shown and End stops the whole process.
        If InStr(tmpstr, "用户名：") <> 32 Or InStr(tmpstr, "授权信息：") <> 40 Then
            MsgBox("软件损坏！请重新安装程序。", MsgBoxStyle.Information, "提示：")
            End
        End If
        tmpstr = Replace(tmpstr, "用户名：", "用户名：" & dts.Rows(0).Item(1))
        ' Only a response of exactly "YES" marks the full version; any other reply, including
        ' "Error", gives the shareware label.
        If Encoding.UTF8.GetString(responseBytes) = "YES" Then
            tmpstr = Replace(tmpstr, "授权信息：", "授权信息：正式版")
        Else
            tmpstr = Replace(tmpstr, "授权信息：", "授权信息：共享版")
        End If
        AboutBox1.TextBoxDescription.Text = tmpstr
        dts.Reset()
    End Sub

    ''' <summary>
    ''' Startup sequence after the window appears: the database file must exist, then AskCer runs
    ''' and the drive list and saved folder are set up. New server words are merged into the words
    ''' table only when AskCer marked the full version.
    ''' </summary>
    Private Sub mainform_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If File.Exists(Mypath & "\jdck.mdb") = False Then
            MessageBox.Show("程序文件错误！请重新安装本软件！", "提示：")
            End
        End If

        ToolStripStatusLabel1.Text = "验证用户身份……"
        ToolStrip1.Refresh()
        AskCer()

        ToolStripStatusLabel1.Text = "查找工作路径……"
        ToolStrip1.Refresh()
        getdisk()
        If workpath <> "" Then
            ' Restores the saved folder. The drive box shows its first two characters, and
            ' Singlefileopen builds the tree chain, whose selection lists the files.
            DisksList.Text = Mid(workpath, 1, 2)
            Singlefileopen(workpath, "")
        Else
            ' With no saved folder, choosing the first drive raises the drive handler, which
            ' builds the tree.
            DisksList.SelectedIndex = 0
        End If
        ToolStripStatusLabel1.Text = "工作路径已找到"
        ToolStrip1.Refresh()
        Me.Refresh()

        If InStr(AboutBox1.TextBoxDescription.Text, "授权信息：正式版") > 0 Then
            ToolStripStatusLabel1.Text = "更新校对词汇……"
            ToolStrip1.Refresh()
            conn.Open()
            ' Rows with tperson False came from the server. Sorted newest first, row 0's column 6
            ' is posted as lasttime.
            sqlstr = "Select * from words where tperson=False order by tdate desc"
            cmd = New System.Data.OleDb.OleDbCommand(sqlstr, conn)
            dr = cmd.ExecuteReader
            dts.Reset()
            dts.Load(dr)
            dr.Close()
            Dim lasttime As DateTime = dts.Rows(0).Item(6)

            Dim wc As New WebClient
            Dim URI As String
            Dim values As New Specialized.NameValueCollection
            Dim responseBytes As Byte()

            wc.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
            wc.Encoding = Encoding.UTF8
            URI = "http://www.proofhelper.example/getnewwords.asp"
            ' The date is converted to text in the current culture's format when added.
            values.Add("lasttime", lasttime)
            Try
                responseBytes = wc.UploadValues(URI, "POST", values)
            Catch ex As Exception
                responseBytes = Encoding.UTF8.GetBytes("Error")
            End Try
            wc.Dispose()

            Dim tempstr As String = ""
            tempstr = Encoding.UTF8.GetString(responseBytes)
            If tempstr = "Error" Then
                ToolStripStatusLabel1.Text = "网络或服务器故障，更新词汇失败！"
                ToolStrip1.Refresh()
            Else
                ' The reply needs a semicolon after its first character to be taken as word data;
                ' anything else leaves the table unchanged.
                If InStr(tempstr, ";") > 1 Then
                    ToolStripStatusLabel1.Text = "更新词汇中……"
                    ToolStrip1.Refresh()

                    ' The raw reply is also written to 1.txt in the current directory.
                    File.WriteAllText("1.txt", tempstr, System.Text.Encoding.GetEncoding("utf-8"))
                    ' Records are split on "</br>" and fields on ";" as
                    ' error;correction;exceptions. E.g. "AB;CD;XAB</br>EF;GH;" gives two records.
                    ' A piece with a blank first field, such as the empty one after a trailing
                    ' "</br>", is skipped.
                    Dim tempwords() As String = Split(tempstr, "</br>")
                    Dim words() As String
                    ToolStripProgressBar1.Maximum = UBound(tempwords) + 1
                    For i = 0 To UBound(tempwords)
                        words = Split(tempwords(i), ";")
                        If Trim(words(0)) <> "" Then
                            sqlstr = "Select * from words where terror=?"
                            cmd = New System.Data.OleDb.OleDbCommand(sqlstr, conn)
                            cmd.Parameters.AddWithValue("terror", words(0))
                            dr = cmd.ExecuteReader
                            dts.Reset()
                            dts.Load(dr)
                            dr.Close()
                            ' An existing terror is updated and a new one inserted. Either way the
                            ' row gets the current time as a date literal in the SQL text, and
                            ' tperson is False.
                            If dts.Rows.Count = 0 Then
                                sqlstr = "INSERT INTO words (terror,tright,tbut,tdate,tperson) Values (?,?,?,#" & CDate(Format(Now, "yyyy-MM-dd HH:mm:ss")) & "#,False)"
                            Else
                                sqlstr = "UPDATE words SET tright=?,tbut=?,tdate=#" & CDate(Format(Now, "yyyy-MM-dd HH:mm:ss")) & "#, tperson=False where terror=?"
                            End If

                            cmd = New System.Data.OleDb.OleDbCommand(sqlstr, conn)
                            ' Parameters are added in the order of the "?" marks in each
                            ' statement: terror comes first for INSERT and last for UPDATE, where
                            ' it fills the WHERE clause.
                            If dts.Rows.Count = 0 Then
                                cmd.Parameters.AddWithValue("terror", words(0))
                                cmd.Parameters.AddWithValue("tright", words(1))
                                cmd.Parameters.AddWithValue("tbut", words(2))
                            Else
                                cmd.Parameters.AddWithValue("tright", words(1))
                                cmd.Parameters.AddWithValue("tbut", words(2))
                                cmd.Parameters.AddWithValue("terror", words(0))
                            End If
                            dr = cmd.ExecuteReader()
                            dr.Close()
                        End If
                        ToolStripProgressBar1.Value = i + 1
                        ToolStrip1.Refresh()
                    Next
                End If
            End If
            ToolStripStatusLabel1.Text = "校对词汇已更新。"
            ToolStripProgressBar1.Value = 0
            ToolStrip1.Refresh()
            conn.Close()

            ' Runs only in the licensed branch. It gives DocType a value when none was restored,
            ' and its handler then lists the current folder.
            If DocType.SelectedIndex = -1 Then
                DocType.SelectedIndex = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keeps the layout tied to the form size with fixed offsets. Column 0 gets 150 plus a sixth of
    ''' the RichTextBox width beyond 609, and columns 1 to 5 end with 75 plus the same share, so a
    ''' width of 729 gives 170 and 95.
    ''' </summary>
    Private Sub mainform_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        GroupBox2.Height = Me.Size.Height - 150
        GroupBox3.Location = New Point(GroupBox3.Location.X, Me.Height - 224)
        TreeView1.Height = Me.Height - 292
        DataGridView2.Height = Me.Height - 292
        GroupBox1.Width = Me.Width - 557
        GroupBox1.Height = Me.Height - 150
        RichTextBox1.Size = New Point(GroupBox1.Width - 34, Me.Height - 459)
        DataGridView1.Width = RichTextBox1.Width
        DataGridView1.Location = New Point(DataGridView1.Location.X, RichTextBox1.Location.Y + RichTextBox1.Size.Height + 1)
        DataGridView1.Columns(0).Width = 150 + Int((RichTextBox1.Width - 609) / 6)
        DataGridView1.Columns(1).Width = 60 + Int((RichTextBox1.Width - 609) / 6)
        For index = 1 To 5
            DataGridView1.Columns(index).Width = 75 + Int((RichTextBox1.Width - 609) / 6)
        Next
        DataGridView1.Refresh()
        GroupBox1.Refresh()

        ' Places Label7 by fixed offsets from the text box's center.
        Label7.Left = RichTextBox1.Left + Int(RichTextBox1.Width / 2) - 108
        Label7.Top = RichTextBox1.Top + Int(RichTextBox1.Height / 2) - 50

    End Sub

    Public Sub getcharset(filename As String)
        Dim readfile As Byte() = File.ReadAllBytes(filename)
        Dim strutf8 As String = Encoding.UTF8.GetString(readfile)
        If InStr(strutf8, "�") > 0 Or InStr(strutf8, "Ϣ") > 0 Then
            strutf8 = Encoding.GetEncoding("GB2312").GetString(readfile)
            ComboBox1.SelectedIndex = 1
        Else
            ComboBox1.SelectedIndex = 0
        End If
        RichTextBox1.Text = strutf8
    End Sub

    ''' <summary>
    ''' Re-reads the displayed text under the other encoding: index 0 encodes it as GB2312 and
    ''' decodes those bytes as UTF-8, and index 1 does the reverse. It works on the shown text, not
    ''' the file bytes, and does nothing while the box is empty.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim mybyte As Byte()
        Dim mystr As String = ""
        If RichTextBox1.Text <> "" Then
            ToolStripStatusLabel1.Text = "内容编码转换中，请稍候……"
            If ComboBox1.SelectedIndex = 0 Then
                mybyte = Encoding.GetEncoding("GB2312").GetBytes(RichTextBox1.Text)
                mystr = Encoding.UTF8.GetString(mybyte)
            Else
                mybyte = Encoding.UTF8.GetBytes(RichTextBox1.Text)
                mystr = Encoding.GetEncoding("GB2312").GetString(mybyte)
            End If
            RichTextBox1.Text = mystr
            RichTextBox1.Refresh()
            ToolStripStatusLabel1.Text = "内容编码转换完成！"
        End If
    End Sub

    Private Sub 打开ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 打开ToolStripMenuItem.Click, ToolStripButton1.Click
        openaidfile()
    End Sub

    ''' <summary>
    ''' Opens one file chosen in a dialog: selects its drive, adds its folder as a top-level tree
    ''' node, picks the DocType entry for its extension and loads its text.
    ''' </summary>
    Public Sub openaidfile()
        OpenFileDialog1.InitialDirectory = "C:\"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "所有支持文件(*.fbd;*.doc;*.txt;*.htm;*.html;*.asp;*.pdf)|*.fbd;*.doc;*.txt;*.htm;*.html;*.asp;*.pdf|方正书版文件(*.fbd)|*.fbd|Word文档(*.doc)|*.doc|文本文件(*.txt)|*.txt|网页文件(*.htm;*.html;*.asp)|*.htm;*.html;*.asp|Pdf文档(*.pdf)|*.pdf"
        ' Overrides the "C:\" set above, so the dialog opens in the current folder.
        OpenFileDialog1.InitialDirectory = workpath
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Flnm = OpenFileDialog1.FileName
            TextBox1.Text = Flnm
            ' The first three characters, e.g. "D:\", select the drive item and raise its handler,
            ' which rebuilds the tree.
            DisksList.SelectedItem = Mid(Flnm, 1, 3)
            Dim dirnode As TreeNode = New TreeNode()

            ' The node text is the whole folder path with its trailing backslash; selecting it
            ' raises AfterSelect, which lists that folder.
            dirnode.Text = Mid(Flnm, 1, InStrRev(Flnm, "\"))
            TreeView1.Nodes.Add(dirnode)
            TreeView1.SelectedNode = dirnode

            ' Scans DocType items from last to first and takes the first whose text contains the
            ' file name's last three characters, lowercased. Setting the index relists the folder.
            For index = 0 To DocType.Items.Count - 1
                If InStr(DocType.Items(DocType.Items.Count - 1 - index), Strings.Right(Flnm, 3).ToLower) > 0 Then
                    DocType.SelectedIndex = DocType.Items.Count - 1 - index
                    Exit For
                End If
            Next

            ' Reset to the folder with a single trailing backslash, because getdoccontent appends
            ' names to it directly.
            workpath = Strings.Left(Flnm, InStrRev(Flnm, "\"))
            ' Rows whose name is not contained in the chosen path are unticked; only the row whose
            ' full path equals it is loaded.
            For index = 0 To DataGridView2.Rows.Count - 1
                If InStr(Flnm, DataGridView2.Rows(index).Cells(2).Value) = 0 Then
                    DataGridView2.Rows(index).Cells(0).Value = False
                Else
                    DataGridView2.Rows(index).Selected = True
                    If workpath & DataGridView2.Rows(index).Cells(2).Value = Flnm Then getdoccontent(index)
                End If
            Next

            RichTextBox1.Refresh()
            DataGridView1.Rows.Clear()
            ToolStripStatusLabel1.Text = "读取结束"
        End If
    End Sub

    ''' <summary>
    ''' modifiedfiles.rec exists only between papermodify and savemodifiles, so its presence means
    ''' temp files are waiting to replace originals.
    ''' </summary>
    Private Sub 保存ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 保存ToolStripMenuItem.Click, ToolStripButton5.Click
        If File.Exists(Mypath & "\modifiedfiles.rec") Then
            savemodifiles()
        Else
            MsgBox("没有需要保存的修改文件！", MsgBoxStyle.Information, "提示：")
        End If
    End Sub

    Private Sub 另存为ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 另存为ToolStripMenuItem.Click
        Savefileto()
    End Sub

    ''' <summary>
    ''' Saves the displayed text under a new name. The filter follows the extension of the path in
    ''' TextBox1; doc and pdf can only be saved as txt, since only their plain text is held. Text is
    ''' written in the system ANSI code page.
    ''' </summary>
    Public Sub Savefileto()
        If Trim(RichTextBox1.Text) = "" Then
            MessageBox.Show("没有内容需要保存！", "提示：")
            Exit Sub
        End If

        Dim intstr As Integer = InStrRev(TextBox1.Text, ".")
        Dim mystr As String = LCase(Strings.Right(TextBox1.Text, Len(TextBox1.Text) - intstr))
        Select Case mystr
            Case "fbd"
                SaveFileDialog1.Filter = "方正书版文件(*.fbd)|*.fbd"
            Case "doc", "pdf"
                SaveFileDialog1.Filter = "文本文件(*.txt)|*.txt"
            Case "txt"
                SaveFileDialog1.Filter = "文本文件(*.txt)|*.txt"
            Case "htm"
                SaveFileDialog1.Filter = "网页文件(*.htm)|*.htm"
            Case "html"
                SaveFileDialog1.Filter = "网页文件(*.html)|*.html"
            Case "asp"
                SaveFileDialog1.Filter = "网页文件(*.asp)|*.asp"
        End Select
        SaveFileDialog1.InitialDirectory = workpath
        SaveFileDialog1.FileName = ""
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If mystr = "txt" Then
                ' RichTextBox1 separates lines with a bare line feed, so txt output converts each
                ' to carriage return plus line feed.
                File.WriteAllText(SaveFileDialog1.FileName, RichTextBox1.Text.Replace(vbLf, vbCrLf), System.Text.Encoding.Default)
            Else
                File.WriteAllText(SaveFileDialog1.FileName, RichTextBox1.Text, System.Text.Encoding.Default)
            End If
            TextBox1.Text = SaveFileDialog1.FileName
            MessageBox.Show("文件保存完毕！", "提示：")
        End If
    End Sub

    Private Sub 关闭ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 关闭ToolStripMenuItem.Click
        TextBox1.Text = ""
        RichTextBox1.Text = ""
        DataGridView1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Checks every ticked file in DataGridView2. Each gets a header row in DataGridView1 holding
    ''' its full path; then its text is loaded and papercheck appends its hits after that header.
    ''' The header must exist first because papercheck takes the last row as the start of the group.
    ''' </summary>
    Private Sub 校对ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 校对ToolStripMenuItem.Click, ToolStripButton3.Click
        Dim checkedfile As Integer = 0
        For index = 0 To DataGridView2.Rows.Count - 1
            ' GetEditedFormattedValue sees a tick still being edited, before it is committed to
            ' Value; checkedfile only needs to be above zero.
            If True = DataGridView2.Rows(index).Cells(0).GetEditedFormattedValue(index, DataGridViewDataErrorContexts.Display) Then
                checkedfile = checkedfile + 1
            End If
            If DataGridView2.Rows(index).Cells(0).Value = True Then
                checkedfile = checkedfile + 1
            End If
        Next
        DataGridView2.ClearSelection()
        If checkedfile > 0 Then
            DataGridView1.Rows.Clear()
            For index = 0 To DataGridView2.Rows.Count - 1
                If True = DataGridView2.Rows(index).Cells(0).GetEditedFormattedValue(index, DataGridViewDataErrorContexts.Display) Then
                    DataGridView2.Rows(index).Selected = True
                    DataGridView2.FirstDisplayedScrollingRowIndex = index
                    DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
                    DataGridView1.ClearSelection()
                    DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0).Value = workpath & DataGridView2.Rows(index).Cells(2).Value
                    DataGridView1.Rows(DataGridView1.Rows.Count - 1).DefaultCellStyle.BackColor() = Color.CornflowerBlue
                    DataGridView1.FirstDisplayedScrollingRowIndex = DataGridView1.Rows.Count - 1
                    getdoccontent(index)
                    papercheck()
                End If
            Next
            DataGridView2.ClearSelection()
            MessageBox.Show("校对完毕！", "提示：")
            ToolStripStatusLabel1.Text = "校对完毕！"
            ToolStrip1.Refresh()
        Else
            MsgBox("没有选中的校对对象！", MsgBoxStyle.Information, "提示：")
        End If
    End Sub

    ''' <summary>
    ''' Searches the loaded text for every error string in the words table, filtered by grade. Hits
    ''' go into DataGridView1 under the current file's header row, in ascending position order.
    ''' Longer strings are searched first, so isrepeat can skip a shorter string that lies inside a
    ''' longer hit already recorded.
    ''' </summary>
    Public Sub papercheck()
        Dim mpaper As String
        mpaper = Strings.Trim(RichTextBox1.Text)
        Dim pLen As Integer = Strings.Len(mpaper)
        Dim foundtimes(2) As Integer
        Dim startnext As Integer = 1
        Dim aimlen As Integer = 0
        ' Header row of the current file; its columns 2 to 5 are filled by the first hit.
        Dim lastrow As Integer = DataGridView1.Rows.Count - 1
        Dim i = lastrow
        Dim tempj As Integer
        Dim dbstrs() As String = {"", "", ""}

        Dim strarr() As String

        If Strings.Len(mpaper) = 0 Then
            MessageBox.Show("没有需要校对的内容！", "提示：")
            Exit Sub
        End If
        ToolStripStatusLabel1.Text = "正在校对……，请稍候"
        ToolStrip1.Refresh()

        conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Mypath & "\jdck.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
        conn.Open()
        cmd = New OleDb.OleDbCommand("select COUNT(*) from words")
        cmd.Connection = conn
        Dim icount As Integer = CInt(cmd.ExecuteScalar())
        ' Maximum counts every word regardless of the grade filter, so the bar is set to full at
        ' the end.
        ToolStripProgressBar1.Maximum = icount
        ToolStripProgressBar1.Value = 0
        ' RadioButton3 takes all grades, RadioButton2 the two named grades, and RadioButton1 only
        ' the first.
        If RadioButton3.Checked = True Then
            sqlstr = "select * from words order by Len(terror) desc"
        End If
        If RadioButton2.Checked = True Then
            sqlstr = "select * from words where (tgrade='基本' or tgrade='高级') order by Len(terror) desc"
        End If
        If RadioButton1.Checked = True Then
            sqlstr = "select * from words where tgrade='基本' order by Len(terror) desc"
        End If

        cmd.CommandText = sqlstr
        dr = cmd.ExecuteReader
        While dr.Read
            ' Columns 3 to 5 hold the error text, the correction and the semicolon-separated
            ' exceptions; the stored "/＇" sequence is turned back into an apostrophe.
            For tempi = 0 To 2
                dbstrs(tempi) = Replace(dr(tempi + 3).ToString, "/＇", "'")
            Next
            aimlen = Strings.Len(dbstrs(0))
            startnext = 0

            ' RichTextBox.Find takes start and end positions and returns the match index, or -1.
            foundtimes(0) = RichTextBox1.Find(dbstrs(0), startnext, pLen + 1 - startnext, RichTextBoxFinds.None)

            While foundtimes(0) >= 0
                ' A hit is reported only while foundtimes(1) stays below 1. It is set to 1 when a
                ' longer recorded hit covers the match or an exception string appears nearby, and
                ' to 0 when the word has no exceptions.
                If isrepeat(foundtimes(0), dbstrs(0)) = True Then
                    foundtimes(1) = 1
                ElseIf Strings.Len(dbstrs(2)) > 0 Then
                    strarr = Split(dbstrs(2), ";")

                    For tempi = 0 To UBound(strarr)
                        ' The search window runs from five characters before the hit to the hit
                        ' position plus the exception length plus ten, starting at 0 near the top
                        ' of the text. E.g. a hit at 100 with exception "XAB" searches 95 to 113.
                        If foundtimes(0) < 5 Then
                            foundtimes(1) = RichTextBox1.Find(strarr(tempi), 0, Strings.Len(strarr(tempi)) + 10, RichTextBoxFinds.None)
                        Else
                            foundtimes(1) = RichTextBox1.Find(strarr(tempi), foundtimes(0) - 5, foundtimes(0) + Strings.Len(strarr(tempi)) + 10, RichTextBoxFinds.None)
                        End If

                        If foundtimes(1) >= 0 Then
                            foundtimes(1) = 1
                            Exit For
                        End If
                    Next
                Else
                    foundtimes(1) = 0
                End If

                ' Chooses where the new row goes. If the last row has no position yet, the group
                ' holds only its header and the hit is written into it. Otherwise the row is
                ' inserted before the first row of the group with a larger position, or at the
                ' end.
                If foundtimes(1) < 1 Then
                    DataGridView1.Rows(i).DefaultCellStyle.BackColor() = DataGridView1.BackgroundColor
                    If DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(2).Value & "" = "" Then
                        i = lastrow
                    Else
                        i = DataGridView1.Rows.Count()
                        For tempj = lastrow To DataGridView1.Rows.Count() - 1
                            If CInt(DataGridView1.Rows(tempj).Cells(2).Value) > foundtimes(0) Then
                                i = tempj
                                Exit For
                            End If
                        Next
                        DataGridView1.Rows.Insert(i, 1)
                        DataGridView1.ClearSelection()
                        ' Inserting at the group start pushes the header down one row, so the file
                        ' path is moved up into the new first row, keeping it on the group's first
                        ' row.
                        If i = lastrow Then
                            DataGridView1.Rows(i).Cells(0).Value = DataGridView1.Rows(i + 1).Cells(0).Value
                            DataGridView1.Rows(i + 1).Cells(0).Value = ""
                        End If
                    End If
                    DataGridView1.Rows(i).DefaultCellStyle.BackColor() = Color.CornflowerBlue
                    ' Numbers in column 1 run through the whole grid. The new row takes the
                    ' nearest earlier number plus one, and every later numbered row is renumbered,
                    ' so inserting between rows 2 and 3 gives the new row 3 and the old 3 becomes
                    ' 4.
                    tempj = 0
                    For tempi = 0 To i - 1
                        If Not String.IsNullOrEmpty(DataGridView1.Rows(i - tempi - 1).Cells(1).Value) Then
                            tempj = DataGridView1.Rows(i - tempi - 1).Cells(1).Value
                            Exit For
                        End If
                    Next

                    DataGridView1.Rows(i).Cells(1).Value = (tempj + 1).ToString()
                    tempj = tempj + 1

                    For tempi = i + 1 To DataGridView1.Rows.Count - 1
                        If Not String.IsNullOrEmpty(DataGridView1.Rows(tempi).Cells(1).Value) Then
                            DataGridView1.Rows(tempi).Cells(1).Value = (tempj + 1).ToString()
                            tempj = tempj + 1
                        End If
                    Next

                    DataGridView1.Rows(i).Cells(2).Value = foundtimes(0).ToString()
                    For tempi = 3 To 4
                        DataGridView1.Rows(i).Cells(tempi).Value = dbstrs(tempi - 3)
                    Next
                    ' Column 5 starts ticked, marking the hit for papermodify.
                    DataGridView1.Rows(i).Cells(5).Value = True
                    DataGridView1.Rows(i).Cells(5).ReadOnly = False
                    DataGridView1.FirstDisplayedScrollingRowIndex = i
                End If
                ' The next search starts at the last character of this match, or one past its
                ' start for a single character; e.g. "AA" found at 10 is searched again from 11.
                startnext = foundtimes(0) + Math.Max(aimlen - 1, 1)
                foundtimes(0) = RichTextBox1.Find(dbstrs(0), startnext, pLen, RichTextBoxFinds.None)
                If foundtimes(0) < 0 Then
                    Exit While
                End If
                ' DoEvents keeps the window painting during long searches.
                Application.DoEvents()
            End While
            ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 1
            Application.DoEvents()
        End While
        dr.Close()
        conn.Close()
        ' Clears the highlight of the last row touched.
        DataGridView1.Rows(i).DefaultCellStyle.BackColor() = DataGridView1.BackgroundColor
        ToolStripStatusLabel1.Text = "校对结束"
        ToolStrip1.Refresh()
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Maximum
    End Sub

    ''' <summary>
    ''' Tells whether aimstr at aimposition lies inside a hit already recorded for the file in
    ''' TextBox1. It starts at the row whose column 0 equals that path (row 0 if none). For each row
    ''' whose error text contains aimstr, it adds the offset of the first occurrence to the row's
    ''' position: a hit "ABC" at 40 covers "BC" at 41, since 40 + 2 - 1 = 41. It stops at the end of
    ''' the grid, at a row without a position, or at the next file's header.
    ''' </summary>
    Public Function isrepeat(ByVal aimposition As Integer, ByVal aimstr As String)
        Dim myi As Integer = 0
        Dim tempbool As Boolean

        For tempi = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(tempi).Cells(0).Value & "" = TextBox1.Text Then
                myi = tempi
                Exit For
            End If
        Next
        tempbool = False
        Do
            If InStr(DataGridView1.Rows(myi).Cells(3).Value & "", aimstr) > 0 Then
                If CInt(DataGridView1.Rows(myi).Cells(2).Value) + InStr(DataGridView1.Rows(myi).Cells(3).Value & "", aimstr) - 1 = aimposition Then
                    tempbool = True
                    Exit Do
                Else
                    myi = myi + 1
                End If
            Else
                myi = myi + 1
            End If
        Loop Until myi = DataGridView1.Rows.Count OrElse DataGridView1.Rows(myi).Cells(2).Value & "" = "" OrElse (DataGridView1.Rows(myi).Cells(0).Value & "" <> "" And DataGridView1.Rows(myi).Cells(0).Value & "" <> TextBox1.Text)
        isrepeat = tempbool
    End Function

    ''' <summary>
    ''' Proceeds only when at least one hit row has its column 5 box ticked, read from the edited
    ''' value.
    ''' </summary>
    Private Sub 修改ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 修改ToolStripMenuItem.Click, ToolStripButton9.Click
        Dim canmodify As Boolean = False
        If DataGridView1.Rows.Count = 0 Then
            MsgBox("没有需要修改的内容！", MsgBoxStyle.Information, "提示：")
            Exit Sub
        End If
        For tempi = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(tempi).Cells(5).EditedFormattedValue.ToString = "True" Then
                canmodify = True
                Exit For
            End If
        Next
        If canmodify = True Then
            papermodify()
            canmodify = False
        Else
            MsgBox("没有需要修改的内容！", MsgBoxStyle.Information, "提示：")
        End If
    End Sub

    ''' <summary>
    ''' Applies the ticked hits in two passes. The first ticks in DataGridView2 only the files
    ''' owning a ticked hit, and writes their paths, separated by ";", to modifiedfiles.rec. The
    ''' second loads each of those files in DataGridView2 order, replaces each ticked hit, and
    ''' writes the result to temp\file001, file002 and so on. savemodifiles pairs the n-th path in
    ''' the record file with temp file n, so both lists must follow the same order.
    ''' </summary>
    Public Sub papermodify()

        Dim myi As Integer
        Dim temppath As String
        Dim tempfilename As String
        Dim tempj As Integer
        Dim lasti As Integer
        Dim cvtstr As String = ""
        Dim aimposition As Integer
        Dim aimstrlen As Integer
        Dim filecount As Integer = 0

        ToolStripStatusLabel1.Text = "准备临时文件夹……"
        ToolStrip1.Refresh()
        If Not Directory.Exists(Mypath + "\temp") Then
            Directory.CreateDirectory(Mypath + "\temp")
        End If
        ToolStripStatusLabel1.Text = "初始化修改文件……"
        ToolStrip1.Refresh()
        For tempi = 0 To DataGridView2.Rows.Count - 1
            DataGridView2.Rows(tempi).Cells(0).Value = False
        Next
        DataGridView2.ClearSelection()

        '确定所有需要修改的文件
        temppath = ""
        tempfilename = ""
        ToolStripProgressBar1.Maximum = DataGridView1.Rows.Count
        ToolStripProgressBar1.Value = 0

        myi = 0
        While Not myi = DataGridView1.Rows.Count
            ' Column 0 is filled only on a group's header row, so temppath carries the file path
            ' down to the hit rows below it.
            If DataGridView1.Rows(myi).Cells(0).Value & "" <> "" Then
                temppath = DataGridView1.Rows(myi).Cells(0).Value
            End If
            If DataGridView1.Rows(myi).Cells(5).EditedFormattedValue.ToString = "True" Then
                '设置文档控件的选中状态，便于后面的修改计算
                For tempj = 0 To DataGridView2.Rows.Count - 1
                    If DataGridView2.Rows(tempj).Cells(2).Value = Strings.Right(temppath, Len(temppath) - InStrRev(temppath, "\")) Then
                        DataGridView2.Rows(tempj).Cells(0).Value = True
                        DataGridView2.Rows(tempj).Selected = True
                        Exit For
                    End If
                Next
                DataGridView2.ClearSelection()
                ' Paths accumulate in tempfilename, separated by ";"; a path already contained in
                ' the list is not added again.
                If tempfilename = "" Then
                    tempfilename = temppath
                Else
                    '临时记录需要修改的文件，便于用户保存修改。
                    If InStr(tempfilename, temppath) < 1 Then
                        tempfilename = tempfilename & ";" & temppath
                    End If
                End If
            End If
            myi = myi + 1
            ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 1
        End While
        File.WriteAllText(Mypath & "\modifiedfiles.rec", tempfilename)
        '修改内容
        DataGridView1.ClearSelection()
        ToolStripStatusLabel1.Text = "正在修改……"
        ToolStrip1.Refresh()
        myi = 0

        '根据选中情况累计修改的条目数
        lasti = 0
        ' lasti first counts the files to process for the progress bar, then is reused as the
        ' running length change within one file.
        For tempj = 0 To DataGridView2.Rows.Count - 1
            If DataGridView2.Rows(tempj).Cells(0).Value = True Then
                lasti = lasti + 1
            End If
        Next
        ToolStripProgressBar1.Maximum = lasti
        ToolStripProgressBar1.Value = 0
        lasti = 0
        temppath = ""
        '挨个处理文件修改
        For tempj = 0 To DataGridView2.Rows.Count - 1
            If DataGridView2.Rows(tempj).Cells(0).Value = True Then
                DataGridView2.Rows(tempj).Selected = True
                getdoccontent(tempj)
                myi = 0
                Do
                    ' Finds the header row of the loaded file; its group runs until the next row
                    ' with a non-empty column 0.
                    If DataGridView1.Rows(myi).Cells(0).Value & "" = workpath & DataGridView2.Rows(tempj).Cells(2).Value Then
                        lasti = 0
                        Do
                            If DataGridView1.Rows(myi).Cells(5).EditedFormattedValue.ToString = "True" And DataGridView1.Rows(myi).Cells(2).Value & "" > "" Then
                                DataGridView1.Rows(myi).DefaultCellStyle.BackColor() = Color.CornflowerBlue
                                DataGridView1.FirstDisplayedScrollingRowIndex = myi
                                ' Stored positions refer to the unmodified text, so the length
                                ' change from earlier replacements in the same file is added. E.g.
                                ' "AB" to "ABC" at 10 adds 1, so a hit stored at 20 is looked up
                                ' at 21. This relies on papercheck keeping each group in ascending
                                ' position.
                                aimposition = CInt(DataGridView1.Rows(myi).Cells(2).Value) + lasti
                                temppath = DataGridView1.Rows(myi).Cells(3).Value
                                cvtstr = DataGridView1.Rows(myi).Cells(4).Value
                                aimstrlen = Strings.Len(temppath)
                                RichTextBox1.SelectionStart = aimposition
                                RichTextBox1.SelectionLength = aimstrlen
                                ' A replacement happens only if the text at that spot still equals
                                ' the error text; otherwise the hit is passed over and the offset
                                ' is unchanged.
                                If RichTextBox1.SelectedText = temppath Then
                                    RichTextBox1.Text = RichTextBox1.Text.Remove(aimposition, aimstrlen)
                                    RichTextBox1.Text = RichTextBox1.Text.Insert(aimposition, cvtstr)
                                    RichTextBox1.Update()
                                    lasti = lasti + Strings.Len(cvtstr) - aimstrlen
                                End If
                            End If
                            Application.DoEvents()
                            If myi >= DataGridView1.Rows.Count - 1 Then
                                Exit Do
                            Else
                                DataGridView1.Rows(myi).DefaultCellStyle.BackColor() = DataGridView1.BackgroundColor
                                myi = myi + 1
                            End If
                        Loop Until DataGridView1.Rows(myi).Cells(0).Value & "" <> ""
                        ToolStripStatusLabel1.Text = "保存为临时文件……"
                        ToolStrip1.Refresh()
                        filecount = filecount + 1
                        ' Three-digit name from the running count: 7 gives "file007" and 12 gives
                        ' "file012". Written in the system ANSI code page.
                        File.WriteAllText(Mypath + "\temp\file" + Strings.StrDup(3 - Strings.Len(filecount.ToString), "0") + filecount.ToString(), RichTextBox1.Text, System.Text.Encoding.Default)
                        Exit Do
                    End If
                    If myi >= DataGridView1.Rows.Count - 1 Then
                        Exit Do
                    End If
                    myi = myi + 1
                Loop
                ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 1
            End If
        Next
        DataGridView2.ClearSelection()
        ToolStripStatusLabel1.Text = "修改结束"
        ToolStrip1.Refresh()
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Maximum
        Dim tempbool As Boolean = False

        ' If any hit with a position was left unticked, Form1 is opened.
        For tempi = 0 To DataGridView1.Rows.Count() - 1
            If DataGridView1.Rows(tempi).Cells(2).Value & "" > "" And DataGridView1.Rows(tempi).Cells(5).EditedFormattedValue.ToString = "False" Then
                tempbool = True
                Exit For
            End If
        Next
        If tempbool = True Then
            Form1.Show()
        End If

    End Sub

    ''' <summary>
    ''' Replaces each listed original with its temp file: entry n, counted from 1, gets the temp
    ''' file numbered n padded to three digits, and the original is deleted first. Entries ending in
    ''' pdf or doc are skipped but still use up their number, keeping the pairing intact. The record
    ''' file is deleted at the end.
    ''' </summary>
    Public Sub savemodifiles()
        Dim modifiedfiles() As String
        Dim mystr As String
        ToolStripStatusLabel1.Text = "保存修改文件……"
        ToolStrip1.Refresh()
        mystr = File.ReadAllText(Mypath & "\modifiedfiles.rec")
        modifiedfiles = Split(mystr, ";")
        ToolStripProgressBar1.Maximum = UBound(modifiedfiles) + 1
        ToolStripProgressBar1.Value = 0
        For myi = 0 To UBound(modifiedfiles)
            If LCase(Strings.Right(modifiedfiles(myi), 3)) = "pdf" Or LCase(Strings.Right(modifiedfiles(myi), 3)) = "doc" Then
                ToolStripStatusLabel1.Text = "不支持该类文件直接保存！"
                ToolStrip1.Refresh()
            Else
                File.Delete(modifiedfiles(myi))
                File.Move(Mypath + "\temp\file" + Strings.StrDup(3 - Strings.Len((myi + 1).ToString()), "0") + (myi + 1).ToString(), modifiedfiles(myi))
                ToolStripStatusLabel1.Text = "修改文件已保存！"
                ToolStrip1.Refresh()
            End If
            ToolStripProgressBar1.Value = myi + 1
        Next
        File.Delete(Mypath & "\modifiedfiles.rec")

    End Sub

    Private Sub 增加词汇ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 增加词汇ToolStripMenuItem.Click, ToolStripButton7.Click
        ' action is set to "add" here and to "input" by the import item before Form1 opens.
        action = "add"
        Form1.Show()

    End Sub

    Private Sub 关于ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 关于ToolStripMenuItem.Click
        AboutBox1.Show()
    End Sub

    ''' <summary>
    ''' End terminates the process at once without raising FormClosing or FormClosed. So mypath.rec
    ''' is not written, and pending modifications are not offered for saving.
    ''' </summary>
    Private Sub 退出ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 退出ToolStripMenuItem1.Click
        conn.Close()
        End
    End Sub

    Private Sub DataGridView1_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.RowHeaderMouseClick
        datagridview1selected()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        datagridview1selected()
    End Sub

    Private Sub DataGridView1_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridView1.CurrentCellDirtyStateChanged
        datagridview1selected()
    End Sub

    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged
        datagridview1selected()
    End Sub

    ''' <summary>
    ''' Shows the selected hit; all four DataGridView1 events above funnel here. The file path comes
    ''' from the row or the nearest row above that has one. If that file is not the one shown, it is
    ''' loaded through its DataGridView2 row. Then the hit's span is selected in RichTextBox1 and
    ''' scrolled into view.
    ''' </summary>
    Private Sub datagridview1selected()
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        Dim aimindex As Integer = DataGridView1.CurrentRow.Index
        Dim aimstr As String = DataGridView1.Rows(aimindex).Cells(3).Value
        Dim aimfile As String = ""
        Dim aimposition As Integer

        aimposition = DataGridView1.Rows(aimindex).Cells(2).Value
        '如果内容为空，则一直搜索到第一行有数据为止
        If DataGridView1.Rows(aimindex).Cells(0).Value & "" = "" Then
            For tempj As Integer = aimindex - 1 To 0 Step -1
                If DataGridView1.Rows(tempj).Cells(0).Value & "" > "" Then
                    aimfile = DataGridView1.Rows(tempj).Cells(0).Value
                    Exit For
                End If
            Next
        Else
            aimfile = DataGridView1.Rows(aimindex).Cells(0).Value
        End If
        ' TextBox1 holds the path of the shown file, so a file is reloaded only when the hit
        ' belongs to another one.
        If aimfile <> TextBox1.Text Then
            For tempi = 0 To DataGridView2.Rows.Count - 1
                If DataGridView2.Rows(tempi).Cells(2).Value = Strings.Right(aimfile, Len(aimfile) - InStrRev(aimfile, "\")) Then
                    DataGridView2.Rows(tempi).Selected = True
                    getdoccontent(tempi)
                    Exit For
                End If
            Next
        End If

        RichTextBox1.SelectionStart = aimposition
        RichTextBox1.SelectionLength = Len(aimstr)
        RichTextBox1.ScrollToCaret()

    End Sub

    Private Sub 使用说明_Click(sender As Object, e As EventArgs) Handles 使用说明.Click
        Form2.Show()
    End Sub

    Private Sub ToolStripButton13_Click(sender As Object, e As EventArgs) Handles ToolStripButton13.Click
        Form2.Show()
    End Sub

    Private Sub mainform_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Stores folder and filter for mainform_Load; nothing is written when no folder was
        ' chosen.
        If workpath <> "" Then
            File.WriteAllText(Mypath & "\mypath.rec", workpath & ";" & DocType.SelectedIndex.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Ticks or unticks every file row to match the box.
    ''' </summary>
    Private Sub AllselectCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles AllselectCheckBox.CheckedChanged
        If DataGridView2.Rows.Count > 0 Then
            For index = 0 To DataGridView2.Rows.Count - 1
                DataGridView2.Rows(index).Cells(0).Value = AllselectCheckBox.Checked
            Next
            DataGridView2.ClearSelection()
        End If
    End Sub

    ''' <summary>
    ''' Offers to save pending modifications. The record file is deleted whatever the answer, so
    ''' declined changes are dropped, and the temp files stay until the next papermodify writes over
    ''' them.
    ''' </summary>
    Private Sub mainform_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If File.Exists(Mypath & "\modifiedfiles.rec") Then
            If MsgBox("修改文件尚未保存，现在保存吗？", MsgBoxStyle.YesNo, "询问？") = MsgBoxResult.Yes Then
                savemodifiles()
            End If
            File.Delete(Mypath & "\modifiedfiles.rec")
        End If
    End Sub

    Private Sub 导入词汇ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 导入词汇ToolStripMenuItem.Click
        action = "input"
        Form1.Show()
    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        conn.Close()
        End
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs)
        Form3.Show()
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        Form4.Show()
    End Sub

    ''' <summary>
    ''' Returns the text of one page, numbered from 1, opening and closing its own PdfReader on each
    ''' call. Runs of two spaces are collapsed once. Then, within each CRLF-separated line, a space
    ''' is removed when a neighbour has a negative Asc value, as double-byte characters give under a
    ''' double-byte system code page; spaces between single-byte words stay.
    ''' </summary>
    Public Function ExtractTextFromPDFPage(pdfFile As String, pageNumber As Integer)
        Dim reader As New PdfReader(pdfFile)
        Dim mycontent As String = ""
        mycontent = PdfTextExtractor.GetTextFromPage(reader, pageNumber, New SimpleTextExtractionStrategy())
        Try
            reader.Close()
        Catch
        End Try
        reader.ReleasePage(pageNumber)
        reader.Dispose()
        mycontent = Trim(Replace(mycontent, "  ", " "))
        Dim oldstr() As String = Split(mycontent, vbCrLf)

        Dim index2 As Integer = 3
        For index1 = 0 To UBound(oldstr)
            index2 = 3
            ' Only positions 3 through Len minus 3 are checked, and after a removal the same
            ' position is checked again. "ab 中文 cd" becomes "ab中文 cd": the space at 3 beside "中"
            ' goes, while the later space, now at 5 in a seven-character line, is past the limit.
            While index2 < Len(oldstr(index1)) - 2
                If Mid(oldstr(index1), index2, 1) = " " And (Asc(Mid(oldstr(index1), index2 - 1, 1)) < 0 Or Asc(Mid(oldstr(index1), index2 + 1, 1)) < 0) Then
                    oldstr(index1) = Mid(oldstr(index1), 1, index2 - 1) + Mid(oldstr(index1), index2 + 1, Len(oldstr(index1)) - index2)
                Else
                    index2 = index2 + 1
                End If
            End While
        Next
        mycontent = oldstr(0)
        For index1 = 1 To UBound(oldstr)
            mycontent = mycontent + vbCrLf + oldstr(index1)
        Next
        Return mycontent

    End Function

    ''' <summary>
    ''' Column 0 toggles the tick by hand; column 2 loads the file unless it is the row last loaded
    ''' this way.
    ''' </summary>
    Private Sub DataGridView2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        Dim rowindex As Integer = DataGridView2.CurrentCell.RowIndex
        Dim colindex As Integer = DataGridView2.CurrentCell.ColumnIndex

        DataGridView2.Rows(rowindex).Selected = True
        Select Case colindex
            Case 0
                If DataGridView2.CurrentCell.Value = True Then
                    DataGridView2.CurrentCell.Value = False
                Else
                    DataGridView2.CurrentCell.Value = True
                End If
            Case 2
                If curindex <> rowindex Then
                    curindex = rowindex
                    getdoccontent(rowindex)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Loads the file of one DataGridView2 row, at workpath plus its name, into RichTextBox1. It
    ''' records the path in TextBox1 and Flnm, which isrepeat and datagridview1selected compare
    ''' against. doc files go through Spire.Doc and pdf files page by page; all other extensions,
    ''' html included, go through getcharset.
    ''' </summary>
    Private Sub getdoccontent(ByRef tbrowindex As Integer)

        TextBox1.Text = workpath & DataGridView2.Rows(tbrowindex).Cells(2).Value
        Flnm = TextBox1.Text
        RichTextBox1.Text = ""
        Label7.Visible = True
        Label7.Refresh()
        ToolStripStatusLabel1.Text = "正在读取文件……"
        ToolStrip1.Refresh()

        Select Case Strings.Right(Flnm, 4).ToLower
            Case ".doc"
                RichTextBox1.Text = ""
                Dim doc As New Document()
                doc.LoadFromFile(Flnm)
                RichTextBox1.Text = doc.GetText
                doc.Dispose()
                doc.Close()

            Case ".pdf"
                ' Page 1 appears at once. The loop then rebuilds the text from page 1 onward,
                ' refreshing after each page and putting a CRLF before every page, so the final
                ' text starts with a line break.
                RichTextBox1.Text = ExtractTextFromPDFPage(Flnm, 1)
                Dim enitext As String = ""
                ' This reader is opened only to count the pages.
                Dim reader As New PdfReader(Flnm)
                Dim Pagenumber As Integer = reader.NumberOfPages
                reader.Close()
                reader.Dispose()

                For pi = 1 To Pagenumber
                    enitext = enitext & vbCrLf & ExtractTextFromPDFPage(Flnm, pi)
                    RichTextBox1.Text = enitext
                    RichTextBox1.Refresh()
                Next

            Case Else
                getcharset(Flnm)
        End Select
        RichTextBox1.Refresh()

        ToolStripStatusLabel1.Text = "读取结束"
        ToolStrip1.Refresh()
        Label7.Visible = False
        System.GC.Collect()
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        Form3.Show()
    End Sub

    ''' <summary>
    ''' This item is enabled by mainform_Load only when a newer version was found. It starts the
    ''' executable named in the Shell call from the current directory, then ends this process at
    ''' once.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        Shell("ckppupload.exe", AppWinStyle.NormalFocus)
        End
    End Sub
End Class
