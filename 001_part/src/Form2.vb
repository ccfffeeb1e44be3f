''' <summary>
''' Shows a help window in which each entry of ListView1 picks one block of fixed Chinese help text.
''' The Load handler fills the infostr array and then selects the first list item, and the selection
''' handler copies the text whose array index matches the selected item's index into RichTextBox1.
''' </summary>
Public Class Form2
    ''' <summary>
    ''' Eleven slots, indices 0 to 10; Load fills 0 to 8, so list item N must sit at index N to show
    ''' the matching text.
    ''' </summary>
    Dim infostr(10) As String
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        infostr(0) = "　　《校对小助手》是一款文字辅助校对软件。它可以帮助文字工作者完成文本的初步校对，发现和修改常见书写错误。" & vbCrLf & _
         "　　《校对小助手》可以校对的文档包括：（1）方正书版文档（*.fbd）；（2）Word文档（*.doc)；（3）文本文档(*.txt)；（4）Pdf文档(*.htm,*.html,*.asp)；（5）Pdf文档(*.pdf)。" & vbCrLf & _
         "　　《校对小助手》具有自更新功能，用户可以在使用过程中不断丰富其纠错词库。"
        infostr(1) = "　　用鼠标双击安装文件jdxzssetup.exe，《校对小助手》将自动安装到""D:\校对小助手""文件夹中，并在桌面自动生成快捷启动图标。"
        infostr(2) = "　　用户可以按照个人喜好设置软件界面风格。" & vbCrLf & _
        "　　软件提供了7种色调风格的界面皮肤供用户选择。用户可以打开菜单上的‘帮助-设置’选择界面风格。"
        infostr(3) = "　　打开文件的方式有两种：" & vbCrLf & _
        "　　（1）用鼠标点击‘文件'项中的‘打开’，或点击工具栏上的‘打开文件’图标，可以打开文件查找窗口，打开指定位置的1个目标文件。" & vbCrLf & _
        "　　（2）使用主界面的磁盘路径选择框，可以选择指定目标位置的多个文件。运行校对时将对所选中的文件逐个进行校对。" & vbCrLf & _
        "　　软件自动记录工作文件夹，下次登录软件时会自动打开。当保存的文件路径不存在时，则默认文件位置为'C:\'。"
        infostr(4) = "　　用鼠标点击主界面文件列表中的文件，则右侧文本框内自动显示文件内容；点击‘运行’项目中的‘校对’菜单，或点击工具栏上的‘开始校对’图标，开始对选定目标文件进行校对。" & vbCrLf & _
        "　　校对过程中，发现的可能错误在右下信息框内逐项显示，校对完成后，点击某条错误信息，会在文本框内对应位置突出显示错误部分内容。" & vbCrLf & _
        "　　软件支持多文件连续校对。"
        infostr(5) = "　　校对完成后，逐项核对校对信息，选定确认需要修改的错误项目，然后用鼠标点击主界面‘运行’项中的‘修改’菜单，或点击工具栏上的‘修改错误’快捷图标，开始对所选定的错误内容进行订正修改。"
        infostr(6) = "　　用鼠标点击主界面‘文件’项中的‘保存’菜单，或点击工具栏上的‘保存文件’快捷图标，则对完成修改的所有目标文件进行保存。" & vbCrLf & _
                    "　　点击主界面‘文件’项中的‘另存为’菜单，可以将右侧文本框内容保存为指定名称的文件。"
        infostr(7) = "　　用户可以采取以下方式自主更新纠错词库：" & vbCrLf & _
        "　　（1）每次校对并修改完成后，若有未选中修改的项目，则自动弹出词库更新窗口，将对应词汇载入列表，并根据具体情况建议用户补偿词库例外情况，或将相关词条从词库中删除。" & vbCrLf & _
        "　　（2）在关闭校对文件的情况下，用鼠标点击主界面‘词库’项下的‘增加词汇’菜单，或点击工具栏上的‘增加词汇’快捷图标，则系统弹出词库更新窗口，用户可以自行补充词汇。" & vbCrLf & _
        "　　（3）用鼠标点击主界面‘词库’项下的‘导入词汇’菜单，可以导入文本文件（*.txt)或 Excel电子表格文件(*.xls)中的词汇条目。" & vbCrLf & _
        "　　记录词汇条目的文本文件应采用的格式：每 1 行为 1 条记录，记录格式为‘错误词汇;正确词汇;例外字段'。" & vbCrLf & _
        "　　记录词汇条目的 Excel 电子表格文件格式：有效列为3列，第1列为‘错误’词汇，第2列为‘正确’词汇，第3列为‘例外’字段。在《校对小助手》安装文件夹中，有一个Excel词汇表样式文件 sample.xsl，用户可打开相关记录文件，将对应列分别复制粘贴到该样式表中的对应列（从第2行开始粘贴，第1行必须保留），然后用软件导入，完成词库更新。" & vbCrLf & _
        "　　增加词汇会自动上传供开发者审核，审核通过后会共享给其它用户。"
        ' The block is positioned by the string itself: StrDup(5, vbCrLf) adds blank lines above,
        ' and each line is prefixed by ten copies of a full-width double space.
        infostr(8) = StrDup(5, vbCrLf) & _
        StrDup(10, "　　") & _
        "　　软件作者：李明" & vbCrLf & _
        StrDup(10, "　　") & _
        "　　QQ: 10000001" & vbCrLf & _
        StrDup(10, "　　") & _
        "　　Email:author@mail.example" & vbCrLf & _
        StrDup(10, "　　") & _
        "　　电话：13800000000"

        ' This must run after the array is filled, because setting Selected raises
        ' ItemSelectionChanged, which reads infostr(0); it also requires the list to hold at least
        ' one item.
        ListView1.Items(0).Selected = True
    End Sub

    Private Sub ListView1_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        ' The event fires for both selecting and deselecting without checking e.IsSelected, so
        ' when the selection moves, the newly selected item's text is written last and stays
        ' shown.
        RichTextBox1.Text = infostr(e.Item.Index)
        RichTextBox1.Refresh()
    End Sub

End Class
