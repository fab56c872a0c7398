' Loads pages of listings and articles from a remote site and shows them through local HTML files.
' Each list has a pair of paging methods; each one moves a page counter, fetches the matching list
' page with LobDotCn, cuts out a fragment with GetString, writes it after a header to Data.html
' and starts 打开文件 on a new thread. web1新窗口事件 instead fetches the article at urlshuju, strips and
' rewrites much of its text, and writes it to LMdata.html for 打开文件2. All the methods share the 加载锁
' lock, the shuju buffer and the tz status caption, so only one load edits shuju at a time.
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports DevExpress.XtraEditors
Partial Public Class RibbonForm1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Fetches the article at urlshuju, cleans it, and writes it with the tou.Text header to
    ''' LMdata.html, which 打开文件2 then opens.
    ''' </summary>
    Private Sub web1新窗口事件()
        ' The same lock as the paging methods, so a list load and an article load never write
        ' shuju at the same time.
        SyncLock 加载锁
            ' A failure in the fetch, the cleanup or the write says so in the status bar and turns the
            ' return buttons on, so the list and its paging buttons can be brought back.
            Try
                ' All eighteen paging buttons are turned off before the fetch. A return button turns
                ' those of its list back on.
                fshang.Enabled = False
                fxia.Enabled = False
                dshang.Enabled = False
                dxia.Enabled = False
                xshang.Enabled = False
                xxia.Enabled = False
                kshang.Enabled = False
                kxia.Enabled = False
                ffshang.Enabled = False
                ffxia.Enabled = False
                tshang.Enabled = False
                txia.Enabled = False
                lshang.Enabled = False
                lxia.Enabled = False
                yshang.Enabled = False
                yxia.Enabled = False
                tyshang.Enabled = False
                tyxia.Enabled = False
                ' The shared shuju buffer is overwritten here, so any list fragment it held before
                ' is lost.
                shuju = LobDotCn(urlshuju, True)
                ' An empty reply is treated as a failed fetch; the throw sends control to the
                ' Catch below.
                If shuju = "" Then Throw New Net.WebException("与服务器通信失败")
                ' Every [\s\S]+? in these patterns is lazy and also matches line breaks, so each
                ' removal stops at the first closing marker, even across lines. This pattern still
                ' needs the text "QQ空间模块", so it must run before that text is removed two lines
                ' below.
                shuju = Regex.Replace(shuju, "<td height=""\d*"">[\s\S]+?QQ空间模块</a>", "")
                shuju = Replace(shuju, "-QQJAY空间站友情提供素材", "")
                shuju = Replace(shuju, "QQ空间透明FLASH", "")
                ' Longer phrases are removed before the shorter ones they contain. If "QQ空间" were
                ' removed first, "QQ空间模块" would leave a stray "模块" behind.
                shuju = Replace(shuju, "QQ空间模块", "")
                shuju = Replace(shuju, "QQ空间", "")
                shuju = Replace(shuju, "非主流图片素材", "")
                shuju = Replace(shuju, "请点击下面图片预览整个图片效果,", "")
                shuju = Regex.Replace(shuju, "尺寸大家可以随意调[\s\S]+?请点击这里", "")
                shuju = Regex.Replace(shuju, "点击查看更多[\s\S]+?谢谢！", "")
                shuju = Regex.Replace(shuju, "如果您还是新手[\s\S]+?</strong>", "")
                ' Removes every alt attribute, including its quoted value.
                shuju = Regex.Replace(shuju, "alt=""[\s\S]+?""", "")
                shuju = Regex.Replace(shuju, "更多[\s\S]+?皮肤", "")
                ' The two patterns differ only in where the "以上" passage ends. Whichever matches
                ' first is replaced, and the other then finds nothing left to replace.
                shuju = Regex.Replace(shuju, "以上[\s\S]+?<br />", "以上模板采集自QQJAY,采集程序由<a href=""http://toolbox.example"" target=""_blank"">阿木</a>提供")
                shuju = Regex.Replace(shuju, "以上[\s\S]+?大家喜欢", "以上模板采集自QQJAY,采集程序由<a href=""http://toolbox.example"" target=""_blank"">阿木</a>提供")
                shuju = Regex.Replace(shuju, "本文日志内容是[\s\S]+?http://www.qqjay.com/html/kjrj/</a>", "")
                ' As above, the prefixed forms go first. "QQ个性日志" must be removed before "个性日志",
                ' or a bare "QQ" would be left.
                shuju = Replace(shuju, "QQ个性日志", "")
                shuju = Replace(shuju, "QQ伤感日志", "")
                shuju = Replace(shuju, "个性日志", "")
                shuju = Replace(shuju, "伤感日志", "")
                shuju = Replace(shuju, "QQ日志", "")
                ' This exact page address is rewritten before the anchor removal further down, so
                ' links to it no longer match that pattern and stay in the page.
                shuju = Replace(shuju, "http://www.qqjay.com/html/rizhi/yinxiang/2010/1031/29401.html", "http://toolbox.example/qzone/yx.html")
                shuju = Replace(shuju, "QQ心情日志", "")
                shuju = Replace(shuju, "url=http://www.qqjay.com", "url=http://www.toolbox.example")
                ' The form with the trailing slash is replaced before the form without it. The
                ' reverse order would turn it into the link text plus a stray "/".
                shuju = Replace(shuju, "www.qqjay.com/ubb/", "toolbox.example/qzone/qzone.html")
                shuju = Replace(shuju, "www.qqjay.com/ubb", "点此进入QQ空间代码编辑器")
                ' "benben", 笨笨 spelled out in pinyin, becomes "Amu" in any letter case.
                shuju = Regex.Replace(shuju, "[bB][eE][nN][bB][eE][nN]", "Amu")
                shuju = Replace(shuju, "笨笨", "Amu")
                ' Only the lowercase or uppercase letters of that name directly before "提醒" are
                ' matched; the "提醒" itself is kept.
                shuju = Regex.Replace(shuju, "[qQ][qQ][jJ][aA][yY]提醒", "Amu提醒")
                shuju = Regex.Replace(shuju, "点这里查看[\s\S]+?</div>", "")
                shuju = Regex.Replace(shuju, "音乐地址失效的话[\s\S]+?</p>", "")
                ' Every alert message in the page's script is replaced by the same fixed text
                ' about copying to the clipboard.
                shuju = Regex.Replace(shuju, "alert\(""[\s\S]+?""\)", "alert(""内容已经复制到剪贴板，请使用Ctrl+V粘贴！"")")
                shuju = Regex.Replace(shuju, "本文好友印象内容[\s\S]+?</strong></a>", "")
                ' Removes only the opening anchor tag; the link text and its closing </a> stay in
                ' the page.
                shuju = Regex.Replace(shuju, "<a href=""http://www.qqjay.com[\s\S]+?>", "")
                shuju = Replace(shuju, "http://www.qqjay.com/html/rizhi/fz/", "")
                shuju = Replace(shuju, "www.qqjay.com/html/kjrj", "toolbox.example")
                shuju = Replace(shuju, "http://www.qqjay.com/html/old10/20070220/3090.html", "http://toolbox.example/tools/music/qzonemusic.html")
                shuju = Replace(shuju, "http://www.qqjay.com/img/fz/fz.js", "")
                Dim 正文 As String
                正文 = GetString(shuju, "<div style=""clear:both"">", "<div class=""art-page"">")
                ' If that end marker is absent (an empty cut), the newdigg div is tried as the end
                ' instead.
                If 正文 = "" Then
                    正文 = GetString(shuju, "<div style=""clear:both"">", "<div class=""newdigg""")
                End If
                ' Overwrites LMdata.html each time (append is False). If both cuts came back
                ' empty, only the header is written.
                My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\LMdata.html", tou.Text & 正文, False)
                打开文件2()
            Catch
                ' The status text says the load failed and the lock is released. The article file
                ' keeps whatever it held before.
                tz.Caption = "载入失败"
                返回全开()
            End Try
        End SyncLock
    End Sub
    ''' <summary>
    ''' Moves one page toward page 1 of the list. The page shown is fyeshu2 + 1 - fyeshu, so raising
    ''' fyeshu lowers it. Example: with fyeshu2 = 10 and fyeshu going from 3 to 4, page 8 changes to
    ''' page 7.
    ''' </summary>
    Private Sub FLASH上()
        SyncLock 加载锁
            ' The counter changes before the fetch. A failure further on leaves it changed with no
            ' Try to undo it.
            fyeshu = fyeshu + 1
            tz.Caption = "正在加载第" & (fyeshu2 + 1 - fyeshu).ToString & "页内容..."
            ' The page number is put straight into the list address, so it must stay between 1 and
            ' fyeshu2.
            shuju = LobDotCn("http://www.qqjay.com/html/old7/list_7_" & (fyeshu2 + 1 - fyeshu).ToString & ".html", True)
            shuju = GetString(shuju, "<li><span>", "</ul>")
            ' Puts the site's host in front of every href so that the links still point to the
            ' site when the page is opened from a local file.
            shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
            ' Data.html is shared by all the lists and overwritten. The fragment is written after
            ' the tou.Text header and an opening <li>.
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Data.html", tou.Text & "<li>" & shuju, False)
            ' The thread is started and not joined, so this method goes on to update the ribbon
            ' and release the lock while 打开文件 may still be running.
            Dim 线程 = New Thread(AddressOf 打开文件)
            线程.Start()
            RibbonPageGroup1.Text = "第" & (fyeshu2 + 1 - fyeshu).ToString & "页"
            tz.Caption = "第" & (fyeshu2 + 1 - fyeshu).ToString & "页数据加载完毕"
            fxia.Enabled = True
            ' Back moves toward page 1, so next is always possible afterwards. Previous is
            ' disabled once page 1 is reached.
            If (fyeshu2 + 1 - fyeshu) > 1 Then
                fshang.Enabled = True
            Else
                fshang.Enabled = False
            End If
        End SyncLock
    End Sub
    ''' <summary>
    ''' Moves one page away from page 1. Lowering fyeshu raises the page: with fyeshu2 = 10 and
    ''' fyeshu going from 4 to 3, page 7 changes to page 8.
    ''' </summary>
    Private Sub FLASH下()
        SyncLock 加载锁
            fyeshu = fyeshu - 1
            tz.Caption = "正在加载第" & (fyeshu2 + 1 - fyeshu).ToString & "页内容..."
            shuju = LobDotCn("http://www.qqjay.com/html/old7/list_7_" & (fyeshu2 + 1 - fyeshu).ToString & ".html", True)
            shuju = GetString(shuju, "<li><span>", "</ul>")
            shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Data.html", tou.Text & "<li>" & shuju, False)
            Dim 线程 = New Thread(AddressOf 打开文件)
            线程.Start()
            RibbonPageGroup1.Text = "第" & (fyeshu2 + 1 - fyeshu).ToString & "页"
            tz.Caption = "第" & (fyeshu2 + 1 - fyeshu).ToString & "页数据加载完毕"
            fshang.Enabled = True
            ' Next is disabled when the page reaches fyeshu2, the last page. Example: fyeshu2 = 10
            ' and fyeshu = 1 give page 10, so fxia is turned off.
            If (fyeshu2 + 1 - fyeshu) < fyeshu2 Then
                fxia.Enabled = True
            Else
                fxia.Enabled = False
            End If
        End SyncLock
    End Sub
    ''' <summary>
    ''' Same paging as FLASH上, but it uses the dyeshu and dyeshu2 counters, the list_6 address and
    ''' RibbonPageGroup2.
    ''' </summary>
    Private Sub 大图上()
        SyncLock 加载锁
            dyeshu = dyeshu + 1
            tz.Caption = "正在加载第" & (dyeshu2 + 1 - dyeshu).ToString & "页内容..."
            shuju = LobDotCn("http://www.qqjay.com/html/old6/list_6_" & (dyeshu2 + 1 - dyeshu).ToString & ".html", True)
            shuju = GetString(shuju, "<li><span>", "</ul>")
            shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Data.html", tou.Text & "<li>" & shuju, False)
            Dim 线程 = New Thread(AddressOf 打开文件)
            线程.Start()
            RibbonPageGroup2.Text = "第" & (dyeshu2 + 1 - dyeshu).ToString & "页"
            tz.Caption = "第" & (dyeshu2 + 1 - dyeshu).ToString & "页数据加载完毕"
            dxia.Enabled = True
            If (dyeshu2 + 1 - dyeshu) > 1 Then
                dshang.Enabled = True
            Else
                dshang.Enabled = False
            End If
        End SyncLock
    End Sub
    ''' <summary>
    ''' Same as FLASH下 for the dyeshu counter. dxia stays on only while the page is below dyeshu2.
    ''' </summary>
    Private Sub 大图下()
        SyncLock 加载锁
            dyeshu = dyeshu - 1
            tz.Caption = "正在加载第" & (dyeshu2 + 1 - dyeshu).ToString & "页内容..."
            shuju = LobDotCn("http://www.qqjay.com/html/old6/list_6_" & (dyeshu2 + 1 - dyeshu).ToString & ".html", True)
            shuju = GetString(shuju, "<li><span>", "</ul>")
            shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Data.html", tou.Text & "<li>" & shuju, False)
            Dim 线程 = New Thread(AddressOf 打开文件)
            线程.Start()
            RibbonPageGroup2.Text = "第" & (dyeshu2 + 1 - dyeshu).ToString & "页"
            tz.Caption = "第" & (dyeshu2 + 1 - dyeshu).ToString & "页数据加载完毕"
            dshang.Enabled = True
            If (dyeshu2 + 1 - dyeshu) < dyeshu2 Then
                dxia.Enabled = True
            Else
                dxia.Enabled = False
            End If
        End SyncLock
    End Sub
    ''' <summary>
    ''' Same paging scheme with xyeshu, but this list page has a different layout. The fragment is
    ''' cut from the bookmark text to the art-page-lanmu div and written after tou2.Text instead of
    ''' tou.Text.
    ''' </summary>
    Private Sub 小窝上()
        SyncLock 加载锁
            xyeshu = xyeshu + 1
            tz.Caption = "正在加载第" & (xyeshu2 + 1 - xyeshu).ToString & "页内容..."
            shuju = LobDotCn("http://www.qqjay.com/html/old1/zdypf/list_25_" & (xyeshu2 + 1 - xyeshu).ToString & ".html", True)
            ' Both markers differ from the other lists, so a change to one list's cut must not be
            ' copied to this one.
            shuju = GetString(shuju, "加入到IE收藏夹", "<div class=""art-page-lanmu"">")
            shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Data.html", tou2.Text & "<li>" & shuju, False)
            Dim 线程 = New Thread(AddressOf 打开文件)
            线程.Start()
            RibbonPageGroup3.Text = "第" & (xyeshu2 + 1 - xyeshu).ToString & "页"
            tz.Caption = "第" & (xyeshu2 + 1 - xyeshu).ToString & "页数据加载完毕"
            xxia.Enabled = True
            If (xyeshu2 + 1 - xyeshu) > 1 Then
                xshang.Enabled = True
            Else
                xshang.Enabled = False
            End If
        End SyncLock
    End Sub
    ''' <summary>
    ''' Same as 小窝上 in the other direction. xxia is disabled once the page equals xyeshu2.
    ''' </summary>
    Private Sub 小窝下()
        SyncLock 加载锁
            xyeshu = xyeshu - 1
            tz.Caption = "正在加载第" & (xyeshu2 + 1 - xyeshu).ToString & "页内容..."
            shuju = LobDotCn("http://www.qqjay.com/html/old1/zdypf/list_25_" & (xyeshu2 + 1 - xyeshu).ToString & ".html", True)
            shuju = GetString(shuju, "加入到IE收藏夹", "<div class=""art-page-lanmu"">")
            shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Data.html", tou2.Text & "<li>" & shuju, False)
            Dim 线程 = New Thread(AddressOf 打开文件)
            线程.Start()
            RibbonPageGroup3.Text = "第" & (xyeshu2 + 1 - xyeshu).ToString & "页"
            tz.Caption = "第" & (xyeshu2 + 1 - xyeshu).ToString & "页数据加载完毕"
            xshang.Enabled = True
            If (xyeshu2 + 1 - xyeshu) < xyeshu2 Then
                xxia.Enabled = True
            Else
                xxia.Enabled = False
            End If
        End SyncLock
    End Sub
    ''' <summary>
    ''' Same paging as FLASH上 with kyeshu, the list_14 address and RibbonPageGroup4.
    ''' </summary>
    Private Sub 空间日志上()
        SyncLock 加载锁
            kyeshu = kyeshu + 1
            tz.Caption = "正在加载第" & (kyeshu2 + 1 - kyeshu).ToString & "页内容..."
            shuju = LobDotCn("http://www.qqjay.com/html/kjrj/list_14_" & (kyeshu2 + 1 - kyeshu).ToString & ".html", True)
            shuju = GetString(shuju, "<li><span>", "</ul>")
            shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Data.html", tou.Text & "<li>" & shuju, False)
            Dim 线程 = New Thread(AddressOf 打开文件)
            线程.Start()
            RibbonPageGroup4.Text = "第" & (kyeshu2 + 1 - kyeshu).ToString & "页"
            tz.Caption = "第" & (kyeshu2 + 1 - kyeshu).ToString & "页数据加载完毕"
            kxia.Enabled = True
            If (kyeshu2 + 1 - kyeshu) > 1 Then
                kshang.Enabled = True
            Else
                kshang.Enabled = False
            End If
        End SyncLock
    End Sub
    ''' <summary>
    ''' Same as FLASH下 for kyeshu. The page rises as kyeshu falls.
    ''' </summary>
    Private Sub 空间日志下()
        SyncLock 加载锁
            kyeshu = kyeshu - 1
            tz.Caption = "正在加载第" & (kyeshu2 + 1 - kyeshu).ToString & "页内容..."
            shuju = LobDotCn("http://www.qqjay.com/html/kjrj/list_14_" & (kyeshu2 + 1 - kyeshu).ToString & ".html", True)
            shuju = GetString(shuju, "<li><span>", "</ul>")
            shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Data.html", tou.Text & "<li>" & shuju, False)
            Dim 线程 = New Thread(AddressOf 打开文件)
            线程.Start()
            RibbonPageGroup4.Text = "第" & (kyeshu2 + 1 - kyeshu).ToString & "页"
            tz.Caption = "第" & (kyeshu2 + 1 - kyeshu).ToString & "页数据加载完毕"
            kshang.Enabled = True
            If (kyeshu2 + 1 - kyeshu) < kyeshu2 Then
                kxia.Enabled = True
            Else
                kxia.Enabled = False
            End If
        End SyncLock
    End Sub
    ''' <summary>
    ''' Same paging as FLASH上 with ffyeshu, the list_52 address and RibbonPageGroup5. The counter
    ''' pair is named ffyeshu so that it does not clash with fyeshu.
    ''' </summary>
    Private Sub 非主流上()
        SyncLock 加载锁
            ffyeshu = ffyeshu + 1
            tz.Caption = "正在加载第" & (ffyeshu2 + 1 - ffyeshu).ToString & "页内容..."
            shuju = LobDotCn("http://www.qqjay.com/html/old8/fzl/list_52_" & (ffyeshu2 + 1 - ffyeshu).ToString & ".html", True)
            shuju = GetString(shuju, "<li><span>", "</ul>")
            shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Data.html", tou.Text & "<li>" & shuju, False)
            Dim 线程 = New Thread(AddressOf 打开文件)
            线程.Start()
            RibbonPageGroup5.Text = "第" & (ffyeshu2 + 1 - ffyeshu).ToString & "页"
            tz.Caption = "第" & (ffyeshu2 + 1 - ffyeshu).ToString & "页数据加载完毕"
            ffxia.Enabled = True
            If (ffyeshu2 + 1 - ffyeshu) > 1 Then
                ffshang.Enabled = True
            Else
                ffshang.Enabled = False
            End If
        End SyncLock
    End Sub
    ''' <summary>
    ''' Same as FLASH下 for ffyeshu. ffxia turns off at page ffyeshu2.
    ''' </summary>
    Private Sub 非主流下()
        SyncLock 加载锁
            ffyeshu = ffyeshu - 1
            tz.Caption = "正在加载第" & (ffyeshu2 + 1 - ffyeshu).ToString & "页内容..."
            shuju = LobDotCn("http://www.qqjay.com/html/old8/fzl/list_52_" & (ffyeshu2 + 1 - ffyeshu).ToString & ".html", True)
            shuju = GetString(shuju, "<li><span>", "</ul>")
            shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Data.html", tou.Text & "<li>" & shuju, False)
            Dim 线程 = New Thread(AddressOf 打开文件)
            线程.Start()
            RibbonPageGroup5.Text = "第" & (ffyeshu2 + 1 - ffyeshu).ToString & "页"
            tz.Caption = "第" & (ffyeshu2 + 1 - ffyeshu).ToString & "页数据加载完毕"
            ffshang.Enabled = True
            If (ffyeshu2 + 1 - ffyeshu) < ffyeshu2 Then
                ffxia.Enabled = True
            Else
                ffxia.Enabled = False
            End If
        End SyncLock
    End Sub
    ''' <summary>
    ''' Same paging as FLASH上 with tyeshu, the list_34 address and RibbonPageGroup6.
    ''' </summary>
    Private Sub 透明上()
        SyncLock 加载锁
            tyeshu = tyeshu + 1
            tz.Caption = "正在加载第" & (tyeshu2 + 1 - tyeshu).ToString & "页内容..."
            shuju = LobDotCn("http://www.qqjay.com/html/old8/touming/list_34_" & (tyeshu2 + 1 - tyeshu).ToString & ".html", True)
            shuju = GetString(shuju, "<li><span>", "</ul>")
            shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Data.html", tou.Text & "<li>" & shuju, False)
            Dim 线程 = New Thread(AddressOf 打开文件)
            线程.Start()
            RibbonPageGroup6.Text = "第" & (tyeshu2 + 1 - tyeshu).ToString & "页"
            tz.Caption = "第" & (tyeshu2 + 1 - tyeshu).ToString & "页数据加载完毕"
            txia.Enabled = True
            If (tyeshu2 + 1 - tyeshu) > 1 Then
                tshang.Enabled = True
            Else
                tshang.Enabled = False
            End If
        End SyncLock
    End Sub
    ''' <summary>
    ''' Same as FLASH下 for tyeshu. txia turns off at page tyeshu2.
    ''' </summary>
    Private Sub 透明下()
        SyncLock 加载锁
            tyeshu = tyeshu - 1
            tz.Caption = "正在加载第" & (tyeshu2 + 1 - tyeshu).ToString & "页内容..."
            shuju = LobDotCn("http://www.qqjay.com/html/old8/touming/list_34_" & (tyeshu2 + 1 - tyeshu).ToString & ".html", True)
            shuju = GetString(shuju, "<li><span>", "</ul>")
            shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Data.html", tou.Text & "<li>" & shuju, False)
            Dim 线程 = New Thread(AddressOf 打开文件)
            线程.Start()
            RibbonPageGroup6.Text = "第" & (tyeshu2 + 1 - tyeshu).ToString & "页"
            tz.Caption = "第" & (tyeshu2 + 1 - tyeshu).ToString & "页数据加载完毕"
            tshang.Enabled = True
            If (tyeshu2 + 1 - tyeshu) < tyeshu2 Then
                txia.Enabled = True
            Else
                txia.Enabled = False
            End If
        End SyncLock
    End Sub
    ''' <summary>
    ''' Same paging as FLASH上 with lyeshu, the list_12 address and RibbonPageGroup7. Example: with
    ''' lyeshu2 = 5 and lyeshu going from 4 to 5, page 2 changes to page 1, so lshang is turned off.
    ''' </summary>
    Private Sub 留言上()
        SyncLock 加载锁
            lyeshu = lyeshu + 1
            tz.Caption = "正在加载第" & (lyeshu2 + 1 - lyeshu).ToString & "页内容..."
            shuju = LobDotCn("http://www.qqjay.com/html/bdzf/list_12_" & (lyeshu2 + 1 - lyeshu).ToString & ".html", True)
            shuju = GetString(shuju, "<li><span>", "</ul>")
            shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Data.html", tou.Text & "<li>" & shuju, False)
            Dim 线程 = New Thread(AddressOf 打开文件)
            线程.Start()
            RibbonPageGroup7.Text = "第" & (lyeshu2 + 1 - lyeshu).ToString & "页"
            tz.Caption = "第" & (lyeshu2 + 1 - lyeshu).ToString & "页数据加载完毕"
            lxia.Enabled = True
            ' Page 1 is the lower bound, so previous is disabled there and next is left on.
            If (lyeshu2 + 1 - lyeshu) > 1 Then
                lshang.Enabled = True
            Else
                lshang.Enabled = False
            End If
        End SyncLock
    End Sub

End Class
