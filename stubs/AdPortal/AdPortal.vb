' A plain stand-in for the ad portal that the ad bar reads, not the real ad service. It listens on
' 127.0.0.1 at the port given and answers every request with a page that holds, between
' <广告开始> and <广告结束>, the entries of the file given (one link$text a line), joined with "|"
' and encoded as Module1.解密字符串 decodes them: Base64 of UTF-8.
' Usage: mono AdPortal.exe PORT ADS-FILE
Module AdPortal
    Sub Main(ByVal 参数() As String)
        Dim 广告 As String = Join(IO.File.ReadAllLines(参数(1)), "|")
        Dim 页面 As String = "<html><body><广告开始>" & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(广告)) & "<广告结束></body></html>"
        Dim 回应 As Byte() = Text.Encoding.UTF8.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Type: text/html; charset=utf-8" & vbCrLf & vbCrLf & 页面)
        Dim 监听 As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, CInt(参数(0)))
        监听.Start()
        Do
            Using 连接 = 监听.AcceptTcpClient(), 流 = 连接.GetStream()
                Dim 读 As New IO.StreamReader(流)
                Do While 读.ReadLine() <> ""
                Loop
                流.Write(回应, 0, 回应.Length)
            End Using
        Loop
    End Sub
End Module
