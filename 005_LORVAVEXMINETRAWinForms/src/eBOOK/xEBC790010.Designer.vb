Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC790010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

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
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC790010))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem1 = New DevExpress.Utils.ToolTipItem()
        ToolTipTitleItem1 = New DevExpress.Utils.ToolTipTitleItem()
        Me.HeaderDetail_Editor = New LORVAVEX.MINETRA.WinForms.eBook.BookHeaderDetail_CapturaControl()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.NewPolicyBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AutomaticPolicyBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Imagenes = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Imagenes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject("RibbonControl.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.NewPolicyBarButtonItem, Me.AutomaticPolicyBarButtonItem})
        Me.RibbonControl.LargeImages = Me.Imagenes
        Me.RibbonControl.MaxItemId = 11
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.[Default]
        Me.RibbonControl.SearchEditItem.EditWidth = 150
        Me.RibbonControl.SearchEditItem.Id = -5000
        Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl.Size = New System.Drawing.Size(779, 141)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.HeaderDetail_Editor)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 141)
        Me.ClientPanel.Size = New System.Drawing.Size(779, 419)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "document_new.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "disk.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "page_white_key.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "information.png")
        '
        'HeaderDetail_Editor
        '
        Me.HeaderDetail_Editor.BookId = 0
        Me.HeaderDetail_Editor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderDetail_Editor.GrupoValue = 0
        Me.HeaderDetail_Editor.IdCaptura = 0
        Me.HeaderDetail_Editor.IsAccountingSystem = False
        Me.HeaderDetail_Editor.Location = New System.Drawing.Point(0, 0)
        Me.HeaderDetail_Editor.Name = "HeaderDetail_Editor"
        Me.HeaderDetail_Editor.Size = New System.Drawing.Size(779, 422)
        Me.HeaderDetail_Editor.TabIndex = 0
        Me.HeaderDetail_Editor.TemplateId = 0
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Opciones"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.NewPolicyBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.AutomaticPolicyBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Opciones"
        '
        'NewPolicyBarButtonItem
        '
        Me.NewPolicyBarButtonItem.Caption = "Nueva póliza"
        Me.NewPolicyBarButtonItem.Id = 7
        Me.NewPolicyBarButtonItem.ImageOptions.LargeImageIndex = 1
        Me.NewPolicyBarButtonItem.Name = "NewPolicyBarButtonItem"
        ToolTipTitleItem2.Text = "Nueva póliza"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Crear la póliza actual"
        ToolTipTitleItem1.LeftIndent = 6
        ToolTipTitleItem1.Text = "<b>F10</b>"
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        Me.NewPolicyBarButtonItem.SuperTip = SuperToolTip1
        '
        'AutomaticPolicyBarButtonItem
        '
        Me.AutomaticPolicyBarButtonItem.Caption = "Generar póliza"
        Me.AutomaticPolicyBarButtonItem.Id = 10
        Me.AutomaticPolicyBarButtonItem.ImageOptions.SvgImage = CType(resources.GetObject("AutomaticPolicyBarButtonItem.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.AutomaticPolicyBarButtonItem.Name = "AutomaticPolicyBarButtonItem"
        '
        'Imagenes
        '
        Me.Imagenes.ImageSize = New System.Drawing.Size(32, 32)
        Me.Imagenes.ImageStream = CType(resources.GetObject("Imagenes.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.Imagenes.Images.SetKeyName(0, "16_AddItem.png")
        Me.Imagenes.Images.SetKeyName(1, "16_UndoInput.png")
        '
        'xEBC790010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(779, 584)
        Me.IconOptions.Icon = CType(resources.GetObject("$this.IconOptions.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "xEBC790010"
        Me.Text = "Pólizas"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Imagenes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents NewPolicyBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Imagenes As DevExpress.Utils.ImageCollection
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Public WithEvents HeaderDetail_Editor As LORVAVEX.MINETRA.WinForms.eBook.BookHeaderDetail_CapturaControl
    Friend WithEvents AutomaticPolicyBarButtonItem As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
