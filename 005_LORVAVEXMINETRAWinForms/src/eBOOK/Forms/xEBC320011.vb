' Declares the controls of a ribbon form derived from eBookGeneralRibbonForm: a ribbon page and
' group, a panel, labels, a progress bar, list boxes, a check box, a bar button, and grids with
' columns and repository editors. The code here holds no logic; other parts of this partial class
' share these fields. Each field is Friend WithEvents, so Handles clauses anywhere in the class
' bind to whatever object the field currently holds. Assigning a new object to a field moves those
' handlers to it.
Namespace eBook.Forms
    Partial Public Class xEBC320011
        Inherits eBookGeneralRibbonForm

#Region "Ribbon Generals"
        Friend WithEvents prin As DevExpress.XtraBars.Ribbon.RibbonPage
        Friend WithEvents cprin As DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Friend WithEvents PanelPie As System.Windows.Forms.Panel
        Friend WithEvents LabelTotal As System.Windows.Forms.Label

#End Region

#Region "Module"
        Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
        Friend WithEvents LabelCountCrono As System.Windows.Forms.Label
        Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
        Friend WithEvents CheckEn_Des As System.Windows.Forms.CheckBox
        Friend WithEvents LabelTotalModulo As System.Windows.Forms.Label
        Friend WithEvents PbPlaneacion As System.Windows.Forms.ProgressBar
        Friend WithEvents lbox_Asin_Terminado As System.Windows.Forms.ListBox
        Friend WithEvents lbox_asignados As System.Windows.Forms.ListBox
        ''' <summary>
        ''' A BarButtonItem reports clicks through ItemClick, not Control.Click, so a handler for it
        ''' must use that event.
        ''' </summary>
        Friend WithEvents BcancelarObra2 As DevExpress.XtraBars.BarButtonItem

        ''' <summary>
        ''' A separate field from the DevExpress GridControl GridObra below; changes to one do not
        ''' reach the other.
        ''' </summary>
        Friend WithEvents DgridObra As LORVAVEX.MINETRA.WinForms.eBook.Controls.DataGridCustom2_
        Friend WithEvents ImageCollection As DevExpress.Utils.ImageCollection
        Friend WithEvents GridObra As DevExpress.XtraGrid.GridControl
        ''' <summary>
        ''' GridControl events such as row focus or cell clicks are raised by the view, so handlers
        ''' for them attach here rather than to GridObra.
        ''' </summary>
        Friend WithEvents GridViewObra As DevExpress.XtraGrid.Views.Grid.GridView
        Friend WithEvents CDetObraID As DevExpress.XtraGrid.Columns.GridColumn
        ''' <summary>
        ''' Repository items are editor templates that grid columns reference. Their events, such as
        ''' ButtonClick, fire from each in-place editor but are handled once through this field.
        ''' </summary>
        Friend WithEvents BtRepositoryObra As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit

#End Region

#Region "Resultado"
        Friend WithEvents IDObra As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents CproID As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents RProTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Friend WithEvents CproObra As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents RProProgresomoente As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Friend WithEvents CproProgresoPor As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents RProCheckEn_Des As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Friend WithEvents CprobarTerminado As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents ROBraDetalleObras As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Friend WithEvents CproFechaAsi As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents RProFechaAsignada As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Friend WithEvents CproFechaInicio As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents RProTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

#End Region

    End Class
End Namespace
