' When the form is shown it puts the machine's CpuId in TextBox1 and prefills the other boxes from
' the tuserinfo row with that serial in jdck.mdb. Button1 checks the name and email, writes the
' boxes back to that row, then posts the same values to a web endpoint. Shown closes the shared
' connection, so the click handler opens it again.
Imports System.Data.OleDb 'for ACCESS
Imports System.Data
Public Class Form4
    Dim conn As New OleDbConnection
    Dim cmd As New OleDbCommand
    Dim dr As OleDbDataReader
    Dim dts As New DataTable

    Private Sub Form4_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        TextBox1.Text = mainform.CpuId()
        TextBox2.Focus()
        conn.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mainform.Mypath + "\jdck.mdb" + ";" + "Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
        conn.Open()
        Dim strSQL As String
        strSQL = "Select * from tuserinfo where pserial=?"
        cmd = New OleDbCommand(strSQL, conn)
        cmd.Parameters.AddWithValue("@pserial", TextBox1.Text)
        dr = cmd.ExecuteReader()
        dts.Reset()
        dts.Load(dr)
        dr.Close()
        If dts.Rows.Count > 0 Then
            ' Columns are read by position, so reordering tuserinfo's columns changes which box
            ' gets which value; index 2 is skipped.
            TextBox2.Text = dts.Rows(0)(1).ToString
            TextBox3.Text = dts.Rows(0)(3).ToString
            TextBox4.Text = dts.Rows(0)(4).ToString
            TextBox5.Text = dts.Rows(0)(5).ToString
        End If
        ' Reset clears both rows and schema, so the next Load rebuilds the table from scratch.
        dts.Reset()
        conn.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        TextBox2.Text = Trim(TextBox2.Text)
        TextBox3.Text = Trim(TextBox3.Text)
        If TextBox2.Text = "" Or TextBox3.Text = "" Then
            MsgBox("标注*的为必填项目！", MsgBoxStyle.Information, "")
            Return
        ElseIf InStr(TextBox3.Text, "@") < 1 Then
            MsgBox("电子邮箱格式不正确！", MsgBoxStyle.Information, "提示：")
            Return
        End If

        Dim strSQL As String
        strSQL = "UPDATE tuserinfo SET puser=?,pserial=?,pemail=?,pqq=?,pphone=? where pserial=?"
        '更新SQL语句
        cmd = New OleDbCommand(strSQL, conn)
        cmd.Parameters.AddWithValue("@puser", TextBox2.Text)
        ' OleDb binds "?" by position, not by name, so parameter order must match the SQL; pserial
        ' is rewritten with its own value, keeping the key unchanged.
        cmd.Parameters.AddWithValue("@pserial", TextBox1.Text)
        cmd.Parameters.AddWithValue("@pemail", TextBox3.Text)
        cmd.Parameters.AddWithValue("@pqq", TextBox4.Text)
        cmd.Parameters.AddWithValue("@pphone", TextBox5.Text)
        ' If no row has this serial, nothing is updated and no error is raised, but the post below
        ' still runs.
        cmd.Parameters.AddWithValue("@wserial", TextBox1.Text)
        If conn.State <> ConnectionState.Open Then conn.Open()
        dr = cmd.ExecuteReader()
        dr.Close()
        conn.Close()

        Dim myClient As Net.WebClient
        myClient = New Net.WebClient()
        Dim myURL As String
        myURL = "http://www.registration-service.example/tjyhxx.asp" '提交地址
        Dim myNVC As Collections.Specialized.NameValueCollection
        myNVC = New Collections.Specialized.NameValueCollection()
        myNVC.Add("usnm", TextBox2.Text)
        myNVC.Add("usid", TextBox1.Text)
        myNVC.Add("mail", TextBox3.Text)
        myNVC.Add("qq", TextBox4.Text)
        myNVC.Add("phone", TextBox5.Text)

        Dim myArrayByte() As Byte
        Try
            '提交并获得反馈数据
            myArrayByte = myClient.UploadValues(myURL, "POST", myNVC)
        Catch ex As Exception
            '提交失败时处理及返回信息
            myArrayByte = System.Text.Encoding.UTF8.GetBytes("Error")
        End Try
        myClient.Dispose()
        ' A failed upload becomes "Error", and only an exact "OK!" counts, so any extra whitespace
        ' in the reply shows the failure message.
        If System.Text.Encoding.UTF8.GetString(myArrayByte) = "OK!" Then
            MsgBox("信息已提交！", MsgBoxStyle.Information, "提示：")
        Else
            MsgBox("信息提交失败!", MsgBoxStyle.Information, "提示：")
        End If
    End Sub
End Class
