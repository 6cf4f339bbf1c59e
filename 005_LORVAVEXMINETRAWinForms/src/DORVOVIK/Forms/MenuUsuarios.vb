Namespace DORVOVIK.Forms

    ''' <summary>
    ''' Names and texts of the users menu (the resource class that the user form xPWC100012 reads):
    ''' captions and error titles, the user look-up's table and column names, and the
    ''' query that counts the users of the Pass database (table XP_USUARIOS).
    ''' </summary>
    Friend NotInheritable Class MenuUsuarios

        Friend Const MENU_ADMINISTRATION As String = "Administración de usuarios"
        Friend Const MESSAGE_TITLE_FILLING_MODULES As String = "Error al llenar los módulos: "
        Friend Const MESSAGE_TITLE_ENABLED_MENU_BUTTONS As String = "Error al habilitar los botones de los módulos: "
        Friend Const MESSAGE_TITLE_FILLING_CONTROLS_WITH_PUESTO_ID As String = "Error al llenar los datos del puesto: "
        Friend Const MESSAGE_TITLE_SHOW_ALL_USER As String = "Error al mostrar los usuarios: "

        Friend Const TABLE_USUARIO As String = "Usuarios"
        Friend Const COLUMN_NAME_ID As String = "ID"
        Friend Const QUERY_NOMBRECOMPLETO As String = "Nombre completo"
        Friend Const COLUMN_NAME_NOMBRECOMPLETO As String = "Nombre"

        Friend Const TABLE_QUERY As String = "Query"
        Friend Const COLUMN_NAME_CANTIDADUSUARIO As String = "CantidadUsuario"
        Friend Const QUERY_CANTIDAD_DE_USUARIO As String = "SELECT COUNT(*) AS CantidadUsuario FROM XP_USUARIOS"

    End Class

    ''' <summary>
    ''' Texts of the user record (the resource class that the user form xPWC100012 reads):
    ''' the messages of the required-field checks and the pattern of a valid e-mail address.
    ''' </summary>
    Friend NotInheritable Class User

        Friend Const MESSAGE_USER_CODE_CANNOT_BE_DEFINED As String = "Debe capturar el código del usuario."
        Friend Const MESSAGE_NAME_CANNOT_BE_DEFINED As String = "Debe capturar el nombre del usuario."
        Friend Const MESSAGE_SURNAME_CANNOT_BE_DEFINED As String = "Debe capturar el apellido paterno del usuario."
        Friend Const MESSAGE_SECOND_SURNAME_CANNOT_BE_DEFINED As String = "Debe capturar el apellido materno del usuario."
        Friend Const MESSAGE_INITIALS_CANNOT_BE_DEFINED As String = "Debe capturar las iniciales del usuario."
        Friend Const MESSAGE_THE_CORPORATE_EMAIL_MUST_BE_AN_EMAIL As String = "El correo corporativo debe ser una dirección de correo válida."
        Friend Const MESSAGE_SUBSTITUTE_CANNOT_BE_SAME_AS_USERNAME As String = "El suplente no puede ser el mismo usuario."
        Friend Const MESSAGE_SUBSTITUTE_NOT_EXISTS_AS_USER As String = "El suplente no existe como usuario."
        Friend Const MESSAGE_USER_PASSWORD_INSECURE As String = "La contraseña del usuario es insegura."
        Friend Const MESSAGE_PASSWORD_OLD_SECURITY_LEVEL_LESS_THAN_NEW As String = "La nueva contraseña no puede ser menos segura que la anterior."
        Friend Const REGULAR_EXPRESSIÓN_VALID_EMAIL As String = "^[^@\s]+@[^@\s]+\.[^@\s]+$"

    End Class

End Namespace
