Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC940010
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
        Me.components = New ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC940010))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.TextEdit_Asunto = New DevExpress.XtraEditors.TextEdit()
        Me.MemoEdit_Mensaje = New DevExpress.XtraEditors.MemoEdit()
        Me.TextEdit_Destinatario = New DevExpress.XtraEditors.TextEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.eBookRibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.eBookRibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.Btn_Enviar = New DevExpress.XtraBars.BarButtonItem()
        Me.BarImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ErrPrv = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.TextEdit_Asunto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoEdit_Mensaje.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit_Destinatario.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrPrv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.Btn_Enviar})
        Me.RibbonControl.LargeImages = Me.BarImageCollection
        Me.RibbonControl.MaxItemId = 9
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.eBookRibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.LayoutControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 404)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Inicio_32x32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "xEBC940010_32x32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Welravia_32x32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Acerca_de_24x24.png")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.TextEdit_Asunto)
        Me.LayoutControl1.Controls.Add(Me.MemoEdit_Mensaje)
        Me.LayoutControl1.Controls.Add(Me.TextEdit_Destinatario)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(782, 404)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'TextEdit_Asunto
        '
        Me.TextEdit_Asunto.Location = New System.Drawing.Point(81, 36)
        Me.TextEdit_Asunto.MenuManager = Me.RibbonControl
        Me.TextEdit_Asunto.Name = "TextEdit_Asunto"
        Me.TextEdit_Asunto.Size = New System.Drawing.Size(689, 20)
        Me.TextEdit_Asunto.StyleController = Me.LayoutControl1
        Me.TextEdit_Asunto.TabIndex = 7
        '
        'MemoEdit_Mensaje
        '
        Me.MemoEdit_Mensaje.EditValue = String.Empty
        Me.MemoEdit_Mensaje.Location = New System.Drawing.Point(81, 60)
        Me.MemoEdit_Mensaje.MenuManager = Me.RibbonControl
        Me.MemoEdit_Mensaje.Name = "MemoEdit_Mensaje"
        Me.MemoEdit_Mensaje.Properties.AllowHtmlDraw = DevExpress.Utils.DefaultBoolean.[True]
        Me.MemoEdit_Mensaje.Size = New System.Drawing.Size(689, 332)
        Me.MemoEdit_Mensaje.StyleController = Me.LayoutControl1
        Me.MemoEdit_Mensaje.TabIndex = 6
        '
        'TextEdit_Destinatario
        '
        Me.TextEdit_Destinatario.Location = New System.Drawing.Point(81, 12)
        Me.TextEdit_Destinatario.MenuManager = Me.RibbonControl
        Me.TextEdit_Destinatario.Name = "TextEdit_Destinatario"
        Me.TextEdit_Destinatario.Size = New System.Drawing.Size(689, 20)
        Me.TextEdit_Destinatario.StyleController = Me.LayoutControl1
        Me.TextEdit_Destinatario.TabIndex = 5
        '
        'Root
        '
        Me.Root.CustomizationFormText = "Root"
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem1, Me.LayoutControlItem1, Me.LayoutControlItem2})
        Me.Root.Location = New System.Drawing.Point(0, 0)
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(782, 404)
        Me.Root.Text = "Root"
        Me.Root.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.Control = Me.TextEdit_Destinatario
        Me.EmptySpaceItem1.CustomizationFormText = "Destinatario"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(762, 24)
        Me.EmptySpaceItem1.Text = "Destinatario"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(65, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.MemoEdit_Mensaje
        Me.LayoutControlItem1.CustomizationFormText = "Mensaje"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(762, 336)
        Me.LayoutControlItem1.Text = "Mensaje"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(65, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.TextEdit_Asunto
        Me.LayoutControlItem2.CustomizationFormText = "Asunto"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(762, 24)
        Me.LayoutControlItem2.Text = "Asunto"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(65, 13)
        '
        'eBookRibbonPage1
        '
        Me.eBookRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.eBookRibbonPageGroup1})
        Me.eBookRibbonPage1.Name = "eBookRibbonPage1"
        Me.eBookRibbonPage1.Text = "Nuevo Mensaje"
        '
        'eBookRibbonPageGroup1
        '
        Me.eBookRibbonPageGroup1.ItemLinks.Add(Me.Btn_Enviar)
        Me.eBookRibbonPageGroup1.Name = "eBookRibbonPageGroup1"
        Me.eBookRibbonPageGroup1.Text = "Mensaje"
        '
        'Btn_Enviar
        '
        Me.Btn_Enviar.Caption = "Enviar"
        Me.Btn_Enviar.Id = 8
        Me.Btn_Enviar.LargeImageIndex = 0
        Me.Btn_Enviar.Name = "Btn_Enviar"
        '
        'BarImageCollection
        '
        Me.BarImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.BarImageCollection.ImageStream = CType(resources.GetObject("BarImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.BarImageCollection.Images.SetKeyName(0, "Inicio_32x32.png")
        '
        'ErrPrv
        '
        Me.ErrPrv.ContainerControl = Me
        '
        'xEBC940010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC940010"
        Me.Text = "Correo Electrónico"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.TextEdit_Asunto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoEdit_Mensaje.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit_Destinatario.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrPrv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents MemoEdit_Mensaje As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents TextEdit_Destinatario As DevExpress.XtraEditors.TextEdit
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents eBookRibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents eBookRibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents Btn_Enviar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents TextEdit_Asunto As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ErrPrv As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
End Class
End Namespace
