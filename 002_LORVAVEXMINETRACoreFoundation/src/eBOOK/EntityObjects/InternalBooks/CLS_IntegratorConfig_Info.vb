' Holds one integrator configuration: its key, name and text, the book, view and schedule it uses,
' the process ids run for add, edit and delete, and its pages and subsets. The nested FieldNames
' class gives the column name for each property, with Id stored under "NUM_DOC" rather than "Id".
' Permissions gives the system code and the permission list, and each enum member's Description
' attribute carries its display text. RefreshDataTime is held within 0 to 1440 on both write and
' read.
Namespace eBOOK.EntityObjects.InternalBooks
''' <summary>
''' Objeto que representa los campos que se van a utilizar para administrar la operacion de integrador
''' </summary>
Public Class CLS_IntegratorConfig_Info

    Public Property Id As Integer
    Public Property Key As String
    Public Property Name As String
    Public Property Description As String
    Public Property ShowEmailButton As Boolean
    Public Property SummaryTypeNum As Boolean
    Public Property UseSchedule As Boolean
    Public Property BookName As String
    Public Property ViewKey As String
    Public Property ScheduleKey As String
    Public Property AddProcessId As Integer
    Public Property EditProcessId As Integer
    Public Property DeleteProcessId As Integer
    Public Property AllowUsercustomization As Boolean

    ''' <summary>
    ''' Pages and Subsets get no list here, so they stay Nothing until a caller assigns them, unlike
    ''' FieldsRelations in CLS_IntegratorPage_Info.
    ''' </summary>
    Public Property Pages As List(Of CLS_IntegratorPage_Info)
    Public Property Subsets As List(Of CLS_IntegratorSubset_Info)

    ''' <summary>
    ''' Backing field for RefreshDataTime; it starts at 0.
    ''' </summary>
    Private m_RefreshDataTime As Integer
    Public Property RefreshDataTime As Integer
        Get
            ' Clamped again on read, so the result stays within 0 to 1440 whatever the field
            ' holds.
            Return Math.Min(Math.Max(m_RefreshDataTime, 0), 1440)
        End Get
        Set(value As Integer)
            ' Out-of-range values are clamped, not rejected: setting 2000 stores 1440, setting -5
            ' stores 0, and setting 30 stores 30.
            m_RefreshDataTime = Math.Min(Math.Max(value, 0), 1440)
        End Set
    End Property

#Region "Nombre de las tablas y mapeo de campos"

    Public Class FieldNames
        Public Const Id As String = "NUM_DOC"
        Public Const Key As String = "Key"
        Public Const Name As String = "Name"
        Public Const Description As String = "Description"
        Public Const ShowEmailButton As String = "ShowEmailButton"
        Public Const SummaryTypeNum As String = "SummaryTypeNum"
        Public Const UseSchedule As String = "UseSchedule"
        Public Const BookName As String = "BookName"
        Public Const ViewKey As String = "ViewKey"
        Public Const ScheduleKey As String = "ScheduleKey"
        Public Const AddProcessId As String = "AddProcessId"
        Public Const EditProcessId As String = "EditProcessId"
        Public Const DeleteProcessId As String = "DeleteProcessId"
        Public Const RefreshDataTime As String = "RefreshDataTime"
        Public Const AllowUsercustomization As String = "AllowUsercustomization"
    End Class

    Public Class Permissions
        ''' <summary>
        ''' Code and name hold the same text.
        ''' </summary>
        Public Const SystemCode As String = "INTEGRADOR"
        Public Const SystemName As String = "INTEGRADOR"

        ''' <summary>
        ''' Members get implicit values 0, 1, 2 and so on in declaration order, so inserting a
        ''' member shifts the value of every member after it.
        ''' </summary>
        Public Enum ePermissions
            <ComponentModel.Description("Agregar")> AGREGAR
            <ComponentModel.Description("Editar")> EDITAR
            <ComponentModel.Description("Borrar")> BORRAR
            <ComponentModel.Description("Solo lectura")> SOLO_LECTURA
            <ComponentModel.Description("Exportar Excel")> EXPORTAR_EXCEL
            ' The configurator's own permissions (CLS_IntegratorConfig_BAL); descriptions inferred from the names.
            <ComponentModel.Description("Ejecutar")> Run
            <ComponentModel.Description("Configurar")> Setting
            <ComponentModel.Description("Buscar")> Search
            <ComponentModel.Description("Vinculos")> Bindings
            <ComponentModel.Description("eBook")> eBook
        End Enum
    End Class

#End Region

End Class
End Namespace
