Partial Class RibbonForm1
   Inherits DevExpress.XtraBars.Ribbon.RibbonForm

   'Required by the Windows Form Designer
   Private components As System.ComponentModel.IContainer

    Friend WithEvents RepositoryItemPictureEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents tz As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarButtonItem8 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents fshang As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents fxia As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ffan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents dshang As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents dxia As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents dfan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage3 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents xshang As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xxia As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xfan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage4 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents kshang As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents kxia As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents kfan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage5 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup5 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ffshang As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ffxia As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents fffan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage6 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup6 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents tshang As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents txia As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tfan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage7 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup7 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents lshang As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents lxia As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents lfan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage8 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup8 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents yshang As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents yxia As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents yfan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage9 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup9 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem5 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ty页数 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents tyshang As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tyxia As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tyfan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemMemoEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Friend WithEvents RepositoryItemFontEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemFontEdit
    Friend WithEvents RepositoryItemMemoEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Friend WithEvents RepositoryItemTimeEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
    Friend WithEvents RepositoryItemMRUEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemMRUEdit
    Friend WithEvents RepositoryItemTextEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemPictureEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Friend WithEvents RepositoryItemImageEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemImageEdit
    Friend WithEvents RepositoryItemPictureEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Friend WithEvents RepositoryItemImageEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemImageEdit
    Friend WithEvents RepositoryItemTextEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents lanjie As DevExpress.XtraBars.BarEditItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents BarButtonItem6 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tou As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents tou2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents WebBrowser3 As System.Windows.Forms.WebBrowser
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents a123 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowser2 As System.Windows.Forms.WebBrowser
    Friend WithEvents BarButtonItem7 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarStaticItem5 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem4 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem3 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem2 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem6 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem7 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarMdiChildrenListItem1 As DevExpress.XtraBars.BarMdiChildrenListItem
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer

   'NOTE: The following procedure is required by the Windows Form Designer
   'It can be modified using the Windows Form Designer.  
   'Do not modify it using the code editor.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RibbonForm1))
        Me.RepositoryItemPictureEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.tz = New DevExpress.XtraBars.BarStaticItem()
        Me.BarButtonItem8 = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.fshang = New DevExpress.XtraBars.BarButtonItem()
        Me.fxia = New DevExpress.XtraBars.BarButtonItem()
        Me.ffan = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.dshang = New DevExpress.XtraBars.BarButtonItem()
        Me.dxia = New DevExpress.XtraBars.BarButtonItem()
        Me.dfan = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage3 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.xshang = New DevExpress.XtraBars.BarButtonItem()
        Me.xxia = New DevExpress.XtraBars.BarButtonItem()
        Me.xfan = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage4 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.kshang = New DevExpress.XtraBars.BarButtonItem()
        Me.kxia = New DevExpress.XtraBars.BarButtonItem()
        Me.kfan = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage5 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup5 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ffshang = New DevExpress.XtraBars.BarButtonItem()
        Me.ffxia = New DevExpress.XtraBars.BarButtonItem()
        Me.fffan = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage6 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup6 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.tshang = New DevExpress.XtraBars.BarButtonItem()
        Me.txia = New DevExpress.XtraBars.BarButtonItem()
        Me.tfan = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage7 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup7 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.lshang = New DevExpress.XtraBars.BarButtonItem()
        Me.lxia = New DevExpress.XtraBars.BarButtonItem()
        Me.lfan = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage8 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup8 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.yshang = New DevExpress.XtraBars.BarButtonItem()
        Me.yxia = New DevExpress.XtraBars.BarButtonItem()
        Me.yfan = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage9 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup9 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem5 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        Me.ty页数 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.tyshang = New DevExpress.XtraBars.BarButtonItem()
        Me.tyxia = New DevExpress.XtraBars.BarButtonItem()
        Me.tyfan = New DevExpress.XtraBars.BarButtonItem()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemMemoEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.RepositoryItemFontEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemFontEdit()
        Me.RepositoryItemMemoEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.RepositoryItemTimeEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit()
        Me.RepositoryItemMRUEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMRUEdit()
        Me.RepositoryItemTextEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemPictureEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.RepositoryItemImageEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemImageEdit()
        Me.RepositoryItemPictureEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.RepositoryItemImageEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemImageEdit()
        Me.RepositoryItemTextEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.lanjie = New DevExpress.XtraBars.BarEditItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.BarButtonItem6 = New DevExpress.XtraBars.BarButtonItem()
        Me.tou = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.tou2 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.WebBrowser3 = New System.Windows.Forms.WebBrowser()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.a123 = New DevExpress.XtraEditors.TextEdit()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.WebBrowser2 = New System.Windows.Forms.WebBrowser()
        Me.BarButtonItem7 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarStaticItem5 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem4 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem3 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem2 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem6 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem7 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarMdiChildrenListItem1 = New DevExpress.XtraBars.BarMdiChildrenListItem()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.RepositoryItemPictureEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemFontEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTimeEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMRUEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImageEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPictureEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImageEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.a123.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RepositoryItemPictureEdit2
        '
        Me.RepositoryItemPictureEdit2.Name = "RepositoryItemPictureEdit2"
        '
        'RibbonControl
        '
        Me.RibbonControl.AllowMinimizeRibbon = False
        Me.RibbonControl.ApplicationButtonText = Nothing
        Me.RibbonControl.ApplicationIcon = CType(resources.GetObject("RibbonControl.ApplicationIcon"), System.Drawing.Bitmap)
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tz, Me.BarButtonItem8})
        Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl.MaxItemId = 83
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1, Me.RibbonPage2, Me.RibbonPage3, Me.RibbonPage4, Me.RibbonPage5, Me.RibbonPage6, Me.RibbonPage7, Me.RibbonPage8, Me.RibbonPage9})
        Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit1, Me.RepositoryItemTextEdit2, Me.RepositoryItemMemoEdit1, Me.RepositoryItemFontEdit1, Me.RepositoryItemMemoEdit2, Me.RepositoryItemTimeEdit1, Me.RepositoryItemMRUEdit1, Me.RepositoryItemTextEdit3, Me.RepositoryItemPictureEdit1, Me.RepositoryItemImageEdit1, Me.RepositoryItemPictureEdit2, Me.RepositoryItemPictureEdit3, Me.RepositoryItemImageEdit2, Me.RepositoryItemTextEdit4})
        Me.RibbonControl.SelectedPage = Me.RibbonPage9
        Me.RibbonControl.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        Me.RibbonControl.ShowToolbarCustomizeItem = False
        Me.RibbonControl.Size = New System.Drawing.Size(993, 152)
        Me.RibbonControl.StatusBar = Me.RibbonStatusBar
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'tz
        '
        Me.tz.Id = 79
        Me.tz.Name = "tz"
        Me.tz.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarButtonItem8
        '
        Me.BarButtonItem8.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarButtonItem8.Caption = "calvetec"
        Me.BarButtonItem8.Id = 82
        Me.BarButtonItem8.Name = "BarButtonItem8"
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Flash模块"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.fshang)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.fxia)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.ffan)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "第1页"
        '
        'fshang
        '
        Me.fshang.Caption = "上一页"
        Me.fshang.Enabled = False
        Me.fshang.Glyph = CType(resources.GetObject("fshang.Glyph"), System.Drawing.Image)
        Me.fshang.Id = 8
        Me.fshang.Name = "fshang"
        '
        'fxia
        '
        Me.fxia.Caption = "下一页"
        Me.fxia.Enabled = False
        Me.fxia.Glyph = CType(resources.GetObject("fxia.Glyph"), System.Drawing.Image)
        Me.fxia.Id = 9
        Me.fxia.Name = "fxia"
        '
        'ffan
        '
        Me.ffan.Caption = "返   回"
        Me.ffan.Enabled = False
        Me.ffan.Glyph = CType(resources.GetObject("ffan.Glyph"), System.Drawing.Image)
        Me.ffan.Id = 16
        Me.ffan.Name = "ffan"
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup2})
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "大图模块"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.dshang)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.dxia)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.dfan)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "第1页"
        '
        'dshang
        '
        Me.dshang.Caption = "上一页"
        Me.dshang.Enabled = False
        Me.dshang.Glyph = CType(resources.GetObject("dshang.Glyph"), System.Drawing.Image)
        Me.dshang.Id = 12
        Me.dshang.Name = "dshang"
        '
        'dxia
        '
        Me.dxia.Caption = "下一页"
        Me.dxia.Enabled = False
        Me.dxia.Glyph = CType(resources.GetObject("dxia.Glyph"), System.Drawing.Image)
        Me.dxia.Id = 13
        Me.dxia.Name = "dxia"
        '
        'dfan
        '
        Me.dfan.Caption = "返   回"
        Me.dfan.Enabled = False
        Me.dfan.Glyph = CType(resources.GetObject("dfan.Glyph"), System.Drawing.Image)
        Me.dfan.Id = 17
        Me.dfan.Name = "dfan"
        '
        'RibbonPage3
        '
        Me.RibbonPage3.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup3})
        Me.RibbonPage3.Name = "RibbonPage3"
        Me.RibbonPage3.Text = "小窝皮肤"
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.xshang)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.xxia)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.xfan)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "第1页"
        '
        'xshang
        '
        Me.xshang.Caption = "上一页"
        Me.xshang.Enabled = False
        Me.xshang.Glyph = CType(resources.GetObject("xshang.Glyph"), System.Drawing.Image)
        Me.xshang.Id = 56
        Me.xshang.Name = "xshang"
        '
        'xxia
        '
        Me.xxia.Caption = "下一页"
        Me.xxia.Enabled = False
        Me.xxia.Glyph = CType(resources.GetObject("xxia.Glyph"), System.Drawing.Image)
        Me.xxia.Id = 57
        Me.xxia.Name = "xxia"
        '
        'xfan
        '
        Me.xfan.Caption = "返   回"
        Me.xfan.Enabled = False
        Me.xfan.Glyph = CType(resources.GetObject("xfan.Glyph"), System.Drawing.Image)
        Me.xfan.Id = 58
        Me.xfan.Name = "xfan"
        '
        'RibbonPage4
        '
        Me.RibbonPage4.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup4})
        Me.RibbonPage4.Name = "RibbonPage4"
        Me.RibbonPage4.Text = "空间日志"
        '
        'RibbonPageGroup4
        '
        Me.RibbonPageGroup4.ItemLinks.Add(Me.kshang)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.kxia)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.kfan)
        Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
        Me.RibbonPageGroup4.Text = "第1页"
        '
        'kshang
        '
        Me.kshang.Caption = "上一页"
        Me.kshang.Enabled = False
        Me.kshang.Glyph = CType(resources.GetObject("kshang.Glyph"), System.Drawing.Image)
        Me.kshang.Id = 59
        Me.kshang.Name = "kshang"
        '
        'kxia
        '
        Me.kxia.Caption = "下一页"
        Me.kxia.Enabled = False
        Me.kxia.Glyph = CType(resources.GetObject("kxia.Glyph"), System.Drawing.Image)
        Me.kxia.Id = 60
        Me.kxia.Name = "kxia"
        '
        'kfan
        '
        Me.kfan.Caption = "返   回"
        Me.kfan.Enabled = False
        Me.kfan.Glyph = CType(resources.GetObject("kfan.Glyph"), System.Drawing.Image)
        Me.kfan.Id = 61
        Me.kfan.Name = "kfan"
        '
        'RibbonPage5
        '
        Me.RibbonPage5.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup5})
        Me.RibbonPage5.Name = "RibbonPage5"
        Me.RibbonPage5.Text = "非主流图片"
        '
        'RibbonPageGroup5
        '
        Me.RibbonPageGroup5.ItemLinks.Add(Me.ffshang)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.ffxia)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.fffan)
        Me.RibbonPageGroup5.Name = "RibbonPageGroup5"
        Me.RibbonPageGroup5.Text = "第1页"
        '
        'ffshang
        '
        Me.ffshang.Caption = "上一页"
        Me.ffshang.Enabled = False
        Me.ffshang.Glyph = CType(resources.GetObject("ffshang.Glyph"), System.Drawing.Image)
        Me.ffshang.Id = 62
        Me.ffshang.Name = "ffshang"
        '
        'ffxia
        '
        Me.ffxia.Caption = "下一页"
        Me.ffxia.Enabled = False
        Me.ffxia.Glyph = CType(resources.GetObject("ffxia.Glyph"), System.Drawing.Image)
        Me.ffxia.Id = 63
        Me.ffxia.Name = "ffxia"
        '
        'fffan
        '
        Me.fffan.Caption = "返   回"
        Me.fffan.Enabled = False
        Me.fffan.Glyph = CType(resources.GetObject("fffan.Glyph"), System.Drawing.Image)
        Me.fffan.Id = 64
        Me.fffan.Name = "fffan"
        '
        'RibbonPage6
        '
        Me.RibbonPage6.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup6})
        Me.RibbonPage6.Name = "RibbonPage6"
        Me.RibbonPage6.Text = "透明Flash"
        '
        'RibbonPageGroup6
        '
        Me.RibbonPageGroup6.ItemLinks.Add(Me.tshang)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.txia)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.tfan)
        Me.RibbonPageGroup6.Name = "RibbonPageGroup6"
        Me.RibbonPageGroup6.Text = "第1页"
        '
        'tshang
        '
        Me.tshang.Caption = "上一页"
        Me.tshang.Enabled = False
        Me.tshang.Glyph = CType(resources.GetObject("tshang.Glyph"), System.Drawing.Image)
        Me.tshang.Id = 65
        Me.tshang.Name = "tshang"
        '
        'txia
        '
        Me.txia.Caption = "下一页"
        Me.txia.Enabled = False
        Me.txia.Glyph = CType(resources.GetObject("txia.Glyph"), System.Drawing.Image)
        Me.txia.Id = 66
        Me.txia.Name = "txia"
        '
        'tfan
        '
        Me.tfan.Caption = "返   回"
        Me.tfan.Enabled = False
        Me.tfan.Glyph = CType(resources.GetObject("tfan.Glyph"), System.Drawing.Image)
        Me.tfan.Id = 67
        Me.tfan.Name = "tfan"
        '
        'RibbonPage7
        '
        Me.RibbonPage7.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup7})
        Me.RibbonPage7.Name = "RibbonPage7"
        Me.RibbonPage7.Text = "留言代码"
        '
        'RibbonPageGroup7
        '
        Me.RibbonPageGroup7.ItemLinks.Add(Me.lshang)
        Me.RibbonPageGroup7.ItemLinks.Add(Me.lxia)
        Me.RibbonPageGroup7.ItemLinks.Add(Me.lfan)
        Me.RibbonPageGroup7.Name = "RibbonPageGroup7"
        Me.RibbonPageGroup7.Text = "第1页"
        '
        'lshang
        '
        Me.lshang.Caption = "上一页"
        Me.lshang.Enabled = False
        Me.lshang.Glyph = CType(resources.GetObject("lshang.Glyph"), System.Drawing.Image)
        Me.lshang.Id = 68
        Me.lshang.Name = "lshang"
        '
        'lxia
        '
        Me.lxia.Caption = "下一页"
        Me.lxia.Enabled = False
        Me.lxia.Glyph = CType(resources.GetObject("lxia.Glyph"), System.Drawing.Image)
        Me.lxia.Id = 69
        Me.lxia.Name = "lxia"
        '
        'lfan
        '
        Me.lfan.Caption = "返   回"
        Me.lfan.Enabled = False
        Me.lfan.Glyph = CType(resources.GetObject("lfan.Glyph"), System.Drawing.Image)
        Me.lfan.Id = 70
        Me.lfan.Name = "lfan"
        '
        'RibbonPage8
        '
        Me.RibbonPage8.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup8})
        Me.RibbonPage8.Name = "RibbonPage8"
        Me.RibbonPage8.Text = "空间音乐"
        '
        'RibbonPageGroup8
        '
        Me.RibbonPageGroup8.ItemLinks.Add(Me.yshang)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.yxia)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.yfan)
        Me.RibbonPageGroup8.Name = "RibbonPageGroup8"
        Me.RibbonPageGroup8.Text = "第1页"
        '
        'yshang
        '
        Me.yshang.Caption = "上一页"
        Me.yshang.Enabled = False
        Me.yshang.Glyph = CType(resources.GetObject("yshang.Glyph"), System.Drawing.Image)
        Me.yshang.Id = 72
        Me.yshang.Name = "yshang"
        '
        'yxia
        '
        Me.yxia.Caption = "下一页"
        Me.yxia.Enabled = False
        Me.yxia.Glyph = CType(resources.GetObject("yxia.Glyph"), System.Drawing.Image)
        Me.yxia.Id = 73
        Me.yxia.Name = "yxia"
        '
        'yfan
        '
        Me.yfan.Caption = "返   回"
        Me.yfan.Enabled = False
        Me.yfan.Glyph = CType(resources.GetObject("yfan.Glyph"), System.Drawing.Image)
        Me.yfan.Id = 74
        Me.yfan.Name = "yfan"
        '
        'RibbonPage9
        '
        Me.RibbonPage9.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup9, Me.ty页数})
        Me.RibbonPage9.Name = "RibbonPage9"
        Me.RibbonPage9.Text = "官方新闻"
        '
        'RibbonPageGroup9
        '
        Me.RibbonPageGroup9.ItemLinks.Add(Me.BarButtonItem3)
        Me.RibbonPageGroup9.ItemLinks.Add(Me.BarButtonItem5)
        Me.RibbonPageGroup9.ItemLinks.Add(Me.BarButtonItem4)
        Me.RibbonPageGroup9.Name = "RibbonPageGroup9"
        Me.RibbonPageGroup9.Visible = False
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "个性网名"
        Me.BarButtonItem3.Id = 3
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'BarButtonItem5
        '
        Me.BarButtonItem5.Caption = "个性分组"
        Me.BarButtonItem5.Id = 6
        Me.BarButtonItem5.Name = "BarButtonItem5"
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "好友印象"
        Me.BarButtonItem4.Id = 4
        Me.BarButtonItem4.Name = "BarButtonItem4"
        '
        'ty页数
        '
        Me.ty页数.ItemLinks.Add(Me.tyshang)
        Me.ty页数.ItemLinks.Add(Me.tyxia)
        Me.ty页数.ItemLinks.Add(Me.tyfan)
        Me.ty页数.Name = "ty页数"
        Me.ty页数.Visible = False
        '
        'tyshang
        '
        Me.tyshang.Caption = "上一页"
        Me.tyshang.Enabled = False
        Me.tyshang.Glyph = CType(resources.GetObject("tyshang.Glyph"), System.Drawing.Image)
        Me.tyshang.Id = 75
        Me.tyshang.Name = "tyshang"
        '
        'tyxia
        '
        Me.tyxia.Caption = "下一页"
        Me.tyxia.Enabled = False
        Me.tyxia.Glyph = CType(resources.GetObject("tyxia.Glyph"), System.Drawing.Image)
        Me.tyxia.Id = 76
        Me.tyxia.Name = "tyxia"
        '
        'tyfan
        '
        Me.tyfan.Caption = "返   回"
        Me.tyfan.Enabled = False
        Me.tyfan.Glyph = CType(resources.GetObject("tyfan.Glyph"), System.Drawing.Image)
        Me.tyfan.Id = 77
        Me.tyfan.Name = "tyfan"
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'RepositoryItemTextEdit2
        '
        Me.RepositoryItemTextEdit2.AutoHeight = False
        Me.RepositoryItemTextEdit2.Name = "RepositoryItemTextEdit2"
        '
        'RepositoryItemMemoEdit1
        '
        Me.RepositoryItemMemoEdit1.Name = "RepositoryItemMemoEdit1"
        '
        'RepositoryItemFontEdit1
        '
        Me.RepositoryItemFontEdit1.AutoHeight = False
        Me.RepositoryItemFontEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemFontEdit1.Name = "RepositoryItemFontEdit1"
        '
        'RepositoryItemMemoEdit2
        '
        Me.RepositoryItemMemoEdit2.Name = "RepositoryItemMemoEdit2"
        '
        'RepositoryItemTimeEdit1
        '
        Me.RepositoryItemTimeEdit1.AutoHeight = False
        Me.RepositoryItemTimeEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemTimeEdit1.Name = "RepositoryItemTimeEdit1"
        '
        'RepositoryItemMRUEdit1
        '
        Me.RepositoryItemMRUEdit1.AutoHeight = False
        Me.RepositoryItemMRUEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemMRUEdit1.Name = "RepositoryItemMRUEdit1"
        '
        'RepositoryItemTextEdit3
        '
        Me.RepositoryItemTextEdit3.AutoHeight = False
        Me.RepositoryItemTextEdit3.LookAndFeel.SkinName = "Black"
        Me.RepositoryItemTextEdit3.Name = "RepositoryItemTextEdit3"
        '
        'RepositoryItemPictureEdit1
        '
        Me.RepositoryItemPictureEdit1.Name = "RepositoryItemPictureEdit1"
        '
        'RepositoryItemImageEdit1
        '
        Me.RepositoryItemImageEdit1.AutoHeight = False
        Me.RepositoryItemImageEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemImageEdit1.Name = "RepositoryItemImageEdit1"
        '
        'RepositoryItemPictureEdit3
        '
        Me.RepositoryItemPictureEdit3.Name = "RepositoryItemPictureEdit3"
        '
        'RepositoryItemImageEdit2
        '
        Me.RepositoryItemImageEdit2.AutoHeight = False
        Me.RepositoryItemImageEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemImageEdit2.Name = "RepositoryItemImageEdit2"
        '
        'RepositoryItemTextEdit4
        '
        Me.RepositoryItemTextEdit4.AutoHeight = False
        Me.RepositoryItemTextEdit4.Name = "RepositoryItemTextEdit4"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.ItemLinks.Add(Me.lanjie)
        Me.RibbonStatusBar.ItemLinks.Add(Me.BarButtonItem2)
        Me.RibbonStatusBar.ItemLinks.Add(Me.tz)
        Me.RibbonStatusBar.ItemLinks.Add(Me.BarButtonItem8)
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 595)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(993, 24)
        '
        'lanjie
        '
        Me.lanjie.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.lanjie.Caption = "暂未拦截到新窗口"
        Me.lanjie.Edit = Me.RepositoryItemTextEdit1
        Me.lanjie.Id = 15
        Me.lanjie.Name = "lanjie"
        Me.lanjie.Width = 0
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarButtonItem2.Caption = "小C博客"
        Me.BarButtonItem2.Id = 14
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "              官方网站"
        Me.BarButtonItem1.Id = 1
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Caption = "BarStaticItem1"
        Me.BarStaticItem1.Id = 23
        Me.BarStaticItem1.Name = "BarStaticItem1"
        Me.BarStaticItem1.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(288, 95)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 22)
        Me.TextBox1.TabIndex = 29
        Me.TextBox1.Visible = False
        '
        'BarButtonItem6
        '
        Me.BarButtonItem6.Caption = "BarButtonItem6"
        Me.BarButtonItem6.Id = 24
        Me.BarButtonItem6.Name = "BarButtonItem6"
        '
        'tou
        '
        Me.tou.Location = New System.Drawing.Point(553, 95)
        Me.tou.Name = "tou"
        Me.tou.Size = New System.Drawing.Size(100, 22)
        Me.tou.TabIndex = 30
        Me.tou.Text = resources.GetString("tou.Text")
        Me.tou.Visible = False
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(95, 23)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(150, 88)
        Me.TextBox3.TabIndex = 28
        Me.TextBox3.Visible = False
        '
        'tou2
        '
        Me.tou2.Location = New System.Drawing.Point(613, 95)
        Me.tou2.Name = "tou2"
        Me.tou2.Size = New System.Drawing.Size(100, 22)
        Me.tou2.TabIndex = 31
        Me.tou2.Text = "<!-- saved from url=(0014)about:internet -->" & vbCrLf & "<link href=""elsario.css"" rel=""stylesheet"" type=""text/css"" />"
        Me.tou2.Visible = False
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(288, 6)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(150, 88)
        Me.TextBox4.TabIndex = 29
        Me.TextBox4.Visible = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientPanel.Appearance.Options.UseBackColor = True
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.WebBrowser3)
        Me.ClientPanel.Controls.Add(Me.TextBox4)
        Me.ClientPanel.Controls.Add(Me.TextBox3)
        Me.ClientPanel.Controls.Add(Me.TextBox2)
        Me.ClientPanel.Controls.Add(Me.a123)
        Me.ClientPanel.Controls.Add(Me.WebBrowser1)
        Me.ClientPanel.Controls.Add(Me.WebBrowser2)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 152)
        Me.ClientPanel.Name = "ClientPanel"
        Me.ClientPanel.Size = New System.Drawing.Size(993, 443)
        Me.ClientPanel.TabIndex = 28
        '
        'WebBrowser3
        '
        Me.WebBrowser3.Location = New System.Drawing.Point(523, 149)
        Me.WebBrowser3.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser3.Name = "WebBrowser3"
        Me.WebBrowser3.Size = New System.Drawing.Size(29, 20)
        Me.WebBrowser3.TabIndex = 32
        Me.WebBrowser3.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(393, 68)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 22)
        Me.TextBox2.TabIndex = 22
        Me.TextBox2.Visible = False
        '
        'a123
        '
        Me.a123.Location = New System.Drawing.Point(655, 122)
        Me.a123.MenuManager = Me.RibbonControl
        Me.a123.Name = "a123"
        Me.a123.Size = New System.Drawing.Size(100, 21)
        Me.a123.TabIndex = 1
        Me.a123.Visible = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(993, 443)
        Me.WebBrowser1.TabIndex = 0
        '
        'WebBrowser2
        '
        Me.WebBrowser2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser2.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.Name = "WebBrowser2"
        Me.WebBrowser2.ScriptErrorsSuppressed = True
        Me.WebBrowser2.Size = New System.Drawing.Size(993, 443)
        Me.WebBrowser2.TabIndex = 2
        '
        'BarButtonItem7
        '
        Me.BarButtonItem7.Caption = "BarButtonItem7"
        Me.BarButtonItem7.Id = 38
        Me.BarButtonItem7.Name = "BarButtonItem7"
        '
        'BarStaticItem5
        '
        Me.BarStaticItem5.Caption = "蓝白主题"
        Me.BarStaticItem5.Id = 28
        Me.BarStaticItem5.Name = "BarStaticItem5"
        Me.BarStaticItem5.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItem4
        '
        Me.BarStaticItem4.Caption = "浅蓝主题"
        Me.BarStaticItem4.Id = 27
        Me.BarStaticItem4.Name = "BarStaticItem4"
        Me.BarStaticItem4.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItem3
        '
        Me.BarStaticItem3.Caption = "淡紫主题"
        Me.BarStaticItem3.Id = 26
        Me.BarStaticItem3.Name = "BarStaticItem3"
        Me.BarStaticItem3.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItem2
        '
        Me.BarStaticItem2.Caption = "褐色主题"
        Me.BarStaticItem2.Id = 25
        Me.BarStaticItem2.Name = "BarStaticItem2"
        Me.BarStaticItem2.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItem6
        '
        Me.BarStaticItem6.Caption = "黑色主题"
        Me.BarStaticItem6.Id = 29
        Me.BarStaticItem6.Name = "BarStaticItem6"
        Me.BarStaticItem6.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItem7
        '
        Me.BarStaticItem7.Caption = "OFFICE主题"
        Me.BarStaticItem7.Id = 30
        Me.BarStaticItem7.Name = "BarStaticItem7"
        Me.BarStaticItem7.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarMdiChildrenListItem1
        '
        Me.BarMdiChildrenListItem1.Caption = "BarMdiChildrenListItem1"
        Me.BarMdiChildrenListItem1.Id = 37
        Me.BarMdiChildrenListItem1.Name = "BarMdiChildrenListItem1"
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Black"
        Me.DefaultLookAndFeel1.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 30
        '
        'Timer2
        '
        Me.Timer2.Interval = 30
        '
        'RibbonForm1
        '
        Me.AllowFormGlass = DevExpress.Utils.DefaultBoolean.[False]
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(993, 619)
        Me.Controls.Add(Me.RibbonControl)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.tou)
        Me.Controls.Add(Me.tou2)
        Me.Controls.Add(Me.ClientPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "RibbonForm1"
        Me.Opacity = 0.0R
        Me.Ribbon = Me.RibbonControl
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "小CQQ空间代码百宝箱 1.5beta"
        CType(Me.RepositoryItemPictureEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemFontEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTimeEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMRUEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemImageEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPictureEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemImageEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ClientPanel.PerformLayout()
        CType(Me.a123.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

   End Sub
End Class
