' Holds one saved layout for a form: the form name, the layout name, an extra key, the layout as
' an XML string, and whether it is the default. The nested FieldName class, singular here unlike
' its sibling classes, maps each property to its column, with Id stored under "NUM_DOC".
Imports LORVAVEX.MINETRA.CoreFoundation.ProcLorvavex.EntityObjects.Action


Namespace eBOOK.EntityObjects.InternalBooks
''' <summary>
''' Objeto que representa los layout de personalizados de formularios
''' </summary>
Public Class CLS_eControlLayout_Info

    Public Property Id As Integer
    Public Property FormName As String
    Public Property LayoutName As String
    Public Property ExtraKey As String
    Public Property LayoutXml As String
    Public Property IsDefault As Boolean

#Region "Nombre de las tablas y mapeo de campos"

    Public Class FieldName
        Public Const Id As String = "NUM_DOC"
        Public Const FormName As String = "FormName"
        Public Const LayoutName As String = "LayoutName"
        Public Const ExtraKey As String = "ExtraKey"
        Public Const LayoutXml As String = "LayoutXml"
        Public Const IsDefault As String = "IsDefault"
    End Class

#End Region

End Class


End Namespace
