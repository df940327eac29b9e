Partial Public Class Form1Tests

    ''' <summary>
    ''' Answers the next modal form that opens over 窗口, a MsgBox or a dialog, with 回答动作 from a
    ''' timer, as a person would; a form still open after it is closed.
    ''' </summary>
    Private Shared Sub 回答(ByVal 窗口 As Form, ByVal 回答动作 As Action(Of Form))
        Dim 计时器 As New Timer With {.Interval = 200}
        AddHandler 计时器.Tick, Sub()
                                 Dim 对话框 = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f IsNot 窗口)
                                 If 对话框 Is Nothing Then Return
                                 计时器.Stop()
                                 Try
                                     回答动作(对话框)
                                 Finally
                                     If 对话框.Visible Then 对话框.Close()
                                 End Try
                             End Sub
        计时器.Start()
    End Sub

    ''' <summary>Clicks 导出种子 and returns the message that its MsgBox shows (Mono's message box form keeps it in msgbox_text).</summary>
    Private Shared Function 导出(ByVal 窗口 As Form1) As String
        Dim 消息 As String = Nothing
        回答(窗口, Sub(对话框) 消息 = CStr(对话框.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(对话框)))
        窗口.导出种子.PerformClick()
        Return 消息
    End Function

    Private Shared Sub 点击(ByVal 对话框 As Form, ByVal 按钮 As String)
        对话框.Controls.OfType(Of Button)().First(Function(b) b.Text = 按钮).PerformClick()
    End Sub

    <Fact>
    Public Sub 导出种子每行一个文件()
        Dim 保存目录 As String = IO.Path.Combine(临时目录, "种子")
        ' An http line's last field names its file, whatever the depth of its path.
        Dim 行 = {"qvod://1|AB|甲|", "qvod://2|CD|乙|", "http://host/d1/d2/丙", "http://host/丁", "http://host/d1/d2/d3/戊", "qvod://3|EF|..\外|"}
        Using 窗口 = 打开窗口()
            窗口.QsedPath.Text = 保存目录
            ' Lines typed under Mono end in LF; pasted ones in CRLF.
            For Each 换行 In {vbLf, vbCrLf}
                窗口.Qvod地址栏.Text = Join(行, 换行)
                Assert.Equal("完成", 导出(窗口))
                Assert.Equal(5, IO.Directory.GetFiles(保存目录).Length)
                For i = 0 To 4
                    Dim 名称 As String = {"甲", "乙", "丙", "丁", "戊"}(i)
                    Assert.Equal(窗口.Qvod种子前缀.Text & 行(i) & 窗口.Qvod种子后缀.Text, IO.File.ReadAllText(IO.Path.Combine(保存目录, 名称 & ".qsed")))
                Next
                ' The "..\外" line leads outside the folder and is skipped.
                Assert.False(IO.File.Exists(IO.Path.Combine(临时目录, "外.qsed")))
                IO.Directory.Delete(保存目录, True)
            Next
            窗口.Qvod地址栏.Text = ""
            Assert.Equal("Qvod地址输入栏不能为空", 导出(窗口))
            Assert.False(IO.Directory.Exists(保存目录))
            ' A folder that can't be made under a file: the failure shows, not 完成.
            IO.File.WriteAllText(保存目录, "")
            窗口.QsedPath.Text = IO.Path.Combine(保存目录, "子")
            窗口.Qvod地址栏.Text = 行(0)
            Assert.NotEqual("完成", 导出(窗口))
        End Using
    End Sub

    <Fact>
    Public Sub 导入地址读入所选文件()
        Dim 文件 As String = IO.Path.Combine(临时目录, "地址.txt")
        IO.File.WriteAllText(文件, "qvod://1|AB|甲|" & vbCrLf & "qvod://2|CD|乙|")
        Using 窗口 = 打开窗口()
            ' The file's name stands in the dialog's name box, as if typed there.
            窗口.OpenFileDialog1.FileName = 文件
            回答(窗口, Sub(对话框) 点击(对话框, "Open"))
            窗口.导入地址.PerformClick()
            Assert.Equal(IO.File.ReadAllText(文件), 窗口.Qvod地址栏.Text)
        End Using
    End Sub

    <Fact>
    Public Sub 粘贴剪贴板的文字()
        Clipboard.SetText("qvod://3|EF|丙|")
        Using 窗口 = 打开窗口()
            窗口.粘贴.PerformClick()
            Assert.Equal("qvod://3|EF|丙|", 窗口.Qvod地址栏.Text)
        End Using
    End Sub

    <Fact>
    Public Sub 清空地址栏()
        Using 窗口 = 打开窗口()
            窗口.Qvod地址栏.Text = "qvod://3|EF|丙|"
            窗口.清空.PerformClick()
            Assert.Equal("", 窗口.Qvod地址栏.Text)
        End Using
    End Sub

    <Fact>
    Public Sub 选择目录写入保存路径和ini()
        Dim 选中 As String = IO.Directory.CreateDirectory(IO.Path.Combine(临时目录, "选中")).FullName
        Using 窗口 = 打开窗口()
            ' The folder is picked as the dialog's own selection would set it, then OK is clicked.
            回答(窗口, Sub(对话框)
                         窗口.FolderBrowserDialog1.SelectedPath = 选中
                         点击(对话框, "OK")
                     End Sub)
            窗口.选择目录.PerformClick()
            Assert.Equal(选中, 窗口.QsedPath.Text)
            Assert.Equal(选中, IO.File.ReadAllText("Qsed保存路径.ini", Text.Encoding.UTF7))
        End Using
    End Sub
End Class
