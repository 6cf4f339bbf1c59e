Partial Class xfrm_Teclas
    Inherits eBookGeneralRibbonForm

    Friend WithEvents lbl_Letra21 As DevExpress.XtraEditors.SimpleButton

    Friend WithEvents lbl_letra5 As System.Windows.Forms.LinkLabel

    Friend WithEvents lbl_letra4 As DevExpress.XtraEditors.SimpleButton

    Friend WithEvents lbl_letra1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_letra9 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lbl_letra8 As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_letra12 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lbl_letra10 As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_letra17 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lbl_letra11 As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_letra16 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lbl_letra6 As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_letra20 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lbl_letra2 As System.Windows.Forms.LinkLabel
    Friend WithEvents lyt_letra1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lyt_letra2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lyt_letra2_1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyt_letra3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lyt_letra2_2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyt_letra4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ico_Mayuscula As DevExpress.Utils.ImageCollection
    Friend WithEvents lyt_tecla As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents pnl_Mayuscula As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lbl_Patch As System.Windows.Forms.LinkLabel
    Friend WithEvents pic_Verde As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents pnl_Verde As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pic_Rojo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lbl_Password As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_UserName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbl_Usuario As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lbl_AutenticadorRed As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_Registrados As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbl_Bases As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lbl_Datico As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_TxtMac As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbl_AutenticadorBD As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbl_AutenticadorOracle As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lbl_TxtMascara As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbl_Licencia As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_Ayuda As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_Citricos As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbl_CitricosA As DevExpress.XtraEditors.SimpleButton
End Class
