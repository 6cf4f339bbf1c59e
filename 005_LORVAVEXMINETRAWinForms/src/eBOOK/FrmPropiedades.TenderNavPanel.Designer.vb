Namespace eBook
Partial Public Class FrmPropiedades
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these fields; assigning a new instance to a field
    ''' moves its handlers from the old object to the new one.
    ''' </summary>
    Friend WithEvents NbgPrd As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NbgConfContact As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NbcPrd As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NbcConfContact As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NbcWd As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NavBarC As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents NbgConcurso As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NbcPg As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NbcAt As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NbcPtPU As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NbcConcurso As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NbgWd As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NbgPg As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NbgAt As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NbcGeneral As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NbgPtPU As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents PnlConcurso As System.Windows.Forms.Panel
    Friend WithEvents CboTipoProcConc As System.Windows.Forms.ComboBox
    Friend WithEvents lblTipoProc As System.Windows.Forms.Label
    Friend WithEvents CboTipoRef As System.Windows.Forms.ComboBox
    Friend WithEvents lblIdRef As System.Windows.Forms.Label
    Friend WithEvents txtIdRefConc As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A plain TextBox, so the validity date is held as unparsed text and the control enforces no
    ''' date format.
    ''' </summary>
    Friend WithEvents TxtFecVigPresRef As System.Windows.Forms.TextBox
    Friend WithEvents lblFecVig As System.Windows.Forms.Label
    Friend WithEvents LblDesRef As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite the Txt prefix this is a ComboBox, so callers read its Text or SelectedItem rather
    ''' than treating it as a TextBox.
    ''' </summary>
    Friend WithEvents TxtDesRef As System.Windows.Forms.ComboBox
    Friend WithEvents LblConidGen As System.Windows.Forms.Label
    ''' <summary>
    ''' Also a ComboBoxEdit despite the Txt prefix; its value comes through EditValue or Text.
    ''' </summary>
    Friend WithEvents TxtConIdGen As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboIdSistema As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents CboCkListVerificacion As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblIdentForRef As System.Windows.Forms.Label
    Friend WithEvents CboIdentFor As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControl7 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents TxtDesc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayWordConc As DevExpress.XtraLayout.LayoutControlGroup
    ''' <summary>
    ''' A LayoutControlItem, not a Label, so its caption belongs to the layout item.
    ''' </summary>
    Friend WithEvents LblDsMemo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CboNumMemo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LblOpcAdj As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cboOpcAdj As DevExpress.XtraEditors.ComboBoxEdit
End Class
End Namespace
