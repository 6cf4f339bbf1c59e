Namespace Welravia.Forms

    ''' <summary>
    ''' Texts of the shell's administration forms (the resource class that the user form xPWC100012 reads
    ''' as Welravia.Forms.Recursos): status-bar messages, error texts, and the
    ''' columns of the directory-user look-up.
    ''' </summary>
    Friend NotInheritable Class Recursos

        Friend Const str_Initializing As String = "Inicializando..."
        Friend Const Initializing As String = "Inicializando..."
        Friend Const InputData As String = "Capture los datos..."
        Friend Const Error_OccurredValidatingPassword As String = "Ocurrió un error al validar la contraseña: {0}"
        Friend Const Error_OccurredFillingTheUserScreen As String = "Ocurrió un error al llenar la pantalla del usuario: {0}"
        Friend Const msgCaption_Precaucion As String = "Precaución"

        Friend Const ColumnName_Enabled As String = "Activo"
        Friend Const ColumnName_User As String = "Usuario"
        Friend Const ColumnName_Login As String = "Login"
        Friend Const ColumnName_Employee As String = "Empleado"
        Friend Const ColumnName_ID As String = "ID"
        Friend Const Width_Name_Employee As String = "250"

    End Class

End Namespace
