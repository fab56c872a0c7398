' Handles events for two embedded browsers, a set of ribbon sections and the form's fade in and
' out. Pop-ups and navigations in WebBrowser2 are checked against media-link patterns in the
' browser's status text. A match cancels the navigation and copies the address to the clipboard.
' The fan buttons leave WebBrowser2, show WebBrowser1 again and reset their section's
' previous/next buttons from a pair of page counters. Three section buttons download a listing
' page with retries under 加载锁, write it to Data.html and open it on a new thread; they share one
' page-counter pair and keep each section's count in its own tongyong field.
Imports QQ空间代码百宝箱.PYHelper
Imports System.Text.RegularExpressions
Partial Public Class RibbonForm1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    '拦截窗体弹出关闭
    Private Sub WebBrowser2_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser2.NewWindow
        ' sender is typed Object, so sender.StatusText is resolved by late binding at run time,
        ' which needs Option Strict off. Each check re-reads the status text and runs on its own,
        ' so one address can trigger several branches and several messages, and the last matching
        ' branch sets the clipboard text.
        Dim match As Boolean
        match = Regex.IsMatch(sender.StatusText.ToString(), "[hH][tT][tT][pP]://[\s\S]+?\.[sS][wW][fF]")
        If match = True Then
            ' Cancelling NewWindow stops the pop-up window from opening; the address goes to the
            ' clipboard instead.
            e.Cancel = True
            Clipboard.SetText(sender.StatusText.ToString())
            MessageBox.Show("Flash地址已复制到剪贴板，请使用Ctrl+V粘贴!", "小C提示", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        match = Regex.IsMatch(sender.StatusText.ToString(), "[hH][tT][tT][pP]://[\s\S]+?\.[jJ][pP][Gg]")
        If match = True Then
            e.Cancel = True
            ' Regex.Replace removes every lazy stretch from one http up to the next, and http is
            ' then put back in front. For a redirect address that carries a second address ending
            ' in .jpg, everything up to the inner http is dropped, and the prefix restores the
            ' inner address.
            Clipboard.SetText("http" + (Regex.Replace(sender.StatusText.ToString(), "[hH][tT][tT][pP][\s\S]+?[hH][tT][tT][pP]", "")))
            MessageBox.Show("图片地址已复制到剪贴板，请使用Ctrl+V粘贴!", "小C提示", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        ' Here GIF is checked before MP3, while WebBrowser2_Navigating checks it after WMA. This
        ' order only matters when one status text matches several patterns, because the later
        ' match overwrites the clipboard.
        match = Regex.IsMatch(sender.StatusText.ToString(), "[hH][tT][tT][pP]://[\s\S]+?\.[gG][iI][fF]")
        If match = True Then
            e.Cancel = True
            Clipboard.SetText("http" + (Regex.Replace(sender.StatusText.ToString(), "[hH][tT][tT][pP][\s\S]+?[hH][tT][tT][pP]", "")))
            MessageBox.Show("图片地址已复制到剪贴板，请使用Ctrl+V粘贴!", "小C提示", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        match = Regex.IsMatch(sender.StatusText.ToString(), "[hH][tT][tT][pP]://[\s\S]+?.[mM][pP]3")
        If match = True Then
            e.Cancel = True
            Clipboard.SetText(sender.StatusText.ToString())
            MessageBox.Show("MP3地址已复制到剪贴板，请使用Ctrl+V粘贴!", "小C提示", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        match = Regex.IsMatch(sender.StatusText.ToString(), "[hH][tT][tT][pP]://[\s\S]+?.[wW][mM][aA]")
        If match = True Then
            e.Cancel = True
            Clipboard.SetText(sender.StatusText.ToString())
            MessageBox.Show("MP3地址已复制到剪贴板，请使用Ctrl+V粘贴!", "小C提示", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        ' This runs for every pop-up, media or not. Any status text without "welvavex" cancels the
        ' new window and counts toward the blocked total, so media links that were already
        ' cancelled above are counted too.
        match = Regex.IsMatch(sender.StatusText.ToString(), "welvavex")
        If match = False Then
            e.Cancel = True
            lanjie.Caption = "已拦截" & lj & "次网页弹出事件"
            lj = lj + 1
        End If
    End Sub
    ''' <summary>
    ''' Stop halts any load still running before WebBrowser2 is hidden and the list in WebBrowser1
    ''' is shown again. The button then disables itself, and the previous/next buttons are
    ''' re-derived from fyeshu2 and fyeshu. fshang is only enabled here and is never disabled, so on
    ''' page 1 it keeps whatever state it already had.
    ''' </summary>
    Private Sub ffan_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ffan.ItemClick
        WebBrowser2.Stop()
        WebBrowser2.Visible = False
        WebBrowser1.Visible = True
        ffan.Enabled = False
        ' The shown page number is yeshu2 + 1 - yeshu. yeshu2 holds the page count and yeshu counts
        ' down from it, so yeshu = yeshu2 is page 1, and with yeshu2 = 50, yeshu = 48 is page 3.
        If (fyeshu2 + 1 - fyeshu) > 1 Then
            fshang.Enabled = True
        End If
        ' With fyeshu2 = 50, fyeshu = 1 gives page 50, and 50 >= 50 disables fxia. fyeshu = 50
        ' gives page 1, so fxia is enabled.
        If (fyeshu2 + 1 - fyeshu) >= fyeshu2 Then
            fxia.Enabled = False
        Else
            fxia.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same steps as ffan_ItemClick, using the d-prefixed counters and buttons.
    ''' </summary>
    Private Sub dfan_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles dfan.ItemClick
        WebBrowser2.Stop()
        WebBrowser2.Visible = False
        WebBrowser1.Visible = True
        dfan.Enabled = False
        If (dyeshu2 + 1 - dyeshu) > 1 Then
            dshang.Enabled = True
        End If
        If (dyeshu2 + 1 - dyeshu) >= dyeshu2 Then
            dxia.Enabled = False
        Else
            dxia.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same reset for the x-prefixed counters and buttons.
    ''' </summary>
    Private Sub xfan_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles xfan.ItemClick
        WebBrowser2.Stop()
        WebBrowser2.Visible = False
        WebBrowser1.Visible = True
        xfan.Enabled = False
        If (xyeshu2 + 1 - xyeshu) > 1 Then
            xshang.Enabled = True
        End If
        If (xyeshu2 + 1 - xyeshu) >= xyeshu2 Then
            xxia.Enabled = False
        Else
            xxia.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same reset for the k-prefixed counters and buttons.
    ''' </summary>
    Private Sub kfan_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles kfan.ItemClick
        WebBrowser2.Stop()
        WebBrowser2.Visible = False
        WebBrowser1.Visible = True
        kfan.Enabled = False
        If (kyeshu2 + 1 - kyeshu) > 1 Then
            kshang.Enabled = True
        End If
        If (kyeshu2 + 1 - kyeshu) >= kyeshu2 Then
            kxia.Enabled = False
        Else
            kxia.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same reset for the ff-prefixed counters and buttons; the names differ from the f set only by
    ''' the doubled prefix.
    ''' </summary>
    Private Sub fffan_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles fffan.ItemClick
        WebBrowser2.Stop()
        WebBrowser2.Visible = False
        WebBrowser1.Visible = True
        fffan.Enabled = False
        If (ffyeshu2 + 1 - ffyeshu) > 1 Then
            ffshang.Enabled = True
        End If
        If (ffyeshu2 + 1 - ffyeshu) >= ffyeshu2 Then
            ffxia.Enabled = False
        Else
            ffxia.Enabled = True
        End If
    End Sub

    Private Sub tfan_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tfan.ItemClick
        WebBrowser2.Stop()
        WebBrowser2.Visible = False
        WebBrowser1.Visible = True
        tfan.Enabled = False
        If (tyeshu2 + 1 - tyeshu) > 1 Then
            tshang.Enabled = True
        End If
        If (tyeshu2 + 1 - tyeshu) >= tyeshu2 Then
            txia.Enabled = False
        Else
            txia.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' This tests the status text rather than e.Url. The "welvavex" block check sits inside the GIF
    ''' branch, so ordinary navigations are never counted or cancelled here.
    ''' </summary>
    Private Sub WebBrowser2_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowser2.Navigating
        Dim match As Boolean
        match = Regex.IsMatch(sender.StatusText.ToString(), "[hH][tT][tT][pP]://[\s\S]+?.[sS][wW][fF]")
        If match = True Then
            ' Cancelling Navigating keeps WebBrowser2 on its current page instead of loading the
            ' media file.
            e.Cancel = True
            Clipboard.SetText(sender.StatusText.ToString())
            MessageBox.Show("Flash地址已复制到剪贴板，请使用Ctrl+V粘贴!", "小C提示", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        match = Regex.IsMatch(sender.StatusText.ToString(), "[hH][tT][tT][pP]://[\s\S]+?.[jJ][pP][Gg]")
        If match = True Then
            e.Cancel = True
            Clipboard.SetText("http" + (Regex.Replace(sender.StatusText.ToString(), "[hH][tT][tT][pP][\s\S]+?[hH][tT][tT][pP]", "")))
            MessageBox.Show("图片地址已复制到剪贴板，请使用Ctrl+V粘贴!", "小C提示", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        match = Regex.IsMatch(sender.StatusText.ToString(), "[hH][tT][tT][pP]://[\s\S]+?.[mM][pP]3")
        If match = True Then
            e.Cancel = True
            Clipboard.SetText(sender.StatusText.ToString())
            MessageBox.Show("MP3地址已复制到剪贴板，请使用Ctrl+V粘贴!", "小C提示", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        match = Regex.IsMatch(sender.StatusText.ToString(), "[hH][tT][tT][pP]://[\s\S]+?.[wW][mM][aA]")
        If match = True Then
            e.Cancel = True
            Clipboard.SetText(sender.StatusText.ToString())
            MessageBox.Show("MP3地址已复制到剪贴板，请使用Ctrl+V粘贴!", "小C提示", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        match = Regex.IsMatch(sender.StatusText.ToString(), "[hH][tT][tT][pP]://[\s\S]+?.[gG][iI][fF]")
        If match = True Then
            e.Cancel = True
            Clipboard.SetText("http" + (Regex.Replace(sender.StatusText.ToString(), "[hH][tT][tT][pP][\s\S]+?[hH][tT][tT][pP]", "")))
            MessageBox.Show("图片地址已复制到剪贴板，请使用Ctrl+V粘贴!", "小C提示", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            ' e.Cancel is already True at this point, so this inner check changes only the caption
            ' and lj.
            match = Regex.IsMatch(sender.StatusText.ToString(), "welvavex")
            If match = False Then
                e.Cancel = True
                lanjie.Caption = "已拦截" & lj & "次网页弹出事件"
                lj = lj + 1
            End If
        End If
    End Sub

    Private Sub lfan_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles lfan.ItemClick
        WebBrowser2.Stop()
        WebBrowser2.Visible = False
        WebBrowser1.Visible = True
        lfan.Enabled = False
        If (lyeshu2 + 1 - lyeshu) > 1 Then
            lshang.Enabled = True
        End If
        If (lyeshu2 + 1 - lyeshu) >= lyeshu2 Then
            lxia.Enabled = False
        Else
            lxia.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other fan handlers, this one also navigates WebBrowser2 to about:blank, so the
    ''' hidden browser no longer holds the page it was showing.
    ''' </summary>
    Private Sub yfan_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles yfan.ItemClick
        WebBrowser2.Stop()
        WebBrowser2.Navigate("about:blank")
        WebBrowser2.Visible = False
        WebBrowser1.Visible = True
        yfan.Enabled = False
        If (yyeshu2 + 1 - yyeshu) > 1 Then
            yshang.Enabled = True
        End If
        If (yyeshu2 + 1 - yyeshu) >= yyeshu2 Then
            yxia.Enabled = False
        Else
            yxia.Enabled = True
        End If
    End Sub
    Private Sub BarButtonItem3_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem3.ItemClick
        ' 当前栏目 is compared as a string, and "9" marks this section. Clicking the section that is
        ' already loaded skips the load and only stores tyyeshu2 into tongyong1 at the end.
        If 当前栏目 <> "9" Then
            ' 加载锁 serialises the section loads, so only one of them at a time writes shuju,
            ' Data.html and the shared page counters. Exit Sub inside SyncLock still releases the
            ' lock.
            SyncLock 加载锁
                ' Each section button stores its own code in panduan: wm here, yx and fz in the
                ' other two.
                panduan = "wm"
                shuju = ""
                WebBrowser1.Visible = False
                返回全关()
                WebBrowser2.Visible = False
                tz.Caption = "正在加载个性网名内容..."
                Dim chongshicishu As Integer
                '提取连接
                Do
                    shuju = LobDotCn("http://www.qqjay.com/html/rizhi/wm/", True)
                    If shuju = "" Then
                        chongshicishu = chongshicishu + 1
                        tz.Caption = "与服务器通信失败，正在尝试第" & chongshicishu & "次重新通信"
                    Else
                        Exit Do
                    End If
                Loop Until chongshicishu > 最多重试次数
                ' If every attempt came back blank, the handler leaves before 当前栏目 is set, so
                ' clicking the button again retries the load.
                If shuju = "" Then tz.Caption = "内容加载失败，请稍后重试" : Exit Sub

                ' tyyeshu is shared by the three sections, so it takes the page count of the section
                ' being loaded on every load.
                '提取最大页数
                shuju = Regex.Replace(shuju, "下一页[\s\S]+?list_\d*_", "AAA")
                ' The Replace on the previous line turns the first lazy stretch from the next-page
                ' label through list_<digits>_ into AAA, so the page number in the pager file name
                ' follows AAA directly. For example, ...list_12_50.htm leaves 50 just before .htm.
                tyyeshu = GetString(shuju, "AAA", ".htm")
                ' -11111 marks tongyong1 as not yet set. Once a load has stored tyyeshu2 into
                ' tongyong1, later loads reuse that stored count while tyyeshu takes the freshly
                ' read number. With a stored 50 and a fresh 50, the label shows page 1.
                If (tongyong1 <> -11111) Then
                    tyyeshu2 = tongyong1
                    ty页数.Text = "第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页"
                Else
                    tyyeshu2 = tyyeshu
                    ty页数.Text = "第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页"
                End If

                ' Only the markup from the first <li><span> through </ul> is kept, and "<li>" is
                ' written back in front of it below.
                shuju = GetString(shuju, "<li><span>", "</ul>")
                ' Every href gets the site root put in front of it, so relative links still point
                ' at the site when the page is opened from a local file.
                shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
                ' Passing False overwrites Data.html on each load, with tou.Text placed before the
                ' list.
                My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Data.html", tou.Text + "<li>" + shuju, False)
                ' The write above finishes before 打开文件 starts on its own thread, so the thread is
                ' started only after this load's file is on disk.
                Dim t_open As New System.Threading.Thread(AddressOf 打开文件)
                t_open.Start()
                tz.Caption = "个性网名内容加载完毕"
                ' 当前栏目 is set only after a successful load, so the skip check at the top only applies to
                ' a section that has actually finished loading.
                当前栏目 = "9"

                ' With tyyeshu2 = 50, tyyeshu = 50 is page 1, so tyshang is turned off and tyxia
                ' on. tyyeshu = 1 is page 50, so tyxia is turned off.
                If (tyyeshu2 + 1 - tyyeshu <= 1) Then
                    tyshang.Enabled = False

                Else
                    tyshang.Enabled = True

                End If
                If (tyyeshu2 + 1 - tyyeshu >= tyyeshu2) Then
                    tyxia.Enabled = False

                Else
                    tyxia.Enabled = True
                End If
            End SyncLock
        End If
        ' This runs whether or not a load happened, so tongyong1 keeps this section's tyyeshu2
        ' from the last time it was shown. A failed load exits before this line and leaves
        ' tongyong1 unchanged.
        tongyong1 = tyyeshu2
    End Sub

    ''' <summary>
    ''' This back button serves the three sections that share the ty counters. Unlike the other fan
    ''' handlers, it sets tyshang both ways and disables it on page 1.
    ''' </summary>
    Private Sub tyfan_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tyfan.ItemClick
        WebBrowser2.Stop()
        WebBrowser2.Navigate("about:blank")
        WebBrowser2.Visible = False
        WebBrowser1.Visible = True
        tyfan.Enabled = False

        If (tyyeshu2 + 1 - tyyeshu <= 1) Then
            tyshang.Enabled = False

        Else
            tyshang.Enabled = True

        End If
        If (tyyeshu2 + 1 - tyyeshu >= tyyeshu2) Then
            tyxia.Enabled = False

        Else
            tyxia.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Same flow as BarButtonItem3_ItemClick for section "11", keeping its count in tongyong3.
    ''' </summary>
    Private Sub BarButtonItem4_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem4.ItemClick
        If 当前栏目 <> "11" Then
            SyncLock 加载锁
                panduan = "yx"
                shuju = ""
                WebBrowser1.Visible = False
                返回全关()
                WebBrowser2.Visible = False
                tz.Caption = "正在加载好友印象内容..."
                Dim chongshicishu As Integer
                '提取连接
                Do
                    shuju = LobDotCn("http://www.qqjay.com/html/rizhi/yinxiang/", True)
                    If shuju = "" Then
                        chongshicishu = chongshicishu + 1
                        tz.Caption = "与服务器通信失败，正在尝试第" & chongshicishu & "次重新通信"
                    Else
                        Exit Do
                    End If
                Loop Until chongshicishu > 最多重试次数
                If shuju = "" Then tz.Caption = "内容加载失败，请稍后重试" : Exit Sub
                '提取最大页数
                shuju = Regex.Replace(shuju, "下一页[\s\S]+?list_\d*_", "AAA")
                tyyeshu = GetString(shuju, "AAA", ".htm")
                If (tongyong3 <> -11111) Then
                    tyyeshu2 = tongyong3
                    ty页数.Text = "第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页"
                Else
                    tyyeshu2 = tyyeshu
                    ty页数.Text = "第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页"
                End If

                shuju = GetString(shuju, "<li><span>", "</ul>")
                shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
                My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Data.html", tou.Text + "<li>" + shuju, False)
                Dim t_open As New System.Threading.Thread(AddressOf 打开文件)
                t_open.Start()
                tz.Caption = "好友印象内容加载完毕"
                当前栏目 = "11"

                If (tyyeshu2 + 1 - tyyeshu <= 1) Then
                    tyshang.Enabled = False

                Else
                    tyshang.Enabled = True

                End If
                If (tyyeshu2 + 1 - tyyeshu >= tyyeshu2) Then
                    tyxia.Enabled = False

                Else
                    tyxia.Enabled = True
                End If
            End SyncLock
        End If
        ' The next load of this section reads tongyong3 instead of the freshly read count.
        tongyong3 = tyyeshu2
    End Sub

    ''' <summary>
    ''' Same flow for section "10", keeping its count in tongyong2.
    ''' </summary>
    Private Sub BarButtonItem5_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem5.ItemClick
        If 当前栏目 <> "10" Then
            SyncLock 加载锁
                panduan = "fz"
                shuju = ""
                WebBrowser1.Visible = False
                返回全关()
                WebBrowser2.Visible = False
                tz.Caption = "正在加载个性分组内容..."
                Dim chongshicishu As Integer
                '提取连接
                Do
                    shuju = LobDotCn("http://www.qqjay.com/html/rizhi/fz/", True)
                    If shuju = "" Then
                        chongshicishu = chongshicishu + 1
                        tz.Caption = "与服务器通信失败，正在尝试第" & chongshicishu & "次重新通信"
                    Else
                        Exit Do
                    End If
                Loop Until chongshicishu > 最多重试次数
                If shuju = "" Then tz.Caption = "内容加载失败，请稍后重试" : Exit Sub
                '提取最大页数
                shuju = Regex.Replace(shuju, "下一页[\s\S]+?list_\d*_", "AAA")
                tyyeshu = GetString(shuju, "AAA", ".htm")
                If (tongyong2 <> -11111) Then
                    tyyeshu2 = tongyong2
                    ty页数.Text = "第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页"
                Else
                    tyyeshu2 = tyyeshu
                    ty页数.Text = "第" + (tyyeshu2 + 1 - tyyeshu).ToString + "页"
                End If

                shuju = GetString(shuju, "<li><span>", "</ul>")
                shuju = Replace(shuju, "href=""", "href=""http://www.qqjay.com")
                My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Data.html", tou.Text + "<li>" + shuju, False)
                Dim t_open As New System.Threading.Thread(AddressOf 打开文件)
                t_open.Start()
                tz.Caption = "个性分组内容加载完毕"
                当前栏目 = "10"

                If (tyyeshu2 + 1 - tyyeshu <= 1) Then
                    tyshang.Enabled = False

                Else
                    tyshang.Enabled = True

                End If
                If (tyyeshu2 + 1 - tyyeshu >= tyyeshu2) Then
                    tyxia.Enabled = False

                Else
                    tyxia.Enabled = True
                End If
            End SyncLock
        End If
        tongyong2 = tyyeshu2
    End Sub

    Private Sub BarButtonItem8_ItemClick_1(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Shell("explorer.exe http://welvavex.com")
    End Sub

    ''' <summary>
    ''' Fades the form in by raising Opacity 0.1 per tick, with touming in percent. Once touming
    ''' reaches 110 the timer turns itself off, and WinForms caps Opacity at 1.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If touming >= 110 Then
            Opacity = 1
            Timer1.Enabled = False
        End If

        Opacity = touming / 100
        touming = touming + 10
    End Sub

    ''' <summary>
    ''' Fades the form out by 0.1 per tick. A tick with touming = 0 sets Opacity to 0 and moves
    ''' touming to -10, and the next tick reaches End, which stops the program at once instead of
    ''' closing the form.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If touming <= -10 Then
            End
        End If
        Opacity = touming / 100
        touming = touming - 10
    End Sub

    Private Sub RibbonForm1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every close is cancelled and handed to Timer2, so the form fades out first and the
        ' program then exits through End in Timer2_Tick.
        e.Cancel = True
        Timer2.Enabled = True
    End Sub

    Private Sub BarButtonItem8_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem8.ItemClick
        ' Shell passes the fixed address to explorer.exe, which opens it in the default browser.
        Shell("explorer.exe http://www.dralarex.org")
    End Sub
End Class
