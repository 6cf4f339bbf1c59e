Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD370010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD370010))
        Me.ProcADMINISTRARBARButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ProcCREARBARButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ProcELIMINARBARButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ProcPROTEGERELIMINARPROCESOBARButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ProcDESPROTEGERELIMINARPROCESOBARButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.GeneralLargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.NetCoreWCF = New LORVAVEX.MINETRA.CoreFoundation.MinetraToolService.Service1()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ProcADMINISTRARBARButtonItem, Me.ProcCREARBARButtonItem, Me.ProcELIMINARBARButtonItem, Me.ProcDESPROTEGERELIMINARPROCESOBARButtonItem, Me.ProcPROTEGERELIMINARPROCESOBARButtonItem})
        Me.RibbonControl.LargeImages = Me.GeneralLargeImageCollection
        Me.RibbonControl.MaxItemId = 19
        Me.RibbonControl.Size = New System.Drawing.Size(782, 49)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.ContentImage = CType(resources.GetObject("ClientPanel.ContentImage"), System.Drawing.Image)
        Me.ClientPanel.ContentImageAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 499)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Book_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "SupportBox_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "PDFDocument_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "TOC_16x16.png")
        '
        'ProcADMINISTRARBARButtonItem
        '
        Me.ProcADMINISTRARBARButtonItem.Caption = "ADMINISTRAR"
        Me.ProcADMINISTRARBARButtonItem.Id = 8
        Me.ProcADMINISTRARBARButtonItem.LargeImageIndex = 11
        Me.ProcADMINISTRARBARButtonItem.Name = "ProcADMINISTRARBARButtonItem"
        ToolTipTitleItem1.Text = "ADMINISTRAR"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Ingrese a la pantalla que administra que quipos existen que quipos existen para e" & _
    "ste proceso"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Presione F1 para obtener ayuda"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.ProcADMINISTRARBARButtonItem.SuperTip = SuperToolTip1
        '
        'ProcCREARBARButtonItem
        '
        Me.ProcCREARBARButtonItem.Caption = "CREAR"
        Me.ProcCREARBARButtonItem.Id = 9
        Me.ProcCREARBARButtonItem.LargeImageIndex = 13
        Me.ProcCREARBARButtonItem.Name = "ProcCREARBARButtonItem"
        ToolTipTitleItem3.Text = "CREAR"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Ingrese a la pantalla que administra los equipos del proceso manera unica"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Presione F1 para obtener ayuda"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.ProcCREARBARButtonItem.SuperTip = SuperToolTip2
        '
        'ProcELIMINARBARButtonItem
        '
        Me.ProcELIMINARBARButtonItem.Caption = "ELIMINAR"
        Me.ProcELIMINARBARButtonItem.Id = 10
        Me.ProcELIMINARBARButtonItem.LargeImageIndex = 12
        Me.ProcELIMINARBARButtonItem.Name = "ProcELIMINARBARButtonItem"
        ToolTipTitleItem5.Text = "ELIMINAR"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Ingrese a la pantalla en la que se retira los quipos que se van a utilizar en el " & _
    "proceso"
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Presione F1 para obtener ayuda"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.ProcELIMINARBARButtonItem.SuperTip = SuperToolTip3
        '
        'ProcPROTEGERELIMINARPROCESOBARButtonItem
        '
        Me.ProcPROTEGERELIMINARPROCESOBARButtonItem.Caption = "PROTEGER PROCESO"
        Me.ProcPROTEGERELIMINARPROCESOBARButtonItem.Id = 15
        Me.ProcPROTEGERELIMINARPROCESOBARButtonItem.LargeImageIndex = 7
        Me.ProcPROTEGERELIMINARPROCESOBARButtonItem.Name = "ProcPROTEGERELIMINARPROCESOBARButtonItem"
        '
        'ProcDESPROTEGERELIMINARPROCESOBARButtonItem
        '
        Me.ProcDESPROTEGERELIMINARPROCESOBARButtonItem.Caption = "DESPROTEGER PROCESO"
        Me.ProcDESPROTEGERELIMINARPROCESOBARButtonItem.Id = 14
        Me.ProcDESPROTEGERELIMINARPROCESOBARButtonItem.LargeImageIndex = 6
        Me.ProcDESPROTEGERELIMINARPROCESOBARButtonItem.Name = "ProcDESPROTEGERELIMINARPROCESOBARButtonItem"
        ToolTipTitleItem7.Text = "DESPROTEGER PROCESO"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "En esta parte se procede con la apertura del proceso para que pueda ser modifica" & _
    "do"
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Presione F1 para obtener ayuda"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.ProcDESPROTEGERELIMINARPROCESOBARButtonItem.SuperTip = SuperToolTip4
        '
        'GeneralLargeImageCollection
        '
        Me.GeneralLargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.GeneralLargeImageCollection.ImageStream = CType(resources.GetObject("GeneralLargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralLargeImageCollection.Images.SetKeyName(0, "Design_32x32.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(1, "MsgBox_32x32.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(2, "BO_AllClasses_32x32.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(3, "CascadedColumn_16x16.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(4, "Edit_16x16.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(5, "Add_16x16.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(6, "Redo_16x16.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(7, "Protect_16x16.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(8, "Permission_16x16.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(9, "PrintPreview_16x16.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(10, "ProgressBar_16x16.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(11, "Info_16x16.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(12, "DeleteList_16x16.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(13, "AddList_16x16.png")
        '
        'NetCoreWCF
        '
        Me.NetCoreWCF.Credentials = Nothing
        Me.NetCoreWCF.Url = "http://toolservice.example/wcf/Service1.svc"
        Me.NetCoreWCF.UseDefaultCredentials = False
        '
        'xEBD370010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBD370010"
        Me.Text = "MODIFICAR PROCESO"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ProcADMINISTRARBARButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ProcCREARBARButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ProcELIMINARBARButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GeneralLargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents ProcDESPROTEGERELIMINARPROCESOBARButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ProcPROTEGERELIMINARPROCESOBARButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents NetCoreWCF As LORVAVEX.MINETRA.CoreFoundation.MinetraToolService.Service1
End Class
End Namespace
