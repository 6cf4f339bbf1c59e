Namespace eBook.EntityObjects.InternalBooks
    ''' <summary>
    ''' User who can sign, with the user's initials, name and group. IdUsuario and IdGrupo are
    ''' numbers separate from Id, which is the row's own key in column NUM_DOC. The nested
    ''' column-name class here is FieldName, singular, unlike the FieldNames of most classes in this
    ''' namespace, so references must use that exact name. String properties start as Nothing.
    ''' </summary>
    Public Class CLS_UsuariosFirmantesInfo
#Region "Properties"
        ''' <summary>
        ''' Indicates the number Id of the object in the table in the database
        ''' </summary>
        Public Property Id() As Integer

        ''' <summary>
        ''' Indicates the IdUsuario that has UsuarioFirmante object in the table in the database
        ''' </summary>
        Public Property IdUsuario() As Integer

        ''' <summary>
        ''' Indicates the Iniciales that has UsuarioFirmante object in the table in the database
        ''' </summary>
        Public Property Iniciales() As String

        ''' <summary>
        ''' Indicates the Nombre that has UsuarioFirmante object in the table in the database
        ''' </summary>
        Public Property Nombre() As String

        ''' <summary>
        ''' Indicates the Number Id of the user group
        ''' </summary>
        Public Property IdGrupo() As Integer

#End Region
        ''' <summary>
        ''' Clase que representa los identificadores del objeto publicado en el diccionario de datos
        ''' </summary>
        Public Class FieldName
            ''' <summary>
            ''' Identificador de la propiedad que representa el ID del UsuarioFirmante en el libro seteado en la base de datos
            ''' </summary>
            Public Const Id As String = "NUM_DOC"

            ''' <summary>
            ''' Identificador de la propiedad que representa el IdUsuario del UsuarioFirmante en el libro seteado en la base de datos
            ''' </summary>
            Public Const IdUsuario As String = "IdUsuario"
            ''' <summary>
            ''' Identificador de la propiedad que representa el Iniciales del UsuarioFirmante en el libro seteado en la base de datos
            ''' </summary>
            Public Const Iniciales As String = "Iniciales"
            ''' <summary>
            ''' Identificador de la propiedad que representa el Nombre del UsuarioFirmante en el libro seteado en la base de datos
            ''' </summary>
            Public Const Nombre As String = "Nombre"
            ''' <summary>
            ''' Identificador de la propiedad que representa el IdGrupo del UsuarioFirmante en el libro seteado en la base de datos
            ''' </summary>
            Public Const IdGrupo As String = "IdGrupo"
        End Class

        ''' <summary>The column names under the names 005 CTRL_BookCapture's signing reads them by (inferred from FieldName).</summary>
        Public Class sNombresDeColumnas
            Public Const sUsuario As String = FieldName.Iniciales


        End Class
    End Class
End Namespace
