<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xCRC220012
    Inherits eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso deb IsNot Nothing Then
            deb.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private deb As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xCRC220012))
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.btnExportarExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.deb = New System.ComponentModel.Container()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.deb)
        Me.GeneralDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.deb)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnExportarExcel})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 147)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.GridControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 147)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 409)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "new_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "delete_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "find_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "save_16x16.png")
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.MenuManager = Me.RibbonControl
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(782, 409)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.Editable = False
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Opciones"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnExportarExcel)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Opciones"
        '
        'btnExportarExcel
        '
        Me.btnExportarExcel.Caption = "Exportar a Excel"
        Me.btnExportarExcel.Id = 7
        Me.btnExportarExcel.ImageIndex = 19
        Me.btnExportarExcel.LargeImageIndex = 19
        Me.btnExportarExcel.Name = "btnExportarExcel"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "new.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "view.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "detail.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "delete.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "f_helping_1.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "f_helping_2.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "f_helping_3.png")
        Me.LargeImageCollection.Images.SetKeyName(7, ".png")
        Me.LargeImageCollection.Images.SetKeyName(8, "clip.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "u_group.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "delivery.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "history.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "view_main.png")
        Me.LargeImageCollection.Images.SetKeyName(13, ".png")
        Me.LargeImageCollection.Images.SetKeyName(14, "l_h_1.png")
        Me.LargeImageCollection.Images.SetKeyName(15, "move_1.png")
        Me.LargeImageCollection.Images.SetKeyName(16, "user.png")
        Me.LargeImageCollection.Images.SetKeyName(17, "copy_1.png")
        Me.LargeImageCollection.Images.SetKeyName(18, "table_a.png")
        Me.LargeImageCollection.Images.SetKeyName(19, "xls16x16.png")
        '
        'GeneralDefaultLookAndFeel
        '
        Me.GeneralDefaultLookAndFeel.LookAndFeel.SkinName = "Office 2010 Black"
        '
        'xCRC220012
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xCRC220012"
        Me.Text = "Pólizas Cerradas"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnExportarExcel As DevExpress.XtraBars.BarButtonItem
    Public WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Public WithEvents GeneralDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
End Class
