Namespace eBook.EntityObjects.InternalBooks
    ''' <summary>Clase que almacena la represetacion de un elemento de la clase CLS_ContactDirectoryConfig</summary>
    <Serializable()> _
    Public Class CLS_ContactDirectoryConfigInfo

#Region "Propiedades"
        Public Property Id() As Integer

        Public Property Code() As String

        Public Property Name() As String

        Public Property Description() As String

        Public Property BookId() As Integer

        ''' <summary>
        ''' IsPublic defaults to False and the string properties to Nothing, unlike
        ''' CLS_DashboardInfo.
        ''' </summary>
        Public Property IsPublic() As Boolean

#End Region
#Region "Constructor"
        ''' <summary>Constructor de la clase CLS_ContactDirectoryConfigInfo</summary>
        Public Sub New()

        End Sub
#End Region
        ''' <summary>Nombres de las propiedades de la tabla</summary>
        Public Class FieldName
            ''' <summary>
            ''' Id maps to NUM_DOC, while the other column names match the property names.
            ''' </summary>
            Public Const Id As String = "NUM_DOC"
            Public Const Code As String = "Code"
            Public Const Name As String = "Name"
            Public Const Description As String = "Description"
            Public Const BookId As String = "BookId"
            Public Const IsPublic As String = "IsPublic"
        End Class


    End Class
End Namespace
