Imports LORVAVEX.MINETRA.WinForms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class MainMenuForm
    Inherits MinetraMainMenuRibbonMDIForm
#Region "Minetra Application Framework"
    Friend WithEvents btnProcesadorArchivos As DevExpress.XtraBars.BarButtonItem
#End Region

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnLoadCatCoa As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnLoadCovTec As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnLoadCatDepartamento As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnLoadConceptoRemuneracion As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnLoadRemunMesAfec As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnLoadRemunMesExento As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnLoadDeduccionesRemun As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnOpPersonal As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem1 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItem2 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItem3 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItem4 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents btnSeleccionarIdioma As DevExpress.XtraBars.BarButtonItem
#End Region
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainMenuForm))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem11 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.btnLoadCatCoa = New DevExpress.XtraBars.BarButtonItem()
        Me.btnLoadCovTec = New DevExpress.XtraBars.BarButtonItem()
        Me.btnLoadCatDepartamento = New DevExpress.XtraBars.BarButtonItem()
        Me.btnLoadConceptoRemuneracion = New DevExpress.XtraBars.BarButtonItem()
        Me.btnProcesadorArchivos = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.btnLoadRemunMesAfec = New DevExpress.XtraBars.BarButtonItem()
        Me.btnLoadRemunMesExento = New DevExpress.XtraBars.BarButtonItem()
        Me.btnLoadDeduccionesRemun = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.btnOpPersonal = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem()
        Me.BarSubItem2 = New DevExpress.XtraBars.BarSubItem()
        Me.BarSubItem3 = New DevExpress.XtraBars.BarSubItem()
        Me.BarSubItem4 = New DevExpress.XtraBars.BarSubItem()
        Me.btnSeleccionarIdioma = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmallImageStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainApplicationMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonDropDownControl = Me.MainApplicationMenu
        Me.RibbonControl.ApplicationIcon = CType(resources.GetObject("RibbonControl.ApplicationIcon"), System.Drawing.Bitmap)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnLoadCatCoa, Me.btnLoadConceptoRemuneracion, Me.btnProcesadorArchivos, Me.btnLoadCovTec, Me.btnLoadCatDepartamento, Me.btnLoadRemunMesAfec, Me.btnLoadRemunMesExento, Me.btnLoadDeduccionesRemun, Me.btnOpPersonal, Me.BarSubItem1, Me.BarSubItem2, Me.BarSubItem3, Me.BarSubItem4, Me.btnSeleccionarIdioma})
        Me.RibbonControl.MaxItemId = 62
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1, Me.RibbonPage2})
        Me.RibbonControl.Size = New System.Drawing.Size(677, 147)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'MainDefaultLookAndFeel
        '
        Me.MainDefaultLookAndFeel.LookAndFeel.SkinName = "VS2010"
        '
        'LargeImage
        '
        Me.LargeImage.ImageStream = CType(resources.GetObject("LargeImage.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImage.Images.SetKeyName(0, "DORVOVIK002.bmp")
        Me.LargeImage.Images.SetKeyName(1, "DORVOVIK003.bmp")
        Me.LargeImage.Images.SetKeyName(2, "DORVOVIK004.bmp")
        Me.LargeImage.Images.SetKeyName(3, "DORVOVIK005.bmp")
        Me.LargeImage.Images.SetKeyName(4, "DORVOVIK006.bmp")
        Me.LargeImage.Images.SetKeyName(5, "DORVOVIK007.bmp")
        Me.LargeImage.Images.SetKeyName(6, "DORVOVIK008.bmp")
        Me.LargeImage.Images.SetKeyName(7, "DORVOVIK009.bmp")
        Me.LargeImage.Images.SetKeyName(8, "DORVOVIK010.bmp")
        Me.LargeImage.Images.SetKeyName(9, "DORVOVIK011.bmp")
        Me.LargeImage.Images.SetKeyName(10, "DORVOVIK012.bmp")
        Me.LargeImage.Images.SetKeyName(11, "DORVOVIK013.bmp")
        Me.LargeImage.Images.SetKeyName(12, "DORVOVIK014.bmp")
        Me.LargeImage.Images.SetKeyName(13, "DORVOVIK015.bmp")
        Me.LargeImage.Images.SetKeyName(14, "DORVOVIK016.bmp")
        Me.LargeImage.Images.SetKeyName(15, "DORVOVIK017.bmp")
        Me.LargeImage.Images.SetKeyName(16, "DORVOVIK018.bmp")
        Me.LargeImage.Images.SetKeyName(17, "DORVOVIK019.bmp")
        Me.LargeImage.Images.SetKeyName(18, "DORVOVIK020.bmp")
        Me.LargeImage.Images.SetKeyName(19, "DORVOVIK021.bmp")
        Me.LargeImage.Images.SetKeyName(20, "DORVOVIK022.bmp")
        Me.LargeImage.Images.SetKeyName(21, "DORVOVIK023.bmp")
        Me.LargeImage.Images.SetKeyName(22, "DORVOVIK024.bmp")
        Me.LargeImage.Images.SetKeyName(23, "DORVOVIK025.bmp")
        Me.LargeImage.Images.SetKeyName(24, "DORVOVIK026.bmp")
        Me.LargeImage.Images.SetKeyName(25, "DORVOVIK027.bmp")
        Me.LargeImage.Images.SetKeyName(26, "DORVOVIK028.bmp")
        Me.LargeImage.Images.SetKeyName(27, "BobbysLab.png")
        Me.LargeImage.Images.SetKeyName(28, "DriEFF.png")
        Me.LargeImage.Images.SetKeyName(29, "English.png")
        Me.LargeImage.Images.SetKeyName(30, "Spanish.png")
        Me.LargeImage.Images.SetKeyName(31, "")
        '
        'SmallImageStatus
        '
        Me.SmallImageStatus.ImageStream = CType(resources.GetObject("SmallImageStatus.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.SmallImageStatus.Images.SetKeyName(0, "Clock.gif")
        Me.SmallImageStatus.Images.SetKeyName(1, "DORVOVIK010.bmp")
        Me.SmallImageStatus.Images.SetKeyName(2, "Calendar_32x32.png")
        Me.SmallImageStatus.Images.SetKeyName(3, "Information_32x32.png")
        Me.SmallImageStatus.Images.SetKeyName(4, "Warning_32x32.png")
        Me.SmallImageStatus.Images.SetKeyName(5, "Error_32x32.png")
        Me.SmallImageStatus.Images.SetKeyName(6, "Help_32x32.png")
        '
        'XtraMinetraToolBar1
        '
        Me.XtraMinetraToolBar1.Location = New System.Drawing.Point(630, 147)
        Me.XtraMinetraToolBar1.Size = New System.Drawing.Size(47, 212)
        '
        'MainApplicationMenu
        '
        Me.MainApplicationMenu.ItemLinks.Add(Me.BarSubItem1)
        Me.MainApplicationMenu.ItemLinks.Add(Me.BarSubItem4)
        Me.MainApplicationMenu.ItemLinks.Add(Me.btnSeleccionarIdioma)
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup2})
        Me.RibbonPage1.ImageOptions.ImageIndex = 0
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Capacitación"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ImageOptions.ImageIndex = 0
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnLoadCatCoa)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnLoadCovTec)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnLoadCatDepartamento)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnLoadConceptoRemuneracion)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnProcesadorArchivos)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Catálogos"
        '
        'btnLoadCatCoa
        '
        Me.btnLoadCatCoa.Caption = "Subida de Centros de Costos"
        Me.btnLoadCatCoa.Id = 48
        Me.btnLoadCatCoa.ImageOptions.ImageIndex = 0
        Me.btnLoadCatCoa.ImageOptions.LargeImageIndex = 27
        Me.btnLoadCatCoa.Name = "btnLoadCatCoa"
        ToolTipTitleItem5.Text = "Subida de Catálogos"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Permite subir los Centros de Costo"
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Click para abrir la interface de subida de archivos"
        SuperToolTip1.Items.Add(ToolTipTitleItem5)
        SuperToolTip1.Items.Add(ToolTipItem5)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip1.Items.Add(ToolTipTitleItem6)
        Me.btnLoadCatCoa.SuperTip = SuperToolTip1
        '
        'btnLoadCovTec
        '
        Me.btnLoadCovTec.Caption = "Subida de Relaciones con Nomina"
        Me.btnLoadCovTec.Id = 51
        Me.btnLoadCovTec.ImageOptions.ImageIndex = 0
        Me.btnLoadCovTec.ImageOptions.LargeImageIndex = 16
        Me.btnLoadCovTec.Name = "btnLoadCovTec"
        ToolTipTitleItem7.Text = "Subida de Relaciones"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Permite subir las relaciones de la nomina y vistas"
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Click para abrir la interface de subida de archivos"
        SuperToolTip2.Items.Add(ToolTipTitleItem7)
        SuperToolTip2.Items.Add(ToolTipItem6)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip2.Items.Add(ToolTipTitleItem8)
        Me.btnLoadCovTec.SuperTip = SuperToolTip2
        '
        'btnLoadCatDepartamento
        '
        Me.btnLoadCatDepartamento.Caption = "Subida de Asingnación a Centro de Costos"
        Me.btnLoadCatDepartamento.Id = 52
        Me.btnLoadCatDepartamento.ImageOptions.ImageIndex = 1
        Me.btnLoadCatDepartamento.ImageOptions.LargeImageIndex = 23
        Me.btnLoadCatDepartamento.Name = "btnLoadCatDepartamento"
        ToolTipTitleItem9.Text = "Subida de Asignación a centro de costos"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Permite subir la asignación a los centro de costos"
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Click para abrir la interface de subida de archivos"
        SuperToolTip3.Items.Add(ToolTipTitleItem9)
        SuperToolTip3.Items.Add(ToolTipItem7)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip3.Items.Add(ToolTipTitleItem10)
        Me.btnLoadCatDepartamento.SuperTip = SuperToolTip3
        '
        'btnLoadConceptoRemuneracion
        '
        Me.btnLoadConceptoRemuneracion.Caption = "Subida de Precio Historico"
        Me.btnLoadConceptoRemuneracion.Id = 49
        Me.btnLoadConceptoRemuneracion.ImageOptions.ImageIndex = 1
        Me.btnLoadConceptoRemuneracion.ImageOptions.LargeImageIndex = 8
        Me.btnLoadConceptoRemuneracion.Name = "btnLoadConceptoRemuneracion"
        ToolTipTitleItem11.Text = "Subida de Precios Históricos"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Permite subir los Precios de los Códigos de Asignación de Pago"
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Click para abrir la interface de subida de archivos"
        SuperToolTip4.Items.Add(ToolTipTitleItem11)
        SuperToolTip4.Items.Add(ToolTipItem8)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip4.Items.Add(ToolTipTitleItem12)
        Me.btnLoadConceptoRemuneracion.SuperTip = SuperToolTip4
        '
        'btnProcesadorArchivos
        '
        Me.btnProcesadorArchivos.Caption = ""
        Me.btnProcesadorArchivos.Id = 50
        Me.btnProcesadorArchivos.ImageOptions.ImageIndex = 0
        Me.btnProcesadorArchivos.ImageOptions.LargeImageIndex = 22
        Me.btnProcesadorArchivos.Name = "btnProcesadorArchivos"
        ToolTipTitleItem17.Text = ""
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = ""
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "Click para abrir la interface de subida de archivos"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem11)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem11)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.btnProcesadorArchivos.SuperTip = SuperToolTip9
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.btnLoadRemunMesAfec)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.btnLoadRemunMesExento)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.btnLoadDeduccionesRemun)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Carga de Documentos (Contrataciones)"
        '
        'btnLoadRemunMesAfec
        '
        Me.btnLoadRemunMesAfec.Caption = "Subida de Cursos de la Fase"
        Me.btnLoadRemunMesAfec.Id = 53
        Me.btnLoadRemunMesAfec.ImageOptions.ImageIndex = 0
        Me.btnLoadRemunMesAfec.ImageOptions.LargeImageIndex = 29
        Me.btnLoadRemunMesAfec.Name = "btnLoadRemunMesAfec"
        ToolTipTitleItem1.Text = "Carga de Cursos de la Fase"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Carga los Cursos de la Fase"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Click para abrir la interface de subida de archivos"
        SuperToolTip5.Items.Add(ToolTipTitleItem1)
        SuperToolTip5.Items.Add(ToolTipItem1)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip5.Items.Add(ToolTipTitleItem2)
        Me.btnLoadRemunMesAfec.SuperTip = SuperToolTip5
        '
        'btnLoadRemunMesExento
        '
        Me.btnLoadRemunMesExento.Caption = "Subida de Código de Alternativa"
        Me.btnLoadRemunMesExento.Id = 54
        Me.btnLoadRemunMesExento.ImageOptions.ImageIndex = 0
        Me.btnLoadRemunMesExento.ImageOptions.LargeImageIndex = 16
        Me.btnLoadRemunMesExento.Name = "btnLoadRemunMesExento"
        ToolTipTitleItem3.Text = "Carga Codigo de Alternativa"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Permite subir los Códigos de Asignación de Pagos"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Click para abrir la interface de subida de archivos"
        SuperToolTip6.Items.Add(ToolTipTitleItem3)
        SuperToolTip6.Items.Add(ToolTipItem2)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip6.Items.Add(ToolTipTitleItem4)
        Me.btnLoadRemunMesExento.SuperTip = SuperToolTip6
        '
        'btnLoadDeduccionesRemun
        '
        Me.btnLoadDeduccionesRemun.Caption = "Subida de Caso Exitosos"
        Me.btnLoadDeduccionesRemun.Id = 55
        Me.btnLoadDeduccionesRemun.ImageOptions.ImageIndex = 1
        Me.btnLoadDeduccionesRemun.ImageOptions.LargeImageIndex = 24
        Me.btnLoadDeduccionesRemun.Name = "btnLoadDeduccionesRemun"
        ToolTipTitleItem13.Text = "Carga Caso Exitosos"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Permite subir los Códigos de Asignación de Pagos"
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Click para abrir la interface de subida de archivos"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem9)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.btnLoadDeduccionesRemun.SuperTip = SuperToolTip7
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup3})
        Me.RibbonPage2.ImageOptions.ImageIndex = 2
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "Operación de Personal"
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.btnOpPersonal)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Gestionar"
        '
        'btnOpPersonal
        '
        Me.btnOpPersonal.Caption = "Gestionar Personal Activo"
        Me.btnOpPersonal.Id = 56
        Me.btnOpPersonal.ImageOptions.ImageIndex = 2
        Me.btnOpPersonal.ImageOptions.LargeImageIndex = 20
        Me.btnOpPersonal.Name = "btnOpPersonal"
        ToolTipTitleItem15.Text = "Gestionar Personal"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Permite gestionar el personal activo"
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "Click para abrir la interface de subida de archivos"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem10)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.btnOpPersonal.SuperTip = SuperToolTip8
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "Capacitaciones"
        Me.BarSubItem1.Description = "Capacitaciones"
        Me.BarSubItem1.Id = 57
        Me.BarSubItem1.ImageOptions.LargeImageIndex = 23
        Me.BarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem3)})
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'BarSubItem2
        '
        Me.BarSubItem2.Caption = "Catálogos"
        Me.BarSubItem2.Description = "Catálogos Generales"
        Me.BarSubItem2.Id = 58
        Me.BarSubItem2.ImageOptions.ImageIndex = 1
        Me.BarSubItem2.ImageOptions.LargeImageIndex = 11
        Me.BarSubItem2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnLoadCatCoa), New DevExpress.XtraBars.LinkPersistInfo(Me.btnLoadConceptoRemuneracion), New DevExpress.XtraBars.LinkPersistInfo(Me.btnProcesadorArchivos), New DevExpress.XtraBars.LinkPersistInfo(Me.btnLoadCovTec), New DevExpress.XtraBars.LinkPersistInfo(Me.btnLoadCatDepartamento)})
        Me.BarSubItem2.Name = "BarSubItem2"
        '
        'BarSubItem3
        '
        Me.BarSubItem3.Caption = "Carga de Documentos"
        Me.BarSubItem3.Description = "Contrataciones"
        Me.BarSubItem3.Id = 59
        Me.BarSubItem3.ImageOptions.ImageIndex = 1
        Me.BarSubItem3.ImageOptions.LargeImageIndex = 22
        Me.BarSubItem3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnLoadRemunMesAfec), New DevExpress.XtraBars.LinkPersistInfo(Me.btnLoadRemunMesExento), New DevExpress.XtraBars.LinkPersistInfo(Me.btnLoadDeduccionesRemun)})
        Me.BarSubItem3.Name = "BarSubItem3"
        '
        'BarSubItem4
        '
        Me.BarSubItem4.Caption = "Acciones"
        Me.BarSubItem4.Description = "Acciones"
        Me.BarSubItem4.Id = 60
        Me.BarSubItem4.ImageOptions.ImageIndex = 2
        Me.BarSubItem4.ImageOptions.LargeImageIndex = 20
        Me.BarSubItem4.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnOpPersonal)})
        Me.BarSubItem4.Name = "BarSubItem4"
        '
        'btnSeleccionarIdioma
        '
        Me.btnSeleccionarIdioma.Caption = "Idioma"
        Me.btnSeleccionarIdioma.Description = "Cambio de Idioma"
        Me.btnSeleccionarIdioma.Id = 61
        Me.btnSeleccionarIdioma.ImageOptions.ImageIndex = 3
        Me.btnSeleccionarIdioma.ImageOptions.LargeImageIndex = 18
        Me.btnSeleccionarIdioma.Name = "btnSeleccionarIdioma"
        '
        'MainMenuForm
        '
        Me.Appearance.Image = CType(resources.GetObject("IABCP.Appearance.Image"), System.Drawing.Image)
        Me.Appearance.Options.UseImage = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.BackgroundImageLayoutStore = System.Windows.Forms.ImageLayout.Stretch
        Me.BackgroundImageStore = CType(ProjectResources.GetThirdBitmap(), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(677, 382)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "IABCP"
        Me.Text = "EVRERA Ventana Principal"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmallImageStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainApplicationMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
