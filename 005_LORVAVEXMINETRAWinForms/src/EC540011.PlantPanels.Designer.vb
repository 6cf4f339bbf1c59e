Partial Class EC540011
    Inherits LORVAVEX.MINETRA.WinForms.frm_eBook_Grl2

    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents btnCancelarCambios As System.Windows.Forms.Button
    Friend WithEvents btnActualziarEstatusPlanta As System.Windows.Forms.Button
    Friend WithEvents GroupBox39 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents cmbEstatusPlanta As System.Windows.Forms.ComboBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents cmbGeneroPlanta As System.Windows.Forms.ComboBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents cmbTipoPlanta As System.Windows.Forms.ComboBox
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox40 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvFuentesAlimentacion As System.Windows.Forms.DataGridView
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox41 As System.Windows.Forms.GroupBox
    Friend WithEvents BookFieldsXtraUserControl1 As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents BookFieldsXtraUserControl2 As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents lba As System.Windows.Forms.Label
    Friend WithEvents lbb As System.Windows.Forms.Label
    Friend WithEvents DsListadoFuentesAlimentacion As System.Data.DataSet
    Friend WithEvents DtListadoFuentesAlimentacion As System.Data.DataTable
    Friend WithEvents DcId_Espe_Fuente As System.Data.DataColumn
    Friend WithEvents DcEspecialidadFuente As System.Data.DataColumn
    Friend WithEvents dgcNombreFuente1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIconoFuente1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents dgcIdEspeFuente1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvAlimentadoresPlanta As System.Windows.Forms.DataGridView
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents lbDes As System.Windows.Forms.Label
    Friend WithEvents lbDi As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox

End Class
