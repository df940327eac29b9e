Partial Public Class Form1Tests

    ''' <summary>
    ''' Serves 页面 to every request on a loopback port, the way the ad portal does, and points the
    ''' program's web requests at it as their proxy.
    ''' </summary>
    Private Function 启动广告门户(ByVal 页面 As String) As Net.Sockets.TcpListener
        Dim 监听 As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        监听.Start()
        ' An HTTP/1.0 reply with no Content-Length: the client reads the body until the Using
        ' block closes the connection.
        Dim 回应 As Byte() = Text.Encoding.UTF8.GetBytes("HTTP/1.0 200 OK" & vbCrLf & vbCrLf & 页面)
        Task.Run(Sub()
                     Try
                         Do
                             Using 连接 = 监听.AcceptTcpClient(), 流 = 连接.GetStream()
                                 Dim 读 As New IO.StreamReader(流)
                                 ' Skips request lines up to the blank line that ends the headers;
                                 ' at end of stream ReadLine gives Nothing, which VB compares
                                 ' equal to "", so the loop also ends there.
                                 Do While 读.ReadLine() <> ""
                                 Loop
                                 流.Write(回应, 0, 回应.Length)
                             End Using
                         Loop
                     Catch ' the listener was stopped
                     End Try
                 End Sub)
        ' As a proxy it receives every request whatever its host, so the form gets this page from
        ' any address it fetches.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", CType(监听.LocalEndpoint, Net.IPEndPoint).Port)
        Return 监听
    End Function

    Private Shared Function 编码(ByVal ParamArray 广告() As String) As String
        ' Builds what 解密字符串 undoes: entries joined with "|", as UTF-8, in Base64.
        Return Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(Join(广告, "|")))
    End Function

    ''' <summary>Pumps the window's messages until 条件 holds, for ten seconds at the most.</summary>
    Private Shared Sub 等待(ByVal 条件 As Func(Of Boolean))
        Dim 期限 As Date = Now.AddSeconds(10)
        ' On timeout the loop just ends, and the caller's Assert reports the failure.
        Do Until 条件() OrElse Now > 期限
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Private Shared Function 广告链接(ByVal 窗口 As Form1) As String
        ' Reads the form's private field 广告链接 by reflection.
        Return CStr(GetType(Form1).GetField("广告链接", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(窗口))
    End Function

    <Fact>
    Public Sub 广告栏显示第一条并轮播()
        Dim 链接 = {"http://a.example/", "https://b.example/", "http://c.example/"}
        Dim 文字 = {"甲广告", "乙广告", "丙广告"}
        Dim 监听 = 启动广告门户("<html><广告开始>" & 编码(链接(0) & "$" & 文字(0), 链接(1) & "$" & 文字(1), 链接(2) & "$" & 文字(2)) & "<广告结束></html>")
        Try
            Using 窗口 = 打开窗口()
                等待(Function() 窗口.广告栏.Text <> "底部信息栏")
                ' A change from the bar's starting text "底部信息栏" means the ads loaded; the first
                ' entry shows first.
                Assert.Equal(文字(0), 窗口.广告栏.Text)
                Assert.Equal(链接(0), 广告链接(窗口))
                ' Rotation runs on its own timer; only its interval is shortened here.
                窗口.自动轮播广告.Interval = 100
                ' The order 1, 2, 0 checks that rotation wraps from the last entry back to the
                ' first.
                For Each i In {1, 2, 0}
                    等待(Function() 窗口.广告栏.Text = 文字(i))
                    Assert.Equal(文字(i), 窗口.广告栏.Text)
                    Assert.Equal(链接(i), 广告链接(窗口))
                Next
            End Using
        Finally
            监听.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub 少于两条或缺少标记时广告栏不变()
        Dim 两条 As String = 编码("http://a.example/$甲广告", "http://b.example/$乙广告")
        ' One entry only, no start marker, and no end marker: each page must leave the bar
        ' unchanged.
        For Each 页面 In {"<广告开始>" & 编码("http://a.example/$甲广告") & "<广告结束>",
                          两条 & "<广告结束>",
                          "<广告开始>" & 两条}
            Dim 监听 = 启动广告门户(页面)
            Try
                Using 窗口 = 打开窗口()
                    等待(Function() Not 窗口.加载广告.Enabled)
                    Assert.False(窗口.加载广告.Enabled)
                    Assert.Equal("底部信息栏", 窗口.广告栏.Text)
                End Using
            Finally
                监听.Stop()
            End Try
        Next
    End Sub
End Class
