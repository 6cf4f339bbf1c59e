' Holds one log record together with its name constants. The nested FieldName class gives a stored
' name string for each property, and the properties carry the values. Several constants differ
' from their property names: UserId maps to UserBita, CreationDate to FhaBita, LogType to
' TipoBita, Message to DescBita and Station to NetBita. Code that pairs stored data with
' properties must therefore go through these constants and not through the property names. No
' logic lives here, since every member is a plain auto-property.
Imports LORVAVEX.MINETRA.CoreFoundation.CORP.DataManagers
Imports LORVAVEX.MINETRA.CoreFoundation.CORP.Controllers
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects

Namespace CORP.EntityObjects
    Public Class CLS_BitacoraEstadisticas_Info
        Public Class FieldName
            Public Const Id As String = "Id"
            Public Const UserId As String = "UserBita"
            Public Const CreationDate As String = "FhaBita"
            Public Const LogType As String = "TipoBita"
            Public Const Message As String = "DescBita"
            Public Const Station As String = "NetBita"
            Public Const ModuBita As String = "ModuBita"
            Public Const FormBita As String = "FormBita"
            Public Const UsriniBita As String = "UsriniBita"
            Public Const ElmtBita As String = "ElmtBita"
            Public Const ProjectId As String = "ProjectId"
            Public Const Enviado As String = "Enviado"
            Public Const Version As String = "Version"
            Public Const SendAttempts As String = "SendAttempts"
            Public Const UsrNameBita As String = "UsrNameBita"
            Public Const License As String = "License"
        End Class

        Public Property Id As Integer
        Public Property UserId As Integer
        Public Property CreationDate As Date
        ''' <summary>
        ''' LogType takes its values from the eType type nested in CLS_BitacoraInfo, so its allowed
        ''' values are whatever that type defines.
        ''' </summary>
        Public Property LogType As CLS_BitacoraInfo.eType
        Public Property Message As String
        Public Property Station As String
        Public Property ModuBita As String
        Public Property FormBita As String
        Public Property UsriniBita As String
        Public Property ElmtBita As Integer
        Public Property ProjectId As Integer
        ''' <summary>
        ''' On a new instance Enviado starts False and SendAttempts starts 0.
        ''' </summary>
        Public Property Enviado As Boolean
        Public Property Version As String
        Public Property SendAttempts As Integer
        Public Property UsrNameBita As String
        Public Property License As String
    End Class
End Namespace
