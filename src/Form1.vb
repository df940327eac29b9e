' A form that turns Qvod address lines into one .qsed seed file each, written into a chosen folder
' that is remembered in an ini file next to the program. Load restores that folder and starts a
' one-shot timer, whose tick fetches an ad list; a second timer then rotates entries into the ad
' label. The 广告数组, 广告数值 and 广告链接 fields are shared by both timers and by the label's click
' handler.
Imports System.Text
Public Class Form1
    Dim 广告数组() As String
    Dim 广告数值 As Integer
    Dim 广告链接 As String
Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
   On Error Resume Next
   广告数值 = 0
   广告链接 = "http://www.author-site.example"
   If IO.File.Exists("Qsed保存路径.ini") Then
      ' An empty ini falls back to the startup folder; otherwise the content is read again as
      ' UTF7, the encoding every write here uses.
      If My.Computer.FileSystem.ReadAllText("Qsed保存路径.ini", System.Text.Encoding.ASCII) = "" Then
         QsedPath.Text = Application.StartupPath
      Else
         QsedPath.Text = My.Computer.FileSystem.ReadAllText("Qsed保存路径.ini", System.Text.Encoding.UTF7)
      End If
   Else
      QsedPath.Text = Application.StartupPath
   End If
   ' The path is written back on every load, so a missing ini is created holding the startup
   ' folder.
   My.Computer.FileSystem.WriteAllText("Qsed保存路径.ini", QsedPath.Text, False, System.Text.Encoding.UTF7)
   加载广告.Enabled = True
