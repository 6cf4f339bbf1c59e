Imports LORVAVEX.MINETRA.WinForms.eBook.Core
Imports LORVAVEX.MINETRA.WinForms.eBook.Relat
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraVerticalGrid

Namespace eBook.Forms
Partial Public Class xEBC580013
    Inherits eBookGeneralRibbonForm
    Friend WithEvents ImageCollection1 As ImageCollection
    Friend WithEvents btnAyuda As BarButtonItem
    Friend WithEvents prilazaActivarCopiaBL As CheckEdit
    Friend WithEvents LCI_BLMatriz As LayoutControlItem
    Friend WithEvents prilazaEstadoBL As CheckEdit
    Friend WithEvents LCI_EstadoColor As LayoutControlItem
    Friend WithEvents prilazaMatriz As CheckEdit
    Friend WithEvents LCI_Matriz As LayoutControlItem
    Friend WithEvents txtDOCUMENTO_COPIA As ButtonEdit
    Friend WithEvents LCI_PermisoAdministrador As LayoutControlItem
    Friend WithEvents cmbPermisoAdm As ComboBoxEdit
    Friend WithEvents btnAdjunto As ButtonEdit
    Friend WithEvents LCG_Detalle As LayoutControlGroup
    Friend WithEvents LCI_TipoArchivo As LayoutControlItem
    Friend WithEvents LCI_UltimaModificacion As LayoutControlItem
    Friend WithEvents prilazaArchivoElectronico As CheckEdit
    Friend WithEvents LCI_ArchivoElectronico As LayoutControlItem
    Friend WithEvents LCI_adjunto As LayoutControlItem
    Friend WithEvents LCI_Vencimiento As LayoutControlItem
    Friend WithEvents txtOBJETO As ButtonEdit
    Friend WithEvents txtDOCUMENTO As ButtonEdit
    Friend WithEvents tpConfiguracion As TabPane
    Friend WithEvents tpGeneral As TabNavigationPage
    Friend WithEvents tpPNavegador As TabNavigationPage
    Friend WithEvents btnRelacion As ButtonEdit
    Friend WithEvents LCI_UltimoAcceso As LayoutControlItem
    Friend WithEvents prilazaEnable As CheckEdit
    Friend WithEvents LCI_Estado As LayoutControlItem
    Friend WithEvents btnImagenRuta As BarButtonItem

    Friend WithEvents btnOK As BarButtonItem
End Class
End Namespace
