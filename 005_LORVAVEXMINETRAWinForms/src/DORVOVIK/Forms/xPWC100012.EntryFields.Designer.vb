Namespace DORVOVIK.Forms
Partial Class xPWC100012
    Inherits eBookGeneralRibbonForm

    Friend WithEvents lbl_Nombre As Label
    Friend WithEvents cbo_Almacen As ComboBox
    Friend WithEvents prilaza_cond_entidad As CheckBox
    Friend WithEvents prilaza_cond_bases_no As CheckBox
    Friend WithEvents Label12 As Label
    Friend WithEvents cbo_tipo As ComboBox
    Friend WithEvents prilaza_cond_bases_si As CheckBox
    Friend WithEvents lbl_codigo_pincipal As Label
    Friend WithEvents prilaza_opcion_riesgos_no As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents lbl_tipomoneda As Label
    Friend WithEvents cbo_moneda_ingreso As ComboBox
    Friend WithEvents prilaza_opcion_riesgos_si As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents cbo_tipo_visita As ComboBox
    Friend WithEvents cbo_estado As ComboBox
    Friend WithEvents prilaza_opcion_visita_no As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents etq_item As Label
    Friend WithEvents prilaza_opcion_visita_si As CheckBox
    Friend WithEvents cbo_tipo_ingreso As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents ti_grupo_ingreso As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup14 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents images As DevExpress.Utils.ImageCollection
    Friend WithEvents bbi_ingreso_nuevo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbi_grabar_ingreso As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbi_editar_ingreso As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ti_grupo_ingreso_comercial As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbi_eliminar_ingreso As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents txt_referencia As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dxe_proveedor As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Label6404 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents pnl_proveedor As Panel
    Friend WithEvents txt_fecha_ingreso_desde As TextBox
    Friend WithEvents Label1414 As Label
End Class
End Namespace
