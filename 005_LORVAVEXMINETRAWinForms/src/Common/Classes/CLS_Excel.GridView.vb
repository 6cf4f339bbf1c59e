' The export that 007's LicenseMainForm calls with its grid's view: the grid that holds the view
' is exported as ExportAndOpenExcelFile(GridControl) does.
Namespace Common.Classes

    Partial Public Class CLS_Excel

        Public Shared Function ExportAndOpenExcelFile(ByVal View As DevExpress.XtraGrid.Views.Grid.GridView) As String
            Return ExportAndOpenExcelFile(View.GridControl)
        End Function

    End Class

End Namespace
