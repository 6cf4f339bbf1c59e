' Loads one client configuration record into a DevExpress ribbon form, binds the form's editors to
' it and lets the user edit backup, e-mail, proxy, culture, theme and favourite-menu settings.
' Load fetches the record, fills the combo lists and then calls SetProxySetting, which binds every
' editor to configeInfo and copies the proxy fields. The wizard's step validation can swap
' configeInfo for a chosen employee's record and then rebinds. The shared flags bStart and
' bEnableEvents block re-entry: each guarded handler clears bEnableEvents on entry and sets it
' again in Finally, so change events fired while controls are filled are ignored. On close, the
' theme stored for the logged-in user is applied again.
Imports DevExpress.XtraEditors

Imports LORVAVEX.EVRERA.BusinessLayer.CLS_EventLog

Imports System.Globalization
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.WinForms.Common.Enums
Imports DevExpress.XtraBars
Imports DevExpress.XtraLayout
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraWizard
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects

Namespace Welravia.Forms
    Partial Public Class xESC320010
        Inherits eBookGeneralRibbonForm

#Region "Properties"
        Friend WithEvents EmptySpaceItem1 As EmptySpaceItem
        ''' <summary>
        ''' Every editor binding made in SetProxySetting points at this instance, so after replacing
        ''' it SetProxySetting must run again or the editors keep writing to the old object.
        ''' </summary>
        Friend WithEvents configeInfo As CLS_WelraviaConfigurationInfo
        Friend WithEvents client As CLS_ClientConfiguration

