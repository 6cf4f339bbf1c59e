' Written for the build from its caller (the CRM client window xCRC150011): the texts that window reads from a
' resource Lang. No part holds that resource or its texts, so each text is String.Empty.
Namespace CRM.Forms
Friend NotInheritable Class Lang
    Public Const GEN_Cliente As String = ""
    Public Const GEN_SearchClient As String = ""
    Public Const GEN_DefaultInitialCode As String = ""
    Public Const GEN_CreatingClient As String = ""
    Public Const GEN_Front_CreatingClient As String = ""
    Public Const GEN_SuccessfullyClientCreated As String = ""
    Public Const GEN_WarningInvalidEmail As String = ""
    Public Const Msg_LoadingControls As String = ""
    Public Const Msg_WarningSuccessfullyErrorClientCreated As String = ""
    Public Const Msg_ErrorCreatingClient As String = ""
End Class
End Namespace
