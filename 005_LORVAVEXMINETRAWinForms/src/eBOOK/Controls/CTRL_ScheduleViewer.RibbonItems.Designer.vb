Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Design
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Drawing
Imports DevExpress.XtraScheduler.UI
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.TextEditController
Imports DevExpress.XtraBars
Imports DevExpress.Utils.Gesture
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraScheduler.Native
Imports MinetraLogic
Imports DevExpress.XtraBars.Ribbon
Namespace eBOOK.Controls

Partial Public Class CTRL_ScheduleViewer
    Inherits DevExpress.XtraEditors.XtraUserControl

        Friend WithEvents SwitchTimeScalesCaptionItem As DevExpress.XtraScheduler.UI.SwitchTimeScalesCaptionItem
        Friend WithEvents SwitchCompressWeekendItem As DevExpress.XtraScheduler.UI.SwitchCompressWeekendItem
        Friend WithEvents SwitchShowWorkTimeOnlyItem As DevExpress.XtraScheduler.UI.SwitchShowWorkTimeOnlyItem
        Friend WithEvents SwitchCellsAutoHeightItem As DevExpress.XtraScheduler.UI.SwitchCellsAutoHeightItem
        Friend WithEvents ChangeSnapToCellsUIItem As DevExpress.XtraScheduler.UI.ChangeSnapToCellsUIItem
        Friend WithEvents EditAppointmentQueryItem As DevExpress.XtraScheduler.UI.EditAppointmentQueryItem
        Friend WithEvents EditOccurrenceUICommandItem As DevExpress.XtraScheduler.UI.EditOccurrenceUICommandItem
        Friend WithEvents EditSeriesUICommandItem As DevExpress.XtraScheduler.UI.EditSeriesUICommandItem
        Friend WithEvents DeleteAppointmentsItem As DevExpress.XtraScheduler.UI.DeleteAppointmentsItem
        Friend WithEvents DeleteOccurrenceItem As DevExpress.XtraScheduler.UI.DeleteOccurrenceItem
        Friend WithEvents DeleteSeriesItem As DevExpress.XtraScheduler.UI.DeleteSeriesItem
        Friend WithEvents SplitAppointmentItem As DevExpress.XtraScheduler.UI.SplitAppointmentItem
        Friend WithEvents ChangeAppointmentStatusItem As DevExpress.XtraScheduler.UI.ChangeAppointmentStatusItem
        Friend WithEvents ChangeAppointmentLabelItem As DevExpress.XtraScheduler.UI.ChangeAppointmentLabelItem
        Friend WithEvents ToggleRecurrenceItem As DevExpress.XtraScheduler.UI.ToggleRecurrenceItem
        Friend WithEvents ChangeAppointmentReminderItem As DevExpress.XtraScheduler.UI.ChangeAppointmentReminderItem
        Friend WithEvents RepositoryItemDuration As DevExpress.XtraScheduler.UI.RepositoryItemDuration
        Friend WithEvents CalendarToolsRibbonPageCategory As DevExpress.XtraScheduler.UI.CalendarToolsRibbonPageCategory
        Friend WithEvents AppointmentRibbonPage As DevExpress.XtraScheduler.UI.AppointmentRibbonPage
        Friend WithEvents ActionsRibbonPageGroup As DevExpress.XtraScheduler.UI.ActionsRibbonPageGroup
        Friend WithEvents OptionsRibbonPageGroup As DevExpress.XtraScheduler.UI.OptionsRibbonPageGroup
        Friend WithEvents FileRibbonPage As DevExpress.XtraScheduler.UI.FileRibbonPage
        Friend WithEvents CommonRibbonPageGroup As DevExpress.XtraScheduler.UI.CommonRibbonPageGroup
        Friend WithEvents PrintRibbonPageGroup As DevExpress.XtraScheduler.UI.PrintRibbonPageGroup
        Friend WithEvents HomeRibbonPage As DevExpress.XtraScheduler.UI.HomeRibbonPage
        Friend WithEvents NavigatorRibbonPageGroup As DevExpress.XtraScheduler.UI.NavigatorRibbonPageGroup
        Friend WithEvents GroupByRibbonPageGroup As DevExpress.XtraScheduler.UI.GroupByRibbonPageGroup
        Friend WithEvents ViewRibbonPage As DevExpress.XtraScheduler.UI.ViewRibbonPage
        Friend WithEvents ActiveViewRibbonPageGroup As DevExpress.XtraScheduler.UI.ActiveViewRibbonPageGroup
        Friend WithEvents TimeScaleRibbonPageGroup As DevExpress.XtraScheduler.UI.TimeScaleRibbonPageGroup
        Friend WithEvents LayoutRibbonPageGroup As DevExpress.XtraScheduler.UI.LayoutRibbonPageGroup
        Friend WithEvents SchedulerBarController As DevExpress.XtraScheduler.UI.SchedulerBarController
        Friend WithEvents btn_Refresh As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents btn_Print As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents btn_ActivityEdit As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Friend WithEvents RefreshTimer As System.Windows.Forms.Timer
End Class
End Namespace
