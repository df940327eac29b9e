''' <summary>
''' Form1 shown as the program shows it, in a temporary working folder. One class, so that the
''' tests, which share the working folder and the window system, run one after another.
''' </summary>
Partial Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly 原工作目录 As String = Environment.CurrentDirectory
    Private ReadOnly 临时目录 As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())

    Public Sub New()
        IO.Directory.CreateDirectory(临时目录)
        Environment.CurrentDirectory = 临时目录
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = 原工作目录
        IO.Directory.Delete(临时目录, True)
    End Sub

    Private Function 打开窗口() As Form1
        Dim 窗口 As New Form1
        窗口.Show()
        Application.DoEvents()
        Return 窗口
    End Function

    <Fact>
    Public Sub 启动时保存路径来自ini()
        ' No ini: the startup folder shows and is written back.
        Using 窗口 = 打开窗口()
            Assert.Equal(Application.StartupPath, 窗口.QsedPath.Text)
            Assert.Equal(Application.StartupPath, IO.File.ReadAllText("Qsed保存路径.ini", Text.Encoding.UTF7))
        End Using
        ' An ini holding a folder: that folder shows.
        IO.File.WriteAllText("Qsed保存路径.ini", 临时目录, Text.Encoding.UTF7)
        Using 窗口 = 打开窗口()
            Assert.Equal(临时目录, 窗口.QsedPath.Text)
        End Using
        ' An empty ini: the startup folder shows.
        IO.File.WriteAllText("Qsed保存路径.ini", "")
        Using 窗口 = 打开窗口()
            Assert.Equal(Application.StartupPath, 窗口.QsedPath.Text)
        End Using
    End Sub
End Class
