' Describes one page of an integrator configuration and ties it to its parent through
' ConfigurationKey. It carries the page's order, its type (capture or query), and how it relates
' to the parent (one to one or one to many). FieldsRelations lists the parent-field and page-field
' pairs that link the two. FieldNames maps properties to columns, and its nested Details class
' covers the relation rows.
Namespace eBOOK.EntityObjects.InternalBooks

Public Class CLS_IntegratorPage_Info

    ''' <summary>
    ''' Creates the relation list up front, so callers can add pairs without checking for Nothing.
    ''' </summary>
    Sub New()
        FieldsRelations = New List(Of CLS_FieldRelation_Info)
    End Sub

    Public Property Id As Integer
    Public Property ConfigurationKey As String
    Public Property Name As String
    Public Property Description As String
    Public Property RelationType As eRelationType
    Public Property OrderIndex As Integer
    Public Property PageType As ePageType
    Public Property BookName As String
    Public Property ViewKey As String
    Public Property ReportKey As String
    Public Property FieldsRelations As List(Of CLS_FieldRelation_Info)
    Public Property ImportExportExcel As Boolean

    ''' <summary>
    ''' Values are set explicitly, so reordering the members does not change them.
    ''' </summary>
    Public Enum eRelationType
        <System.ComponentModel.Description("Uno a Uno")>
        ONE_TO_ONE = 0

        <System.ComponentModel.Description("Uno a Muchos")>
        ONE_TO_MANY = 1
    End Enum

    Public Enum ePageType
        <System.ComponentModel.Description("Captura")>
        CAPTURE = 0

        <System.ComponentModel.Description("Consulta")>
        QUERY = 1
    End Enum

    ''' <summary>
    ''' Each instance pairs a field name on the parent with a field name on this page.
    ''' </summary>
    Public Class CLS_FieldRelation_Info
        Public Property Id As Integer
        Public Property ParentFieldName As String
        Public Property FieldName As String
    End Class

#Region "Nombre de las tablas y mapeo de campos"

    Public Class FieldNames
        Public Const Id As String = "NUM_DOC"
        Public Const ConfigurationKey As String = "ConfigurationKey"
        Public Const Name As String = "Name"
        Public Const Description As String = "Description"
        Public Const RelationType As String = "RelationType"
        Public Const OrderIndex As String = "OrderIndex"
        Public Const PageType As String = "PageType"
        Public Const BookName As String = "BookName"
        Public Const ViewKey As String = "ViewKey"
        Public Const ReportKey As String = "ReportKey"
        Public Const ImportExportExcel As String = "ImportExportExcel"

        Public Class Details
            ''' <summary>
            ''' Relation rows use "idDet" as their id column instead of "NUM_DOC".
            ''' </summary>
            Public Const Id As String = "idDet"
            Public Const ParentFieldName As String = "ParentFieldName"
            Public Const FieldName As String = "FieldName"
        End Class

    End Class

#End Region

End Class

End Namespace
