Partial Class xfrm_Teclas
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    Friend WithEvents BcancelarL5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LmsgL5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tlTecla50 As System.Windows.Forms.LinkLabel
    Friend WithEvents lbltecla50 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tlTecla00 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lbltecla00 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tlTecla05 As System.Windows.Forms.LinkLabel
    Friend WithEvents lbltecla05 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tlTecla40 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlTecla65 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlTecla70 As System.Windows.Forms.LinkLabel
    Friend WithEvents tlTecla10 As System.Windows.Forms.LinkLabel
    Friend WithEvents tlTecla57 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlTecla97 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlTecla41 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel17 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lbltecla25 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbltecla55 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbltecla71 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbltecla61 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbltecla36 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbltecla46 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbltecla16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbltecla06 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tlTecla52 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlTecla66 As System.Windows.Forms.LinkLabel
    Friend WithEvents tlTecla60 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlTecla31 As System.Windows.Forms.LinkLabel
    Friend WithEvents tlTecla63 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlTecla32 As System.Windows.Forms.LinkLabel
    Friend WithEvents tlTecla03 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlTecla22 As System.Windows.Forms.LinkLabel
    Friend WithEvents tlTecla37 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlTecla53 As System.Windows.Forms.LinkLabel
    Friend WithEvents tlTecla38 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlTecla43 As System.Windows.Forms.LinkLabel
    Friend WithEvents tlTecla23 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlTecla20 As System.Windows.Forms.LinkLabel
End Class
