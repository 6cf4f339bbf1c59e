' Event data pairing a DevExpress pivot grid field with a grid object.
Imports DevExpress.XtraPivotGrid
Namespace eBook.EventArgsObjects
    Public Class CLS_SelectedHeaderChangedEventArgs
        Inherits EventArgs
        Public Property Field As PivotGridField
        ''' <summary>
        ''' Typed as Object, so handlers must cast it to use it.
        ''' </summary>
        Public Property ColumnGrid As Object
    End Class
End Namespace
