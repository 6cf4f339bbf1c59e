Partial Class xCRC150510
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    Friend WithEvents eCRCConcepto As DevExpress.XtraEditors.TextEdit
    Friend WithEvents eCRCGridLineas As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents eCRCGridLineasOrdenNumerico As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents eCRCMostrarUMPrecUnitario As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents eCRCMostrarCantProductos As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents eCRCMostrarInfoMaestroCen As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents eCRCNota As DevExpress.XtraEditors.TextEdit
    Friend WithEvents eCRCConcepto2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents eCRCMostrarAlbaran As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents xTabGeneral As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents eCRCMostrarAlbaranValorado As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents xTxtImporteAdicional As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents xTxtUnidades As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents xCDateFecha As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents eCFCIva As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LookUpEdit1 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents bValidacion As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents RibbonFacturaClientes As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAltaFacturaClientes As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnGuardarFacturaClientes As System.Windows.Forms.ToolStripButton
    Friend WithEvents xBtnImportarFactura As System.Windows.Forms.ToolStripButton
    Friend WithEvents xpanRibbonFacturasClientes As DevExpress.XtraEditors.PanelControl
    Friend WithEvents XgridLineas As DevExpress.XtraGrid.GridControl
    Friend WithEvents XviewLineas As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents xcolLinea As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents xcolIdProducto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents xcolDenProducto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents xcolUM As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents xcolCantidad As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents xcolPrecio As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repositoryItemLookupUnidadMedida As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents eRCRDescripcion As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents xbtnAltaFacturaClientesLinea As System.Windows.Forms.ToolStripButton
    Friend WithEvents xbtnBorrarFacturaClientesLinea As System.Windows.Forms.ToolStripButton
End Class
