#Region "Imports语句"
Imports System.Threading
Imports DevExpress.XtraBars
Imports System.Text.RegularExpressions
#End Region

Partial Public Class RibbonForm1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "声明变量"
    '各个加载过程（界面线程和子线程）共用 shuju 和 Data.html，一次只让一个加载
    Private ReadOnly 加载锁 As New Object
    '通信失败或加载出错时最多重试的次数
    Const 最多重试次数 As Integer = 5
#End Region

#Region "选项卡点击事件"
    ''' <summary>
    ''' Runs for every click on the ribbon control, not only when the selected page changes. Each
    ''' branch below also requires 当前栏目 to differ from its own code, so clicking the page that is
    ''' already loaded does nothing except reset the page caption and show the other-resources
    ''' group. The eight captions tested here all differ, so at most one branch loads per click.
    ''' </summary>
    Private Sub 选项卡点击事件() Handles RibbonControl.Click
        ' A single failure counter for the whole click, shared by every download loop and by the
        ' Catch retry. Failures in either place use up the same budget of 最多重试次数.
        Dim tongxin As Integer = 0
        RibbonPage9.Text = "QQ其他资源"

        '显示其他资源操作栏
        RibbonPageGroup9.Visible = True
        ty页数.Visible = True

        ' The handler runs on the UI thread, so the download and all of its retries block the
        ' window while the lock is held. Exit Sub and GoTo inside the block still leave through
        ' SyncLock, which releases the lock.
        SyncLock 加载锁
