' The journal book and the field of its header rows that frmSelecPeriod reads the last closed period from
' (names.campo_id_libro = names.valor_id_libro, book_ids.id_libro_diario). Their
' values are in no part of the suite, so they are empty and the period check reports that it can't read them.
Friend NotInheritable Class names
    Public Const campo_id_libro As String = ""
    Public Const valor_id_libro As String = ""
End Class

Friend NotInheritable Class book_ids
    Public Const id_libro_diario As String = ""
End Class
