Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Welravia.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Interfaces

''' <summary>Formulario base es v5 para aplicar estandares del Sistema que no existe un control de metro</summary>
Public Class eBookGeneralRibbonForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements iDocumentable
#Region "Variables"
    Protected bStart As Boolean = True
    Protected bEnableEvents As Boolean = True
    Private bLayoutLoaded As Boolean = False
#End Region
#Region "Interface Properties"
    ''' <summary>Dirección Web que contiene los dats de Ayuda conforme a las Normas de Form del Sistema es v5.</summary>
    ''' <remarks></remarks>
    Public Property UrlDocumentation As String = String.Empty Implements iDocumentable.UrlDocumentation
    ''' <summary>Nombre del Programador que el Sistema asigna por Entregable al programa específico.</summary>
    ''' <remarks></remarks>
    Public Property ProgramadorAutor As String Implements iDocumentable.ProgramadorAutor
    ''' <summary>Fecha de Creación del Formulario genérico.</summary>
    ''' <remarks></remarks>
    Public Property FechaCreacionFormulario As Date Implements iDocumentable.FechaCreacionFormulario
    ''' <summary>Descripción específica del Formulario segúnlas Normas de Formulario del Sistema e-v5.</summary>
    ''' <remarks></remarks>
    Public Property DescripcionFormulario As String Implements iDocumentable.DescripcionFormulario
    ''' <summary>Nombre del Programador que hizo la última actualización al Formulario de Minetra.</summary>
    ''' <remarks></remarks>
    Public Property ProgramadorUltimaModificacion As String Implements iDocumentable.ProgramadorUltimaModificacion
    ''' <summary>Fecha de Modificación más actual del Formulario.</summary>
    ''' <remarks></remarks>
    Public Property FechaModificacionFormulario As Date Implements iDocumentable.FechaModificacionFormulario
#End Region
#Region "Properties & Declarations for Documentation"
    ''' <summary>
    ''' When False, the help and exit buttons are never linked into the ribbon, because the designer
    ''' places them in no group or bar.
    ''' </summary>
    Public Property ShowMiscelaneosGroup As Boolean = True
    Public Property AllowGenericDocumentation As Boolean = True
#End Region

#Region "Properties for Customization"
    ''' <summary>
    ''' When this is Nothing, no grid layout is saved or restored.
    ''' </summary>
    Public Property GridView As DevExpress.XtraGrid.Views.Grid.GridView
#End Region

#Region "Read-Only Properties"
    ''' <summary>
    ''' Every read combines the path again and creates the folder if it is missing.
    ''' </summary>
    Public ReadOnly Property tmpMinetraPath() As String
        Get
            Return PreferredMinetraPath()
        End Get
    End Property
    ''' <summary>
    ''' This is 0 until Load assigns the value from SetElementType.
    ''' </summary>
    Public ReadOnly Property ElementType As CLS_OptionTypeInfo.eMinetraElement
#End Region
    Public Sub New()
        MyBase.New
        'Llamada necesaria para el Diseñador
        InitializeComponent()
    End Sub
