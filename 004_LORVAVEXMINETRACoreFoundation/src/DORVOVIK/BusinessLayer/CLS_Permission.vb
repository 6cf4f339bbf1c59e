Option Strict On
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects

Namespace DORVOVIK.BusinessLayer
''' <summary>
''' Gestiona toda la logica relacionada con los permisos
''' </summary>
Public Class CLS_Permission

    Dim _DL As New DataLayer.CLS_Permission
    ''' <summary> Obtiene ó establece la cadena de conexión a la base de datos</summary>
    Public Property ConnectionString() As String
        Get
            Return _DL.ConnectionString
        End Get
        Set(ByVal value As String)
            _DL.ConnectionString = value
        End Set
    End Property

    ''' <summary> Obtiene la entidad permiso a partir del identificador </summary>
    '''     <returns>Obtiene la entidad permiso a partir del identificador</returns>    
    Function GetEntityObject(Id As Integer) As CLS_PermissionInfo
        Return _DL.GetEntityObject(Id)
    End Function
    ''' <summary> Obtiene el Permiso de un sistema a partir del Id del sistema y el Índice del permiso </summary>
    '''     <returns>Obtiene el Permiso a partir del Id Sistema y el índice del Permiso</returns>    
    Function GetEntityObject(SystemId As Integer, Index As Integer) As CLS_PermissionInfo
        Return _DL.GetEntityObject(SystemId, Index)
    End Function
    ''' <summary> Guarda un Permiso </summary>
    '''     <returns>Guarda un Permiso</returns>    
    Function Save(ByVal PermissionInfo As CLS_PermissionInfo) As Integer
        Try
            If PermissionInfo IsNot Nothing Then
                ' Id 0 means insert; any other value goes to Update.
                If PermissionInfo.Id = 0 Then ' Insert
                    Dim lastInsertId As Integer = _DL.Insert(PermissionInfo)
                    Return lastInsertId
                Else
                    Dim updatedtedRows As Integer = _DL.Update(PermissionInfo)
                    Return updatedtedRows
                End If
            Else
                Throw New Exception("No hay Notificación para validar")
            End If
        Catch ex As Exception
            Console.WriteLine("No se puede salvar el Permiso {0}", ex.Message)
            Throw New Exception(String.Format("No se puede salvar el Permiso {0}", ex.Message))
        End Try
    End Function
    ''' <summary> Crea un permiso en un sistema </summary>
    '''     <returns>Crea un permiso en un sistema</returns>    
    Function CreateSystemPermission(SystemId As Integer, Index As Integer, Description As String, UserDefault As Boolean) As Integer
        Return _DL.CreateSystemPermission(SystemId, Index, Description, UserDefault)
    End Function
End Class

End Namespace
