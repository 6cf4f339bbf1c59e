Imports DevExpress.XtraScheduler

Namespace eBOOK.Forms
Partial Public Class xEBD620010
    Inherits eBookGeneralRibbonForm


#Region "Helpers"

    ''' <summary>
    ''' Class to enapsulate the config of a scheduler View
    ''' </summary>
    Partial Public Class SchedulerViewConfig
        Public Property OptionsView As SchedulerOptionsView
        Public Property Views As SchedulerViewRepository
    End Class


#End Region


End Class
End Namespace
