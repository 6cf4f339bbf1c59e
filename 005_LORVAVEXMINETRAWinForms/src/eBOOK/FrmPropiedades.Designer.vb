Namespace eBook
Partial Class FrmPropiedades
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtAutor As System.Windows.Forms.TextBox
    Friend WithEvents lblAutor As System.Windows.Forms.Label
    Friend WithEvents cbxAutores As System.Windows.Forms.ComboBox
    Friend WithEvents lblFechaElaborada As System.Windows.Forms.Label
    Friend WithEvents lblCalificacion As System.Windows.Forms.Label
    Friend WithEvents cbxCalificacion As System.Windows.Forms.ComboBox
    Friend WithEvents lblNivelAcademic As System.Windows.Forms.Label
    Friend WithEvents cbxNivel As System.Windows.Forms.ComboBox
    Friend WithEvents lblEnsenanza As System.Windows.Forms.Label
    Friend WithEvents cbxAsignatura As System.Windows.Forms.ComboBox
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents txtTitulo As System.Windows.Forms.TextBox
    Friend WithEvents toolTip As System.Windows.Forms.ToolTip

    Friend WithEvents lblEtiqueta As System.Windows.Forms.Label
    Friend WithEvents txtEtiquetas As System.Windows.Forms.TextBox
    Friend WithEvents tabBasica As System.Windows.Forms.Panel
    Friend WithEvents tabAvanzadas As System.Windows.Forms.Panel
    Friend WithEvents tabAnotaciones As System.Windows.Forms.Panel
    Friend WithEvents tabVisibilidad As System.Windows.Forms.Panel
    Friend WithEvents tabTunering As System.Windows.Forms.Panel
    Friend WithEvents tabDerecho As System.Windows.Forms.Panel
    Friend WithEvents tabInvestigacion As System.Windows.Forms.Panel
    Friend WithEvents tabAvance As System.Windows.Forms.Panel
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents cbxVersion As System.Windows.Forms.ComboBox
    Friend WithEvents lblPalabraClave As System.Windows.Forms.Label
    Friend WithEvents txtPalabraClave As System.Windows.Forms.TextBox
    Friend WithEvents linPapel0 As System.Windows.Forms.Label
    Friend WithEvents tabGeneral As System.Windows.Forms.Panel
    Friend WithEvents lblDescripFoto As System.Windows.Forms.Label
    Friend WithEvents txtDescripcionFoto As System.Windows.Forms.TextBox
    Friend WithEvents tabMultimedia As System.Windows.Forms.Panel
    Friend WithEvents cbxLenguaje As System.Windows.Forms.ComboBox
    Friend WithEvents lblDescripVideo As System.Windows.Forms.Label
    Friend WithEvents txtDescripcionVideo As System.Windows.Forms.TextBox
    Friend WithEvents lblLenguaje As System.Windows.Forms.Label
    Friend WithEvents lblDescripAudio As System.Windows.Forms.Label
    Friend WithEvents txtDescripcionAudio As System.Windows.Forms.TextBox
    Friend WithEvents cbxTipoCurriculo As System.Windows.Forms.ComboBox
    Friend WithEvents lblTipoCurriculo As System.Windows.Forms.Label
End Class
End Namespace
