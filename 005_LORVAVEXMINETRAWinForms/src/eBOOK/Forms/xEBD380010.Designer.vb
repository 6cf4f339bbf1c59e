Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD380010
    Inherits eBookGeneralRibbonForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD380010))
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
        Me.bbtnPageSetup = New DevExpress.XtraBars.BarButtonItem()
        Me.bbtnSave = New DevExpress.XtraBars.BarButtonItem()
        Me.bbtnSaveAs = New DevExpress.XtraBars.BarButtonItem()
        Me.bbtnClearBox = New DevExpress.XtraBars.BarButtonItem()
        Me.bbtnReload = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RbtnSave = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RbtnControlButton = New DevExpress.XtraBars.BarButtonItem()
        Me.RbtnControlImage = New DevExpress.XtraBars.BarButtonItem()
        Me.RbtnControlLabel = New DevExpress.XtraBars.BarButtonItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnsEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnsEditar = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbtnPageSetup, Me.bbtnSave, Me.bbtnSaveAs, Me.bbtnReload, Me.bbtnClearBox, Me.RbtnControlButton, Me.RbtnControlImage, Me.RbtnControlLabel, Me.RbtnSave})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 23
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.AllowDrop = True
        Me.ClientPanel.ContentImage = CType(resources.GetObject("xEBD380010.ClientPanel.ContentImage"), System.Drawing.Image)
        Me.ClientPanel.ContentImageAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("xEBD380010.GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "page.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "save.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "saveas.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "reload.png")
        '
        'bbtnPageSetup
        '
        Me.bbtnPageSetup.Caption = "Configuración del Menú"
        Me.bbtnPageSetup.Id = 8
        Me.bbtnPageSetup.LargeImageIndex = 11
        Me.bbtnPageSetup.Name = "bbtnPageSetup"
        ToolTipTitleItem1.Text = "Configuración del Menú"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Configurar el menú gráfico del eBook"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "F8"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.bbtnPageSetup.SuperTip = SuperToolTip1
        '
        'bbtnSave
        '
        Me.bbtnSave.Caption = "Guardar"
        Me.bbtnSave.Id = 9
        Me.bbtnSave.LargeImageIndex = 13
        Me.bbtnSave.Name = "bbtnSave"
        ToolTipTitleItem3.Text = "Guardar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Guardar el Menú Gráfico"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "CTRL+S"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.bbtnSave.SuperTip = SuperToolTip2
        '
        'bbtnSaveAs
        '
        Me.bbtnSaveAs.Caption = "Guardar como ..."
        Me.bbtnSaveAs.Id = 10
        Me.bbtnSaveAs.LargeImageIndex = 12
        Me.bbtnSaveAs.Name = "bbtnSaveAs"
        ToolTipTitleItem5.Text = "Guardar como ..."
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Guardar el Menú Gráfico con otro nombre"
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "SHIFT+CTRL+S"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.bbtnSaveAs.SuperTip = SuperToolTip3
        '
        'bbtnClearBox
        '
        Me.bbtnClearBox.Caption = "Limpiar Cuadro"
        Me.bbtnClearBox.Id = 15
        Me.bbtnClearBox.LargeImageIndex = 7
        Me.bbtnClearBox.Name = "bbtnClearBox"
        '
        'bbtnReload
        '
        Me.bbtnReload.Caption = "Recargar Datos"
        Me.bbtnReload.Id = 14
        Me.bbtnReload.LargeImageIndex = 6
        Me.bbtnReload.Name = "bbtnReload"
        ToolTipTitleItem7.Text = "Recargar Datos"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Recarga los datos del Menú Gráfico"
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "SHIFT+CTRL+S"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.bbtnReload.SuperTip = SuperToolTip4
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("xEBD380010.LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "lookandfeel_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "recloseproject_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "button_ok_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "recOrderExe_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "recOrderExeAll_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "fillingdocument_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "viewparsed_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "htmltag_16x16.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "trace_16x16.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "code_16x16.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "books_16x16.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "changepage_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "recsavedocument_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "recclosedocumentforsend_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(14, "align_center.png")
        Me.LargeImageCollection.Images.SetKeyName(15, "text_align_left.png")
        Me.LargeImageCollection.Images.SetKeyName(16, "text_align_center.png")
        Me.LargeImageCollection.Images.SetKeyName(17, "text_align_right.png")
        Me.LargeImageCollection.Images.SetKeyName(18, "text_align_justified.png")
        Me.LargeImageCollection.Images.SetKeyName(19, "text_align_left_16.png")
        Me.LargeImageCollection.Images.SetKeyName(20, "busIcons08_32x32.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup2})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Menú Gráfico"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.RbtnSave)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Acciones"
        '
        'RbtnSave
        '
        Me.RbtnSave.Caption = "Guardar Menú"
        Me.RbtnSave.Id = 22
        Me.RbtnSave.LargeImageIndex = 20
        Me.RbtnSave.Name = "RbtnSave"
        ToolTipTitleItem9.Text = "Guardar Menú"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Guardar los cambios del Menú Gráfico"
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "CTRL+S"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.RbtnSave.SuperTip = SuperToolTip5
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.RbtnControlButton)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.RbtnControlImage)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.RbtnControlLabel)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Controles"
        '
        'RbtnControlButton
        '
        Me.RbtnControlButton.Caption = "Guardar Botón"
        Me.RbtnControlButton.Id = 19
        Me.RbtnControlButton.LargeImageIndex = 19
        Me.RbtnControlButton.Name = "bbtnSaveBtn"
        ToolTipTitleItem11.Text = "Guardar Botón"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Recarga los datos del Menú Gráfico"
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "SHIFT+CTRL+S"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.RbtnControlButton.SuperTip = SuperToolTip6
        '
        'RbtnControlImage
        '
        Me.RbtnControlImage.Caption = "Guardar Botón Como ..."
        Me.RbtnControlImage.Id = 20
        Me.RbtnControlImage.LargeImageIndex = 17
        Me.RbtnControlImage.Name = "bbtnSaveBtnAs"
        ToolTipTitleItem13.Text = "Guardar Botón Como ..."
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Guardar el botón con otro nombre"
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "SHIFT+CTRL+S"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.RbtnControlImage.SuperTip = SuperToolTip7
        '
        'RbtnControlLabel
        '
        Me.RbtnControlLabel.Caption = "Botón"
        Me.RbtnControlLabel.Id = 21
        Me.RbtnControlLabel.LargeImageIndex = 18
        Me.RbtnControlLabel.Name = "bbtnSaveAsBtnAs"
        ToolTipTitleItem15.Text = "Botón"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Recarga los datos del Menú Gráfico"
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "SHIFT+CTRL+S"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.RbtnControlLabel.SuperTip = SuperToolTip8
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnsEliminar, Me.ToolStripSeparator1, Me.MnsEditar})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(140, 54)
        '
        'MnsEliminar
        '
        Me.MnsEliminar.Name = "MnsEliminar"
        Me.MnsEliminar.Size = New System.Drawing.Size(139, 22)
        Me.MnsEliminar.Text = "Eliminar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(136, 6)
        '
        'MnsEditar
        '
        Me.MnsEditar.Name = "MnsEditar"
        Me.MnsEditar.Size = New System.Drawing.Size(139, 22)
        Me.MnsEditar.Text = "Editar"
        '
        'xEBD380010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBD380010"
        Me.Text = "MinetraAutoSave2.0 - Presentación"
        Me.Controls.SetChildIndex(Me.RibbonControl, 0)
        Me.Controls.SetChildIndex(Me.ClientPanel, 0)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents bbtnPageSetup As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbtnSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbtnSaveAs As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents bbtnReload As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbtnClearBox As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RbtnControlButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RbtnControlImage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RbtnControlLabel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RbtnSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents MnsEliminar As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents MnsEditar As ToolStripMenuItem
End Class
End Namespace
