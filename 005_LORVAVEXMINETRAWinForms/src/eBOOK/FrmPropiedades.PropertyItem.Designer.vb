Imports MinetraLogic.MainModule
Imports MinetraLogic.Propiedades
Imports MinetraLogic.PropiedadesColeccion

Imports MinetraLogic
Imports DevExpress.XtraEditors.Controls
Imports MinetraLogic.AccessManager
Imports MinetraCore

Imports DevExpress.XtraEditors

Namespace eBook

Partial Public Class FrmPropiedades
    Inherits System.Windows.Forms.Form

#Region "PropertyItem"
    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind to these controls. Assigning a
    ''' different instance to one of these fields moves those handlers onto the new control, so
    ''' replace a control through its field.
    ''' </summary>
    Friend WithEvents cboUbicacionContable As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lciUbicacionContable As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' This holds a number, unlike txtValor, which is a plain text field.
    ''' </summary>
    Friend WithEvents spinQuinquenios As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents lciQuinquenios As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtApartados As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lciApartados As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cboSistemaPresupuestal As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lciSistemaPresupuestal As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cboInstancia As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lciInstancia As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtFuente As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lciFuente As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciSituacion As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtFolios As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lciFolios As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtDescripcionMovimiento As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents lciDescripcionMovimiento As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Each editor is placed by its matching lci item inside this layout control, not by its own
    ''' Location or Size.
    ''' </summary>
    Friend WithEvents lcPropiedades As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtValor As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lcgPropiedades As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents cboConcepto As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lciConcepto As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' This is a ButtonEdit rather than a DateEdit, so it holds text and any date must be converted
    ''' wherever it is read.
    ''' </summary>
    Friend WithEvents txtFechaAdquisicion As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents lciFechaAdquisicion As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciSeccion As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cboSeccion As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtFechaBaja As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents lciFechaBaja As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtReferencia As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtObservacion As DevExpress.XtraEditors.TextEdit

#End Region

End Class
End Namespace
