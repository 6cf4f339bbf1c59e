Namespace eBook.EntityObjects.InternalBooks
''' <summary>
''' Tree display settings for one book. A new instance allows print preview, Excel export, moving
''' nodes, adding, editing and deleting, because every Allow flag defaults to True. Properties
''' marked ReadOnly(True) show in a property grid but cannot be edited there.
''' </summary>
Public Class CLS_BookTreeStructCfgInfo
    ''' <summary>
    ''' This value is stored in the "num_doc" column, not in a column named Id.
    ''' </summary>
    Public Property Id As Integer
    ''' <summary>
    ''' Indica el book que tiene la caracteristica de comportarse como arbol.
    ''' </summary>
    <System.ComponentModel.DisplayName("IdDelBook")>
    <System.ComponentModel.Bindable(True)>
    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.Category("Data")>
    <System.ComponentModel.Description("Indica el book que tiene la caracteristica de comportarse como arbol.")>
    <System.ComponentModel.DesignOnly(False)>
    <System.ComponentModel.ReadOnly(True)>
    Public Property BookId As Integer

    ''' <summary>
    ''' Indica el la clave de este árbol jerarquico.
    ''' </summary>
    <System.ComponentModel.DisplayName("Clave")>
    <System.ComponentModel.Bindable(True)>
    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.Category("Data")>
    <System.ComponentModel.Description("Indica el la clave de este árbol jerarquico.")>
    <System.ComponentModel.DesignOnly(False)>
    <System.ComponentModel.ReadOnly(True)>
    Public Property Code As String = String.Empty
    ''' <summary>
    ''' Indica el titulo que se utilizará para el árbol.
    ''' </summary>
    <System.ComponentModel.DisplayName("Título")>
    <System.ComponentModel.Bindable(True)>
    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.Category("Data")>
    <System.ComponentModel.Description("Indica el titulo que se utilizará para el árbol.")>
    <System.ComponentModel.DesignOnly(False)>
    <System.ComponentModel.ReadOnly(True)>
    Public Property Title As String = String.Empty
    ''' <summary>
    ''' Indica el nombre del campo que se utilizará como campo padre para realizar la relacion jerarquica entre los elementos..
    ''' </summary>
    <System.ComponentModel.DisplayName("CampoPadre")>
    <System.ComponentModel.Bindable(True)>
    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.Category("Data")>
    <System.ComponentModel.Description("Indica el nombre del campo que se utilizará como campo padre para realizar la relacion jerarquica entre los elementos..")>
    <System.ComponentModel.DesignOnly(False)>
    <System.ComponentModel.ReadOnly(True)>
    Public Property ParentFieldName As String = [Global].ParentId

    ''' <summary>
    ''' Indica si el botón de vista previa a la impresión deberá aparecer en el arbol.
    ''' </summary>
    <System.ComponentModel.DisplayName("MostrarBotonVistaPrevia")>
    <System.ComponentModel.Bindable(True)>
    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.Category("Data")>
    <System.ComponentModel.Description("Indica si el botón de vista previa a la impresión deberá aparecer en el arbol.")>
    <System.ComponentModel.DesignOnly(False)>
    <System.ComponentModel.ReadOnly(True)>
    Public Property AllowPrintPreview As Boolean = True

    ''' <summary>
    ''' Indica si el botón de exportar a excel deberá aparecer en la pantalla de este arbol.
    ''' </summary>
    <System.ComponentModel.DisplayName("MostrarBotonExportarAExcel")>
    <System.ComponentModel.Bindable(True)>
    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.Category("Data")>
    <System.ComponentModel.Description("Indica si el botón de exportar a excel deberá aparecer en la pantalla de este arbol.")>
    <System.ComponentModel.DesignOnly(False)>
    <System.ComponentModel.ReadOnly(False)>
    Public Property AllowExportExcel As Boolean = True

    ''' <summary>
    ''' Indica si los usuarios tendran la posibilidad de mover los nodos del arbol.
    ''' </summary>
    <System.ComponentModel.DisplayName("PermitirMoverNodos")>
    <System.ComponentModel.Bindable(True)>
    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.Category("Data")>
    <System.ComponentModel.Description("Indica si los usuarios tendran la posibilidad de mover los nodos del arbol.")>
    <System.ComponentModel.DesignOnly(False)>
    <System.ComponentModel.ReadOnly(False)>
    Public Property AllowMoveTree As Boolean = True

    ''' <summary>
    ''' Indica si el usuario podrá agregar nuevos elementos al arbol.
    ''' </summary>
    <System.ComponentModel.DisplayName("PermitirNuevos")>
    <System.ComponentModel.Bindable(True)>
    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.Category("Data")>
    <System.ComponentModel.Description("Indica si el usuario podrá agregar nuevos elementos al arbol.")>
    <System.ComponentModel.DesignOnly(False)>
    <System.ComponentModel.ReadOnly(False)>
    Public Property AllowAddNew As Boolean = True

    ''' <summary>
    ''' Indica si los usuarios podrán editar un elemento del árbol.
    ''' </summary>
    <System.ComponentModel.DisplayName("PermitirEditar")>
    <System.ComponentModel.Bindable(True)>
    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.Category("Data")>
    <System.ComponentModel.Description("Indica si los usuarios podrán editar un elemento del árbol.")>
    <System.ComponentModel.DesignOnly(False)>
    <System.ComponentModel.ReadOnly(False)>
    Public Property AllowEdit As Boolean = True

    ''' <summary>
    ''' Indica los campos que se mostrarán en el arbol.
    ''' </summary>
    <System.ComponentModel.DisplayName("CamposDelArbol")>
    <System.ComponentModel.Bindable(True)>
    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.Category("Data")>
    <System.ComponentModel.Description("Indica los campos que se mostrarán en el arbol.")>
    <System.ComponentModel.DesignOnly(False)>
    <System.ComponentModel.ReadOnly(False)>
    Public Property FieldCfg As List(Of CLS_BookTreeStructFieldInfo)
        Get
            ' The getter never returns Nothing. A Nothing list, whether never set or assigned
            ' through the setter, is replaced by a new empty list on the next read, so callers can
            ' add items without a null check.
            If mFieldCfg Is Nothing Then mFieldCfg = New List(Of CLS_BookTreeStructFieldInfo)
            Return mFieldCfg
        End Get

        Set(ByVal value As List(Of CLS_BookTreeStructFieldInfo))
            ' This stores the caller's list itself, not a copy, so later changes the caller makes
            ' to that list show up in this record.
            mFieldCfg = value
        End Set
    End Property


    ''' <summary>
    ''' Indica si los usuarios podrán eliminar un elemento del árbol.
    ''' </summary>
    <System.ComponentModel.DisplayName("PermitirEliminar")>
    <System.ComponentModel.Bindable(True)>
    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.Category("Data")>
    <System.ComponentModel.Description("Indica si los usuarios podrán eliminar un elemento del árbol.")>
    <System.ComponentModel.DesignOnly(False)>
    <System.ComponentModel.ReadOnly(False)>
    Public Property AllowDelete As Boolean = True

    ''' <summary>
    ''' Backing field for FieldCfg. It stays Nothing until FieldCfg is first read or assigned, so
    ''' code inside the class should go through the property rather than this field.
    ''' </summary>
    Private mFieldCfg As List(Of CLS_BookTreeStructFieldInfo)

    ''' <summary>
    ''' BookCategoryId and IsAccountingCatalog carry no designer attributes, unlike the grid-facing
    ''' properties above them.
    ''' </summary>
    Public Property BookCategoryId As Integer
    Public Property IsAccountingCatalog As Boolean

    ''' <summary>
    ''' Database column names for this record. Several differ from the property names: Id is stored
    ''' in "num_doc" and AccountCaracterNumber in "CaracteresCuenta". Queries must use these
    ''' constants, not the property names. FieldCfg has no column here, because each of its items
    ''' carries its own TreeCfgId.
    ''' </summary>
    Public Class FieldName
        Public Const Id As String = "num_doc"
        Public Const BookId = "BookId"
        Public Const Code = "Code"
        Public Const Title = "Title"
        Public Const ParentFieldName = "ParentFieldName"
        Public Const AllowPrintPreview = "AllowPrintPreview"
        Public Const AllowExportExcel = "AllowExportExcel"
        Public Const AllowMoveTree = "AllowMoveTree"
        Public Const AllowAddNew = "AllowAddNew"
        Public Const AllowEdit = "AllowEdit"
        Public Const AllowDelete = "AllowDelete"
        Public Const BookCategoryId = "BookCategoryId"
        Public Const IsAccountingCatalog = "IsAccountingCatalog"
        ''' <summary>
        ''' The matching property defaults to 10 characters when a new record is built in code.
        ''' </summary>
        Public Const AccountCaracterNumber = "CaracteresCuenta"
    End Class

    ''' <summary>
    ''' Indica la cantidad de caracteres o dígitos asignados para la cuenta contable.
    ''' </summary>
    <System.ComponentModel.DisplayName("Caracteres Cuenta")>
    <System.ComponentModel.Bindable(True)>
    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.Category("Data")>
    <System.ComponentModel.Description("Indica la cantidad de caracteres o dígitos asignados para la cuenta contable.")>
    <System.ComponentModel.DesignOnly(False)>
    <System.ComponentModel.ReadOnly(False)>
    Public Property AccountCaracterNumber As Integer = 10
End Class
End Namespace
