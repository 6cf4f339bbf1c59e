Namespace eBook.Forms
    ''' <summary>
    ''' The texts xEBC730011 (the database connections list) shows: the title, the status messages,
    ''' the delete question and confirmation, and the error messages (their {0} is the error).
    ''' </summary>
    Partial Class xEBC730011
        Private Const xEBC0001 As String = "Conexiones a bases de datos"
        Private Const xHBC0016 As String = "Cargando conexiones..."
        Private Const xHBC0004 As String = "Error al cargar la pantalla: {0}"
        Private Const xEBC730020 As String = "Error al crear la conexión: {0}"
        Private Const xEBC730031 As String = "Error al modificar la conexión: {0}"
        Private Const xHBC0007 As String = "¿Desea desactivar la conexión seleccionada?"
        Private Const xEBC730006 As String = "Desactivar conexión"
        Private Const xEBC730030 As String = "La conexión fue desactivada."
        Private Const xEBC730013 As String = "Desactivar conexión"
        Private Const xEBC730036 As String = "Error al leer o desactivar las conexiones: {0}"
        Private Const xEBC730026 As String = "Imprimiendo..."
        Private Const xEBC730027 As String = "Error al imprimir: {0}"
        Private Const xEBC706502 As String = "Exportando a Excel..."
    End Class
End Namespace
