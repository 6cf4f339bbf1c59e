' Lists the training satellites that the license service offers and lets the user either export or
' preview that list or turn one entry into the active training project. On Load, the service list
' is filtered against the satellites known locally and bound to GridView1, and only then are the
' two grid link clicks wired. Switching projects closes the current session, then replaces the
' global CONFIG with the new project's connection strings, then makes sure the user and data
' structures exist there, saves and reloads CONFIG and stores the license. The bEnableEvents flag
' is shared by all handlers except OpenUrlPreview_Click, so only one of them runs at a time. The
' license proxy must be set through SetLicenseService before Load and the first click.
Imports LORVAVEX.MINETRA.WinForms

Public NotInheritable Class LicenseMainForm

#Region " Campos "

    ''' <summary>
    ''' Set only through SetLicenseService. If it is still Nothing when Load runs, the resulting
    ''' NullReferenceException is caught there and shown as a message.
    ''' </summary>
    Private _LicenseServices As LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer.CLS_LicenseServiceProxy


#End Region

#Region " Propiedades "

    Public Function GetLicenseService() As LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer.CLS_LicenseServiceProxy
        Return Me._LicenseServices
    End Function

    ''' <summary>
    ''' Must be called before the form loads, because both Load and rpEditar_Click read the proxy.
    ''' </summary>
    Public Sub SetLicenseService(ByVal value As LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer.CLS_LicenseServiceProxy)
        Me._LicenseServices = value
    End Sub


#End Region

#Region " Public New Methods "

    ''' <summary>
    ''' Only builds the designer controls. No data is fetched until Load.
    ''' </summary>
    Public Sub New()
        'The user may not access remote datagtabase
        '   needs a licensed version to do so. So Im getting
        '   the Training information from the PRILAZA point of view


        Me.InitializeComponent()
    End Sub

