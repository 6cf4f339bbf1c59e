Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks

Namespace eBook.Forms
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class xEBC750011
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
            Me.components = New System.ComponentModel.Container()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC750011))
            Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
            Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
            Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
            Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim procinfo As CLS_ButtonInfo = New CLS_ButtonInfo()
            Me.DefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
            Me.ImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
            Me.RibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
            Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
            Me.BarButtonItemSave = New DevExpress.XtraBars.BarButtonItem()
            Me.CtrlButtonConfig = New CTRL_ButtonConfig()
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ClientPanel.SuspendLayout()
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'RibbonControl
            '
            Me.RibbonControl.ExpandCollapseItem.Id = 0
            Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItemSave})
            Me.RibbonControl.LargeImages = Me.ImageCollection
            Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage})
            Me.RibbonControl.Size = New System.Drawing.Size(788, 130)
            Me.RibbonControl.Toolbar.ShowCustomizeItem = False
            '
            'ClientPanel
            '
            Me.ClientPanel.Controls.Add(Me.CtrlButtonConfig)
            Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
            Me.ClientPanel.Size = New System.Drawing.Size(788, 470)
            '
            'GeneralSmallImageCollection
            '
            Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
            Me.GeneralSmallImageCollection.Images.SetKeyName(0, "LargeModify_32x32.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Delete2_32x32.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Print_32x32.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(3, "LargeNew_32x32.png")
            '
            'ImageCollection
            '
            Me.ImageCollection.ImageSize = New System.Drawing.Size(32, 32)
            Me.ImageCollection.ImageStream = CType(resources.GetObject("ImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
            Me.ImageCollection.Images.SetKeyName(0, "Security_032x032.png")
            Me.ImageCollection.Images.SetKeyName(1, "followmeout.png")
            Me.ImageCollection.Images.SetKeyName(2, "followmein.png")
            Me.ImageCollection.Images.SetKeyName(3, "Menu_32x32.png")
            Me.ImageCollection.Images.SetKeyName(4, "Home_32x32.png")
            Me.ImageCollection.Images.SetKeyName(5, "Home2_32x32.png")
            Me.ImageCollection.Images.SetKeyName(6, "Chauffeur-icon.png")
            Me.ImageCollection.Images.SetKeyName(7, "Full_Screen32.png")
            Me.ImageCollection.Images.SetKeyName(8, "Menu_32x32.png")
            Me.ImageCollection.Images.SetKeyName(9, "Logbook_32x32.png")
            Me.ImageCollection.Images.SetKeyName(10, "LogbookBlue_32x32.png")
            Me.ImageCollection.Images.SetKeyName(11, "symbol_32x32.png")
            Me.ImageCollection.Images.SetKeyName(12, "wmReplace_32x32.png")
            Me.ImageCollection.Images.SetKeyName(13, "user3_32x32.png")
            Me.ImageCollection.Images.SetKeyName(14, "ProgressBar.png")
            Me.ImageCollection.Images.SetKeyName(15, "New_Menu_32x32.png")
            Me.ImageCollection.Images.SetKeyName(16, "New_Form_32x32.png")
            Me.ImageCollection.Images.SetKeyName(17, "New_Form2_32x32.png")
            '
            'RibbonPage
            '
            Me.RibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
            Me.RibbonPage.Name = "RibbonPage"
            Me.RibbonPage.Text = "RibbonPage1"
            '
            'RibbonPageGroup1
            '
            Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButtonItemSave)
            Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
            Me.RibbonPageGroup1.Text = "RibbonPage1"
            '
            'BarButtonItemSave
            '
            Me.BarButtonItemSave.Caption = "Guardar"
            Me.BarButtonItemSave.Id = 7
            Me.BarButtonItemSave.ImageOptions.LargeImageIndex = 17
            Me.BarButtonItemSave.Name = "BarButtonItemSave"
            ToolTipTitleItem1.Text = "Guardar"
            ToolTipItem1.LeftIndent = 6
            ToolTipItem1.Text = ""
            ToolTipTitleItem2.LeftIndent = 6
            ToolTipTitleItem2.Text = ""
            SuperToolTip1.Items.Add(ToolTipTitleItem1)
            SuperToolTip1.Items.Add(ToolTipItem1)
            SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
            SuperToolTip1.Items.Add(ToolTipTitleItem2)
            Me.BarButtonItemSave.SuperTip = SuperToolTip1
            '
            'CtrlButtonConfig
            '
            Me.CtrlButtonConfig.Cursor = System.Windows.Forms.Cursors.Default
            Me.CtrlButtonConfig.Dock = System.Windows.Forms.DockStyle.Fill
            Me.CtrlButtonConfig.Location = New System.Drawing.Point(0, 0)
            Me.CtrlButtonConfig.Name = "CtrlButtonConfig"
            procinfo.MinetraParameters = Nothing
            Me.CtrlButtonConfig.ProcessInfo = procinfo
            Me.CtrlButtonConfig.ShowGeneralInfoGroup = True
            Me.CtrlButtonConfig.Size = New System.Drawing.Size(788, 470)
            Me.CtrlButtonConfig.StatusBar = Nothing
            Me.CtrlButtonConfig.TabIndex = 0
            '
            'xEBC750011
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.ClientSize = New System.Drawing.Size(788, 631)
            Me.Name = "xEBC750011"
            Me.Text = "Configuracion del Boton"
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ClientPanel.ResumeLayout(False)
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        Friend WithEvents DefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
        Friend WithEvents ImageCollection As DevExpress.Utils.ImageCollection
        Friend WithEvents BarButtonItemSave As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents RibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
        Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Friend WithEvents CtrlButtonConfig As CTRL_ButtonConfig
    End Class
End Namespace
