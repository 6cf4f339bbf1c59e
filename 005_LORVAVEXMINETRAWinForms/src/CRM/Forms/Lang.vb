' The texts that the CRM client window xCRC150011 reads from a
' resource Lang. No part holds that resource, so each message is worded from its name (inferred); the default
' initial code of a new client is in no part and stays String.Empty.
Namespace CRM.Forms
Friend NotInheritable Class Lang
    Public Const GEN_Cliente As String = "Cliente"
    Public Const GEN_SearchClient As String = "Buscar cliente"
    Public Const GEN_DefaultInitialCode As String = ""
    Public Const GEN_CreatingClient As String = "Creando el cliente..."
    Public Const GEN_Front_CreatingClient As String = "Creando el cliente en el sistema de recepción..."
    Public Const GEN_SuccessfullyClientCreated As String = "El cliente se creó correctamente."
    Public Const GEN_WarningInvalidEmail As String = "La dirección de correo no es válida."
    Public Const Msg_LoadingControls As String = "Cargando controles..."
    Public Const Msg_WarningSuccessfullyErrorClientCreated As String = "El cliente se creó, pero con errores."
    Public Const Msg_ErrorCreatingClient As String = "Ocurrió un error al crear el cliente."
End Class
End Namespace
