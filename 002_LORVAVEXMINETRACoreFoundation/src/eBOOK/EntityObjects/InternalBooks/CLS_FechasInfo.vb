' Stores one day-and-month entry with an id and a description as plain properties. The nested
' FieldNames class gives the text key for each property.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_FechasInfo

#Region "Atributos"
    Private _Id As Integer
    Public Property Id() As Integer
        Get
            Return _Id
        End Get
        Set(ByVal value As Integer)
            _Id = value
        End Set
    End Property

    ''' <summary>
    ''' Dia and Mes are stored exactly as assigned, with no range check and no year, so a pair such
    ''' as Dia 31 with Mes 2 is kept as given. Both read 0 until set.
    ''' </summary>
    Private _dia As Integer
    Public Property Dia() As Integer
        Get
            Return _dia
        End Get
        Set(ByVal value As Integer)
            _dia = value
        End Set
    End Property

    Private _mes As Integer
    Public Property Mes() As Integer
        Get
            Return _mes
        End Get
        Set(ByVal value As Integer)
            _mes = value
        End Set
    End Property

    Private _descripcion As String
    Public Property Descripcion() As String
        Get
            Return _descripcion
        End Get
        Set(ByVal value As String)
            _descripcion = value
        End Set
    End Property
#End Region

#Region "Inner Class"

    Public Class FieldNames
        Public Const Id As String = "ID"
        Public Const Dia As String = "Dia"
        Public Const Mes As String = "Mes"
        Public Const Descripcion As String = "Descripcion"
    End Class

#End Region


End Class
End Namespace
