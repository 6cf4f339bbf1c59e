Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Columns, statements and messages of the tree-structure fields book (CLS_BookTreeStructFields).
    ''' The columns follow that book's template (CLS_BookTreeStructField: ParFieldId, FieldName,
    ''' FieldDescription, ParFieldCode) and the record key of the internal books (NUM_DOC). A cleared
    ''' field is detached by negating its configuration id, and a record with a key of 0 or less is
    ''' deleted; both inferred from the names SQLUPDATETABLESIMPLECOND and SQLISDELETEOPT.
    ''' </summary>
    Friend NotInheritable Class Ctes
        Public Const ID As String = "NUM_DOC"
        Public Const TREECFGID As String = "ParFieldId"
        Public Const FIELDNAME As String = "FieldName"
        Public Const FIELDDESC As String = "FieldDescription"
        Public Const FIELDORDER As String = "ParFieldCode"

        Public Const STRAND As String = " AND "
        Public Const SQLFIELDINT As String = "{0} = {1}"
        Public Const SQLFIELDSTR As String = "{0} = '{1}'"
        Public Const SQLISDELETEOPT As String = "{0} > 0"
        Public Const SQLSELECTFROMTABLECONDITION As String = "SELECT * FROM {0} WHERE {1} = {2}"
        Public Const SQLSELECTFROMTABLEWHERECONDITION As String = "SELECT * FROM {0} WHERE {1} ORDER BY {2}"
        Public Const SQLUPDATETABLESIMPLECOND As String = "UPDATE {0} SET {1} = -{1} WHERE {1} = {2}"

        Public Const MSGGETENTRY As String = "Error al obtener el campo de la estructura de árbol: {0}"
        Public Const MSGFINDNULLROW As String = "No hay registro del que obtener el campo."
        Public Const MSGSAVEENTRY As String = "Error al guardar el campo de la estructura de árbol: {0}"
        Public Const MSGUPDATEENTRY As String = "Error al actualizar el campo de la estructura de árbol: {0}"
        Public Const MSGNOTABLEFOUND As String = "No se encontró la tabla del libro {0}."
        Public Const MSGCRITERIANULL As String = "No hay criterios de búsqueda."
        Public Const MSGFINDBY As String = "Error al buscar los campos de la estructura de árbol: {0}"
        Public Const MSGDELETEENTRY As String = "Error al borrar los campos de la estructura de árbol: {0}"
    End Class
End Namespace
