Imports System.Net
Public Class Form1
    ''' <summary>
    ''' Records whether the download at 38 succeeded, which decides between installing the new file
    ''' and restoring the backup.
    ''' </summary>
    Dim downok As Boolean = False
    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        Label1.Text = "正在检测网络……"
        Label1.Refresh()

        If Not My.Computer.Network.IsAvailable Then
            MsgBox("网络不能正常连接，请稍后再试！", vbInformation + vbOKOnly, "提示：")
            End
        End If

        Label1.Text = "网络连接正常，正在下载更新……"
        Label1.Refresh()

        Try
            ' Running copies must exit so the executable can be renamed; a process whose main
            ' window cannot be asked to close is killed, and any error here is ignored.
            For Each p As Process In Process.GetProcessesByName("校对小助手")
                If Not p.CloseMainWindow Then
                    p.Kill()
                End If
            Next
        Catch
        End Try

        ' Rename at 32 fails if the target already exists, so a stale backup is removed first.
        If IO.File.Exists("校对小助手.bak") Then
            IO.File.Delete("校对小助手.bak")
        End If

        If IO.File.Exists("校对小助手.exe") Then
            ' Kept as a backup so the branch at 51 can restore it if the download fails.
            Rename("校对小助手.exe", "校对小助手.bak")
            Threading.Thread.Sleep(100)
        End If

        Dim webClient2 As New Net.WebClient()
        Try
            webClient2.DownloadFile("http://downloads.example/download/ckpp.rar", "ckpp.rar")
            downok = True
        Catch ex As Exception
            downok = False
        End Try

        If downok = True Then
            ' Relative names resolve against the current working directory.
            Rename("ckpp.rar", "校对小助手.exe")
            Dim res As MsgBoxResult = MsgBox("更新完成！是否重启程序？", vbYesNoCancel, "询问？")
            If res = MsgBoxResult.Yes Then
                Shell("校对小助手.exe", AppWinStyle.MinimizedFocus)
            End If
        Else
            If IO.File.Exists("校对小助手.bak") Then
                Rename("校对小助手.bak", "校对小助手.exe")
            End If
            MsgBox("更新失败！请重新下载安装。", vbInformation + vbOKOnly, "提示：")
        End If

        ' Whether the update succeeds or fails, ver.tmp is removed before the program ends.
        If IO.File.Exists("ver.tmp") Then
            IO.File.Delete("ver.tmp")
        End If
        End
    End Sub

End Class
