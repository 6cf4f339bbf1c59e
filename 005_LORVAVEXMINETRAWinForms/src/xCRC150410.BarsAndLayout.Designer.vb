Partial Class xCRC150410
    Inherits MinetraGeneralXtraForm

#Region " Campos generados por el Diseñador de componentes "
    Friend WithEvents dcc As DevExpress.XtraBars.BarManager
    Friend WithEvents dcd As DevExpress.XtraBars.Bar
    Friend WithEvents dce As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents dcf As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents dcg As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents dch As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents dci As DevExpress.XtraBars.Bar
    Friend WithEvents i As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents j As DevExpress.XtraBars.BarDockControl
    Friend WithEvents k As DevExpress.XtraBars.BarDockControl
    Friend WithEvents l As DevExpress.XtraBars.BarDockControl
    Friend WithEvents m As DevExpress.XtraBars.BarDockControl
    Public WithEvents GeneralDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents n As DevExpress.Utils.ImageCollection
    Friend WithEvents o As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents p As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents q As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents r As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents s As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents t As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents u As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents v As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents w As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents x As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents y As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents z As DevExpress.XtraEditors.TextEdit
    Friend WithEvents A As DevExpress.XtraEditors.TextEdit
    Friend WithEvents B As DevExpress.XtraEditors.TextEdit
    Friend WithEvents C As DevExpress.XtraEditors.TextEdit
    Friend WithEvents D As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents E As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents F As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents G As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents H As DevExpress.XtraLayout.LayoutControlItem
#End Region

End Class
