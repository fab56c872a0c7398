' 这是 DevExpress WinForms 控件的替身（stand-in），不是 DevExpress 本身：DevExpress 在这里无法获得。
' 它建在 Windows Forms 之上，只有 RibbonForm1 的文件用到的类型和成员。页头、分组、按钮和状态栏是真的：
' 点击页头选中该页并引发 RibbonControl.Click，点击可用的按钮引发 ItemClick；Caption、Enabled、Text、
' Visible 的改变（也包括工作线程上的改变）立即显示。设计器只设置的皮肤、玻璃、外观和编辑项只是保存着，别无作用。

Namespace DevExpress.Utils
    Public Enum DefaultBoolean
        [Default]
        [True]
        [False]
    End Enum
End Namespace

Namespace DevExpress.LookAndFeel
    Public Enum LookAndFeelStyle
        Flat
        UltraFlat
        Style3D
        Office2003
        WindowsXP
        Skin
    End Enum

    Public Class UserLookAndFeel
        Public Property SkinName As String
        Public Property Style As LookAndFeelStyle
    End Class

    Public Class DefaultLookAndFeel
        Inherits Component
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
        ''' <summary>
        ''' Setting SkinName or Style here only stores the value and changes nothing on screen,
        ''' whereas the DevExpress component applies that skin or style to the application's
        ''' DevExpress controls.
        ''' </summary>
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
    End Enum

    Public Enum ButtonPredefines
        Glyph
        Combo
    End Enum

    Public Class EditorButton
        Public Sub New(Optional ByVal kind As ButtonPredefines = ButtonPredefines.Glyph)
            Me.Kind = kind
        End Sub
        Public Property Kind As ButtonPredefines
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    '编辑项：设计器只设置，替身只保存
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize
        Public Property Name As String
        Public Property AutoHeight As Boolean = True
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel
        Public ReadOnly Property Buttons As New List(Of Controls.EditorButton)
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
    End Class
    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItem
    End Class
    Public Class RepositoryItemFontEdit
        Inherits RepositoryItem
    End Class
    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItem
    End Class
    Public Class RepositoryItemMRUEdit
        Inherits RepositoryItem
    End Class
    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
    End Class
    Public Class RepositoryItemImageEdit
        Inherits RepositoryItem
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
    End Class

    Public Class AppearanceObject
        Public Property BackColor As Color
        Public ReadOnly Property Options As New AppearanceOptions
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Public ReadOnly Property Appearance As New AppearanceObject
        ''' <summary>
        ''' This BorderStyle only stores the value and hides Panel's own property, so the panel
        ''' keeps its default look, whereas DevExpress PanelControl draws the chosen border.
        ''' </summary>
        Public Shadows Property BorderStyle As Controls.BorderStyles
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class TextEdit
        Inherits TextBox
        Public Property MenuManager As Object
        Public ReadOnly Property Properties As New Repository.RepositoryItemTextEdit
    End Class
End Namespace

Namespace DevExpress.XtraBars
    Public Enum BarItemLinkAlignment
        [Default]
        Left
        Right
    End Enum

    ''' <summary>页、分组和按钮的共同基类：一有显示上的改变就通知承载它们的控件。</summary>
    Public Class BarElement
        Inherits Component
        Friend Event Changed As EventHandler
        Public Property Name As String
        Protected Sub SetValue(Of T)(ByRef field As T, ByVal value As T)
            If Equals(field, value) Then Return
            field = value
            NotifyChanged()
        End Sub
        Friend Sub NotifyChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>保持顺序的集合；加入的元素一有改变，Changed 就转告出去。</summary>
    Public Class BarElementCollection(Of T As BarElement)
        Inherits ObjectModel.Collection(Of T)
        Friend Event Changed As EventHandler
        Public Sub AddRange(ByVal items As T())
            For Each element In items
                Add(element)
            Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            AddHandler item.Changed, AddressOf OnChanged
            OnChanged(item, EventArgs.Empty)
        End Sub
        Private Sub OnChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Changed(sender, e)
        End Sub
    End Class

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As BarItem
    End Class

    Public Class BarItem
        Inherits BarElement
        Private _caption As String = ""
        Private _enabled As Boolean = True
        Private _glyph As Image
        Public Event ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Public Property Id As Integer
        Public Property Alignment As BarItemLinkAlignment
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(ByVal value As String)
                SetValue(_caption, value)
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                SetValue(_enabled, value)
            End Set
        End Property
        Public Property Glyph As Image
            Get
                Return _glyph
            End Get
            Set(ByVal value As Image)
                SetValue(_glyph, value)
            End Set
        End Property
        ''' <summary>用户点击了这个按钮：可用时引发 ItemClick。</summary>
        Public Sub PerformClick()
            If Enabled Then RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Class BarStaticItem
        Inherits BarItem
        ''' <summary>
        ''' TextAlignment is only stored: the status bar shows the caption in an auto-sized label
        ''' without using it, whereas DevExpress aligns the static item's text with it.
        ''' </summary>
        Public Property TextAlignment As StringAlignment
    End Class

    ''' <summary>
    ''' Edit and Width are ignored here: the ribbon shows this item as a button and the status bar
    ''' as a label of its Caption, whereas DevExpress hosts the editor described by Edit at the
    ''' given width.
    ''' </summary>
    Public Class BarEditItem
        Inherits BarItem
        Public Property Edit As XtraEditors.Repository.RepositoryItem
        Public Property Width As Integer
    End Class

    ''' <summary>
    ''' In this stub the item is a single button showing its Caption that raises ItemClick, whereas
    ''' DevExpress expands it into a list of the form's open MDI child windows.
    ''' </summary>
    Public Class BarMdiChildrenListItem
        Inherits BarItem
    End Class
