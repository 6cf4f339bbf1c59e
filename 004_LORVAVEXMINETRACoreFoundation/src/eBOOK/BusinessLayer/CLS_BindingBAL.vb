Namespace eBook.BusinessLayer

    ''' <summary>
    ''' Permite realizar transacciones sobre el historial de 
    ''' </summary>
    Public Class CLS_BindingBAL

        ''' <summary>
        ''' Each instance owns its own data-layer object. ConnectionString reads and writes that
        ''' object directly.
        ''' </summary>
        Private _BindingDAL As New DataLayer.CLS_TAB_EST

        Public Property ConnectionString() As String
            Get
                Return _BindingDAL.ConnectionString
            End Get
            Set(ByVal value As String)
                _BindingDAL.ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' <para>Obtiene el codigo de una tabla de Estudio.</para>
        ''' </summary>
        ''' <returns>Id de la definición de enlace</returns>
        Public Function GetBindingTableId(ByVal BookName As String, ByVal FieldName As String, ByVal FieldDescription As String) As Integer
            ' Arguments are passed in the same order: book, field, description.
            Return _BindingDAL.GetBindingId(BookName, FieldName, FieldDescription)
        End Function

        ''' <summary>
        ''' <para>Obtiene el codigo del libro que contiene esta información de estructuras de datos. (Tablas Parametrizables en el sistema)</para>
        ''' </summary>
        ''' <returns>Libro al que hace referencia este codigo</returns>
        Public Function GetBindingBookTableFromId(ByVal BindingId As Integer) As String
            ' Returns Nothing when BindingId is not positive, when no record is found, or when the
            ' record's Id is not positive.
            GetBindingBookTableFromId = Nothing
            If BindingId > 0 Then
                ' The instance's own data-layer object, _BindingDAL, is used here.
                Dim Params As EntityObjects.CLS_TabEstInfo = _BindingDAL.GetTab_Est(BindingId)
                If Params IsNot Nothing Then
                    If Params.Id > 0 Then
                        Dim BookBO As New CLS_Book With {.ConnectionString = ConnectionString}
                        ' The value returned is the book id found by the record's TableName,
                        ' converted to text.
                        GetBindingBookTableFromId = CStr(BookBO.GetBookId(Params.TableName))
                    End If
                End If
            End If
        End Function

    End Class

End Namespace
