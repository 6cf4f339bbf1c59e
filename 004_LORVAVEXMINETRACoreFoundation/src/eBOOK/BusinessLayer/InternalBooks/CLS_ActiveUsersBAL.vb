
Namespace eBook.BusinessLayer.InternalBooks
    ''' <summary>
    ''' Business layer of the active-users book over CLS_ActiveUsersDAL,
    ''' used by 005 xEBC790010 and xEBD220010.
    ''' </summary>
    Public Class CLS_ActiveUsersBAL
        Private ReadOnly _dal As New CLS_ActiveUsersDAL

        Public Function GetEntityObjects() As List(Of CLS_ActiveUsersEntity)
            Return _dal.GetEntityObjects()
        End Function

        ''' <summary>An entry without an id is inserted; one with an id is updated.</summary>
        Public Function Save(ByVal Entity As CLS_ActiveUsersEntity) As Integer
            If Entity.Id = 0 Then Return _dal.Insert(Entity)
            Return _dal.Update(Entity)
        End Function

        Public Function Delete(ByVal UserName As String) As Integer
            Return _dal.Delete(UserName)
        End Function
    End Class
End Namespace
