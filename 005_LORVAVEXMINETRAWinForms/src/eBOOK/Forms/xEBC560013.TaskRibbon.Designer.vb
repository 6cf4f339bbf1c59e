Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository

Namespace eBOOK.Forms
Partial Public Class xEBC560013
    Inherits eBookGeneralRibbonForm

#Region "Controles y componentes"

    Friend WithEvents BarDockControlTop As BarDockControl
    Friend WithEvents BarDockControlBottom As BarDockControl
    Friend WithEvents BarDockControlLeft As BarDockControl
    Friend WithEvents BarDockControlRight As BarDockControl
    Public WithEvents GeneralBarManager As BarManager
    Friend WithEvents RepositoryItemProgressBar2 As RepositoryItemProgressBar
    Friend WithEvents TopStatusBar As Bar
    Friend WithEvents ActionNew As BarButtonItem
    Friend WithEvents ActionEdit As BarLargeButtonItem
    Friend WithEvents RepositoryItemCheckEdit1 As RepositoryItemCheckEdit
    Public WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents ActionDelete As BarButtonItem
    Friend WithEvents Page1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents TaskList As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SubTaskList As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents StatusTaskGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents TaskBlind As BarButtonItem
    Friend WithEvents TaskMove As BarButtonItem
    Friend WithEvents TaskMoveAll As BarButtonItem
    Friend WithEvents TaskDiscount As BarButtonItem
    Friend WithEvents TaskRemoveAll As BarButtonItem
    Friend WithEvents ActivationCode As BarButtonItem
    Friend WithEvents ColorTask As BarButtonItem
    Friend WithEvents OrderTaskGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents OrderPartNumber As BarButtonItem
    Friend WithEvents OrderPriority As BarButtonItem
    Friend WithEvents ProgresUpdateTime As BarButtonItem
    Friend WithEvents GermanAssignTask As BarButtonItem
    Friend WithEvents GermanMoveTask As BarButtonItem
    Friend WithEvents GermanMoveAllTask As BarButtonItem
    Friend WithEvents GermanRemoveTask As BarButtonItem
    Friend WithEvents GermanRemoveAllTask As BarButtonItem
#End Region

End Class
End Namespace
