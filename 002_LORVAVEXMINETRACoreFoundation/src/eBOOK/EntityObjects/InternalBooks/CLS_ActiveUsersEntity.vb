' Holds one active-user entry: who is active, when the session started, which section they are in
' and the related capture id. DataBaseFieldNames gives the matching column names.
Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_ActiveUsersEntity

#Region "Propiedades"

        Public Property Id As Integer
        Public Property UsuarioActivo As String
        Public Property FechaDeInicio As DateTime
        Public Property Seccion As String
        ''' <summary>
        ''' IdCaptura is a Double, not an integer id type.
        ''' </summary>
        Public Property IdCaptura As Double

#End Region

#Region "Campos de la Base de Datos"
        Public Class DataBaseFieldNames
            ''' <summary>
            ''' Id is read from the NUM_DOC column.
            ''' </summary>
            Public Const Id As String = "NUM_DOC"
            Public Const UsuarioActivo As String = "UsuarioActivo"
            Public Const FechaDeInicio As String = "FechaDeInicio"
            Public Const Seccion As String = "Seccion"
            Public Const IdCaptura As String = "IdCaptura"
        End Class
#End Region

    End Class

End Namespace
