<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC550010
    Inherits eBookGeneralRibbonForm

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents beEXCEL As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents beDELETE As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents beINSERT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpGrouprppgFILE As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgFILE As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents grdBook As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvBook As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents beFIND As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents beREAD As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents beUPDATE As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgBUTTON As DevExpress.XtraBars.Ribbon.RibbonPageGroup

    'REQUERIDO POR EL DISEÑADOR DE WINDOWS FORMS
    'PUEDE MODIFICARSE UTILIZANDO EL DISEÑADOR DE WINDOWS FORMS. 
    'NO LO MODIFIQUE USANDO EL EDITOR DE CÓDIGO.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC550010))
        Me.rpGrouprppgFILE = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgFILE = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.beEXCEL = New DevExpress.XtraBars.BarButtonItem()
        Me.beINSERT = New DevExpress.XtraBars.BarButtonItem()
        Me.beDELETE = New DevExpress.XtraBars.BarButtonItem()
        Me.rpgBUTTON = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.beREAD = New DevExpress.XtraBars.BarButtonItem()
        Me.beUPDATE = New DevExpress.XtraBars.BarButtonItem()
        Me.beFIND = New DevExpress.XtraBars.BarButtonItem()
        Me.grdBook = New DevExpress.XtraGrid.GridControl()
        Me.grvBook = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdBook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvBook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.beEXCEL, Me.beDELETE, Me.beINSERT, Me.beREAD, Me.beUPDATE, Me.beFIND})
        Me.RibbonControl.LargeImages = Me.ImageCollection1
        Me.RibbonControl.MaxItemId = 15
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpGrouprppgFILE})
        Me.RibbonControl.Size = New System.Drawing.Size(780, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.grdBook)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(780, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "success_24x24.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "board_white_copy_24x24.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "board_white_paste_24x24.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "check_spelling_24x24.png")
        '
        'rpGrouprppgFILE
        '
        Me.rpGrouprppgFILE.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgFILE, Me.rpgBUTTON})
        Me.rpGrouprppgFILE.Name = "rpGrouprppgFILE"
        Me.rpGrouprppgFILE.Text = "Tasas de Cambio"
        '
        'rpgFILE
        '
        Me.rpgFILE.ItemLinks.Add(Me.beEXCEL)
        Me.rpgFILE.ItemLinks.Add(Me.beINSERT)
        Me.rpgFILE.ItemLinks.Add(Me.beDELETE)
        Me.rpgFILE.Name = "rpgFILE"
        Me.rpgFILE.Text = "File"
        '
        'beEXCEL
        '
        Me.beEXCEL.Caption = "Imprimir"
        Me.beEXCEL.Id = 8
        Me.beEXCEL.LargeImageIndex = 0
        Me.beEXCEL.Name = "beEXCEL"
        '
        'beINSERT
        '
        Me.beINSERT.Caption = "Insert"
        Me.beINSERT.Id = 10
        Me.beINSERT.LargeImageIndex = 1
        Me.beINSERT.Name = "beINSERT"
        '
        'beDELETE
        '
        Me.beDELETE.Caption = "Eliminar"
        Me.beDELETE.Id = 9
        Me.beDELETE.LargeImageIndex = 2
        Me.beDELETE.Name = "beDELETE"
        '
        'rpgBUTTON
        '
        Me.rpgBUTTON.ItemLinks.Add(Me.beREAD)
        Me.rpgBUTTON.ItemLinks.Add(Me.beUPDATE)
        Me.rpgBUTTON.ItemLinks.Add(Me.beFIND)
        Me.rpgBUTTON.Name = "rpgBUTTON"
        Me.rpgBUTTON.Text = "Button"
        '
        'beREAD
        '
        Me.beREAD.Caption = "Actualizar"
        Me.beREAD.Id = 11
        Me.beREAD.LargeImageIndex = 4
        Me.beREAD.Name = "beREAD"
        '
        'beUPDATE
        '
        Me.beUPDATE.Caption = "Volcar"
        Me.beUPDATE.Id = 12
        Me.beUPDATE.LargeImageIndex = 3
        Me.beUPDATE.Name = "beUPDATE"
        '
        'beFIND
        '
        Me.beFIND.Caption = "Buscar"
        Me.beFIND.Id = 13
        Me.beFIND.LargeImageIndex = 5
        Me.beFIND.Name = "beFIND"
        '
        'grdBook
        '
        Me.grdBook.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdBook.Location = New System.Drawing.Point(0, 0)
        Me.grdBook.MainView = Me.grvBook
        Me.grdBook.MenuManager = Me.RibbonControl
        Me.grdBook.Name = "grdBook"
        Me.grdBook.Size = New System.Drawing.Size(780, 417)
        Me.grdBook.TabIndex = 0
        Me.grdBook.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvBook})
        '
        'grvBook
        '
        Me.grvBook.GridControl = Me.grdBook
        Me.grvBook.Name = "grvBook"
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "1_docs_finance_7.png")
        Me.ImageCollection1.Images.SetKeyName(1, "otherdocument_add_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(2, "delete_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(3, "refresh_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(4, "support_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(5, "check_spelling_32x32.png")
        '
        'xEBC550010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 579)
        Me.Name = "xEBC550010"
        Me.Text = "Carga de Libros"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdBook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvBook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
