Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.QQ空间代码百宝箱.RibbonForm1
        End Sub
    End Class
End Namespace
