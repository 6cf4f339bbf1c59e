Namespace eBOOK.DataLayer
    ''' <summary>
    ''' A data-layer object that saves itself as a new row or over its existing row.
    ''' </summary>
    Public Interface IMINETRA_DATA
        Function Insert() As Integer
        Function Update() As Integer
    End Interface
End Namespace
