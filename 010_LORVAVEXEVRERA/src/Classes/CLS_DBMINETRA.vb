Imports LORVAVEX.EVRERA.DataAccess

Namespace Classes
Public Class CLS_DBMINETRA

    ''' <summary>
    ''' Returns the rows affected by the insert into ImportProjectsFromWelravia. Any failure is
    ''' rethrown carrying only the original message.
    ''' </summary>
    Public Shared Function SaveRelationImport(Initials As String, UserId As Integer, LocalId As Integer, ServerId As Integer, ProjectId As Integer, License As String) As Integer
        Try
            'Guardar en DBMinetra la relación de la Importación
            Dim rowsAffected As Integer = -1
            ' Nothing becomes an empty string and single quotes are doubled so each text literal
            ' stays closed, e.g. ab'c is written as 'ab''c'.
            Dim sqlQuery As String = String.Format("insert into ImportProjectsFromWelravia (Initials, UserId, SqlDataLocalId, SqlDataServerId, LocalProjectsId, License) VALUES ('{0}', {1}, {2}, {3}, {4}, '{5}')", If(Initials, String.Empty).Replace("'", "''"), UserId, LocalId, ServerId, ProjectId, If(License, String.Empty).Replace("'", "''"))
            rowsAffected = SqlHelper.ExecuteNonQuery(sqlQuery, [GLOBAL].CONFIG_CORP.DbMinetraConnectionString)
            Return rowsAffected
        Catch Ex As Exception
            Throw New Exception(String.Format("Error al guardar relación de los ids de los proyectos. Err: {0}", Ex.Message))
        End Try
    End Function

End Class
End Namespace