#End Region


    Private sObjectList As List(Of LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.EntityObjects.CLS_TrainingSatelliteInfo)
    ''' <summary>
    ''' Created when the field is initialised and only ever appended to. It holds the service
    ''' entries whose ProgramCode exists locally, and it is the grid's data source.
    ''' </summary>
    Private FilterSatelliteList As New List(Of LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.EntityObjects.CLS_TrainingSatelliteInfo)
    Private Sub xGeneralModulesPage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' The body runs only while both flags are True. They are cleared during the work, and the
        ' Finally block sets both back to True whatever the outcome.
        If Me.bStart Then
            Me.bStart = False

            If Me.bEnableEvents Then
                Me.bEnableEvents = False


                Me.Cursor = Cursors.WaitCursor
                Me.FormNameBarStaticItem.Caption = Me.Name
                Me.SetProgramMessage("Consultando Versiones de Welravia...")


                Try
                    Me.sObjectList = Me._LicenseServices.GetTrainingSatellites

                    Dim objSatelliteBAL As New LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer.CLS_SatelliteBAL
                    Dim CollectionSatellite As New List(Of LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects.CLS_SatelliteInfo)

                    ' Replaces the empty list created on the line above with the locally known
                    ' satellites.
                    CollectionSatellite = objSatelliteBAL.GetSatellites

                    ' Needs at least one local satellite and a non-null service list. Otherwise
                    ' the warning is shown, the grid stays unbound and the link handlers below are
                    ' never attached.
                    If CollectionSatellite.Count >= 1 AndAlso Not Me.sObjectList Is Nothing Then

                        ' Keeps service entries in their original order. For example, service
                        ' codes "X","Y","X" against a local "X" keep the first and third entries,
                        ' and Exit For stops one entry being added twice when local codes repeat.
                        For Each satelliteitm As LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.EntityObjects.CLS_TrainingSatelliteInfo In Me.sObjectList
                            For Each s As LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects.CLS_SatelliteInfo In CollectionSatellite
                                If (String.Compare(satelliteitm.ProgramCode, s.ProgramCode) = 0) Then
                                    FilterSatelliteList.Add(satelliteitm)
                                    Exit For
                                End If
                            Next
                        Next

                        ' The source is a plain List, so later changes to it do not reach the grid
                        ' unless it is bound again.
                        Me.GridControl1.DataSource = Me.FilterSatelliteList
                        Me.GridView1.BestFitColumns()

                        ' Both link handlers take no parameters, which VB allows through relaxed
                        ' delegate conversion.
                        AddHandler Me.rpEliminar.Click, AddressOf Me.rpEditar_Click
                        AddHandler Me.RepositoryItemHyperLinkEdit2.Click, AddressOf Me.OpenUrlPreview_Click
                    Else
                        MessageBox.Show("No hay una serie de TFT's para este tipo de proyecto", "Welravia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Accesos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    Me.bStart = True
                    Me.bEnableEvents = True

                    Me.SetProgramMessage(String.Empty)
                    Me.Cursor = Cursors.Default
                End Try

            End If
        End If

    End Sub
#Region "Ribbon Buttons"
    Private Sub btnExportaExcel_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCargar.ItemClick
        ' Ignores the click while another handler has events disabled, and disables them itself
        ' until Finally.
        If Not Me.bEnableEvents Then Exit Sub

        Me.bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Me.SetProgramMessage("Exportando a formato de Excel, espere...")

        Try

            ' Exports what GridView1 currently shows, so any filtering or sorting applied in the
            ' grid carries into the file.
            LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Excel.ExportAndOpenExcelFile(Me.GridView1)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Excel", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.bEnableEvents = True
            Me.Cursor = Cursors.Default
            Me.SetProgramMessage(String.Empty)
        End Try

    End Sub
    Private Sub btnVistaPrevia_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnBuscaPeriodos.ItemClick
        If Not Me.bEnableEvents Then Exit Sub

        Me.bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor

        Try
            Me.SetProgramMessage("Visualizando Vista Preliminar.")
            ' Previews GridView1's current layout, the same view that the Excel export uses.
            Me.GridView1.ShowPrintPreview()

        Catch ex As Exception
            MessageBox.Show(String.Format("Error: {0}", ex.Message))
        Finally
            Me.SetProgramMessage(String.Empty)
            Me.bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Runs for a link click on the focused grid row. Every outcome, including the early Return,
    ''' re-enables events and hides the progress panel in Finally.
    ''' </summary>
    Private Sub rpEditar_Click()
        If Not Me.bEnableEvents Then Exit Sub
        Me.bEnableEvents = False

        Try
            ' The cell is an Object, so this is a late-bound comparison with the version constant.
            ' Greater values only offer the video dialog, and all others go on to activate the
            ' training project.
            If Me.GridView1.GetFocusedRowCellValue(Me.GridColumn6) > LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Versions.V_5_1_9_62 Then

                If MessageBox.Show(String.Format("Los TFT´S están disponibles para Welravia versión {0} o superior" & vbCrLf & _
                                          "¿Desea visualizar los videos de inducción en Welravia?" & vbCrLf & "ADVERTENCIA: Se requiere Internet", LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Versions.V_5_1_9_62),
                        "Accesos", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                    With New xVideos() With {.Text = "Welravia versión 5.2.3.3 en adelante", .Url = "https://www.youtube.com/playlist?list=PL19HIlfPnBqKprsfS2hnjOH3FmvjD9w2p"}

                        .ShowDialog()
                    End With
                End If
            Else

                'ActivaciÓN de MOdulos
                Me.ProgressPanel1.Visible = True
                ' Lets the progress panel paint before the blocking service and database calls
                ' below.
                Application.DoEvents()


                Dim objProject As New LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer.CLS_Project
                Dim idModule As Integer = Me.GridView1.GetFocusedRowCellValue(Me.GridColumn4)
                ' Asks the service to create a training project for the row's GridColumn4 id under
                ' the current license serial. A negative id skips everything else, and the form
                ' stays open.
                Dim iCheckProductID As Integer = Me.GetLicenseService().CreateTrainingProject(idModule, LORVAVEX.EVRERA.GLOBAL.CONFIG.LicenseSerial)

                If iCheckProductID >= 0 Then
                    Dim oProjectInfo As New LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects.CLS_ProjectInfo
                    oProjectInfo = Me.GetLicenseService().GetProject(iCheckProductID)

                    Dim iDefaultProject As Integer = CInt(LORVAVEX.EVRERA.GLOBAL.CONFIG.ProjectCode)

                    ' Fails before any session or configuration change, so a refused connection
                    ' leaves the current setup untouched.
                    If Not objProject.VerifyConnectionToProjectDatabases(oProjectInfo) Then
                        MessageBox.Show("No es posible conectarse a las bases de datos del proyecto.", "Accesos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return
                    End If

                    ' Uses the old pass connection string, so it must run before CONFIG is
                    ' switched.
                    SessionLog.CloseSession(LORVAVEX.EVRERA.GLOBAL.gUsuario, LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString)

                    Dim projectBitacoraBAL As New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora
                    projectBitacoraBAL.PushBitacora(LORVAVEX.EVRERA.GLOBAL.gUsuario.ID, LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_BitacoraInfo.eType.Abrir, "Minetra Prilaza Welritec")

                    ' From here on CONFIG points to the training project.
                    LORVAVEX.EVRERA.GLOBAL.CONFIG = objProject.GetConnectionStringsObject(oProjectInfo)


                    ' Checks the new project's pass database for the current credentials. If they
                    ' are absent, it creates an admin with the same name, initials, mail, login
                    ' and password, then activates menus for those initials.
                    If Not LORVAVEX.EVRERA.Classes.CLS_USUARIO.ExistUsuario_(LORVAVEX.EVRERA.GLOBAL.gUsuario.Login, LORVAVEX.EVRERA.GLOBAL.gUsuario.Password, LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString) Then
                        Dim userbal As New LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.BusinessLayer.CLS_User With {.ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString}
                        userbal.CreateAdminUser(LORVAVEX.EVRERA.GLOBAL.gUsuario.Nombre, _
                                                LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales, _
                                                LORVAVEX.EVRERA.GLOBAL.gUsuario.Correo, _
                                                LORVAVEX.EVRERA.GLOBAL.gUsuario.Login, _
                                                LORVAVEX.EVRERA.GLOBAL.gUsuario.Password)

                        Dim mpbal As New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_MenuPermitions With {.ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString}
                        mpbal.ActivateMenuForUser(LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales)
                    End If

                    Dim ProductBAL As New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_ProductInfo With {.ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString}
                    Dim ProductInfoBase As LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_ProductInfo = ProductBAL.GetEntityObject

                    ' A stored version below the constant offers a structure update. Answering No
                    ' still continues with the rest of the activation.
                    If ProductInfoBase.WelraviaVersion < LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Versions.V_5_1_9_62 Then

                        If MessageBox.Show(String.Format("Se actualizarán las estructuras de datos para trabajar" & vbCrLf & _
                                                             "con la versión 1.0.0.8. Actualmente se encuentra trabajandoo" & vbCrLf & _
                                                             "con la versión {0}, Welravia 1.0.0.8 es compatible versiones {2} a la versión {1}.", _
                                                             ProductInfoBase.WelraviaVersion, LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Versions.V_5_1_9_62, LORVAVEX.MINETRA.CoreFoundation.Welravia.Common.Classes.CLS_Versions.V_4_0_0_11), "Ajustando versiones de Welravia", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                            Dim objProjectBal As New LORVAVEX.MINETRA.Prilaza_Net.BusinessLayer.CLS_Project
                            ' The progress form is built around objProjectBal.ProgressTable and is
                            ' disposed by Using, even if the verification throws.
                            Dim progressform As New xFrmProgress(objProjectBal.ProgressTable)
                            Using progressform
                                progressform.ProgressBarControl1.Properties.Maximum = 140
                                progressform.Show()
                                Application.DoEvents()

                                ' Runs synchronously on the UI thread, which is why the progress
                                ' form is shown and painted first.
                                objProjectBal.VerifyProjectDatabases(oProjectInfo)
                                progressform.Close()
                            End Using
                        End If
                    End If

                    Dim cltBAL As New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration
                    ' Receives the project code captured before the switch, not the new one.
                    cltBAL.UpdateTrainingProject(iDefaultProject)
                    Me.SetProgramMessage("Preparando información del Proyecto Satelital, espere...")

                    ' Persists the new configuration and reads it back, so the three copies below
                    ' take values from the reloaded settings.
                    LORVAVEX.EVRERA.GLOBAL.CONFIG.LoadXMLSchema()
                    LORVAVEX.EVRERA.GLOBAL.CONFIG.Save()
                    LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()

                    ' Mirrors the system, pass and main connection strings into the CONN_STRING_*
                    ' fields.
                    LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
                    LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS = LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString
                    LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST = LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString


                    projectBitacoraBAL.PushBitacora(LORVAVEX.EVRERA.GLOBAL.gUsuario.ID, LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_BitacoraInfo.eType.Abrir, "Minetra Prilaza Welritec")

                    'Almacenando licencia
                    Dim LicenseInfo As LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects.CLS_LicenseInfo
                    ' The serial now comes from the switched CONFIG, and the license it returns is
                    ' saved to the new project's server.
                    LicenseInfo = Me.GetLicenseService().GetLicense(LORVAVEX.EVRERA.GLOBAL.CONFIG.LicenseSerial)
                    objProject.SaveLicenseToLocalServer(oProjectInfo, LicenseInfo)

                    ' Closes only after a full activation. A negative id or any exception leaves
                    ' the form open.
                    Me.Close()

                End If
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Me.ProgressPanel1.Visible = False
            Me.bEnableEvents = True
        End Try
    End Sub
    ''' <summary>
    ''' Does not check or change bEnableEvents. It only toggles the cursor around the modal dialog.
    ''' </summary>
    Private Sub OpenUrlPreview_Click()

        Try
            Me.Cursor = Cursors.WaitCursor

            Me.SetProgramMessage("Abriendo archivo en visor...")
            ' Uses the focused row's display text in colJustified as the address, so the formatted
            ' text is used rather than the raw cell value.
            With New xVideos With {.Text = "Reporte de Cumplimiento Programación Satelital", .Url = Me.GridView1.GetFocusedRowCellDisplayText(Me.colJustified)}

                .ShowDialog()
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Excel", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default

        End Try


    End Sub

End Class
