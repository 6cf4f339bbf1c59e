Namespace eBOOK.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class xEBD600010
    Inherits eBookGeneralRibbonForm

    Friend WithEvents AgregarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BorrarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TareasRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents AdministracionRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents CTRL_Schedules1 As Global.LORVAVEX.MINETRA.WinForms.eBOOK.Controls.CTRL_Schedules
    Friend WithEvents EjecutarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ControlRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD600010))
        Me.TareasRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.AdministracionRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AgregarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.BorrarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CTRL_Schedules1 = New Global.LORVAVEX.MINETRA.WinForms.eBOOK.Controls.CTRL_Schedules()
        Me.ControlRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.EjecutarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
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
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AgregarBarButtonItem, Me.EditarBarButtonItem, Me.BorrarBarButtonItem, Me.EjecutarBarButtonItem})
        Me.RibbonControl.MaxItemId = 13
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.TareasRibbonPage})
        Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Far
        Me.RibbonControl.SearchEditItem.EditWidth = 150
        Me.RibbonControl.SearchEditItem.Id = -5000
        Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl.Size = New System.Drawing.Size(798, 141)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.CTRL_Schedules1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 141)
        Me.ClientPanel.Size = New System.Drawing.Size(798, 434)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Add_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "MassEdit_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Delete_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Reload_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(4, "Exit_Door.png")
        '
        'TareasRibbonPage
        '
        Me.TareasRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.AdministracionRibbonPageGroup, Me.ControlRibbonPageGroup})
        Me.TareasRibbonPage.Name = "e"
        Me.TareasRibbonPage.Text = "Programación de tareas"
        '
        'AdministracionRibbonPageGroup
        '
        Me.AdministracionRibbonPageGroup.ItemLinks.Add(Me.AgregarBarButtonItem)
        Me.AdministracionRibbonPageGroup.ItemLinks.Add(Me.EditarBarButtonItem)
        Me.AdministracionRibbonPageGroup.ItemLinks.Add(Me.BorrarBarButtonItem)
        Me.AdministracionRibbonPageGroup.Name = "f"
        Me.AdministracionRibbonPageGroup.Text = "Administración"
        '
        'AgregarBarButtonItem
        '
        Me.AgregarBarButtonItem.Caption = "Agregar"
        Me.AgregarBarButtonItem.Id = 9
        Me.AgregarBarButtonItem.ImageOptions.Image = CType(resources.GetObject("bbp.ImageOptions.Image"), System.Drawing.Image)
        Me.AgregarBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("bbp.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.AgregarBarButtonItem.Name = "bbp"
        '
        'EditarBarButtonItem
        '
        Me.EditarBarButtonItem.Caption = "Editar"
        Me.EditarBarButtonItem.Id = 10
        Me.EditarBarButtonItem.ImageOptions.Image = CType(resources.GetObject("bbq.ImageOptions.Image"), System.Drawing.Image)
        Me.EditarBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("bbq.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.EditarBarButtonItem.Name = "bbq"
        '
        'BorrarBarButtonItem
        '
        Me.BorrarBarButtonItem.Caption = "Borrar"
        Me.BorrarBarButtonItem.Id = 11
        Me.BorrarBarButtonItem.ImageOptions.Image = CType(resources.GetObject("bbr.ImageOptions.Image"), System.Drawing.Image)
        Me.BorrarBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("bbr.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BorrarBarButtonItem.Name = "bbr"
        '
        'CTRL_Schedules1
        '
        Me.CTRL_Schedules1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CTRL_Schedules1.Location = New System.Drawing.Point(0, 0)
        Me.CTRL_Schedules1.Name = "CTRL_Schedules1"
        Me.CTRL_Schedules1.Size = New System.Drawing.Size(798, 434)
        Me.CTRL_Schedules1.TabIndex = 0
        '
        'ControlRibbonPageGroup
        '
        Me.ControlRibbonPageGroup.ItemLinks.Add(Me.EjecutarBarButtonItem)
        Me.ControlRibbonPageGroup.Name = "i"
        Me.ControlRibbonPageGroup.Text = "Control"
        '
        'EjecutarBarButtonItem
        '
        Me.EjecutarBarButtonItem.Caption = "Ejecutar"
        Me.EjecutarBarButtonItem.Id = 12
        Me.EjecutarBarButtonItem.ImageOptions.Image = CType(resources.GetObject("h.ImageOptions.Image"), System.Drawing.Image)
        Me.EjecutarBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("h.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.EjecutarBarButtonItem.Name = "h"
        '
        'xEBD600010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(798, 599)
        Me.DescripcionFormulario = "Manejo / Control utileria de tareas programadas"
        Me.FechaCreacionFormulario = New Date(2021, 1, 14, 13, 0, 0, 0)
        Me.IconOptions.Icon = CType(resources.GetObject("xEBD600010.IconOptions.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "xEBD600010"
        Me.ProgramadorAutor = "AutorEjemplo"
        Me.Text = "xEBD600010 - Programación de tareas"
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
