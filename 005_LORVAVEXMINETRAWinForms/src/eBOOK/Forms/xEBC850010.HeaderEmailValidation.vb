Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.Common
Imports LORVAVEX.MINETRA.WinForms.Common.Utilities
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout

Namespace eBook.Forms
    Partial Public Class xEBC850010
        Inherits eBookGeneralRibbonForm

#Region " Variables "

#End Region

#Region " [Public] Controles "

#End Region

#Region " [Private] Properties' "

        ''' <summary>
        ''' Esta propiedad almacena la información de negocio del tipo de Informe
        ''' </summary>
        Private ha As CLS_BookDataset
        ''' <summary>
        ''' ja.Id filters the email templates in VerifyEmailTemplateIcon, so ja must be set before
        ''' that method is called.
        ''' </summary>
        Private ja As CLS_IntegradorConfigInfo

        ''' <summary>
        ''' Esta propiedad almacena la configuracion del Integrador de Welravia
        ''' </summary>
        ''' <returns></returns>
        Private la As CLS_WelraviaConfigurationInfo

#End Region

#Region " [Private] Eventos "

        ''' <summary>
        ''' Este método se ejecuta cuando se presiona el botón de enviar información por correo electrónico
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub SendEmailBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As ItemClickEventArgs)

            ' Re-entrancy guard: a second click while a send is running, or while bEnableEvents is
            ' off elsewhere, exits without doing anything.
            If Not Me.bEnableEvents Then Exit Sub

            'Indicar que no hay eventos corriendo
            bEnableEvents = False

            Try

                Me.Cursor = Cursors.WaitCursor
                SetProgramMessage("Obteniendo lista de correos a enviar...")

                'Obtener la lista de correos a enviar
                Dim emailDestinationsList As List(Of String) = LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Email.GetSelectedEmailFields(Me.BookHeaderXtraUserControlPrincipal.Fields)

                'Obtener el archivo y el correo
                If Not emailDestinationsList Is Nothing AndAlso emailDestinationsList.Count > 0 Then

                    'Obtener el correo destino del primer campo seleccionado
                    Dim emailDestination As String = CStr(Me.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue(emailDestinationsList(0)))
                    ' Only the first selected email field is used, so the report goes to a single
                    ' recipient even when several fields are selected.
                    Dim emailRecipientsList As List(Of String) = New String() {emailDestination}.ToList

                    SetProgramMessage("Cargando configuración de envío de correo electrónico...")


                    'Obtener o crear la configuración de correo electrónico
                    Dim WelraviaEmailTemplateInfo As New CLS_EmailTemplateInfo With {.DisplayName = la.ClientName,
                                                                                    .EmailSender = la.SmtpLogin,
                                                                                    .Name = "Reporte Encuesta Servicio de Capacitación",
                                                                                    .Destinatarios = emailRecipientsList}

                    ' The user can edit the template here. A Nothing result is treated as a
                    ' cancel, and no mail is sent.
                    WelraviaEmailTemplateInfo = LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Email.ShowAndEditEmailTemplateConfig(WelraviaEmailTemplateInfo)

                    'Enviar el correo electrónico si es necesario
                    If Not WelraviaEmailTemplateInfo Is Nothing Then

                        SetProgramMessage("Enviando correo electrónico a los correos configurados...")
                        ' The SMTP server, port, credentials and SSL flag always come from la. The
                        ' sender and display name come from the edited template, so la must be
                        ' loaded before this runs.
                        LORVAVEX.EVRERA.BusinessLayer.CLS_Email.SendEmailMessage(la.SmtpServer, la.SmtpPort, la.SmtpLogin, la.SmtpPass, WelraviaEmailTemplateInfo.EmailSender, WelraviaEmailTemplateInfo.DisplayName, emailRecipientsList, WelraviaEmailTemplateInfo.Subject, WelraviaEmailTemplateInfo.Body, False, True, WelraviaEmailTemplateInfo.FilesPath, la.SmtpSSL)
                        ' This is reached only if SendEmailMessage returned without throwing.
                        MessageBox.Show("Correo enviado exitosamente", "Envío correcto", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End If


                Else
                    'Lanzar la excepción
                    Throw New Exception("No se encontró ningún correo para el envío del reporte. Por favor, valide la configuración de correos del Cliente")
                End If

            Catch ex As Exception
                ' Errors are shown to the user and not rethrown, so the empty-recipient exception
                ' above also ends up here.
                MessageBox.Show(String.Format("Ocurrió un error al enviar el correo electrónico:" & vbCrLf & vbCrLf & "{0}", ex.Message))
            Finally
                ' The Finally block always clears the status, restores the cursor and re-enables
                ' events, even after a failure or cancel.
                Me.SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default

                'Indicar que el usuario terminó de correr eventos
                Me.bEnableEvents = True

            End Try

        End Sub

#End Region

#Region " [Public] Métodos "

        ''' <summary>
        ''' Este método se encarga de agregar un botón de correo electrónico
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub VerifyEmailTemplateIcon()

            'Traer todas las plantillas de correo por Sección
            Dim emailTemplateList As List(Of CLS_EmailTemplateInfo) = New CLS_EmailTemplate().FindBy(New CLS_EmailTemplateInfo With {.IdSec = ja.Id, .ProgramSec = [Enum].GetName(GetType(CLS_EmailTemplateInfo.MailTypes), CLS_EmailTemplateInfo.MailTypes.Header)})

            'Validar si hay plantillas para agregar al Ribbon
            If Not emailTemplateList Is Nothing Then

                ' An empty list adds no buttons and leaves the ribbon group unchanged.
                If emailTemplateList.Count > 0 Then

                    'Agregar un botón al Ribbon
                    For Each emailTemplateInfo As CLS_EmailTemplateInfo In emailTemplateList

                        'Crear el botón
                        Dim emailBarButtonItem As New BarButtonItem()

                        With emailBarButtonItem

                            .Caption = emailTemplateInfo.Name
                            .Description = emailTemplateInfo.Name
                            ' The control name is built from the template name, for example
                            ' "Invite" gives "RibbonBarButtonItemInvite".
                            .Name = "RibbonBarButtonItem" & emailTemplateInfo.Name
                            .LargeImageIndex = eRibbonIconGroups.email
                            ' Every template button shares one click handler, so Tag carries the
                            ' template Id to tell them apart.
                            .Tag = emailTemplateInfo.Id

                            'Agregar el botón
                            Me.MailRibbonPageGroup.ItemLinks.Insert(Me.MailRibbonPageGroup.ItemLinks.Count - 1, emailBarButtonItem)

                            'Agregar la funcionalidad al botón
                            AddHandler .ItemClick, AddressOf SendEmailBarButtonItem_ItemClick

                        End With

                    Next

                End If

            End If

        End Sub

        ''' <summary>
        ''' Este metodo se encarga de enlazar los controles del formulario a la entidad de negocio
        ''' </summary>
        Public Sub BindControls()

            Try

                SetProgramMessage("Recuperando información inicial...")

                'Enlazar propiedades a campos
                SetProgramMessage("Enlazando la información inicial...")

                ' The table is filtered to the current client: the client-id field is compared
                ' with ClientId, so ClientId 15 gives "<client-id field> = 15".
                ha = New CLS_BookDataset("HeaderTable", String.Format("{0} = {1}", CLS_GeneralType.FIELDS_ClienteId, Me.ClientId))

                'Asignar la propiedad de la configuración del  objeto de negocio
                Me.HeaderDataNavigator.DataSource = ha.HeaderTable

                'Enlazar el campo del id del cliente
                ha.HeaderTable.Columns(CLS_GeneralType.FIELDS_ClienteId).DefaultValue = Me.ClientId

                'Asignar valores por defecto a los campos que se necesiten...
                ha.HeaderTable.Columns("IsDummy").DefaultValue = False

                'Asignar los valores posteriores a la entidad de negocio
                'ELEMENTO
                CType(Me.ElementIdTextEdit, Control).DataBindings.Add("Text", ha.HeaderTable, "ElementId")
                ' The cast to Control is needed to reach DataBindings. Each editor's Text is bound
                ' to one column of HeaderTable.
                CType(Me.ElementNameTextEdit, Control).DataBindings.Add("Text", ha.HeaderTable, "ElementName")
                'CICLO
                CType(Me.CicloIdTextEdit, Control).DataBindings.Add("Text", ha.HeaderTable, GeneralBookFields.FIELDS_CicloId)
                ' The cycle name and both cycle dates are bound as Text, so the dates travel
                ' through the table in whatever text form the column converts to and from.
                CType(Me.CicloNombreTextEdit, Control).DataBindings.Add("Text", ha.HeaderTable, GeneralBookFields.FIELDS_CicloNombre)
                CType(Me.CicloFechaDesdeTextEdit, Control).DataBindings.Add("Text", ha.HeaderTable, GeneralBookFields.FIELDS_CicloFechaDesde)
                CType(Me.CicloFechaHastaTextEdit, Control).DataBindings.Add("Text", ha.HeaderTable, GeneralBookFields.FIELDS_CicloFechaHasta)
                'CAMPUS
                CType(Me.CampusIdTextEdit, Control).DataBindings.Add("Text", ha.HeaderTable, GeneralBookFields.FIELDS_CampusId)
                'ACTIVE
                CType(Me.IsDummyCheckEdit, Control).DataBindings.Add("Checked", ha.HeaderTable, "IsDummy")

                'Deshabilitar la carga de archivos
                Me.DisableFileUpload()

            Catch ex As Exception
                MessageBox.Show(String.Format("Ocurrió un Error al Enlazar la información inicial:" & vbCrLf & vbCrLf & "{0}", ex.Message))
            End Try

        End Sub

