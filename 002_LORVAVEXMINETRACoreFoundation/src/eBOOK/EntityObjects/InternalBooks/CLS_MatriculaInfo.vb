' Record for a numbering series, holding its id, series code, description and next number. The
' nested DatabaseFieldNames class maps each property to its column. The properties only store
' values, so nothing here advances NextFol or checks that it is unique.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_MatriculaInfo

    Public Class DatabaseFieldNames
        ''' <summary>
        ''' The id column is written "Num_Doc", a different casing from the other records in this
        ''' namespace.
        ''' </summary>
        Public Const Id As String = "Num_Doc"
        Public Const Serie As String = "Serie"
        Public Const Descripcion As String = "Descripcion"
        Public Const NextFol As String = "NextFol"
    End Class

    ''' <summary>
    ''' NextFol is a plain Integer that defaults to 0. Incrementing it and saving the new value are
    ''' left to the caller.
    ''' </summary>
    Private __nextFol As Integer
    Private __descripcion As String
    Private __serie As String
    Private __id As Integer

    Property NextFol As Integer
        Get
            Return __nextFol
        End Get
        Set(value As Integer)
            __nextFol = value
        End Set
    End Property

    Property Descripcion As String
        Get
            Return __descripcion
        End Get
        Set(value As String)
            __descripcion = value
        End Set
    End Property

    Property Serie As String
        Get
            Return __serie
        End Get
        Set(value As String)
            __serie = value
        End Set
    End Property

    Property Id As Integer
        Get
            Return __id
        End Get
        Set(value As Integer)
            __id = value
        End Set
    End Property
End Class
End Namespace
