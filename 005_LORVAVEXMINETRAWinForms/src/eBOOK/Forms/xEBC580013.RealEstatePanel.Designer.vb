Namespace eBook.Forms
Partial Class xEBC580013
    Inherits eBookGeneralRibbonForm

    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtNumeroPredio As DevExpress.XtraEditors.TextEdit
    Friend WithEvents prilazaVigencia As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btnNIT As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents prilazaTitular As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents prilazaMedioDoublellamarConference As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents prilazaClaseInmueble As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents prilazaSubError As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents prilazaInmueble As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents prilazaUso As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btnDepartamento As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents btnMunicipio As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents cmbTipoPersona As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtIdentificacionNAtural As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem68 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem50 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctlSubsetConfigPredios As SubsetConfigXtraUserControl
End Class
End Namespace
