Namespace Welravia.EntityObjects
''' <summary>
''' Contiene la informacion de un menu de una aplicacion
''' </summary>
Public Class CLS_MenuInfo
#Region "Constants"
    ''' <summary>
    ''' Column name for each mapped property. OptionDescription is the column behind the Description
    ''' property, not a property of its own name.
    ''' </summary>
    Public Class FieldName
        ''' <summary>
        ''' The key column has no "00" suffix, unlike every other column in this list.
        ''' </summary>
        Public Const Id As String = "Id"
        Public Const ParentId As String = "IdPadre00"
        ''' <summary>
        ''' IsShortcut, Permit and SystemId have no entry in this list, so only these eight
        ''' properties have a column name here.
        ''' </summary>
        Public Const Code As String = "Claves00"
        Public Const OptionName As String = "Opcion00"
        Public Const OptionDescription As String = "Descri00"
        Public Const IsActive As String = "Activa00"
        Public Const ProgramCode As String = "ProgramCode00"
        Public Const UniqueName As String = "UniqueName00"
    End Class
#End Region

#Region "Properties"
    ''' <summary>
    ''' Indica el identificador de la opcion
    ''' </summary>
    Public Property Id() As Integer

    ''' <summary>
    ''' Indica el identificador del padre
    ''' </summary>
    Public Property ParentId() As Integer

    ''' <summary>
    ''' Indica el identificador de la opcion
    ''' </summary>
    Public Property Code() As String = String.Empty

    ''' <summary>
    ''' Indica el nombre de la opcion del menu
    ''' </summary>
    Public Property OptionName() As String = String.Empty

    ''' <summary>
    ''' Indica una descripcion del menu
    ''' </summary>
    Public Property Description() As String = String.Empty

    ''' <summary>
    ''' Indica si el menu se encuentra activo
    ''' </summary>
    Public Property IsActive() As Boolean

    ''' <summary>
    ''' Indica si el menu es o no un acceso directo
    ''' </summary>
    Public Property IsShortcut() As Boolean

    ''' <summary>
    ''' Indica el permiso de tipo de usuario
    ''' </summary>
    Public Property Permit() As Integer

    ''' <summary>
    ''' Indica el identificador de la aplicacion a la que pertenece
    ''' el menu
    ''' </summary>
    Public Property SystemId() As Integer

    ''' <summary>
    ''' Indica el codigo del programa... ex. WELRAVIA, CONCOS, FACCON, etc
    ''' </summary>
    Public Property ProgramCode() As String

    ''' <summary>
    ''' Indica el nombre unico asociado
    ''' </summary>
    Public Property UniqueName() As String = String.Empty
#End Region
End Class
End Namespace
