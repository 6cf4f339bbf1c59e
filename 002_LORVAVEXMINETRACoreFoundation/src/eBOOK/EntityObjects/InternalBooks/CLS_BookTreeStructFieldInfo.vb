' Describes one field that a tree configuration displays: TreeCfgId ties it to its owning tree,
' FieldName and FieldDescription name and label it, and Order sets its position.
' CLS_BookTreeStructCfgInfo.FieldCfg holds a list of these, and the nested FieldNames constants
' give the string key for each property.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_BookTreeStructFieldInfo

    ''' <summary>
    ''' Id has none of the component-model attributes the other properties use, so property grids
    ''' show it under its plain name and leave it editable.
    ''' </summary>
    Public Property Id As Integer

    ''' <summary>
    ''' Indica el id del arbol al cual pertenece
    ''' </summary>
    <System.ComponentModel.DisplayName("IdDelArbol")>
    <System.ComponentModel.Bindable(True)>
    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.Category("Data")>
    <System.ComponentModel.Description("Indica el id del arbol al cual pertenece")>
    <System.ComponentModel.DesignOnly(False)>
    <System.ComponentModel.ReadOnly(True)>
    Public Property TreeCfgId As Integer

    ''' <summary>
    ''' Indica el nombre del campo.
    ''' </summary>
    <System.ComponentModel.DisplayName("Campo")>
    <System.ComponentModel.Bindable(True)>
    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.Category("Data")>
    <System.ComponentModel.Description("Indica el nombre del campo.")>
    <System.ComponentModel.DesignOnly(False)>
    <System.ComponentModel.ReadOnly(True)>
    Public Property FieldName As String = String.Empty

    ''' <summary>
    ''' Indica la descripción del campo.
    ''' </summary>
    <System.ComponentModel.DisplayName("Descripción")>
    <System.ComponentModel.Bindable(True)>
    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.Category("Data")>
    <System.ComponentModel.Description("Indica la descripción del campo.")>
    <System.ComponentModel.DesignOnly(False)>
    <System.ComponentModel.ReadOnly(True)>
    Public Property FieldDescription As String = String.Empty

    ''' <summary>
    ''' Indica el orden de este campo.
    ''' </summary>
    <System.ComponentModel.DisplayName("Orden")>
    <System.ComponentModel.Bindable(True)>
    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.Category("Data")>
    <System.ComponentModel.Description("Indica el orden de este campo.")>
    <System.ComponentModel.DesignOnly(False)>
    <System.ComponentModel.ReadOnly(True)>
    Public Property Order As Integer

    ''' <summary>
    ''' Three keys differ from their property names: Id is num_doc, FieldDescription is FieldDesc
    ''' and Order is ColOrder. Code that matches by name must use these constants, not the property
    ''' names.
    ''' </summary>
    Public Class FieldNames
        Public Const Id As String = "num_doc"
        Public Const TreeCfgId = "TreeCfgId"
        Public Const FieldName = "FieldName"
        Public Const FieldDescription = "FieldDesc"
        Public Const Order = "ColOrder"
    End Class
End Class
End Namespace
