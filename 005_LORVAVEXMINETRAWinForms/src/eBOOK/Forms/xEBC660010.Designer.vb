Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC660010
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC660010))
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
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection()
        Me.TreeStructCfgGridControl = New DevExpress.XtraGrid.GridControl()
        Me.TreeStructCfgGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ActionsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.EditCfgBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ProcessBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.OpenCfgBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PrintPreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FindBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TreeStructCfgGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TreeStructCfgGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem1, Me.EditCfgBarButtonItem, Me.OpenCfgBarButtonItem, Me.DeleteBarButtonItem, Me.PrintPreviewBarButtonItem, Me.ExportExcelBarButtonItem, Me.ProcessBarButtonItem, Me.FindBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 17
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(786, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.TreeStructCfgGridControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(786, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Add_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Info_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "apply.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Next_16x16.png")
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "change_password_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Checklist_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "new_history_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Accounting_Info_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Information_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "ksole.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "Settings_40x40.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "user_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Cancel_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "note_yellow_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "print_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "Excel_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "printer_32x32.png")
        '
        'TreeStructCfgGridControl
        '
        Me.TreeStructCfgGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeStructCfgGridControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeStructCfgGridControl.MainView = Me.TreeStructCfgGridView
        Me.TreeStructCfgGridControl.Name = "TreeStructCfgGridControl"
        Me.TreeStructCfgGridControl.Size = New System.Drawing.Size(786, 417)
        Me.TreeStructCfgGridControl.TabIndex = 6
        Me.TreeStructCfgGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.TreeStructCfgGridView})
        '
        'TreeStructCfgGridView
        '
        Me.TreeStructCfgGridView.GridControl = Me.TreeStructCfgGridControl
        Me.TreeStructCfgGridView.GroupPanelText = "Deslice una columna aquí para agruparla"
        Me.TreeStructCfgGridView.Name = "TreeStructCfgGridView"
        Me.TreeStructCfgGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.TreeStructCfgGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.TreeStructCfgGridView.OptionsBehavior.Editable = False
        Me.TreeStructCfgGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Imprimir"
        Me.BarButtonItem1.Description = "Imprimir vista preliminar"
        Me.BarButtonItem1.Id = 8
        Me.BarButtonItem1.LargeImageIndex = 4
        Me.BarButtonItem1.Name = "BarButtonItem1"
        ToolTipTitleItem1.Text = "Imprimir"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Imprimir vista preliminar"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Presione F1 para ayuda"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.BarButtonItem1.SuperTip = SuperToolTip1
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ActionsRibbonPageGroup, Me.RibbonPageGroup1, Me.RibbonPageGroup2})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Configuración"
        '
        'ActionsRibbonPageGroup
        '
        Me.ActionsRibbonPageGroup.ItemLinks.Add(Me.BarButtonItem1)
        Me.ActionsRibbonPageGroup.ItemLinks.Add(Me.EditCfgBarButtonItem)
        Me.ActionsRibbonPageGroup.ItemLinks.Add(Me.DeleteBarButtonItem)
        Me.ActionsRibbonPageGroup.Name = "ActionsRibbonPageGroup"
        Me.ActionsRibbonPageGroup.Text = "Acciones"
        '
        'EditCfgBarButtonItem
        '
        Me.EditCfgBarButtonItem.Caption = "Exportar"
        Me.EditCfgBarButtonItem.Description = "Exportar a Excel"
        Me.EditCfgBarButtonItem.Id = 9
        Me.EditCfgBarButtonItem.LargeImageIndex = 4
        Me.EditCfgBarButtonItem.Name = "EditCfgBarButtonItem"
        ToolTipTitleItem3.Text = "Exportar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Exportar a Excel"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Presione F1 para ayuda"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.EditCfgBarButtonItem.SuperTip = SuperToolTip2
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Nuevo Concepto"
        Me.DeleteBarButtonItem.Id = 11
        Me.DeleteBarButtonItem.LargeImageIndex = 7
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        ToolTipTitleItem5.Text = "Nuevo Concepto"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Agrega un nuevo concepto (Tabla)"
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Presione F1 para ayuda"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.DeleteBarButtonItem.SuperTip = SuperToolTip3
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.ProcessBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.OpenCfgBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Modelos Generadores"
        '
        'ProcessBarButtonItem
        '
        Me.ProcessBarButtonItem.Caption = "Reportes"
        Me.ProcessBarButtonItem.Id = 14
        Me.ProcessBarButtonItem.LargeImageIndex = 6
        Me.ProcessBarButtonItem.Name = "ProcessBarButtonItem"
        ToolTipTitleItem7.Text = "Reportes"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Reportes"
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Presione F1 para ayuda"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.ProcessBarButtonItem.SuperTip = SuperToolTip4
        '
        'OpenCfgBarButtonItem
        '
        Me.OpenCfgBarButtonItem.Caption = "Nuevo Reporte"
        Me.OpenCfgBarButtonItem.Description = "Nuevo Modelo"
        Me.OpenCfgBarButtonItem.Id = 10
        Me.OpenCfgBarButtonItem.LargeImageIndex = 5
        Me.OpenCfgBarButtonItem.Name = "OpenCfgBarButtonItem"
        ToolTipTitleItem9.Text = "Nuevo Reporte"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Nuevo Modelo"
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Presione F1 para ayuda"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.OpenCfgBarButtonItem.SuperTip = SuperToolTip5
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.PrintPreviewBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.ExportExcelBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.FindBarButtonItem)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = ""
        '
        'PrintPreviewBarButtonItem
        '
        Me.PrintPreviewBarButtonItem.Caption = "Actualizar"
        Me.PrintPreviewBarButtonItem.Id = 12
        Me.PrintPreviewBarButtonItem.LargeImageIndex = 11
        Me.PrintPreviewBarButtonItem.Name = "PrintPreviewBarButtonItem"
        ToolTipTitleItem11.Text = "Actualizar"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Actualizar"
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Presione F1 para ayuda"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.PrintPreviewBarButtonItem.SuperTip = SuperToolTip6
        '
        'ExportExcelBarButtonItem
        '
        Me.ExportExcelBarButtonItem.Caption = "ledadE"
        Me.ExportExcelBarButtonItem.Id = 13
        Me.ExportExcelBarButtonItem.LargeImageIndex = 10
        Me.ExportExcelBarButtonItem.Name = "ExportExcelBarButtonItem"
        ToolTipTitleItem13.Text = "ledadE"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Eliminar"
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Presione F1 para ayuda"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.ExportExcelBarButtonItem.SuperTip = SuperToolTip7
        '
        'FindBarButtonItem
        '
        Me.FindBarButtonItem.Caption = "Procesos"
        Me.FindBarButtonItem.Id = 16
        Me.FindBarButtonItem.LargeImageIndex = 12
        Me.FindBarButtonItem.Name = "FindBarButtonItem"
        '
        'xEBC660010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(786, 579)
        Me.Name = "xEBC660010"
        Me.Text = "Configuración de Estados Financieros"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TreeStructCfgGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TreeStructCfgGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TreeStructCfgGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents TreeStructCfgGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditCfgBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ActionsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents OpenCfgBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PrintPreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExportExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ProcessBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents FindBarButtonItem As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
