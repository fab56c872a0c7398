' Pages through item lists downloaded from a website for several categories, with one loader per
' direction per category, each run on a worker thread started by a ribbon button click. A click
' handler disables both paging buttons of its category, hides WebBrowser1 and starts the loader.
' The loader takes 加载锁, shifts its counter, downloads the list page, cuts out the list markup,
' makes its links absolute, writes it after tou.Text into Data.html, starts 打开文件, then updates the
' page label, status caption and paging buttons. Page numbers come from the matching "2" field
' plus one minus the counter, so the counter falls as the page number rises.
Imports System.Threading
Imports System.Threading.Thread
Partial Public Class RibbonForm1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Dim elsario As String

#Region "留言-下"
    ''' <summary>
    ''' Moves one page forward in the list whose page counter is lyeshu. The page shown is lyeshu2 +
    ''' 1 - lyeshu. With lyeshu2 = 10 and lyeshu = 10 that is page 1, and after the decrement below
    ''' lyeshu = 9 gives page 2.
    ''' </summary>
    Private Sub 留言下()
        ' Loaders share shuju, the Data.html file and the status caption. The lock makes a second
        ' click wait until the current load has finished writing, instead of letting two threads
        ' interleave. Leaving through Exit Sub still releases the lock.
        SyncLock 加载锁
            ' The counter runs opposite to the page number, so decrementing it advances one page.
            ' The URL, label and caption below all recompute the page from this new value.
            lyeshu = lyeshu - 1
            tz.Caption = "正在加载第" + (lyeshu2 + 1 - lyeshu).ToString + "页内容..."
            ' The page number is appended to the list URL, so page 2 requests list_12_2.html. The
            ' result replaces whatever shuju held from the previous load.
            shuju = LobDotCn("http://www.qqjay.com/html/bdzf/list_12_" + (lyeshu2 + 1 - lyeshu).ToString + ".html", True)
            ' Keeps only the markup between the first list-item opening and the closing list tag.
            ' GetString's handling of a missing marker is not visible here, so a changed page
            ' layout could leave shuju empty or unexpected.
            shuju = GetString(shuju, "<li><span>", "</ul>")
            ' Prefixes the site root to every href so that links taken from the page's relative
            ' paths still resolve once the markup is served from a local file.
            shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
            ' Overwrites Data.html with the header text from tou plus the extracted items. The
            ' "<li>" is added back because GetString drops the opening marker it searched for.
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Data.html", tou.Text + "<li>" + shuju, False)
            ' 打开文件 is started only after WriteAllText has returned, so the file already holds the
            ' complete new page when that thread begins.
            Dim thread1 As New Thread(AddressOf 打开文件)
            thread1.Start()
            RibbonPageGroup7.Text = "第" + (lyeshu2 + 1 - lyeshu).ToString + "页"
            tz.Caption = "第" + (lyeshu2 + 1 - lyeshu).ToString + "页数据加载完毕"
            ' Moving forward means a previous page now exists, so the back button is enabled
            ' unconditionally. The click handler had disabled both buttons.
            lshang.Enabled = True
            ' lyeshu2 acts as the last page number. With lyeshu2 = 10, reaching page 10 disables
            ' the forward button so the counter cannot move past the end.
            If (lyeshu2 + 1 - lyeshu >= lyeshu2) Then
                lxia.Enabled = False
                Exit Sub
            Else
                lxia.Enabled = True
                Exit Sub
            End If
        End SyncLock
    End Sub
#End Region

#Region "音乐-上"
    ''' <summary>
    ''' Moves one page back in the list counted by yyeshu. Incrementing the counter lowers the page
    ''' number: with yyeshu2 = 8, going from yyeshu = 6 (page 3) to 7 gives page 2, which fetches
    ''' list_5_2.html.
    ''' </summary>
    Private Sub 音乐上()
        SyncLock 加载锁
            yyeshu = yyeshu + 1
            tz.Caption = "正在加载第" + (yyeshu2 + 1 - yyeshu).ToString + "页内容..."
            shuju = LobDotCn("http://www.qqjay.com/html/old5/list_5_" + (yyeshu2 + 1 - yyeshu).ToString + ".html", True)
            shuju = GetString(shuju, "<li><span>", "</ul>")
            shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Data.html", tou.Text + "<li>" + shuju, False)
            Dim thread1 As New Thread(AddressOf 打开文件)
            thread1.Start()
            RibbonPageGroup8.Text = "第" + (yyeshu2 + 1 - yyeshu).ToString + "页"
            tz.Caption = "第" + (yyeshu2 + 1 - yyeshu).ToString + "页数据加载完毕"
            ' After stepping back a later page exists, so the forward button is re-enabled.
            yxia.Enabled = True
            ' Page 1 is the lower bound. When yyeshu equals yyeshu2 the computed page is 1 and the
            ' back button stays disabled.
            If (yyeshu2 + 1 - yyeshu <= 1) Then
                yshang.Enabled = False
                Exit Sub
            Else
                yshang.Enabled = True
                Exit Sub
            End If
        End SyncLock
    End Sub
