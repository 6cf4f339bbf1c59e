Namespace eBOOK.Forms
Partial Class xEBD620010
    Inherits eBookGeneralRibbonForm

    Friend WithEvents rcEnkTipoUnidad As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents txTipoUnidad As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents liTipoUnidad As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents liTituloEnjambre As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gcDatos As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvDatos As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grid As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ptregion As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents nombre As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents rteTipoUnidad As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents txMultipPporcCat As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents liMultiplicaPorciento As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents liVolumen As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tbNumEstCim As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents liNumEstCim As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tpGenNumBloques As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents liGenNumBloques As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lcgBT As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents lcgBT_r As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lciGenNumBloq_r As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lcgLiReal As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents gcBloques As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvBloques As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents txClase As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents liClase As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciPorcentaje As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciGenNumBloq_d As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents numbloques As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents pporcentajecategoria As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btclaseotras As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents rteotrasclases As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents n_enjambre As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents id_unidad As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Unidad As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents porcentajelocal As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents pclocal As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btGenAutoRealAxPReal As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
