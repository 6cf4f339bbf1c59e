''' <summary>
''' Error texts that the internal books' data layers pass through String.Format.
''' </summary>
Public NotInheritable Class Errors
    ''' <summary>{0} the original message.</summary>
    Public Const GenericErrorEntityInfo As String = "Error al obtener la información del registro: {0}"
    ''' <summary>{0} the table or book looked for.</summary>
    Public Const BookAccessErrorTableNotFound As String = "No se encontró la tabla del libro {0}."
End Class