#End Region

#Region "音乐-下"
    ''' <summary>
    ''' Forward counterpart of 音乐上 on the same counter and label. It decrements yyeshu and stops
    ''' enabling the forward button once the page reaches yyeshu2.
    ''' </summary>
    Private Sub 音乐下()
        SyncLock 加载锁
            yyeshu = yyeshu - 1
            tz.Caption = "正在加载第" + (yyeshu2 + 1 - yyeshu).ToString + "页内容..."
            shuju = LobDotCn("http://www.qqjay.com/html/old5/list_5_" + (yyeshu2 + 1 - yyeshu).ToString + ".html", True)
            shuju = GetString(shuju, "<li><span>", "</ul>")
            shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Data.html", tou.Text + "<li>" + shuju, False)
            Dim thread1 As New Thread(AddressOf 打开文件)
            thread1.Start()
            RibbonPageGroup8.Text = "第" + (yyeshu2 + 1 - yyeshu).ToString + "页"
            tz.Caption = "第" + (yyeshu2 + 1 - yyeshu).ToString + "页数据加载完毕"
            yshang.Enabled = True
            ' Reaching the page equal to yyeshu2 is treated as the end of the list. Otherwise both
            ' buttons end up enabled.
            If (yyeshu2 + 1 - yyeshu >= yyeshu2) Then
                yxia.Enabled = False
                Exit Sub
            Else
                yxia.Enabled = True
                Exit Sub
            End If
        End SyncLock
    End Sub
#End Region

