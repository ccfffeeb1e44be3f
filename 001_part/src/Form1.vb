Imports System.IO
Imports System.Data.OleDb
Imports ExcelDataReader
''' <summary>
''' Word-list editor: rows come from the user, from a .txt or .xls file, or from the main window's
''' unchecked errors, and Button1 writes them into the words table of jdck.mdb.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Button1_Click opens this connection and runsql uses it, so runsql may only be called between
    ''' conn.Open and conn.Close; cmd and dr are replaced on every statement.
    ''' </summary>
    Dim conn As New OleDbConnection
    Dim cmd As New OleDbCommand
    Dim dr As OleDbDataReader

    ' mainform.action says how the window was opened: "add" (the user types words), "input"
    ' (words from a .txt or .xls file), otherwise by 修改 with the errors left unchecked.
    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Select Case mainform.action
            Case "add"
                Label1.Text = "请输入要增加的词汇："
                Column4.Visible = False
            Case "input"
                Label1.Text = "导入的词汇："
                Column4.Visible = False
                inputwords()
            Case Else
                Label1.Text = "以下错误未修改：可以补充例外，或勾选删除，把该词从词库中删除。"
                ' In review mode every row stands for an error from the main grid, so the user may
                ' not add new ones.
                DataGridView1.AllowUserToAddRows = False
                loaduncheckedwords()
        End Select
    End Sub

    Private Sub inputwords()
        OpenFileDialog1.Filter = "词汇文件(*.txt;*.xls)|*.txt;*.xls"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' The extension test ignores case, so ".XLS" is read as Excel too; anything else is read
        ' as text.
        If LCase(Strings.Right(OpenFileDialog1.FileName, 4)) = ".xls" Then
            '第1行为表头，第1至3列为错误、正确、例外
            Using stream As FileStream = File.OpenRead(OpenFileDialog1.FileName), reader As IExcelDataReader = ExcelReaderFactory.CreateBinaryReader(stream)
                ' Skips the header row before the loop reads data rows.
                reader.Read()
                While reader.Read()
                    ' Appending "" turns an empty cell, which arrives as Nothing or DBNull, into
                    ' an empty string.
                    DataGridView1.Rows.Add(reader.GetValue(0) & "", reader.GetValue(1) & "", reader.GetValue(2) & "")
                End While
            End Using
        Else
            '每行1条记录：错误;正确;例外
            For Each line As String In File.ReadAllLines(OpenFileDialog1.FileName)
                If Trim(line) <> "" Then
                    ' A limit of 3 keeps later semicolons in the exception field: "a;b;c;d" gives
                    ' "a", "b" and "c;d".
                    Dim words() As String = Split(line, ";", 3)
                    ' Pads short lines to three fields: "a" alone leaves words(1) and words(2) as
                    ' Nothing, which show as empty cells.
                    ReDim Preserve words(2)
                    DataGridView1.Rows.Add(words(0), words(1), words(2))
                End If
            Next
        End If
    End Sub

    Private Sub loaduncheckedwords()
        Dim aimfile As String = ""
        ' Column 0 holds the file name only on the first row of each file's errors, so aimfile
        ' carries over to the rows that follow.
        For Each row As DataGridViewRow In mainform.DataGridView1.Rows
            If row.Cells(0).Value & "" <> "" Then
                aimfile = row.Cells(0).Value
            End If
            ' Takes rows that have a position and whose 修改 box is unchecked; EditedFormattedValue
            ' also sees a tick still being edited.
            If row.Cells(2).Value & "" > "" And row.Cells(5).EditedFormattedValue.ToString = "False" Then
                ' The last value fills the 删除 column, unticked.
                DataGridView1.Rows.Add(row.Cells(3).Value, row.Cells(4).Value, aroundtext(aimfile, row.Cells(3).Value, CInt(row.Cells(2).Value)), False)
            End If
        Next
    End Sub

    ' The error with two characters on each side, from the text shown in the main window, as an
    ' exception the user may edit; empty when that file's text is not shown.
    Private Function aroundtext(ByVal aimfile As String, ByVal aimstr As String, ByVal aimposition As Integer) As String
        ' Context comes only from the file whose text is shown in the main window.
        If aimfile <> mainform.TextBox1.Text Then Return ""
        Dim mytext As String = mainform.RichTextBox1.Text
        ' The search starts 10 characters before the stored position, so it still finds the error
        ' if the text has shifted a little; a position of 30 searches from 20, and a position of 5
        ' searches from 1.
        Dim found As Integer = InStr(Math.Max(1, aimposition - 10), mytext, aimstr)
        If found = 0 Then Return ""
        ' For example, with found = 12 and a two-character error, first = 10 and Mid takes 6
        ' characters, from 10 to 15. With found = 1, first = 1 and only the error and the two
        ' characters after it are taken.
        Dim first As Integer = Math.Max(1, found - 2)
        ' Only the piece that contains the error is kept, so the context never runs across a line
        ' break.
        Return Trim(Mid(mytext, first, found - first + Len(aimstr) + 2).Split(New Char() {vbCr, vbLf}).First(Function(s) InStr(s, aimstr) > 0))
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        For Each row As DataGridViewRow In DataGridView1.Rows
            ' All rows are checked before the database is opened, so one empty error leaves the
            ' database unchanged.
            If Not row.IsNewRow And Trim(row.Cells(0).Value & "") = "" Then
                MsgBox("错误词汇不能为空！", MsgBoxStyle.Information, "提示：")
                Exit Sub
            End If
        Next

        Dim added As String = ""
        conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mainform.Mypath & "\jdck.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
        conn.Open()
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.IsNewRow Then Continue For
            Dim terror As String = Trim(row.Cells(0).Value & "")
            Dim tright As String = Trim(row.Cells(1).Value & "")
            Dim tbut As String = Trim(row.Cells(2).Value & "")
            ' Every row goes to the add branch whenever action is non-empty. The delete and
            ' exception branches run only when action is empty.
            If mainform.action <> "" Then
                ' Deleting first means an added word replaces any entry with the same error
                ' instead of duplicating it.
                runsql("DELETE FROM words WHERE terror=?", terror)
                runsql("INSERT INTO words (terror,tright,tbut,tgrade,tperson,tdate) Values (?,?,?,?,?,?)", terror, tright, tbut, "基本", True, Now)
                ' The string collects "error;right;exception</br>" for each added row, to be
                ' uploaded below.
                added = added & terror & ";" & tright & ";" & tbut & "</br>"
            ElseIf row.Cells(3).Value = True Then
                runsql("DELETE FROM words WHERE terror=?", terror)
            ElseIf tbut <> "" Then
                cmd = New OleDbCommand("Select tbut from words where terror=?", conn)
                cmd.Parameters.AddWithValue("terror", terror)
                Dim oldbut As String = cmd.ExecuteScalar() & ""
                ' A new exception is appended to the stored ones: old "ab" and new "cd" give
                ' "ab;cd".
                runsql("UPDATE words SET tbut=? WHERE terror=?", If(oldbut = "", tbut, oldbut & ";" & tbut), terror)
            End If
        Next
        conn.Close()

        '增加的词汇上传供开发者审核
        If added <> "" Then
            Dim myClient As New Net.WebClient()
            Dim myNVC As New Collections.Specialized.NameValueCollection()
            myNVC.Add("usid", mainform.CpuId())
            myNVC.Add("words", added)
            ' Upload failures are ignored, so the local update and the message still follow.
            Try
                myClient.UploadValues("http://www.proofhelper.example/addnewwords.asp", "POST", myNVC)
            Catch ex As Exception
            End Try
            myClient.Dispose()
        End If
        MsgBox("词库已更新！", MsgBoxStyle.Information, "提示：")
        Me.Close()
    End Sub

    ''' <summary>
    ''' The values are bound to the ? markers in the order given, and every parameter gets the name
    ''' "?". ExecuteReader runs even for writes, and the reader is closed at once.
    ''' </summary>
    Private Sub runsql(ByVal sqlstr As String, ByVal ParamArray values() As Object)
        cmd = New OleDbCommand(sqlstr, conn)
        For Each value As Object In values
            cmd.Parameters.AddWithValue("?", value)
        Next
        dr = cmd.ExecuteReader()
        dr.Close()
    End Sub

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Clearing action makes the next opening set its own mode; left empty, Button1 takes the
        ' delete and exception branches.
        mainform.action = ""
    End Sub

End Class
