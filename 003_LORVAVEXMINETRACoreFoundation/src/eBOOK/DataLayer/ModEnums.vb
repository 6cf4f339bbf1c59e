Namespace eBOOK.DataLayer
    ''' <summary>
    ''' Enumerations and constants shared by the data-layer classes of the books.
    ''' </summary>
    Public Module ModEnums

        ''' <summary>
        ''' How a CLS_FieldValues value is written into a book table.
        ''' </summary>
        Public Enum FieldType
            Texto = 0
            Numero = 1
            Clave = 2
            Fecha = 3
            SiNo = 4
        End Enum

        ''' <summary>
        ''' Section of a book that a field belongs to: header ("E") or detail ("D").
        ''' </summary>
        Public Enum eSectionType
            Encabezado = 0
            Detail = 1
        End Enum

        ''' <summary>
        ''' Date format used where a date is placed in SQL text (unambiguous for SQL Server).
        ''' </summary>
        Public Const cFormatoFecha As String = "yyyyMMdd"

        ''' <summary>
        ''' Joins two conditions of a WHERE clause.
        ''' </summary>
        Public Const ANDOperator As String = " AND "

        ''' <summary>
        ''' Appended after a built WHERE condition; the callers add their own ORDER BY after it.
        ''' </summary>
        Public Const GroupandOrderByInstruction As String = ""

        ''' <summary>
        ''' Names of the books that the data layer looks up by name.
        ''' </summary>
        Public NotInheritable Class BookName
            Public Const eRelacCuentaDepto As String = "eRelacCuentaDepto"
        End Class
    End Module
End Namespace