End Sub

    Private Sub 选择目录_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 选择目录.Click
        On Error Resume Next
        If QsedPath.Text <> "" Then
            FolderBrowserDialog1.SelectedPath = QsedPath.Text
        End If
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            QsedPath.Text = FolderBrowserDialog1.SelectedPath
            My.Computer.FileSystem.WriteAllText("Qsed保存路径.ini", QsedPath.Text, False, System.Text.Encoding.UTF7)
        End If
    End Sub
    
    Private Sub 导入地址_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导入地址.Click
        On Error Resume Next
        If QsedPath.Text <> "" Then
            OpenFileDialog1.InitialDirectory = QsedPath.Text
        End If
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The imported file replaces the whole text box rather than being appended.
            Qvod地址栏.Text = My.Computer.FileSystem.ReadAllText(OpenFileDialog1.FileName, Encoding.Default)
        End If
    End Sub

    Private Sub 导出种子_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导出种子.Click
        On Error Resume Next
        Dim I As Integer, v() As String, 错误 As String = ""
        ' CRLF is folded to LF first, so splitting on LF yields one entry per line whether the
        ' text uses Windows or Unix line breaks.
        v = Split(Replace(Qvod地址栏.Text, vbCrLf, vbLf), vbLf)
        If Qvod地址栏.Text <> "" Then
            If Not My.Computer.FileSystem.DirectoryExists(QsedPath.Text) Then
                My.Computer.FileSystem.CreateDirectory(QsedPath.Text)
            End If
            For I = LBound(v) To UBound(v)
                If InStr(1, v(I), "qvod://") <> 0 Then
                    Dim tmparry() As String
                    tmparry = Split(v(I), "|")
                    ' A qvod line is split on "|" and its third field becomes the file name; without one the line is skipped.
                    Dim 种子文件 As String = Nothing
                    种子文件 = 种子文件路径(QsedPath.Text, tmparry(2))
                    If 种子文件 IsNot Nothing Then
                        Err.Clear()
                        My.Computer.FileSystem.WriteAllText(种子文件, Qvod种子前缀.Text & v(I) & Qvod种子后缀.Text, False, Encoding.Default)
                        ' Each failure overwrites 错误, so only the last error's description is
                        ' reported, and the remaining lines are still written.
                        If Err.Number <> 0 Then 错误 = Err.Description
                    End If
                Else
                    If InStr(1, v(I), "http://") <> 0 Then
                        Dim tmparry2() As String
                        ' The last "/" segment becomes the name, so a URL ending in "/" yields an
                        ' empty name and writes ".qsed".
                        tmparry2 = Split(v(I), "/")
                        Dim 种子文件2 As String = 种子文件路径(QsedPath.Text, tmparry2(UBound(tmparry2)))
                        If 种子文件2 IsNot Nothing Then
                            Err.Clear()
                            My.Computer.FileSystem.WriteAllText(种子文件2, Qvod种子前缀.Text & v(I) & Qvod种子后缀.Text, False, Encoding.Default)
                            If Err.Number <> 0 Then 错误 = Err.Description
                        End If
                    End If
                End If
            Next
            If 错误 = "" Then MsgBox("完成") Else MsgBox(错误)
        Else
            MsgBox("Qvod地址输入栏不能为空")
        End If
    End Sub

    ''' <summary>
    ''' Builds the seed file path and returns Nothing when there is no safe result: a
    ''' name such as "..\x" or a rooted path resolves outside the folder and is rejected, so that
    ''' line is skipped.
    ''' </summary>
    Private Function 种子文件路径(ByVal 目录 As String, ByVal 名称 As String) As String
        Try
            ' The trailing "\" stops a sibling such as C:\seedsX from passing the prefix test
            ' against C:\seeds. For C:\seeds and "a", the result is C:\seeds\a.qsed.
            Dim 完整目录 As String = IO.Path.GetFullPath(目录 & "\")
            Dim 完整路径 As String = IO.Path.GetFullPath(目录 & "\" & 名称 & ".qsed")
            If 完整路径.StartsWith(完整目录, StringComparison.OrdinalIgnoreCase) Then
                Return 完整路径
            End If
        Catch
        End Try
        Return Nothing
    End Function

    Private Sub 清空_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 清空.Click
        Qvod地址栏.Text = ""
    End Sub

    Private Sub 粘贴_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 粘贴.Click
        Qvod地址栏.Text = My.Computer.Clipboard.GetText()
    End Sub

    Private Sub 广告栏_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 广告栏.Click
        ' Only http or https links are handed to Process.Start.
        If 广告链接 IsNot Nothing AndAlso (广告链接.StartsWith("http://", StringComparison.OrdinalIgnoreCase) OrElse 广告链接.StartsWith("https://", StringComparison.OrdinalIgnoreCase)) Then
            Process.Start(广告链接)
        End If
    End Sub

    Private Sub 加载广告_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 加载广告.Tick
        On Error Resume Next
        加载广告.Enabled = False
        广告数组 = Split(Module1.解密字符串(Module1.截取字符串(1, Module1.LobDotCn("http://www.ad-portal.example/stopic.php?stopicid=2", True), "<广告开始>", "<广告结束>")), "|")
        ' At least two "|" entries are needed. Each entry is split on "$" into a link (field 0)
        ' and label text (field 1).
        If UBound(广告数组) > 0 Then
            广告链接 = Split(广告数组(广告数值), "$")(0)
            广告栏.Text = Split(广告数组(广告数值), "$")(1)
            广告数值 = 广告数值 + 1
            自动轮播广告.Enabled = True
        End If
    End Sub

    Private Sub 自动轮播广告_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自动轮播广告.Tick
        On Error Resume Next
        ' When the index passes the last entry it wraps to 0. Every tick shows one entry and
        ' leaves 广告数值 pointing at the next.
        If Not (广告数值 > UBound(广告数组)) Then
            广告链接 = Split(广告数组(广告数值), "$")(0)
            广告栏.Text = Split(广告数组(广告数值), "$")(1)
            广告数值 = 广告数值 + 1
        Else
            广告数值 = 0
            广告链接 = Split(广告数组(广告数值), "$")(0)
            广告栏.Text = Split(广告数组(广告数值), "$")(1)
            广告数值 = 广告数值 + 1
        End If
    End Sub
End Class