#Region "Form Behavior Starts Here"
    ''' <summary>
    ''' This loads the grid layout only on the first activation, so later activations keep the
    ''' grid as the user left it.
    ''' </summary>
    Private Sub eBookGeneralRibbonForm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If bLayoutLoaded Then Exit Sub
        bLayoutLoaded = True
        SaveGridLayoutOriginal()
    End Sub
    ''' <summary>
    ''' A form-level KeyDown only receives keys typed in child controls when KeyPreview is set.
    ''' </summary>
    Protected Sub eBookGeneralRibbonForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Exit Sub
        End If
        If e.Control AndAlso e.KeyCode = Keys.P Then
            ' xESC350010 is shown modally for this form and disposed when it closes.
            Using c As New xESC350010 With {.oDocumentable = Me}
                c.ShowDialog()
            End Using
        End If
    End Sub
#Region "Controls Behavior starts here"
    Private Sub ExitBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExitBarButtonItem.ItemClick
        Me.Close()
    End Sub

#End Region
#End Region

    Private Sub eBookGeneralRibbonForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.VersionBarStaticItem.Caption = String.Format("Entregable {0}: {1}", SateliteProductName, SateliteProductVersion)
        Me.BarStaticItemToRight.Caption = CONFIG.ProjectName
        ' Without a user, the caption keeps its designer text "Usuario".
        If gUsuario IsNot Nothing Then Me.UserNameBarStaticItem.Caption = gUsuario.Nombre
        Me.ProgramMessageBarStaticItem.Caption = String.Empty
        ' The child form name is passed on only when the MDI parent is a
        ' MinetraMainMenuRibbonMDIForm.
        If Not (Me.MdiParent Is Nothing) AndAlso TypeOf (Me.MdiParent) Is MinetraMainMenuRibbonMDIForm Then CType(Me.MdiParent, MinetraMainMenuRibbonMDIForm).SetChildFormName(Me.Name)
        If Customization IsNot Nothing Then Customization.Apply()
        If ShowMiscelaneosGroup Then Me.CreateStandarLargeButtons()
        ' The element type must be set before the log entry below, which records it.
        Me._ElementType = SetElementType()

        Dim Bitacora As New CLS_Bitacora
        Dim textoForma As String = String.Empty
        If Not String.IsNullOrWhiteSpace(Me.Text) Then
            ' The comparison is case-insensitive; a title of "LORVAVEX" in any casing is logged as
            ' an empty text.
            If Me.Text.ToUpper <> "LORVAVEX" Then
                textoForma = Me.Text
            End If
        End If
        Bitacora.PushBitacora(gUsuario, CLS_BitacoraInfo.eType.Form, textoForma, Me.Name, Me.ElementType)
    End Sub
    Private Sub BarButtonItem5LargeAndSmallClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles BarButtonItem5LargeAndSmall.ItemClick
        ' This guard ignores clicks while the help page is being started, and Finally always
        ' clears it.
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            ' A form's own UrlDocumentation takes precedence. Otherwise the generic page is
            ' "<DocumentationPath><Name>_help.html" when allowed; if neither applies, nothing
            ' opens.
            If Not String.IsNullOrEmpty(Me.UrlDocumentation) Then
                System.Diagnostics.Process.Start(Me.UrlDocumentation)
            ElseIf Me.AllowGenericDocumentation Then
                System.Diagnostics.Process.Start(String.Format("{0}{1}_help.html", My.Resources.DocumentationPath, Me.Name))
            End If
        Catch ex As System.Exception
            System.Windows.Forms.MessageBox.Show(String.Format("Sistema MINETRA v5 en la llamada a la Ayuda del Sistema. {0}", ex.Message))
        Finally
            SetProgramMessage(String.Empty)
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub eBookGeneralRibbonForm_FormClosing(cancel As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Guardar el Layout de eBooks-Grids
        SaveGridLayout()
    End Sub
    Private Sub eBookGeneralRibbonForm_FormClosed(cancel As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        reporte.Dispose()
        System.GC.Collect()
    End Sub

    ''' <summary>Cambia el Mensaje de Programa en el Status Bar principal</summary>
    ''' <remarks></remarks>
    Public Sub SetProgramMessage(ByVal Message As String)
        'Cambiar Mensaje en Status Bar
        If Me.ProgramMessageBarStaticItem Is Nothing Then Exit Sub
        Me.ProgramMessageBarStaticItem.Caption = Message
    End Sub

#Region "Standar Local Methods Starts Here"
    ''' <summary>
    ''' Crea la Sección de Documentación al Menu Principal de Pantallas que sucede de este genérico.
    ''' También crea la opción de Salir del Formulario
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub CreateStandarLargeButtons()
        Try
            ' With at least one page, the buttons go into a new "Miscelaneos" group on the first
            ' page. With no pages, they go to the page header.
            If RibbonControl.Pages.Count > 0 Then
                ' Large images are added only when LargeImages is exactly an ImageCollection; a
                ' derived type fails this check.
                If RibbonControl.LargeImages IsNot Nothing AndAlso GetType(DevExpress.Utils.ImageCollection).Equals(RibbonControl.LargeImages.GetType) Then
                    Dim ic As DevExpress.Utils.ImageCollection = CType(RibbonControl.LargeImages, DevExpress.Utils.ImageCollection)
                    Me.ExitBarButtonItem.LargeImageIndex = AddImage(ic, "eArrow48", My.Resources.eArrow48)
                    ' When the collection already holds the key "15_ImageInclusion.png", that
                    ' existing image is used and eQuestion48 is ignored.
                    Me.BarButtonItem5LargeAndSmall.LargeImageIndex = AddImage(ic, "15_ImageInclusion.png", My.Resources.eQuestion48)
                End If
                Dim RibbonPage As New DevExpress.XtraBars.Ribbon.RibbonPageGroup("Miscelaneos")
                RibbonPage.ItemLinks.Add(Me.BarButtonItem5LargeAndSmall)
                RibbonPage.ItemLinks.Add(Me.ExitBarButtonItem)
                Me.RibbonControl.Pages.Item(0).Groups.Add(RibbonPage)
            Else
                Me.RibbonControl.PageHeaderItemLinks.Add(Me.BarButtonItem5LargeAndSmall)
                Me.RibbonControl.PageHeaderItemLinks.Add(Me.ExitBarButtonItem)
            End If
        Catch ex As System.Exception
            System.Windows.Forms.MessageBox.Show(String.Format("Sistema MINETRA v5 en CreateStandarLargeButtons. {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>Devuelve el Indice de la imageCollection indicada o agrega y devuelve el Indice de la nueva Imagen a la colección</summary>
    ''' <param name="ic">Colección de imágenes de Dev Express (DevExpress.Utils.ImageCollection)</param>
    ''' <param name="imageKey">Llave de la imagen a buscar o almacenar</param>
    ''' <param name="NewImage">Nueva Imagen a Crear (en caso que se necesite agregar una imagen no existente)</param>
    ''' <returns>Regresa el Image Index para basicamente Crear o Encontrar una nueva imagen en una colección de imágenes. </returns>
    ''' <remarks></remarks>
    Private Function AddImage(ByVal ic As DevExpress.Utils.ImageCollection, ByVal imageKey As String, ByVal NewImage As Object) As Integer
        ' This stays 0 if the lookup or add throws, so a failure shows a message and returns the
        ' first image index.
        Dim currentIndex As Integer
        Try
            Dim imageIndex As Integer = -1
            If ic.Images.Keys.Contains(imageKey) Then
                imageIndex = ic.Images.Keys.IndexOf(imageKey)
            Else
                'Agregar la Nueva Imagen
                imageIndex = ic.Images.Add(NewImage, imageKey)
            End If
            currentIndex = imageIndex
        Catch ex As System.Exception
            System.Windows.Forms.MessageBox.Show(String.Format("NeweKernel en AddImage. {0}", ex.Message))
        End Try
        Return currentIndex
    End Function

    Private Function PreferredMinetraPath() As String
        Dim Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "LORVAVEX")
        ' The executable file name is cut at its first dot. For example, "Minetra.Main.exe" gives
        ' the folder "Minetra" under the temp path and "LORVAVEX".
        Folder = IO.Path.Combine(Folder, System.Windows.Forms.Application.ExecutablePath.Split("\"c).Last.Split("."c)(0))
        If IO.Directory.Exists(Folder) = False Then IO.Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    ''' <summary>Guarda el Layout del grid (Vista por Detalle del Formulario) hacia un archivo Xml que se guardará en el Path de Usuario</summary>
    ''' <remarks>Ejecuta cuando se activa el formulario (automáticamente)</remarks>
    Private Sub SaveGridLayoutOriginal()
        Try
            If Not Me.GridView Is Nothing Then
                Dim gridPath As String = IO.Path.Combine(Me.tmpMinetraPath, "Layout")
                ' The file name is built from the caption. For example, caption "FormName" gives
                ' "BarraGrid_FormName.xml". Save and restore use the same file.
                Dim currentFile As String = IO.Path.Combine(gridPath, String.Format("BarraGrid_{0}.xml", Me.FormNameBarStaticItem.Caption))
                If IO.Directory.Exists(gridPath) = False Then IO.Directory.CreateDirectory(gridPath)
                ' The current grid state is written only when no file exists under this name yet,
                ' and the grid is then restored from that file.
                If Not IO.File.Exists(currentFile) Then
                    Me.GridView.SaveLayoutToXml(currentFile)
                End If
                Me.RestoreGridLayout()
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>Guarda el Layout del grid (Vista por Detalle del Formulario) hacia un archivo Xml que se guardará en el Path de Usuario</summary>
    ''' <remarks>Ejecuta cuando se cierra el formulario (automáticamente)</remarks>
    Private Sub SaveGridLayout()
        Try
            If Not Me.GridView Is Nothing Then
                ' The Layout folder is not created here. Any failure, such as a missing folder, is
                ' swallowed, and closing goes on without a saved layout.
                Dim gridPath As String = IO.Path.Combine(IO.Path.Combine(Me.tmpMinetraPath, "Layout"), String.Format("BarraGrid_{0}.xml", Me.FormNameBarStaticItem.Caption))
                Me.GridView.SaveLayoutToXml(gridPath)
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>Recupera el Layout del grid (Vista por Detalle del Formulario) guardado en archivo Xml que se encuetra en el Path de Usuario</summary>
    ''' <remarks>Ejecuta cuando se activa el formulario (automáticamente)</remarks>
    Private Sub RestoreGridLayout()
        Try
            If Not Me.GridView Is Nothing Then
                Dim gridPath As String = IO.Path.Combine(IO.Path.Combine(Me.tmpMinetraPath, "Layout"), String.Format("BarraGrid_{0}.xml", Me.FormNameBarStaticItem.Caption))
                Me.GridView.RestoreLayoutFromXml(gridPath)
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>Recupera el Layout del grid (Vista por Detalle del Formulario) guardado en archivo Xml que se encuetra en el Path de Usuario</summary>
    ''' <remarks></remarks>
    Public Sub RestoreGridLayoutOriginal()
        Try
            If Not Me.GridView Is Nothing Then
                ' This builds the same path as RestoreGridLayout, so it reads the same file.
                Dim gridPath As String = IO.Path.Combine(IO.Path.Combine(Me.tmpMinetraPath, "Layout"), String.Format("BarraGrid_{0}.xml", Me.FormNameBarStaticItem.Caption))
                Me.GridView.RestoreLayoutFromXml(gridPath)
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>Asigna el tipo de Elemento de Minetra a la pantalla. (OptionTypeInfo.eMinetraElement)</summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overridable Function SetElementType() As CLS_OptionTypeInfo.eMinetraElement
        'Cualquier implementación específica se debe hacer en el respectivo genérico de pantallas.
        Return 0
    End Function
#End Region
End Class