#Region "通用-上"
    ''' <summary>
    ''' Moves one page back in whichever list panduan selects: "wm" uses list_47, "fz" list_49 and
    ''' "yx" list_58. All three share tyyeshu, tyyeshu2 and the ty buttons. If panduan holds any
    ''' other value no branch runs, and both buttons stay disabled from the click.
    ''' </summary>
    Private Sub 通用上()
        SyncLock 加载锁
            ' The branches are independent Ifs rather than ElseIf. Only one runs, because no
            ' branch changes panduan before the next test.
            If panduan = "wm" Then
                tyyeshu = tyyeshu + 1
                tz.Caption = "正在加载第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页内容..."
                shuju = LobDotCn("http://www.qqjay.com/html/rizhi/wm/list_47_" + (tyyeshu2 + 1 - tyyeshu).ToString + ".html", True)
                shuju = GetString(shuju, "<li><span>", "</ul>")
                shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
                My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Data.html", tou.Text + "<li>" + shuju, False)
                Dim thread1 As New Thread(AddressOf 打开文件)
                thread1.Start()
                ty页数.Text = "第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页"
                tz.Caption = "第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页数据加载完毕"
                tyxia.Enabled = True
                ' With tyyeshu2 = 5, going from tyyeshu = 4 (page 2) to 5 gives page 1, so the
                ' back button is disabled here.
                If (tyyeshu2 + 1 - tyyeshu <= 1) Then
                    tyshang.Enabled = False
                Else
                    tyshang.Enabled = True
                End If
            End If
            If panduan = "fz" Then
                tyyeshu = tyyeshu + 1
                tz.Caption = "正在加载第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页内容..."
                shuju = LobDotCn("http://www.qqjay.com/html/rizhi/fz/list_49_" + (tyyeshu2 + 1 - tyyeshu).ToString + ".html", True)
                shuju = GetString(shuju, "<li><span>", "</ul>")
                shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
                My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Data.html", tou.Text + "<li>" + shuju, False)
                Dim thread1 As New Thread(AddressOf 打开文件)
                thread1.Start()
                ty页数.Text = "第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页"
                tz.Caption = "第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页数据加载完毕"
                tyxia.Enabled = True
                If (tyyeshu2 + 1 - tyyeshu <= 1) Then
                    tyshang.Enabled = False
                Else
                    tyshang.Enabled = True
                End If
            End If
            If panduan = "yx" Then
                tyyeshu = tyyeshu + 1
                tz.Caption = "正在加载第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页内容..."
                shuju = LobDotCn("http://www.qqjay.com/html/rizhi/yinxiang/list_58_" + (tyyeshu2 + 1 - tyyeshu).ToString + ".html", True)
                shuju = GetString(shuju, "<li><span>", "</ul>")
                shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
                My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Data.html", tou.Text + "<li>" + shuju, False)
                Dim thread1 As New Thread(AddressOf 打开文件)
                thread1.Start()
                ty页数.Text = "第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页"
                tz.Caption = "第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页数据加载完毕"
                tyxia.Enabled = True
                If (tyyeshu2 + 1 - tyyeshu <= 1) Then
                    tyshang.Enabled = False
                Else
                    tyshang.Enabled = True
                End If
            End If
        End SyncLock
    End Sub
#End Region

#Region "通用-下"
    ''' <summary>
    ''' Forward counterpart of 通用上 for the same three lists. Decrementing tyyeshu from 5 to 4 with
    ''' tyyeshu2 = 5 moves from page 1 to page 2, requesting list_47_2.html when panduan is "wm".
    ''' </summary>
    Private Sub 通用下()
        SyncLock 加载锁
            If panduan = "wm" Then
                tyyeshu = tyyeshu - 1
                tz.Caption = "正在加载第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页内容..."
                shuju = LobDotCn("http://www.qqjay.com/html/rizhi/wm/list_47_" + (tyyeshu2 + 1 - tyyeshu).ToString + ".html", True)
                shuju = GetString(shuju, "<li><span>", "</ul>")
                shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
                My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Data.html", tou.Text + "<li>" + shuju, False)
                Dim thread1 As New Thread(AddressOf 打开文件)
                thread1.Start()
                ty页数.Text = "第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页"
                tz.Caption = "第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页数据加载完毕"
                tyshang.Enabled = True
                ' The forward button is disabled once the page reaches tyyeshu2. For tyyeshu2 = 5
                ' that happens when tyyeshu has fallen to 1.
                If (tyyeshu2 + 1 - tyyeshu >= tyyeshu2) Then
                    tyxia.Enabled = False
                Else
                    tyxia.Enabled = True
                End If
                ' Assigns the value panduan already holds in this branch, so the category used by
                ' the following checks is unchanged.
                panduan = "wm"
            End If
            If panduan = "fz" Then
                tyyeshu = tyyeshu - 1
                tz.Caption = "正在加载第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页内容..."
                shuju = LobDotCn("http://www.qqjay.com/html/rizhi/fz/list_49_" + (tyyeshu2 + 1 - tyyeshu).ToString + ".html", True)
                shuju = GetString(shuju, "<li><span>", "</ul>")
                shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
                My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Data.html", tou.Text + "<li>" + shuju, False)
                Dim thread1 As New Thread(AddressOf 打开文件)
                thread1.Start()
                ty页数.Text = "第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页"
                tz.Caption = "第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页数据加载完毕"
                tyshang.Enabled = True
                If (tyyeshu2 + 1 - tyyeshu >= tyyeshu2) Then
                    tyxia.Enabled = False
                Else
                    tyxia.Enabled = True
                End If
                panduan = "fz"
            End If
            If panduan = "yx" Then
                tyyeshu = tyyeshu - 1
                tz.Caption = "正在加载第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页内容..."
                shuju = LobDotCn("http://www.qqjay.com/html/rizhi/yinxiang/list_58_" + (tyyeshu2 + 1 - tyyeshu).ToString + ".html", True)
                shuju = GetString(shuju, "<li><span>", "</ul>")
                shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
                My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Data.html", tou.Text + "<li>" + shuju, False)
                Dim thread1 As New Thread(AddressOf 打开文件)
                thread1.Start()
                ty页数.Text = "第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页"
                tz.Caption = "第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页数据加载完毕"
                tyshang.Enabled = True
                If (tyyeshu2 + 1 - tyyeshu >= tyyeshu2) Then
                    tyxia.Enabled = False
                Else
                    tyxia.Enabled = True
                End If
                panduan = "yx"
            End If
        End SyncLock
    End Sub
#End Region

    ''' <summary>
    ''' Each paging click handler follows this pattern. It disables both buttons of its category, so
    ''' no second request starts until the loader re-enables them, hides WebBrowser1 and starts the
    ''' loader on a new thread, so the download does not block the UI thread.
    ''' </summary>
    Private Sub fshang_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles fshang.ItemClick

        fxia.Enabled = False
        fshang.Enabled = False
        WebBrowser1.Visible = False
        ' The thread is not kept or joined. The loader itself decides which buttons to turn back
        ' on.
        Dim th As New Threading.Thread(AddressOf FLASH上)
        th.Start()
    End Sub

    Private Sub fxia_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles fxia.ItemClick

        fxia.Enabled = False
        fshang.Enabled = False
        WebBrowser1.Visible = False
        Dim th As New Threading.Thread(AddressOf FLASH下)
        th.Start()
    End Sub

    Private Sub dshang_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles dshang.ItemClick

        dxia.Enabled = False
        dshang.Enabled = False
        WebBrowser1.Visible = False
        Dim th As New Threading.Thread(AddressOf 大图上)
        th.Start()
    End Sub

    Private Sub dxia_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles dxia.ItemClick

        dxia.Enabled = False
        dshang.Enabled = False
        WebBrowser1.Visible = False
        Dim th As New Threading.Thread(AddressOf 大图下)
        th.Start()
    End Sub

    Private Sub xshang_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles xshang.ItemClick

        xxia.Enabled = False
        xshang.Enabled = False
        WebBrowser1.Visible = False
        Dim th As New Threading.Thread(AddressOf 小窝上)
        th.Start()
    End Sub

    Private Sub xxia_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles xxia.ItemClick

        xxia.Enabled = False
        xshang.Enabled = False
        WebBrowser1.Visible = False
        Dim th As New Threading.Thread(AddressOf 小窝下)
        th.Start()
    End Sub

    Private Sub kshang_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles kshang.ItemClick

        kxia.Enabled = False
        kshang.Enabled = False
        WebBrowser1.Visible = False
        Dim th As New Threading.Thread(AddressOf 空间日志上)
        th.Start()
    End Sub

    Private Sub kxia_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles kxia.ItemClick

        kxia.Enabled = False
        kshang.Enabled = False
        WebBrowser1.Visible = False
        Dim th As New Threading.Thread(AddressOf 空间日志下)
        th.Start()

    End Sub

    Private Sub ffshang_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ffshang.ItemClick

        ffxia.Enabled = False
        ffshang.Enabled = False
        WebBrowser1.Visible = False
        Dim th As New Threading.Thread(AddressOf 非主流上)
        th.Start()
    End Sub

    Private Sub ffxia_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ffxia.ItemClick

        ffxia.Enabled = False
        ffshang.Enabled = False
        WebBrowser1.Visible = False
        Dim th As New Threading.Thread(AddressOf 非主流下)
        th.Start()
    End Sub

    Private Sub tshang_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tshang.ItemClick

        txia.Enabled = False
        tshang.Enabled = False
        WebBrowser1.Visible = False
        Dim th As New Threading.Thread(AddressOf 透明上)
        th.Start()
    End Sub

    Private Sub txia_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles txia.ItemClick

        txia.Enabled = False
        tshang.Enabled = False
        WebBrowser1.Visible = False
        Dim th As New Threading.Thread(AddressOf 透明下)
        th.Start()
    End Sub

    ''' <summary>
    ''' Handlers for the list counted by lyeshu. The worker thread runs 留言上 or 留言下, which re-enables
    ''' the buttons after the page is written.
    ''' </summary>
    Private Sub lshang_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles lshang.ItemClick

        lxia.Enabled = False
        lshang.Enabled = False
        WebBrowser1.Visible = False
        Dim th As New Threading.Thread(AddressOf 留言上)
        th.Start()
    End Sub

    Private Sub lxia_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles lxia.ItemClick

        lxia.Enabled = False
        lshang.Enabled = False
        WebBrowser1.Visible = False
        Dim th As New Threading.Thread(AddressOf 留言下)
        th.Start()
    End Sub

    Private Sub yshang_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles yshang.ItemClick

        yxia.Enabled = False
        yshang.Enabled = False
        WebBrowser1.Visible = False
        Dim th As New Threading.Thread(AddressOf 音乐上)
        th.Start()
    End Sub

    Private Sub yxia_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles yxia.ItemClick

        yxia.Enabled = False
        yshang.Enabled = False
        WebBrowser1.Visible = False
        Dim th As New Threading.Thread(AddressOf 音乐下)
        th.Start()
    End Sub


    ''' <summary>
    ''' Handlers for the lists selected by panduan. Both buttons stay disabled if panduan matches
    ''' none of the three categories the loaders check.
    ''' </summary>
    Private Sub tyshang_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tyshang.ItemClick

        tyxia.Enabled = False
        tyshang.Enabled = False
        WebBrowser1.Visible = False
        Dim th As New Threading.Thread(AddressOf 通用上)
        th.Start()
    End Sub

    Private Sub tyxia_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tyxia.ItemClick

        tyxia.Enabled = False
        tyshang.Enabled = False
        WebBrowser1.Visible = False
        Dim th As New Threading.Thread(AddressOf 通用下)
        th.Start()
    End Sub

    ''' <summary>
    ''' Opens the toolbox home address through explorer.exe via Shell, leaving it to the system to
    ''' choose the program that opens it.
    ''' </summary>
    Private Sub BarButtonItem2_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem2.ItemClick

        Shell("explorer.exe http://toolbox-home.example")
    End Sub

    ''' <summary>
    ''' Sets the status caption to its finished text when WebBrowser2 completes a document. This
    ''' replaces whatever message the last load left there.
    ''' </summary>
    Private Sub WebBrowser2_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser2.DocumentCompleted

        tz.Caption = "载入完成"
    End Sub
End Class
