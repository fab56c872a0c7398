Imports System.ComponentModel
Imports System.IO
Imports System.Reflection

Public Class ItemTests
    ''' <summary>列表里第一个条目的链接，也就是用户点中的那个。</summary>
    Private Function FirstItem() As String
        ' Takes the text between the first <a href=" in the saved list and the next quote, which
        ' is the first item's address. The helper test shows that an empty string comes back when
        ' no such link is found.
        Return PYHelper.GetString(Window.Saved("Data.html"), "<a href=""", """")
    End Function

    ''' <summary>
    ''' Opens the first listed item the way a click in the list would, and returns once the item
    ''' page is ready. Callers must already have loaded a list.
    ''' </summary>
    Private Sub OpenFirstItem(ByVal form As RibbonForm1)
        Window.Pump(Function() form.WebBrowser1.Visible) '列表已经显示
        ' Removing the old page first means the later Window.Saved("LMdata.html") reads only what
        ' this open wrote. If nothing was written, that read throws instead of passing on a page
        ' left by an earlier test.
        File.Delete(Path.Combine(Application.StartupPath, "LMdata.html"))
        Dim e As New CancelEventArgs
        Window.Raise(form, "WebBrowser1_NewWindow", FirstItem(), e)
        ' The handler must cancel the browser's own new window for an item link.
        Assert.True(e.Cancel)
        ' form.ffan becoming enabled is the signal that the item has loaded. The first test shows
        ' that all nine return items are enabled at this point.
        Window.Pump(Function() form.ffan.Enabled)
    End Sub

    <Fact>
    Sub OpeningAnItemSavesItsCleanedPageAndEnablesReturn()
        Using form = Window.Open()
            Window.ClickHeader(form, "Flash模块")
            OpenFirstItem(form)
            Dim 正文 As String = Window.Saved("LMdata.html")
            ' The saved page must start with form.tou.Text, keep the swf address, lose the site's
            ' credit phrase and gain a link to the toolbox page.
            Assert.StartsWith(form.tou.Text, 正文)
            Assert.Contains("http://img.qqjay.com/flash/1_1.swf", 正文)
            Assert.DoesNotContain("-QQJAY空间站友情提供素材", 正文)
            Assert.Contains("<a href=""http://toolbox.example/qzone/qzone.html"">", 正文)
            Assert.True(form.WebBrowser2.Visible)
            Assert.False(form.WebBrowser1.Visible)
            ' Opening any item enables every one of the nine return items, not only the one for
            ' the current list.
            Assert.All({form.ffan, form.dfan, form.xfan, form.kfan, form.fffan, form.tfan, form.lfan, form.yfan, form.tyfan}, Sub(fan) Assert.True(fan.Enabled))
        End Using
    End Sub

    <Fact>
    Sub TextItemsEndAtTheDiggBlockAndLongerPhrasesGoFirst()
        Using form = Window.Open()
            Window.ClickHeader(form, "留言代码")
            OpenFirstItem(form)
            Dim 正文 As String = Window.Saved("LMdata.html")
            ' The exact sentence would hold fragments if a shorter phrase inside a longer one were
            ' removed first. The missing newdigg markup shows the text was cut where the digg
            ' block begins.
            Assert.Contains("本素材来自频道，也有。", 正文)
            Assert.DoesNotContain("newdigg", 正文)
        End Using
    End Sub

    <Fact>
    Sub ReturningAfterPagingRestoresThatListsButtons()
        Using form = Window.Open()
            Window.ClickHeader(form, "透明Flash")
            Window.PageTo(form, form.txia, 2)
            ' On page 2 of Site.页数 both paging items are enabled. Waiting for txia keeps the item
            ' from being opened while the list is still being set up.
            Window.Pump(Function() form.txia.Enabled)
            OpenFirstItem(form)
            ' Opening an item turns the list's paging items off.
            Assert.False(form.tshang.Enabled)
            Window.Click(form, form.tfan)
            Assert.False(form.WebBrowser2.Visible)
            Assert.True(form.WebBrowser1.Visible)
            ' tfan goes back to the list view and re-enables both tshang and txia, as they were on
            ' page 2.
            Assert.True(form.tshang.Enabled)
            Assert.True(form.txia.Enabled)
        End Using
    End Sub

    <Fact>
    Sub SharedReturnOnTheLastPageKeepsNextOff()
        Using form = Window.Open()
            Window.ClickHeader(form, "官方新闻")
            ' BarButtonItem4 picks one section under the official news header, whose pages are
            ' then walked to the last one.
            Window.Click(form, form.BarButtonItem4)
            For 页 As Integer = 2 To Site.页数
                Window.PageTo(form, form.tyxia, 页)
            Next
            OpenFirstItem(form)
            ' The shared return item tyfan must restore only what the last page allows: previous
            ' on, next still off.
            Window.Click(form, form.tyfan)
            Assert.True(form.tyshang.Enabled)
            Assert.False(form.tyxia.Enabled)
        End Using
    End Sub

    ''' <summary>调用处理过程，同时关掉它弹出的消息框，返回消息框的标题和文字。</summary>
    Private Function WithMessageBox(ByVal form As RibbonForm1, ByVal handler As String, ByVal link As String, ByVal e As EventArgs) As String
        Dim 消息 As String = Nothing
        Dim 关框 As New Timer With {.Interval = 100}
        AddHandler 关框.Tick, Sub()
                                ' OpenForms is copied to an array first because closing a form
                                ' removes it from the collection being enumerated.
                                For Each 框 As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                    If 框 Is form Then Continue For
                                    ' The box's text is read from its non-public msgbox_text
                                    ' field. When the type has no such field, only the caption and
                                    ' a colon are recorded.
                                    Dim 文字 As FieldInfo = 框.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                    消息 = 框.Text & ":" & If(文字 Is Nothing, "", 文字.GetValue(框))
                                    框.Close()
                                Next
                            End Sub
        关框.Start()
        Window.Raise(form, handler, link, e)
        关框.Stop()
        ' Nothing comes back when no box appeared during the call. With several boxes, the last
        ' one closed wins.
        Return 消息
    End Function

    <Fact>
    Sub MediaLinksAreCopiedAndPopupsCounted()
        Using form = Window.Open()
            Dim e As New CancelEventArgs
            Assert.Equal("小C提示:Flash地址已复制到剪贴板，请使用Ctrl+V粘贴!", WithMessageBox(form, "WebBrowser2_NewWindow", "http://img.qqjay.com/flash/1_1.swf", e))
            Assert.True(e.Cancel)
            Assert.Equal("http://img.qqjay.com/flash/1_1.swf", Clipboard.GetText())
            ' The swf link is copied as is and counted as the first blocked popup.
            Assert.Equal("已拦截1次网页弹出事件", form.lanjie.Caption)

            ' The handler takes its link from the sender's StatusText, so these arguments carry no
            ' address.
            Dim 导航 As New WebBrowserNavigatingEventArgs(Nothing, "")
            Assert.Equal("小C提示:图片地址已复制到剪贴板，请使用Ctrl+V粘贴!", WithMessageBox(form, "WebBrowser2_Navigating", "http://pic.qqjay.com/view.asp?url=http://img.qqjay.com/pic/1_1.jpg", 导航))
            Assert.True(导航.Cancel)
            ' For an image viewer link, only the value after url= is copied.
            Assert.Equal("http://img.qqjay.com/pic/1_1.jpg", Clipboard.GetText())

            Dim 弹窗 As New CancelEventArgs
            ' A link that is neither Flash nor image is still cancelled and counted, raising the
            ' count to 2.
            Window.Raise(form, "WebBrowser2_NewWindow", "http://ads.example/popup.html", 弹窗)
            Assert.True(弹窗.Cancel)
            Assert.Equal("已拦截2次网页弹出事件", form.lanjie.Caption)

            Window.Raise(form, "WebBrowser2_DocumentCompleted", "", New WebBrowserDocumentCompletedEventArgs(Nothing))
            Assert.Equal("载入完成", form.tz.Caption)
        End Using
    End Sub
End Class
