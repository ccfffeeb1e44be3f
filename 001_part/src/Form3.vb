Imports System.IO
Public Class Form3

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListBox1.SelectedIndex = mainform.skinid - 1
    End Sub

    ' The skin is kept in skin.rec, which mainform_Load reads at the next start.
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        File.WriteAllText(mainform.Mypath & "\skin.rec", (ListBox1.SelectedIndex + 1).ToString)
        Me.Close()
    End Sub

End Class
