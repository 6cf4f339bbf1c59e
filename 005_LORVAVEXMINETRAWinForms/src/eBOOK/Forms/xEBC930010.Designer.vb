Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC930010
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC930010))
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.NewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ChangeBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.OpenBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.PreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.WinFormsImageCollectionOne = New DevExpress.Utils.ImageCollection()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.FindBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WinFormsImageCollectionOne, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationIcon = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Graphics.EBC
        '
        '
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.DeleteBarButtonItem, Me.NewBarButtonItem, Me.ChangeBarButtonItem, Me.ExcelBarButtonItem, Me.PreviewBarButtonItem, Me.OpenBarButtonItem, Me.FindBarButtonItem})
        Me.RibbonControl.LargeImages = Me.WinFormsImageCollectionOne
        Me.RibbonControl.MaxItemId = 15
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.GridControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 404)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Round_Green.bmp")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Round_Red.bmp")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Round_Yellow.bmp")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Obligatory.ico")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup3, Me.RibbonPageGroup2})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Principal"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.NewBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.ChangeBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.DeleteBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Página 1"
        '
        'NewBarButtonItem
        '
        Me.NewBarButtonItem.Caption = "Buscar"
        Me.NewBarButtonItem.Id = 9
        Me.NewBarButtonItem.LargeImageIndex = 3
        Me.NewBarButtonItem.Name = "NewBarButtonItem"
        '
        'ChangeBarButtonItem
        '
        Me.ChangeBarButtonItem.Caption = "Actualizar"
        Me.ChangeBarButtonItem.Id = 10
        Me.ChangeBarButtonItem.LargeImageIndex = 5
        Me.ChangeBarButtonItem.Name = "ChangeBarButtonItem"
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Exportar a Excel"
        Me.DeleteBarButtonItem.Id = 8
        Me.DeleteBarButtonItem.LargeImageIndex = 4
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.PreviewBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.ExcelBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.FindBarButtonItem)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Operaciones"
        '
        'OpenBarButtonItem
        '
        Me.OpenBarButtonItem.Caption = "Cerrar"
        Me.OpenBarButtonItem.Id = 13
        Me.OpenBarButtonItem.LargeImageIndex = 6
        Me.OpenBarButtonItem.Name = "OpenBarButtonItem"
        '
        'ExcelBarButtonItem
        '
        Me.ExcelBarButtonItem.Caption = "Cambiar"
        Me.ExcelBarButtonItem.Id = 11
        Me.ExcelBarButtonItem.LargeImageIndex = 7
        Me.ExcelBarButtonItem.Name = "ExcelBarButtonItem"
        '
        'PreviewBarButtonItem
        '
        Me.PreviewBarButtonItem.Caption = "Borrar"
        Me.PreviewBarButtonItem.Id = 12
        Me.PreviewBarButtonItem.LargeImageIndex = 8
        Me.PreviewBarButtonItem.Name = "PreviewBarButtonItem"
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.MenuManager = Me.RibbonControl
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(782, 404)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.GroupPanelText = "Directorios Auxiliares Maestros"
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsBehavior.ReadOnly = True
        '
        'WinFormsImageCollectionOne
        '
        Me.WinFormsImageCollectionOne.ImageSize = New System.Drawing.Size(32, 32)
        Me.WinFormsImageCollectionOne.ImageStream = CType(resources.GetObject("WinFormsImageCollectionOne.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.WinFormsImageCollectionOne.Images.SetKeyName(0, "New_Document.ico")
        Me.WinFormsImageCollectionOne.Images.SetKeyName(1, "Reject_Message.ico")
        Me.WinFormsImageCollectionOne.Images.SetKeyName(2, "theArrowRed.ico")
        Me.WinFormsImageCollectionOne.Images.SetKeyName(3, "Obligatory.ico")
        Me.WinFormsImageCollectionOne.Images.SetKeyName(4, "MsExcel.ico")
        Me.WinFormsImageCollectionOne.Images.SetKeyName(5, "Refresh.ico")
        Me.WinFormsImageCollectionOne.Images.SetKeyName(6, "Close.ICO")
        Me.WinFormsImageCollectionOne.Images.SetKeyName(7, "ADD_Table.ico")
        Me.WinFormsImageCollectionOne.Images.SetKeyName(8, "Close.ico")
        Me.WinFormsImageCollectionOne.Images.SetKeyName(9, "Write_Document.ICO")
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.OpenBarButtonItem)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Visualización"
        '
        'FindBarButtonItem
        '
        Me.FindBarButtonItem.Caption = "Ver"
        Me.FindBarButtonItem.Id = 14
        Me.FindBarButtonItem.LargeImageIndex = 9
        Me.FindBarButtonItem.Name = "FindBarButtonItem"
        '
        'xEBC930010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC930010"
        Me.Text = "Directorios Auxiliares Maestros"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WinFormsImageCollectionOne, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents WinFormsImageCollectionOne As DevExpress.Utils.ImageCollection
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents NewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ChangeBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents OpenBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FindBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
End Class
End Namespace