重试:
            ' 重试 sits inside the Try, so a jump back from the Catch re-tests the selected page.
            ' 当前栏目 has not yet been set for the failed branch, so that same branch loads again.
            Try
                If RibbonControl.SelectedPage.Text = "Flash模块" AndAlso 当前栏目 <> "1" Then
                    shuju = ""

                    WebBrowser1.Visible = False


                    返回全关()
                    ' 返回全关 has already disabled the return buttons and cleared the shared page
                    ' label. Hiding WebBrowser2 here means neither browser is visible until 打开文件
                    ' shows WebBrowser1.
                    WebBrowser2.Visible = False
                    tz.Caption = "正在加载Flash模块内容..."


                    ' The loop exits on the first non-empty download. With tongxin starting at 0,
                    ' six empty results in a row push it to 6, which passes the limit of 5 and
                    ' ends the loop.
                    Do
                        ' The page to fetch is fyeshu2 + 1 - fyeshu. For example, with fyeshu2 =
                        ' 40 and fyeshu = 38 this requests list_7_3.html. A value of 0 means the
                        ' section has not been loaded yet, so the index page is fetched instead.
                        shuju = LobDotCn(If(fyeshu = 0, "http://www.qqjay.com/html/old7/", "http://www.qqjay.com/html/old7/list_7_" & (fyeshu2 + 1 - fyeshu).ToString & ".html"), True) '再次打开时取回原先所在的那一页
                        If shuju = "" Then
                            tongxin += 1
                            tz.Caption = "与服务器通信失败，正在尝试第" & tongxin & "次重新通信"
                        Else
                            Exit Do
                        End If
                    Loop Until tongxin > 最多重试次数 '网络不稳定，重复通信，直到成功或重试够次数为止
                    ' 当前栏目 is left unchanged on this path, so clicking the tab again starts a new
                    ' attempt.
                    If shuju = "" Then tz.Caption = "内容加载失败，请稍后重试" : Exit Sub

                    ' The page count is read only on the first load. After that the stored counter
                    ' is kept, so the page the user was on survives switching tabs.
                    If fyeshu = 0 Then
                        ' The lazy match runs from "下一页" to the nearest "list_digits_" after it.
                        ' For example, "下一页</a><a href='list_7_42.html'>" becomes "AAA42.html'>",
                        ' which leaves the number between "AAA" and ".htm".
                        shuju = Regex.Replace(shuju, "下一页[\s\S]+?list_\d*_", "AAA") '在标签之间插入关键字
                        ' If the page contains no "下一页" link, no "AAA" is inserted and GetString
                        ' returns "".
                        fyeshu = GetString(shuju, "AAA", ".htm")
                        ' fyeshu2 keeps the total page count while fyeshu moves with paging. The
                        ' two are equal on page 1, so the first load always shows page 1.
                        fyeshu2 = fyeshu
                    End If
                    ' GetString excludes the start marker, which is why "<li>" is written back in
                    ' front of the fragment when the file is saved.
                    shuju = GetString(shuju, "<li><span>", "</ul>") '抓取网页内容

                    shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com") '进行字符替换（给所有a标签加上域名"http://www.qqjay.com"）
                    ' False overwrites the file. Every section writes the same Data.html, so only
                    ' the most recent list is on disk when 打开文件 reads it.
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Data.html", tou.Text & "<li>" & shuju, False) '保存所抓取的内容到本地

                    ' 打开文件 runs on its own thread and swallows any exception it hits. If it fails,
                    ' WebBrowser1 stays hidden even though the caption below reports success.
                    Dim th As New Threading.Thread(AddressOf 打开文件)
                    th.Start()
                    tz.Caption = "Flash模块内容加载完毕"
                    当前栏目 = "1"
                    ' The next button is enabled only while the current page is below the page
                    ' count. For example, with fyeshu2 = 1 the first load gives 1 >= 1, so the
                    ' button is disabled.
                    If fyeshu2 + 1 - fyeshu >= fyeshu2 Then fxia.Enabled = False Else fxia.Enabled = True
                End If

                ' This branch follows the same steps as the Flash branch, using the old6 path,
                ' list_6_ pages and the d-prefixed counters and buttons.
                If RibbonControl.SelectedPage.Text = "大图模块" AndAlso 当前栏目 <> "2" Then
                    shuju = ""

                    WebBrowser1.Visible = False


                    返回全关()
                    WebBrowser2.Visible = False
                    tz.Caption = "正在加载大图模块内容..."

                    Do
                        shuju = LobDotCn(If(dyeshu = 0, "http://www.qqjay.com/html/old6/", "http://www.qqjay.com/html/old6/list_6_" & (dyeshu2 + 1 - dyeshu).ToString & ".html"), True) '再次打开时取回原先所在的那一页
                        If shuju = "" Then
                            tongxin += 1
                            tz.Caption = "与服务器通信失败，正在尝试第" & tongxin & "次重新通信"
                        Else
                            Exit Do
                        End If
                    Loop Until tongxin > 最多重试次数 '网络不稳定，重复通信，直到成功或重试够次数为止
                    If shuju = "" Then tz.Caption = "内容加载失败，请稍后重试" : Exit Sub

                    If dyeshu = 0 Then
                        shuju = Regex.Replace(shuju, "下一页[\s\S]+?list_\d*_", "AAA") '在标签之间插入关键字
                        dyeshu = GetString(shuju, "AAA", ".htm")
                        dyeshu2 = dyeshu
                    End If
                    shuju = GetString(shuju, "<li><span>", "</ul>") '抓取网页内容

                    shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com") '进行字符替换（给所有a标签加上域名"http://www.qqjay.com"）
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Data.html", tou.Text & "<li>" & shuju, False) '保存所抓取的内容到本地
                    Dim th As New Threading.Thread(AddressOf 打开文件)
                    th.Start()
                    tz.Caption = "大图模块内容加载完毕"
                    当前栏目 = "2"
                    If dyeshu2 + 1 - dyeshu >= dyeshu2 Then dxia.Enabled = False Else dxia.Enabled = True
                End If

                ' This branch follows the same steps but differs in two places: it extracts
                ' between "加入到IE收藏夹" and the art-page-lanmu div, and it writes the tou2 header
                ' instead of tou.
                If RibbonControl.SelectedPage.Text = "小窝皮肤" AndAlso 当前栏目 <> "3" Then
                    shuju = ""

                    WebBrowser1.Visible = False


                    返回全关()
                    WebBrowser2.Visible = False
                    tz.Caption = "正在加载小窝皮肤内容..."


                    Do
                        shuju = LobDotCn(If(xyeshu = 0, "http://www.qqjay.com/html/old1/zdypf/", "http://www.qqjay.com/html/old1/zdypf/list_25_" & (xyeshu2 + 1 - xyeshu).ToString & ".html"), True) '再次打开时取回原先所在的那一页
                        If shuju = "" Then
                            tongxin += 1
                            tz.Caption = "与服务器通信失败，正在尝试第" & tongxin & "次重新通信"
                        Else
                            Exit Do
                        End If
                    Loop Until tongxin > 最多重试次数 '网络不稳定，重复通信，直到成功或重试够次数为止
                    If shuju = "" Then tz.Caption = "内容加载失败，请稍后重试" : Exit Sub

                    If xyeshu = 0 Then
                        shuju = Regex.Replace(shuju, "下一页[\s\S]+?list_\d*_", "AAA") '在标签之间插入关键字
                        xyeshu = GetString(shuju, "AAA", ".htm")
                        xyeshu2 = xyeshu
                    End If
                    ' The start marker is not part of the result, so the fragment begins right
                    ' after it and "<li>" is written in front of it.
                    shuju = GetString(shuju, "加入到IE收藏夹", "<div class=""art-page-lanmu"">") '抓取网页内容

                    shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com") '进行字符替换（给所有a标签加上域名"http://www.qqjay.com"）
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Data.html", tou2.Text & "<li>" & shuju, False) '保存所抓取的内容到本地

                    Dim th As New Threading.Thread(AddressOf 打开文件)
                    th.Start()
                    tz.Caption = "小窝皮肤内容加载完毕"
                    当前栏目 = "3"
                    If xyeshu2 + 1 - xyeshu >= xyeshu2 Then xxia.Enabled = False Else xxia.Enabled = True
                End If

                ' Same steps as the Flash branch, using the kjrj path with list_14_ pages and the
                ' k-prefixed counters.
                If RibbonControl.SelectedPage.Text = "空间日志" AndAlso 当前栏目 <> "4" Then
                    shuju = ""

                    WebBrowser1.Visible = False

                    返回全关()
                    WebBrowser2.Visible = False
                    tz.Caption = "正在加载空间日志内容..."

                    Do
                        shuju = LobDotCn(If(kyeshu = 0, "http://www.qqjay.com/html/kjrj/", "http://www.qqjay.com/html/kjrj/list_14_" & (kyeshu2 + 1 - kyeshu).ToString & ".html"), True) '再次打开时取回原先所在的那一页
                        If shuju = "" Then
                            tongxin += 1
                            tz.Caption = "与服务器通信失败，正在尝试第" & tongxin & "次重新通信"
                        Else
                            Exit Do
                        End If
                    Loop Until tongxin > 最多重试次数 '网络不稳定，重复通信，直到成功或重试够次数为止
                    If shuju = "" Then tz.Caption = "内容加载失败，请稍后重试" : Exit Sub

                    If kyeshu = 0 Then
                        shuju = Regex.Replace(shuju, "下一页[\s\S]+?list_\d*_", "AAA") '在标签之间插入关键字
                        kyeshu = GetString(shuju, "AAA", ".htm")
                        kyeshu2 = kyeshu
                    End If
                    shuju = GetString(shuju, "<li><span>", "</ul>") '抓取网页内容

                    shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com") '进行字符替换（给所有a标签加上域名"http://www.qqjay.com"）
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Data.html", tou.Text & "<li>" & shuju, False) '保存所抓取的内容到本地
                    Dim th As New Threading.Thread(AddressOf 打开文件)
                    th.Start()
                    tz.Caption = "空间日志内容加载完毕"
                    当前栏目 = "4"
                    If kyeshu2 + 1 - kyeshu >= kyeshu2 Then kxia.Enabled = False Else kxia.Enabled = True
                End If

                ' Same steps again, using the old8/fzl path with list_52_ pages and the
                ' ff-prefixed counters.
                If RibbonControl.SelectedPage.Text = "非主流图片" AndAlso 当前栏目 <> "5" Then
                    shuju = ""

                    WebBrowser1.Visible = False


                    返回全关()
                    WebBrowser2.Visible = False
                    tz.Caption = "正在加载非主流图片内容..."

                    Do
                        shuju = LobDotCn(If(ffyeshu = 0, "http://www.qqjay.com/html/old8/fzl/", "http://www.qqjay.com/html/old8/fzl/list_52_" & (ffyeshu2 + 1 - ffyeshu).ToString & ".html"), True) '再次打开时取回原先所在的那一页
                        If shuju = "" Then
                            tongxin += 1
                            tz.Caption = "与服务器通信失败，正在尝试第" & tongxin & "次重新通信"
                        Else
                            Exit Do
                        End If
                    Loop Until tongxin > 最多重试次数 '网络不稳定，重复通信，直到成功或重试够次数为止
                    If shuju = "" Then tz.Caption = "内容加载失败，请稍后重试" : Exit Sub

                    If ffyeshu = 0 Then
                        shuju = Regex.Replace(shuju, "下一页[\s\S]+?list_\d*_", "AAA") '在标签之间插入关键字
                        ffyeshu = GetString(shuju, "AAA", ".htm")
                        ffyeshu2 = ffyeshu
                    End If
                    shuju = GetString(shuju, "<li><span>", "</ul>") '抓取网页内容

                    shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com") '进行字符替换（给所有a标签加上域名"http://www.qqjay.com"）
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Data.html", tou.Text & "<li>" & shuju, False) '保存所抓取的内容到本地
                    Dim th As New Threading.Thread(AddressOf 打开文件)
                    th.Start()
                    tz.Caption = "非主流图片内容加载完毕"
                    当前栏目 = "5"
                    If ffyeshu2 + 1 - ffyeshu >= ffyeshu2 Then ffxia.Enabled = False Else ffxia.Enabled = True
                End If

                ' Same steps again, using the old8/touming path with list_34_ pages and the
                ' t-prefixed counters.
                If RibbonControl.SelectedPage.Text = "透明Flash" AndAlso 当前栏目 <> "6" Then
                    shuju = ""

                    WebBrowser1.Visible = False


                    返回全关()
                    WebBrowser2.Visible = False
                    tz.Caption = "正在加载透明FLASH内容..."

                    Do
                        shuju = LobDotCn(If(tyeshu = 0, "http://www.qqjay.com/html/old8/touming/", "http://www.qqjay.com/html/old8/touming/list_34_" & (tyeshu2 + 1 - tyeshu).ToString & ".html"), True) '再次打开时取回原先所在的那一页
                        If shuju = "" Then
                            tongxin += 1
                            tz.Caption = "与服务器通信失败，正在尝试第" & tongxin & "次重新通信"
                        Else
                            Exit Do
                        End If
                    Loop Until tongxin > 最多重试次数 '网络不稳定，重复通信，直到成功或重试够次数为止
                    If shuju = "" Then tz.Caption = "内容加载失败，请稍后重试" : Exit Sub

                    If tyeshu = 0 Then
                        shuju = Regex.Replace(shuju, "下一页[\s\S]+?list_\d*_", "AAA") '在标签之间插入关键字
                        tyeshu = GetString(shuju, "AAA", ".htm")
                        tyeshu2 = tyeshu
                    End If
                    shuju = GetString(shuju, "<li><span>", "</ul>") '抓取网页内容

                    shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com") '进行字符替换（给所有a标签加上域名"http://www.qqjay.com"）
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Data.html", tou.Text & "<li>" & shuju, False) '保存所抓取的内容到本地
                    Dim th As New Threading.Thread(AddressOf 打开文件)
                    th.Start()
                    tz.Caption = "透明FLASH内容加载完毕"
                    当前栏目 = "6"
                    If tyeshu2 + 1 - tyeshu >= tyeshu2 Then txia.Enabled = False Else txia.Enabled = True
                End If

                ' Same steps again, using the bdzf path with list_12_ pages and the l-prefixed
                ' counters.
                If RibbonControl.SelectedPage.Text = "留言代码" AndAlso 当前栏目 <> "7" Then
                    shuju = ""

                    WebBrowser1.Visible = False


                    返回全关()
                    WebBrowser2.Visible = False
                    tz.Caption = "正在加载留言代码内容..."

                    Do
                        shuju = LobDotCn(If(lyeshu = 0, "http://www.qqjay.com/html/bdzf/", "http://www.qqjay.com/html/bdzf/list_12_" & (lyeshu2 + 1 - lyeshu).ToString & ".html"), True) '再次打开时取回原先所在的那一页
                        If shuju = "" Then
                            tongxin += 1
                            tz.Caption = "与服务器通信失败，正在尝试第" & tongxin & "次重新通信"
                        Else
                            Exit Do
                        End If
                    Loop Until tongxin > 最多重试次数 '网络不稳定，重复通信，直到成功或重试够次数为止
                    If shuju = "" Then tz.Caption = "内容加载失败，请稍后重试" : Exit Sub

                    If lyeshu = 0 Then
                        shuju = Regex.Replace(shuju, "下一页[\s\S]+?list_\d*_", "AAA") '在标签之间插入关键字
                        lyeshu = GetString(shuju, "AAA", ".htm")
                        lyeshu2 = lyeshu
                    End If
                    shuju = GetString(shuju, "<li><span>", "</ul>") '抓取网页内容

                    shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com") '进行字符替换（给所有a标签加上域名"http://www.qqjay.com"）
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Data.html", tou.Text & "<li>" & shuju, False) '保存所抓取的内容到本地
                    Dim th As New Threading.Thread(AddressOf 打开文件)
                    th.Start()
                    tz.Caption = "留言代码内容加载完毕"
                    当前栏目 = "7"
                    If lyeshu2 + 1 - lyeshu >= lyeshu2 Then lxia.Enabled = False Else lxia.Enabled = True
                End If

                ' Same steps again, using the old5 path with list_5_ pages and the y-prefixed
                ' counters.
                If RibbonControl.SelectedPage.Text = "空间音乐" AndAlso 当前栏目 <> "8" Then
                    shuju = ""

                    WebBrowser1.Visible = False


                    返回全关()
                    WebBrowser2.Visible = False
                    tz.Caption = "正在加载空间音乐内容..."

                    Do
                        shuju = LobDotCn(If(yyeshu = 0, "http://www.qqjay.com/html/old5/", "http://www.qqjay.com/html/old5/list_5_" & (yyeshu2 + 1 - yyeshu).ToString & ".html"), True) '再次打开时取回原先所在的那一页
                        If shuju = "" Then
                            tongxin += 1
                            tz.Caption = "与服务器通信失败，正在尝试第" & tongxin & "次重新通信"
                        Else
                            Exit Do
                        End If
                    Loop Until tongxin > 最多重试次数 '网络不稳定，重复通信，直到成功或重试够次数为止
                    If shuju = "" Then tz.Caption = "内容加载失败，请稍后重试" : Exit Sub

                    If yyeshu = 0 Then
                        shuju = Regex.Replace(shuju, "下一页[\s\S]+?list_\d*_", "AAA") '在标签之间插入关键字
                        yyeshu = GetString(shuju, "AAA", ".htm")
                        yyeshu2 = yyeshu
                    End If
                    shuju = GetString(shuju, "<li><span>", "</ul>") '抓取网页内容

                    shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com") '进行字符替换（给所有a标签加上域名"http://www.qqjay.com"）
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Data.html", tou.Text & "<li>" & shuju, False) '保存所抓取的内容到本地
                    Dim th As New Threading.Thread(AddressOf 打开文件)
                    th.Start()
                    tz.Caption = "空间音乐内容加载完毕"
                    当前栏目 = "8"
                    If yyeshu2 + 1 - yyeshu >= yyeshu2 Then yxia.Enabled = False Else yxia.Enabled = True
                End If
            Catch ex As Exception
                ' The count carries over from the download loop. For example, three empty
                ' downloads followed by an exception leave tongxin at 4, which still allows a jump
                ' back, but only two more failures are tolerated before the loop or this check
                ' gives up.
                tongxin += 1
                ' The jump re-enters the Try while still holding 加载锁, so no other loader can start
                ' between attempts.
                If tongxin <= 最多重试次数 Then GoTo 重试
                tz.Caption = "内容加载失败，请稍后重试"
            End Try
        End SyncLock
    End Sub
