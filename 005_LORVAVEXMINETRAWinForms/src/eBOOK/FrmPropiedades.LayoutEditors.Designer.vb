Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors

Namespace eBook
	Partial Public Class FrmPropiedades
        Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

        Friend WithEvents txtEdit1 As DevExpress.XtraEditors.TextEdit

        Friend WithEvents txtEdit2 As DevExpress.XtraEditors.TextEdit

        Friend WithEvents cboEdit1 As DevExpress.XtraEditors.ComboBoxEdit

        Friend WithEvents cboEdit2 As DevExpress.XtraEditors.ComboBoxEdit

        Friend WithEvents txtEdit3 As DevExpress.XtraEditors.TextEdit

        Friend WithEvents spnEdit1 As DevExpress.XtraEditors.SpinEdit

        Friend WithEvents cboEdit3 As DevExpress.XtraEditors.ComboBoxEdit

        Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem

        Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem

        Friend WithEvents btnEdit1 As DevExpress.XtraEditors.ButtonEdit

        Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem

        Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem

        Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem

        Friend WithEvents btnEdit2 As DevExpress.XtraEditors.ButtonEdit

        Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem

        Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl

        Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup

        Friend WithEvents txtEdit4 As DevExpress.XtraEditors.TextEdit

        Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem

        Friend WithEvents cboEdit4 As DevExpress.XtraEditors.ComboBoxEdit

        Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem

        Friend WithEvents cboEdit5 As DevExpress.XtraEditors.ComboBoxEdit

        Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem

        Friend WithEvents spnEdit2 As DevExpress.XtraEditors.SpinEdit

        Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem

        Friend WithEvents spnEdit3 As DevExpress.XtraEditors.SpinEdit

        Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
#End Region

	End Class

End Namespace
