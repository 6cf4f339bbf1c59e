' Holds one configuration record for a three-level green, yellow and red scheme. Each level has
' its own filter id, report id and description. The record also carries a workspace, a schedule, a
' principal report and a UsarAgenda flag. The class has no behavior: values are set and read
' through auto-properties, and the nested FieldName constants give the string names used for
' binding, filtering and sorting.
Imports System.ComponentModel

Namespace eBook.EntityObjects.InternalBooks

Public Class CLS_SemaphoreConfigInfo

#Region "Class members declaration"
    ''' <Summary>
    ''' Provides properties names for binding, filtering and sorting.
    ''' </Summary>
    Public Class FieldName
        ''' <summary>
        ''' Unlike most constants here, this string differs from its property name, so anything
        ''' matching by FieldName.Id looks for NUM_DOC rather than Id.
        ''' </summary>
        Public Const Id As String = "NUM_DOC"
        Public Const Code As String = "Codigo"
        Public Const Name As String = "Nombre"
        Public Const Description As String = "Descripcion"
        Public Const WorkspaceId As String = "WorkspaceId"
        Public Const ScheduleId As String = "ScheduleId"
        Public Const GreenFilterId As String = "GreenFilterId"
        Public Const YellowFilterId As String = "YellowFilterId"
        Public Const RedFilterId As String = "RedFilterId"
        Public Const ReportGreenId As String = "ReportGreenId"
        Public Const ReportYellowId As String = "ReportYellowId"
        Public Const ReportRedId As String = "ReportRedId"
        Public Const PrincipalReportId As String = "PrincipalReportId"
        Public Const DescriptionGreen As String = "DescriptionGreen"
        Public Const DescriptionYellow As String = "DescriptionYellow"
        Public Const DescriptionRed As String = "DescriptionRed"
        Public Const UsarAgenda As String = "UsarAgenda"

    End Class

#End Region

    ''' <summary>
    ''' Integer ids left unset read as 0, and string properties start as Nothing.
    ''' </summary>
    Public Property Id As Integer

    Public Property Code As String

    Public Property Name As String

    Public Property Description As String

    Public Property WorkspaceId As Integer

    Public Property ScheduleId As Integer

    Public Property GreenFilterId As Integer

    Public Property YellowFilterId As Integer

    Public Property RedFilterId As Integer

    Public Property ReportGreenId As Integer

    Public Property ReportYellowId As Integer

    Public Property ReportRedId As Integer

    Public Property PrincipalReportId As Integer

    Public Property DescriptionGreen As String

    Public Property DescriptionYellow As String

    Public Property DescriptionRed As String

    Public Property UsarAgenda As Boolean

End Class


End Namespace
