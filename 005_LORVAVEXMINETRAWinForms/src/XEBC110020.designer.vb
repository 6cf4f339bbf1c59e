Imports DevExpress.XtraBars
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class xEBC110020
    Inherits eBookGeneralRibbonForm

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ctrlBookCapture As LORVAVEX.MINETRA.WinForms.eBOOK.CTRL_BookCapture
    Friend WithEvents Barbtn_NuevoDocumento As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Barbtn_BusquedaAvanzada As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Barbtn_GuardarDocumento As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Barbtn_BorrarDocumento As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Barbtn_ImportarDocumento As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Barbtn_ExportarDocumento As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Barbtn_ExportarDetallesAExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Barbtn_ImportarDetallesDesdeExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Barbtn_Notas As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Barbtn_Reportes As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Barbtn_ProcesoOpcional As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Barbtn_ListaDeTareas As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Barbtn_ConsultarFormulas As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Barbtn_AyudaDeTeclas As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents barbtnNavigator As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Barbtn_FirmarDocumento As DevExpress.XtraBars.BarButtonItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC110020))
        Me.ctrlBookCapture = New LORVAVEX.MINETRA.WinForms.eBOOK.CTRL_BookCapture()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.Barbtn_NuevoDocumento = New DevExpress.XtraBars.BarButtonItem()
        Me.Barbtn_BusquedaAvanzada = New DevExpress.XtraBars.BarButtonItem()
        Me.Barbtn_GuardarDocumento = New DevExpress.XtraBars.BarButtonItem()
        Me.Barbtn_BorrarDocumento = New DevExpress.XtraBars.BarButtonItem()
        Me.Barbtn_ImportarDocumento = New DevExpress.XtraBars.BarButtonItem()
        Me.Barbtn_ExportarDocumento = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnNavigator = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.Barbtn_ExportarDetallesAExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.Barbtn_ImportarDetallesDesdeExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.Barbtn_Notas = New DevExpress.XtraBars.BarButtonItem()
        Me.Barbtn_Reportes = New DevExpress.XtraBars.BarButtonItem()
        Me.Barbtn_ProcesoOpcional = New DevExpress.XtraBars.BarButtonItem()
        Me.Barbtn_ListaDeTareas = New DevExpress.XtraBars.BarButtonItem()
        Me.Barbtn_ConsultarFormulas = New DevExpress.XtraBars.BarButtonItem()
        Me.Barbtn_AyudaDeTeclas = New DevExpress.XtraBars.BarButtonItem()
        Me.Barbtn_FirmarDocumento = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject("RibbonControl.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.Barbtn_NuevoDocumento, Me.Barbtn_BusquedaAvanzada, Me.Barbtn_GuardarDocumento, Me.Barbtn_BorrarDocumento, Me.Barbtn_ImportarDocumento, Me.Barbtn_ExportarDocumento, Me.Barbtn_ExportarDetallesAExcel, Me.Barbtn_ImportarDetallesDesdeExcel, Me.Barbtn_Notas, Me.Barbtn_Reportes, Me.Barbtn_ProcesoOpcional, Me.Barbtn_ListaDeTareas, Me.Barbtn_ConsultarFormulas, Me.Barbtn_AyudaDeTeclas, Me.barbtnNavigator, Me.Barbtn_FirmarDocumento})
        Me.RibbonControl.MaxItemId = 25
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.RibbonControl.SearchEditItem.EditWidth = 150
        Me.RibbonControl.SearchEditItem.Id = -5000
        Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl.Size = New System.Drawing.Size(798, 141)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.ctrlBookCapture)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 141)
        Me.ClientPanel.Size = New System.Drawing.Size(798, 434)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "firmar10.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "BUSQUEDA_AVANZADA.ICO")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "hecho.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "SILABO.ICO")
        Me.GeneralSmallImageCollection.Images.SetKeyName(4, "Acciones.ico")
        '
        'ctrlBookCapture
        '
        Me.ctrlBookCapture.BookDataSet = Nothing
        Me.ctrlBookCapture.BookDoc = Nothing
        Me.ctrlBookCapture.BookId = 0
        Me.ctrlBookCapture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrlBookCapture.ExitBarButtonItem = Nothing
        Me.ctrlBookCapture.FormParent = Nothing
        Me.ctrlBookCapture.HeaderFields = Nothing
        Me.ctrlBookCapture.Location = New System.Drawing.Point(0, 0)
        Me.ctrlBookCapture.Name = "ctrlBookCapture"
        Me.ctrlBookCapture.objDocumentUI = Nothing
        Me.ctrlBookCapture.ParameterValues = CType(resources.GetObject("ctrlBookCapture.ParameterValues"), System.Collections.Hashtable)
        Me.ctrlBookCapture.ProgressBarEditItem = Nothing
        Me.ctrlBookCapture.ReadOnly = False
        Me.ctrlBookCapture.RepositoryItemProgressBar1 = Nothing
        Me.ctrlBookCapture.SavedDocumentNumber = 0
        Me.ctrlBookCapture.SessionId = 0
        Me.ctrlBookCapture.Size = New System.Drawing.Size(798, 434)
        Me.ctrlBookCapture.TabIndex = 0
        Me.ctrlBookCapture.UrlDocumentation = Nothing
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup2})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Principal"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.Barbtn_NuevoDocumento)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.Barbtn_BusquedaAvanzada)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.Barbtn_GuardarDocumento)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.Barbtn_BorrarDocumento)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.Barbtn_ImportarDocumento)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.Barbtn_ExportarDocumento)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.barbtnNavigator)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Archivo"
        '
        'Barbtn_NuevoDocumento
        '
        Me.Barbtn_NuevoDocumento.Caption = "Nuevo Documento"
        Me.Barbtn_NuevoDocumento.Id = 9
        Me.Barbtn_NuevoDocumento.ImageOptions.Image = CType(resources.GetObject("Barbtn_NuevoDocumento.ImageOptions.Image"), System.Drawing.Image)
        Me.Barbtn_NuevoDocumento.ImageOptions.LargeImage = CType(resources.GetObject("Barbtn_NuevoDocumento.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.Barbtn_NuevoDocumento.Name = "Barbtn_NuevoDocumento"
        '
        'Barbtn_BusquedaAvanzada
        '
        Me.Barbtn_BusquedaAvanzada.Caption = "Búsqueda Avanzada"
        Me.Barbtn_BusquedaAvanzada.Id = 10
        Me.Barbtn_BusquedaAvanzada.ImageOptions.Image = CType(resources.GetObject("Barbtn_BusquedaAvanzada.ImageOptions.Image"), System.Drawing.Image)
        Me.Barbtn_BusquedaAvanzada.ImageOptions.LargeImage = CType(resources.GetObject("Barbtn_BusquedaAvanzada.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.Barbtn_BusquedaAvanzada.Name = "Barbtn_BusquedaAvanzada"
        '
        'Barbtn_GuardarDocumento
        '
        Me.Barbtn_GuardarDocumento.Caption = "Guardar Documento"
        Me.Barbtn_GuardarDocumento.Id = 11
        Me.Barbtn_GuardarDocumento.ImageOptions.Image = CType(resources.GetObject("Barbtn_GuardarDocumento.ImageOptions.Image"), System.Drawing.Image)
        Me.Barbtn_GuardarDocumento.ImageOptions.LargeImage = CType(resources.GetObject("Barbtn_GuardarDocumento.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.Barbtn_GuardarDocumento.Name = "Barbtn_GuardarDocumento"
        '
        'Barbtn_BorrarDocumento
        '
        Me.Barbtn_BorrarDocumento.Caption = "Borrar Documento"
        Me.Barbtn_BorrarDocumento.Id = 12
        Me.Barbtn_BorrarDocumento.ImageOptions.Image = CType(resources.GetObject("Barbtn_BorrarDocumento.ImageOptions.Image"), System.Drawing.Image)
        Me.Barbtn_BorrarDocumento.ImageOptions.LargeImage = CType(resources.GetObject("Barbtn_BorrarDocumento.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.Barbtn_BorrarDocumento.Name = "Barbtn_BorrarDocumento"
        '
        'Barbtn_ImportarDocumento
        '
        Me.Barbtn_ImportarDocumento.Caption = "Importar Documento"
        Me.Barbtn_ImportarDocumento.Id = 13
        Me.Barbtn_ImportarDocumento.ImageOptions.Image = CType(resources.GetObject("Barbtn_ImportarDocumento.ImageOptions.Image"), System.Drawing.Image)
        Me.Barbtn_ImportarDocumento.ImageOptions.LargeImage = CType(resources.GetObject("Barbtn_ImportarDocumento.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.Barbtn_ImportarDocumento.Name = "Barbtn_ImportarDocumento"
        '
        'Barbtn_ExportarDocumento
        '
        Me.Barbtn_ExportarDocumento.Caption = "Exportar Documento"
        Me.Barbtn_ExportarDocumento.Id = 14
        Me.Barbtn_ExportarDocumento.ImageOptions.Image = CType(resources.GetObject("Barbtn_ExportarDocumento.ImageOptions.Image"), System.Drawing.Image)
        Me.Barbtn_ExportarDocumento.ImageOptions.LargeImage = CType(resources.GetObject("Barbtn_ExportarDocumento.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.Barbtn_ExportarDocumento.Name = "Barbtn_ExportarDocumento"
        '
        'barbtnNavigator
        '
        Me.barbtnNavigator.Caption = "Navegar registros"
        Me.barbtnNavigator.Id = 23
        Me.barbtnNavigator.ImageOptions.Image = CType(resources.GetObject("barbtnNavigator.ImageOptions.Image"), System.Drawing.Image)
        Me.barbtnNavigator.ImageOptions.LargeImage = CType(resources.GetObject("barbtnNavigator.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barbtnNavigator.Name = "barbtnNavigator"
        Me.barbtnNavigator.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.Barbtn_ExportarDetallesAExcel)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.Barbtn_ImportarDetallesDesdeExcel)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.Barbtn_Notas)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.Barbtn_Reportes)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.Barbtn_ProcesoOpcional)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.Barbtn_ListaDeTareas)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.Barbtn_ConsultarFormulas)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.Barbtn_AyudaDeTeclas)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.Barbtn_FirmarDocumento)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Herramientas"
        '
        'Barbtn_ExportarDetallesAExcel
        '
        Me.Barbtn_ExportarDetallesAExcel.Caption = "Exportar Detalles a Excel"
        Me.Barbtn_ExportarDetallesAExcel.Id = 15
        Me.Barbtn_ExportarDetallesAExcel.ImageOptions.Image = CType(resources.GetObject("Barbtn_ExportarDetallesAExcel.ImageOptions.Image"), System.Drawing.Image)
        Me.Barbtn_ExportarDetallesAExcel.ImageOptions.LargeImage = CType(resources.GetObject("Barbtn_ExportarDetallesAExcel.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.Barbtn_ExportarDetallesAExcel.Name = "Barbtn_ExportarDetallesAExcel"
        '
        'Barbtn_ImportarDetallesDesdeExcel
        '
        Me.Barbtn_ImportarDetallesDesdeExcel.Caption = "Importar Detalles desde Excel"
        Me.Barbtn_ImportarDetallesDesdeExcel.Id = 16
        Me.Barbtn_ImportarDetallesDesdeExcel.ImageOptions.Image = CType(resources.GetObject("Barbtn_ImportarDetallesDesdeExcel.ImageOptions.Image"), System.Drawing.Image)
        Me.Barbtn_ImportarDetallesDesdeExcel.ImageOptions.LargeImage = CType(resources.GetObject("Barbtn_ImportarDetallesDesdeExcel.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.Barbtn_ImportarDetallesDesdeExcel.Name = "Barbtn_ImportarDetallesDesdeExcel"
        '
        'Barbtn_Notas
        '
        Me.Barbtn_Notas.Caption = "Notas"
        Me.Barbtn_Notas.Id = 17
        Me.Barbtn_Notas.ImageOptions.Image = CType(resources.GetObject("Barbtn_Notas.ImageOptions.Image"), System.Drawing.Image)
        Me.Barbtn_Notas.ImageOptions.LargeImage = CType(resources.GetObject("Barbtn_Notas.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.Barbtn_Notas.Name = "Barbtn_Notas"
        '
        'Barbtn_Reportes
        '
        Me.Barbtn_Reportes.Caption = "Reportes"
        Me.Barbtn_Reportes.Id = 18
        Me.Barbtn_Reportes.ImageOptions.Image = CType(resources.GetObject("Barbtn_Reportes.ImageOptions.Image"), System.Drawing.Image)
        Me.Barbtn_Reportes.ImageOptions.LargeImage = CType(resources.GetObject("Barbtn_Reportes.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.Barbtn_Reportes.Name = "Barbtn_Reportes"
        '
        'Barbtn_ProcesoOpcional
        '
        Me.Barbtn_ProcesoOpcional.Caption = "Proceso Opcional"
        Me.Barbtn_ProcesoOpcional.Id = 19
        Me.Barbtn_ProcesoOpcional.ImageOptions.Image = CType(resources.GetObject("Barbtn_ProcesoOpcional.ImageOptions.Image"), System.Drawing.Image)
        Me.Barbtn_ProcesoOpcional.ImageOptions.LargeImage = CType(resources.GetObject("Barbtn_ProcesoOpcional.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.Barbtn_ProcesoOpcional.Name = "Barbtn_ProcesoOpcional"
        '
        'Barbtn_ListaDeTareas
        '
        Me.Barbtn_ListaDeTareas.Caption = "Lista de Tareas"
        Me.Barbtn_ListaDeTareas.Id = 20
        Me.Barbtn_ListaDeTareas.ImageOptions.Image = CType(resources.GetObject("Barbtn_ListaDeTareas.ImageOptions.Image"), System.Drawing.Image)
        Me.Barbtn_ListaDeTareas.ImageOptions.LargeImage = CType(resources.GetObject("Barbtn_ListaDeTareas.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.Barbtn_ListaDeTareas.Name = "Barbtn_ListaDeTareas"
        '
        'Barbtn_ConsultarFormulas
        '
        Me.Barbtn_ConsultarFormulas.Caption = "Consultar Fórmulas"
        Me.Barbtn_ConsultarFormulas.Id = 21
        Me.Barbtn_ConsultarFormulas.ImageOptions.Image = CType(resources.GetObject("Barbtn_ConsultarFormulas.ImageOptions.Image"), System.Drawing.Image)
        Me.Barbtn_ConsultarFormulas.ImageOptions.LargeImage = CType(resources.GetObject("Barbtn_ConsultarFormulas.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.Barbtn_ConsultarFormulas.Name = "Barbtn_ConsultarFormulas"
        '
        'Barbtn_AyudaDeTeclas
        '
        Me.Barbtn_AyudaDeTeclas.Caption = "Ayuda de Teclas"
        Me.Barbtn_AyudaDeTeclas.Id = 22
        Me.Barbtn_AyudaDeTeclas.ImageOptions.Image = CType(resources.GetObject("Barbtn_AyudaDeTeclas.ImageOptions.Image"), System.Drawing.Image)
        Me.Barbtn_AyudaDeTeclas.ImageOptions.LargeImage = CType(resources.GetObject("Barbtn_AyudaDeTeclas.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.Barbtn_AyudaDeTeclas.Name = "Barbtn_AyudaDeTeclas"
        '
        'Barbtn_FirmarDocumento
        '
        Me.Barbtn_FirmarDocumento.Caption = "Firmar Documento"
        Me.Barbtn_FirmarDocumento.Id = 24
        Me.Barbtn_FirmarDocumento.ImageOptions.Image = CType(resources.GetObject("Barbtn_FirmarDocumento.ImageOptions.Image"), System.Drawing.Image)
        Me.Barbtn_FirmarDocumento.ImageOptions.LargeImage = CType(resources.GetObject("Barbtn_FirmarDocumento.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.Barbtn_FirmarDocumento.Name = "Barbtn_FirmarDocumento"
        Me.Barbtn_FirmarDocumento.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'XEBC110020
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(798, 599)
        Me.IconOptions.Icon = CType(resources.GetObject("XEBC110020.IconOptions.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "XEBC110020"
        Me.Text = "xBOOK Capture"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
