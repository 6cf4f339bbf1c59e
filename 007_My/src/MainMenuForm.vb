' Drives the application's main window. On load it checks that the user may use the current
' project, prepares alerts, and builds the application menu and ribbon from the user's permitted
' menu rows. It also loads the user's shortcuts, then checks module licences, expiry dates and
' versions. SetMenuConfiguration creates every menu button, registers it in RibbonControl.Items
' and maps it in d_menu, and LoadRibbonConfiguration, GetShortcutConfiguration and
' DisableSatellite all look buttons up there, so the menu must always be rebuilt first. Project
' switches replace the global configuration and rerun InitData. Most handlers share bEnableEvents
' as a re-entry guard: it is cleared while a handler works and restored in Finally.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraNavBar
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.WinForms
Imports LORVAVEX.MINETRA.WinForms.Welravia
Imports LORVAVEX.MINETRA.WinForms.Welravia.Forms
Imports LORVAVEX.MINETRA.WinForms.Prilaza_Net

Partial Public NotInheritable Class MainMenuForm

    ''' <summary>
    ''' Menu rows for the current user, filled by LoadApplicationMenu; CreateMenuSubItems selects
    ''' each level's children from it by parent value.
    ''' </summary>
    Private dsDataSet As DataTable
    ''' <summary>
    ''' Per-user option table read by GetOptionImage, which takes a menu option's picture bytes from
    ''' its first matching row.
    ''' </summary>
    Private dtDatosParaMenu As DataTable
    ''' <summary>
    ''' Holds the rows returned by GetAllUserPermitionsV2; HasPermision treats any row matching a
    ''' menu id as permission to show that option.
    ''' </summary>
    Private dtOptionItemImages As DataTable
    ''' <summary>
    ''' Shortcut link under the mouse at the last right-click, set in
    ''' UserShortcutNavBarControl_MouseUp and used by the Open, Delete and Properties context items.
    ''' </summary>
    Private ActiveMenuLink As NavBarItemLink
    ''' <summary>
    ''' Created anew on every SetMenuConfiguration with this form as parent; every menu, ribbon and
    ''' shortcut execution goes through it, so no option can run before the menu has been configured
    ''' once.
    ''' </summary>
    Private MenuControler As CLS_EXEC_MENU_OPTIONS
    Private MenuPermisionBAL As LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_MenuPermitions
    ''' <summary>
    ''' Created in InitData before SetMenuConfiguration, because LoadApplicationMenu and
    ''' CreateMenuSubItems call it to read menu rows and build CLS_MenuInfo objects.
    ''' </summary>
    Private MenuBAL As CLS_MENU
    Private ConfigurationClass As LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo
    Private ClientConfigurationBAL As CLS_ClientConfiguration
    ''' <summary>
    ''' Page that was selected when the ribbon last began a page change; restored before an MDI
    ''' child's ribbon is unmerged.
    ''' </summary>
    Private FirstRibbonPage As RibbonPage
    ''' <summary>
    ''' Maps each created BarSubItem or BarButtonItem to the CLS_MenuInfo of its row. It is replaced
    ''' on every LoadApplicationMenu, and DisableSatellite scans it by program code.
    ''' </summary>
    Private d_menu As Dictionary(Of Object, CLS_MenuInfo)

    ''' <summary>
    ''' Set by VerifyProductsSerialkey. Together with the next flag it decides whether
    ''' LaunchPRILAZA_NET opens anything when an alert is clicked.
    ''' </summary>
    Private PrilazaNETProductUpdDone As Boolean = False
    ''' <summary>
    ''' Set to True by VerifyProductsVersion when an update is found; nothing in this class sets it
    ''' back to False.
    ''' </summary>
    Private PrilazaNETIntertnetProductUpdate As Boolean = False
    ''' <summary>
    ''' True when the file checked in the Load handler exists; FormClosing then returns before the
    ''' re-login prompt, so the window simply closes.
    ''' </summary>
    Private LicenseFilePresent As Boolean

    Sub New()

        ' Declaración requerida por el Diseñador de Windows Forms.
        InitializeComponent()

    End Sub

    Public Function IsLicenseFilePresent() As Boolean
        Return LicenseFilePresent
    End Function

    Public Sub SetLicenseFilePresent(ByVal Result As Boolean)
        LicenseFilePresent = Result
    End Sub

    ''' <summary>
    ''' reliza el cerrado del formulario
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub xESM100010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The guard stops a nested FormClosing, raised while this handler still runs, from
        ' repeating the logout and login steps.
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try

                ' The session is closed and the logout logged before anything else. A close that
                ' is later cancelled therefore relies on InitData, through VerifyUserDuplicity, to
                ' open a new session.
                SessionLog.CloseSession(LORVAVEX.EVRERA.GLOBAL.gUsuario, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)
                Dim BitacoraBAL As CLS_Bitacora = New CLS_Bitacora()
                BitacoraBAL.PushBitacora(LORVAVEX.EVRERA.GLOBAL.gUsuario.ID, CLS_BitacoraInfo.eType.LOGOUT, "Iniciando Cerrado de Lorvavex.Welravia")

                ' When the current project is a training one, this may delete it and move to
                ' another project before the window goes.
                Me.ExitFromTrainingProject()

                ' Returning here leaves e.Cancel unset, so the form closes; Finally still restores
                ' the cursor, the message and the guard.
                If Me.IsLicenseFilePresent() Then
                    Return
                End If

                Dim LoginForm As New LORVAVEX.MINETRA.WinForms.DORVOVIK.Classes.CLS_User
                ' The login prompt decides the close. A successful login cancels it and rebuilds
                ' the window for that user: identity, menus, ribbon and shortcuts, then module
                ' licences. A declined login lets the close go on.
                If LoginForm.Login(LORVAVEX.EVRERA.GLOBAL.gUsuario, Me, False, Nothing, String.Empty) Then
                    e.Cancel = True
                    RecognizeUser()
                    InitData()
                    VerifyProductsSerialkey()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Se produjo un error al cerrar el programa. Error: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Caputra las teclas de acceso directo para acceder rapido a los formularios 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub xESM100010_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Shortcuts are handled only when no MDI child is open or none is active, so keys pressed
        ' inside child windows are left to them. F12, F11, F5, F2, F8, F6 and Ctrl+R also require
        ' an administrator; F1, F9, Alt+A, Alt+Z and Space do not.
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                If MyBase.MdiChildren.Count <= 0 OrElse MyBase.ActiveMdiChild Is Nothing Then
                    ' F12 opens the menu configuration dialog, and ExecuteMenuConfig then rebuilds
                    ' the menu, the ribbon and the module restrictions.
                    If e.KeyCode = Keys.F12 And CType(LORVAVEX.EVRERA.GLOBAL.gUsuario, CLS_ELEMENTO).Nivel = CLS_ELEMENTO.NivelSeguridad.Administrador Then
                        ExecuteMenuConfig()

                    ElseIf e.KeyCode = Keys.F1 Then
                        WelraviaTrigger.PerfomWelraviaDocumentationForm()

                    ElseIf e.KeyCode = Keys.F11 And CType(LORVAVEX.EVRERA.GLOBAL.gUsuario, CLS_ELEMENTO).Nivel = CLS_ELEMENTO.NivelSeguridad.Administrador Then
                        WelraviaTrigger.PerformBackupProject()
                    ElseIf e.KeyCode = Keys.F5 And CType(LORVAVEX.EVRERA.GLOBAL.gUsuario, CLS_ELEMENTO).Nivel = CLS_ELEMENTO.NivelSeguridad.Administrador Then
                        WelraviaTrigger.PerfomWelraviaGeneralConfiguration()

                    ElseIf e.KeyCode = Keys.F9 Then
                        ' Project or licence selection can change which modules are active, so
                        ' expired modules are disabled again in the current menu.
                        WelraviaTrigger.PerformProjectOrLicenseSelection()
                        CheckSatelliteMenus()

                    ElseIf e.KeyCode = Keys.F2 And CType(LORVAVEX.EVRERA.GLOBAL.gUsuario, CLS_ELEMENTO).Nivel = CLS_ELEMENTO.NivelSeguridad.Administrador Then
                        WelraviaTrigger.PerformMenuPermitionForm()
                        ' Permission changes made in the dialog are followed by the expiry check,
                        ' so modules past their grace period remain disabled.
                        CheckSatelliteMenus()
                    ElseIf e.KeyCode = Keys.F8 And CType(LORVAVEX.EVRERA.GLOBAL.gUsuario, CLS_ELEMENTO).Nivel = CLS_ELEMENTO.NivelSeguridad.Administrador Then
                        WelraviaTrigger.PerformDORVOVIKForm()
                    ElseIf e.KeyCode = Keys.F6 And CType(LORVAVEX.EVRERA.GLOBAL.gUsuario, CLS_ELEMENTO).Nivel = CLS_ELEMENTO.NivelSeguridad.Administrador Then
                        ' After this form the window is rebuilt in dependency order. Alerts come
                        ' first, then the menu, whose buttons the ribbon needs, then the ribbon,
                        ' then the module expiry check, which needs d_menu, and finally the user's
                        ' culture and theme.
                        WelraviaTrigger.PerformeBookForm()
                        IniAlertas()
                        SetMenuConfiguration()
                        Me.LoadRibbonConfiguration()
                        CheckSatelliteMenus()
                        ReLoadCustomization()

                    ElseIf e.Control And e.KeyCode = Keys.U Then

                    ElseIf e.KeyCode = Keys.F1 Then

                    ElseIf e.Alt And e.KeyCode = Keys.A Then
                        WelraviaTrigger.PerformScheduleForm()
                    ElseIf e.Control And e.KeyCode = Keys.R And CType(LORVAVEX.EVRERA.GLOBAL.gUsuario, CLS_ELEMENTO).Nivel = CLS_ELEMENTO.NivelSeguridad.Administrador Then
                        WelraviaTrigger.PerformRibbonConfigurationForm()
                        ' The ribbon is rebuilt from the configuration just edited; the menu
                        ' itself is not rebuilt, because ribbon buttons are reused from it.
                        LoadRibbonConfiguration()
                    ElseIf e.Alt And e.KeyCode = Keys.Z Then
                        Close()
                    ElseIf e.KeyCode = Keys.Space Then
                        GL_CambiarModoRapido(ResourceStrings.GetString(-389323982), 0)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Se produjo un error al cerrar el programa. Error: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub ReLoadCustomization()
        Try
            Dim WelraviaConfiguration As LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo

            ' Looks for the user's own configuration first. It falls back to the general one when
            ' none is returned, or when the returned record belongs to another user name.
            WelraviaConfiguration = (New LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer.CLS_CONFIG99).GetConfig(LORVAVEX.EVRERA.GLOBAL.gUsuario.Login)
            If WelraviaConfiguration Is Nothing OrElse WelraviaConfiguration.UserName <> LORVAVEX.EVRERA.GLOBAL.gUsuario.Login Then
                WelraviaConfiguration = (New LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer.CLS_CONFIG99).GetConfig()
            End If

            If WelraviaConfiguration IsNot Nothing Then
                ' Empty culture or theme values keep whatever the customization already holds;
                ' Apply runs even when no configuration at all was found.
                If Not String.IsNullOrEmpty(WelraviaConfiguration.CultureFormat) Then
                    LORVAVEX.EVRERA.GLOBAL.Customization.CultureFormat = WelraviaConfiguration.CultureFormat
                End If
                If Not String.IsNullOrEmpty(WelraviaConfiguration.Theme) Then
                    LORVAVEX.EVRERA.GLOBAL.Customization.Theme = WelraviaConfiguration.Theme
                End If
            End If

            LORVAVEX.EVRERA.GLOBAL.Customization.Apply()

        Catch ex As Exception
            MessageBox.Show(String.Format("Se produjo un error al cargar la configuración del Welravia. Error: {0}", ex.Message))
        End Try

    End Sub

    Private Sub xESM100010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If bEnableEvents Then
            bEnableEvents = False
            ' Only non-administrators get the FormLoad hook, which pins each alert window so it
            ' stays open until dismissed.
            If CType(LORVAVEX.EVRERA.GLOBAL.gUsuario, CLS_ELEMENTO).Nivel <> CLS_ELEMENTO.NivelSeguridad.Administrador Then
                AddHandler MainAlertControl.FormLoad, AddressOf AlertControl_FormLoad
            End If
            Try
                Text = ImageResources.GetText()
                blblForma.Caption = Me.Name
                Cursor = Cursors.WaitCursor
                ' When the permission check fails the application is already exiting, so all
                ' initialization is skipped. The order matters: InitData builds d_menu before
                ' VerifyProductsSerialkey can disable expired modules through it.
                If ValidarPermisosDelProyecto() Then
                    Me.IniAlertas()
                    Me.InitData()
                    Me.VerifyMinetraSerialKey()
                    Me.VerifyProductsSerialkey()
                    Me.VerifyProductsVersion()
                End If

                ' Relative path, resolved against the process's current directory; the flag is
                ' read only later, when the form closes.
                If System.IO.File.Exists("No.Verify") Then
                    LicenseFilePresent = True
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Se produjo un error al inicar el programa. Error: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

#Region " Menu / ToolBar / leftShortcut "

    Private Sub CtrL_Alertas1_ActionComplited(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtrL_Alertas1.ActionComplited
        ActivateButtons()
    End Sub

    Private Sub ActivateAlertControl() Handles Me.ActivateControl
        ' Shows the alert panel that IniAlertas filled but kept hidden, and hides the status-bar
        ' item that pointed to it.
        CtrL_Alertas1.controlIsVisible = True
        CtrL_Alertas1.Visible = True
        AlertBarStaticItem.Visibility = BarItemVisibility.Never
    End Sub

    Private Sub ChangePasswordBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ChangePasswordBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage(ResourceStrings.GetString(-389323884))
                ' The global flag selects the older password routine; otherwise a dialog is opened
                ' for the current login and disposed once it returns.
                If LORVAVEX.EVRERA.GLOBAL.ForceUseOldEncrypt Then
                    Funciones.ChPass_(LORVAVEX.EVRERA.GLOBAL.gUsuario)
                Else
                    Dim ChPassForm As New LORVAVEX.MINETRA.WinForms.DORVOVIK.Forms.xChangePassword
                    ChPassForm.UserLogin = LORVAVEX.EVRERA.GLOBAL.gUsuario.Login
                    ChPassForm.ShowDialog()
                    ChPassForm.Dispose()
                End If
                SetProgramMessage(String.Empty)
            Catch ex As Exception
                MessageBox.Show(String.Format("Se produjo un error al Cambiar el Password. Error:{0}", ex.Message))
            Finally
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try

        End If
    End Sub

    Private Sub ExitBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExitBarButtonItem.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Attached by CreateMenuSubItems to every leaf menu button. The sender is the ribbon's bar
    ''' manager, so the option id is taken from the Tag of the pressed link's item, which
    ''' CreateMenuSubItems set to the menu id.
    ''' </summary>
    Private Sub MenuItem_Click(ByVal sender As Object, ByVal e As ItemClickEventArgs)

        If bEnableEvents Then
            Dim OptionId As Object

            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                If Not sender Is Nothing AndAlso GetType(RibbonBarManager).Equals(sender.GetType) Then

                    OptionId = CType(sender, RibbonBarManager).PressedLink.Item().Tag
                    If Not OptionId Is Nothing Then
                        ' Non-numeric or non-positive tags are ignored; for example a tag of 57
                        ' reads option 57 from the menu file on every click, so edits to the
                        ' option apply without a rebuild.
                        If IsNumeric(OptionId) AndAlso CInt(OptionId) > 0 Then
                            Dim Option_ As CLS_MenuOptionInfo
                            Dim FileBal As CLS_MENU_FILE
                            Dim MenuOptionId As Integer

                            MenuOptionId = CInt(OptionId)
                            FileBal = New CLS_MENU_FILE
                            Option_ = FileBal.GetMenuOption(MenuOptionId)
                            If Not Option_ Is Nothing Then
                                SetProgramMessage(String.Format(ResourceStrings.GetString(-389324214), Option_.ShortDescription))
                                If Option_.Id > 0 Then
                                    ' Only options with a positive Id run. Each run is logged
                                    ' under the clicked caption, and alerts are refreshed because
                                    ' the option may have changed what they report.
                                    MenuControler.ExecuteOptionMenu(Option_, 1, 0)
                                    Dim BitacoraBAL As CLS_Bitacora = New CLS_Bitacora()
                                    BitacoraBAL.PushBitacora(LORVAVEX.EVRERA.GLOBAL.gUsuario.ID, CLS_BitacoraInfo.eType.USER_ACTION, String.Format("Se ejecuto la opcion {0}", e.Item.Caption))
                                    CtrL_Alertas1.GetActiveAlerts()
                                End If
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Se produjo el siguiente error al cargar la opcion seleccionada. Error:{0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If

    End Sub

    Private Sub ProgramInfoBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ProgramInfoBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage(ResourceStrings.GetString(-389324226))
                WelraviaTrigger.PerformAboutUs()
            Catch ex As Exception
                MessageBox.Show(String.Format("Se produjo un error al accerder la ventana de Acerca de. Error:{0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If

    End Sub

    Private Sub ShortcutNavBarItem_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            Try
                Dim NavBarItem_ As ThumbnailControl

                ' The Tag is the ThumbnailControl that GetShortcutConfiguration attached to this
                ' item.
                If Not sender Is Nothing AndAlso sender.Tag Is Nothing = False Then
                    NavBarItem_ = CType(sender.Tag, ThumbnailControl)
                    SetProgramMessage(String.Format(ResourceStrings.GetString(-389324214), NavBarItem_.Name))

                    With NavBarItem_
                        ' A positive image id marks a shortcut to a menu option and takes the same
                        ' path as a menu click. Otherwise the stored image path is treated as a
                        ' file and started as a new process when it exists, or reported as
                        ' missing.
                        If .GetImageId() > 0 Then
                            Dim Option_ As CLS_MenuOptionInfo
                            Dim MenuOptionId As Integer

                            MenuOptionId = .GetImageId()
                            Option_ = (New CLS_MENU_FILE).GetMenuOption(MenuOptionId)
                            If Not Option_ Is Nothing AndAlso Option_.Id > 0 Then
                                MenuControler.ExecuteOptionMenu(Option_, 1, 0)
                                Dim BitacoraBAL As CLS_Bitacora = New CLS_Bitacora()
                                BitacoraBAL.PushBitacora(LORVAVEX.EVRERA.GLOBAL.gUsuario.ID, CLS_BitacoraInfo.eType.USER_ACTION, String.Format("Se ejecuto la opcion {0}", e.Link.Caption))
                            End If
                        ElseIf System.IO.File.Exists(.GetImagePath()) Then
                            Dim ProcessInfo As ProcessStartInfo
                            Dim NewProcess As Diagnostics.Process

                            ProcessInfo = New ProcessStartInfo(.GetImagePath())
                            NewProcess = New Diagnostics.Process
                            NewProcess.StartInfo = ProcessInfo
                            NewProcess.Start()
                        Else
                            MessageBox.Show(String.Format("No se encontro el documento: {0}", Trim(.GetImagePath())))
                        End If
                    End With
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Se produjo el siguiente error al cargar la opcion seleccionada. Error:{0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If

    End Sub

    Private Sub AddShortcutNavBarItem_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles AddShortcutNavBarItem.LinkClicked
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage(ResourceStrings.GetString(-389317354))
                ' Passing Nothing asks the shortcut dialog for a new shortcut instead of editing
                ' an existing one.
                UserShortcutConfiguration(Nothing)

            Catch ex As Exception
                MessageBox.Show(String.Format("Se produjo el siguiente error al tratar de mostrar el formulario de Configuración de Accesos Directos. Error:{0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub UserShortcutNavBarControl_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UserShortcutNavBarControl.MouseUp
        Try
            ' A right-click on a link remembers that link and offers the item menu. A right-click
            ' on empty space in the shortcut group offers only "add"; clicks elsewhere show
            ' nothing.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Dim ClickPoint As New System.Drawing.Point(e.X, e.Y)
                Dim info As NavBarHitInfo = UserShortcutNavBarControl.CalcHitInfo(ClickPoint)
                If Not info Is Nothing Then
                    If Not info.Link Is Nothing Then
                        ActiveMenuLink = info.Link
                        ItemContextMenuStrip.Show(UserShortcutNavBarControl, ClickPoint)
                    ElseIf Not info.Group Is Nothing AndAlso info.Group Is ShortcutNavBarGroup Then
                        AddShortcutContextMenuStrip.Show(UserShortcutNavBarControl, ClickPoint)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Se produjo el siguiente error al tratar de abrir el menu. Error:{0}", ex.Message))
        End Try
    End Sub

    Private Sub NuevoAccesoDirectoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoAccesoDirectoToolStripMenuItem.Click
        ' Reuses the add handler, passing the item's first link, so AddShortcutNavBarItem needs at
        ' least one link.
        AddShortcutNavBarItem_LinkClicked(AddShortcutNavBarItem, New DevExpress.XtraNavBar.NavBarLinkEventArgs(AddShortcutNavBarItem.Links(0)))
    End Sub

    Private Sub AbrirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirToolStripMenuItem.Click
        If Not ActiveMenuLink Is Nothing Then
            ' PerformClick raises LinkClicked, which runs ShortcutNavBarItem_LinkClicked; the
            ' remembered link is cleared whether or not it existed.
            ActiveMenuLink.PerformClick()
        End If
        ActiveMenuLink = Nothing
    End Sub

    Private Sub BorrarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripMenuItem.Click
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage(ResourceStrings.GetString(-389317238))
                If Not ActiveMenuLink Is Nothing AndAlso Not ActiveMenuLink.Item.Tag Is Nothing AndAlso TypeOf ActiveMenuLink.Item.Tag Is ThumbnailControl Then
                    ' A negative result from DeleteRecord leaves without a message and keeps
                    ' ActiveMenuLink. On success the whole shortcut group is rebuilt from storage.
                    If CType(ActiveMenuLink.Item.Tag, ThumbnailControl).DeleteRecord() < 0 Then Exit Try
                    MessageBox.Show(ResourceStrings.GetString(-389317545), ResourceStrings.GetString(-389334181), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ActiveMenuLink = Nothing
                    GetShortcutConfiguration()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Se produjo el siguiente error al tratar de eliminar el acceso directo. Error:{0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub PropiedadesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PropiedadesToolStripMenuItem.Click
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                If Not ActiveMenuLink Is Nothing AndAlso Not ActiveMenuLink.Item.Tag Is Nothing AndAlso TypeOf ActiveMenuLink.Item.Tag Is ThumbnailControl Then
                    SetProgramMessage(ResourceStrings.GetString(-389317631))
                    ' Hands the existing ThumbnailControl to the dialog for editing;
                    ' UserShortcutConfiguration reloads the list afterwards.
                    UserShortcutConfiguration(CType(ActiveMenuLink.Item.Tag, ThumbnailControl))
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Se produjo el siguiente error al tratar de modificar las propidades del acceso directo. Error:{0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub RibbonControl_SelectedPageChanging(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageChangingEventArgs) Handles RibbonControl.SelectedPageChanging
        ' SelectedPageChanging fires before the switch, so this stores the page being left.
        Me.FirstRibbonPage = RibbonControl.SelectedPage
    End Sub


    Private Sub RibbonControl_BeforeUnMerge(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonMergeEventArgs) Handles RibbonControl.BeforeUnMerge
        If Not Me.FirstRibbonPage Is Nothing Then
            ' Restores the remembered page before unmerging, but only while it still belongs to
            ' the ribbon, because LoadRibbonConfiguration can remove every page.
            If Me.RibbonControl.Pages.Contains(Me.FirstRibbonPage) Then
                Me.RibbonControl.SelectedPage = Me.FirstRibbonPage
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Inicializa los datos de la pantalla
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadOptionType()

        Try
            ' The client configuration may name a menu option to open automatically; an id of zero
            ' or less opens nothing. InitData calls this last, after MenuControler exists.
            Dim OptionTypeId As Integer = (New CLS_ClientConfiguration).GetOptionType
            Dim OptionType As CLS_MenuOptionInfo

            If OptionTypeId > 0 Then

                OptionType = (New CLS_MENU_FILE).GetMenuOption(OptionTypeId)
                If Not OptionType Is Nothing Then
                    SetProgramMessage(String.Format(ResourceStrings.GetString(-389324214), OptionType.ShortDescription))
                    If OptionType.Id > 0 Then
                        MenuControler.ExecuteOptionMenu(OptionType, 1, 0)
                    End If
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, ResourceStrings.GetString(-389343902))
        End Try

    End Sub

    Private Sub IniAlertas()

        Try
            ' The form's alert control is pointed at the embedded alert panel before any alerts
            ' are read.
            Me.AlertControl = CtrL_Alertas1
            Dim lstAlert As List(Of CLS_AlertasConfigInfo) = (New CLS_AlertasConfigBAL).VerifyNewAlerts()
            If Not lstAlert Is Nothing Then
                ' With at least one new alert, the panel receives the list but stays hidden while
                ' the status-bar item is shown; ActivateAlertControl later reveals the panel. With
                ' no alerts, or Nothing, only the panel is hidden.
                If lstAlert.Count >= 1 Then
                    With CtrL_Alertas1
                        .Visible = False
                        .controlIsVisible = False
                        .Alertas = lstAlert
                    End With
                    AlertBarStaticItem.Visibility = BarItemVisibility.Always
                Else
                    CtrL_Alertas1.Visible = False

                End If
            Else
                CtrL_Alertas1.Visible = False
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

#Region " Init data "

    Private Function ValidarPermisosDelProyecto() As Boolean
        ' Users whose initials equal "ADMN", in any letter case, skip the project permission check
        ' entirely.
        If String.Compare(LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales, "ADMN", True) <> 0 Then
            Dim ProjectBAL As CLS_ProjectPermit = New CLS_ProjectPermit()
            Dim Intent As Integer = 2
            ' This allows two tries. Each failed check opens the project switch form and then
            ' re-checks against CONFIG.ProjectCode, which a successful switch replaces. Intent
            ' goes 2, then 1, then 0, and the application exits unless the last switch gave a
            ' permitted project.
            While Intent > 0
                If Not ProjectBAL.UserHasPermitionToProject(LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales, CInt(LORVAVEX.EVRERA.GLOBAL.CONFIG.ProjectCode)) Then
                    ExecuteProjectSwitchForm()
                Else
                    Return True
                End If
                Intent -= 1
            End While
            ' Final check after the last switch attempt. Application.Exit asks the application to
            ' close, and returning False tells the Load handler to skip initialization.
            If Intent <= 0 AndAlso Not ProjectBAL.UserHasPermitionToProject(LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales, CInt(LORVAVEX.EVRERA.GLOBAL.CONFIG.ProjectCode)) Then
                MessageBox.Show("No se tiene permisos en este proyecto se cerrara automáticamente.")
                Application.Exit()
                Return False
            End If
        End If
        Return True
    End Function

    Public Sub SetEnableEvents(ByVal v As Boolean)
        ' Lets other code suspend or resume every handler guarded by this flag.
        bEnableEvents = v
    End Sub



    ''' <summary>
    ''' valida que el usuario no este logeado en mas de una maquina
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub VerifyUserDuplicity()
        Try
            If Not LORVAVEX.EVRERA.GLOBAL.gUsuario Is Nothing AndAlso LORVAVEX.EVRERA.GLOBAL.gUsuario.ID > 0 Then
                SetProgramMessage(ResourceStrings.GetString(-389316750))
                'Verifica que su usuario no este logeado en otro equipo 
                Dim SessionIni As String = String.Empty
                ' LogAccess returns a status code and fills SessionIni, which is kept on the user.
                ' Status -1 ends the process after a message. A status from 1 to 21 only shows a
                ' notice and continues; for example 5 shows the notice, while 22 shows an error
                ' and ends the process.
                Dim iError As Integer = SessionLog.LogAccess(LORVAVEX.EVRERA.GLOBAL.gUsuario, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS, SessionIni, AppConstants.EmptyText)
                LORVAVEX.EVRERA.GLOBAL.gUsuario.IniSesion = SessionIni
                ' End stops the process at once, so FormClosing and its logout never run on these
                ' paths.
                If iError = -1 Then
                    MessageBox.Show(ResourceStrings.GetString(-389316839), ResourceStrings.GetString(-389337692), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End
                ElseIf iError <> 0 Then
                    If iError >= 1 AndAlso iError <= 21 Then
                        Dim Message As New NoticeForm
                        Message.lTitle.Text = ResourceStrings.GetString(-389316830)
                        Message.ShowDialog(Me)
                        Message.Dispose()
                    Else
                        MessageBox.Show(ResourceStrings.GetString(-389316735), ResourceStrings.GetString(-389337692), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End
                    End If
                End If
            Else
                End
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Se produjo un error al verificar la duplicidad del usuario. Error:{0}", ex.Message))
        End Try
    End Sub

    Public Sub SetMenuConfiguration()

        Try
            ' The progress item is visible only while the menu is being rebuilt; Finally hides it
            ' even on error.
            ProgressBarEditItem.Visibility = BarItemVisibility.Always

            ' A fresh executor is made for each rebuild, with this form as its parent.
            MenuControler = New CLS_EXEC_MENU_OPTIONS
            MenuControler.ParentForm = Me

            MainApplicationMenu.ClearLinks()


            ' Items.Clear drops the status-bar items too. Each one is linked to the status bar
            ' again and added back only when missing, which avoids duplicates; the order of the
            ' Add calls sets their left-to-right order.
            RibbonControl.Items.Clear()
            RibbonControl.StatusBar.ItemLinks.Clear()

            RibbonControl.StatusBar.ItemLinks.Add(blblForma)
            If Not RibbonControl.Items.Contains(blblForma) Then
                RibbonControl.Items.Add(blblForma)
            End If
            RibbonControl.StatusBar.ItemLinks.Add(blblVersion)
            If Not RibbonControl.Items.Contains(blblVersion) Then
                RibbonControl.Items.Add(blblVersion)
            End If
            RibbonControl.StatusBar.ItemLinks.Add(blblUsuario)
            If Not RibbonControl.Items.Contains(blblUsuario) Then
                RibbonControl.Items.Add(blblUsuario)
            End If

            RibbonControl.StatusBar.ItemLinks.Add(blblProyecto)
            If Not RibbonControl.Items.Contains(blblProyecto) Then
                RibbonControl.Items.Add(blblProyecto)
            End If

            RibbonControl.StatusBar.ItemLinks.Add(ProgramMessageBarStaticItem)
            If Not RibbonControl.Items.Contains(ProgramMessageBarStaticItem) Then
                RibbonControl.Items.Add(ProgramMessageBarStaticItem)
            End If

            RibbonControl.StatusBar.ItemLinks.Add(MailboxBarStaticItem)
            If Not RibbonControl.Items.Contains(MailboxBarStaticItem) Then
                RibbonControl.Items.Add(MailboxBarStaticItem)
            End If

            RibbonControl.StatusBar.ItemLinks.Add(FlagsBarStaticItem)
            If Not RibbonControl.Items.Contains(FlagsBarStaticItem) Then
                RibbonControl.Items.Add(FlagsBarStaticItem)
            End If

            RibbonControl.StatusBar.ItemLinks.Add(ProgressBarEditItem)
            If Not RibbonControl.Items.Contains(ProgressBarEditItem) Then
                RibbonControl.Items.Add(ProgressBarEditItem)
            End If

            RibbonControl.StatusBar.ItemLinks.Add(AlertBarStaticItem)
            If Not RibbonControl.Items.Contains(AlertBarStaticItem) Then
                RibbonControl.Items.Add(AlertBarStaticItem)
            End If


            RibbonControl.StatusBar.ItemLinks.Add(ActualTimeBarStaticItem)
            If Not RibbonControl.Items.Contains(ActualTimeBarStaticItem) Then
                RibbonControl.Items.Add(ActualTimeBarStaticItem)
            End If


            Me.MenuPermisionBAL = New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_MenuPermitions
            ' Permissions must be loaded before LoadApplicationMenu, because HasPermision filters
            ' every menu row against this table.
            Me.dtOptionItemImages = MenuPermisionBAL.GetAllUserPermitionsV2(LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales, LORVAVEX.EVRERA.GLOBAL.gUsuario.PositionCode, LORVAVEX.EVRERA.GLOBAL.gUsuario.GroupCode)
            Me.SetProgramMessage(String.Format(ResourceStrings.GetString(-389317106), LORVAVEX.EVRERA.GLOBAL.gUsuario.Nombre))
            Me.LoadApplicationMenu()
        Catch lError As Exception
            MessageBox.Show(String.Format("Se produjo un error al cargar configuración de menu. Error:{0}", lError.Message))
            Funciones.push_error_(LORVAVEX.EVRERA.GLOBAL.gUsuario, lError)
        Finally
            ProgressBarEditItem.Visibility = BarItemVisibility.Never
        End Try
    End Sub

    Private Sub LoadApplicationMenu()

        Try

            Me.SetProgramMessage(ResourceStrings.GetString(-389316919))
            ' Both tables come from the current user, so a new user or project needs this method
            ' rerun before the menu matches them.
            Me.dsDataSet = Me.MenuBAL.GetMenuForUserMenu(LORVAVEX.EVRERA.GLOBAL.gUsuario)
            Dim MenuFile As CLS_MENU_FILE = New CLS_MENU_FILE
            Me.dtDatosParaMenu = MenuFile.GetOptionTableForUser(LORVAVEX.EVRERA.GLOBAL.gUsuario)

            ' d_menu is rebuilt from scratch here, matching the new items CreateMenuSubItems is
            ' about to create.
            Me.d_menu = New Dictionary(Of Object, CLS_MenuInfo)

            If Me.dsDataSet IsNot Nothing Then

                If Me.dsDataSet.Rows.Count > 0 Then
                    Me.SetProgramMessage(ResourceStrings.GetString(-389316972))
                    ' The top level is built from the rows selected with counter 0, starting at
                    ' the application menu; an empty menu table leaves only the fixed items below.
                    CreateMenuSubItems(Nothing, Nothing, 0, MainApplicationMenu)
                End If
            End If
            CtrL_Alertas1.GetActiveAlerts()
            AlertBarSubItem.ItemLinks.Clear()
            ' Fixed entries always follow the generated menu: a submenu holding change password
            ' and program information, then exit. The submenu's links are cleared first so a
            ' rebuild does not add them twice.
            AlertBarSubItem.AddItems(New BarItem() {ChangePasswordBarButtonItem, ProgramInfoBarButtonItem})
            MainApplicationMenu.AddItems(New BarItem() {AlertBarSubItem, ExitBarButtonItem})

            ' These fixed items were removed by Items.Clear in SetMenuConfiguration, so they are
            ' registered again when missing.
            If Not RibbonControl.Items.Contains(ChangePasswordBarButtonItem) Then
                RibbonControl.Items.Add(ChangePasswordBarButtonItem)
            End If
            If Not RibbonControl.Items.Contains(ProgramInfoBarButtonItem) Then
                RibbonControl.Items.Add(ProgramInfoBarButtonItem)
            End If
            If Not RibbonControl.Items.Contains(ExitBarButtonItem) Then
                RibbonControl.Items.Add(ExitBarButtonItem)
            End If

            If Not RibbonControl.Items.Contains(AlertBarSubItem) Then
                RibbonControl.Items.Add(AlertBarSubItem)
            End If
        Catch lError As Exception
            MessageBox.Show(String.Format("Se produjo un error al tratar de crear el menu de aplicación ó las barras de estados. Error: {0}", lError.Message))
        End Try
    End Sub


    ''' <summary>
    ''' Builds one menu level and recurses into submenus. Each call selects the rows belonging to
    ''' p_counter, in the order given by the resource sort expression, and adds them to p_owner,
    ''' which is either the application menu or a BarSubItem.
    ''' </summary>
    Private Sub CreateMenuSubItems(ByVal p_parentMenu As DataTable, ByVal p_parenttable As DataTable, ByVal p_counter As Integer, ByVal p_owner As Object)
        Try

            If Not p_owner Is Nothing AndAlso GetType(ApplicationMenu).Equals(p_owner.GetType) _
                OrElse GetType(BarSubItem).Equals(p_owner.GetType) Then
                Dim rowArray() As DataRow
                ' The caption prefix starts at "A" on every level and moves on only for permitted
                ' rows. For example, three permitted siblings around one hidden row are labelled
                ' "A.", "B." and "C.".
                Dim tempMenuGroupSequence As String = "A"
                Dim SubItem_ As BarSubItem
                Dim Button_ As BarButtonItem


                rowArray = Me.dsDataSet.Select(String.Format(ResourceStrings.GetString(-389341855), ResourceStrings.GetString(-389341935), p_counter), ResourceStrings.GetString(-389341951), DataViewRowState.CurrentRows)
                If Not rowArray Is Nothing Then
                    If rowArray.Length > 0 Then
                        For Each Row As DataRow In rowArray

                            Dim MenuId As Integer = CInt(Row.Item(ResourceStrings.GetString(-389335723)))
                            'si el menu se encuentra entre las opciones a las que ha dado permisos se liga

                            If HasPermision(MenuId) Then


                                ' A non-null value of 0 in this column makes the row a submenu.
                                ' Any other value, or DBNull, makes a clickable button.
                                If Not IsDBNull(Row(ResourceStrings.GetString(-389318305))) AndAlso Row(ResourceStrings.GetString(-389318305)) = 0 Then
                                    SubItem_ = New BarSubItem
                                    ' Item ids are offset by 1000; the raw menu id goes in Tag,
                                    ' which MenuItem_Click, GetMenuButton and the shortcuts read.
                                    SubItem_.Id = (MenuId + 1000)
                                    SubItem_.Name = String.Format("B{0}", Row.Item(ResourceStrings.GetString(-389335723)).ToString.Trim)
                                    SubItem_.Caption = String.Format("{0}. {1}", tempMenuGroupSequence, Row.Item(ResourceStrings.GetString(-389318304)).ToString.Trim)
                                    SubItem_.Description = Row.Item(ResourceStrings.GetString(-389318383)).ToString.Trim
                                    SubItem_.Tag = MenuId
                                    SubItem_.LargeImageIndex = 30
                                    SubItem_.ImageIndex = 11
                                    SubItem_.MenuDrawMode = MenuDrawMode.LargeImagesTextDescription
                                    SubItem_.AllowRightClickInMenu = False
                                    d_menu.Add(SubItem_, MenuBAL.GetMenuInfo(Row))
                                    RibbonControl.Items.Add(SubItem_)

                                    If GetType(ApplicationMenu).Equals(p_owner.GetType) Then
                                        CType(p_owner, ApplicationMenu).ItemLinks.Add(SubItem_)
                                    ElseIf GetType(BarSubItem).Equals(p_owner.GetType) Then
                                        CType(p_owner, BarSubItem).ItemLinks.Add(SubItem_)
                                        ' Submenu owners also receive a LinkPersistInfo, so the
                                        ' link is kept in the owner's persisted link list as well
                                        ' as its live links.
                                        CType(p_owner, BarSubItem).LinksPersistInfo.Add(New LinkPersistInfo(SubItem_))
                                    End If

                                    ' Recurses with this row's id as the parent, so the new
                                    ' submenu collects the rows beneath it.
                                    CreateMenuSubItems(Me.dsDataSet, Nothing, CInt(Row.Item(ResourceStrings.GetString(-389335723))), SubItem_)
                                Else
                                    Button_ = New BarButtonItem
                                    With Button_
                                        .Id = (MenuId + 1000)
                                        .Name = String.Format("B{0}", Row.Item(ResourceStrings.GetString(-389335723)).ToString.Trim)
                                        .Caption = String.Format("{0}. {1}", tempMenuGroupSequence, Row.Item(ResourceStrings.GetString(-389318304)).ToString.Trim)
                                        .Description = Row.Item(ResourceStrings.GetString(-389318383)).ToString.Trim
                                        .Tag = MenuId
                                        .ButtonStyle = BarButtonStyle.Default
                                        .AllowRightClickInMenu = False

                                        ' A configured picture is appended to both image lists,
                                        ' and its index is the count before the add. For example,
                                        ' with 40 images the new picture gets index 40 in each
                                        ' list. Without a picture, the default indexes 29 and 10
                                        ' are used.
                                        Dim OptionImage As Image = GetOptionImage(MenuId)
                                        If Not OptionImage Is Nothing Then
                                            Dim indice As Integer = LargeImage.Images.Count
                                            LargeImage.AddImage(OptionImage)
                                            .LargeImageIndex = indice

                                            Dim indice1 As Integer = SmallImageStatus.Images.Count
                                            SmallImageStatus.AddImage(OptionImage)
                                            .ImageIndex = indice1
                                        Else
                                            .LargeImageIndex = 29
                                            .ImageIndex = 10
                                        End If
                                        ' Only leaf buttons get the click handler; submenus simply
                                        ' open.
                                        AddHandler Button_.ItemClick, AddressOf MenuItem_Click
                                    End With

                                    ' Adding a key that is already present throws, which aborts
                                    ' the rest of this level through the catch below.
                                    d_menu.Add(Button_, MenuBAL.GetMenuInfo(Row))
                                    RibbonControl.Items.Add(Button_)

                                    If GetType(ApplicationMenu).Equals(p_owner.GetType) Then
                                        CType(p_owner, ApplicationMenu).ItemLinks.Add(Button_)
                                    ElseIf GetType(BarSubItem).Equals(p_owner.GetType) Then
                                        CType(p_owner, BarSubItem).ItemLinks.Add(Button_)
                                        CType(p_owner, BarSubItem).LinksPersistInfo.Add(New LinkPersistInfo(Button_))
                                    End If
                                End If
                                tempMenuGroupSequence = Chr(Asc(tempMenuGroupSequence) + 1)
                            End If
                        Next
                    End If
                End If
            End If
        Catch lError As Exception
            MessageBox.Show(String.Format("Se produjo un error al tratar de crear al ejecutar las opciones del menú. Error: {0}", lError.Message))
        End Try
    End Sub

    Private Function HasPermision(ByVal MenuId As Integer) As Boolean
        Try
            ' verifica si tiene permisos para ejecutar el menu
            Dim rowArray() As DataRow
            Dim filter As String
            ' The filter comes from a resource format filled with the menu id; a single matching
            ' row is enough. On error a message is shown and False is returned, which hides the
            ' option.
            filter = String.Format(ResourceStrings.GetString(-389318364), MenuId)
            rowArray = Me.dtOptionItemImages.Select(filter, String.Empty, DataViewRowState.CurrentRows)
            If rowArray IsNot Nothing AndAlso rowArray.Length > 0 Then
                Return True
            End If

        Catch lError As Exception
            MessageBox.Show(String.Format("Se produjo un error al obtener la imagen asignada al menu. Error:{0}", lError.Message))
        End Try
        Return False
    End Function

    Private Function GetOptionImage(ByVal MenuId As Integer) As Image
        Try
            ' Obtiene la imagen configurada en la opcion de menu
            Dim rowArray() As DataRow, imagedatarow() As Byte
            ' Only the first matching row's picture bytes are used. No row, or DBNull, returns
            ' Nothing, and the caller then falls back to the default icons.
            rowArray = Me.dtDatosParaMenu.Select(String.Format(ResourceStrings.GetString(-389318254), MenuId), String.Empty, DataViewRowState.CurrentRows)
            If rowArray IsNot Nothing AndAlso rowArray.Length > 0 Then
                If Not IsDBNull(rowArray(0).Item(ResourceStrings.GetString(-389318260))) Then


                    imagedatarow = CType(rowArray(0).Item(ResourceStrings.GetString(-389318260)), Byte())
                    Dim stmBLOBData As New System.IO.MemoryStream(imagedatarow, 0, imagedatarow.Length)
                    stmBLOBData.Write(imagedatarow, 0, imagedatarow.Length)
                    ' The memory stream is left open because Image.FromStream needs its stream for
                    ' as long as the image is in use.
                    Return Image.FromStream(stmBLOBData)
                End If
            End If
        Catch lError As Exception
            MessageBox.Show(String.Format("Se produjo un error al obtener la imagen asignada al menu. Error:{0}", lError.Message))
        End Try
        Return Nothing
    End Function

    Private Sub LoadRibbonConfiguration()
        Try
            Dim Dt As DataTable
            Me.SetProgramMessage(ResourceStrings.GetString(-389318572))
            'carga la configuracion previa de la barra de herramientas 
            Dt = (New CLS_RibbonConfiguration).GetSimpleTable()
            'Carga la informacion del menu 
            Dim TmpMenu As DataTable = (New CLS_MENU).GetMenu
            ' Elimina las opciones de menu actuales de la barra de herramientas
            For Each RibbonPage_ As RibbonPage In RibbonControl.Pages
                For Each RibbonPageGroup_ As RibbonPageGroup In RibbonPage_.Groups
                    RibbonPageGroup_.ItemLinks.Clear()
                Next
                RibbonPage_.Groups.Clear()
            Next
            ' elimina las paginas actuales
            RibbonControl.Pages.Clear()
            'comprueva que se tenga una configuracio previa 
            If Dt IsNot Nothing AndAlso Dt.Rows.Count > 0 Then
                ' The stored configuration is a three-level tree in one table. Rows with a null
                ' parent column are pages, rows whose parent is a page's id are its groups, and
                ' rows whose parent is a group's id are menu entries. Each level is sorted by the
                ' order column.
                Dim RowArray() As DataRow = Dt.Select(String.Format("{0} IS NULL", ResourceStrings.GetString(-389318635)), String.Format("{0}, {1}", ResourceStrings.GetString(-389318635), ResourceStrings.GetString(-389318601)), DataViewRowState.CurrentRows)

                If Not RowArray Is Nothing AndAlso RowArray.Length > 0 Then
                    For Each RowData As DataRow In RowArray
                        Dim RibbonPage_ As New RibbonPage(RowData.Item(ResourceStrings.GetString(-389333326)).ToString.Trim)
                        RibbonControl.Pages.Add(RibbonPage_)

                        Dim GroupArray() As DataRow = Dt.Select(String.Format(ResourceStrings.GetString(-389341855), ResourceStrings.GetString(-389318635), RowData.Item(ResourceStrings.GetString(-389335723))), ResourceStrings.GetString(-389318601), DataViewRowState.CurrentRows)
                        If Not GroupArray Is Nothing AndAlso GroupArray.Length > 0 Then
                            For Each GroupRowData As DataRow In GroupArray
                                Dim GroupRibbon As New RibbonPageGroup(GroupRowData.Item(ResourceStrings.GetString(-389333326)).ToString.Trim)
                                RibbonPage_.Groups.Add(GroupRibbon)
                                Dim MenuArray() As DataRow = Dt.Select(String.Format(ResourceStrings.GetString(-389341855), ResourceStrings.GetString(-389318635), GroupRowData.Item(ResourceStrings.GetString(-389335723))), ResourceStrings.GetString(-389318601), DataViewRowState.CurrentRows)
                                If Not MenuArray Is Nothing AndAlso MenuArray.Length > 0 Then
                                    For Each MenuRowData As DataRow In MenuArray
                                        ' verifica que el menu haya sido asignado al usuario
                                        If Me.HasPermision(CInt(MenuRowData.Item(ResourceStrings.GetString(-389318597)))) Then
                                            Dim RibbonButton As BarButtonItem = Me.GetMenuButton(CInt(MenuRowData.Item(ResourceStrings.GetString(-389318597))))
                                            ' The tooltip comes from the menu description and is
                                            ' added only when one exists. When GetMenuButton
                                            ' returned Nothing, reading its caption throws, the
                                            ' empty catch ignores it, and the null check below
                                            ' then leaves the entry out.
                                            Try

                                                Dim DescripcionMenu As DataRow() = TmpMenu.Select(String.Format("{0}= {1}", ResourceStrings.GetString(-389335723), MenuRowData.Item(ResourceStrings.GetString(-389318597))))

                                                If Not DescripcionMenu Is Nothing AndAlso DescripcionMenu.Count > 0 AndAlso Not String.IsNullOrWhiteSpace(DescripcionMenu(0)(ResourceStrings.GetString(-389318383)).ToString) Then

                                                    Dim setupArgs As New DevExpress.Utils.SuperToolTipSetupArgs()
                                                    With setupArgs
                                                        .Title.Text = RibbonButton.Caption
                                                        .Contents.Text = DescripcionMenu(0)(ResourceStrings.GetString(-389318383)).ToString.Trim
                                                        .Footer.Text = ResourceStrings.GetString(-389318438)
                                                        .ShowFooterSeparator = True
                                                    End With
                                                    RibbonButton.SuperTip = New DevExpress.Utils.SuperToolTip
                                                    RibbonButton.SuperTip.Setup(setupArgs)
                                                End If
                                            Catch

                                            End Try
                                            If Not RibbonButton Is Nothing Then
                                                GroupRibbon.ItemLinks.Add(RibbonButton)
                                            End If
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    Next
                End If
            End If

            ' Hides the groups and pages that received no buttons for this user.
            OcultarPaginasGruposVacios()
        Catch lError As Exception
            MessageBox.Show(String.Format("Se produjo un error al tratar de configurar los menus de la página principal. Error: {0}", lError.Message))
        End Try
    End Sub

    Private Function GetMenuButton(ByVal MenuId As Integer) As BarButtonItem
        Dim BarButti As BarButtonItem = Nothing
        Try
            ' Linear scan over all ribbon items. It returns the first BarButtonItem whose numeric
            ' Tag equals the id, ignores submenus, and returns Nothing when none matches.
            For Each Owner As Object In RibbonControl.Items
                If GetType(BarButtonItem).Equals(Owner.GetType) Then
                    Dim BarItem As BarButtonItem = CType(Owner, BarButtonItem)
                    If Not BarItem.Tag Is Nothing Then
                        If IsNumeric(BarItem.Tag) Then
                            If CInt(BarItem.Tag) = MenuId Then
                                BarButti = CType(Owner, BarButtonItem)
                                Exit For
                            End If
                        End If
                    End If
                    BarItem = Nothing
                End If
            Next
        Catch lError As Exception
            MessageBox.Show(String.Format("Se produjo un error al tratar de obtener el boton de menu. Error: {0}", lError.Message))
        End Try
        Return BarButti
    End Function

    Private Function GetMenuSubItem(ByVal p_item As String) As BarSubItem
        For Each Owner As Object In RibbonControl.Items
            ' Case-insensitive substring test on the trimmed caption, using a resource prefix
            ' followed by the upper-cased argument; the first submenu that matches wins.
            If GetType(BarSubItem).Equals(Owner.GetType) AndAlso InStr(CType(Owner, BarSubItem).Caption.Trim.ToUpper, ResourceStrings.GetString(-389318515) & p_item.Trim.ToUpper) > 0 Then

                Return CType(Owner, BarSubItem)
            End If
        Next
        Return Nothing
    End Function

    Public Function DeshabilitaSubOpciones(ByVal p_sub As BarSubItem) As Boolean
        If Not p_sub Is Nothing AndAlso Not CType(p_sub, BarCustomContainerItem).ItemLinks Is Nothing AndAlso CType(p_sub, BarCustomContainerItem).ItemLinks.Count > 0 Then
            ' Disables every button below the submenu. Nested submenus are recursed into but not
            ' disabled themselves here, and the result is always True.
            For Each obj As Object In CType(p_sub, BarCustomContainerItem).ItemLinks
                If GetType(BarSubItemLink).Equals(obj.GetType) Then
                    DeshabilitaSubOpciones(obj.Item)
                ElseIf GetType(BarButtonItemLink).Equals(obj.GetType) Then
                    obj.Item.Enabled = False
                End If
            Next
        End If
        Return True
    End Function

    Public Sub ExecuteMenuConfig()
        Try
            Dim Bitacora__ As CLS_Bitacora = New CLS_Bitacora()
            ' The configuration access is logged before the dialog opens. Afterwards the menu, the
            ' ribbon and the module restrictions are rebuilt in that order, because each step
            ' needs the one before it.
            Bitacora__.PushBitacora(LORVAVEX.EVRERA.GLOBAL.gUsuario.ID, CLS_BitacoraInfo.eType.CONFIGURATION, ResourceStrings.GetString(-389318485))
            Using Dlg As New xESC100013
                Dlg.ShowDialog()
            End Using
            SetMenuConfiguration()
            LoadRibbonConfiguration()
            CheckSatelliteMenus()
        Catch ex As Exception
            MessageBox.Show(String.Format("Se produjo el siguiente error al tratar de cargar la configuración del menu y acciones configuradas por el usuario: Error:{0}", ex.Message))
        End Try
    End Sub


#End Region

#Region "canter panel Image "

    Public Sub LoadImageFromConfig()
        Try
            GetCenterPanelImage()
        Catch ex As Exception
            MessageBox.Show(String.Format("Se produjo el siguiente error al tratar de cargar la imagen del panel central de la página principal. Error:{0}", ex.Message))
        End Try
    End Sub

#End Region

#Region " Funciones para configuracion del sisema "

    Public Sub ExecuteProjectSwitchForm()

        Try
            Using GetProjectForm As New LORVAVEX.MINETRA.WinForms.Welravia.Forms.xESP110011
                Dim ProjectBal As CLS_Project = New CLS_Project
                Dim Projectform As xESP110011
                Projectform = GetProjectForm
                Try
                    ' Any failure to read the project list is ignored, and the form opens with
                    ' whatever list it already holds.
                    Projectform.Projects = ProjectBal.DeserializeProjects()
                Catch
                    'No debe realizar nada
                End Try
                ' Only OK with a chosen project leads to a switch; cancelling leaves the current
                ' project untouched.
                If CType(Projectform, Form).ShowDialog = Windows.Forms.DialogResult.OK Then
                    If Not Projectform.SelectedProject Is Nothing Then
                        ChangeToProject(Projectform.SelectedProject)
                    End If
                End If
                Projectform = Nothing

            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("Se produjo el siguiente error al tratar de cambiar de proyecto. Error:{0}", ex.Message))
        End Try
    End Sub

    Public Sub ChangeToProject(ByVal Project As CLS_ProjectInfo)
        Try
            Dim ProjectBal As New CLS_Project
            Dim NewConfigInfo As CLS_Config99

            ' The new project's configuration is built first but not applied. The global CONFIG
            ' changes only after the permission, connection and user checks pass.
            NewConfigInfo = ProjectBal.GetConnectionStringsObject(Project)

            'validar si los usuarios existen en el proyecto al que cambio 
            Dim ProjectPermitBal As CLS_ProjectPermit = New CLS_ProjectPermit
            ' Switching is refused when the user has no permission on the target project, and the
            ' current project stays active.
            If Not ProjectPermitBal.UserHasPermitionToProject(LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales, Project.Id) Then
                MessageBox.Show("Esta intentado entrar a un proyecto al cual no tiene permisos. No podrás ver ni editar los datos de este proyecto")
                Return
            End If


            ' When the project's databases can't be reached, nothing below runs and the current
            ' project stays active.
            If ProjectBal.VerifyConnectionToProjectDatabases(Project) Then
                SessionLog.CloseSession(LORVAVEX.EVRERA.GLOBAL.gUsuario, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)

                ' The current login and password are checked against the new project's user
                ' database. When they are absent there, the else branch asks for a login valid in
                ' that project.
                If CLS_USUARIO.ExistUsuario_(LORVAVEX.EVRERA.GLOBAL.gUsuario.Login, LORVAVEX.EVRERA.GLOBAL.gUsuario.Password, NewConfigInfo.PassConnectionString) Then
                    'obtiene la version del componente instalado
                    Dim dbInfo As LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_ProductInfo = New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_ProductInfo With {.ConnectionString = NewConfigInfo.WelraviaConnectionString}
                    Dim WelraviaInfo As LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_ProductInfo = dbInfo.GetEntityObject

                    ' When the new project's database reports a version below the required one,
                    ' the user may start a database upgrade. The progress window is shown, and
                    ' DoEvents lets it paint before the blocking upgrade call.
                    If WelraviaInfo.WelraviaVersion < ResourceStrings.GetString(-389343765) Then
                        If MessageBox.Show(String.Format(ResourceStrings.GetString(-389344037), ResourceStrings.GetString(-389343765), WelraviaInfo.WelraviaVersion, ResourceStrings.GetString(-389336866)), ResourceStrings.GetString(-389339094), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            Dim bal As New LORVAVEX.MINETRA.Prilaza_Net.BusinessLayer.CLS_Project
                            Using Progress As New xFrmProgress(bal.ProgressTable)
                                Progress.ProgressBarControl1.Properties.Maximum = 140
                                Progress.Show()
                                Application.DoEvents()
                                bal.VerifyProjectDatabases(Project)
                                Progress.Close()
                            End Using
                        End If
                    End If

                    SessionLog.CloseSession(LORVAVEX.EVRERA.GLOBAL.gUsuario, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)
                    Dim BitacoraBAL As CLS_Bitacora = New CLS_Bitacora()
                    BitacoraBAL.PushBitacora(LORVAVEX.EVRERA.GLOBAL.gUsuario.ID, CLS_BitacoraInfo.eType.LOGOUT, "Iniciando Cerrado de Lorvavex.Welravia")

                    ' The global configuration is swapped before the reload, then saved, read
                    ' back, and copied into the CONN_STRING fields, as
                    ' LoadLorvavexSysConfiguration does.
                    LORVAVEX.EVRERA.GLOBAL.CONFIG = NewConfigInfo
                    ReloadConfiguration()
                    InitData()
                    NewConfigInfo.LoadXMLSchema()
                    LORVAVEX.EVRERA.GLOBAL.CONFIG.Save()
                    LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
                    LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
                    LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS = LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString
                    LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST = LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString
                    MessageBox.Show(ResourceStrings.GetString(-389317707), ResourceStrings.GetString(-389334181), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show(String.Format(ResourceStrings.GetString(-389318054), LORVAVEX.EVRERA.GLOBAL.gUsuario.Login))
                    Dim LoginForm As New LORVAVEX.MINETRA.WinForms.DORVOVIK.Classes.CLS_User

                    'abre la ventana de login para solicitar el username / password para el proyecto anterior 
                    If LoginForm.Login(LORVAVEX.EVRERA.GLOBAL.gUsuario, Me, True, NewConfigInfo, NewConfigInfo.ProjectName) Then

                        RecognizeUser()
                        InitData()
                        Me.VerifyProductsSerialkey()
                    End If

                End If
            End If
        Catch lError As Exception
            MessageBox.Show(String.Format("Se produjo el siguiente error al tratar de cambiar de proyecto. Error:{0}", lError.Message))
        End Try
    End Sub

    Public Function InitData() As Boolean

        Try
            ' Initialize Data

            RibbonControl.Manager.UseAltKeyForMenu = False
            RibbonControl.Manager.UseF10KeyForMenu = False

            ' Must exist before SetMenuConfiguration, because LoadApplicationMenu calls it.
            MenuBAL = New CLS_MENU

            GetCenterPanelImage()
            ' This step can end the process when the user is already signed in elsewhere or has no
            ' valid id.
            VerifyUserDuplicity()

            Dim BitacoraBAL As CLS_Bitacora = New CLS_Bitacora()
            ' Logged once per initialization, so every rebuild after a project switch or re-login
            ' records a new login.
            BitacoraBAL.PushBitacora(LORVAVEX.EVRERA.GLOBAL.gUsuario.ID, CLS_BitacoraInfo.eType.LOGIN, "Iniciando la aplicación Lorvavex.Welravia")


            'carga los menus primeramente
            Me.SetMenuConfiguration()
            'carga la barra de herramientas
            Me.LoadRibbonConfiguration()
            'carga los accesos directos del usuario
            Me.GetShortcutConfiguration()
            'carga la informacion del sistema si es que no existe
            Me.ChekWizardConfigurationInfo()

            Me.LoadOptionType()
        Catch ex As Exception
            MessageBox.Show(String.Format("Se produjo un error al iniciar el programa. Error:{0}", ex.Message))
        Finally
            SetProgramMessage(String.Empty)
        End Try
    End Function

    'funcion para validar que todos los datos estén configurados
    Private Function ChekWizardConfigurationInfo() As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor
            ClientConfigurationBAL = New CLS_ClientConfiguration
            ConfigurationClass = Me.ClientConfigurationBAL.GetConfig
            ' When the client configuration has no client name, the setup dialog is shown once;
            ' the result is not checked again here.
            If String.IsNullOrEmpty(Me.ConfigurationClass.ClientName) Then
                Using Client As New xESC320010
                    Client.ShowDialog()
                End Using
            End If
        Catch ex As Exception
            Throw ex
        Finally
            SetProgramMessage(String.Empty)
            Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Recarga las clases BAL
    ''' </summary>
    ''' <remarks></remarks>
    Public Function ReloadAllconfiguration() As Boolean
        Try
            ' Reads the stored configuration, re-identifies the user and rebuilds the window. It
            ' returns True only when all three steps finish without throwing.
            Me.LoadLorvavexSysConfiguration()
            Me.RecognizeUser()
            Me.InitData()
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("Se produjo un error al tratar de realizar la recarga de configuración. ERROR {0}", ex.Message))
        End Try
    End Function

    Private Function LoadLorvavexSysConfiguration() As Boolean
        Try
            Me.SetProgramMessage(ResourceStrings.GetString(-389317965))
            ' Re-reads the configuration and copies the three connection strings into the
            ' CONN_STRING fields used elsewhere, such as CONN_STRING_PASS when sessions are
            ' closed.
            LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
            LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST = LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString
            LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS = LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString
            LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
        Catch lError As Exception
            MessageBox.Show(String.Format("Se produjo el siguiente error al tratar de Cargar la información de los accesos directos. Error:{0}", lError.Message))
        End Try
    End Function

#End Region

    Public Sub SetConfiguracionMenu()
        ' Public entry point for the same rebuild order ExecuteMenuConfig uses: menu, ribbon, then
        ' module expiry.
        SetMenuConfiguration()
        LoadRibbonConfiguration()
        CheckSatelliteMenus()
    End Sub

#Region " Direct Access "

    Private Function GetShortcutConfiguration() As Boolean
        Try
            Dim oDirectAccess As ThumbnailControl
            Dim oNewNabBarItem As NavBarItem
            Dim Icon As Image

            SetProgramMessage(ResourceStrings.GetString(-389319300))
            ' The group is emptied and refilled from the user's stored shortcuts. Nothing is added
            ' when the first row's id is DBNull, and rows whose id is DBNull, zero or negative are
            ' skipped.
            Me.ShortcutNavBarGroup.ItemLinks.Clear()
            Dim dt As DataTable = ThumbnailControl.QueryDataTable(LORVAVEX.EVRERA.GLOBAL.gUsuario.Login)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0).Item(ResourceStrings.GetString(-389334618))) Then
                    For Each dr As DataRow In dt.Rows
                        If Not IsDBNull(dr.Item(ResourceStrings.GetString(-389334618))) Then
                            If dr.Item(ResourceStrings.GetString(-389334618)) > 0 Then
                                oDirectAccess = New ThumbnailControl()
                                With oDirectAccess
                                    .SetRecordId(CInt(dr.Item(ResourceStrings.GetString(-389334618))))
                                    .SetTitle(dr.Item(ResourceStrings.GetString(-389334655)).ToString.Trim())
                                    .SetDescription(dr.Item(ResourceStrings.GetString(-389319371)).ToString.Trim())
                                    .SetImagePath(dr.Item(ResourceStrings.GetString(-389319389)).ToString.Trim())
                                    .SetCategory(dr.Item(ResourceStrings.GetString(-389319211)).ToString.Trim())
                                    .SetSubcategory(dr.Item(ResourceStrings.GetString(-389319226)).ToString.Trim())
                                    If Not IsDBNull(dr.Item(ResourceStrings.GetString(-389319179))) Then .SetImageId(CInt(dr.Item(ResourceStrings.GetString(-389319179))))
                                    If Not IsDBNull(dr.Item(ResourceStrings.GetString(-389319176))) Then .SetOrderNumber(CInt(dr.Item(ResourceStrings.GetString(-389319176))))
                                    If Not IsDBNull(dr.Item(ResourceStrings.GetString(-389319189))) Then .SetVariant(CInt(dr.Item(ResourceStrings.GetString(-389319189))))
                                    .SetUserLogin(dr.Item(ResourceStrings.GetString(-389319266)).ToString.Trim())
                                End With
                                oNewNabBarItem = Me.ShortcutNavBarGroup.AddItem().Item
                                oNewNabBarItem.Caption = dr.Item(ResourceStrings.GetString(-389334655)).ToString.Trim()
                                oNewNabBarItem.Hint = oDirectAccess.GetDescription()
                                Icon = Nothing
                                ' Shortcuts to a menu option reuse the large icon of that option's
                                ' menu button, so the menu must already be built; other shortcuts
                                ' load their own picture. When no button is found, the shortcut
                                ' has no icon.
                                If oDirectAccess.GetImageId() > 0 Then
                                    Dim BarButti As BarButtonItem = Me.GetMenuButton(oDirectAccess.GetImageId())
                                    If Not BarButti Is Nothing Then
                                        Icon = Me.LargeImage.Images(BarButti.LargeImageIndex)
                                    End If
                                Else
                                    Icon = oDirectAccess.LoadImage()
                                End If

                                oNewNabBarItem.LargeImage = Icon
                                oNewNabBarItem.SmallImage = Icon
                                ' The ThumbnailControl on Tag is what the click handler and the
                                ' Open, Delete and Properties items read back.
                                oNewNabBarItem.Tag = oDirectAccess
                                AddHandler oNewNabBarItem.LinkClicked, AddressOf ShortcutNavBarItem_LinkClicked
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Se produjo el siguiente error al tratar de Cargar la información de los accesos directos. Error:{0}", ex.Message))
        End Try
    End Function

    Private Function UserShortcutConfiguration(ByVal p_DirectAccess As ThumbnailControl) As Boolean
        Try
            Using NewShorcut As New MenuPermissionForm
                ' The dialog is placed at the mouse position in this form's coordinates. A Nothing
                ' argument means a new shortcut; otherwise the given one is edited.
                NewShorcut.SetContextLocation(PointToClient(MousePosition))
                NewShorcut.SetCurrentItem(p_DirectAccess)
                NewShorcut.ShowDialog()
                ' The list is reloaded only when the dialog ends with a current item.
                If Not NewShorcut.GetCurrentItem() Is Nothing Then
                    Me.GetShortcutConfiguration()
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("Se produjo el siguiente error al tratar de cargar la configuración de la información de los accesos directos. Error:{0}", ex.Message))
        End Try
    End Function


#End Region

    Private Sub VerifyMinetraSerialKey()
        Try

            Dim localLicenseEntity As CLS_LocalLicenseInfo = New CLS_LocalLicense().GetEntityObject()

            If localLicenseEntity IsNot Nothing Then

                ' A disabled local licence disables the whole ribbon; when no licence record
                ' exists nothing is checked.
                If Not localLicenseEntity.Enabled Then
                    MessageBox.Show(ResourceStrings.GetString(-389319253), ResourceStrings.GetString(-389319666), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    RibbonControl.Enabled = False
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format(ResourceStrings.GetString(-389319623), ex.Message, ResourceStrings.GetString(-389336866), ex.StackTrace), ResourceStrings.GetString(-389334181), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub VerifyProductsSerialkey()
        Try
            Dim SatelliteBAL As CLS_SatelliteBAL = New CLS_SatelliteBAL() With {.ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString}
            Dim SatelliteEntities As List(Of CLS_SatelliteInfo) = SatelliteBAL.GetSatellites
            Dim Dias As Integer
            Dim DisableSatelliteImmediately As Boolean = False

            For Each SatEntity As CLS_SatelliteInfo In SatelliteEntities
                ' Alert buttons are cleared for each module, and the click handler is removed
                ' before it is added, so exactly one subscription remains however many modules
                ' there are.
                MainAlertControl.Buttons.Clear()

                ' Dias counts days from the expiry date to today, so it is positive once the
                ' module has expired. For example, expiry in 5 days gives -5 and the first
                ' warning; expiry 3 days ago gives 3 and the second; expiry 11 days ago gives 11,
                ' and the module is disabled.
                Dias = CInt(DateDiff(DateInterval.Day, SatEntity.ExpirationDate, Now))

                RemoveHandler MainAlertControl.AlertClick, AddressOf AlertButton_Click
                AddHandler MainAlertControl.AlertClick, AddressOf AlertButton_Click

                If Not String.IsNullOrWhiteSpace(SatEntity.SerialKey) Then

                    ' A module with a serial key but a disabled licence is disabled at once, and
                    ' its date checks are skipped. Modules without a serial key skip the licence
                    ' test and go straight to the date checks.
                    If Not SatEntity.LicenseEnabled Then
                        MessageBox.Show(String.Format(ResourceStrings.GetString(-389319639), SatEntity.ProgramCode.ToUpper), ResourceStrings.GetString(-389319666), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DisableSatellite(SatEntity.ProgramCode)
                        Continue For
                    End If
                End If
                If Dias >= -10 AndAlso Dias < 0 Then
                    Dim info As DevExpress.XtraBars.Alerter.AlertInfo = New DevExpress.XtraBars.Alerter.AlertInfo(ResourceStrings.GetString(-389319552), _
                                    String.Format(ResourceStrings.GetString(-389319510), SatEntity.ProgramCode.ToUpper, Dias))
                    info.Tag = CLS_BitacoraInfo.eType.SATELLITE
                    MainAlertControl.Show(Me, info)

                End If
                If Dias >= 0 AndAlso Dias <= 10 Then 'Mostrar Mensaje 10 días antes
                    Dim info As DevExpress.XtraBars.Alerter.AlertInfo = New DevExpress.XtraBars.Alerter.AlertInfo(ResourceStrings.GetString(-389319552), _
                    String.Format(ResourceStrings.GetString(-389318849), SatEntity.ProgramCode.ToUpper, Math.Abs(Dias), IIf(Dias > -10, ResourceStrings.GetString(-389318734), ResourceStrings.GetString(-389318728))))
                    info.Tag = CLS_BitacoraInfo.eType.SATELLITE
                    MainAlertControl.Show(Me, info)
                End If
                If Dias > 10 Then 'Deshabilitar
                    MessageBox.Show(String.Format(ResourceStrings.GetString(-389318739), SatEntity.ProgramCode.ToUpper), ResourceStrings.GetString(-389319666), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DisableSatellite(SatEntity.ProgramCode)
                    DisableSatelliteImmediately = True
                End If

            Next
            ' This is set to True only when at least one module passed the 10-day grace period.
            ' LaunchPRILAZA_NET reads it when an alert is clicked.
            PrilazaNETProductUpdDone = DisableSatelliteImmediately
        Catch ex As Exception
            MessageBox.Show(String.Format(ResourceStrings.GetString(-389319623), ex.Message, ResourceStrings.GetString(-389336866), ex.StackTrace), ResourceStrings.GetString(-389334181), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub AlertButton_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Alerter.AlertClickEventArgs)
        ' Only alerts tagged as module alerts react. The tag is cleared and the alert window
        ' closed after the management form is launched.
        If e.Info.Tag = CLS_BitacoraInfo.eType.SATELLITE Then
            Dim chkn As New CLS_PrilazaNet
            LaunchPRILAZA_NET()
            e.Info.Tag = Nothing
            e.AlertForm.Close()
        End If
    End Sub

    Private Function DisableSatellite(ByVal ProgramCode As String) As Boolean
        Try
            Dim CleanCode As String
            ' Program codes are trimmed, passed through RemoveSpecialCharacters and compared
            ' ignoring case. Every mapped submenu or button whose code matches is disabled, not
            ' only the first.
            If Not String.IsNullOrWhiteSpace(ProgramCode) Then
                CleanCode = Funciones.RemoveSpecialCharacters(ProgramCode.Trim)
                For Each kvp As KeyValuePair(Of Object, CLS_MenuInfo) In d_menu
                    If kvp.Value IsNot Nothing Then
                        If Not String.IsNullOrWhiteSpace(kvp.Value.ProgramCode) AndAlso Funciones.RemoveSpecialCharacters(kvp.Value.ProgramCode.Trim).Equals(CleanCode, System.StringComparison.OrdinalIgnoreCase) Then
                            Dim sub_ As BarSubItem
                            sub_ = TryCast(kvp.Key, BarSubItem)
                            If sub_ IsNot Nothing Then
                                sub_.Enabled = False
                            Else
                                Dim btn As BarButtonItem
                                btn = TryCast(kvp.Key, BarButtonItem)
                                If btn IsNot Nothing Then
                                    btn.Enabled = False
                                End If
                            End If
                        End If
                    End If
                Next
            End If
        Catch
            ' If scanning d_menu throws, for example when the menu was never built, it falls back
            ' to finding a submenu by caption and disabling it with all the buttons below it.
            Dim subsub_ As BarSubItem = GetMenuSubItem(ProgramCode)
            If subsub_ IsNot Nothing Then
                DeshabilitaSubOpciones(subsub_)
                subsub_.Enabled = False
            End If
        End Try
        Return True
    End Function

    Private Function DisableSatelliteMenu(ByVal ProgramCode As Object) As Boolean
        Return False
    End Function

    Public Sub ExecuteTrainingForm()
        Using dlg As New LicenseMainForm
            Dim LicServiceProxy As CLS_LicenseServiceProxy = New CLS_LicenseServiceProxy
            ' The licence service is activated before the dialog gets it. Afterwards the
            ' configuration is reloaded and the window rebuilt, since the dialog may have changed
            ' the active project.
            LicServiceProxy.LicenseServiceActive()
            dlg.SetLicenseService(LicServiceProxy)
            dlg.ShowDialog()
            ReloadConfiguration()
            InitData()
        End Using
    End Sub

    Public Sub ExitFromTrainingProject()
        ' Runs only when the user database is reachable and the client configuration marks the
        ' project as training.
        If SqlHelper.VerifyDatabaseConnection(LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString) Then
            Dim lConfig As LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo = (New CLS_ClientConfiguration).GetConfig()
            If Not lConfig Is Nothing Then
                If lConfig.IsTraining Then
                    'confirmar si se elimina el proyecto 
                    Dim LicServiceProxy As CLS_LicenseServiceProxy = New CLS_LicenseServiceProxy
                    LicServiceProxy.LicenseServiceActive()
                    ' The training project is deleted only if the user agrees; either way the
                    ' window then moves to another project.
                    If MessageBox.Show(ResourceStrings.GetString(-389319162), ResourceStrings.GetString(-389348571), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        LicServiceProxy.DeleteProject(CInt(LORVAVEX.EVRERA.GLOBAL.CONFIG.ProjectCode))
                    End If
                    Dim LastProjectId As Integer = 0
                    If Not lConfig Is Nothing Then
                        LastProjectId = lConfig.LastProductionProjectId
                    End If

                    ' It moves to the last production project recorded in the configuration. When
                    ' none is recorded, or the licence service can't find it, the user picks one
                    ' in the switch form.
                    If LastProjectId <= 0 Then
                        ExecuteProjectSwitchForm()
                    Else
                        Dim tmpProject As CLS_ProjectInfo = LicServiceProxy.GetProject(LastProjectId)
                        If Not tmpProject Is Nothing Then
                            ChangeToProject(tmpProject)
                        Else
                            ExecuteProjectSwitchForm()
                        End If
                    End If


                End If
            End If
        End If
    End Sub

    Private Sub XtraMinetraToolBar1_ProductsFormClosed() Handles XtraMinetraToolBar1.ProductsFormClosed
        ' After the products form closes, menus and ribbon are rebuilt with expired modules
        ' disabled, and the central image is reloaded.
        SetConfiguracionMenu()
        LoadImageFromConfig()
    End Sub

    Private Sub CheckSatelliteMenus()
        Try
            Dim SatelliteBAL As CLS_SatelliteBAL = New CLS_SatelliteBAL() With {.ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString}
            Dim SatelliteEntities As List(Of CLS_SatelliteInfo) = SatelliteBAL.GetSatellites

            ' Rebuilding the menu creates new, enabled items, so this repeats only the disabling
            ' rule of VerifyProductsSerialkey (more than 10 days past expiry), without messages or
            ' licence checks.
            For Each SatEntity As CLS_SatelliteInfo In SatelliteEntities

                Dim Dias As Integer = CInt(DateDiff(DateInterval.Day, SatEntity.ExpirationDate, Now()))
                If Dias > 10 Then 'Deshabilitar
                    DisableSatellite(SatEntity.ProgramCode)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format(ResourceStrings.GetString(-389318974), ex.Message), ResourceStrings.GetString(-389334181), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub OcultarPaginasGruposVacios()
        Dim PageVisible As Boolean
        ' A group with no links is hidden, and a page stays visible only if at least one of its
        ' groups has links. For example, a page with groups of 0 and 2 links stays visible while
        ' its first group is hidden.
        For Each RibbonPage_ As RibbonPage In RibbonControl.Pages
            PageVisible = False
            For Each RibbonPageGroup_ As RibbonPageGroup In RibbonPage_.Groups
                If RibbonPageGroup_.ItemLinks.Count > 0 Then
                    PageVisible = True
                Else
                    RibbonPageGroup_.Visible = False
                End If
            Next
            RibbonPage_.Visible = PageVisible
        Next
    End Sub

    Private Sub LaunchPRILAZA_NET()
        Try
            ' Opens the management form only when an expired module or a pending update was found;
            ' administrators get 1 as the argument, everyone else 0. Errors are ignored.
            If PrilazaNETProductUpdDone Or PrilazaNETIntertnetProductUpdate Then
                Dim chkn As New CLS_PrilazaNet()
                If CType(LORVAVEX.EVRERA.GLOBAL.gUsuario, CLS_ELEMENTO).Nivel = CLS_ELEMENTO.NivelSeguridad.Administrador Then
                    chkn.ExecuteSatelliteManagmentFormWithPermissions(1)
                Else
                    chkn.ExecuteSatelliteManagmentFormWithPermissions(0)
                End If
            End If
        Catch
        End Try
    End Sub

    Private Sub LaunchWindowsProducts(ByVal Files As String)
        Try
            Dim updf = New MemoEditorForm
            ' The form shows the list of products; the management form opens with 1 only when the
            ' user accepts it.
            updf.SetText(Files)
            updf.ShowDialog()
            If updf.GetAccepted() Then
                Dim chkn As New CLS_PrilazaNet()
                chkn.ExecuteSatelliteManagmentFormWithPermissions(1)
            End If
        Catch
        End Try
    End Sub

    Private Function GetNewProductsVersions() As List(Of CLS_ProductoSatelliteInfo)

        Try

            ' Requests this project's product versions from the web service, sending the licence
            ' serial and the project code. The header credentials pass through AES256_Decrypt and
            ' then Encrypt before being sent.
            Dim soapClient As CLS_WebService.SOAP = New CLS_WebService.SOAP("Product_Version")
            Dim soapRequest As New CLS_WebService.SOAP.WsRequestInfo()
            With soapRequest
                .SoapAction = "getProductVersions"
                .MethodName = "getProductVersionsAsDataSet"
                .Params = New Dictionary(Of String, String)
                .Params.Add("MinetraSerialKey", LORVAVEX.EVRERA.GLOBAL.CONFIG.LicenseSerial)
                .Params.Add("projectCode", LORVAVEX.EVRERA.GLOBAL.CONFIG.ProjectCode)
                .HeaderName = "WSSoapHeader"
                .HeaderParams = New Dictionary(Of String, String)
                .HeaderParams.Add("userName", CLS_Encryption.Encrypt(CLS_Encryption.AES256_Decrypt("<encrypted-service-user>")))
                .HeaderParams.Add("password", CLS_Encryption.Encrypt(CLS_Encryption.AES256_Decrypt("<encrypted-service-password>")))
            End With

            Dim response As CLS_WebService.SOAP.WsResponseInfo = soapClient.Invoke(soapRequest)

            Dim statusCode As Integer = response.StatusCode

            ' A reported service error throws; the catch below turns any failure into Nothing.
            If response.ResponseExceptionInfo IsNot Nothing Then
                Throw New Exception(String.Format("A problem has occurred while obtaining products info - Status: {0} | Message: {1}", response.ResponseExceptionInfo.Status, response.ResponseExceptionInfo.Message))
            End If

            Dim ds As DataSet = New DataSet
            ' The response is read as a DataSet. Each row of "Table" becomes a product with its
            ' Producto and Version values; a missing or empty table also returns Nothing.
            ds.ReadXml(New System.IO.StringReader(response.ResponseString))

            If ds IsNot Nothing Then
                If ds.Tables.Contains("Table") AndAlso ds.Tables("Table").Rows.Count > 0 Then
                    Dim products As List(Of CLS_ProductoSatelliteInfo) = New List(Of CLS_ProductoSatelliteInfo)
                    For Each Row As DataRow In ds.Tables("Table").Rows
                        Dim product As CLS_ProductoSatelliteInfo
                        product = New CLS_ProductoSatelliteInfo()
                        product.Name = CStr(Row("Producto"))
                        product.Version = CStr(Row("Version"))
                        products.Add(product)
                    Next
                    Return products
                End If
            End If

            Return Nothing

        Catch
            Return Nothing
        End Try

    End Function

    Private Sub VerifyProductsVersion()
        Try
            MainAlertControl.Buttons.Clear()

            Dim satelliteEntities As List(Of CLS_SatelliteInfo) = New CLS_SatelliteBAL().GetSatellites()

            Dim productsDataAccessClass As CLS_ProductoSatelliteBAL = New CLS_ProductoSatelliteBAL()
            productsDataAccessClass.ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString

            Dim isConnected As Boolean = IsConectedToInternet()
            ' The online list is preferred. When offline, or when the service returns Nothing, the
            ' versions stored in the local database are used instead.
            Dim newInternetVersions As List(Of CLS_ProductoSatelliteInfo) = If(isConnected, GetNewProductsVersions(), Nothing)

            Dim localVersions As List(Of CLS_ProductoSatelliteInfo) = Nothing
            Dim productsString As String = String.Empty

            If newInternetVersions IsNot Nothing Then
                localVersions = newInternetVersions
            Else
                localVersions = productsDataAccessClass.GetProductos()
            End If

            If satelliteEntities IsNot Nothing AndAlso satelliteEntities.Count > 0 AndAlso localVersions IsNot Nothing AndAlso localVersions.Count > 0 Then
                For Each SatEntity As CLS_SatelliteInfo In satelliteEntities

                    Dim localManifestVersion As String
                    Dim localVersionText As String
                    Dim satelliteVersion As Version
                    Dim localVersion As Version
                    Dim alertMessage As String

                    ' A module is compared only when all three versions exist: the version from
                    ' its manifest file, the module's own record, and the listed version whose
                    ' name equals its program code.
                    localManifestVersion = GetAssemblyVersion(SatEntity.ProgramCode & ".manifest")
                    Dim localProduct As CLS_ProductoSatelliteInfo = localVersions.Find(Function(p) p.Name = SatEntity.ProgramCode)
                    localVersionText = If(localProduct Is Nothing, String.Empty, localProduct.Version)

                    ' A malformed version string makes New Version throw, which the empty catch
                    ' turns into a silent end of the whole check.
                    If Not String.IsNullOrWhiteSpace(localManifestVersion) And Not String.IsNullOrWhiteSpace(SatEntity.Version) And Not String.IsNullOrWhiteSpace(localVersionText) Then

                        Dim availableLocalWelraviaVersion As Version = New Version(localManifestVersion)
                        satelliteVersion = New Version(SatEntity.Version)
                        localVersion = New Version(localVersionText)

                        ' An update is due when the manifest version is below either the module's
                        ' record or the listed version; for example, manifest 1.2 with record 1.3
                        ' qualifies.
                        If availableLocalWelraviaVersion < satelliteVersion Or availableLocalWelraviaVersion < localVersion Then

                            alertMessage = String.Empty

                            ' Administrators always get the alert and the product added to the
                            ' update list. Other users get only the alert, and only when the
                            ' module's record equals the listed version.
                            If CType(LORVAVEX.EVRERA.GLOBAL.gUsuario, CLS_ELEMENTO).Nivel = CLS_ELEMENTO.NivelSeguridad.Administrador Then
                                PrilazaNETIntertnetProductUpdate = True

                                ' Appends an entry such as "\ABC 2.1.0" for program code ABC and
                                ' listed version 2.1.
                                productsString += String.Format("\{0} {1}.0", SatEntity.ProgramCode, localVersion, ResourceStrings.GetString(-389336866))
                                alertMessage = String.Format("Existe una nueva versión {1}.0.0.0 para {0}, se inicio la actualización de {0} a la versión {2}", SatEntity.ProgramCode, localVersion, satelliteVersion)
                            ElseIf satelliteVersion = localVersion Then
                                PrilazaNETIntertnetProductUpdate = True
                                alertMessage = String.Format("Existe una nueva versión {1}.0.0.0 para {0}, se inicio la actualización de {0} a la versión {2}", SatEntity.ProgramCode, localVersion, satelliteVersion)
                            End If

                            If Not String.IsNullOrWhiteSpace(alertMessage) Then
                                Dim info As DevExpress.XtraBars.Alerter.AlertInfo = New DevExpress.XtraBars.Alerter.AlertInfo(ResourceStrings.GetString(-389320643), alertMessage)
                                info.Tag = CLS_BitacoraInfo.eType.SATELLITE
                                MainAlertControl.AutoHeight = True
                                MainAlertControl.Show(Me, info)
                            End If
                        End If
                    End If
                Next
                ' After all modules are checked, an administrator with at least one pending
                ' product is shown the list and may open the management form.
                If CType(LORVAVEX.EVRERA.GLOBAL.gUsuario, CLS_ELEMENTO).Nivel = CLS_ELEMENTO.NivelSeguridad.Administrador AndAlso Not String.IsNullOrWhiteSpace(productsString) Then
                    LaunchWindowsProducts(String.Format("{0} {1}", ResourceStrings.GetString(-389336866), ResourceStrings.GetString(-389336866)) + productsString)
                End If
            End If
        Catch

        End Try
    End Sub

    Public Shared Function IsConectedToInternet() As Boolean
        Try
            ' Returns True when the DNS lookup returns and False on any exception.
            System.Net.Dns.GetHostEntry("")
            Return True
        Catch
            Return False
        End Try
    End Function

    Private Sub AlertControl_FormLoad(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Alerter.AlertFormLoadEventArgs)
        With e
            ' Presses each alert window's pin button so it stays on screen until the user closes
            ' it.
            .Buttons.PinButton.SetDown(True)
        End With
    End Sub

End Class
