' Keeps a grid of e-mail templates, filtered by the ProgramSec and IdSec properties, and lets the
' user create, edit, delete, export, print and search them. Creating and editing both open
' xFrmMailTemplate as a dialog, copy its fields into a CLS_EmailTemplateInfo, pass it to the
' CLS_EmailTemplate business object's Save, and then call ListTemplate to reload the grid. Every
' ribbon handler except the find-panel one checks the shared bEnableEvents flag, clears it while
' working and restores it in its Finally block, so clicks that arrive meanwhile are ignored. The
' grid is first filled on the form's first activation, so ProgramSec and IdSec must be set before
' the form is shown.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA

Namespace eBook.Forms
''' <summary>
''' Plantillas de correo electrónico.
''' </summary>
Public Class xEBC570011
    ''' <summary>
    ''' Constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' The designer creates GridControl1, GridView1 and the ribbon items here, and every
        ' handler below relies on them existing.
        Me.InitializeComponent()
    End Sub
    ''' <summary>
    ''' Handles New Ribbon Button.
    ''' </summary>
    Private Sub BarButtonItem1ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles NewBarButtonItem.ItemClick
        ' Guard used by all the ribbon handlers: while another handler has bEnableEvents cleared,
        ' this click does nothing.
        If bEnableEvents = False Then
            Return
        End If
        Dim frmMailTemplate2 As xFrmMailTemplate
        Dim emailBodyAttached As List(Of String) = Nothing
        Try
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            ' The template dialog opens only when the client configuration holds a non-empty SMTP
            ' server name; otherwise the Else branch shows a message and nothing is created.
            If String.IsNullOrEmpty((New CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration).GetConfig.SmtpServer) = False Then
                frmMailTemplate2 = New xFrmMailTemplate
                With frmMailTemplate2
                    .DisplaySendButton = False
                    ' The user's address becomes the default sender only if it is not Nothing and
                    ' not blank after trimming; otherwise the dialog keeps its own default.
                    If gUsuario.Correo Is Nothing = False Then
                        If gUsuario.Correo.Trim = String.Empty = False Then
                            .SenderEmailAddress = gUsuario.Correo
                        End If
                    End If
                    .DisplayName = gUsuario.Nombre

                    If String.IsNullOrEmpty(Me.ProgramSec) = False Then
                        ' The web-service send option is shown, and IdSec passed as IntegradorId,
                        ' only when ProgramSec exactly matches the enum member's name, Commercial;
                        ' any other value, or an empty one, hides it.
                        If (Me.ProgramSec = [Enum].GetName(GetType(CLS_EmailTemplateInfo.MailTypes), CLS_EmailTemplateInfo.MailTypes.Commercial)) Then
                            .prilazaSendViaMinetraWebService.Visible = True
                            .IntegradorId = Me.IdSec
                        End If
                    End If
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' Names already in the grid go to xSaveAs as NotAllowedNames so they are
                        ' rejected. With zero rows the list stays Nothing. The cast assumes
                        ' DataSource enumerates CLS_EmailTemplateInfo items, as ListTemplate
                        ' binds.
                        If Me.GridView1.RowCount > 0 Then
                            emailBodyAttached = New List(Of String)
                            For Each fila As CLS_EmailTemplateInfo In CType(Me.GridControl1.DataSource, System.Collections.IEnumerable)
                                emailBodyAttached.Add(fila.Name)
                            Next
                        End If
                        Dim frmSaveAs As New Common.Forms.xSaveAs
                        With frmSaveAs
                            .Text = "Modelo Correo Electrónico"
                            .Intructions = "Seleccione del listado una plantilla ya existente o escriba el nombre de una nueva plantilla."
                            .FieldPrompt = "Plantilla"
                            .NotAllowedNames = emailBodyAttached
                            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                                ' No Id is set on the new object, so Save treats it as new and
                                ' returns the identifier it gets. The dialog's values are read
                                ' after it closes.
                                Dim newEmailTemplate As New CLS_EmailTemplateInfo
                                With newEmailTemplate
                                    .Body = frmMailTemplate2.EmailBody
                                    .DisplayName = frmMailTemplate2.DisplayName
                                    .EmailSender = frmMailTemplate2.SenderEmailAddress
                                    .Name = frmSaveAs.SelectedName
                                    .Subject = frmMailTemplate2.Subject
                                    .SendViaMinetraWebService = frmMailTemplate2.SendViaMinetraWebService
                                    .ProgramSec = Me.ProgramSec
                                    .IdSec = Me.IdSec
                                End With
                                Try
                                    ' Only a positive returned id leads to saving attachments and
                                    ' reports, refreshing the grid and showing the success
                                    ' message; zero or a negative value ends quietly.
                                    Dim emailTemplateId As Integer = (New BusinessLayer.InternalBooks.CLS_EmailTemplate).Save(newEmailTemplate)
                                    If emailTemplateId > 0 Then
                                        Dim filePath As String
                                        Dim fileAttachBAL As New BusinessLayer.CLS_FileAttach
                                        If Not frmMailTemplate2.FilesPath Is Nothing AndAlso frmMailTemplate2.FilesPath.Count > 0 Then
                                            Dim fileSaved As EntityObjects.CLS_FileAttachInfo
                                            ' Each attachment row is linked to the template by
                                            ' IdSec = emailTemplateId under the fixed ProgramSec
                                            ' "EBOOK".
                                            For Each filePath In frmMailTemplate2.FilesPath
                                                fileSaved = New EntityObjects.CLS_FileAttachInfo
                                                With fileSaved
                                                    .AttachDate = Now.Date
                                                    .IdSec = emailTemplateId
                                                    .ProgramSec = "EBOOK"
                                                    ' The name is the text after the last backslash and
                                                    ' the type is the uppercased text after the last
                                                    ' dot: "C:\docs\Offer.pdf" gives FileName
                                                    ' "Offer.pdf" and ContentType "PDF"; a name without
                                                    ' a dot, such as "README", is uppercased whole.
                                                    .FileName = filePath.Split("\").Last
                                                    .FileData = System.IO.File.ReadAllBytes(filePath)
                                                    .ContentType = filePath.Split("\").Last.Split(".").Last.ToString().ToUpper
                                                End With
                                                ' Files are saved one at a time, so an exception
                                                ' partway through goes to the inner Catch while the
                                                ' template and the earlier files stay saved.
                                                fileAttachBAL.Save(fileSaved)
                                            Next
                                        End If
                                        'Save report
                                        If Not frmMailTemplate2.ReportList Is Nothing AndAlso frmMailTemplate2.ReportList.Count > 0 Then
                                            Dim oReportBAL As New BusinessLayer.CLS_ReportBAL
                                            Dim DsReporteEncabezado As New BusinessLayer.CLS_BookDataset("ReportHeader")
                                            Dim rwReporte As DataRow
                                            ' Each selected report id gets a header row whose
                                            ' IntFileAttachId holds the template id, and Update is
                                            ' called after each row rather than once at the end.
                                            For Each reportid As Integer In frmMailTemplate2.ReportList
                                                rwReporte = DsReporteEncabezado.HeaderTable.NewRow
                                                rwReporte("IntReportId") = reportid
                                                rwReporte("IntFileAttachId") = emailTemplateId
                                                DsReporteEncabezado.HeaderTable.Rows.Add(rwReporte)
                                                DsReporteEncabezado.Update()
                                            Next
                                        End If
                                        ' Reload from the business layer so the new template
                                        ' appears with its stored values.
                                        Me.ListTemplate()
                                        MessageBox.Show("Plantilla creada exitosamente.",
                                                        My.Application.Info.Title,
                                                        MessageBoxButtons.OK,
                                                        MessageBoxIcon.Information)
                                    End If
                                Catch ex As Exception
                                    ' Errors from saving are shown here, and control continues
                                    ' normally so the outer Finally still restores the cursor and
                                    ' the flag.
                                    MessageBox.Show(ex.Message)
                                End Try
                            End If
                        End With
                    End If
                    ' Drops the reference once the dialog is finished, whatever its result.
                    frmMailTemplate2 = Nothing
                End With
            Else
                MessageBox.Show("Servidor SMTP no configurado.")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al crear la nueva plantilla." & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub
    ''' <summary>
    ''' Handles Modify Ribbon Button.
    ''' </summary>
    Private Sub BarButtonItem2ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ModifyBarButtonItem.ItemClick
        If bEnableEvents = False Then
            Return
        End If
        Dim TheSelectedEmailTemplate As CLS_EmailTemplateInfo, frmMailTemplate As xFrmMailTemplate
        Try
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            ' Nothing happens unless a row is focused and its type is exactly
            ' CLS_EmailTemplateInfo. Equals on the Type objects rejects group rows and derived
            ' types.
            If Me.GridView1.GetFocusedRow Is Nothing = False Then
                If GetType(CLS_EmailTemplateInfo).Equals(Me.GridView1.GetFocusedRow.GetType) Then
                    TheSelectedEmailTemplate = CType(Me.GridView1.GetFocusedRow, CLS_EmailTemplateInfo)
                    frmMailTemplate = New xFrmMailTemplate
                    With frmMailTemplate
                        ' Carrying the existing Id into the dialog and back into Save makes this
                        ' an update of the same record, not a new one.
                        .IdMailTemplate = TheSelectedEmailTemplate.Id
                        .SenderEmailAddress = TheSelectedEmailTemplate.EmailSender
                        .DisplayName = TheSelectedEmailTemplate.DisplayName
                        .Subject = TheSelectedEmailTemplate.Subject
                        .EmailBody = TheSelectedEmailTemplate.Body
                        .SendViaMinetraWebService = TheSelectedEmailTemplate.SendViaMinetraWebService
                        .DisplaySendButton = False

                        If String.IsNullOrEmpty(Me.ProgramSec) = False Then
                            If (Me.ProgramSec = [Enum].GetName(GetType(CLS_EmailTemplateInfo.MailTypes), CLS_EmailTemplateInfo.MailTypes.Commercial)) Then
                                .prilazaSendViaMinetraWebService.Visible = True
                                .IntegradorId = Me.IdSec
                            End If
                        End If
                        If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                            ' The edited values are written straight into the object bound to the
                            ' grid before Save runs. If Save throws, the grid keeps showing them
                            ' until the next ListTemplate.
                            TheSelectedEmailTemplate.EmailSender = .SenderEmailAddress
                            TheSelectedEmailTemplate.DisplayName = .DisplayName
                            TheSelectedEmailTemplate.Subject = .Subject
                            TheSelectedEmailTemplate.Body = .EmailBody
                            TheSelectedEmailTemplate.SendViaMinetraWebService = .SendViaMinetraWebService

                            Try
                                Dim idEmailTemplate As Integer = (New BusinessLayer.InternalBooks.CLS_EmailTemplate).Save(TheSelectedEmailTemplate)
                                ' A positive id refreshes the grid and shows the success text; any
                                ' other result leaves the grid as it is, with no message.
                                If idEmailTemplate > 0 Then
                                    Me.ListTemplate()
                                    MessageBox.Show("Plantilla creada exitosamente.",
                                                    My.Application.Info.Title,
                                                    MessageBoxButtons.OK,
                                                    MessageBoxIcon.Information)
                                End If
                            Catch ex As Exception
                                MessageBox.Show(ex.Message)
                            End Try
                        End If
                    End With
                    frmMailTemplate = Nothing
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error al editar la plantilla seleccionada. " & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub
    ''' <summary>
    ''' Handles Delete Ribbon Button.
    ''' </summary>
    Private Sub BarButtonItem3ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        If bEnableEvents = False Then
            Return
        End If
        Dim TheSelectedEmailTemplate As CLS_EmailTemplateInfo, itemRemove As CLS_EmailTemplateInfo
        Try
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            If Me.GridView1.GetFocusedRow Is Nothing = False Then
                If GetType(CLS_EmailTemplateInfo).Equals(Me.GridView1.GetFocusedRow.GetType) Then
                    TheSelectedEmailTemplate = CType(Me.GridView1.GetFocusedRow, CLS_EmailTemplateInfo)
                    ' Deleting goes ahead only after an explicit Yes; the prompt quotes the
                    ' template's Name.
                    If MessageBox.Show(String.Format("Realmente desea eliminar la plantilla ""{0}""?", TheSelectedEmailTemplate.Name), My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' An Id of 0 is skipped, so only templates that already have a stored Id
                        ' can be deleted.
                        If TheSelectedEmailTemplate.Id <> 0 Then
                            itemRemove = TheSelectedEmailTemplate
                            ' Deletion is signalled to Save by negating the Id, for example 42
                            ' becomes -42. itemRemove refers to the same object, so this changes
                            ' the row bound to the grid.
                            TheSelectedEmailTemplate.Id = itemRemove.Id * -1
                            Try
                                Dim idEmailTemplate As Integer = (New BusinessLayer.InternalBooks.CLS_EmailTemplate).Save(TheSelectedEmailTemplate)
                                ' Zero or more counts as success here, unlike the positive check
                                ' used when creating and editing.
                                If idEmailTemplate >= 0 Then
                                    Me.ListTemplate()
                                End If
                            Catch ex As Exception
                                ' Negating again restores the original Id, for example -42 back to
                                ' 42, so the grid row is valid again after a failed delete.
                                TheSelectedEmailTemplate.Id = TheSelectedEmailTemplate.Id * -1
                                MessageBox.Show(ex.Message)
                            End Try
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error al eliminar la plantilla seleccionada. " & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub
    ''' <summary>
    ''' Handles Export To Excel Ribbon Button.
    ''' </summary>
    Private Sub BarButtonItem4ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        If bEnableEvents = False Then
            Return
        End If
        Try
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Me.SetProgramMessage(My.Resources.Messages.EXPORT_TO_EXCEL)
            ' Lets the status message paint before the export, which blocks the UI thread.
            Application.DoEvents()
            ' Exports whatever GridControl1 currently shows and opens the resulting file.
            Common.Classes.CLS_Excel.ExportAndOpenExcelFile(Me.GridControl1)
        Catch ex As Exception
            MessageBox.Show("Error al exportar a Excel. " & ex.Message)
        Finally
            Me.SetProgramMessage(String.Empty)
            Me.Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub
    ''' <summary>
    ''' Handles Form Activation Event.
    ''' </summary>
    Private Sub FrmEmilActivated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' bStart makes the load run only on the first activation; later activations, such as
        ' returning from a dialog, do not reload the grid.
        If bStart = True Then
            bStart = False
            If bEnableEvents = True Then
                Try
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor
                    Me.FormNameBarStaticItem.Caption = Me.Name
                    ' The find panel is opened before the data loads, so search is available as
                    ' soon as rows appear.
                    Me.GridView1.ShowFindPanel()
                    Me.SetProgramMessage(My.Resources.Messages.RETRIEVE_THE_DATA)
                    ' When the book named by the email template business object does not exist,
                    ' the form shows the licence message and closes instead of listing. The
                    ' Finally block still runs after Close.
                    If (New BusinessLayer.CLS_Book).ChkifBookExists((New BusinessLayer.InternalBooks.CLS_EmailTemplate).BookName) Then
                        Me.ListTemplate()
                    Else
                        MessageBox.Show(My.Resources.Messages.LICENSE_NOT_EXIST)
                        Me.Close()
                    End If
                Catch ex As Exception
                    MessageBox.Show("Error al cargar la pantalla. " & ex.Message)
                Finally
                    Me.SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles Print Preview Ribbon Button
    ''' </summary>
    Private Sub xEBC570011ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        ' Uses the same bEnableEvents guard as the other handlers, written as a positive test
        ' around the whole body.
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Me.GridView1.ShowPrintPreview()
            Catch ex2 As Global.System.Exception
                ' The print error text is inserted into My.Resources.Messages.PRINT_MESSAGE through
                ' String.Format.
                MessageBox.Show(String.Format(My.Resources.Messages.PRINT_MESSAGE, ex2.Message))
            Finally
                ' Clears the status line as the other handlers do, although this handler sets no
                ' message.
                Me.SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Handles Find Panel Ribbon Button
    ''' </summary>
    Private Sub BarButtonItem6ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem3.ItemClick
        ' No bEnableEvents guard, so this works even while another handler is running.
        Me.GridView1.ShowFindPanel()
    End Sub
    ''' <summary>
    ''' List Email Template Informations on grid.
    ''' </summary>
    Private Sub ListTemplate()
        Dim oEmailTemplateBAL As New BusinessLayer.InternalBooks.CLS_EmailTemplate
        ' An empty CLS_EmailTemplateInfo works as the search filter. It gets ProgramSec and IdSec
        ' only when ProgramSec is non-empty; otherwise FindBy is called with the blank filter.
        Dim emailTemplateFields As New CLS_EmailTemplateInfo
        If String.IsNullOrEmpty(Me.ProgramSec) = False Then
            emailTemplateFields.ProgramSec = Me.ProgramSec
            emailTemplateFields.IdSec = Me.IdSec
        End If
        ' Binding the FindBy result replaces the previous DataSource, so the grid only shows what
        ' was just loaded, and the create and edit handlers read rows back from this binding.
        Me.GridControl1.DataSource = oEmailTemplateBAL.FindBy(emailTemplateFields)
        ' Column widths are recalculated after each reload to fit the new contents.
        Me.GridView1.BestFitColumns()
    End Sub
    ''' <summary>
    ''' Descripción del Programa
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ProgramSec As String
    ''' <summary>
    ''' Llave primaria entidad Seguimiento Correspondencia.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IdSec As Integer
End Class


End Namespace
