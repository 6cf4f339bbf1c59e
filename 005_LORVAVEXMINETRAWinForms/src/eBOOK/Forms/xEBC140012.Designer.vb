Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC140012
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
        Me.components = New System.ComponentModel.Container
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim SuperToolTip2, SuperToolTip3, SuperToolTip4, SuperToolTip5 As DevExpress.Utils.SuperToolTip
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem1 = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem7, ToolTipTitleItem8, ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        ToolTipTitleItem1 = New DevExpress.Utils.ToolTipTitleItem
        SuperToolTip2 = New DevExpress.Utils.SuperToolTip
        ToolTipTitleItem7 = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem2 = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        ToolTipTitleItem2 = New DevExpress.Utils.ToolTipTitleItem
        SuperToolTip3 = New DevExpress.Utils.SuperToolTip
        ToolTipTitleItem8 = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem3 = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        ToolTipTitleItem3 = New DevExpress.Utils.ToolTipTitleItem
        SuperToolTip4 = New DevExpress.Utils.SuperToolTip
        ToolTipTitleItem9 = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem4 = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        ToolTipTitleItem4 = New DevExpress.Utils.ToolTipTitleItem
        resources = New System.ComponentModel.ComponentResourceManager(GetType(xEBC140012))
        SuperToolTip5 = New DevExpress.Utils.SuperToolTip
        ToolTipTitleItem10 = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem5 = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        ToolTipTitleItem5 = New DevExpress.Utils.ToolTipTitleItem
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.bbiNuevo = New DevExpress.XtraBars.BarButtonItem
        Me.bbiEditar = New DevExpress.XtraBars.BarButtonItem
        Me.bbiEliminar = New DevExpress.XtraBars.BarButtonItem
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.ListBoxControl1 = New DevExpress.XtraEditors.ListBoxControl
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.GeneralGridControl1 = New DevExpress.XtraGrid.GridControl
        Me.GeneralGridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GeneralGridView2 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GeneralLargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.pnlBotones = New System.Windows.Forms.Panel
        Me.btnCancelar = New DevExpress.XtraEditors.SimpleButton
        Me.btnAceptar = New DevExpress.XtraEditors.SimpleButton
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.ListBoxControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.GeneralGridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBotones.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiNuevo, Me.bbiEditar, Me.bbiEliminar})
        Me.RibbonControl.LargeImages = Me.GeneralLargeImageCollection
        Me.RibbonControl.MaxItemId = 12
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.pnlBotones)
        Me.ClientPanel.Controls.Add(Me.GroupControl2)
        Me.ClientPanel.Controls.Add(Me.GroupControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 404)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "lupa2.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "help.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "clipboard_empty.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "RibbonPage1"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bbiNuevo)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bbiEditar)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bbiEliminar)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Ayudas"
        '
        'bbiNuevo
        '
        Me.bbiNuevo.Caption = "Nueva"
        Me.bbiNuevo.Id = 9
        Me.bbiNuevo.LargeImageIndex = 0
        Me.bbiNuevo.Name = "bbiNuevo"
        ToolTipTitleItem6.Text = "Nueva"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Ingresar un nuevo Ayuda"
        ToolTipTitleItem1.LeftIndent = 6
        ToolTipTitleItem1.Text = "Haga clic para mostrar el contenido de Ayuda."
        SuperToolTip1.Items.Add(ToolTipTitleItem6)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        Me.bbiNuevo.SuperTip = SuperToolTip1
        '
        'bbiEditar
        '
        Me.bbiEditar.Caption = "Editar"
        Me.bbiEditar.Id = 10
        Me.bbiEditar.LargeImageIndex = 3
        Me.bbiEditar.Name = "bbiEditar"
        ToolTipTitleItem7.Text = "Editar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Editar Ayuda seleccionado."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Haga clic para mostrar el contenido de Ayuda."
        SuperToolTip2.Items.Add(ToolTipTitleItem7)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        Me.bbiEditar.SuperTip = SuperToolTip2
        '
        'bbiEliminar
        '
        Me.bbiEliminar.Caption = "Eliminar"
        Me.bbiEliminar.Id = 11
        Me.bbiEliminar.LargeImageIndex = 2
        Me.bbiEliminar.Name = "bbiEliminar"
        ToolTipTitleItem8.Text = "Eliminar"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Eliminar Ayuda seleccionado."
        ToolTipTitleItem3.LeftIndent = 6
        ToolTipTitleItem3.Text = "Haga clic para mostrar el contenido de Ayuda."
        SuperToolTip3.Items.Add(ToolTipTitleItem8)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        Me.bbiEliminar.SuperTip = SuperToolTip3
        '
        'GroupControl1
        '
        Me.GroupControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupControl1.Controls.Add(Me.ListBoxControl1)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 6)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(307, 344)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Ayudas"
        '
        'ListBoxControl1
        '
        Me.ListBoxControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListBoxControl1.Location = New System.Drawing.Point(2, 21)
        Me.ListBoxControl1.Name = "ListBoxControl1"
        Me.ListBoxControl1.Size = New System.Drawing.Size(303, 321)
        ToolTipTitleItem9.Text = "Ayudas"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Seleccionar un tema de ayuda para ver el contenido"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Haga clic para mostrar el contenido de Ayuda."
        SuperToolTip4.Items.Add(ToolTipTitleItem9)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        Me.ListBoxControl1.SuperTip = SuperToolTip4
        Me.ListBoxControl1.TabIndex = 0
        '
        'GroupControl2
        '
        Me.GroupControl2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupControl2.Controls.Add(Me.GeneralGridControl1)
        Me.GroupControl2.Location = New System.Drawing.Point(325, 6)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(445, 344)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Contenido de Ayuda"
        '
        'GeneralGridControl1
        '
        Me.GeneralGridControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GeneralGridControl1.Location = New System.Drawing.Point(2, 21)
        Me.GeneralGridControl1.MainView = Me.GeneralGridView1
        Me.GeneralGridControl1.MenuManager = Me.RibbonControl
        Me.GeneralGridControl1.Name = "GeneralGridControl1"
        Me.GeneralGridControl1.Size = New System.Drawing.Size(441, 321)
        Me.GeneralGridControl1.TabIndex = 0
        Me.GeneralGridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GeneralGridView1, Me.GeneralGridView2})
        '
        'GeneralGridView1
        '
        Me.GeneralGridView1.GridControl = Me.GeneralGridControl1
        Me.GeneralGridView1.Name = "GeneralGridView1"
        Me.GeneralGridView1.OptionsBehavior.Editable = False
        Me.GeneralGridView1.OptionsBehavior.ReadOnly = True
        Me.GeneralGridView1.OptionsNavigation.AutoFocusNewRow = True
        '
        'GeneralGridView2
        '
        Me.GeneralGridView2.GridControl = Me.GeneralGridControl1
        Me.GeneralGridView2.Name = "GeneralGridView2"
        '
        'GeneralLargeImageCollection
        '
        Me.GeneralLargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.GeneralLargeImageCollection.ImageStream = CType(resources.GetObject("GeneralLargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralLargeImageCollection.Images.SetKeyName(0, "cancel.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(1, "lupa_grnd.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(2, "help.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(3, "clipboard_empty.png")
        '
        'pnlBotones
        '
        Me.pnlBotones.Controls.Add(Me.btnCancelar)
        Me.pnlBotones.Controls.Add(Me.btnAceptar)
        Me.pnlBotones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBotones.Location = New System.Drawing.Point(0, 350)
        Me.pnlBotones.Name = "pnlBotones"
        Me.pnlBotones.Size = New System.Drawing.Size(782, 54)
        Me.pnlBotones.TabIndex = 4
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.cancel
        Me.btnCancelar.Location = New System.Drawing.Point(660, 6)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(106, 37)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Text = "Salir"
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.help
        Me.btnAceptar.Location = New System.Drawing.Point(548, 6)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(106, 37)
        ToolTipTitleItem10.Text = "Ayuda"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Muestra el contenido de Ayuda."
        ToolTipTitleItem5.LeftIndent = 6
        ToolTipTitleItem5.Text = "Haga clic para mostrar el contenido de Ayuda."
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem5)
        Me.btnAceptar.SuperTip = SuperToolTip5
        Me.btnAceptar.TabIndex = 2
        Me.btnAceptar.Text = "Ayuda"
        '
        'xEBC140012
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC140012"
        Me.Text = "Ayuda"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.ListBoxControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.GeneralGridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBotones.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GeneralLargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents GeneralGridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GeneralGridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GeneralGridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ListBoxControl1 As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents bbiNuevo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEditar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEliminar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pnlBotones As System.Windows.Forms.Panel
    Friend WithEvents btnCancelar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAceptar As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
