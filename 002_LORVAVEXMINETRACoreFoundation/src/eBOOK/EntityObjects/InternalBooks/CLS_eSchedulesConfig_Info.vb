' Describes how a schedule view is configured and holds the data loaded for it. The outer class
' carries the header fields, five data-source strings, default times of day, filter and process
' ids, and a clamped refresh value. It also owns nested objects for the start and end date rules
' and for the five column mappings. The mapping properties carry the custom Mandatory and
' FieldType attributes declared at the end, which code can read through reflection. DataResult
' bundles a configuration instance with the DataTables and dates it produces.
Imports System.ComponentModel

Namespace eBOOK.EntityObjects.InternalBooks
    Public Class CLS_eSchedulesConfig_Info
        ''' <summary>
        ''' NONE is the first member, so it has value 0 and is what an uninitialized eFilterSection
        ''' field holds.
        ''' </summary>
        Public Enum eFilterSection
            NONE
            APPOINTMENT
            RESOURCE
        End Enum

        ''' <summary>
        ''' The Description attributes give the Spanish captions shown for each option. INTERVAL has
        ''' value 0, so a new StartDateInfo or EndDateInfo starts with Type = INTERVAL.
        ''' </summary>
        Public Enum eDateType
            <Description("Intervalo")>
            INTERVAL
            <Description("Solicitar parámetro")>
            PARAMETER
            <Description("Campo de book")>
            BOOKFIELD
        End Enum

        ''' <summary>
        ''' CURRENT_DATE has value 0 and is the default IntervalType of a freshly created date-info
        ''' object.
        ''' </summary>
        Public Enum eIntervalType
            <Description("Fecha actual")>
            CURRENT_DATE
            <Description("Fecha específica")>
            SPECIFIC_DATE
            <Description("Días")>
            DAYS
            <Description("Semanas")>
            WEEKS
            <Description("Meses")>
            MONTHS
            <Description("Años")>
            YEARS
        End Enum

        ''' <summary>
        ''' Holds string keys, one per configurable value. The groups mirror the members below: the
        ''' StartDate* and EndDate* keys match the fields of the two date-info classes, and the
        ''' Apt*, AptSta*, AptLbl*, Res* and ResSta* groups match the five mapping classes. Id
        ''' resolves to "NUM_DOC", not "Id", so code should look values up through the constant
        ''' rather than the literal name.
        ''' </summary>
        Public Class FieldName
            Public Const Id As String = "NUM_DOC"
            Public Const Code As String = "Code"
            Public Const Name As String = "Name"
            Public Const Description As String = "Description"
            Public Const OutOfInterval As String = "OutOfInterval"
            Public Const AptStartDateTimeOfDay As String = "AptStartDateTimeOfDay"
            Public Const AptEndDateTimeOfDay As String = "StartDateTimeOfDay"
            Public Const AptFilterId As String = "AptFilterId"
            Public Const ResFilterId As String = "ResFilterId"
            Public Const FlyoutHtmlText As String = "FlyoutHtmlText"
            Public Const RefreshDataTime As String = "RefreshDataTime"
            Public Const AddProcessId As String = "AddProcessId"
            Public Const EditProcessId As String = "EditProcessId"
            Public Const DeleteProcessId As String = "DeleteProcessId"

            Public Const StartDateType As String = "StartDateType"
            Public Const StartDate As String = "StartDate"
            Public Const StartDateBookName As String = "StartDateBookName"
            Public Const StartDateFieldName As String = "StartDateFieldName"
            Public Const StartDateId As String = "StartDateId"
            Public Const StartDateIntervalType As String = "StartDateIntervalType"
            Public Const StartDateIntervalValue As String = "StartDateIntervalValue"
            Public Const StartDateExclude As String = "StartDateExclude"

            Public Const EndDateType As String = "EndDateType"
            Public Const EndDate As String = "EndDate"
            Public Const EndDateBookName As String = "EndDateBookName"
            Public Const EndDateFieldName As String = "EndDateFieldName"
            Public Const EndDateId As String = "EndDateId"
            Public Const EndDateIntervalType As String = "EndDateIntervalType"
            Public Const EndDateIntervalValue As String = "EndDateIntervalValue"
            Public Const EndDateExclude As String = "EndDateExclude"

            Public Const AptDataSource As String = "AptDataSource"
            Public Const AptId As String = "AptId"
            Public Const AptSubject As String = "AptSubject"
            Public Const AptDescription As String = "AptDescription"
            Public Const AptEnd As String = "AptEnd"
            Public Const AptStart As String = "AptStart"
            Public Const AptAllDay As String = "AptAllDay"
            Public Const AptLabel As String = "AptLabel"
            Public Const AptStatus As String = "AptStatus"
            Public Const AptLocation As String = "AptLocation"
            Public Const AptResourceId As String = "AptResourceId"

            Public Const AptStaDataSource As String = "AptStaDataSource"
            Public Const AptStaId As String = "AptStaId"
            Public Const AptStaDisplayName As String = "AptStaDisplayName"
            Public Const AptStaColor As String = "AptStaColor"

            Public Const AptLblDataSource As String = "AptLblDataSource"
            Public Const AptLblId As String = "AptLblId"
            Public Const AptLblDisplayName As String = "AptLblDisplayName"
            Public Const AptLblColor As String = "AptLblColor"

            Public Const ResDataSource As String = "ResDataSource"
            Public Const ResId As String = "ResId"
            Public Const ResDisplayName As String = "ResDisplayName"
            Public Const ResParentId As String = "ResParentId"
            Public Const ResStatusId As String = "ResStatusId"
            Public Const ResImage As String = "ResImage"

            Public Const ResStaDataSource As String = "ResStaDataSource"
            Public Const ResStaId As String = "ResStaId"
            Public Const ResStaDisplayName As String = "ResStaDisplayName"
            Public Const ResStaColor As String = "ResStaColor"
            Public Const ResStaImage As String = "ResStaImage"
        End Class

        ''' <summary>
        ''' The DisplayName attributes from System.ComponentModel supply Spanish captions to any
        ''' component that reads property metadata.
        ''' </summary>
        <DisplayName("Id")>
        Public Property Id As Integer
        <DisplayName("Clave")>
        Public Property Code As String
        <DisplayName("Nombre")>
        Public Property Name As String
        <DisplayName("Descripción")>
        Public Property Description As String
        <DisplayName("Fuera de intervalo")>
        Public Property OutOfInterval As Boolean
        ''' <summary>
        ''' Blank input collapses to String.Empty on the way in, and the getter checks again on the
        ''' way out. Callers therefore never receive Nothing, even before any assignment. For
        ''' example, setting "   " stores "" and reads back "". A non-blank value such as " A " is
        ''' kept as is, without trimming.
        ''' </summary>
        <DisplayName("Origen de datos de catividades")>
        Public Property AppointmentDataSource As String
            Get
                If String.IsNullOrWhiteSpace(_AppointmentDataSource) Then
                    Return String.Empty
                Else
                    Return _AppointmentDataSource
                End If
            End Get
            Set(value As String)
                _AppointmentDataSource = If(String.IsNullOrWhiteSpace(value), String.Empty, value)
            End Set
        End Property
        ''' <summary>
        ''' Backing store for AppointmentDataSource. It is Nothing until first set, which the public
        ''' getter hides.
        ''' </summary>
        Private Property _AppointmentDataSource As String
        ''' <summary>
        ''' Uses the same blank-to-empty normalization as AppointmentDataSource, so reading it never
        ''' yields Nothing.
        ''' </summary>
        <DisplayName("Origen de datos de estatus")>
        Public Property AppointmentStatusDataSource As String
            Get
                If String.IsNullOrWhiteSpace(_AppointmentStatusDataSource) Then
                    Return String.Empty
                Else
                    Return _AppointmentStatusDataSource
                End If
            End Get
            Set(value As String)
                _AppointmentStatusDataSource = If(String.IsNullOrWhiteSpace(value), String.Empty, value)
            End Set
        End Property
        Private Property _AppointmentStatusDataSource As String
        ''' <summary>
        ''' Normalizes blank values to String.Empty in the same way as the other data-source
        ''' properties.
        ''' </summary>
        <DisplayName("Origen de datos de estiquetas")>
        Public Property AppointmentLabelDataSource As String
            Get
                If String.IsNullOrWhiteSpace(_AppointmentLabelDataSource) Then
                    Return String.Empty
                Else
                    Return _AppointmentLabelDataSource
                End If
            End Get
            Set(value As String)
                _AppointmentLabelDataSource = If(String.IsNullOrWhiteSpace(value), String.Empty, value)
            End Set
        End Property
        Private Property _AppointmentLabelDataSource As String

        ''' <summary>
        ''' Applies the same normalization. An unset resource source reads as "", not Nothing.
        ''' </summary>
        <DisplayName("Origen de datos de recursos")>
        Public Property ResourceDataSource As String
            Get
                If String.IsNullOrWhiteSpace(_ResourceDataSource) Then
                    Return String.Empty
                Else
                    Return _ResourceDataSource
                End If
            End Get
            Set(value As String)
                _ResourceDataSource = If(String.IsNullOrWhiteSpace(value), String.Empty, value)
            End Set
        End Property
        Private Property _ResourceDataSource As String
        ''' <summary>
        ''' Applies the same normalization. Callers can test for an unset source with a plain
        ''' comparison to String.Empty.
        ''' </summary>
        <DisplayName("Origen de datos de estatus de recursos")>
        Public Property ResourceStatusDataSource As String
            Get
                If String.IsNullOrWhiteSpace(_ResourceStatusDataSource) Then
                    Return String.Empty
                Else
                    Return _ResourceStatusDataSource
                End If
            End Get
            Set(value As String)
                _ResourceStatusDataSource = If(String.IsNullOrWhiteSpace(value), String.Empty, value)
            End Set
        End Property
        Private Property _ResourceStatusDataSource As String

        ''' <summary>
        ''' Stored as free text. Nothing here parses or validates the format.
        ''' </summary>
        <DisplayName("Hora inicial default")>
        Public Property AptStartDateTimeOfDay As String
        <DisplayName("Hora final default")>
        Public Property AptEndDateTimeOfDay As String
        ''' <summary>
        ''' Plain Integer ids that default to 0. Nothing here restricts their range.
        ''' </summary>
        <DisplayName("Filtro de regístros")>
        Public Property AppointmentFilterId As Integer
        <DisplayName("Filtro de recursos")>
        Public Property ResourceFilterId As Integer
        <DisplayName("Flyout")>
        Public Property FlyoutHtmlText As String

        ''' <summary>
        ''' Clamps to the range 0–1440 on both set and get, so the stored value stays in range. For
        ''' example, -5 becomes 0, 2000 becomes 1440, and 30 stays 30.
        ''' </summary>
        <DisplayName("Tiempo de ref. de datos")>
        Public Property RefreshDataTime As Integer
            Get
                ' The getter clamps again, so the result is in range even if the backing property
                ' is written directly inside the class.
                Return Math.Min(Math.Max(_RefreshDataTime, 0), 1440)
            End Get
            Set(value As Integer)
                _RefreshDataTime = Math.Min(Math.Max(value, 0), 1440)
            End Set
        End Property
        Private Property _RefreshDataTime As Integer

        ''' <summary>
        ''' Three independent process ids that default to 0, with no checks between them.
        ''' </summary>
        <DisplayName("Id Proceso Agregar")>
        Public Property AddProcessId As Integer
        <DisplayName("Id Proceso Editar")>
        Public Property EditProcessId As Integer
        <DisplayName("Id Proceso Eliminar")>
        Public Property DeleteProcessId As Integer

        ''' <summary>
        ''' Created with New, so a fresh configuration never has a Nothing StartDateInfo. Its fields
        ''' for every eDateType live side by side, and nothing here clears the ones the chosen Type
        ''' does not use.
        ''' </summary>
        Public Property StartDateInfo As New CLS_StartDate_Info
        Public Class CLS_StartDate_Info
            Public Property Type As eDateType
            Public Property StartDate As Date
            Public Property BookName As String
            Public Property FieldName As String
            Public Property DocumentNumber As Integer
            Public Property IntervalType As eIntervalType
            Public Property IntervalValue As Integer
            Public Property Exclude As Boolean
        End Class

        ''' <summary>
        ''' Created with New for the same reason. It mirrors the start-date class, except that its
        ''' date field is named AptEndDate instead of StartDate.
        ''' </summary>
        Public Property EndDateInfo As New CLS_EndDate_Info
        Public Class CLS_EndDate_Info
            Public Property Type As eDateType
            Public Property AptEndDate As Date
            Public Property BookName As String
            Public Property FieldName As String
            Public Property DocumentNumber As Integer
            Public Property IntervalType As eIntervalType
            Public Property IntervalValue As Integer
            Public Property Exclude As Boolean
        End Class

        ''' <summary>
        ''' Every mapping property is typed String. Where present, FieldType records the expected
        ''' type of the mapped value, not of the property itself. Start and End declare Date, and
        ''' AllDay declares Boolean. Mandatory(True) marks the four entries that must be filled.
        ''' </summary>
        Public Property AppointmentMapping As New CLS_AppointmentMapping_Info
        Public Class CLS_AppointmentMapping_Info
            <Mandatory(True)>
            <DisplayName("Id")>
            Public Property AppointmentId As String
            <DisplayName("Asunto")>
            <Mandatory(True)>
            Public Property Subject As String
            <Mandatory(True)>
            <FieldType(GetType(Date))>
            <DisplayName("Fecha inicial")>
            Public Property Start As String
            ''' <summary>
            ''' The brackets are required because End is a Visual Basic keyword. Reflection still
            ''' sees the property name as End.
            ''' </summary>
            <Mandatory(True)>
            <FieldType(GetType(Date))>
            <DisplayName("Fecha final")>
            Public Property [End] As String
            <DisplayName("Descripción")>
            Public Property Description As String
            <FieldType(GetType(Boolean))>
            <DisplayName("Todo el día")>
            Public Property AllDay As String
            <DisplayName("Etiqueta")>
            Public Property Label As String
            <DisplayName("Estatus")>
            Public Property Status As String
            <DisplayName("Ubicación")>
            Public Property Location As String
            <DisplayName("Id de recurso")>
            Public Property ResourceId As String
        End Class

        ''' <summary>
        ''' The status and label mappings share one shape: mandatory Id and DisplayName, plus an
        ''' optional Color tagged with FieldType Integer.
        ''' </summary>
        Public Property AppointmentStatusMapping As New CLS_AppointmentStatusMapping_Info
        Public Class CLS_AppointmentStatusMapping_Info
            <DisplayName("Id")>
            <Mandatory(True)>
            Public Property Id As String
            <Mandatory(True)>
            <DisplayName("Nombre")>
            Public Property DisplayName As String
            <DisplayName("Color")>
            <FieldType(GetType(Integer))>
            Public Property Color As String
        End Class

        Public Property AppointmentLabelMapping As New CLS_AppointmentLabelMapping_Info
        Public Class CLS_AppointmentLabelMapping_Info
            <Mandatory(True)>
            <DisplayName("Id")>
            Public Property Id As String
            <Mandatory(True)>
            <DisplayName("Nombre")>
            Public Property DisplayName As String
            <FieldType(GetType(Integer))>
            <DisplayName("Color")>
            Public Property Color As String
        End Class

        ''' <summary>
        ''' Only Id and DisplayName are mandatory here. Image is tagged with System.Drawing.Image so
        ''' a reader can tell it apart from the plain text fields.
        ''' </summary>
        Public Property ResourceMapping As New CLS_ResourceMapping_Info
        Public Class CLS_ResourceMapping_Info
            <Mandatory(True)>
            <DisplayName("Id")>
            Public Property Id As String
            <DisplayName("Nombre")>
            <Mandatory(True)>
            Public Property DisplayName As String
            <DisplayName("Id padre")>
            Public Property ParentId As String
            <DisplayName("Id estatus")>
            Public Property StatusId As String
            <DisplayName("Imagen")>
            <FieldType(GetType(System.Drawing.Image))>
            Public Property Image As String
        End Class

        ''' <summary>
        ''' Combines the status-mapping shape with the Image entry from the resource mapping. Only
        ''' Id and DisplayName are marked Mandatory.
        ''' </summary>
        Public Property ResourceStatusMapping As New CLS_ResourceStatusMapping_Info
        Public Class CLS_ResourceStatusMapping_Info
            <DisplayName("Id")>
            <Mandatory(True)>
            Public Property Id As String
            <Mandatory(True)>
            <DisplayName("Nombre")>
            Public Property DisplayName As String
            <FieldType(GetType(Integer))>
            <DisplayName("Color")>
            Public Property Color As String
            <FieldType(GetType(System.Drawing.Image))>
            <DisplayName("Imagen")>
            Public Property Image As String
        End Class

        ''' <summary>
        ''' Custom attribute that stores a Type through its constructor. AttributeTargets.All allows
        ''' it on any target. Code reads it through reflection and then through Value, and Nothing
        ''' is accepted as the stored type.
        ''' </summary>
        <AttributeUsage(AttributeTargets.All)>
        Public Class FieldType
            Inherits Attribute

            Private Property _Type As Type

            Public Sub New(Value As Type)
                Me._Type = Value
            End Sub

            Public Overridable ReadOnly Property Value As Type
                Get
                    Return Me._Type
                End Get
            End Property
        End Class

        ''' <summary>
        ''' Custom attribute holding a single Boolean. Properties without it carry no Mandatory
        ''' instance at all, so a reflection lookup on them returns nothing rather than an attribute
        ''' with Value False.
        ''' </summary>
        <AttributeUsage(AttributeTargets.All)>
        Public Class Mandatory
            Inherits Attribute

            Private Property _IsMandatory As Boolean

            Public Sub New(Value As Boolean)
                Me._IsMandatory = Value
            End Sub

            Public Overridable ReadOnly Property Value As Boolean
                Get
                    Return Me._IsMandatory
                End Get
            End Property
        End Class

        ''' <summary>
        ''' Groups one configuration with its results: a DataTable for each of the five data-source
        ''' properties, a start and end date, a separate pair of limit dates, and a layout string.
        ''' None of these are filled or checked inside this class.
        ''' </summary>
        Public Class DataResult
            Public Property SchedulesConfigInfo As CLS_eSchedulesConfig_Info

            Public Property TableAppointments As DataTable
            Public Property TableAppointmentStatuses As DataTable
            Public Property TableAppointmentLabels As DataTable
            Public Property TableResources As DataTable
            Public Property TableResourceStatuses As DataTable
            Public Property StartDate As Date
            Public Property EndDate As Date

            Public Property LimitStartDate As Date
            Public Property LimitEndDate As Date

            ''' <summary>
            ''' Kept as raw text. Nothing in this class parses or validates it as XML.
            ''' </summary>
            Public Property ScheduleLayoutXml As String
        End Class
    End Class
End Namespace
