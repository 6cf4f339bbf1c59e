Namespace eBOOK.Forms
Partial Public Class xEBC140015
    Inherits eBookGeneralRibbonForm

    Friend WithEvents bbiImportData As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportData As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportResult As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gpFind As DevExpress.XtraEditors.GroupControl
    Friend WithEvents xpcProgress As XtraProgressControl
    Friend WithEvents dtgData As LORVAVEX.MINETRA.WinForms.eBook.CLS_DATAGRID_BOOKDETAIL
    Friend WithEvents ICONOS As DevExpress.Utils.ImageCollection
    Friend WithEvents bbiOpenExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiOpenPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnUpdate As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
