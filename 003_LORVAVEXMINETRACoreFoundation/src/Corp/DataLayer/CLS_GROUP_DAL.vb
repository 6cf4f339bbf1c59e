Imports LORVAVEX.EVRERA.Classes

Namespace Corp.DataLayer
Public Class CLS_Group_DAL

#Region "Methods"

    ''' <summary>
    ''' Returns the Group information stored in the database based on the Code parameter
    ''' </summary>
    Public Shared Function GetGroupByCode(ByVal Code As String) As CLS_GROUP
        Try
            Return CLS_GROUP.GetGroupDbMinetra(String.Format("Code = '{0}'", If(Code, String.Empty).Replace("'", "''")))
        Catch ex As Exception
            Throw New Exception(String.Format("El código [ {0} ] no existe en la base de datos.", ex.Message))
        End Try
    End Function

#End Region

End Class
End Namespace
