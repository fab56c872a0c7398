Partial Class RibbonForm1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

End Class
