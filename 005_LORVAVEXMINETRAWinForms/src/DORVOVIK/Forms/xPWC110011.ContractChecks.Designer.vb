Namespace DORVOVIK.Forms
Partial Class xPWC110011
    Inherits eBookGeneralRibbonForm

    Friend WithEvents prilazaCaratula As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaSemestre As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaEstado As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaNumero As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaReferencia As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaTipoNorma As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaTipoPrograma As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaTipoRelacion As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaTipoTrabajo As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaTema As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaPeriodoEjecucion As System.Windows.Forms.CheckBox
    Friend WithEvents tPersonalizada As System.Windows.Forms.TabPage
    Friend WithEvents prilazaEstadoRadicacion As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaDiscrimina As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaArea As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaClasificador As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaContratante As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaDefinicionTarea As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaEstadoGeneral As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaFases As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaFechas As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaNorma As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaResponsable As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaAdmisibilidad As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaRevisionActa As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaObservaciones As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaValor As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaPlazo As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaInterventor As System.Windows.Forms.CheckBox
    Friend WithEvents prilazaSupervisor As System.Windows.Forms.CheckBox
    Friend WithEvents tGeneral As System.Windows.Forms.TabPage

End Class
End Namespace
