Namespace eBOOK.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC850020
    Inherits eBookGeneralRibbonForm

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents IntegratorCapture As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.CTRL_IntegratorCapture
    Friend WithEvents BarButtonItem_SaveChange As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rbpage_View As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rbpageg_Layout As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents Btn_RestoreDsgn As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Btn_ResetLayout As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bcDesignMode As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents Btn_NotasLeyenda As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rbpageg_Notes As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
  Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC850020))
  Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
  Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
  Me.IntegratorCapture = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.CTRL_IntegratorCapture()
  Me.rbpage_View = New DevExpress.XtraBars.Ribbon.RibbonPage()
  Me.rbpageg_Layout = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
  Me.BarButtonItem_SaveChange = New DevExpress.XtraBars.BarButtonItem()
  Me.bcDesignMode = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
  Me.Btn_RestoreDsgn = New DevExpress.XtraBars.BarButtonItem()
  Me.Btn_ResetLayout = New DevExpress.XtraBars.BarButtonItem()
  Me.rbpageg_Notes = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
  Me.Btn_NotasLeyenda = New DevExpress.XtraBars.BarButtonItem()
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
  Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem_SaveChange, Me.Btn_RestoreDsgn, Me.Btn_ResetLayout, Me.Btn_NotasLeyenda})
  Me.RibbonControl.MaxItemId = 14
  Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rbpage_View})
  Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
  Me.RibbonControl.SearchEditItem.EditWidth = 150
  Me.RibbonControl.SearchEditItem.Id = -5000
  Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
  Me.RibbonControl.Size = New System.Drawing.Size(800, 141)
  Me.RibbonControl.Toolbar.ShowCustomizeItem = False
  '
  'ClientPanel
  '
  Me.ClientPanel.Controls.Add(Me.IntegratorCapture)
  Me.ClientPanel.Location = New System.Drawing.Point(0, 141)
  Me.ClientPanel.Size = New System.Drawing.Size(800, 285)
  '
  'GeneralSmallImageCollection
  '
  Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
  Me.GeneralSmallImageCollection.Images.SetKeyName(0, "paircolumns.png")
  Me.GeneralSmallImageCollection.Images.SetKeyName(1, "refresh.png")
  Me.GeneralSmallImageCollection.Images.SetKeyName(2, "reports_16x16.gif")
  Me.GeneralSmallImageCollection.Images.SetKeyName(3, "save.png")
  Me.GeneralSmallImageCollection.Images.SetKeyName(4, "Administracion16.ico")
  '
  'IntegratorCapture
  '
  Me.IntegratorCapture.Dock = System.Windows.Forms.DockStyle.Fill
  Me.IntegratorCapture.IntegratorId = 0
  Me.IntegratorCapture.IntegratorKey = Nothing
  Me.IntegratorCapture.Location = New System.Drawing.Point(0, 0)
  Me.IntegratorCapture.Name = "IntegratorCapture"
  Me.IntegratorCapture.ParentRibbonControl = Nothing
  Me.IntegratorCapture.SelectedId = 0
  Me.IntegratorCapture.Size = New System.Drawing.Size(800, 285)
  Me.IntegratorCapture.TabIndex = 0
  '
  'rbpage_View
  '
  Me.rbpage_View.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rbpageg_Layout, Me.rbpageg_Notes, Me.bcDesignMode})
  Me.rbpage_View.Name = "rbpage_View"
  Me.rbpage_View.Text = "Ver"
  '
  'rbpageg_Layout
  '
  Me.rbpageg_Layout.ItemLinks.Add(Me.BarButtonItem_SaveChange)
  Me.rbpageg_Layout.Name = "rbpageg_Layout"
  Me.rbpageg_Layout.Text = "Detalles"
  '
  'BarButtonItem_SaveChange
  '
  Me.BarButtonItem_SaveChange.Caption = "Re-Calcular"
  Me.BarButtonItem_SaveChange.Id = 9
  Me.BarButtonItem_SaveChange.ImageOptions.Image = CType(resources.GetObject("BarButtonItem_SaveChange.ImageOptions.Image"), System.Drawing.Image)
  Me.BarButtonItem_SaveChange.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem_SaveChange.ImageOptions.LargeImage"), System.Drawing.Image)
  Me.BarButtonItem_SaveChange.Name = "BarButtonItem_SaveChange"
  Me.BarButtonItem_SaveChange.Enabled = False
  Me.BarButtonItem_SaveChange.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
  '
  'bcDesignMode
  '
  Me.bcDesignMode.ItemLinks.Add(Me.Btn_RestoreDsgn)
  Me.bcDesignMode.ItemLinks.Add(Me.Btn_ResetLayout)
  Me.bcDesignMode.Name = "bcDesignMode"
  Me.bcDesignMode.Text = "Diseño Consulta"
  Me.bcDesignMode.Visible = False
  '
  'Btn_RestoreDsgn
  '
  Me.Btn_RestoreDsgn.Caption = "Guardar Propiedades"
  Me.Btn_RestoreDsgn.Id = 10
  Me.Btn_RestoreDsgn.ImageOptions.Image = CType(resources.GetObject("Btn_RestoreDsgn.ImageOptions.Image"), System.Drawing.Image)
  Me.Btn_RestoreDsgn.ImageOptions.LargeImage = CType(resources.GetObject("Btn_RestoreDsgn.ImageOptions.LargeImage"), System.Drawing.Image)
  Me.Btn_RestoreDsgn.Name = "Btn_RestoreDsgn"
  '
  'Btn_ResetLayout
  '
  Me.Btn_ResetLayout.Caption = "Reiniciar Propiedades"
  Me.Btn_ResetLayout.Id = 11
  Me.Btn_ResetLayout.ImageOptions.Image = CType(resources.GetObject("Btn_ResetLayout.ImageOptions.Image"), System.Drawing.Image)
  Me.Btn_ResetLayout.ImageOptions.LargeImage = CType(resources.GetObject("Btn_ResetLayout.ImageOptions.LargeImage"), System.Drawing.Image)
  Me.Btn_ResetLayout.Name = "Btn_ResetLayout"
  '
  'rbpageg_Notes
  '
  Me.rbpageg_Notes.ItemLinks.Add(Me.Btn_NotasLeyenda)
  Me.rbpageg_Notes.Name = "rbpageg_Notes"
  Me.rbpageg_Notes.Text = "Notas"
  '
  'Btn_NotasLeyenda
  '
  Me.Btn_NotasLeyenda.Caption = "Notas de Leyenda"
  Me.Btn_NotasLeyenda.Id = 13
  Me.Btn_NotasLeyenda.ImageOptions.Image = CType(resources.GetObject("Btn_NotasLeyenda.ImageOptions.Image"), System.Drawing.Image)
  Me.Btn_NotasLeyenda.ImageOptions.LargeImage = CType(resources.GetObject("Btn_NotasLeyenda.ImageOptions.LargeImage"), System.Drawing.Image)
  Me.Btn_NotasLeyenda.Name = "Btn_NotasLeyenda"
  ToolTipTitleItem1.Text = "Agregar notas sobre la hoja de consulta"
  SuperToolTip1.Items.Add(ToolTipTitleItem1)
  Me.Btn_NotasLeyenda.SuperTip = SuperToolTip1
  '
  'xEBC850020
  '
  Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
  Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
  Me.ClientSize = New System.Drawing.Size(800, 450)
  Me.IconOptions.Icon = CType(resources.GetObject("xEBC850020.IconOptions.Icon"), System.Drawing.Icon)
  Me.Name = "xEBC850020"
  Me.Text = "Vista de Hoja Excel"
  CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
  CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
  Me.ClientPanel.ResumeLayout(False)
  CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
  CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
  Me.ResumeLayout(False)
  Me.PerformLayout()

End Sub
End Class
End Namespace
