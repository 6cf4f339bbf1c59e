Namespace CRM.DataLayer
    ''' <summary>
    ''' The record-id column that the CRM books share (CLS_GeneralConfigInfo.Field_Id names it for the
    ''' general configuration); the hotel and relation DALs read and filter rows by it.
    ''' </summary>
    Public Module RecordFields
        Public Const C_RECORDS_ID As String = CRM.EntityObjects.CLS_GeneralConfigInfo.Field_Id
    End Module
End Namespace
