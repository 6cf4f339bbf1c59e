Imports DevExpress.XtraEditors

Namespace eBook.Forms
Partial Class xEBC580012
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    Friend WithEvents splitContainer As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Рег_номерButtonEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Към_дата_недействителenCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents К_дейст_коментарButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Към_дата_последна_версияCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Към_ред_последно_ревCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Към_дата_първи_ревCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btn_ok As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Към_първ_прет_ред_116CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Към_ред_последно_промянаCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Към_ред_ruk_katedra_116ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Към_секретар_катедра_116ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Към_Директор_издателствоComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Към_Консултант_издателствоTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents bookLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents bookLayoutControlGroupCons As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Към_дата_недействителenLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Към_коментар_недейстLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Възлагане_към_дата_последна_версияLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Към_ред_последно_ревLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Към_дата_първи_ревLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Към_първ_прет_ред_116LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Към_ред_последно_промянаLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Към_първ_прет_ред_116LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Към_ред_coord_вед_рукLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Към_ред_Ръководител_катедра_116LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Към_ред_секретар_катедра_116ButtonLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Към_Директор_издателствоComboBoxEditLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Към_Консултант_издателствоTextEditLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SubsetConfigXtraUserControl1 As SubsetConfigXtraUserControl
    Friend WithEvents ImageCollectionMALL As DevExpress.Utils.ImageCollection
End Class
End Namespace
