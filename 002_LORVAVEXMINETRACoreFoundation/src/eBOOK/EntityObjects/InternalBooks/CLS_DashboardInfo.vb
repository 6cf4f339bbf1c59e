Namespace eBook.EntityObjects.InternalBooks
    ''' <summary>Clase que almacena la represetacion de un elemento de la clase CLS_Dashboard</summary>
    <Serializable()> _
    Public Class CLS_DashboardInfo

#Region "Propiedades"
        Public Property Id() As Integer

        ''' <summary>
        ''' The string properties default to String.Empty rather than Nothing, and UpdateByPrilaza
        ''' defaults to True.
        ''' </summary>
        Public Property Name() As String = String.Empty

        Public Property Description() As String = String.Empty

        ' XML que contiene la conifguracion de los dashboards
        Public Property XMLContent() As String = String.Empty

        Public Property XMLName() As String = String.Empty

        Public Property UpdateByPrilaza() As Boolean = True

        Public Property DashboardType() As eDashboardType

        Public Property ReloadInterval() As Integer

#End Region
#Region "Constructor"
        ''' <summary>Constructor de la clase CLS_DashboardInfo</summary>
        Public Sub New()

        End Sub
#End Region
        ''' <summary>Nombres de las propiedades de la tabla</summary>
        Public Class FieldName
            ''' <summary>
            ''' This class is named FieldName, in the singular, unlike FieldNames in other classes.
            ''' Id maps to num_doc.
            ''' </summary>
            Public Const Id As String = "num_doc"
            Public Const Name As String = "name"
            Public Const Description As String = "description"
            Public Const XMLContent As String = "XMLContent"
            Public Const XMLName As String = "XMLName"
            Public Const UpdateByPrilaza As String = "UpdateByPrilaza"
            Public Const DashboardType As String = "DashboardType"
            Public Const ReloadInterval As String = "ReloadInterval"
        End Class

        ''' <summary>
        ''' The values are explicit and do not follow declaration order. DashboardsDeUsuario is 0,
        ''' so a DashboardType that was never set means a user dashboard.
        ''' </summary>
        Public Enum eDashboardType
            ''' <summary> Planificamos que existan dashboards en la BOB del sistema </summary>
            DashboardsInternos = 2
            ''' <summary> Cada usuario puede grabar tanto los dashboards que el cree o seguir usando el default predeterminado </summary>
            DashboardsDeUsuario = 0
            ''' <summary> Dashboards que existan en un modulo(dll) ya compilados </summary>
            DashboardsDeLosModulos = 1
        End Enum
    End Class
End Namespace
