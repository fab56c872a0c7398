Imports System.IO
Imports System.Threading

Public Class ListTests
    <Fact>
    Sub ClickingACategoryHeaderLoadsItsFirstPage()
        Using form = Window.Open()
            Window.ClickHeader(form, "Flash模块")
            Assert.Equal("Flash模块内容加载完毕", form.tz.Caption)
            ' Both prefixes hold only because form.tou.Text itself begins with the network-zone
            ' marker, with the first <li> following directly.
            Assert.StartsWith(form.tou.Text & "<li>", Window.Saved("Data.html"))
            Assert.StartsWith(Window.网络区标记, Window.Saved("Data.html"))
            Assert.Contains("<a href=""http://www.qqjay.com/html/old7/item_1_1.html""", Window.Saved("Data.html"))
            ' On page 1 of three, the next-page item is available.
            Assert.True(form.fxia.Enabled)
            Assert.Equal("QQ其他资源", form.RibbonPage9.Text)
            Assert.True(form.RibbonPageGroup9.Visible)
            ' Paging starts only after WebBrowser1 shows the list.
            Window.Pump(Function() form.WebBrowser1.Visible)
            Window.PageTo(form, form.fxia, 2)
            Window.ClickHeader(form, "大图模块")
            Window.ClickHeader(form, "Flash模块") '再次打开时仍在第2页
            Assert.Equal("第2页", form.RibbonPageGroup1.Text)
            Assert.Contains("old7/item_2_1.html", Window.Saved("Data.html"))
        End Using
    End Sub

    <Fact>
    Sub PagingStopsAtTheLastAndTheFirstPage()
        Using form = Window.Open()
            Window.ClickHeader(form, "大图模块")
            ' Previous is off on the first page.
            Assert.False(form.dshang.Enabled)
            For 页 As Integer = 2 To Site.页数
                Window.PageTo(form, form.dxia, 页)
            Next
            ' After walking from 2 up to Site.页数, the caption reads page 3, so three pages exist,
            ' and next goes off on the last one.
            Assert.Equal("第3页", form.RibbonPageGroup2.Text)
            Assert.Contains("old6/item_3_1.html", Window.Saved("Data.html"))
            Assert.False(form.dxia.Enabled)
            For 页 As Integer = Site.页数 - 1 To 1 Step -1
                Window.PageTo(form, form.dshang, 页)
            Next
            Assert.Equal("第1页", form.RibbonPageGroup2.Text)
            ' Next comes back on after leaving the last page, possibly only when the load
            ' finishes, so it is waited for rather than asserted.
            Window.Pump(Function() form.dxia.Enabled)
            Assert.False(form.dshang.Enabled)
        End Using
    End Sub

    <Fact>
    Sub EachOtherResourcesSectionPagesByItsOwnPageCount()
        Using form = Window.Open()
            Window.ClickHeader(form, "官方新闻")
            Window.Click(form, form.BarButtonItem3)
            Assert.Equal("个性网名内容加载完毕", form.tz.Caption)
            ' Each section under 官方新闻 keeps its own page label ty页数 and its own page count.
            Assert.Equal("第1页", form.ty页数.Text)
            Window.PageTo(form, form.tyxia, 2)
            Assert.Contains("rizhi/wm/item_2_1.html", Window.Saved("Data.html"))
            Window.Click(form, form.BarButtonItem5)
            ' Switching to BarButtonItem5 starts that section at page 1, although the previous
            ' section was on page 2.
            Assert.Contains("rizhi/fz/item_1_1.html", Window.Saved("Data.html"))
            Assert.Equal("第1页", form.ty页数.Text)
            For 页 As Integer = 2 To Site.页数
                Window.PageTo(form, form.tyxia, 页)
            Next
            Assert.Contains("rizhi/fz/item_3_1.html", Window.Saved("Data.html"))
            Assert.False(form.tyxia.Enabled)
            Window.Click(form, form.BarButtonItem3) '重新载入的是第一页
            Assert.Equal("第1页", form.ty页数.Text)
            ' Unlike a category header, which reopens on its remembered page, picking a section
            ' again loads its first page.
            Assert.Contains("rizhi/wm/item_1_1.html", Window.Saved("Data.html"))
        End Using
    End Sub

    <Fact>
    Sub SkinsAreCutByTheirOwnMarkersAndHeader()
        Using form = Window.Open()
            Window.ClickHeader(form, "小窝皮肤")
            Dim 数据 As String = Window.Saved("Data.html")
            ' Skins use form.tou2.Text as the header instead of form.tou.Text, yet must still
            ' begin with the network-zone marker. The favourites link and the art-page-lanmu block
            ' lie outside the cut.
            Assert.StartsWith(form.tou2.Text & "<li>", 数据)
            Assert.StartsWith(Window.网络区标记, 数据)
            Assert.Contains("old1/zdypf/item_1_4.html", 数据)
            Assert.DoesNotContain("加入到IE收藏夹", 数据)
            Assert.DoesNotContain("art-page-lanmu", 数据)
        End Using
    End Sub

    <Fact>
    Sub AnEmptyAnswerIsRetried()
        Using form = Window.Open()
            Dim 看到的 As New HashSet(Of String)
            Dim 看着 As Boolean = True
            ' ClickHeader does not return until the load is done, so the captions shown in between
            ' can only be seen by a thread reading form.tz.Caption while it runs. The set keeps
            ' each distinct caption once.
            Dim 观察 As New Thread(Sub()
                                     Do While 看着
                                         SyncLock 看到的
                                             看到的.Add(form.tz.Caption)
                                         End SyncLock
                                     Loop
                                 End Sub)
            观察.Start()
            ' With two empty answers, a notice for the 2nd retry must appear and the load must
            ' then succeed.
            Site.EmptyAnswers = 2
            Window.ClickHeader(form, "空间音乐")
            看着 = False
            观察.Join()
            Assert.Contains("与服务器通信失败，正在尝试第2次重新通信", 看到的)
            Assert.Equal("空间音乐内容加载完毕", form.tz.Caption)
            Assert.Contains("old5/item_1_1.html", Window.Saved("Data.html"))
        End Using
    End Sub

    <Fact>
    Sub ALoadThatKeepsFailingGivesUpAndSaysSo()
        Using form = Window.Open()
            Try
                ' So many empty answers outlast the retries, and both a category header and a
                ' section item must end with the failure caption.
                Site.EmptyAnswers = 100
                Window.ClickHeader(form, "Flash模块")
                Assert.Equal("内容加载失败，请稍后重试", form.tz.Caption)
                Window.ClickHeader(form, "QQ其他资源")
                Window.Click(form, form.BarButtonItem3)
                Assert.Equal("内容加载失败，请稍后重试", form.tz.Caption)
            Finally
                ' Reset in Finally because the site is shared by every test in the run.
                Site.EmptyAnswers = 0
            End Try
            '写不进 Data.html（那里是个目录）：出错后重试也有次数；十秒后拿掉目录，免得改错时一直卡住
            Dim 数据 As String = Path.Combine(Application.StartupPath, "Data.html")
            File.Delete(数据)
            Directory.CreateDirectory(数据)
            Dim 完成 As New ManualResetEvent(False)
            Dim 解围 As New Thread(Sub() If Not 完成.WaitOne(10000) Then Directory.Delete(数据))
            解围.Start()
            Try
                Window.ClickHeader(form, "大图模块")
                Assert.Equal("内容加载失败，请稍后重试", form.tz.Caption)
            Finally
                完成.Set()
                解围.Join()
                ' If the load ended before the ten seconds ran out, the directory is still there
                ' and must go so later tests can write Data.html again.
                If Directory.Exists(数据) Then Directory.Delete(数据)
            End Try
        End Using
    End Sub

    <Fact>
    Sub HelpersCutTextAndReturnNothingOnFailure()
        ' GetString returns the text between the first start marker and the next end marker after
        ' it, and an empty string when either marker is missing.
        Assert.Equal("37", PYHelper.GetString("下一页AAA37.htm'>末页", "AAA", ".htm"))
        Assert.Equal("", PYHelper.GetString("<li><span>a", "<li><span>", "</ul>"))
        Assert.Equal("", PYHelper.GetString("a</ul>", "<li><span>", "</ul>"))
        ' A list address the site does not know also gives an empty string.
        Assert.Equal("", PYHelper.LobDotCn("http://www.qqjay.com/html/no-such-list/", True))
    End Sub
End Class
