<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xCRC220010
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xCRC220010))
        Me.nuevoBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.modificarBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.desactivarBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.RibbonPageLogica = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroupMovimientos = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.FiltrarBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.AbrirConsultaBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection
        Me.GridControlGeneralList = New DevExpress.XtraGrid.GridControl
        Me.GridViewGeneralList = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumnGeneralCburNombr = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumnGeneralCburUseriz = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumnGeneralCburCnefec = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GeneralDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlGeneralList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewGeneralList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.nuevoBarButtonItem, Me.modificarBarButtonItem, Me.desactivarBarButtonItem, Me.FiltrarBarButtonItem, Me.AbrirConsultaBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 12
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPageLogica})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 147)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.GridControlGeneralList)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 147)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 409)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "database16x16.gif")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "newsend16x16.gif")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "configure16x16.gif")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "delete16x16.gif")
        '
        'nuevoBarButtonItem
        '
        Me.nuevoBarButtonItem.Caption = "Crear Nuevo"
        Me.nuevoBarButtonItem.Id = 7
        Me.nuevoBarButtonItem.ImageIndex = 16
        Me.nuevoBarButtonItem.LargeImageIndex = 16
        Me.nuevoBarButtonItem.Name = "nuevoBarButtonItem"
        '
        'modificarBarButtonItem
        '
        Me.modificarBarButtonItem.Caption = "Modificar"
        Me.modificarBarButtonItem.Id = 8
        Me.modificarBarButtonItem.ImageIndex = 17
        Me.modificarBarButtonItem.LargeImageIndex = 17
        Me.modificarBarButtonItem.Name = "modificarBarButtonItem"
        '
        'desactivarBarButtonItem
        '
        Me.desactivarBarButtonItem.Caption = "Desactivar"
        Me.desactivarBarButtonItem.Id = 9
        Me.desactivarBarButtonItem.ImageIndex = 18
        Me.desactivarBarButtonItem.LargeImageIndex = 18
        Me.desactivarBarButtonItem.Name = "desactivarBarButtonItem"
        '
        'RibbonPageLogica
        '
        Me.RibbonPageLogica.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroupMovimientos})
        Me.RibbonPageLogica.Name = "RibbonPageLogica"
        Me.RibbonPageLogica.Text = "Opciones"
        '
        'RibbonPageGroupMovimientos
        '
        Me.RibbonPageGroupMovimientos.ItemLinks.Add(Me.nuevoBarButtonItem)
        Me.RibbonPageGroupMovimientos.ItemLinks.Add(Me.modificarBarButtonItem)
        Me.RibbonPageGroupMovimientos.ItemLinks.Add(Me.desactivarBarButtonItem)
        Me.RibbonPageGroupMovimientos.ItemLinks.Add(Me.FiltrarBarButtonItem)
        Me.RibbonPageGroupMovimientos.ItemLinks.Add(Me.AbrirConsultaBarButtonItem)
        Me.RibbonPageGroupMovimientos.Name = "RibbonPageGroupMovimientos"
        Me.RibbonPageGroupMovimientos.Text = "Movimientos"
        '
        'FiltrarBarButtonItem
        '
        Me.FiltrarBarButtonItem.Caption = "Abrir para Modificación"
        Me.FiltrarBarButtonItem.Id = 10
        Me.FiltrarBarButtonItem.LargeImageIndex = 19
        Me.FiltrarBarButtonItem.Name = "FiltrarBarButtonItem"
        '
        'AbrirConsultaBarButtonItem
        '
        Me.AbrirConsultaBarButtonItem.Caption = "Abrir Consulta"
        Me.AbrirConsultaBarButtonItem.Id = 11
        Me.AbrirConsultaBarButtonItem.LargeImageIndex = 13
        Me.AbrirConsultaBarButtonItem.Name = "AbrirConsultaBarButtonItem"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "add_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "replace_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "replace1_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "replace2_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "printer2_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "css_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "visualstudio_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "favorites_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "copyleft_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "bookmark_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "order_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "redo_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "undo_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "addfile_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(14, "eraser1_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(15, "lock_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(16, "advfilesearch_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(17, "add1_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(18, "edit_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(19, "filter_32x32.png")
        '
        'GridControlGeneralList
        '
        Me.GridControlGeneralList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlGeneralList.Location = New System.Drawing.Point(0, 0)
        Me.GridControlGeneralList.MainView = Me.GridViewGeneralList
        Me.GridControlGeneralList.MenuManager = Me.RibbonControl
        Me.GridControlGeneralList.Name = "GridControlGeneralList"
        Me.GridControlGeneralList.Size = New System.Drawing.Size(782, 409)
        Me.GridControlGeneralList.TabIndex = 0
        Me.GridControlGeneralList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewGeneralList})
        '
        'GridViewGeneralList
        '
        Me.GridViewGeneralList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumnGeneralCburNombr, Me.GridColumnGeneralCburUseriz, Me.GridColumnGeneralCburCnefec})
        Me.GridViewGeneralList.GridControl = Me.GridControlGeneralList
        Me.GridViewGeneralList.Name = "GridViewGeneralList"
        Me.GridViewGeneralList.OptionsBehavior.Editable = False
        Me.GridViewGeneralList.OptionsView.ShowGroupPanel = False
        '
        'GridColumnGeneralCburNombr
        '
        Me.GridColumnGeneralCburNombr.Caption = "Nombre"
        Me.GridColumnGeneralCburNombr.FieldName = "Nombre"
        Me.GridColumnGeneralCburNombr.Name = "GridColumnGeneralCburNombr"
        Me.GridColumnGeneralCburNombr.Visible = True
        Me.GridColumnGeneralCburNombr.VisibleIndex = 1
        '
        'GridColumnGeneralCburUseriz
        '
        Me.GridColumnGeneralCburUseriz.Caption = "Autor"
        Me.GridColumnGeneralCburUseriz.FieldName = "NombreAutor"
        Me.GridColumnGeneralCburUseriz.Name = "GridColumnGeneralCburUseriz"
        Me.GridColumnGeneralCburUseriz.Visible = True
        Me.GridColumnGeneralCburUseriz.VisibleIndex = 2
        '
        'GridColumnGeneralCburCnefec
        '
        Me.GridColumnGeneralCburCnefec.Caption = "Fecha"
        Me.GridColumnGeneralCburCnefec.FieldName = "Fechaiz"
        Me.GridColumnGeneralCburCnefec.Name = "GridColumnGeneralCburCnefec"
        Me.GridColumnGeneralCburCnefec.Visible = True
        Me.GridColumnGeneralCburCnefec.VisibleIndex = 0
        '
        'GeneralDefaultLookAndFeel
        '
        Me.GeneralDefaultLookAndFeel.LookAndFeel.SkinName = "Office 2007 Blue"
        '
        'xCRC220010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xCRC220010"
        Me.Text = "Subconjuntos de Clientes"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlGeneralList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewGeneralList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents nuevoBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents modificarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents desactivarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageLogica As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroupMovimientos As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Public WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents FiltrarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridControlGeneralList As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewGeneralList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumnGeneralCburNombr As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnGeneralCburUseriz As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnGeneralCburCnefec As DevExpress.XtraGrid.Columns.GridColumn
    Public WithEvents GeneralDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents AbrirConsultaBarButtonItem As DevExpress.XtraBars.BarButtonItem
End Class
