' Configuration record for an integrator entry: identity and text fields, a book, view and
' schedule link, display flags, and paired integer settings for add, edit, delete, tracing and
' tools. Every property only reads and writes its own private backing field, with no validation or
' side effects. The nested FieldName class holds the column names that a loader would use to fill
' these properties.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_IntegradorConfigInfo

    ''' <summary>
    ''' The constant names match the property names, so code can look up a column by property name;
    ''' only Id differs, mapping to "num_doc".
    ''' </summary>
    Public Class FieldName
        ''' <summary>
        ''' The casing here is lower-case, while other records in this namespace use "NUM_DOC" or
        ''' "Num_Doc", so any exact-case column lookup must use this literal.
        ''' </summary>
        Public Const Id As String = "num_doc"
        Public Const Clave As String = "Clave"
        Public Const Nombre As String = "Nombre"
        Public Const Descripcion As String = "Descripcion"
        Public Const UsarAgenda As String = "UsarAgenda"
        Public Const BookId As String = "BookId"
        Public Const ViewId As String = "ViewId"
        Public Const ScheduleId As String = "ScheduleId"
        Public Const ShowEmailButton As String = "ShowEmailButton"
        Public Const SysAdd As String = "SysAdd"
        Public Const NoAdd As String = "NoAdd"
        Public Const SysEdit As String = "SysEdit"
        Public Const NoEdit As String = "NoEdit"
        Public Const SysDelete As String = "SysDelete"
        Public Const NoDelete As String = "NoDelete"
        Public Const SysTracing As String = "SysTracing"
        Public Const NoTracing As String = "NoTracing"
        Public Const SysTools As String = "SysTools"
        Public Const NoTools As String = "NoTools"
        Public Const AutoSummaryTypeNum As String = "AutoSummaryTypeNum"
    End Class

    ''' <summary>
    ''' Each property has its own backing field, and none is initialized. Integers start at 0,
    ''' Booleans at False and Strings at Nothing until they are set.
    ''' </summary>
    Private __id As Integer
    Private __clave As String
    Private __nombre As String
    Private __descripcion As String
    Private __bUsarAgenda As Boolean
    Private __bookId As Integer
    Private __viewId As Integer
    Private __scheduleId As Integer
    Private __bShowEmailButton As Boolean
    ''' <summary>
    ''' The Sys/No settings come in pairs per operation (add, edit, delete, tracing, tools), and
    ''' each setting is an independent Integer. Nothing in this class ties a pair together or limits
    ''' its range.
    ''' </summary>
    Private __nSysAdd As Integer
    Private __nNoAdd As Integer
    ''' <summary>
    ''' This field backs SysEdit despite its shorter prefix. Renaming it must keep the SysEdit
    ''' getter and setter pointing at the same field.
    ''' </summary>
    Private __nsyEdit As Integer
    Private __nNoEdit As Integer
    Private __nSysDelete As Integer
    Private __nNoDelete As Integer
    Private __nSysTracing As Integer
    Private __nNoTracing As Integer
    Private __nSysTools As Integer
    Private __nNoTools As Integer
    ''' <summary>
    ''' This field is a Boolean even though the column constant and property name end in "Num", so a
    ''' loader must convert the column value to Boolean.
    ''' </summary>
    Private __bAutoSummaryTypeNum As Boolean

    ''' <summary>
    ''' Properties declared without an access modifier are Public in a VB class, so these behave
    ''' like the explicit Public properties in the other records.
    ''' </summary>
    Property Id As Integer
        Get
            Return __id
        End Get
        Set(value As Integer)
            __id = value
        End Set
    End Property

    Property Clave As String
        Get
            Return __clave
        End Get
        Set(value As String)
            __clave = value
        End Set
    End Property

    Property Nombre As String
        Get
            Return __nombre
        End Get
        Set(value As String)
            __nombre = value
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

    ''' <summary>
    ''' UsarAgenda and ScheduleId are stored independently, so a caller can set one without the
    ''' other.
    ''' </summary>
    Property UsarAgenda As Boolean
        Get
            Return __bUsarAgenda
        End Get
        Set(value As Boolean)
            __bUsarAgenda = value
        End Set
    End Property

    Property BookId As Integer
        Get
            Return __bookId
        End Get
        Set(value As Integer)
            __bookId = value
        End Set
    End Property

    Property ViewId As Integer
        Get
            Return __viewId
        End Get
        Set(value As Integer)
            __viewId = value
        End Set
    End Property

    Property ScheduleId As Integer
        Get
            Return __scheduleId
        End Get
        Set(value As Integer)
            __scheduleId = value
        End Set
    End Property

    ''' <summary>
    ''' This flag defaults to False until it is set.
    ''' </summary>
    Property ShowEmailButton As Boolean
        Get
            Return __bShowEmailButton
        End Get
        Set(value As Boolean)
            __bShowEmailButton = value
        End Set
    End Property

    Property SysAdd As Integer
        Get
            Return __nSysAdd
        End Get
        Set(value As Integer)
            __nSysAdd = value
        End Set
    End Property

    Property NoAdd As Integer
        Get
            Return __nNoAdd
        End Get
        Set(value As Integer)
            __nNoAdd = value
        End Set
    End Property

    Property SysEdit As Integer
        Get
            Return __nsyEdit
        End Get
        Set(value As Integer)
            __nsyEdit = value
        End Set
    End Property

    Property NoEdit As Integer
        Get
            Return __nNoEdit
        End Get
        Set(value As Integer)
            __nNoEdit = value
        End Set
    End Property

    Property SysDelete As Integer
        Get
            Return __nSysDelete
        End Get
        Set(value As Integer)
            __nSysDelete = value
        End Set
    End Property

    Property NoDelete As Integer
        Get
            Return __nNoDelete
        End Get
        Set(value As Integer)
            __nNoDelete = value
        End Set
    End Property

    Property SysTracing As Integer
        Get
            Return __nSysTracing
        End Get
        Set(value As Integer)
            __nSysTracing = value
        End Set
    End Property

    Property NoTracing As Integer
        Get
            Return __nNoTracing
        End Get
        Set(value As Integer)
            __nNoTracing = value
        End Set
    End Property

    Property SysTools As Integer
        Get
            Return __nSysTools
        End Get
        Set(value As Integer)
            __nSysTools = value
        End Set
    End Property

    Property NoTools As Integer
        Get
            Return __nNoTools
        End Get
        Set(value As Integer)
            __nNoTools = value
        End Set
    End Property

    ''' <summary>
    ''' This property is the only Boolean among the settings that follow the Sys/No pairs.
    ''' </summary>
    Property AutoSummaryTypeNum As Boolean
        Get
            Return __bAutoSummaryTypeNum
        End Get
        Set(value As Boolean)
            __bAutoSummaryTypeNum = value
        End Set
    End Property
End Class
End Namespace
