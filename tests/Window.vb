Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>一个被点中的链接：浏览器的 StatusText 就是指针下的链接。</summary>
Public Class LinkUnderPointer
    Public Property StatusText As String
End Class

''' <summary>像用户那样开启和点击 RibbonForm1，程序经内容网站替身上网。</summary>
Module Window
    ''' <summary>存下的网页开头的网络标记，浏览器按互联网区域而不是本机文件来对待它。</summary>
    Public Const 网络区标记 As String = "<!-- saved from url=(0014)about:internet -->" & vbCrLf
    ''' <summary>
    ''' Lazy starts Site once, on the first Open, and every later form reuses the port Site.Start
    ''' returned.
    ''' </summary>
    Private ReadOnly 站 As New Lazy(Of Integer)(Function() Site.Start(0))

    Function Open() As RibbonForm1
        ' Every WebRequest then goes through the local site as a proxy, so the host names the
        ' program asks for are answered there.
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", 站.Value)
        Dim form As New RibbonForm1
        form.Show()
        ' Open returns only once the fade-in has reached full opacity.
        Pump(Function() form.Opacity >= 1)
        Return form
    End Function

    ''' <summary>
    ''' Polls with messages processed. After 20 seconds it throws TimeoutException, so a condition
    ''' that never comes true fails the test instead of hanging it. The last DoEvents lets work
    ''' queued by the final step run before the caller asserts.
    ''' </summary>
    Sub Pump(ByVal until As Func(Of Boolean))
        Dim deadline As Date = Now.AddSeconds(20)
        Do Until until()
            If Now > deadline Then Throw New TimeoutException()
            Application.DoEvents()
            Thread.Sleep(5)
        Loop
        Application.DoEvents()
    End Sub

    Function Buttons(ByVal parent As Control) As IEnumerable(Of Button)
        ' A Button is returned without looking inside it, and any other control is searched
        ' recursively, so buttons nested at any depth are found in control order.
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) If(TypeOf c Is Button, {CType(c, Button)}, Buttons(c)))
    End Function

    ''' <summary>等到 parent 里显示出合意的按钮，再点击它，如同用户。</summary>
    Private Sub ClickWhenShown(ByVal parent As Control, ByVal wanted As Func(Of Button, Boolean))
        Dim button As Button = Nothing
        Pump(Function()
                 ' The search is repeated on each poll because the button may only be created or
                 ' shown later.
                 button = Buttons(parent).FirstOrDefault(wanted)
                 Return button IsNot Nothing
             End Function)
        button.PerformClick()
    End Sub

    ''' <summary>点击页头。</summary>
    Sub ClickHeader(ByVal form As RibbonForm1, ByVal text As String)
        ClickWhenShown(form.RibbonControl, Function(b) b.Text = text)
    End Sub

    ''' <summary>等按钮显示为可用后点击它。</summary>
    Sub Click(ByVal form As RibbonForm1, ByVal item As DevExpress.XtraBars.BarItem)
        ' A BarItem is matched by the Button whose Tag is that item, searched across the whole
        ' form, and clicked only once it is enabled.
        ClickWhenShown(form, Function(b) b.Tag Is item AndAlso b.Enabled)
    End Sub

    ''' <summary>点击翻页按钮，等到第 page 页加载完毕。</summary>
    Sub PageTo(ByVal form As RibbonForm1, ByVal button As DevExpress.XtraBars.BarItem, ByVal page As Integer)
        Click(form, button)
        ' The wait checks the exact page number, so a caption left from the previous page does not
        ' end it.
        Pump(Function() form.tz.Caption = "第" & page & "页数据加载完毕")
    End Sub

    Function Saved(ByVal name As String) As String
        ' File.ReadAllText throws if the file is missing, so a page that was never written fails
        ' the test.
        Return File.ReadAllText(Path.Combine(Application.StartupPath, name))
    End Function

    ''' <summary>调用浏览器的事件处理过程，如同浏览器引发它（Mono 的 WebBrowser 不引发事件）。</summary>
    Sub Raise(ByVal form As RibbonForm1, ByVal handler As String, ByVal link As String, ByVal e As EventArgs)
        ' The handler is found by name among non-public instance methods and given a
        ' LinkUnderPointer as sender. A misspelt name makes GetMethod return Nothing and the call
        ' fail, and an exception from the handler arrives wrapped in TargetInvocationException.
        GetType(RibbonForm1).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {New LinkUnderPointer With {.StatusText = link}, e})
    End Sub
End Module
