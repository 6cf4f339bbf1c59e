Namespace eBook
    Partial Public Class FrmPropiedades
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' WithEvents lets methods bind to these fields with Handles clauses. Assigning a new
        ''' instance to a field moves those handlers from the old object to the new one, and
        ''' assigning Nothing removes them.
        ''' </summary>
        Friend WithEvents Label4 As Label
        Friend WithEvents lblChanOficForm As Label
        Friend WithEvents lblChanHabOF As Label
        Friend WithEvents lblColaJuri1 As Label
        Friend WithEvents lblColaJuri2 As Label
        ''' <summary>
        ''' Despite its name, Label40Peis is declared as a Panel, not a Label, so any code that
        ''' reaches it can use only Panel members.
        ''' </summary>
        Friend WithEvents Label40Peis As Panel
        Friend WithEvents cmbMotEstatPosterEventos As ComboBox
        Friend WithEvents txtHabEstatEvenPos As TextBox
        Friend WithEvents txtNivelAProcEvePl As TextBox
        Friend WithEvents pnlEventosPl As Panel
        Friend WithEvents cmbArmaForm2 As ComboBox
        Friend WithEvents txtNoActEvePl As TextBox
        Friend WithEvents txtNivelAProcEvePos As TextBox
        Friend WithEvents cmbColaJuriForm2 As ComboBox
        Friend WithEvents lblArmaForm2 As Label
        Friend WithEvents lblMotEstatPosterEventos As Label
        Friend WithEvents cmbChanOficForm As ComboBox
        Friend WithEvents lblNivelAProcEvePl As Label
        Friend WithEvents nbcConsEventosPl As DevExpress.XtraNavBar.NavBarControl
        Friend WithEvents nbgConsEventosPl As DevExpress.XtraNavBar.NavBarGroup
        Friend WithEvents con01 As DevExpress.XtraNavBar.NavBarGroupControlContainer
        Friend WithEvents con02 As DevExpress.XtraNavBar.NavBarGroupControlContainer
        Friend WithEvents con06 As DevExpress.XtraNavBar.NavBarGroupControlContainer
        Friend WithEvents con07 As DevExpress.XtraNavBar.NavBarGroupControlContainer
        Friend WithEvents con08 As DevExpress.XtraNavBar.NavBarGroupControlContainer
        Friend WithEvents nbgUtilSimultaneasEvePl As DevExpress.XtraNavBar.NavBarGroup
        Friend WithEvents gcgRecomEventosPl As DevExpress.XtraNavBar.NavBarGroup
        Friend WithEvents gcgEquiComEquiControlEveP As DevExpress.XtraNavBar.NavBarGroup
        Friend WithEvents nbgPerEmpleadosEventosPl As DevExpress.XtraNavBar.NavBarGroup
        Friend WithEvents nbcUtilSimultaneasEvePl As DevExpress.XtraNavBar.NavBarControl
        ''' <summary>
        ''' con03, con04 and con10 are NavBarGroup instances, not NavBarGroupControlContainer like
        ''' con01, con02 and the other conNN fields. They are groups, not content areas, so controls
        ''' cannot be placed in them directly.
        ''' </summary>
        Friend WithEvents con03 As DevExpress.XtraNavBar.NavBarGroup
        Friend WithEvents Con05 As DevExpress.XtraNavBar.NavBarGroupControlContainer
        Friend WithEvents con09 As DevExpress.XtraNavBar.NavBarGroupControlContainer
        Friend WithEvents con04 As DevExpress.XtraNavBar.NavBarGroup
        Friend WithEvents con10 As DevExpress.XtraNavBar.NavBarGroup
        Friend WithEvents nbgRecomEventosPl As DevExpress.XtraNavBar.NavBarGroup
        Friend WithEvents ncgUtilSimultaneasEvePl As DevExpress.XtraNavBar.NavBarGroupControlContainer
        Friend WithEvents ncgPerEmpleadosEventosPl As DevExpress.XtraNavBar.NavBarGroupControlContainer
        Friend WithEvents nbcPerEmpleadosEventosPl As DevExpress.XtraNavBar.NavBarControl
        Friend WithEvents nbgEquiControlEvePl As DevExpress.XtraNavBar.NavBarGroup
        Friend WithEvents nbgEventosPlGeneral As DevExpress.XtraNavBar.NavBarGroup
    End Class
End Namespace
