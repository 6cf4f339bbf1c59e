Namespace Welravia.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class xESC100013
    Inherits eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xESC100013))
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
        Me.bCODE_FORM = New System.Windows.Forms.ContextMenu()
        Me.mnuFOLDER = New System.Windows.Forms.MenuItem()
        Me.mnuORGANIZE = New System.Windows.Forms.MenuItem()
        Me.mnuADD = New System.Windows.Forms.MenuItem()
        Me.mnuEDIT = New System.Windows.Forms.MenuItem()
        Me.mnuDELETE = New System.Windows.Forms.MenuItem()
        Me.tvwGENERAL = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.gpNAVEGACION = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.biADD = New DevExpress.XtraBars.BarButtonItem()
        Me.biEDIT = New DevExpress.XtraBars.BarButtonItem()
        Me.biDELETE = New DevExpress.XtraBars.BarButtonItem()
        Me.gpORGANIZE = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.biMOVE = New DevExpress.XtraBars.BarButtonItem()
        Me.biORGANIZE = New DevExpress.XtraBars.BarButtonItem()
        Me.gpEXTRA = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.biSTRUCTURE_EDIT = New DevExpress.XtraBars.BarButtonItem()
        Me.biASSISTANT_CONFIG = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.biADD, Me.biEDIT, Me.biDELETE, Me.biMOVE, Me.biORGANIZE, Me.biSTRUCTURE_EDIT, Me.biASSISTANT_CONFIG})
        Me.RibbonControl.LargeImages = Me.ImageCollection
        Me.RibbonControl.MaxItemId = 15
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.tvwGENERAL)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 404)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "treeview.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "icono_treeview_clases_abstractas.gif")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "closed_document_16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "folderclosedpencil_16.png")
        '
        'bCODE_FORM
        '
        Me.bCODE_FORM.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFOLDER, Me.mnuORGANIZE, Me.mnuADD, Me.mnuEDIT, Me.mnuDELETE})
        '
        'mnuFOLDER
        '
        Me.mnuFOLDER.Index = 0
        Me.mnuFOLDER.Text = "Configuracion"
        '
        'mnuORGANIZE
        '
        Me.mnuORGANIZE.Index = 1
        Me.mnuORGANIZE.Text = "Organizar menu"
        '
        'mnuADD
        '
        Me.mnuADD.Index = 2
        Me.mnuADD.Text = "Agregar Cajita"
        '
        'mnuEDIT
        '
        Me.mnuEDIT.Index = 3
        Me.mnuEDIT.Text = "Editar"
        '
        'mnuDELETE
        '
        Me.mnuDELETE.Index = 4
        Me.mnuDELETE.Text = "Eliminar"
        '
        'tvwGENERAL
        '
        Me.tvwGENERAL.AllowDrop = True
        Me.tvwGENERAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvwGENERAL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwGENERAL.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvwGENERAL.ImageIndex = 0
        Me.tvwGENERAL.ImageList = Me.ImageList1
        Me.tvwGENERAL.Location = New System.Drawing.Point(0, 0)
        Me.tvwGENERAL.Name = "tvwGENERAL"
        Me.tvwGENERAL.SelectedImageIndex = 0
        Me.tvwGENERAL.Size = New System.Drawing.Size(782, 404)
        Me.tvwGENERAL.TabIndex = 6
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        '
        'ImageCollection
        '
        Me.ImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection.ImageStream = CType(resources.GetObject("ImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection.Images.SetKeyName(0, "PrintPreview.png")
        Me.ImageCollection.Images.SetKeyName(1, "document_32x32.png")
        Me.ImageCollection.Images.SetKeyName(2, "new_document_properties_32.png")
        Me.ImageCollection.Images.SetKeyName(3, "book-32.png")
        Me.ImageCollection.Images.SetKeyName(4, "Button-WizardNext-icon.png")
        Me.ImageCollection.Images.SetKeyName(5, "Button-WizardFinish-icon.png")
        Me.ImageCollection.Images.SetKeyName(6, "Button-EditWave-icon.png")
        Me.ImageCollection.Images.SetKeyName(7, "Checklist-icon.png")
        Me.ImageCollection.Images.SetKeyName(8, "Button-GrantDbOwner-icon.png")
        Me.ImageCollection.Images.SetKeyName(9, "User-DBRole-icon.png")
        Me.ImageCollection.Images.SetKeyName(10, "Users.png")
        Me.ImageCollection.Images.SetKeyName(11, "Button-GrantDbOwner-icon.png")
        Me.ImageCollection.Images.SetKeyName(12, "forbidden.png")
        Me.ImageCollection.Images.SetKeyName(13, "binoculars-icon-32.png")
        Me.ImageCollection.Images.SetKeyName(14, "document_properties_32.png")
        Me.ImageCollection.Images.SetKeyName(15, "new_document_properties_32.png")
        Me.ImageCollection.Images.SetKeyName(16, "delete.png")
        Me.ImageCollection.Images.SetKeyName(17, "BalloonEdit.ico")
        Me.ImageCollection.Images.SetKeyName(18, "song.png")
        Me.ImageCollection.Images.SetKeyName(19, "XLS.ico")
        Me.ImageCollection.Images.SetKeyName(20, "reload.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.gpNAVEGACION, Me.gpORGANIZE, Me.gpEXTRA})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Actualizador de Menu de la Aplicación"
        '
        'gpNAVEGACION
        '
        Me.gpNAVEGACION.ItemLinks.Add(Me.biADD)
        Me.gpNAVEGACION.ItemLinks.Add(Me.biEDIT)
        Me.gpNAVEGACION.ItemLinks.Add(Me.biDELETE)
        Me.gpNAVEGACION.Name = "gpNAVEGACION"
        Me.gpNAVEGACION.Text = "Edición"
        '
        'biADD
        '
        Me.biADD.Caption = "Agregar cajita"
        Me.biADD.Id = 8
        Me.biADD.LargeImageIndex = 14
        Me.biADD.Name = "biADD"
        ToolTipTitleItem1.Text = "Agregar cajita"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Agrega una sub-estructura a la interfaz"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Presione F1 para más ayuda"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.biADD.SuperTip = SuperToolTip1
        '
        'biEDIT
        '
        Me.biEDIT.Caption = "Editar"
        Me.biEDIT.Id = 9
        Me.biEDIT.LargeImageIndex = 15
        Me.biEDIT.Name = "biEDIT"
        ToolTipTitleItem3.Text = "Editar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Edita la estructura de la interfaz"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Presione F1 para más ayuda"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.biEDIT.SuperTip = SuperToolTip2
        '
        'biDELETE
        '
        Me.biDELETE.Caption = "Eliminar"
        Me.biDELETE.Id = 10
        Me.biDELETE.LargeImageIndex = 16
        Me.biDELETE.Name = "biDELETE"
        ToolTipTitleItem5.Text = "Eliminar"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Elimina la estructura a la interfaz"
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Presione F1 para más ayuda"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.biDELETE.SuperTip = SuperToolTip3
        '
        'gpORGANIZE
        '
        Me.gpORGANIZE.ItemLinks.Add(Me.biMOVE)
        Me.gpORGANIZE.ItemLinks.Add(Me.biORGANIZE)
        Me.gpORGANIZE.Name = "gpORGANIZE"
        Me.gpORGANIZE.Text = "Organizar"
        '
        'biMOVE
        '
        Me.biMOVE.Caption = "Mover"
        Me.biMOVE.Id = 11
        Me.biMOVE.LargeImageIndex = 11
        Me.biMOVE.Name = "biMOVE"
        ToolTipTitleItem7.Text = "Mover"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Permite mover los nodos del árbol."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Presione F1 para más ayuda"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.biMOVE.SuperTip = SuperToolTip4
        '
        'biORGANIZE
        '
        Me.biORGANIZE.Caption = "Organizar"
        Me.biORGANIZE.Id = 12
        Me.biORGANIZE.LargeImageIndex = 18
        Me.biORGANIZE.Name = "biORGANIZE"
        ToolTipTitleItem9.Text = "Organizar"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Agrega registros existentes dentro del nodo seleccionado."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Presione F1 para más ayuda"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.biORGANIZE.SuperTip = SuperToolTip5
        '
        'gpEXTRA
        '
        Me.gpEXTRA.ItemLinks.Add(Me.biSTRUCTURE_EDIT)
        Me.gpEXTRA.ItemLinks.Add(Me.biASSISTANT_CONFIG)
        Me.gpEXTRA.Name = "gpEXTRA"
        Me.gpEXTRA.Text = "Extra"
        '
        'biSTRUCTURE_EDIT
        '
        Me.biSTRUCTURE_EDIT.Caption = "Configuración del menú"
        Me.biSTRUCTURE_EDIT.Id = 13
        Me.biSTRUCTURE_EDIT.LargeImageIndex = 19
        Me.biSTRUCTURE_EDIT.Name = "biSTRUCTURE_EDIT"
        ToolTipTitleItem11.Text = "Configuración del menú"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Edita la estructura maestro de la interfaz."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Presione F1 para más ayuda"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.biSTRUCTURE_EDIT.SuperTip = SuperToolTip6
        '
        'biASSISTANT_CONFIG
        '
        Me.biASSISTANT_CONFIG.Caption = "Configuración de la cinta"
        Me.biASSISTANT_CONFIG.Id = 14
        Me.biASSISTANT_CONFIG.LargeImageIndex = 20
        Me.biASSISTANT_CONFIG.Name = "biASSISTANT_CONFIG"
        ToolTipTitleItem13.Text = "Configuración de la cinta"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Configura las opciones de la cinta."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Presione F1 para más ayuda"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.biASSISTANT_CONFIG.SuperTip = SuperToolTip7
        '
        'xESC100013
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xESC100013"
        Me.Text = "Actualizador de Menu de la Aplicación"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tvwGENERAL As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents bCODE_FORM As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuFOLDER As System.Windows.Forms.MenuItem
    Friend WithEvents mnuORGANIZE As System.Windows.Forms.MenuItem
    Friend WithEvents mnuADD As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEDIT As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDELETE As System.Windows.Forms.MenuItem
    Friend WithEvents ImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents biADD As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents gpNAVEGACION As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents biEDIT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents biDELETE As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents biMOVE As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents biORGANIZE As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gpORGANIZE As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gpEXTRA As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents biSTRUCTURE_EDIT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents biASSISTANT_CONFIG As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
