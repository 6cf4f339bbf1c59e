' Partial form class for a client configuration wizard. The finish handler of the connection page
' gathers everything into one configuration entity, in order. It commits pending data-bound edits
' and copies values from controls that are not bound. It asks the server to update its backup
' folder, then reads the optional logo and report-header images from the disk paths kept in the
' text boxes' Tag. Last, it copies the proxy and log settings, saves the entity and stores the
' report-header image as a file attachment. The folder-picker handlers share the bEnableEvents
' re-entrancy flag with the finish handler, and the PageValidating handlers stop navigation while
' required fields are blank.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.EVRERA.BusinessLayer
Imports System.IO

Namespace Welravia.Forms
Partial Public Class xESC320010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    Friend WithEvents EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents WizardPageBitacora As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GroupControlBitacora As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Read by the finish handler only while WizardPageBitacora is visible; the log page's
    ''' validator rejects blank text here.
    ''' </summary>
    Friend WithEvents SpinEditBitacoraDays As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents SpinEditBitacoraStorage As DevExpress.XtraEditors.SpinEdit

    ''' <summary>
    ''' Entity the finish handler fills field by field before passing it to
    ''' mclsClientConfiguration.Save; the logo and report-header bytes also live here until the
    ''' attachment is written.
    ''' </summary>
    Private mclsClientConfData As CLS_WelraviaConfigurationInfo
    ''' <summary>
    ''' Business object whose Save persists mclsClientConfData; it is called once per finish, after
    ''' all fields are assigned.
    ''' </summary>
    Private mclsClientConfiguration As CLS_ClientConfiguration

    ''' <summary>
    ''' Handles for wizard "Connection"
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub WizardPageConnection_FinishClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A bound of -1 declares a zero-length array, so "no file" is stored as empty data rather
        ' than Nothing when the Tag is blank.
        Dim strLogoFileToSave(-1) As Byte
        Dim streamLogoFile As FileStream = Nothing
        Dim liofLogoFileInfo As FileInfo

        Dim strReportHeaderImageToSave(-1) As Byte
        Dim streamReportHeaderImage As FileStream = Nothing
        Dim liofReportHeaderImageInfo As FileInfo
        Dim clsImageInfo As CLS_FileAttachInfo

        ' Back and Next are locked before any work and stay locked on every failure path; only a
        ' successful report-header attachment save at the end re-enables Next.
        DirectCast(Me.WizardPageConnection, DevExpress.XtraWizard.BaseWizardPage).AllowBack = False
        DirectCast(Me.WizardPageConnection, DevExpress.XtraWizard.BaseWizardPage).AllowNext = False

        ' bEnableEvents stops a second click from re-entering while a save is running; the Finally
        ' block always sets it back, including after an early Exit Sub.
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' EndCurrentEdit pushes any value still being typed in each bound control into its
                ' data source, so mclsClientConfData sees the latest edits before it is saved.
                txtDirectorioLogotipoCliente.DataBindings(cNC_WELRAVIA).BindingManagerBase.EndCurrentEdit()
                txtDirectorioArchivosGenerados.DataBindings(cNC_WELRAVIA).BindingManagerBase.EndCurrentEdit()
                prilazaKeepOriginal.DataBindings(cNC_WELRAVIA).BindingManagerBase.EndCurrentEdit()
                txtNomHeaderFiles.DataBindings(cNC_WELRAVIA).BindingManagerBase.EndCurrentEdit()
                txtDirectorioImagenes.DataBindings(cNC_WELRAVIA).BindingManagerBase.EndCurrentEdit()
                spbBackupFreq.DataBindings(cNC_WELRAVIA).BindingManagerBase.EndCurrentEdit()
                spbBackupHour.DataBindings(cNC_WELRAVIA).BindingManagerBase.EndCurrentEdit()
                prilazaEnableBackup.DataBindings(cNC_WELRAVIA).BindingManagerBase.EndCurrentEdit()
                txtBackupFolder.DataBindings(cNC_WELRAVIA).BindingManagerBase.EndCurrentEdit()

                ' The list position is cast directly to the frequency enum, so the item order in
                ' the control must match the enum's member order; index 0 maps to the first
                ' member.
                mclsClientConfData.BackupFrecuency = CType(SpinEditBackupFreq.SelectedIndex, CLS_WelraviaConfigurationInfo.backupsFrecuency)
                mclsClientConfData.OptionTypeId = CType(rgrCountConfigType.EditValue, Integer)
                mclsClientConfData.CultureFormat = CType(lkpCultureFormat.EditValue, String)

                Me.prilazaUseProxy.DataBindings(cNC_WELRAVIA).BindingManagerBase.EndCurrentEdit()

                'Se actualiza el directorio de backup del servidor
                SetProgramMessage("Actualizando directorio de respaldo del servidor")
                ' When the server cannot update its backup folder, nothing is saved; the Finally
                ' block still clears the status message and restores the cursor.
                If Not SendMessage_UpdateBackupServerFolder() Then
                    Exit Sub
                End If

                ' Three cases: blank text leaves Image untouched; text with a blank Tag clears
                ' Image to the empty array and ImageName to ""; a Tag holding a path loads that
                ' file.
                If Not String.IsNullOrEmpty(txtLogoArchivo.Text.Trim) Then
                    If Not String.IsNullOrEmpty(txtLogoArchivo.Tag) Then
                        liofLogoFileInfo = New FileInfo(CType(txtLogoArchivo.Tag, String))
                        If liofLogoFileInfo.Exists Then
                            streamLogoFile = New FileStream(liofLogoFileInfo.FullName, FileMode.Open, FileAccess.Read)
                            ' Sizes the buffer to exactly the file length (length minus one is the
                            ' upper bound); a file beyond Integer range makes the CType conversion
                            ' throw, and the outer Catch handles that.
                            ReDim strLogoFileToSave(CType(streamLogoFile.Length, Integer) - 1)
                            streamLogoFile.Read(strLogoFileToSave, 0, CType(streamLogoFile.Length, Integer))

                            ' 10485760 is 10 × 1024 × 1024 bytes. The file has already been read
                            ' into memory when this check runs, and the Exit Sub relies on Finally
                            ' to close the stream.
                            If streamLogoFile.Length > 10485760 Then
                                MessageBox.Show("El Archivo Especificado tiene un tamaño mayor al permitido. Debe ser menor de 10Mb.", "Archivo Invàlido", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Exit Sub
                            Else
                                With mclsClientConfData
                                    .Image = strLogoFileToSave
                                    .ImageName = liofLogoFileInfo.Name
                                End With
                            End If
                            ' Closed here on success; the Finally block closes it again, which
                            ' FileStream tolerates.
                            streamLogoFile.Close()
                        Else
                            MessageBox.Show(String.Format("El Archivo '{0}' no existe.", txtLogoArchivo.Text.Trim))
                            txtLogoArchivo.Focus()
                            Exit Sub
                        End If

                    Else
                        With mclsClientConfData
                            .Image = strLogoFileToSave
                            .ImageName = String.Empty
                        End With
                    End If
                End If

                ' Same three-way logic as the logo block, but it fills LogoFileData/LogoFileName.
                ' Those are the fields the attachment step below keys on.
                If Not String.IsNullOrEmpty(txtReportHeader.Text.Trim) Then
                    If Not String.IsNullOrEmpty(txtReportHeader.Tag) Then
                        liofReportHeaderImageInfo = New FileInfo(CType(txtReportHeader.Tag, String))
                        If liofReportHeaderImageInfo.Exists Then
                            streamReportHeaderImage = New FileStream(liofReportHeaderImageInfo.FullName, FileMode.Open, FileAccess.Read)
                            ReDim strReportHeaderImageToSave(CType(streamReportHeaderImage.Length, Integer) - 1)
                            streamReportHeaderImage.Read(strReportHeaderImageToSave, 0, CType(streamReportHeaderImage.Length, Integer))

                            If streamReportHeaderImage.Length > 10485760 Then
                                MessageBox.Show("El Archivo Especificado tiene un tamaño mayor al permitido. Debe ser menor de 10Mb.", "Archivo Invàlido", MessageBoxButtons.OK, MessageBoxIcon.Information)

                                Exit Sub
                            Else
                                With mclsClientConfData
                                    .LogoFileData = strReportHeaderImageToSave
                                    .LogoFileName = liofReportHeaderImageInfo.Name
                                End With
                            End If
                            streamReportHeaderImage.Close()
                        Else
                            MessageBox.Show(String.Format("El Archivo '{0}' no existe.", txtReportHeader.Text.Trim))
                            txtReportHeader.Focus()
                            Exit Sub
                        End If
                    Else
                        With mclsClientConfData
                            .LogoFileData = strReportHeaderImageToSave
                            .LogoFileName = String.Empty
                        End With
                    End If
                End If

                'save proxy'
                With mclsClientConfData
                    .ProxyServer = ProxyConfigControl.ProxyServer
                    .ProxyPort = ProxyConfigControl.ProxyPort
                    .ProxyDomain = ProxyConfigControl.ProxyDomain
                    .ProxyLogin = ProxyConfigControl.ProxyUserName
                    .ProxyPass = ProxyConfigControl.ProxyPass
                End With

                ' The log-retention values are only copied when their wizard page is shown;
                ' otherwise the entity keeps whatever it already held. Integer.Parse throws on a
                ' non-integer or fractional text, and the outer Catch reports it.
                If Me.WizardPageBitacora.Visible Then
                    With mclsClientConfData
                        .BitacoraDays = Integer.Parse(CType(SpinEditBitacoraDays.EditValue, String))
                        .BitacoraStorage = Integer.Parse(CType(SpinEditBitacoraStorage.EditValue, String))
                    End With
                End If

                ' Errors from saving are rethrown with a prefix, so the outer Catch logs and shows
                ' a message carrying both prefixes.
                Try
                    'Save clientData'
                    mclsClientConfiguration.Save(mclsClientConfData)

                    ' The attachment is written only when a report-header file name and data
                    ' exist; a cleared header (empty name) skips it and leaves Next disabled.
                    If Not String.IsNullOrEmpty(mclsClientConfData.LogoFileName) AndAlso Not mclsClientConfData.LogoFileData Is Nothing Then
                        Dim oAttachB As New CLS_FileAttach
                        ' The configuration image is kept as a single attachment keyed by the
                        ' program name "CLS_ClientConfiguration" and id 1; Nothing means none
                        ' exists yet, so a new record is built with the same key.
                        clsImageInfo = oAttachB.GetFileAttach(CStr("CLS_ClientConfiguration"), 1, False)
                        If clsImageInfo Is Nothing Then
                            clsImageInfo = New CLS_FileAttachInfo
                            With clsImageInfo
                                .ProgramSec = CStr("CLS_ClientConfiguration")
                                .IdSec = CInt("1")
                                .AttachDate = Now()
                                .FileName = mclsClientConfData.LogoFileName
                                .FileData = mclsClientConfData.LogoFileData
                            End With
                        Else
                            ' An existing attachment keeps its key and original AttachDate; only
                            ' its name and bytes are replaced.
                            clsImageInfo.FileData = mclsClientConfData.LogoFileData
                            clsImageInfo.FileName = mclsClientConfData.LogoFileName
                        End If
                        oAttachB.Save(clsImageInfo)

                        ' Reached only after both saves succeed, so Next opens only when the
                        ' configuration and its header image are stored.
                        DirectCast(Me.WizardPageConnection, DevExpress.XtraWizard.BaseWizardPage).AllowNext = True
                    End If
                Catch ex As Exception
                    Throw New Exception(String.Format("La configuración cliente no pudo ser guardada. {0}", ex.Message))

                End Try

            Catch ex As Exception
                Dim message As String = String.Format("Error al guardar la configuración cliente. {0}", ex.Message)
                ' Failures go to the Windows Application event log under the "Welravia" source and
                ' are also shown to the user; the exception is not rethrown.
                CLS_EventLog.WriteToEventLog(message, "Welravia", EventLogEntryType.Error, "Application")
                MessageBox.Show(message)
            Finally
                ' Covers the paths where Exit Sub or an exception left a stream open before its
                ' own Close ran.
                If streamLogoFile IsNot Nothing Then streamLogoFile.Close()
                If streamReportHeaderImage IsNot Nothing Then streamReportHeaderImage.Close()
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

    ''' <summary>
    ''' The folder-picker handlers below share one pattern: clear bEnableEvents and show the wait
    ''' cursor around SelectFolder. A click that arrives while another handler is running is
    ''' ignored.
    ''' </summary>
    Private Sub cmdBackupFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                SelectFolder(sender)

            Catch ex As Exception
                Throw (ex)
            End Try
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Button variant of the backup folder picker; SelectFolder receives the clicked editor as
    ''' sender.
    ''' </summary>
    Private Sub cmdBackupFolder_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                SelectFolder(sender)

            Catch ex As Exception
                Throw (ex)
            End Try
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the output directory box opens the same folder picker.
    ''' </summary>
    Private Sub txtDirectorioArchivosGenerados_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                SelectFolder(sender)

            Catch ex As Exception
                Throw (ex)
            End Try
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Button on the logo directory editor; it uses the same guard and picker as the other folder
    ''' handlers.
    ''' </summary>
    Private Sub txtDirectorioLogotipoCliente_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                SelectFolder(sender)

            Catch ex As Exception
                Throw (ex)
            End Try
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Only forward moves are checked, so the user can always go back; a blank logo directory box
    ''' blocks Next with the text set in ErrorText.
    ''' </summary>
    Private Sub WizardPageConnection_PageValidating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs)
        Try
            If e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                If String.IsNullOrEmpty(Me.txtDirectorioLogotipoCliente.Text) Then
                    e.Valid = False
                    e.ErrorText = "El nombre del servidor no puede estar en blanco."
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("No puede verificar la conexión a la base de datos", "Conexión al Servidor", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Checks run regardless of direction. When both fields are blank, the second assignment
    ''' overwrites ErrorText, so only the numbering message is shown.
    ''' </summary>
    Private Sub WizardPageConnection_PageValidating_1(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs)
        If String.IsNullOrEmpty(txtDirectorioArchivosGenerados.Text) Then
            e.Valid = False
            e.ErrorText = "Debe indicar el directorio donde se generaran los archivos al publicar los libros"
        End If

        ' CStr turns a Nothing EditValue into an empty string, so an unselected option fails this
        ' check.
        If String.IsNullOrEmpty(CStr(prilazaKeepOriginal.EditValue)) Then
            e.Valid = False
            e.ErrorText = "Debe de indicarse el tipo de configuración de la numeración."
        End If
    End Sub

    ''' <summary>
    ''' A blank day or storage value throws, and the Catch turns the exception text into the page's
    ''' error, which keeps the wizard on this page.
    ''' </summary>
    Private Sub WizardPageBitacora_PageValidating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles WizardPageBitacora.PageValidating

        Try
            If String.IsNullOrWhiteSpace(Me.SpinEditBitacoraDays.Text) Then
                Throw New Exception("Se intentó introducir un valor no válido en un subcontrol de edición de rangos. Proporcione un número entero positivo mayor que cero.")
            End If

            If String.IsNullOrWhiteSpace(Me.SpinEditBitacoraStorage.Text) Then
                Throw New Exception("Se intentó introducir un valor no válido en un subcontrol de edición de rangos. Proporcione un número entero positivo mayor que cero.")
            End If

        Catch ex As Exception
            e.Valid = False
            e.ErrorText = ex.Message
        End Try
    End Sub

End Class
End Namespace
