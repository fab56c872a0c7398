' A DevExpress ribbon form whose constructor gives its integer and string fields their starting
' values before the designer builds the controls. Its Load handler then turns off the runtime's
' cross-thread control access check, so other threads can set controls.
Imports DevExpress.XtraBars
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RibbonForm1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Dim 当前栏目 As String
    Dim fyeshu, fyeshu2, dyeshu, dyeshu2, xyeshu, xyeshu2, kyeshu, kyeshu2, ffyeshu, ffyeshu2, lyeshu, lyeshu2, tyeshu, tyeshu2, yyeshu, yyeshu2, tyyeshu, tyyeshu2, lj, touming, tongyong1, tongyong2, tongyong3 As Integer
    Dim panduan As String
    Dim shuju, urlshuju, xiaoc As String
    ''' <summary>
    ''' Fields are set before InitializeComponent, so they already hold their start values when the
    ''' designer's controls are created.
    ''' </summary>
    Sub New()

        fyeshu = 0
        fyeshu2 = 0
        dyeshu = 0
        dyeshu2 = 0
        xyeshu = 0
        xyeshu2 = 0
        kyeshu = 0
        kyeshu2 = 0
        ffyeshu = 0
        ffyeshu2 = 0
        lyeshu = 0
        lyeshu2 = 0
        tyeshu = 0
        tyeshu2 = 0
        yyeshu = 0
        yyeshu2 = 0
        tyyeshu = 0
        tyyeshu2 = 0
        lj = 1
        touming = 0
        tongyong1 = -11111
        tongyong2 = -11111
        tongyong3 = -11111

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components is Nothing when the designer added none, and the base Dispose still runs
        ' either way.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' CheckForIllegalCrossThreadCalls is Shared, so this setting applies to every control in the
    ''' process, not just this form.
    ''' </summary>
    Private Sub RibbonForm1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' 加载过程和打开文件都在子线程上设置控件
        Control.CheckForIllegalCrossThreadCalls = False
    End Sub

End Class
