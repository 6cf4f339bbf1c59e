' Declares the controls of an eBook ribbon form as fields: panels, a grid, a search text box,
' ribbon pages and groups, and bar buttons. Each field is WithEvents, so assigning a control to it
' wires that control's events to any method with a matching Handles clause and unwires the
' previous instance.
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.MINETRA.Windows.CONTROLES

Namespace eBook
Partial Public Class xEBC110014
    Inherits eBookGeneralRibbonForm
    Friend WithEvents pnlToolBar As System.Windows.Forms.Panel
    Friend WithEvents pnlCabecera As System.Windows.Forms.DataGridView
    Friend WithEvents pnlCuerpo As System.Windows.Forms.Panel
    ''' <summary>
    ''' DevExpress image store; bar items and editors can take their glyphs from it by index.
    ''' </summary>
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents pnlBuscador As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblBuscador As System.Windows.Forms.Label
    Friend WithEvents Label117 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Public rather than Friend, so the document number box can be read and set from outside this
    ''' assembly, like SaveBarButtonItem, dgvDetail and DeleteDocumentBarButtonItem.
    ''' </summary>
    Public WithEvents txtNumDoc As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents biRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ebookRibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ebookRibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents biAnexo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents biRutaTexto As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents biRutaImagen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ebookRibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents biRutaHSQ As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents biRutaPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents biRutaPDFHIDE As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents biGenerarPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents biFullScreen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents biCambiarClave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents biVerConfiguracion As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' An editor template that bar edit items or grid columns reference to show a progress bar; it
    ''' is not itself placed on the form.
    ''' </summary>
    Friend WithEvents RepositoryItemProgressBar1 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents tbSosa As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbPath As XtraMinetraToolBar
    ''' <summary>
    ''' Adds scroll bars when its child controls overflow its visible area.
    ''' </summary>
    Friend WithEvents XtraScrollableControl1 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents biRutaDanado As DevExpress.XtraBars.BarButtonItem
    Public WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Public WithEvents dgvDetail As CLS_EBOOKCAPTURA_DATAGRIDVIEW
    Public WithEvents DeleteDocumentBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents biAnular As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
