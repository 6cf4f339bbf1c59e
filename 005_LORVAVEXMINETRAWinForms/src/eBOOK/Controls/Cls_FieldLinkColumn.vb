' A DataGridView link column that keeps the template field it was built for.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Namespace eBook.Controls
Public Class CLS_FieldLinkColumn
    Inherits DataGridViewLinkColumn

    Sub New(pField As CLS_Template_Fields)
        Field = pField
    End Sub

    ''' <summary>
    ''' Set by the constructor, but can be replaced later.
    ''' </summary>
    Property Field As CLS_Template_Fields

End Class
End Namespace
