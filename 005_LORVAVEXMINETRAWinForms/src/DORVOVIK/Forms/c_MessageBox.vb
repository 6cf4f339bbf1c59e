Namespace DORVOVIK.Forms
    ''' <summary>
    ''' Texts of the access-control messages the login window (xLogin) shows.
    ''' </summary>
    Public NotInheritable Class c_MessageBox
        Public Const msgAdministradorPermisos As String = "Se requieren permisos de administrador para ingresar al sistema."
        Public Const msgDiaAcceso As String = "El usuario no tiene acceso al sistema en este día del mes."
        Public Const msgHorarioAcceso As String = "El usuario no tiene acceso al sistema en este día de la semana."
        Public Const msgHoraAcceso As String = "El usuario no tiene acceso al sistema a esta hora."
        Public Const msgAzureADLogin As String = "El usuario está ligado a Azure Active Directory y debe ingresar con su cuenta de Azure AD."
        Public Const msgResetPassword As String = "La contraseña se ha restablecido y se ha enviado al correo "
        Public Const MsgVersionWelraviaDifetente As String = "La versión del programa ({0}) es diferente de la versión de la base Welravia ({1}). Avise a los responsables de {2}."
        Public Const msgWelraviadoParaResponsables As String = "Aviso para responsables"
        Public Const MsgRetriesRemaining As String = "Intentos restantes: {0}"
    End Class

    ''' <summary>
    ''' Error texts of the login window (xLogin), by code; those that a caller completes
    ''' with the exception's message end in a separator.
    ''' </summary>
    Public NotInheritable Class c_ErrorMessages
        Public Const E0901 As String = "No se pudo cambiar de proyecto: {0}"
        Public Const E2008 As String = "Usuario o contraseña incorrectos para el proyecto seleccionado."
        Public Const E2013 As String = "{0}: usuario o contraseña incorrectos. {1}"
        Public Const E2023 As String = "No se pudieron restablecer los intentos de ingreso: "
        Public Const E2024 As String = "No se pudo restablecer la contraseña: "
        Public Const E2025 As String = "No se pudo obtener la información del equipo: {0}"
    End Class
End Namespace