End Namespace

Namespace DevExpress.XtraBars.Ribbon
    Public Enum ShowPageHeadersMode
        [Default]
        Show
        Hide
        ShowOnMultiplePages
    End Enum

    Public Class RibbonForm
        Inherits Form
        Public Property Ribbon As RibbonControl
        Public Property StatusBar As RibbonStatusBar
        ''' <summary>
        ''' AllowFormGlass is only stored here and the form keeps its normal frame, whereas
        ''' DevExpress uses it to decide whether the ribbon form draws a glass frame.
        ''' </summary>
        Public Property AllowFormGlass As Utils.DefaultBoolean
    End Class

    Public Class RibbonPageGroup
        Inherits BarElement
        Private _text As String = ""
        Private _visible As Boolean = True
        Public Sub New()
            AddHandler ItemLinks.Changed, Sub() NotifyChanged()
        End Sub
        Public ReadOnly Property ItemLinks As New BarElementCollection(Of BarItem)
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                SetValue(_text, value)
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                SetValue(_visible, value)
            End Set
        End Property
    End Class

    Public Class RibbonPage
        Inherits BarElement
        Private _text As String = ""
        Public Sub New()
            AddHandler Groups.Changed, Sub() NotifyChanged()
        End Sub
        Public ReadOnly Property Groups As New BarElementCollection(Of RibbonPageGroup)
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                SetValue(_text, value)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' 承载按钮的控件（功能区和状态栏）：每次改变都经 BeginInvoke 在界面线程上重建子控件，
    ''' 所以工作线程上的改变也立即显示，点击处理中途也不会销毁正被点击的按钮。
    ''' </summary>
    Public MustInherit Class BarHostControl
        Inherits Control
        Private _pending As Integer
        Protected Sub RequestBuild()
            If IsHandleCreated AndAlso Threading.Interlocked.Exchange(_pending, 1) = 0 Then
                Try
                    BeginInvoke(New MethodInvoker(AddressOf Rebuild))
                Catch ex As InvalidOperationException
                    '窗体正在关闭，已经没有什么可显示的
                End Try
            End If
        End Sub
        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            Rebuild()
        End Sub
        Private Sub Rebuild()
            _pending = 0
            SuspendLayout()
            For Each old As Control In Controls.Cast(Of Control).ToArray()
                old.Dispose()
            Next
            Build()
            ResumeLayout()
        End Sub
        Protected MustOverride Sub Build()
        Protected Function ItemButton(ByVal item As BarItem) As Button
            Dim button As New Button With {.Text = item.Caption, .Image = item.Glyph, .Enabled = item.Enabled,
                .AutoSize = True, .TextImageRelation = TextImageRelation.ImageAboveText, .Tag = item}
            AddHandler button.Click, Sub() item.PerformClick()
            Return button
        End Function
    End Class

    Public Class RibbonQuickAccessToolbar
        Public Property ShowCustomizeItem As Boolean
    End Class

    Public Class RibbonControl
        Inherits BarHostControl
        Implements ISupportInitialize
        Private _selectedPage As RibbonPage
        Private _showPageHeadersMode As ShowPageHeadersMode
        Public Sub New()
            AddHandler Pages.Changed, Sub() RequestBuild()
        End Sub
        Public ReadOnly Property Pages As New BarElementCollection(Of RibbonPage)
        Public ReadOnly Property Items As New List(Of BarItem)
        Public ReadOnly Property RepositoryItems As New List(Of XtraEditors.Repository.RepositoryItem)
        Public ReadOnly Property Toolbar As New RibbonQuickAccessToolbar
        Public Property AllowMinimizeRibbon As Boolean
        Public Property ApplicationButtonText As String
        Public Property ApplicationIcon As Bitmap
        Public Property MaxItemId As Integer
        Public Property ShowExpandCollapseButton As Utils.DefaultBoolean
        Public Property ShowToolbarCustomizeItem As Boolean
        Public Property StatusBar As RibbonStatusBar
        Public Property SelectedPage As RibbonPage
            Get
                Return _selectedPage
            End Get
            Set(ByVal value As RibbonPage)
                _selectedPage = value
                RequestBuild()
            End Set
        End Property
        Public Property ShowPageHeadersMode As ShowPageHeadersMode
            Get
                Return _showPageHeadersMode
            End Get
            Set(ByVal value As ShowPageHeadersMode)
                _showPageHeadersMode = value
                RequestBuild()
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub Build()
            Dim body As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
            Controls.Add(body)
            ' Every mode other than Hide shows the headers, so ShowOnMultiplePages shows them even
            ' when there is only one page, whereas DevExpress hides them in that case.
            If ShowPageHeadersMode <> ShowPageHeadersMode.Hide Then
                Dim headers As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 32}
                For Each page In Pages
                    Dim header As New Button With {.Text = page.Text, .AutoSize = True, .FlatStyle = FlatStyle.Flat, .Tag = page}
                    If page Is SelectedPage Then header.BackColor = SystemColors.Highlight : header.ForeColor = SystemColors.HighlightText
                    '点击页头：先选中该页，再像真的功能区那样引发 Click
                    AddHandler header.Click, Sub()
                                                 SelectedPage = page
                                                 OnClick(EventArgs.Empty)
                                             End Sub
                    headers.Controls.Add(header)
                Next
                Controls.Add(headers)
            End If
            If SelectedPage Is Nothing Then Return
            For Each group In SelectedPage.Groups
                If Not group.Visible Then Continue For
                Dim box As New GroupBox With {.Text = group.Text, .AutoSize = True, .Tag = group}
                Dim row As New FlowLayoutPanel With {.AutoSize = True, .WrapContents = False, .Location = New Point(6, 18)}
                For Each item In group.ItemLinks
                    row.Controls.Add(ItemButton(item))
                Next
                box.Controls.Add(row)
                body.Controls.Add(box)
            Next
        End Sub
    End Class

    Public Class RibbonStatusBar
        Inherits BarHostControl
        Public Sub New()
            AddHandler ItemLinks.Changed, Sub() RequestBuild()
        End Sub
        Public ReadOnly Property ItemLinks As New BarElementCollection(Of BarItem)
        Public Property Ribbon As RibbonControl

        Protected Overrides Sub Build()
            Dim left As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False}
            Dim right As New FlowLayoutPanel With {.Dock = DockStyle.Right, .AutoSize = True, .WrapContents = False, .FlowDirection = FlowDirection.RightToLeft}
            Controls.Add(left)
            Controls.Add(right)
            For Each item In ItemLinks
                Dim view As Control
                If TypeOf item Is BarButtonItem Then
                    view = ItemButton(item)
                    view.Margin = Padding.Empty
                Else
                    view = New Label With {.Text = item.Caption, .AutoSize = True, .Padding = New Padding(0, 4, 0, 0)}
                End If
                If item.Alignment = BarItemLinkAlignment.Right Then right.Controls.Add(view) Else left.Controls.Add(view)
            Next
        End Sub
    End Class
End Namespace
