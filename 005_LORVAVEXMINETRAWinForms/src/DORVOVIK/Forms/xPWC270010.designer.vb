Namespace DORVOVIK.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xPWC270010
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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xPWC270010))
        Me.RibbonPageUsers = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroupUpdate = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonButtonCrear = New DevExpress.XtraBars.BarButtonItem
        Me.RibbonButtonUpdate = New DevExpress.XtraBars.BarButtonItem
        Me.RibbonButtonDelete = New DevExpress.XtraBars.BarButtonItem
        Me.RibbonPageGroupTools = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonButtonProjectsOpen = New DevExpress.XtraBars.BarButtonItem
        Me.RibbonButtonHSEQUpdate = New DevExpress.XtraBars.BarButtonItem
        Me.RibbonButtonProjects = New DevExpress.XtraBars.BarButtonItem
        Me.RibbonPageGroupViews = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonButtonPrint = New DevExpress.XtraBars.BarButtonItem
        Me.RibbonButtonExcelExport = New DevExpress.XtraBars.BarButtonItem
        Me.RibbonButtonFind = New DevExpress.XtraBars.BarButtonItem
        Me.pwcGrid = New DevExpress.XtraGrid.GridControl
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumnUserId = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumnIniciales = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumnInitials = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumnFullName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumnWeekDaySchedule = New DevExpress.XtraGrid.Columns.GridColumn
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pwcGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonButtonCrear, Me.RibbonButtonUpdate, Me.RibbonButtonDelete, Me.RibbonButtonPrint, Me.RibbonButtonExcelExport, Me.RibbonButtonFind, Me.RibbonButtonProjectsOpen, Me.RibbonButtonHSEQUpdate, Me.RibbonButtonProjects})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 19
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPageUsers})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.pwcGrid)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Razor32px.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "VCARD.ICO")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "branding-02-32px.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Documento-Update32.ico")
        '
        'RibbonPageUsers
        '
        Me.RibbonPageUsers.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroupUpdate, Me.RibbonPageGroupTools, Me.RibbonPageGroupViews})
        Me.RibbonPageUsers.Name = "RibbonPageUsers"
        Me.RibbonPageUsers.Text = "Datos de Usuarios"
        '
        'RibbonPageGroupUpdate
        '
        Me.RibbonPageGroupUpdate.ItemLinks.Add(Me.RibbonButtonCrear)
        Me.RibbonPageGroupUpdate.ItemLinks.Add(Me.RibbonButtonUpdate)
        Me.RibbonPageGroupUpdate.ItemLinks.Add(Me.RibbonButtonDelete)
        Me.RibbonPageGroupUpdate.Name = "RibbonPageGroupUpdate"
        Me.RibbonPageGroupUpdate.Text = "Actualización"
        '
        'RibbonButtonCrear
        '
        Me.RibbonButtonCrear.Caption = "Nuevo Usuario"
        Me.RibbonButtonCrear.Id = 8
        Me.RibbonButtonCrear.LargeImageIndex = 0
        Me.RibbonButtonCrear.Name = "RibbonButtonCrear"
        '
        'RibbonButtonUpdate
        '
        Me.RibbonButtonUpdate.Caption = "Editar Usuario"
        Me.RibbonButtonUpdate.Id = 9
        Me.RibbonButtonUpdate.LargeImageIndex = 2
        Me.RibbonButtonUpdate.Name = "RibbonButtonUpdate"
        '
        'RibbonButtonDelete
        '
        Me.RibbonButtonDelete.Caption = "Borrar Usuario"
        Me.RibbonButtonDelete.Id = 10
        Me.RibbonButtonDelete.LargeImageIndex = 1
        Me.RibbonButtonDelete.Name = "RibbonButtonDelete"
        '
        'RibbonPageGroupTools
        '
        Me.RibbonPageGroupTools.ItemLinks.Add(Me.RibbonButtonProjectsOpen)
        Me.RibbonPageGroupTools.ItemLinks.Add(Me.RibbonButtonHSEQUpdate)
        Me.RibbonPageGroupTools.ItemLinks.Add(Me.RibbonButtonProjects)
        Me.RibbonPageGroupTools.Name = "RibbonPageGroupTools"
        Me.RibbonPageGroupTools.Text = "Herramientas"
        '
        'RibbonButtonProjectsOpen
        '
        Me.RibbonButtonProjectsOpen.Caption = "Actualizar HSEQ"
        Me.RibbonButtonProjectsOpen.Id = 16
        Me.RibbonButtonProjectsOpen.LargeImageIndex = 8
        Me.RibbonButtonProjectsOpen.Name = "RibbonButtonProjectsOpen"
        '
        'RibbonButtonHSEQUpdate
        '
        Me.RibbonButtonHSEQUpdate.Caption = "Exportar a Excel"
        Me.RibbonButtonHSEQUpdate.Id = 17
        Me.RibbonButtonHSEQUpdate.LargeImageIndex = 9
        Me.RibbonButtonHSEQUpdate.Name = "RibbonButtonHSEQUpdate"
        '
        'RibbonButtonProjects
        '
        Me.RibbonButtonProjects.Caption = "Información de Sesión"
        Me.RibbonButtonProjects.Id = 18
        Me.RibbonButtonProjects.LargeImageIndex = 10
        Me.RibbonButtonProjects.Name = "RibbonButtonProjects"
        ToolTipTitleItem8.Text = "Información de Sesión"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Muestra la fecha y hora del login y el login en Procnasa."
        ToolTipTitleItem9.LeftIndent = 6
        ToolTipTitleItem9.Text = "Exportar a Excel"
        SuperToolTip1.Items.Add(ToolTipTitleItem8)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem9)
        Me.RibbonButtonProjects.SuperTip = SuperToolTip1
        '
        'RibbonPageGroupViews
        '
        Me.RibbonPageGroupViews.ItemLinks.Add(Me.RibbonButtonPrint)
        Me.RibbonPageGroupViews.ItemLinks.Add(Me.RibbonButtonExcelExport)
        Me.RibbonPageGroupViews.ItemLinks.Add(Me.RibbonButtonFind)
        Me.RibbonPageGroupViews.Name = "RibbonPageGroupViews"
        Me.RibbonPageGroupViews.Text = "Vistas"
        '
        'RibbonButtonPrint
        '
        Me.RibbonButtonPrint.Caption = "Actualizar"
        Me.RibbonButtonPrint.Id = 12
        Me.RibbonButtonPrint.LargeImageIndex = 7
        Me.RibbonButtonPrint.Name = "RibbonButtonPrint"
        '
        'RibbonButtonExcelExport
        '
        Me.RibbonButtonExcelExport.Caption = "Imprimir"
        Me.RibbonButtonExcelExport.Id = 13
        Me.RibbonButtonExcelExport.LargeImageIndex = 6
        Me.RibbonButtonExcelExport.Name = "RibbonButtonExcelExport"
        '
        'RibbonButtonFind
        '
        Me.RibbonButtonFind.Caption = "Buscar"
        Me.RibbonButtonFind.Id = 14
        Me.RibbonButtonFind.LargeImageIndex = 5
        Me.RibbonButtonFind.Name = "RibbonButtonFind"
        '
        'pwcGrid
        '
        Me.pwcGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pwcGrid.Location = New System.Drawing.Point(0, 0)
        Me.pwcGrid.MainView = Me.GridView
        Me.pwcGrid.MenuManager = Me.RibbonControl
        Me.pwcGrid.Name = "pwcGrid"
        Me.pwcGrid.Size = New System.Drawing.Size(782, 417)
        Me.pwcGrid.TabIndex = 0
        Me.pwcGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView})
        '
        'GridView
        '
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumnUserId, Me.GridColumnIniciales, Me.GridColumnInitials, Me.GridColumnFullName, Me.GridColumnWeekDaySchedule})
        Me.GridView.GridControl = Me.pwcGrid
        Me.GridView.GroupPanelText = "Drag a column to group by this column."
        Me.GridView.Name = "GridView"
        Me.GridView.OptionsBehavior.Editable = False
        Me.GridView.OptionsBehavior.ReadOnly = True
        '
        'GridColumnUserId
        '
        Me.GridColumnUserId.Caption = "ID"
        Me.GridColumnUserId.FieldName = "UserId"
        Me.GridColumnUserId.Name = "GridColumnUserId"
        Me.GridColumnUserId.OptionsColumn.AllowEdit = False
        Me.GridColumnUserId.OptionsColumn.ReadOnly = True
        Me.GridColumnUserId.Visible = True
        Me.GridColumnUserId.VisibleIndex = 0
        '
        'GridColumnIniciales
        '
        Me.GridColumnIniciales.Caption = "Décimas a Gravar"
        Me.GridColumnIniciales.FieldName = "DecimasHrs"
        Me.GridColumnIniciales.Name = "GridColumnIniciales"
        Me.GridColumnIniciales.Visible = True
        Me.GridColumnIniciales.VisibleIndex = 1
        '
        'GridColumnInitials
        '
        Me.GridColumnInitials.Caption = "Iniciales"
        Me.GridColumnInitials.FieldName = "Initials"
        Me.GridColumnInitials.Name = "GridColumnInitials"
        Me.GridColumnInitials.OptionsColumn.AllowEdit = False
        Me.GridColumnInitials.OptionsColumn.ReadOnly = True
        Me.GridColumnInitials.Visible = True
        Me.GridColumnInitials.VisibleIndex = 2
        '
        'GridColumnFullName
        '
        Me.GridColumnFullName.Caption = "Nombre"
        Me.GridColumnFullName.FieldName = "Name"
        Me.GridColumnFullName.Name = "GridColumnFullName"
        Me.GridColumnFullName.OptionsColumn.AllowEdit = False
        Me.GridColumnFullName.OptionsColumn.ReadOnly = True
        Me.GridColumnFullName.Visible = True
        Me.GridColumnFullName.VisibleIndex = 3
        '
        'GridColumnWeekDaySchedule
        '
        Me.GridColumnWeekDaySchedule.Caption = "Salario Normal"
        Me.GridColumnWeekDaySchedule.FieldName = "WeekDayScheduleDateFormated"
        Me.GridColumnWeekDaySchedule.Name = "GridColumnWeekDaySchedule"
        Me.GridColumnWeekDaySchedule.OptionsColumn.AllowEdit = False
        Me.GridColumnWeekDaySchedule.OptionsColumn.ReadOnly = True
        Me.GridColumnWeekDaySchedule.Visible = True
        Me.GridColumnWeekDaySchedule.VisibleIndex = 4
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("l.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "User_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "UserDelete_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "UserEdit_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Query2_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Refresh_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Search_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "Print_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Refresh_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "CheckAll_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Excel_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "About_32x32.png")
        '
        'xPWC270010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xPWC270010"
        Me.Text = "Usuarios de DORVOVIK"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pwcGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonPageUsers As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroupUpdate As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonButtonCrear As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonButtonUpdate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonButtonDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonButtonPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonButtonExcelExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroupViews As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pwcGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents GridColumnUserId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnInitials As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnFullName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnWeekDaySchedule As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RibbonButtonFind As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroupTools As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonButtonProjectsOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonButtonHSEQUpdate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonButtonProjects As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumnIniciales As DevExpress.XtraGrid.Columns.GridColumn
End Class
End Namespace
