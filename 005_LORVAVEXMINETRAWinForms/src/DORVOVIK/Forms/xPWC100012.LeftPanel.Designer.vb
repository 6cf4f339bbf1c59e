Namespace DORVOVIK.Forms
Partial Class xPWC100012
    Inherits eBookGeneralRibbonForm

    Friend WithEvents pLeft As System.Windows.Forms.Panel
    Friend WithEvents gbMensage As System.Windows.Forms.GroupBox
    Friend WithEvents lnkGenEstQuali As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkFinalizar As System.Windows.Forms.LinkLabel
    Friend WithEvents cmbMensajes As System.Windows.Forms.ComboBox
    Friend WithEvents prilazaEmitir As CheckBox
    Friend WithEvents lblID As Label
    Friend WithEvents txtCODIGO As TextBox
    Friend WithEvents txtNOMBRE As TextBox
    Friend WithEvents lblCODIGO As Label
    Friend WithEvents txtUNIDAD As TextBox
    Friend WithEvents lblNOMBRE As Label
    Friend WithEvents txtCANTIDAD As TextBox
    Friend WithEvents cmwrdREF_CODIGO As ComboBox
    Friend WithEvents lblUNIDAD As Label
    Friend WithEvents lblCANTIDAD As Label
    Friend WithEvents lblREF_COD As Label
    Friend WithEvents lblLugar As Label
    Friend WithEvents txtBuscarCODIGO As TextBox
    Friend WithEvents txtGLOSA As TextBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents btnAgregarImagenes As Button
    Friend WithEvents btnBuscar As Button
    Friend WithEvents btnCopiar As Button
    Friend WithEvents btnEnviar As Button
    Friend WithEvents btnEditarImagen As Button
    Friend WithEvents btnSalvarImagen As Button
    Friend WithEvents btnModificarImagen As Button
    Friend WithEvents btnOrdenarItem As Button
    Friend WithEvents btnModificar As Button
    Friend WithEvents btnDescarte As Button
    Friend WithEvents btnEliminar As Button
    Friend WithEvents btnGrabar As Button
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents prilazaActivo As CheckBox
    Friend WithEvents lblCiudadP As Label
    Friend WithEvents lblBuscar As Label
    Friend WithEvents Label2 As Label
End Class
End Namespace
