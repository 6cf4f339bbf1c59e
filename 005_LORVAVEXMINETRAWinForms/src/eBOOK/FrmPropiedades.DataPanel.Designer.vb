Namespace eBook
Partial Class FrmPropiedades
    Inherits System.Windows.Forms.Form

    Friend WithEvents LciEstadoOrigen As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CbxEstado As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LciValor As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SpnValor As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LciOpcion1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CbxOpcion1 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LciOpcion2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CbxOpcion2 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LciOpcion3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CbxOpcion3 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LciTexto1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TxtTexto1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LciItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LciItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TxtTexto2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LciTexto2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MemObservaciones As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LciObservaciones As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PnlDatos As DevExpress.XtraEditors.PanelControl
    Friend WithEvents TxtDato1 As System.Windows.Forms.TextBox
    Friend WithEvents LblDato1 As System.Windows.Forms.Label
    Friend WithEvents LblDato2 As System.Windows.Forms.Label
    Friend WithEvents TxtDato2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtDato3 As System.Windows.Forms.TextBox
    Friend WithEvents LblDato3 As System.Windows.Forms.Label
    Friend WithEvents LblDato4 As System.Windows.Forms.Label
    Friend WithEvents TxtDato4 As System.Windows.Forms.TextBox
    Friend WithEvents TxtDato5 As System.Windows.Forms.TextBox
    Friend WithEvents LblDato5 As System.Windows.Forms.Label
    Friend WithEvents LblDato6 As System.Windows.Forms.Label
    Friend WithEvents TxtDato6 As System.Windows.Forms.TextBox
    Friend WithEvents TxtDato7 As System.Windows.Forms.TextBox
    Friend WithEvents LblDato7 As System.Windows.Forms.Label
    Friend WithEvents LblDato8 As System.Windows.Forms.Label
    Friend WithEvents TxtDato8 As System.Windows.Forms.TextBox
End Class
End Namespace
