Imports DevExpress.XtraNavBar
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors


Namespace eBook
Partial Public Class FrmPropiedades
    Inherits System.Windows.Forms.Form

    Friend WithEvents pnlGeneral As System.Windows.Forms.Panel
    Friend WithEvents NavBarGeneral As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents grpGeneral As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents grcGeneral As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents Layout1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents mmeDescripcion As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtNombre As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cboAnno As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboTema As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtOrden As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents cboTipo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtProyecto As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpOpciones As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layDescripcion As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layTipoPublicacion As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layProyecto As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layAño As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents pnlDetalle As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NavBarGroupControlContainer2 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NavBarGeneral1 As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents navBarGroup10 As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents prilazaVisible As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Layout2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtNumero As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpOpciones1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents layNumero As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cboTAutor As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtVolumen As DevExpress.XtraEditors.TextEdit
    Friend WithEvents laycTipo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
End Class
End Namespace
