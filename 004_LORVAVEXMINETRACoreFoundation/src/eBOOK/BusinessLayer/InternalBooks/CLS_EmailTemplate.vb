Namespace eBook.BusinessLayer.InternalBooks
    ''' <summary>
    ''' The e-mail templates book: one header row per template (name, sender, display name,
    ''' subject, body, the program section and section id it belongs to, and whether it goes out
    ''' through the web service). A template's Id is its row key (CVE_ENC).
    ''' </summary>
    Public Class CLS_EmailTemplate
        Implements IInternalBook

        Public Const m_BookName As String = "iEmailTemplate"

        Public Class FieldName
            Public Const Id As String = "CVE_ENC"
            Public Const Name As String = "Name"
            Public Const EmailSender As String = "EmailSender"
            Public Const DisplayName As String = "DisplayName"
            Public Const Subject As String = "Subject"
            Public Const Body As String = "Body"
            Public Const ProgramSec As String = "ProgramSec"
            Public Const IdSec As String = "IdSec"
            Public Const SendViaWebService As String = "SendViaWebService"
        End Class

        Public Property ConnectionString As String

        Public Sub New()
            If LORVAVEX.EVRERA.GLOBAL.CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) Then
                Me.ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
            End If
        End Sub

        Public ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return "Plantillas de correo electrónico"
            End Get
        End Property

        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return "1.0.0.0"
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim Fields As New CLS_Template_Field_Collection
            Dim Y As Integer = 5
            For Each f As String() In New String()() {
                    New String() {FieldName.Name, "System.String", "100"},
                    New String() {FieldName.EmailSender, "System.String", "200"},
                    New String() {FieldName.DisplayName, "System.String", "200"},
                    New String() {FieldName.Subject, "System.String", "500"},
                    New String() {FieldName.Body, "System.String", "4000"},
                    New String() {FieldName.ProgramSec, "System.String", "100"},
                    New String() {FieldName.IdSec, "System.Int32", "10"},
                    New String() {FieldName.SendViaWebService, "System.Boolean", "1"}}
                Fields.Add(New CLS_Template_Fields With {.Coord_X = 5, .Coord_Y = Y, .Description = f(0), .FieldName = f(0), .FieldType = f(1),
                                                        .isMandatory = (f(0) = FieldName.Name), .Length = CInt(f(2)), .Letter = String.Empty,
                                                        .Read_Only = False, .SectionType = "E", .TabIndex = Fields.Count, .Width = 200})
                Y += 20
            Next
            Return Fields
        End Function

        Private Function TableName() As String
            Dim Table As String = eBOOK.DataLayer.Functions.GetHeaderTableName(m_BookName, Me.ConnectionString)
            If String.IsNullOrEmpty(Table) Then Throw New Exception(String.Format("El libro {0} no existe.", m_BookName))
            Return Table.Trim
        End Function

        Private Function Query(ByVal Filters As List(Of CoreFoundation.Common.DataLayer.CLS_GENERAL_FILTER)) As List(Of CLS_EmailTemplateInfo)
            Dim dt As DataTable = eBOOK.DataLayer.Functions.GetSimpleQueryTable(Nothing, TableName(), Filters.ToArray(), Me.ConnectionString)
            Dim Templates As New List(Of CLS_EmailTemplateInfo)
            For Each Row As DataRow In dt.Rows
                Templates.Add(New CLS_EmailTemplateInfo With {
                    .Id = CInt(Row(FieldName.Id)),
                    .Name = Row(FieldName.Name).ToString.Trim,
                    .EmailSender = Row(FieldName.EmailSender).ToString.Trim,
                    .DisplayName = Row(FieldName.DisplayName).ToString.Trim,
                    .Subject = Row(FieldName.Subject).ToString,
                    .Body = Row(FieldName.Body).ToString,
                    .ProgramSec = Row(FieldName.ProgramSec).ToString.Trim,
                    .IdSec = If(IsDBNull(Row(FieldName.IdSec)), 0, CInt(Row(FieldName.IdSec))),
                    .SendViaMinetraWebService = Not IsDBNull(Row(FieldName.SendViaWebService)) AndAlso CBool(Row(FieldName.SendViaWebService))})
            Next
            Return Templates
        End Function

        Private Shared Function Filter(ByVal Field As String, ByVal Value As Object) As CoreFoundation.Common.DataLayer.CLS_GENERAL_FILTER
            Return New CoreFoundation.Common.DataLayer.CLS_GENERAL_FILTER(CoreFoundation.Common.DataLayer.CLS_GENERAL_FILTER.JoinFilterOperator.And, Field, CoreFoundation.Common.DataLayer.CLS_GENERAL_FILTER.Comparators.Equals, Value)
        End Function

        ''' <summary>
        ''' The template with that name, or Nothing.
        ''' </summary>
        Public Function GetEmailTemplate(ByVal Name As String) As CLS_EmailTemplateInfo
            Return Query(New List(Of CoreFoundation.Common.DataLayer.CLS_GENERAL_FILTER) From {Filter(FieldName.Name, If(Name, String.Empty))}).FirstOrDefault()
        End Function

        ''' <summary>
        ''' The template with that Id, or Nothing.
        ''' </summary>
        Public Function GetEmailTemplate(ByVal Id As Integer) As CLS_EmailTemplateInfo
            Return Query(New List(Of CoreFoundation.Common.DataLayer.CLS_GENERAL_FILTER) From {Filter(FieldName.Id, Id)}).FirstOrDefault()
        End Function

        ''' <summary>
        ''' The templates of the probe's program section (and section id when it is set); all of
        ''' them when the probe names no section.
        ''' </summary>
        Public Function FindBy(ByVal Probe As CLS_EmailTemplateInfo) As List(Of CLS_EmailTemplateInfo)
            Dim Filters As New List(Of CoreFoundation.Common.DataLayer.CLS_GENERAL_FILTER)
            If Probe IsNot Nothing AndAlso Not String.IsNullOrEmpty(Probe.ProgramSec) Then
                Filters.Add(Filter(FieldName.ProgramSec, Probe.ProgramSec))
                If Probe.IdSec > 0 Then Filters.Add(Filter(FieldName.IdSec, Probe.IdSec))
            End If
            Return Query(Filters)
        End Function

        ''' <summary>
        ''' Id and name of every template, for a look-up list.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Return eBOOK.DataLayer.Functions.GetSimpleQueryTable({FieldName.Id, FieldName.Name}, TableName(), String.Empty, Me.ConnectionString)
        End Function

        ''' <summary>
        ''' Inserts the template when its Id is 0, updates it when its Id is above 0, and removes the
        ''' template -Id when its Id is negated (xEBC570011 deletes so). Returns the template's Id, 0 once removed.
        ''' </summary>
        Public Function Save(ByVal Template As CLS_EmailTemplateInfo) As Integer
            Dim Values As New List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues) From {
                New CoreFoundation.Common.DataLayer.CLS_FieldValues(FieldName.Name, Template.Name, eBOOK.DataLayer.ModEnums.FieldType.Texto),
                New CoreFoundation.Common.DataLayer.CLS_FieldValues(FieldName.EmailSender, Template.EmailSender, eBOOK.DataLayer.ModEnums.FieldType.Texto),
                New CoreFoundation.Common.DataLayer.CLS_FieldValues(FieldName.DisplayName, Template.DisplayName, eBOOK.DataLayer.ModEnums.FieldType.Texto),
                New CoreFoundation.Common.DataLayer.CLS_FieldValues(FieldName.Subject, Template.Subject, eBOOK.DataLayer.ModEnums.FieldType.Texto),
                New CoreFoundation.Common.DataLayer.CLS_FieldValues(FieldName.Body, Template.Body, eBOOK.DataLayer.ModEnums.FieldType.Texto),
                New CoreFoundation.Common.DataLayer.CLS_FieldValues(FieldName.ProgramSec, Template.ProgramSec, eBOOK.DataLayer.ModEnums.FieldType.Texto),
                New CoreFoundation.Common.DataLayer.CLS_FieldValues(FieldName.IdSec, Template.IdSec, eBOOK.DataLayer.ModEnums.FieldType.Numero),
                New CoreFoundation.Common.DataLayer.CLS_FieldValues(FieldName.SendViaWebService, Template.SendViaMinetraWebService, eBOOK.DataLayer.ModEnums.FieldType.SiNo)}
            If Template.Id > 0 Then
                eBOOK.DataLayer.Functions.UpdateinBook(m_BookName, Values, Nothing, Template.Id, Me.ConnectionString)
            ElseIf Template.Id < 0 Then
                Using cn As New SqlConnection(Me.ConnectionString), cmd As New SqlCommand(String.Format("DELETE FROM {0} WHERE {1} = @id", TableName(), FieldName.Id), cn)
                    cmd.Parameters.AddWithValue("@id", -Template.Id)
                    cn.Open()
                    cmd.ExecuteNonQuery()
                End Using
                Return 0
            Else
                Template.Id = eBOOK.DataLayer.Functions.InsertinBook(m_BookName, Values, Nothing, Me.ConnectionString)
            End If
            Return Template.Id
        End Function

        ''' <summary>
        ''' Sends the (already filled) template to the recipients through the SMTP server of the
        ''' client configuration.
        ''' </summary>
        Public Sub SendEmail(ByVal Template As CLS_EmailTemplateInfo, ByVal Recipients As List(Of String))
            SendEmail(Template, Recipients, New CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration().GetConfig())
        End Sub

        ''' <summary>Sends the template to the recipients through the SMTP server that Config names.</summary>
        Public Sub SendEmail(ByVal Template As CLS_EmailTemplateInfo, ByVal Recipients As List(Of String), ByVal Config As CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo)
            If Config Is Nothing OrElse String.IsNullOrEmpty(Config.SmtpServer) Then Throw New Exception("No hay un servidor de correo configurado.")
            LORVAVEX.EVRERA.BusinessLayer.CLS_Email.SendEmailMessage(Config.SmtpServer, Config.SmtpPort, Config.SmtpLogin, Config.SmtpPass, Template.EmailSender,
                                                                    Template.DisplayName, Recipients.ToArray(), Template.Subject, Template.Body)
        End Sub

    End Class
End Namespace