#End Region
#Region "Form"

        ''' <summary>
        ''' The body runs once. bStart is cleared before anything else so later Load events skip it,
        ''' and bEnableEvents stays False while lists are filled so other handlers ignore the
        ''' resulting change events.
        ''' </summary>
        Private Sub xESC320010_Load(sender As Object, e As EventArgs)
            If bStart Then
                bStart = False
                If bEnableEvents Then
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor
                    Try
                        ' show form name
                        FormNameBarStaticItem.Caption = Me.Name
                        Me.client = New CLS_ClientConfiguration
                        Me.configeInfo = client.GetConfig()
                        ' GetConfig may return Nothing; a default record is used instead so the
                        ' index lookup and the data bindings below always have an object.
                        If Me.configeInfo Is Nothing Then Me.configeInfo = New CLS_WelraviaConfigurationInfo
                        ' Enum.GetNames returns the names ordered by value. The item index
                        ' therefore equals the BackupFrecuency value only when the enum values run
                        ' 0, 1, 2 in that order.
                        Dim values As String() = [Enum].GetNames(GetType(CLS_WelraviaConfigurationInfo.backupsFrecuency))
                        CboBackUps.Properties.Items.AddRange(values)
                        CboBackUps.SelectedIndex = Me.configeInfo.BackupFrecuency
                        ' Each installed Win32 culture becomes an anonymous item: Name is
                        ' displayed and NativeName is the value the binding to CultureFormat reads
                        ' and writes.
                        CboCulture.Properties.DataSource = CultureInfo.GetCultures(CultureTypes.InstalledWin32Cultures).Select(Function(x) New With {.Text = x.Name, .Value = x.NativeName})
                        CboCulture.Properties.DisplayMember = "Text"
                        CboCulture.Properties.ValueMember = "Value"
                        CboCulture.SelectedText = Me.configeInfo.CultureFormat
                        'SkinComboBox
                        SkinComboBox.Properties.Items.AddRange((From x As DevExpress.Skins.SkinContainer In DevExpress.Skins.SkinManager.Default.GetRuntimeSkins() Select x.SkinName).ToArray)
                        If Me.configeInfo IsNot Nothing Then
                            ' Values other than the three listed leave the caption unchanged.
                            Select Case Me.configeInfo.BackupFrecuency
                                Case CLS_WelraviaConfigurationInfo.backupsFrecuency.DaliAuto
                                    CboRadioButtonBackUps.Text = "Automático (Diario)"
                                Case CLS_WelraviaConfigurationInfo.backupsFrecuency.Manual
                                    CboRadioButtonBackUps.Text = "Manual"
                                Case CLS_WelraviaConfigurationInfo.backupsFrecuency.Schedule
                                    CboRadioButtonBackUps.Text = "Automático (Programado)"
                            End Select
                        End If

                        ' Both limits must be negative to hide BackupAdd. For example,
                        ' BitacoraDays = -1 with BitacoraStorage = 5 keeps it visible.
                        If Me.configeInfo IsNot Nothing AndAlso Me.configeInfo.BitacoraDays < 0 AndAlso Me.configeInfo.BitacoraStorage < 0 Then
                            BackupAdd.Visible = False
                        End If
                        Me.SetProxySetting()
                        Dim menu As New CLS_MENU
                        Dim dt As DataTable = menu.GetMenu()
                        Dim temp As DataRow = dt.NewRow
                        temp.BeginEdit()
                        temp("Id") = 0 : temp("Texto") = "Todos los Menus"
                        dt.Rows.InsertAt(temp, 0)
                        ' The display and value columns are picked by position (3 and 0), so this
                        ' depends on the column order GetMenu returns.
                        CboFavorites.Properties.DisplayMember = dt.Columns(3).ColumnName
                        CboFavorites.Properties.ValueMember = dt.Columns(0).ColumnName
                        CboFavorites.Properties.DataSource = dt

                        Dim DORVOVIKClient As CLS_User = New CLS_User()
                        Dim dtEmployee As DataTable = DORVOVIKClient.GetSimpleHelpTable
                        CboEmployee.Properties.DataSource = dtEmployee
                        ' As with the menu, the columns are chosen by position: column 2 is shown
                        ' and column 1 is stored.
                        CboEmployee.Properties.DisplayMember = dtEmployee.Columns(2).ColumnName
                        CboEmployee.Properties.ValueMember = dtEmployee.Columns(1).ColumnName


                    Catch ex As Exception
                        ' The failure is written to the Application event log under source
                        ' "PROCNASA" and shown. Finally then clears the status text, re-enables
                        ' events and restores the cursor on both paths.
                        Dim message As String = String.Format("No se puede Cargar los Archivos. {0}", ex.Message)
                        WriteToEventLog(message,
                                         "Application",
                                         EventLogEntryType.Error, "PROCNASA")
                        MessageBox.Show(message)
                    Finally
                        Me.SetProgramMessage(String.Empty)
                        bEnableEvents = True
                        Me.Cursor = Cursors.Default
                    End Try
                End If
            End If
        End Sub

        Private Sub RibbonControl_Click(ByVal sender As Object, e As EventArgs)
            Try
                ' If the user cancels, InputBox returns an empty string, and splitting that yields
                ' a one-item list holding an empty entry.
                Dim email As String = InputBox("Introduzca El Email de Prueba", "Welravia Server")
                Dim listemail As List(Of String) = email.Split(";"c).ToList
                ' IsValidEmailAddress receives the whole entered text, while the semicolon-split
                ' list is what SendEmailMessage gets as recipients.
                If LORVAVEX.EVRERA.BusinessLayer.CLS_Email.IsValidEmailAddress(email) Then
                    ' A return value of 0 is reported as a failed send and any other value as
                    ' success. Convert.ToInt32 throws on a non-numeric port, and the Catch below
                    ' reports that.
                    If LORVAVEX.EVRERA.BusinessLayer.CLS_Email.SendEmailMessage(cNumberServer.Text, Convert.ToInt32(CLS_Port.Value), cProxyServer.Text, cUserName.Text, cProxyServer.Text, "Envio de de Prueba", listemail, "Servicio de Welravia", "Envio de Prueba", False, True, Nothing, CheckBoxSsn.Checked) = 0 Then
                        MessageBox.Show("El Email no Envio, Verifique la Parametrización", "Welravia Server")
                    Else
                        MessageBox.Show("El Email Fue Enviado con Exito", "Welravia Server")
                    End If
                Else
                    MessageBox.Show("El Email, No Es Valido", "Welravia Server")
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("El Email, No Es Valido. {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Index 1 enables the backup manager group and the employee picker, and any other index
        ''' disables them. Both paths clear the employee, so a selection never outlives a change of
        ''' mode.
        ''' </summary>
        Private Sub CheckBackUps_CheckedChanged(sender As Object, e As EventArgs)
            If CheckBackUps.SelectedIndex = 1 Then
                BackUpsManagerGroupBox.Enabled = True
                CboEmployee.Enabled = True
                CboEmployee.EditValue = Nothing
            Else
                BackUpsManagerGroupBox.Enabled = False
                CboEmployee.Enabled = False
                CboEmployee.EditValue = Nothing
            End If
        End Sub


        ''' <summary>
        ''' Only forward moves are checked, and e.Valid is never touched when moving back. Index 0
        ''' passes with no change. An index outside 0..1 fails, and index 1 fails until an employee
        ''' is chosen.
        ''' </summary>
        Private Sub xESC320010Wizard_StepValidating(sender As Object, e As WizardPageValidatingEventArgs)
            If bEnableEvents Then
                bEnableEvents = False
                Try
                    Me.SetProgramMessage("Verificando Datos..")
                    If e.Direction = Direction.Forward Then
                        If CheckBackUps.SelectedIndex < 0 OrElse CheckBackUps.SelectedIndex > 1 Then
                            e.ErrorText = "Seleccione Una Frecuencia de BackUp."
                            e.Valid = False
                        ElseIf (CheckBackUps.SelectedIndex = 1) AndAlso (CboEmployee.EditValue Is Nothing) Then
                            e.ErrorText = "Debe de Introducir un Horario"
                            e.Valid = False
                        ElseIf (CheckBackUps.SelectedIndex = 1) AndAlso (CboEmployee.EditValue IsNot Nothing) Then
                            ' The record is looked up by the employee's display text. If none is
                            ' found, the previously loaded configeInfo is kept and reused for this
                            ' employee.
                            Dim config As CLS_WelraviaConfigurationInfo = New CLS_ClientConfiguration().GetConfig(Me.CboEmployee.Text)
                            If config IsNot Nothing Then
                                Me.configeInfo = config
                            End If
                            ' by default new config object has UserName param empty
                            If String.IsNullOrEmpty(Me.configeInfo.UserName) Then
                                Me.configeInfo.UserName = Me.CboEmployee.Text
                                ' Id is reset to 0 together with the user name whenever the record
                                ' carries no user name.
                                Me.configeInfo.Id = 0
                            End If
                            ' Rebinding is needed because the editors still point at the object
                            ' that configeInfo held before the swap above.
                            SetProxySetting()

                            e.Valid = True
                        End If

                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    Me.SetProgramMessage(String.Empty)
                    ' The cursor is reset here even though this handler never set it.
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End Sub

#End Region
#Region "Methods"
        ''' <summary>
        ''' The theme comes from the stored record of the logged-in user (gUsuario.Login), not from
        ''' the form's edited copy. A missing record or an empty Theme leaves the current theme in
        ''' place.
        ''' </summary>
        Private Sub xESC320010_FormClosed(sender As Object, e As FormClosedEventArgs)
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try
                    Dim client As New CLS_ClientConfiguration
                    Dim config As CLS_WelraviaConfigurationInfo = client.GetConfig(gUsuario.Login)
                    If config IsNot Nothing Then
                        If Not String.IsNullOrEmpty(config.Theme) Then SetTheme(config)
                    End If
                Catch ex As Exception
                    MessageBox.Show(String.Format("Hubo errores al Intentar Actualizar la Configuración: {0}", ex.Message), "Welravia Server", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub

        Private Function SetProxySetting() As Boolean
            ' All existing bindings are cleared first because WinForms throws when a second
            ' binding targets a property that is already bound, and every call after the first
            ' would do exactly that.
            Me.BackUpMemoExEdit.DataBindings.Clear()
            Me.BitacoraMemoExEdit.DataBindings.Clear()
            Me.EmailAddress.DataBindings.Clear()
            Me.cNumberServer.DataBindings.Clear()
            Me.CLS_Port.DataBindings.Clear()
            Me.cProxyServer.DataBindings.Clear()
            Me.cUserName.DataBindings.Clear()
            Me.CheckBoxSsn.DataBindings.Clear()
            Me.ckBackupEmail.DataBindings.Clear()
            Me.AutoTheme.DataBindings.Clear()
            Me.AACUserName.DataBindings.Clear()
            Me.CboFavorites.DataBindings.Clear()
            Me.CboCulture.DataBindings.Clear()
            Me.SkinComboBox.DataBindings.Clear()
            Me.ckEmailServer.DataBindings.Clear()
            Me.ckConfiguracion.DataBindings.Clear()

            ' Property names are passed as strings, so renaming a property of
            ' CLS_WelraviaConfigurationInfo only fails at run time, when the binding is created.
            Me.BackUpMemoExEdit.DataBindings.Add("EditValue", Me.configeInfo, "PathBackup")
            Me.BitacoraMemoExEdit.DataBindings.Add("EditValue", Me.configeInfo, "PathBitacora")
            Me.EmailAddress.DataBindings.Add("EditValue", Me.configeInfo, "SendEmailAddress")
            Me.cNumberServer.DataBindings.Add("EditValue", Me.configeInfo, "StrNumberTsm")
            Me.CLS_Port.DataBindings.Add("EditValue", Me.configeInfo, "ProxyPort")
            Me.cProxyServer.DataBindings.Add("EditValue", Me.configeInfo, "ProxyServer")
            Me.cUserName.DataBindings.Add("EditValue", Me.configeInfo, "DatabaseUsername")
            ' The check boxes bind their checked property, while the other editors bind EditValue.
            Me.CheckBoxSsn.DataBindings.Add("checked", Me.configeInfo, "Security")
            Me.ckBackupEmail.DataBindings.Add("checked", Me.configeInfo, "SendEmail")
            Me.AutoTheme.DataBindings.Add("EditValue", Me.configeInfo, "AutoTheme")
            Me.AACUserName.DataBindings.Add("EditValue", Me.configeInfo, "ScheduleUsername")
            Me.CboFavorites.DataBindings.Add("EditValue", Me.configeInfo, "FavoriteMenu")
            Me.CboCulture.DataBindings.Add("EditValue", Me.configeInfo, "CultureFormat")
            Me.SkinComboBox.DataBindings.Add("EditValue", Me.configeInfo, "Theme")
            Me.ckEmailServer.DataBindings.Add("EditValue", Me.configeInfo, "SendEmailServer")
            Me.ckConfiguracion.DataBindings.Add("EditValue", Me.configeInfo, "UseService")


            ' Update assign to Proxy set
            Me.ProxySetting.ProxyServer = configeInfo.ProxyServer
            ' The proxy values are copied once rather than bound, so later edits to configeInfo
            ' reach ProxySetting only when this method runs again.
            Me.ProxySetting.ProxyPort = configeInfo.ProxyPort
            Me.ProxySetting.ProxyDomain = configeInfo.ProxyDomain
            Me.ProxySetting.ProxyUserName = configeInfo.ProxyLogin
            Me.ProxySetting.ProxyPass = configeInfo.ProxyPass
            ' The result is always False, and the shown callers ignore it.
            Return False
        End Function

        ''' <summary>
        ''' pic is compared by reference with PictureCorporative, and any other object updates
        ''' PictureFirma instead. An empty path leaves the current image as it is, and Tag keeps the
        ''' chosen file path.
        ''' </summary>
        Private Function SetPictureCorporative(pic As Object) As Boolean
            Try
                Dim path As String = CLS_FileAccess.PerformOpenFileDialog("BMP |*.bmp|JPEG |*.JPEG|JPG |*JPG|GIF |*.GIF", "Imagen Corporativa", String.Empty)
                If pic Is Me.PictureCorporative Then
                    If Not String.IsNullOrEmpty(path) Then
                        Me.PictureCorporative.Tag = path
                        ' Squeeze shrinks a large image to fit the editor while keeping its
                        ' proportions.
                        Me.PictureCorporative.Image = New Bitmap(path)
                        Me.PictureCorporative.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
                    End If

                Else
                    If Not String.IsNullOrEmpty(path) Then
                        Me.PictureFirma.Tag = path
                        Me.PictureFirma.Image = New Bitmap(path)
                        Me.PictureFirma.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
                    End If
                End If
                Return False

            Catch ex As Exception
                MessageBox.Show(String.Format("No se puede establecer una Imagen" & vbCrLf & "Error {0}", ex.Message), "Welravia Server", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End Try

        End Function

        Private Function ValidarEmail() As Boolean
            Try
                If Not String.IsNullOrEmpty(Me.EmailAddress.Text) Then
                    Dim emails As String() = Split(Me.EmailAddress.Text, ";")
                    Dim Item As Integer = 0

                    While Item < emails.Length
                        If LORVAVEX.EVRERA.BusinessLayer.CLS_Email.IsValidEmailAddress(emails(Item).Trim) Then
                            Item = Item + 1
                        Else
                            MessageBox.Show("El correo electronico de backup no es valido. ")
                            Me.EmailAddress.Focus()
                            Return False
                        End If
                    End While
                End If
                Return True
            Catch ex As Exception
                ' As in Load, an exception is logged under "PROCNASA" and then shown.
                Dim message As String = String.Format("No se puede validar el Correo {0}", ex.Message)
                WriteToEventLog(message,
                                 "Application",
                                 EventLogEntryType.Error, "PROCNASA")
                MessageBox.Show(message)


            End Try
        End Function

        Private Sub CheckBackUps_SelectedValueChanged(sender As Object, e As EventArgs)
            Try
                ' Index 0, 1 and 2 map to the daily, manual and scheduled captions. Index -1,
                ' meaning no selection, leaves the caption unchanged.
                Select Case CboBackUps.SelectedIndex
                    Case 0
                        CboRadioButtonBackUps.Text = "Automático (Diario)"
                    Case 1
                        CboRadioButtonBackUps.Text = "Manual"
                    Case 2
                        CboRadioButtonBackUps.Text = "Automático (Programado)"
                End Select
            Catch ex As Exception
                MessageBox.Show(String.Format("Hubo errores al Intentar Actualizar la Configuración{0}", ex.Message), "Welravia Server", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try

        End Sub
#End Region

    End Class

End Namespace
