' 这是内容网站（程序里写的 http://www.qqjay.com/...）的替身，不是那个网站：那个网站在这里访问不到。
' 它是 127.0.0.1 上的一个小 HTTP 服务器，程序把它当作 HTTP 代理（http_proxy），所以代码里的网址照旧。
' 每一页都由它自己的数据生成，按 GB2312 编码，标记与程序解析的一样：十一个列表，每个几页，每页几条，
' 每条一页正文，带上该栏目那种媒体地址和程序要删掉的网站用语。
' 请求 /_empty/N（例如 curl -x http://127.0.0.1:8089 http://www.qqjay.com/_empty/3）让它把接下来的
' N 个请求答以空页，好看到程序的重新通信。
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Module Site
    ''' <summary>每个列表：目录、编号、名称、条目里的媒体扩展名（"" 为纯文字）。</summary>
    Private ReadOnly 列表 As String(,) = {
        {"old7", "7", "Flash模块", ".swf"}, {"old6", "6", "大图模块", ".jpg"}, {"old1/zdypf", "25", "小窝皮肤", ".gif"},
        {"kjrj", "14", "空间日志", ""}, {"old8/fzl", "52", "非主流图片", ".jpg"}, {"old8/touming", "34", "透明Flash", ".swf"},
        {"bdzf", "12", "留言代码", ""}, {"old5", "5", "空间音乐", ".mp3"}, {"rizhi/wm", "47", "个性网名", ""},
        {"rizhi/fz", "49", "个性分组", ""}, {"rizhi/yinxiang", "58", "好友印象", ""}}
    Public Const 页数 As Integer = 3
    Private Const 每页条数 As Integer = 4
    ''' <summary>接下来要答以空页的请求数。</summary>
    Public EmptyAnswers As Integer

    Sub Main(ByVal args As String())
        Dim 端口 As Integer = Start(If(args.Length > 0, CInt(args(0)), 8089))
        Console.WriteLine("内容网站替身在 127.0.0.1:" & 端口 & " 上作为 HTTP 代理运行")
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>在 127.0.0.1 的 port 端口（0 为任一空闲端口）上开始应答，返回所用的端口。</summary>
    Public Function Start(ByVal port As Integer) As Integer
        Dim 监听 As New TcpListener(IPAddress.Loopback, port)
        监听.Start()
        Dim 线程 As New Thread(Sub()
                                 Do
                                     Dim 连接 As TcpClient = 监听.AcceptTcpClient()
                                     ThreadPool.QueueUserWorkItem(Sub() 应答(连接))
                                 Loop
                             End Sub) With {.IsBackground = True}
        线程.Start()
        Return CType(监听.LocalEndpoint, IPEndPoint).Port
    End Function

    Private Sub 应答(ByVal 连接 As TcpClient)
        Using 连接
            Dim 流 As NetworkStream = 连接.GetStream()
            Dim 读 As New IO.StreamReader(流, Encoding.ASCII)
            Dim 请求 As String() = 读.ReadLine().Split(" "c)
            ' Request headers are read and thrown away and no request body is read, so the method
            ' and headers never change the answer, unlike a real proxy, which passes them on to
            ' the target server.
            Do While 读.ReadLine() <> ""
            Loop
            '作为代理收到的是完整网址，直接请求时是路径
            Dim 路径 As String = If(请求(1).StartsWith("http"), New Uri(请求(1)).AbsolutePath, 请求(1))
            Dim 状态 As String = "200 OK"
            Dim 正文 As String
            If 路径.StartsWith("/_empty/") Then
                EmptyAnswers = CInt(路径.Substring(8))
                正文 = "ok"
            ElseIf EmptyAnswers > 0 Then
                EmptyAnswers -= 1
                正文 = ""
            Else
                正文 = 网页(路径)
                If 正文 Is Nothing Then 状态 = "404 Not Found" : 正文 = "404"
            End If
            Dim 内容 As Byte() = Encoding.GetEncoding("GB2312").GetBytes(正文)
            Dim 头 As Byte() = Encoding.ASCII.GetBytes("HTTP/1.0 " & 状态 & vbCrLf & "Content-Type: text/html; charset=gb2312" & vbCrLf &
                "Content-Length: " & 内容.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
            流.Write(头, 0, 头.Length)
            流.Write(内容, 0, 内容.Length)
        End Using
    End Sub

    ''' <summary>路径对应的网页：列表首页、list_编号_页.html、item_页_条.html；没有时为 Nothing。</summary>
    Private Function 网页(ByVal 路径 As String) As String
        For i As Integer = 0 To 列表.GetUpperBound(0)
            Dim 前缀 As String = "/html/" & 列表(i, 0) & "/"
            If Not 路径.StartsWith(前缀) Then Continue For
            Dim 其余 As String = 路径.Substring(前缀.Length)
            If 其余 = "" Then Return 列表页(i, 1)
            Dim 数字 As String() = 其余.Replace(".html", "").Split("_"c)
            Dim 页 As Integer
            If 数字.Length <> 3 OrElse Not Integer.TryParse(数字(2), 页) Then Return Nothing
            If 数字(0) = "list" AndAlso 数字(1) = 列表(i, 1) AndAlso 页 >= 1 AndAlso 页 <= 页数 Then Return 列表页(i, 页)
            If 数字(0) = "item" AndAlso 页 >= 1 AndAlso 页 <= 每页条数 Then Return 条目页(i, 数字(1) & "_" & 页)
        Next
        Return Nothing
    End Function

    Private Function 列表页(ByVal i As Integer, ByVal 页 As Integer) As String
        Dim 编号 As String = 列表(i, 1)
        Dim 小窝 As Boolean = 列表(i, 0) = "old1/zdypf"
        Dim 网页 As New StringBuilder("<html><head><title>" & 列表(i, 2) & "</title></head><body>" & vbCrLf)
        If 小窝 Then 网页.Append("<div class=""fav""><a href=""#"">加入到IE收藏夹</a></div>" & vbCrLf)
        网页.Append("<ul>" & vbCrLf)
        For 条 As Integer = 1 To 每页条数
            网页.Append("<li><span>12-" & (10 + 条) & "</span><a href=""/html/" & 列表(i, 0) & "/item_" & 页 & "_" & 条 &
                ".html"" target=""_blank"">" & 列表(i, 2) & " 第" & 页 & "页第" & 条 & "条</a></li>" & vbCrLf)
        Next
        网页.Append("</ul>" & vbCrLf & If(小窝, "<div class=""art-page-lanmu"">", "<div class=""art-page"">"))
        If 页 > 1 Then 网页.Append("<a href='list_" & 编号 & "_" & (页 - 1) & ".html'>上一页</a>")
        If 页 < 页数 Then 网页.Append("<a href='list_" & 编号 & "_" & (页 + 1) & ".html'>下一页</a><a href='list_" & 编号 & "_" & 页数 & ".html'>末页</a>")
        网页.Append("</div></body></html>")
        Return 网页.ToString()
    End Function

    Private Function 条目页(ByVal i As Integer, ByVal 页和条 As String) As String
        Dim 媒体 As String = ""
        Select Case 列表(i, 3)
            Case ".swf"
                媒体 = "<p><a href=""http://img.qqjay.com/flash/" & 页和条 & ".swf"" target=""_blank"">http://img.qqjay.com/flash/" & 页和条 & ".swf</a></p>"
            Case ".jpg", ".gif"
                Dim 图 As String = "http://img.qqjay.com/pic/" & 页和条 & 列表(i, 3)
                媒体 = "<p><a href=""http://pic.qqjay.com/view.asp?url=" & 图 & """ target=""_blank""><img src=""" & 图 & """ alt=""" & 列表(i, 2) & """ /></a></p>"
            Case ".mp3"
                媒体 = "<p><a href=""http://music.qqjay.com/" & 页和条 & ".mp3"">mp3</a> <a href=""http://music.qqjay.com/" & 页和条 & ".wma"">wma</a></p>"
        End Select
        '纯文字的栏目没有 art-page，正文止于 newdigg
        Return "<html><head><title>第" & 页和条 & "条</title></head><body>" & vbCrLf &
            "<div class=""title"">" & 列表(i, 2) & "</div>" & vbCrLf &
            "<div style=""clear:both"">" & vbCrLf &
            "<p>第" & 页和条 & "条-QQJAY空间站友情提供素材</p>" & vbCrLf &
            "<p>本素材来自QQ空间模块频道，QQ个性日志也有。</p>" & vbCrLf & 媒体 & vbCrLf &
            "<p>代码编辑器：<a href=""http://www.qqjay.com/ubb/"">www.qqjay.com/ubb/</a></p>" & vbCrLf &
            If(列表(i, 3) = "", "<div class=""newdigg"" id=""newdigg"">", "<div class=""art-page"">") &
            "</div></body></html>"
    End Function
End Module
