Namespace eBook.Forms
Partial Class xEBR150010
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents La As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents Ma As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents Na As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents Oa As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents Pa As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents Qa As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents Ra As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents Sa As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents Ta As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents Ua As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents Va As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents Wa As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents Xa As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents Ya As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents Za As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents ab As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents bb As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents cb As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents db As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents eb As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents fb As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents gb As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents hb As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents ib As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents jb As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents kb As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents lb As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents mb As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents nb As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents ob As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents pb As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents qb As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents rb As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents sb As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents tb As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents ub As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents vb As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents wb As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents xb As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents yb As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents zb As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents AbPrintPreviewBarItem As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents XrDesignRibbonPage1 As DevExpress.XtraReports.UserDesigner.XRDesignRibbonPage
End Class
End Namespace
