Imports LORVAVEX.MINETRA.CoreFoundation.CRM.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects

Namespace CRM.BusinessLayer

    ''' <summary>
    ''' Help tables (key, then the text shown) of the CRM catalogues that the client forms
    ''' (xCRC150011, xCRC150410) bind to their look-ups; each passes on to CLS_CatalogHelpDAL.
    ''' </summary>
    Partial Public Class CLS_CoreBusiness_BAL
        Public Shared Function GetSimpleHelpTable() As DataTable
            Return CLS_CatalogHelpDAL.GetSimpleHelpTable(BookName, CLS_CoreBusiness_Info.Field_CoreBusiness)
        End Function
    End Class

    Partial Public Class CLS_MarketSegmentBAL
        Public Shared Function GetSimpleHelpTable() As DataTable
            Return CLS_CatalogHelpDAL.GetSimpleHelpTable(BookName, CLS_MarketSegmentInfo.FieldName.Name)
        End Function
    End Class

    Partial Public Class CLS_StatusBAL
        Public Shared Function GetSimpleHelpTable() As DataTable
            Return CLS_CatalogHelpDAL.GetSimpleHelpTable(BookName, CLS_StatusInfo.FieldName.Name)
        End Function
    End Class

End Namespace