#End Region

#Region "子线程打开文件"
    ''' <summary>
    ''' Called only through new threads started after Data.html has been written.
    ''' </summary>
    Private Sub 打开文件()
        Try
            ' Loading the blank page first means each call navigates away from whatever was shown
            ' before it loads the rewritten Data.html, which always has the same path.
            WebBrowser1.Navigate("about:blank")
            WebBrowser1.Navigate(Application.StartupPath + "\Data.html")    '导航到本地html文件
            WebBrowser1.Visible = True
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Works like 打开文件 but shows LMdata.html in WebBrowser2. It re-enables the return buttons in
    ''' both the success and failure paths, so they never stay disabled after a detail view is
    ''' opened.
    ''' </summary>
    Private Sub 打开文件2()
        Try
            WebBrowser2.Navigate("about:blank")
            WebBrowser2.Navigate(Application.StartupPath + "\LMdata.html") '导航到本地html文件
            WebBrowser2.Visible = True
            返回全开()
        Catch ex As Exception
            返回全开()
        End Try
    End Sub
#End Region

#Region "返回全开|全关"
    ''' <summary>
    ''' Re-enables only the nine return buttons. Unlike 返回全关, it leaves the paging buttons and the
    ''' page label alone.
    ''' </summary>
    Private Sub 返回全开()

        ffan.Enabled = True
        dfan.Enabled = True
        xfan.Enabled = True
        kfan.Enabled = True
        fffan.Enabled = True
        tfan.Enabled = True
        lfan.Enabled = True
        yfan.Enabled = True

        tyfan.Enabled = True
    End Sub
    ''' <summary>
    ''' Disables every return button before a list load, so no return can point at a view that is
    ''' being replaced.
    ''' </summary>
    Private Sub 返回全关()

        ffan.Enabled = False
        dfan.Enabled = False
        xfan.Enabled = False
        kfan.Enabled = False
        fffan.Enabled = False
        tfan.Enabled = False
        lfan.Enabled = False
        yfan.Enabled = False

        tyfan.Enabled = False

        ' The shared paging buttons and page label are cleared here as well. A loader that uses
        ' them rebuilds them from tyyeshu and tyyeshu2 after loading.
        tyshang.Enabled = False
        tyxia.Enabled = False
        ty页数.Text = ""

    End Sub
#End Region

#Region "WebBrowser1新窗口事件"
    ''' <summary>
    ''' Instead of opening a separate window, a link that would pop up is handed to web1新窗口事件, with
    ''' WebBrowser1 hidden while that runs.
    ''' </summary>
    Private Sub WebBrowser1_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1.NewWindow
        e.Cancel = True
        tz.Caption = "正在载入..."
        ' sender is typed Object, so StatusText is resolved by late binding. The hovered link's
        ' status text travels to the worker thread through the urlshuju field, not as an argument.
        urlshuju = sender.StatusText.ToString
        WebBrowser1.Visible = False
        ' The worker is started after the popup has been cancelled and WebBrowser1 hidden, so the
        ' event returns immediately while the new content loads.
        Dim th As New Threading.Thread(AddressOf web1新窗口事件)
        th.Start()
    End Sub
#End Region

End Class
