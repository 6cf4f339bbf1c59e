Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC880010
Imports DevExpress.XtraGrid

Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC880010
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
        Me.components = New System.ComponentModel.Container()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC880010))
        Me.DefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.RibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AgregarRegistroBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ModificarRegistroBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CopiarRegistroBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EliminarRegistroBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ActualizarVistaRegistroBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.SubConjuntosIntegradorGridControl = New DevExpress.XtraGrid.GridControl()
        Me.SubConjuntosIntegradorView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.BtnVerDashboards = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubConjuntosIntegradorGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubConjuntosIntegradorView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        '
        'RibbonControl.ExpandCollapseItem
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AgregarRegistroBarButtonItem, Me.ModificarRegistroBarButtonItem, Me.CopiarRegistroBarButtonItem, Me.EliminarRegistroBarButtonItem, Me.ActualizarVistaRegistroBarButtonItem, Me.BtnVerDashboards})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 14
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(788, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.SubConjuntosIntegradorGridControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(788, 416)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Previous.bmp")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Refresh.bmp")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "WindowPaste.bmp")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "DocumentSummary16.gif")
        '
        'DefaultLookAndFeel
        '
        Me.DefaultLookAndFeel.LookAndFeel.SkinName = "Office 2013"
        '
        'RibbonPage
        '
        Me.RibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup3})
        Me.RibbonPage.Name = "RibbonPage"
        Me.RibbonPage.Text = "Conjuntos Integrador"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.AgregarRegistroBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.ModificarRegistroBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.CopiarRegistroBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Conjuntos Integrador"
        '
        'AgregarRegistroBarButtonItem
        '
        Me.AgregarRegistroBarButtonItem.Caption = "Agregar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "registro"
        Me.AgregarRegistroBarButtonItem.Id = 7
        Me.AgregarRegistroBarButtonItem.LargeImageIndex = 14
        Me.AgregarRegistroBarButtonItem.Name = "AgregarRegistroBarButtonItem"
        ToolTipTitleItem1.Text = "Agregar Conjunto Integrador."
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Crear nuevo conjunto integrador."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Universo del Conjunto"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.AgregarRegistroBarButtonItem.SuperTip = SuperToolTip1
        '
        'ModificarRegistroBarButtonItem
        '
        Me.ModificarRegistroBarButtonItem.Caption = "Modificar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "registro"
        Me.ModificarRegistroBarButtonItem.Id = 8
        Me.ModificarRegistroBarButtonItem.LargeImageIndex = 15
        Me.ModificarRegistroBarButtonItem.Name = "ModificarRegistroBarButtonItem"
        ToolTipTitleItem3.Text = "Modificar Subconjunto Integrador."
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Modificar el subconjunto integrador seleccionado."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Universo del Conjunto"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.ModificarRegistroBarButtonItem.SuperTip = SuperToolTip2
        '
        'CopiarRegistroBarButtonItem
        '
        Me.CopiarRegistroBarButtonItem.Caption = "Copiar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "registro"
        Me.CopiarRegistroBarButtonItem.Id = 9
        Me.CopiarRegistroBarButtonItem.LargeImageIndex = 16
        Me.CopiarRegistroBarButtonItem.Name = "CopiarRegistroBarButtonItem"
        ToolTipTitleItem5.Text = "Copiar Subconjunto"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Copiar el subconjunto integrador seleccionado."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Universo del Conjunto"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.CopiarRegistroBarButtonItem.SuperTip = SuperToolTip3
        '
        'EliminarRegistroBarButtonItem
        '
        Me.EliminarRegistroBarButtonItem.Caption = "Eliminar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "registro"
        Me.EliminarRegistroBarButtonItem.Id = 10
        Me.EliminarRegistroBarButtonItem.LargeImageIndex = 18
        Me.EliminarRegistroBarButtonItem.Name = "EliminarRegistroBarButtonItem"
        ToolTipTitleItem7.Text = "Eliminar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "registro"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Eliminar el subconjunto integrador seleccionado."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Universo del Conjunto"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.EliminarRegistroBarButtonItem.SuperTip = SuperToolTip4
        Me.EliminarRegistroBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'ActualizarVistaRegistroBarButtonItem
        '
        Me.ActualizarVistaRegistroBarButtonItem.Caption = "Refrescar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "vista"
        Me.ActualizarVistaRegistroBarButtonItem.Id = 11
        Me.ActualizarVistaRegistroBarButtonItem.LargeImageIndex = 17
        Me.ActualizarVistaRegistroBarButtonItem.Name = "ActualizarVistaRegistroBarButtonItem"
        ToolTipTitleItem9.Text = "Refrescar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "vista"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Actualizar la lista de Conjuntos Integrador."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Universo del Conjunto"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.ActualizarVistaRegistroBarButtonItem.SuperTip = SuperToolTip5
        Me.ActualizarVistaRegistroBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "AddItemtoOrder_16x16_color.gif")
        Me.LargeImageCollection.Images.SetKeyName(1, "Add_32x32.gif")
        Me.LargeImageCollection.Images.SetKeyName(2, "AddItemtoOrder_32x32_color.gif")
        Me.LargeImageCollection.Images.SetKeyName(3, "Preview_32x32.gif")
        Me.LargeImageCollection.Images.SetKeyName(4, "Addimage.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Addimage.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "BooksConjuntos.gif")
        Me.LargeImageCollection.Images.SetKeyName(7, "Preview_16x16_Color.gif")
        Me.LargeImageCollection.Images.SetKeyName(8, "Preview_32x32_Color.gif")
        Me.LargeImageCollection.Images.SetKeyName(9, "Preview_32x32_Color.gif")
        Me.LargeImageCollection.Images.SetKeyName(10, "Preview_32x32_Color.gif")
        Me.LargeImageCollection.Images.SetKeyName(11, "Preview_32x32_Color.gif")
        Me.LargeImageCollection.Images.SetKeyName(12, "Preview_32x32_Color.gif")
        Me.LargeImageCollection.Images.SetKeyName(13, "Preview_BlackandWhite_32x32.gif")
        Me.LargeImageCollection.Images.SetKeyName(14, "BooksConjuntos.gif")
        Me.LargeImageCollection.Images.SetKeyName(15, "BooksConjuntosset.gif")
        Me.LargeImageCollection.Images.SetKeyName(16, "GrupoLibros.gif")
        Me.LargeImageCollection.Images.SetKeyName(17, "GruposSubConjuntos.gif")
        Me.LargeImageCollection.Images.SetKeyName(18, "Preview_16x16_Color.gif")
        Me.LargeImageCollection.Images.SetKeyName(19, "Preview_BlackandWhite_32x32.gif")
        '
        'SubConjuntosIntegradorGridControl
        '
        Me.SubConjuntosIntegradorGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SubConjuntosIntegradorGridControl.Location = New System.Drawing.Point(0, 0)
        Me.SubConjuntosIntegradorGridControl.MainView = Me.SubConjuntosIntegradorView
        Me.SubConjuntosIntegradorGridControl.MenuManager = Me.RibbonControl
        Me.SubConjuntosIntegradorGridControl.Name = "SubConjuntosIntegradorGridControl"
        Me.SubConjuntosIntegradorGridControl.Size = New System.Drawing.Size(788, 416)
        Me.SubConjuntosIntegradorGridControl.TabIndex = 0
        Me.SubConjuntosIntegradorGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.SubConjuntosIntegradorView})
        '
        'SubConjuntosIntegradorView
        '
        Me.SubConjuntosIntegradorView.GridControl = Me.SubConjuntosIntegradorGridControl
        Me.SubConjuntosIntegradorView.Name = "SubConjuntosIntegradorView"
        Me.SubConjuntosIntegradorView.OptionsBehavior.Editable = False
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.EliminarRegistroBarButtonItem)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.ActualizarVistaRegistroBarButtonItem)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.BtnVerDashboards)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Cargas"
        '
        'BtnVerDashboards
        '
        Me.BtnVerDashboards.Caption = "Ver" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dashboards"
        Me.BtnVerDashboards.Id = 13
        Me.BtnVerDashboards.LargeImageIndex = 19
        Me.BtnVerDashboards.Name = "BtnVerDashboards"
        '
        'xEBC880010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(788, 591)
        Me.Name = "xEBC880010"
        Me.Text = "Conjuntos Integradores"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubConjuntosIntegradorGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubConjuntosIntegradorView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents RibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents AgregarRegistroBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ModificarRegistroBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CopiarRegistroBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EliminarRegistroBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ActualizarVistaRegistroBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents SubConjuntosIntegradorGridControl As GridControl
    Friend WithEvents SubConjuntosIntegradorView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BtnVerDashboards As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
End Class
End Namespace
