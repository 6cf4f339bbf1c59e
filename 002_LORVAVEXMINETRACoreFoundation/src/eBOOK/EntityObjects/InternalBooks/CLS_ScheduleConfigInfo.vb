' Holds one schedule configuration record as a plain data object. The nested DatabaseFieldName
' class supplies the column name for each property, so the two must be kept in step when a
' property is added or renamed. UserResourceId and ToString store nothing of their own and derive
' their values from Id and Name.
Imports System.ComponentModel

Namespace eBook.EntityObjects.InternalBooks

    Public Class CLS_ScheduleConfigInfo
        ''' <summary>
        ''' Only Id carries component-model attributes, which control how a property grid or
        ''' designer shows it: visible, editable, and under the Datos category. Bindable(False)
        ''' marks it as not a binding target.
        ''' </summary>
        <Bindable(False)>
        <Browsable(True)>
        <[ReadOnly](False)>
        <Category("Datos")>
        <Description("Indica el id de la configuracion de la agenda.")>
        <DesignOnly(False)>
        <DisplayName("Id")>
        Public Property Id As Integer
        Public Property Code As String = String.Empty
        Public Property Name As String = String.Empty
        Public Property Description As String = String.Empty
        Public Property BookId As Integer
        Public Property Help1Id As Integer
        Public Property Help2Id As Integer
        Public Property Help3Id As Integer
        Public Property IsPublic As Boolean
        Public Property ViewName As String = String.Empty
        Public Property SeguimientoAlTerminar As Boolean
        Public Property Notificar As Boolean
        ''' <summary>
        ''' Code, Name, Description and ViewName start as empty strings, but these three filter
        ''' strings and EsAvanzada start as Nothing, so callers must check for null before using
        ''' their string members.
        ''' </summary>
        Public Property CampoFiltroHelp2 As String
        Public Property ValorFiltroHelp2 As String
        Public Property FiltroCadenaHelp2 As String
        Public Property ReportId1 As Integer
        Public Property ReportId2 As Integer
        Public Property ReportId3 As Integer
        Public Property MailTemplateId1 As Integer
        Public Property MailTemplateId2 As Integer
        Public Property MailTemplateId3 As Integer
        Public Property EsAvanzada As String
        ' The calendar resource that the calendar window (005 xSCC130011) shows for this configuration: its Id (joined by name).
        Public ReadOnly Property UserResourceId As Integer
            Get
                ' Computed from Id on every read, so it always matches Id and has no column of its
                ' own in DatabaseFieldName.
                Return Id
            End Get
        End Property

        Public Overrides Function ToString() As String
            ' List and combo controls show this text. It is empty for a new instance and Nothing
            ' if Name was set to Nothing.
            Return Name
        End Function

        Public Class DatabaseFieldName
            ''' <summary>
            ''' This is the only constant whose value differs from its property name, because Id is
            ''' stored in the NUM_DOC column.
            ''' </summary>
            Public Const Id As String = "NUM_DOC"
            Public Const Code As String = "Code"
            Public Const Name As String = "Name"
            Public Const Description As String = "Description"
            Public Const BookId As String = "BookId"
            Public Const Help1Id As String = "Help1Id"
            Public Const Help2Id As String = "Help2Id"
            Public Const Help3Id As String = "Help3Id"
            Public Const IsPublic As String = "IsPublic"
            Public Const ViewName As String = "ViewName"
            Public Const SeguimientoAlTerminar As String = "SeguimientoAlTerminar"
            Public Const Notificar As String = "Notificar"
            Public Const CampoFiltroHelp2 As String = "CampoFiltroHelp2"
            Public Const ValorFiltroHelp2 As String = "ValorFiltroHelp2"
            Public Const FiltroCadenaHelp2 As String = "FiltroCadenaHelp2"
            Public Const ReportId1 As String = "ReportId1"
            Public Const ReportId2 As String = "ReportId2"
            Public Const ReportId3 As String = "ReportId3"
            Public Const MailTemplateId1 As String = "MailTemplateId1"
            Public Const MailTemplateId2 As String = "MailTemplateId2"
            Public Const MailTemplateId3 As String = "MailTemplateId3"
            Public Const EsAvanzada As String = "EsAvanzada"
        End Class
    End Class

End Namespace
