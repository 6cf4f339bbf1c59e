Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class xEBC950010
    Inherits eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC950010))
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SearchLookUpEconomicEntityBarEditItem1 = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemLookUpEdit11 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ConsultancyBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.sendmailItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.NewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.FindInformationBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ReportItemsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SaveReportItemPresentationBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchLookUpEconomicEntityBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.RepositoryItemComboBox2 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ConsultancyBarButtonItem, Me.NewBarButtonItem, Me.EditBarButtonItem, Me.DeleteBarButtonItem, Me.SearchLookUpEconomicEntityBarEditItem, Me.FindInformationBarButtonItem, Me.SaveReportItemPresentationBarButtonItem, Me.ReportItemsBarButtonItem, Me.SearchLookUpEconomicEntityBarEditItem1, Me.sendmailItem})
        Me.RibbonControl.LargeImages = Me.ImageCollection1
        Me.RibbonControl.MaxItemId = 22
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox1, Me.RepositoryItemComboBox2, Me.RepositoryItemLookUpEdit1, Me.RepositoryItemLookUpEdit11})
        Me.RibbonControl.Size = New System.Drawing.Size(780, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(780, 404)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "magnifier_zoom_in_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "printer_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "excel_file_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "mail.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup2, Me.RibbonPageGroup4, Me.RibbonPageGroup1, Me.RibbonPageGroup3})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Reportes"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.SearchLookUpEconomicEntityBarEditItem1)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Criterios de Búsqueda"
        '
        'SearchLookUpEconomicEntityBarEditItem1
        '
        Me.SearchLookUpEconomicEntityBarEditItem1.Caption = "Empresa"
        Me.SearchLookUpEconomicEntityBarEditItem1.Edit = Me.RepositoryItemLookUpEdit11
        Me.SearchLookUpEconomicEntityBarEditItem1.Id = 20
        Me.SearchLookUpEconomicEntityBarEditItem1.Name = "SearchLookUpEconomicEntityBarEditItem1"
        Me.SearchLookUpEconomicEntityBarEditItem1.Width = 120
        '
        'RepositoryItemLookUpEdit11
        '
        Me.RepositoryItemLookUpEdit11.AutoHeight = False
        Me.RepositoryItemLookUpEdit11.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemLookUpEdit11.Name = "RepositoryItemLookUpEdit11"
        Me.RepositoryItemLookUpEdit11.NullText = ""
        '
        'RibbonPageGroup4
        '
        Me.RibbonPageGroup4.ItemLinks.Add(Me.ConsultancyBarButtonItem)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.sendmailItem)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.EditBarButtonItem)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.NewBarButtonItem)
        Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
        Me.RibbonPageGroup4.Text = "Registros"
        '
        'ConsultancyBarButtonItem
        '
        Me.ConsultancyBarButtonItem.Caption = "&Consultar"
        Me.ConsultancyBarButtonItem.Id = 8
        Me.ConsultancyBarButtonItem.LargeImageIndex = 0
        Me.ConsultancyBarButtonItem.Name = "ConsultancyBarButtonItem"
        '
        'sendmailItem
        '
        Me.sendmailItem.Caption = "Enviar EMail"
        Me.sendmailItem.Id = 21
        Me.sendmailItem.LargeImageIndex = 8
        Me.sendmailItem.Name = "sendmailItem"
        '
        'EditBarButtonItem
        '
        Me.EditBarButtonItem.Caption = "Modificar"
        Me.EditBarButtonItem.Id = 11
        Me.EditBarButtonItem.LargeImageIndex = 2
        Me.EditBarButtonItem.Name = "EditBarButtonItem"
        '
        'NewBarButtonItem
        '
        Me.NewBarButtonItem.Caption = "&Nuevo"
        Me.NewBarButtonItem.Id = 10
        Me.NewBarButtonItem.LargeImageIndex = 1
        Me.NewBarButtonItem.Name = "NewBarButtonItem"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.FindInformationBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.DeleteBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Generación de Resultados"
        '
        'FindInformationBarButtonItem
        '
        Me.FindInformationBarButtonItem.Caption = "Buscar"
        Me.FindInformationBarButtonItem.Id = 17
        Me.FindInformationBarButtonItem.LargeImageIndex = 5
        Me.FindInformationBarButtonItem.Name = "FindInformationBarButtonItem"
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Eliminar"
        Me.DeleteBarButtonItem.Id = 12
        Me.DeleteBarButtonItem.LargeImageIndex = 8
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        Me.DeleteBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.ReportItemsBarButtonItem)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.SaveReportItemPresentationBarButtonItem)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Exportar"
        '
        'ReportItemsBarButtonItem
        '
        Me.ReportItemsBarButtonItem.Caption = "Preliminar"
        Me.ReportItemsBarButtonItem.Id = 19
        Me.ReportItemsBarButtonItem.LargeImageIndex = 7
        Me.ReportItemsBarButtonItem.Name = "ReportItemsBarButtonItem"
        '
        'SaveReportItemPresentationBarButtonItem
        '
        Me.SaveReportItemPresentationBarButtonItem.Caption = "Excel"
        Me.SaveReportItemPresentationBarButtonItem.Id = 18
        Me.SaveReportItemPresentationBarButtonItem.LargeImageIndex = 6
        Me.SaveReportItemPresentationBarButtonItem.Name = "SaveReportItemPresentationBarButtonItem"
        '
        'SearchLookUpEconomicEntityBarEditItem
        '
        Me.SearchLookUpEconomicEntityBarEditItem.Caption = "Periodo Fiscal"
        Me.SearchLookUpEconomicEntityBarEditItem.Edit = Me.RepositoryItemLookUpEdit1
        Me.SearchLookUpEconomicEntityBarEditItem.Id = 16
        Me.SearchLookUpEconomicEntityBarEditItem.Name = "SearchLookUpEconomicEntityBarEditItem"
        Me.SearchLookUpEconomicEntityBarEditItem.Width = 120
        '
        'RepositoryItemLookUpEdit1
        '
        Me.RepositoryItemLookUpEdit1.AutoHeight = False
        Me.RepositoryItemLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemLookUpEdit1.Name = "RepositoryItemLookUpEdit1"
        Me.RepositoryItemLookUpEdit1.NullText = "No hay información asociada"
        '
        'RepositoryItemComboBox1
        '
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.LookAndFeel.SkinName = "Office 2007 Green"
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "view_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(1, "new_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(2, "edit_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(3, "delete_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(4, "revision_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(5, "properties_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(6, "report_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(7, "export_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(8, "send_32x32.png")
        '
        'RepositoryItemComboBox2
        '
        Me.RepositoryItemComboBox2.AutoHeight = False
        Me.RepositoryItemComboBox2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox2.Name = "RepositoryItemComboBox2"
        '
        'xEBC950010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(780, 579)
        Me.Name = "xEBC950010"
        Me.Text = "Directorio de Contactos"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ConsultancyBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents NewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents RepositoryItemComboBox2 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents SearchLookUpEconomicEntityBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents FindInformationBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SaveReportItemPresentationBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ReportItemsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SearchLookUpEconomicEntityBarEditItem1 As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemLookUpEdit11 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents sendmailItem As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