#End Region

#Region " [Private] Métodos "

        ''' <summary>
        ''' Este método finaliza el enlace de controles lanzando una excepcion si ocurre algo
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub EndCurrentEditControls()

            Dim i As Int32

            ' This pushes any pending Text edit of each header editor into HeaderTable. It must
            ' run before reading or validating the row, or the last typed value may be missing.
            For i = 0 To Me.HeaderLayoutControlGroup.Items.Count - 1

                'Obtener el Control
                Dim headerControl As LayoutControlItem = Me.HeaderLayoutControlGroup(i)

                Me.EndCurrentEdit(headerControl.Control, "Text")

            Next

        End Sub

        ''' <summary>
        ''' Este método se encarga de finalizar los enlaces de los controles con la entidad de manejo de logica de negocio
        ''' en el caso de que algún control falle
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub EndCurrentEdit(ByVal control As Control, ByVal propertyName As String)

            Try
                ' Controls with no bindings are skipped, so unbound layout items do not fail the
                ' loop.
                If control.DataBindings.Count > 0 Then
                    If Not control.DataBindings.Item(propertyName).BindingManagerBase Is Nothing Then
                        ' Only the binding's own manager is committed. A failure is reported to
                        ' the user and not rethrown, so the caller continues.
                        control.DataBindings.Item(propertyName).BindingManagerBase.EndCurrentEdit()
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Ocurrió un error al aplicar los cambios, al controlar unos de sus campos asociados al informe es posible que el valor no sea el mismo que aparece en pantalla, por favor vuelva a inicializar la información" & vbCrLf & vbCrLf & "{0}", ex.Message))
            End Try

        End Sub

        Private Sub CancelCurrentEdit(ByVal control As Control, ByVal propertyName As String)

            Try
                If control.DataBindings.Count > 0 Then
                    If Not control.DataBindings.Item(propertyName).BindingManagerBase Is Nothing Then
                        ' This reverts the pending edit to the table's current value instead of
                        ' committing it.
                        control.DataBindings.Item(propertyName).BindingManagerBase.CancelCurrentEdit()
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Ocurrió un error al retornar el valor, al controlar uno de sus campos asociados al informe es posible que el valor no sea el mismo que tenía en la base de datos, por favor vuelva a inicializar la información" & vbCrLf & vbCrLf & "{0}", ex.Message))
            End Try

        End Sub

        ''' <summary>
        ''' Este método se encarga de señalar a la clase lógica de negocio los cambios en los datos al presionar alguna acción
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function ValidateInformation() As Boolean

            Dim idx As Int32

            Try

                If Not Me.AdditionalBooks Is Nothing Then
                    If Me.AdditionalBooks.Count > 0 Then

                        ' The loop starts at 1, so tab page 0 is never checked here. Only the
                        ' first control of each later page is inspected.
                        For idx = 1 To Me.XtraTabControl1.TabPages.Count - 1

                            Dim objControl As Object = Me.XtraTabControl1.TabPages(idx).Controls(0)

                            If GetType(BookHeaderXtraUserControl).Equals(objControl.GetType) Then

                                Dim objBookHeader As BookHeaderXtraUserControl = CType(objControl, BookHeaderXtraUserControl)
                                ' The first additional book with invalid data stops validation and
                                ' returns False.
                                If Not objBookHeader.objDocumentUI.DataIsValid Then Return False

                            End If
                        Next
                    End If
                End If

                Dim intCtr As Int32

                For intCtr = 0 To Me.HeaderLayoutControlGroup.Items.Count - 1

                    Dim headerGroup As LayoutItem = Me.HeaderLayoutControlGroup(intCtr)
                    ' Each item is read both as a LayoutItem for its caption and as a
                    ' LayoutControlItem for its editor. If the cast fails, the Catch block makes
                    ' the function return False.
                    Dim headerControl As LayoutControlItem = Me.HeaderLayoutControlGroup(intCtr)

                    ' A bold caption marks a field as required. Required fields with empty text
                    ' block saving.
                    If headerGroup.AppearanceItemCaption.Font.Bold = True AndAlso String.IsNullOrEmpty(headerControl.Control.Text) Then
                        ' The colon is stripped from the caption for the message, so "Ciclo:" is
                        ' shown as "Ciclo".
                        MessageBox.Show(String.Format("Por favor llene {0} ya que es un campo obligatorio", Replace(headerGroup.Text, ":", String.Empty)))
                        Return False
                    End If

                Next

                ' Header-specific checks run only after all required fields are filled.
                If Not Me.ValidateHeaderData() Then
                    Return False
                End If

                Return True

            Catch ex As Exception
                ' After an exception no Return runs, so the function returns False, the Boolean
                ' default.
                MessageBox.Show(String.Format("Ocurrió un error al validar la información:" & vbCrLf & vbCrLf & "{0}", ex.Message))
            End Try

        End Function

        ''' <summary>
        ''' Este evento se genera a partir del momento que se requiere definir el tipo de 
        ''' elemento se crea un identificador para mantenerlo como una constante de codigo.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Protected Overrides Function SetElementType() As CLS_OptionTypeInfo.eMinetraElement
            ' Tells the base form that this screen handles the Header element type.
            Return CLS_OptionTypeInfo.eMinetraElement.Header
        End Function

        ''' <summary>
        ''' Este método habilita la opción de carga de archivos para el módulo en mención
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub EnableFileUpload()

            ' File upload and manual entry are mutually exclusive. Enabling upload disables the
            ' navigator and the manual entry control.
            Me.UploadFileControl.Enabled = True
            Me.UploadFileControl.Visible = True

            Me.HeaderDataNavigator.Enabled = False
            Me.ManualEntryControl.Enabled = False

        End Sub

        ''' <summary>
        ''' Este método deshabilita la opción de carga de archivos para el módulo en mención
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub DisableFileUpload()

            'Deshabilita la carga de archivos
            Me.UploadFileControl.Enabled = False
            Me.UploadFileControl.Visible = False

            ' This is the reverse of EnableFileUpload: navigation and manual entry are available
            ' again.
            Me.HeaderDataNavigator.Enabled = True

            Me.ManualEntryControl.Enabled = True

        End Sub

        ''' <summary>
        ''' Valida la información del elemento a guardar
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function ValidateElement() As Boolean
            Try
                ' Trim makes a whitespace-only Id count as missing.
                If String.IsNullOrEmpty(Me.ElementIdTextEdit.Text.Trim) Then
                    MessageBox.Show("El ID del Elemento no fue identificado. Por favor vuelva a inicializar el informe.")
                    Me.ElementIdTextEdit.Focus()
                    Return False
                End If
                Return True
            Catch ex As Exception
                ' After an exception this returns False, the Boolean default.
                MessageBox.Show(String.Format("Ocurrió un error al validar la información de Elemento:" & vbCrLf & vbCrLf & "{0}", ex.Message))
            End Try

        End Function

        ''' <summary>
        ''' Valida la información del Cliente
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function ValidateClient() As Boolean
            ' A ClientId of zero or below means the client was not identified, and the form cannot
            ' be saved.
            If Me.ClientId <= 0 Then
                MessageBox.Show("El ID del Cliente no fue identificado. Por favor vuelva a inicializar el informe.")
                Return False
            End If
            Return True
        End Function

        ''' <summary>
        ''' Este método genera un tipo de archivos especifico utilizado como filtro para buscar cargar plantillas.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetFileFilter() As String
            Return Nothing
        End Function

#End Region

    End Class

End Namespace
