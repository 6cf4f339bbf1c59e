' Holds one alert configuration: a title, a value, instructions, an active flag and the process it
' belongs to. DataBaseFieldNames gives each property's column.
Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_AlertasConfigInfo
        Public Property Id As Integer
        Public Property Titulo As String
        Public Property Valor As String
        Public Property Instrucciones As String
        ''' <summary>
        ''' Activo is an Integer rather than a Boolean, so it carries the column's numeric flag as
        ''' stored.
        ''' </summary>
        Public Property Activo As Integer
        Public Property IdProceso As Integer

#Region "Campos de la Base de Datos"
        Public Class DataBaseFieldNames
            ''' <summary>
            ''' Id maps to the Num_Doc column.
            ''' </summary>
            Public Const Id As String = "Num_Doc"
            Public Const Titulo As String = "Titulo"
            Public Const Valor As String = "Valor"
            Public Const Instrucciones As String = "Instrucciones"
            Public Const Activo As String = "Activo"
            Public Const IdProceso As String = "IdProceso"

        End Class
#End Region

    End Class
End Namespace
