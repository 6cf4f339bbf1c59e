Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Columns

Namespace eBOOK.Forms
Partial Class xEBD470010
    Inherits eBookGeneralRibbonForm

    Friend WithEvents xsplitEdicion As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents xlayEdicion As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents xlayEdicionG0 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents xgrpCabecera As DevExpress.XtraEditors.GroupControl
    Friend WithEvents xlayCabecera As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents xtxtCabecera As DevExpress.XtraEditors.TextEdit
    Friend WithEvents xtxtCodigo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents xlayCabeceraG0 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents xlayCabeceraG0Item0 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents xlayCabeceraG0Rfc0 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents xlayCabeceraG0Item3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents xlayCabeceraG0Item2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents xlayGuiaE As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents xgrpFiltro As DevExpress.XtraEditors.GroupControl
    Friend WithEvents xlayGuiaEG0 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents xlayGuiaEG0Item0 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents xchkFiltroImportante As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents xlayFiltroG0Item0 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents xlayEdicionG1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents xlayEdicionG1Serv As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents xpnlInferiorEdicionCaracteristicasPadre As DevExpress.XtraEditors.PanelControl
    Friend WithEvents xgrdEdicionCaracteristicasPadre As DevExpress.XtraGrid.GridControl
    Friend WithEvents xgrdvEdicionCaracteristicasPadre As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents xgrdvEdicionCaracteristicasPadreActivo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents xgrdvEdicionCaracteristicasPadreTipoCaracteristica As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents xgrdvEdicionCaracteristicasPadreTipoDescripcion As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents xgrdvEdicionCaracteristicasPadreNivel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents xgrdvEdicionCaracteristicasPadreCaracteristica As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents xgrdvEdicionCaracteristicasPadreDescripcion As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents xrepEdicionCaracteristicaPadre As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents xcolEdicionCaracteristicaPadre As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents xcolEdicionId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents xrepEdicionTipoDatoCaracteristica As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents xgrdvEdicionCaracteristicasPadreUnidadFisica As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents xcolEdicionImportante As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents xrepEdicionImportante As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents xcolEdicionVisible As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents xrepEdicionVisible As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents xrepEdicionEstado As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents xrepEdicionTipoCaracteristica As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents xgrdvEdicionCaracteristicasPadreRecortar As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents xbChangeLogin As System.Windows.Forms.ToolStrip
End Class
End Namespace
