' Used by CTRL_BookCapture.HotKey, whose Alt shortcuts click them: the toolbar's
' attachments, signals, details, query, schedule and audit buttons. A button's ItemClick is handled by whoever holds the toolbar.
Partial Public Class XtraMinetraToolBar

    Public ReadOnly BarButtonAdjuntosToolStrip As New DevExpress.XtraBars.BarLargeButtonItem With {.Name = "BarButtonAdjuntosToolStrip"}
    Public ReadOnly BarButtonSeñalesToolStrip As New DevExpress.XtraBars.BarLargeButtonItem With {.Name = "BarButtonSeñalesToolStrip"}
    Public ReadOnly BarButtonDetallesToolStrip As New DevExpress.XtraBars.BarLargeButtonItem With {.Name = "BarButtonDetallesToolStrip"}
    Public ReadOnly BarButtonConsultaToolStrip As New DevExpress.XtraBars.BarLargeButtonItem With {.Name = "BarButtonConsultaToolStrip"}
    Public ReadOnly BarButtonEnPautaToolStrip As New DevExpress.XtraBars.BarLargeButtonItem With {.Name = "BarButtonEnPautaToolStrip"}
    Public ReadOnly BarButtonAuditoriaToolStrip As New DevExpress.XtraBars.BarLargeButtonItem With {.Name = "BarButtonAuditoriaToolStrip"}

End Class
