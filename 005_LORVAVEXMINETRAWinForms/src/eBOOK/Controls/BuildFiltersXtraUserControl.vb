' BuildFiltersXtraUserControl: the filters page of the report wizard xEBR120011,
' a scrollable panel holding one BuildFilterXtraUserControl row per filter.
Namespace eBook.Controls
    Public Class BuildFiltersXtraUserControl
        Inherits DevExpress.XtraEditors.XtraUserControl

        Friend WithEvents FilterContainerXtraScrollableControl As DevExpress.XtraEditors.XtraScrollableControl

        Public Sub New()
            FilterContainerXtraScrollableControl = New DevExpress.XtraEditors.XtraScrollableControl()
            FilterContainerXtraScrollableControl.Dock = System.Windows.Forms.DockStyle.Fill
            FilterContainerXtraScrollableControl.Name = "FilterContainerXtraScrollableControl"
            Me.Controls.Add(FilterContainerXtraScrollableControl)
        End Sub
    End Class
End Namespace
