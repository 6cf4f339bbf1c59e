' Makes sure a system record coded SINF_SYSTEM_PERMISSIONS exists together with a FORM permission
' and a MENU_ITEM permission, and reads the current global user's permissions over that record.
' Both methods look the record up by that code, so they depend on it being saved under exactly
' this string.
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects
Imports LORVAVEX.EVRERA.Classes

Namespace eBook.BusinessLayer.Sinf
    Public Class CLS_PermissionBAL

#Region "Public Methods"
        ''' <summary>
        ''' Creates the system record when it is missing or has an Id that is not positive, then
        ''' adds each of the two permissions only if a lookup finds none, so repeated calls do not
        ''' duplicate them. When the saved Id is not positive, the function ends without a Return
        ''' and so yields False.
        ''' </summary>
        Public Function VerifySinfPermissions() As Boolean
            Try
                Dim BALSystem As CLS_System = New CLS_System
                Dim EntitySystemInfo As CLS_SystemInfo = BALSystem.GetEntityObject("SINF_SYSTEM_PERMISSIONS")
                Dim _SystemId As Integer = 0

                If (EntitySystemInfo Is Nothing OrElse EntitySystemInfo.Id <= 0) Then
                    EntitySystemInfo = New CLS_SystemInfo
                    EntitySystemInfo.Code = "SINF_SYSTEM_PERMISSIONS"
                    EntitySystemInfo.Description = "SINF_SYSTEM_PERMISSIONS"

                    _SystemId = BALSystem.Save(EntitySystemInfo)
                Else
                    _SystemId = EntitySystemInfo.Id
                End If

                If (_SystemId > 0) Then
                    Dim BALPermission As CLS_Permission = New CLS_Permission
                    If (BALPermission.GetEntityObject(EntitySystemInfo.Id, CLS_SystemObjectInfo.OBJECT_TYPE.FORM) Is Nothing) Then
                        BALPermission.CreateSystemPermission(_SystemId, _
                                            CLS_SystemObjectInfo.OBJECT_TYPE.FORM, _
                                            "Permiso para acceder al modulo de SINF.", _
                                            True)
                    End If

                    If (BALPermission.GetEntityObject(EntitySystemInfo.Id, CLS_SystemObjectInfo.OBJECT_TYPE.MENU_ITEM) Is Nothing) Then
                        BALPermission.CreateSystemPermission(_SystemId, _
                                            CLS_SystemObjectInfo.OBJECT_TYPE.MENU_ITEM, _
                                            "Permiso para acceder a las Opciones de Configuracion del SINF.", _
                                            True)
                    End If
                    Return True
                End If

            Catch ex As Exception
                ' Failures are rethrown as a new Exception carrying only this prefix and the
                ' original message.
                Dim Message As String = String.Format("Can't verify sinf system permissions. {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

        End Function

#End Region

#Region "Custom Methods"
#Region "SINF Module"
        ''' <summary>
        ''' Returns Nothing when the record is absent or its Id is not positive, for example before
        ''' VerifySinfPermissions has created it. Otherwise, permissions are resolved from the
        ''' global user's ID, Puesto and GroupId.
        ''' </summary>
        Public Function GetUserPermissionsOverSinf() As CLS_PERMISOS
            Dim _Result As CLS_PERMISOS = Nothing

            Try
                Dim BALSystem As CLS_System = New CLS_System
                Dim EntitySystemInfo As CLS_SystemInfo = BALSystem.GetEntityObject("SINF_SYSTEM_PERMISSIONS")

                If (Not EntitySystemInfo Is Nothing) Then
                    If (EntitySystemInfo.Id > 0) Then
                        _Result = CLS_PERMISOS.GetAllPerms_(EntitySystemInfo.Id, LORVAVEX.EVRERA.GLOBAL.gUsuario.ID, LORVAVEX.EVRERA.GLOBAL.gUsuario.Puesto, LORVAVEX.EVRERA.GLOBAL.gUsuario.GroupId)
                    End If
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("Can't Verify User Permission Over SINF Module. {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

            Return _Result
        End Function

#End Region

#End Region

    End Class
End Namespace
