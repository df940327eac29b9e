Module Module1
    ''' <summary>
    ''' Fetches the page at the address and returns its text; 是否UTF8 reads the page as UTF-8
    ''' instead of the system's default encoding.
    ''' </summary>
    Public Function LobDotCn(ByVal 地址 As String, ByVal 是否UTF8 As Boolean) As String
        Using 客户端 As New Net.WebClient
            客户端.Encoding = If(是否UTF8, Text.Encoding.UTF8, Text.Encoding.Default)
            Return 客户端.DownloadString(地址)
        End Using
    End Function

    ''' <summary>
    ''' Returns the text between the first start marker found from the 1-based position and the end
    ''' marker after it; an empty string when either marker is missing.
    ''' </summary>
    Public Function 截取字符串(ByVal 开始位置 As Integer, ByVal 文本 As String, ByVal 开始标记 As String, ByVal 结束标记 As String) As String
        Dim 开始 As Integer = InStr(开始位置, 文本, 开始标记)
        If 开始 = 0 Then Return ""
        开始 = 开始 + Len(开始标记)
        Dim 结束 As Integer = InStr(开始, 文本, 结束标记)
        If 结束 = 0 Then Return ""
        Return Mid(文本, 开始, 结束 - 开始)
    End Function

    ''' <summary>
    ''' Decodes the ad list that the ad portal sends between its markers: Base64 of UTF-8 text.
    ''' </summary>
    Public Function 解密字符串(ByVal 密文 As String) As String
        Return Text.Encoding.UTF8.GetString(Convert.FromBase64String(密文))
    End Function
End Module
