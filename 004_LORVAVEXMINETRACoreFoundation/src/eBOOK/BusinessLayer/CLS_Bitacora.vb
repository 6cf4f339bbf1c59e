Imports LORVAVEX.EVRERA.BusinessLayer.ExecutionAndTraceOperations

Namespace eBook.BusinessLayer

    ''' <summary>
    ''' Permite realizar las transacciones sobre los datos de la bitacora de eventos del sistema
    ''' </summary>
    Public Class CLS_Bitacora
        ''' <summary>
        ''' Obtiene el objeto de datos de bitacora seleccionado previamente
        ''' </summary>
        ''' <param name="Id">Id del objeto que desea extraer de la base de datos.</param>
        ''' <returns>Entidad de datos de la bitacora</returns>
        Public Shared Function GetEntityObject(ByVal Id As Integer) As eBook.EntityObjects.CLS_Bitacora_Info
            ' Whatever the data layer returns for the Id, including Nothing, is passed back
            ' unchanged.
            Return eBOOK.DataLayer.CLS_Bitacora.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Guarda el objeto en la base de datos, independientemente de si es insercion o modificacion
        ''' </summary>
        ''' <param name="Bitacora">Objeto lleno con los datos que desea persistir</param>
        ''' <returns>Id de la fila del objeto guardado</returns>
        Public Shared Function Save(ByVal Bitacora As eBook.EntityObjects.CLS_Bitacora_Info) As Integer
            ' The Nothing check throws inside the Try, so callers receive MsgError_SaveBitacora1
            ' wrapping the MsgError_SaveBitacora0 text.
            Try
                If Bitacora IsNot Nothing Then
                    'Insert
                    If Bitacora.Id = 0 Then
                        ' Only Id = 0 inserts. Any other Id, including a negative one, is treated
                        ' as an update. The data layer's return value is passed back as the row
                        ' id.
                        Save = eBOOK.DataLayer.CLS_Bitacora.Insert(Bitacora)
                    Else
                        'Update
                        Save = eBOOK.DataLayer.CLS_Bitacora.Update(Bitacora)
                    End If
                Else
                    Throw New Exception(MessageLanguages.MsgError_SaveBitacora0)
                End If
            Catch ex As Exception
                Dim message As String = String.Format(MessageLanguages.MsgError_SaveBitacora1, ex.Message)
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try
        End Function

    End Class
End Namespace
