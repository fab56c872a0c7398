Imports System.Net
Imports System.Text

''' <summary>
''' 抓取网页和截取文本的两个帮手，RibbonForm1 的各个加载过程都用它们。
''' </summary>
Public Module PYHelper

    ''' <summary>
    ''' 下载 url 的网页并返回其文本：gb2312 为 True 时按 GB2312 解码（网站用的就是 GB2312），否则按 UTF-8。
    ''' 任何失败都返回 ""，调用者见到 "" 就重新通信。
    ''' </summary>
    Public Function LobDotCn(ByVal url As String, ByVal gb2312 As Boolean) As String
        Try
            Using 客户端 As New WebClient
                Dim 数据 As Byte() = 客户端.DownloadData(url)
                If gb2312 Then Return Encoding.GetEncoding("GB2312").GetString(数据)
                Return Encoding.UTF8.GetString(数据)
            End Using
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' 返回 text 中第一个 start 与其后第一个 end 之间的文本（两者都不含）；任一找不到时返回 ""。
    ''' </summary>
    Public Function GetString(ByVal text As String, ByVal start As String, ByVal [end] As String) As String
        Dim 开头 As Integer = text.IndexOf(start, StringComparison.Ordinal)
        If 开头 < 0 Then Return ""
        开头 += start.Length
        Dim 结尾 As Integer = text.IndexOf([end], 开头, StringComparison.Ordinal)
        If 结尾 < 0 Then Return ""
        Return text.Substring(开头, 结尾 - 开头)
    End Function

End Module
