Imports LORVAVEX.MINETRA.WinForms.Controls
Namespace eBook
Partial Class FrmPropiedades
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtDenominacion As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmbTipoDato As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtLongitud As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPosDecimal As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtValorInicial As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents lblCodigo As System.Windows.Forms.Label
    Friend WithEvents lblIdentificacion As System.Windows.Forms.Label
    Friend WithEvents txtIdentificacion As System.Windows.Forms.TextBox
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtValorFinal As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtFormula As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnFormula As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtMagnitudInicial As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtMagnitudFinal As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmbNivel As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmbTipoMagVI As ComboBox
    Friend WithEvents lblTipoMagVI As Label
    Friend WithEvents btnValorInicial As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmbLongitud As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmbVIIndeterminado As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbTipoMagVF As ComboBox
End Class
End Namespace
