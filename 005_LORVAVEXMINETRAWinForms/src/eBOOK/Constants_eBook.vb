Namespace AppConstants
''' <summary>
''' Names the eBook report forms share (used by xEBR150010's data load). The values
''' are those that the report viewer xEBR130010 writes out in the same load: the DataSet is named
''' "Reporte", and a question's FilterName less "@Param" is the report parameter's name.
''' </summary>
Public Module Constants_eBook
    Public Const StoredProcedureDataSet As String = "Reporte"
    Public Const DBLookUpEdit_Prefix As String = "@Param"
End Module
End Namespace
