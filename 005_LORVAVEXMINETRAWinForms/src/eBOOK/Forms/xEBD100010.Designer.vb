Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD100010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD100010))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.SelectTemplateUserControl = New LORVAVEX.MINETRA.WinForms.eBook.Controls.SelectTemplateXtraUserControl()
        Me.GeneralLargeImageCollection = New DevExpress.Utils.ImageCollection()
        Me.xNuevaPlantillaLibro = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.xModificarPlantillaLibro = New DevExpress.XtraBars.BarButtonItem()
        Me.xEliminarPlantillaLibro = New DevExpress.XtraBars.BarButtonItem()
        Me.xClonarPlantillaLibro = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.xCreacionLibro = New DevExpress.XtraBars.BarButtonItem()
        Me.xEstimacionLibro = New DevExpress.XtraBars.BarButtonItem()
        Me.xPrinter = New DevExpress.XtraBars.BarButtonItem()
        Me.xExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.xDefinirCargos = New DevExpress.XtraBars.BarButtonItem()
        Me.xBuscar = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.xNuevaPlantillaLibro, Me.xModificarPlantillaLibro, Me.xEliminarPlantillaLibro, Me.xClonarPlantillaLibro, Me.xPrinter, Me.xExcel, Me.xCreacionLibro, Me.xEstimacionLibro, Me.xDefinirCargos})
        Me.RibbonControl.LargeImages = Me.GeneralLargeImageCollection
        Me.RibbonControl.MaxItemId = 18
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.SelectTemplateUserControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 404)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "NewDocumentHS.ICO")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "41.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "EraseHS.ICO")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "DeviceSettingsHS.ICO")
        '
        'SelectTemplateUserControl
        '
        Me.SelectTemplateUserControl.Cursor = System.Windows.Forms.Cursors.Default
        Me.SelectTemplateUserControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SelectTemplateUserControl.Location = New System.Drawing.Point(0, 0)
        Me.SelectTemplateUserControl.Name = "SelectTemplateUserControl"
        Me.SelectTemplateUserControl.OriginalDatatable = Nothing
        Me.SelectTemplateUserControl.Size = New System.Drawing.Size(782, 404)
        Me.SelectTemplateUserControl.TabIndex = 0
        '
        'GeneralLargeImageCollection
        '
        Me.GeneralLargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.GeneralLargeImageCollection.ImageStream = CType(resources.GetObject("GeneralLargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralLargeImageCollection.Images.SetKeyName(0, "1465874861_tables-relationships.ico")
        Me.GeneralLargeImageCollection.Images.SetKeyName(1, "NewDocumentHS.ICO")
        Me.GeneralLargeImageCollection.Images.SetKeyName(2, "FileOpenHS.ICO")
        Me.GeneralLargeImageCollection.Images.SetKeyName(3, "1472025381_history.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(4, "EditDocumentHS.ICO")
        Me.GeneralLargeImageCollection.Images.SetKeyName(5, "new.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(6, "1462385701_open.ico")
        Me.GeneralLargeImageCollection.Images.SetKeyName(7, "1464703076_regedit.ico")
        Me.GeneralLargeImageCollection.Images.SetKeyName(8, "1466610069_XLS.ico")
        Me.GeneralLargeImageCollection.Images.SetKeyName(9, "1465666652_version_control.ico")
        Me.GeneralLargeImageCollection.Images.SetKeyName(10, "new.png1")
        Me.GeneralLargeImageCollection.Images.SetKeyName(11, "new.png1.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(12, "new.png2.png")
        '
        'xNuevaPlantillaLibro
        '
        Me.xNuevaPlantillaLibro.Caption = "Nueva Plantilla"
        Me.xNuevaPlantillaLibro.Id = 8
        Me.xNuevaPlantillaLibro.LargeImageIndex = 1
        Me.xNuevaPlantillaLibro.Name = "xNuevaPlantillaLibro"
        ToolTipTitleItem1.Text = "Nueva Plantilla"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Crear una nueva plantilla de libro."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Permite realizar la clonación total o parcial de una plantilla de libro."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.xNuevaPlantillaLibro.SuperTip = SuperToolTip1
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup2, Me.RibbonPageGroup1, Me.RibbonPageGroup3})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Plantillas de Libros"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.xNuevaPlantillaLibro)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.xModificarPlantillaLibro)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.xEliminarPlantillaLibro)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.xClonarPlantillaLibro)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Plantillas de Libros"
        '
        'xModificarPlantillaLibro
        '
        Me.xModificarPlantillaLibro.Caption = "Modificar Plantilla"
        Me.xModificarPlantillaLibro.Id = 9
        Me.xModificarPlantillaLibro.LargeImageIndex = 3
        Me.xModificarPlantillaLibro.Name = "xModificarPlantillaLibro"
        ToolTipTitleItem3.Text = "Modificar Plantilla"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Modificar una plantilla de libro."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Permite realizar la clonación total o parcial de una plantilla de libro."
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.xModificarPlantillaLibro.SuperTip = SuperToolTip2
        '
        'xEliminarPlantillaLibro
        '
        Me.xEliminarPlantillaLibro.Caption = "Eliminar Plantilla"
        Me.xEliminarPlantillaLibro.Id = 10
        Me.xEliminarPlantillaLibro.LargeImageIndex = 2
        Me.xEliminarPlantillaLibro.Name = "xEliminarPlantillaLibro"
        ToolTipTitleItem5.Text = "Eliminar Plantilla"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Eliminar Plantilla."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Permite realizar la clonación total o parcial de una plantilla de libro."
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.xEliminarPlantillaLibro.SuperTip = SuperToolTip3
        '
        'xClonarPlantillaLibro
        '
        Me.xClonarPlantillaLibro.Caption = "Copiar Plantilla"
        Me.xClonarPlantillaLibro.Id = 11
        Me.xClonarPlantillaLibro.LargeImageIndex = 0
        Me.xClonarPlantillaLibro.Name = "xClonarPlantillaLibro"
        ToolTipTitleItem7.Text = "Copiar Plantilla"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Copiar una plantilla de libro."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Permite realizar la clonación total o parcial de una plantilla de libro."
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.xClonarPlantillaLibro.SuperTip = SuperToolTip4
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.xPrinter)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.xExcel)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.xDefinirCargos)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Formatos"
        '
        'xCreacionLibro
        '
        Me.xCreacionLibro.Caption = "Creación de Libro"
        Me.xCreacionLibro.Id = 14
        Me.xCreacionLibro.LargeImageIndex = 6
        Me.xCreacionLibro.Name = "xCreacionLibro"
        ToolTipTitleItem9.Text = "Creación de Libro"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Creación de Libro."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Permite realizar la clonación total o parcial de una plantilla de libro."
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.xCreacionLibro.SuperTip = SuperToolTip5
        '
        'xEstimacionLibro
        '
        Me.xEstimacionLibro.Caption = "Estimación de Libro"
        Me.xEstimacionLibro.Id = 15
        Me.xEstimacionLibro.LargeImageIndex = 8
        Me.xEstimacionLibro.Name = "xEstimacionLibro"
        '
        'xPrinter
        '
        Me.xPrinter.Caption = "Imprimir Cargos"
        Me.xPrinter.Id = 12
        Me.xPrinter.LargeImageIndex = 11
        Me.xPrinter.Name = "xPrinter"
        ToolTipTitleItem11.Text = "Imprimir Cargos"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Imprimir cargos para el libro activo"
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Permite realizar la clonación total o parcial de una plantilla de libro."
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.xPrinter.SuperTip = SuperToolTip6
        '
        'xExcel
        '
        Me.xExcel.Caption = "Ver en Excel"
        Me.xExcel.Id = 13
        Me.xExcel.LargeImageIndex = 10
        Me.xExcel.Name = "xExcel"
        ToolTipTitleItem13.Text = "Ver en Excel"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Exportar a Excel"
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Permite realizar la clonación total o parcial de una plantilla de libro."
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.xExcel.SuperTip = SuperToolTip7
        '
        'xDefinirCargos
        '
        Me.xDefinirCargos.Caption = "Definir Cargos"
        Me.xDefinirCargos.Id = 16
        Me.xDefinirCargos.LargeImageIndex = 12
        Me.xDefinirCargos.Name = "xDefinirCargos"
        ToolTipTitleItem15.Text = "Definir Cargos"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Definir cargos para su búsqueda en el libro."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "Permite realizar la clonación total o parcial de una plantilla de libro."
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.xDefinirCargos.SuperTip = SuperToolTip8
        '
        'xBuscar
        '
        Me.xBuscar.Caption = "Estimación de Libro"
        Me.xBuscar.Id = 9
        Me.xBuscar.LargeImageIndex = 4
        Me.xBuscar.Name = "xBuscar"
        ToolTipTitleItem17.Text = "Estimación de Libro"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Buscar cargos en el libro."
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "Permite ubicar cargos específicos dentro del documento libro legible."
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.xBuscar.SuperTip = SuperToolTip9
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.xCreacionLibro)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.xEstimacionLibro)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Libros"
        '
        'xEBD100010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBD100010"
        Me.Text = "Plantillas de Libros"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SelectTemplateUserControl As LORVAVEX.MINETRA.WinForms.eBook.Controls.SelectTemplateXtraUserControl
    Friend WithEvents GeneralLargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents xNuevaPlantillaLibro As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents xModificarPlantillaLibro As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xEliminarPlantillaLibro As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xClonarPlantillaLibro As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xPrinter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents xCreacionLibro As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xEstimacionLibro As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xBuscar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xDefinirCargos As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
End Class
End Namespace
